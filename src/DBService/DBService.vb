' Client proxy for a SOAP web service. Each remote operation has a blocking method that sends its
' arguments through Invoke and unpacks the reply. It also has two Async overloads that start the
' same call through InvokeAsync and report back through a matching Completed event. In a reply
' array, slot 0 is the operation's return value and slot 1, when there is one, is the new value of
' the single ByRef argument. Each async path keeps one lazily created callback field, which turns
' the base class's InvokeCompletedEventArgs into an operation-specific argument object. The
' endpoint comes from application settings, and the shadowed Url and UseDefaultCredentials
' properties share a private flag: default credentials are switched on automatically only for a
' localhost endpoint on port 1024 or above.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DBService
    
    ''' <summary>
    ''' The binding attribute names the SOAP binding and XML namespace that every operation below
    ''' belongs to. Each method's SoapDocumentMethod attribute then gives its SOAPAction and its
    ''' request and response namespaces, all in wrapped literal document style. Inheriting
    ''' SoapHttpClientProtocol supplies Invoke, InvokeAsync, CancelAsync, timeouts and credential
    ''' handling, so this class adds only the per-operation wrappers and the credential rule for
    ''' local endpoints. DebuggerStepThrough makes the debugger step over these members instead of
    ''' into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="DBServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class DBService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached completion delegate for fbUploadSalesAsync. It stays Nothing until the first
        ''' async call creates it, and later calls reuse the same instance. Each SendOrPostCallback
        ''' field below plays this role for the operation in its name.
        ''' </summary>
        Private fbUploadSalesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadpromasOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadSUPMASOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadCUSMASOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadSTOMASOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadCOMMASOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadSALHEADOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadRCTHEADOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadCREDITOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadPAYMENTOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadSRETHEADOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadSRETDETOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadPRETHEADOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadREPACKHEADOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadPRETDETOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadREPACKDETOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadRCTADJOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadSALDETOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadRCTDETOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadCOMBOHEADOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback cache for fvGetYearAsync, the only operation here that returns a DataSet and
        ''' has no ByRef argument.
        ''' </summary>
        Private fvGetYearOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback cache for fbUploadSALESCLOSINGAsync, whose operation returns a String rather
        ''' than an Integer or Boolean.
        ''' </summary>
        Private fbUploadSALESCLOSINGOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadSALESCLOSINGVEGOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback cache for fbUploadTRANSACTIONSAsync, the operation with the longest argument
        ''' list: fifteen strings.
        ''' </summary>
        Private fbUploadTRANSACTIONSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadTFRTRANSACTIONSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadAdjOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadPurchaseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadSales_SalOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fbUploadPurchase_SalOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True when the Url setter must leave UseDefaultCredentials alone. That is the case when a
        ''' caller set it through the shadowed property, or when the constructor found a non-local
        ''' endpoint. It is False only while the constructor's automatic choice for a local endpoint
        ''' is still in force. Nothing sets it back to False after construction.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Points the proxy at the endpoint stored in application settings. When that endpoint is a
        ''' localhost URL on port 1024 or above, it turns on default credentials and marks that
        ''' choice as automatic, so a later switch to a remote Url can undo it.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url runs the shadowed setter below rather than the base
            ' property directly. The setting is read only here, so changing it afterwards does not
            ' move proxies that already exist.
            Me.Url = My.MySettings.Default.WebServiceTest_DBService_DBService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed UseDefaultCredentials setter, which
                ' also sets the explicit flag to True as a side effect.
                Me.UseDefaultCredentials = true
                ' Must come after the line above, because it clears the flag that the setter just
                ' raised and marks the credentials as chosen automatically. With the two lines
                ' reversed the flag would stay True, and the Url setter could never turn the
                ' credentials off again.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote endpoint the flag is True from the start, so later Url changes
                ' never touch UseDefaultCredentials and it keeps the base class value.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url rather than overriding it, so the credential rule runs only when
        ''' the proxy is referenced as DBService. Code that holds it as SoapHttpClientProtocol or
        ''' WebClientProtocol sets the base property and skips the rule entirely.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are switched off only when all three conditions hold: the
                ' current endpoint is local, the credentials were turned on automatically and not
                ' by a caller, and the new endpoint is not local. Example: a proxy built against
                ' localhost on port 8080 and then pointed at a remote host stops sending the
                ' process's credentials. Moving between two local ports keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase directly so the explicit flag stays False; going through
                    ' Me.UseDefaultCredentials would mark the value as explicit. Once this runs,
                    ' pointing back at a local Url does not turn credentials on again, because
                    ' only the constructor ever enables them.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base URL is replaced only after the check, because the check needs the old
                ' value still in MyBase.Url to tell whether the previous endpoint was local.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment made through a DBService reference
        ''' counts as a deliberate choice, which the Url setter then never overrides.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Recording the choice protects it: from here on, the Url setter's test fails on
                ' its second condition for every later Url change.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised once for each completed fbUploadSalesAsync call, whether it succeeded, failed or
        ''' was cancelled. The arguments carry the error and cancelled state handed over by the
        ''' completion callback, so a handler should check them before relying on a result. The
        ''' events below work the same way for their own operations.
        ''' </summary>
        Public Event fbUploadSalesCompleted As fbUploadSalesCompletedEventHandler
        
        Public Event fbUploadpromasCompleted As fbUploadpromasCompletedEventHandler
        
        Public Event fbUploadSUPMASCompleted As fbUploadSUPMASCompletedEventHandler
        
        Public Event fbUploadCUSMASCompleted As fbUploadCUSMASCompletedEventHandler
        
        Public Event fbUploadSTOMASCompleted As fbUploadSTOMASCompletedEventHandler
        
        Public Event fbUploadCOMMASCompleted As fbUploadCOMMASCompletedEventHandler
        
        Public Event fbUploadSALHEADCompleted As fbUploadSALHEADCompletedEventHandler
        
        Public Event fbUploadRCTHEADCompleted As fbUploadRCTHEADCompletedEventHandler
        
        Public Event fbUploadCREDITCompleted As fbUploadCREDITCompletedEventHandler
        
        Public Event fbUploadPAYMENTCompleted As fbUploadPAYMENTCompletedEventHandler
        
        Public Event fbUploadSRETHEADCompleted As fbUploadSRETHEADCompletedEventHandler
        
        Public Event fbUploadSRETDETCompleted As fbUploadSRETDETCompletedEventHandler
        
        Public Event fbUploadPRETHEADCompleted As fbUploadPRETHEADCompletedEventHandler
        
        Public Event fbUploadREPACKHEADCompleted As fbUploadREPACKHEADCompletedEventHandler
        
        Public Event fbUploadPRETDETCompleted As fbUploadPRETDETCompletedEventHandler
        
        Public Event fbUploadREPACKDETCompleted As fbUploadREPACKDETCompletedEventHandler
        
        Public Event fbUploadRCTADJCompleted As fbUploadRCTADJCompletedEventHandler
        
        Public Event fbUploadSALDETCompleted As fbUploadSALDETCompletedEventHandler
        
        Public Event fbUploadRCTDETCompleted As fbUploadRCTDETCompletedEventHandler
        
        Public Event fbUploadCOMBOHEADCompleted As fbUploadCOMBOHEADCompletedEventHandler
        
        ''' <summary>
        ''' Raised when fvGetYearAsync finishes. Its results hold only the DataSet at index 0, since
        ''' fvGetYear returns no string through a ByRef argument.
        ''' </summary>
        Public Event fvGetYearCompleted As fvGetYearCompletedEventHandler
        
        ''' <summary>
        ''' Raised for fbUploadSALESCLOSINGAsync. Its results carry the String return at index 0 and
        ''' the service's new salespost at index 1.
        ''' </summary>
        Public Event fbUploadSALESCLOSINGCompleted As fbUploadSALESCLOSINGCompletedEventHandler
        
        Public Event fbUploadSALESCLOSINGVEGCompleted As fbUploadSALESCLOSINGVEGCompletedEventHandler
        
        ''' <summary>
        ''' Raised for fbUploadTRANSACTIONSAsync. The returned SALHEAD, the one ByRef value of that
        ''' call, appears at index 1 of its results.
        ''' </summary>
        Public Event fbUploadTRANSACTIONSCompleted As fbUploadTRANSACTIONSCompletedEventHandler
        
        Public Event fbUploadTFRTRANSACTIONSCompleted As fbUploadTFRTRANSACTIONSCompletedEventHandler
        
        Public Event fbUploadAdjCompleted As fbUploadAdjCompletedEventHandler
        
        Public Event fbUploadPurchaseCompleted As fbUploadPurchaseCompletedEventHandler
        
        Public Event fbUploadSales_SalCompleted As fbUploadSales_SalCompletedEventHandler
        
        Public Event fbUploadPurchase_SalCompleted As fbUploadPurchase_SalCompletedEventHandler
        
        ''' <summary>
        ''' Blocking call to the remote fbUploadSales operation. Ts travels both ways: its current
        ''' text is sent, and when the call returns the caller's variable holds the text the service
        ''' sent back. sCons is only sent. A SOAP fault or transport failure surfaces as an
        ''' exception from Invoke, and Ts then stays unchanged because the assignment below is never
        ''' reached.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadSales", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadSales(ByRef Ts As String, ByVal sCons As String) As Boolean
            ' Invoke finds this method by the name string to read its SOAP attributes and
            ' parameter layout, so the string must stay equal to the method's own name. The array
            ' must list the values in declared parameter order; swapping Ts and sCons would send
            ' each under the other's element name.
            Dim results() As Object = Me.Invoke("fbUploadSales", New Object() {Ts, sCons})
            ' The reply array holds the return value first, then the ByRef parameters in
            ' declaration order, so index 1 is the service's new Ts. Whatever string the service
            ' returns replaces the caller's original text.
            Ts = CType(results(1),String)
            ' Index 0 is the Boolean result. Option Strict Off lets CType coerce at run time, so a
            ' mismatch between this cast and the declared return type would show up only when the
            ' call runs.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Convenience overload with no user state. A call started this way carries no object of
        ''' its own to pass to CancelAsync or to match in the event handler.
        ''' </summary>
        Public Overloads Sub fbUploadSalesAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadSalesAsync(Ts, sCons, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts fbUploadSales without blocking and returns at once; the outcome arrives through
        ''' fbUploadSalesCompleted. Ts is ByVal here, so the caller's variable is never updated, and
        ''' the returned Ts exists only in the event's results. userState comes back unchanged in
        ''' the event and is the key CancelAsync uses, so concurrent calls should each pass their
        ''' own object.
        ''' </summary>
        Public Overloads Sub fbUploadSalesAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            ' Creates the delegate once; later calls reuse the same instance instead of allocating
            ' a new one for each request.
            If (Me.fbUploadSalesOperationCompleted Is Nothing) Then
                Me.fbUploadSalesOperationCompleted = AddressOf Me.OnfbUploadSalesOperationCompleted
            End If
            ' InvokeAsync sends the request in the background and later hands the cached callback
            ' an InvokeCompletedEventArgs holding the results, error, cancelled flag and
            ' userState.
            Me.InvokeAsync("fbUploadSales", New Object() {Ts, sCons}, Me.fbUploadSalesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback shared by every fbUploadSalesAsync call. It copies the four parts of
        ''' the base completion data into the operation-specific argument type and raises the event.
        ''' </summary>
        Private Sub OnfbUploadSalesOperationCompleted(ByVal arg As Object)
            ' fbUploadSalesCompletedEvent is the hidden delegate field Visual Basic declares for
            ' the event. With no subscriber, the result, including any error, is discarded
            ' silently and nothing is thrown.
            If (Not (Me.fbUploadSalesCompletedEvent) Is Nothing) Then
                ' The cast relies on arg being the InvokeCompletedEventArgs that InvokeAsync
                ' passes to this private callback, which is the only way it is reached.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is the same array layout the blocking method reads: element 0 is the
                ' Boolean and element 1 the returned Ts.
                RaiseEvent fbUploadSalesCompleted(Me, New fbUploadSalesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadpromas. It uses the same two-string exchange as fbUploadSales,
        ''' but the first element of the reply is an Integer. Ts is sent and then overwritten by the
        ''' reply; sCons is sent only.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadpromas", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadpromas(ByRef Ts As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadpromas", New Object() {Ts, sCons})
            ' The returned Ts is written back into the caller's variable through ByRef only after
            ' Invoke has succeeded.
            Ts = CType(results(1),String)
            ' The Integer is passed through exactly as the service sent it; no value is
            ' interpreted here.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadpromasAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadpromasAsync(Ts, sCons, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts fbUploadpromas asynchronously. The caller's Ts is passed ByVal and stays as it
        ''' was, so the returned string has to be read from the completed event's results.
        ''' </summary>
        Public Overloads Sub fbUploadpromasAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadpromasOperationCompleted Is Nothing) Then
                Me.fbUploadpromasOperationCompleted = AddressOf Me.OnfbUploadpromasOperationCompleted
            End If
            Me.InvokeAsync("fbUploadpromas", New Object() {Ts, sCons}, Me.fbUploadpromasOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadpromasOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the completion is dropped, along with any fault it carries.
            If (Not (Me.fbUploadpromasCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadpromasCompleted(Me, New fbUploadpromasCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadSUPMAS, laid out like fbUploadpromas: two strings go out, and
        ''' an Integer plus the updated Ts come back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadSUPMAS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadSUPMAS(ByRef Ts As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadSUPMAS", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadSUPMASAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadSUPMASAsync(Ts, sCons, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async start for fbUploadSUPMAS. Every call reuses the one delegate kept in
        ''' fbUploadSUPMASOperationCompleted, so all completions of this operation flow through the
        ''' same callback below.
        ''' </summary>
        Public Overloads Sub fbUploadSUPMASAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadSUPMASOperationCompleted Is Nothing) Then
                Me.fbUploadSUPMASOperationCompleted = AddressOf Me.OnfbUploadSUPMASOperationCompleted
            End If
            Me.InvokeAsync("fbUploadSUPMAS", New Object() {Ts, sCons}, Me.fbUploadSUPMASOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadSUPMASOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadSUPMASCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wrapping the base data in fbUploadSUPMASCompletedEventArgs gives handlers of
                ' this event this operation's own results array, with the Integer at index 0 and
                ' Ts at index 1.
                RaiseEvent fbUploadSUPMASCompleted(Me, New fbUploadSUPMASCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadCUSMAS. An exception from Invoke, such as a SOAP fault or a
        ''' timeout, reaches the caller before Ts is touched.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadCUSMAS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadCUSMAS(ByRef Ts As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadCUSMAS", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadCUSMASAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadCUSMASAsync(Ts, sCons, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async start for fbUploadCUSMAS. The request array must keep the same order as the
        ''' blocking method, Ts then sCons, or the two paths would send different messages.
        ''' </summary>
        Public Overloads Sub fbUploadCUSMASAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadCUSMASOperationCompleted Is Nothing) Then
                Me.fbUploadCUSMASOperationCompleted = AddressOf Me.OnfbUploadCUSMASOperationCompleted
            End If
            Me.InvokeAsync("fbUploadCUSMAS", New Object() {Ts, sCons}, Me.fbUploadCUSMASOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadCUSMASOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadCUSMASCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadCUSMASCompleted(Me, New fbUploadCUSMASCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadSTOMAS. It sends Ts and sCons and returns an Integer, with Ts
        ''' replaced by the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadSTOMAS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadSTOMAS(ByRef Ts As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadSTOMAS", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadSTOMASAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadSTOMASAsync(Ts, sCons, Nothing)
        End Sub
        
        Public Overloads Sub fbUploadSTOMASAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadSTOMASOperationCompleted Is Nothing) Then
                Me.fbUploadSTOMASOperationCompleted = AddressOf Me.OnfbUploadSTOMASOperationCompleted
            End If
            ' userState passes through untouched; it comes back in the event arguments and
            ' identifies this call to CancelAsync.
            Me.InvokeAsync("fbUploadSTOMAS", New Object() {Ts, sCons}, Me.fbUploadSTOMASOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' InvokeAsync posts this callback through the synchronization context captured when the
        ''' call started, so a call started on a UI thread raises its event on that thread.
        ''' </summary>
        Private Sub OnfbUploadSTOMASOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadSTOMASCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadSTOMASCompleted(Me, New fbUploadSTOMASCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadCOMMAS, with the same two-string Integer exchange as
        ''' fbUploadSTOMAS above.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadCOMMAS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadCOMMAS(ByRef Ts As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadCOMMAS", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadCOMMASAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadCOMMASAsync(Ts, sCons, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async start for fbUploadCOMMAS. Calling it again before the first call completes starts
        ''' a second independent request, and both completions raise the same event, told apart only
        ''' by userState.
        ''' </summary>
        Public Overloads Sub fbUploadCOMMASAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadCOMMASOperationCompleted Is Nothing) Then
                Me.fbUploadCOMMASOperationCompleted = AddressOf Me.OnfbUploadCOMMASOperationCompleted
            End If
            Me.InvokeAsync("fbUploadCOMMAS", New Object() {Ts, sCons}, Me.fbUploadCOMMASOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadCOMMASOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadCOMMASCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadCOMMASCompleted(Me, New fbUploadCOMMASCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadSALHEAD. It sends Ts and sCons and receives an Integer and a
        ''' replacement Ts.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadSALHEAD", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadSALHEAD(ByRef Ts As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadSALHEAD", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadSALHEADAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadSALHEADAsync(Ts, sCons, Nothing)
        End Sub
        
        Public Overloads Sub fbUploadSALHEADAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadSALHEADOperationCompleted Is Nothing) Then
                Me.fbUploadSALHEADOperationCompleted = AddressOf Me.OnfbUploadSALHEADOperationCompleted
            End If
            ' The operation name string and the cached callback must both belong to SALHEAD.
            ' Pairing this request with another operation's callback would raise the wrong
            ' Completed event for it.
            Me.InvokeAsync("fbUploadSALHEAD", New Object() {Ts, sCons}, Me.fbUploadSALHEADOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadSALHEADOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadSALHEADCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadSALHEADCompleted(Me, New fbUploadSALHEADCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadRCTHEAD with the standard layout: Integer at reply index 0, new
        ''' Ts at index 1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadRCTHEAD", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadRCTHEAD(ByRef Ts As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadRCTHEAD", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadRCTHEADAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadRCTHEADAsync(Ts, sCons, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async start for fbUploadRCTHEAD. It returns before any network reply, so the caller must
        ''' not expect the result until fbUploadRCTHEADCompleted fires.
        ''' </summary>
        Public Overloads Sub fbUploadRCTHEADAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadRCTHEADOperationCompleted Is Nothing) Then
                Me.fbUploadRCTHEADOperationCompleted = AddressOf Me.OnfbUploadRCTHEADOperationCompleted
            End If
            Me.InvokeAsync("fbUploadRCTHEAD", New Object() {Ts, sCons}, Me.fbUploadRCTHEADOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadRCTHEADOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadRCTHEADCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadRCTHEADCompleted(Me, New fbUploadRCTHEADCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadCREDIT. The caller's Ts variable is overwritten on success, so
        ''' keep a copy first if the original text is still needed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadCREDIT", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadCREDIT(ByRef Ts As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadCREDIT", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadCREDITAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadCREDITAsync(Ts, sCons, Nothing)
        End Sub
        
        Public Overloads Sub fbUploadCREDITAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadCREDITOperationCompleted Is Nothing) Then
                Me.fbUploadCREDITOperationCompleted = AddressOf Me.OnfbUploadCREDITOperationCompleted
            End If
            ' The operation name passed to InvokeAsync must match the method name, just as it must
            ' in the blocking Invoke call above.
            Me.InvokeAsync("fbUploadCREDIT", New Object() {Ts, sCons}, Me.fbUploadCREDITOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadCREDITOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadCREDITCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadCREDITCompleted(Me, New fbUploadCREDITCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadPAYMENT: two strings out, Integer result, Ts refreshed from
        ''' index 1 of the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadPAYMENT", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadPAYMENT(ByRef Ts As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadPAYMENT", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadPAYMENTAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadPAYMENTAsync(Ts, sCons, Nothing)
        End Sub
        
        Public Overloads Sub fbUploadPAYMENTAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadPAYMENTOperationCompleted Is Nothing) Then
                Me.fbUploadPAYMENTOperationCompleted = AddressOf Me.OnfbUploadPAYMENTOperationCompleted
            End If
            Me.InvokeAsync("fbUploadPAYMENT", New Object() {Ts, sCons}, Me.fbUploadPAYMENTOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for fbUploadPAYMENTAsync. It does nothing at all unless a handler is
        ''' attached to fbUploadPAYMENTCompleted.
        ''' </summary>
        Private Sub OnfbUploadPAYMENTOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadPAYMENTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadPAYMENTCompleted(Me, New fbUploadPAYMENTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadSRETHEAD with the same Ts-in, Ts-out exchange and Integer
        ''' result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadSRETHEAD", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadSRETHEAD(ByRef Ts As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadSRETHEAD", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadSRETHEADAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadSRETHEADAsync(Ts, sCons, Nothing)
        End Sub
        
        Public Overloads Sub fbUploadSRETHEADAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadSRETHEADOperationCompleted Is Nothing) Then
                Me.fbUploadSRETHEADOperationCompleted = AddressOf Me.OnfbUploadSRETHEADOperationCompleted
            End If
            Me.InvokeAsync("fbUploadSRETHEAD", New Object() {Ts, sCons}, Me.fbUploadSRETHEADOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadSRETHEADOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadSRETHEADCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadSRETHEADCompleted(Me, New fbUploadSRETHEADCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadSRETDET. It follows the SRETHEAD layout exactly; only the SOAP
        ''' action and operation name differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadSRETDET", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadSRETDET(ByRef Ts As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadSRETDET", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadSRETDETAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadSRETDETAsync(Ts, sCons, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async start for fbUploadSRETDET. The three-argument overload above forwards here with
        ''' Nothing as userState.
        ''' </summary>
        Public Overloads Sub fbUploadSRETDETAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadSRETDETOperationCompleted Is Nothing) Then
                Me.fbUploadSRETDETOperationCompleted = AddressOf Me.OnfbUploadSRETDETOperationCompleted
            End If
            Me.InvokeAsync("fbUploadSRETDET", New Object() {Ts, sCons}, Me.fbUploadSRETDETOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadSRETDETOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadSRETDETCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadSRETDETCompleted(Me, New fbUploadSRETDETCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadPRETHEAD: Ts sent and replaced, sCons sent only, Integer
        ''' returned.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadPRETHEAD", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadPRETHEAD(ByRef Ts As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadPRETHEAD", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadPRETHEADAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadPRETHEADAsync(Ts, sCons, Nothing)
        End Sub
        
        Public Overloads Sub fbUploadPRETHEADAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadPRETHEADOperationCompleted Is Nothing) Then
                Me.fbUploadPRETHEADOperationCompleted = AddressOf Me.OnfbUploadPRETHEADOperationCompleted
            End If
            Me.InvokeAsync("fbUploadPRETHEAD", New Object() {Ts, sCons}, Me.fbUploadPRETHEADOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadPRETHEADOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadPRETHEADCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadPRETHEADCompleted(Me, New fbUploadPRETHEADCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadREPACKHEAD with the common two-string layout and an Integer
        ''' result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadREPACKHEAD", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadREPACKHEAD(ByRef Ts As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadREPACKHEAD", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadREPACKHEADAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadREPACKHEADAsync(Ts, sCons, Nothing)
        End Sub
        
        Public Overloads Sub fbUploadREPACKHEADAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadREPACKHEADOperationCompleted Is Nothing) Then
                Me.fbUploadREPACKHEADOperationCompleted = AddressOf Me.OnfbUploadREPACKHEADOperationCompleted
            End If
            ' The array is built fresh for each call, so later changes to the caller's strings do
            ' not affect a request that is already under way.
            Me.InvokeAsync("fbUploadREPACKHEAD", New Object() {Ts, sCons}, Me.fbUploadREPACKHEADOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadREPACKHEADOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadREPACKHEADCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadREPACKHEADCompleted(Me, New fbUploadREPACKHEADCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadPRETDET. It mirrors fbUploadPRETHEAD, with the Integer at reply
        ''' index 0 and Ts at index 1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadPRETDET", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadPRETDET(ByRef Ts As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadPRETDET", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadPRETDETAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadPRETDETAsync(Ts, sCons, Nothing)
        End Sub
        
        Public Overloads Sub fbUploadPRETDETAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadPRETDETOperationCompleted Is Nothing) Then
                Me.fbUploadPRETDETOperationCompleted = AddressOf Me.OnfbUploadPRETDETOperationCompleted
            End If
            Me.InvokeAsync("fbUploadPRETDET", New Object() {Ts, sCons}, Me.fbUploadPRETDETOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadPRETDETOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadPRETDETCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadPRETDETCompleted(Me, New fbUploadPRETDETCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadREPACKDET. Like every blocking method here, it holds the
        ''' calling thread until the reply arrives or the base class's timeout expires.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadREPACKDET", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadREPACKDET(ByRef Ts As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadREPACKDET", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadREPACKDETAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadREPACKDETAsync(Ts, sCons, Nothing)
        End Sub
        
        Public Overloads Sub fbUploadREPACKDETAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadREPACKDETOperationCompleted Is Nothing) Then
                Me.fbUploadREPACKDETOperationCompleted = AddressOf Me.OnfbUploadREPACKDETOperationCompleted
            End If
            Me.InvokeAsync("fbUploadREPACKDET", New Object() {Ts, sCons}, Me.fbUploadREPACKDETOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadREPACKDETOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadREPACKDETCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadREPACKDETCompleted(Me, New fbUploadREPACKDETCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadRCTADJ; same exchange as the other Integer-returning uploads.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadRCTADJ", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadRCTADJ(ByRef Ts As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadRCTADJ", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadRCTADJAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadRCTADJAsync(Ts, sCons, Nothing)
        End Sub
        
        Public Overloads Sub fbUploadRCTADJAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadRCTADJOperationCompleted Is Nothing) Then
                Me.fbUploadRCTADJOperationCompleted = AddressOf Me.OnfbUploadRCTADJOperationCompleted
            End If
            Me.InvokeAsync("fbUploadRCTADJ", New Object() {Ts, sCons}, Me.fbUploadRCTADJOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadRCTADJOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadRCTADJCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Any error from the request travels inside the event arguments rather than being
                ' thrown, so it reaches the caller only through a handler.
                RaiseEvent fbUploadRCTADJCompleted(Me, New fbUploadRCTADJCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadSALDET, the counterpart of fbUploadSALHEAD with the same
        ''' argument and reply layout.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadSALDET", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadSALDET(ByRef Ts As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadSALDET", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadSALDETAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadSALDETAsync(Ts, sCons, Nothing)
        End Sub
        
        Public Overloads Sub fbUploadSALDETAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadSALDETOperationCompleted Is Nothing) Then
                Me.fbUploadSALDETOperationCompleted = AddressOf Me.OnfbUploadSALDETOperationCompleted
            End If
            Me.InvokeAsync("fbUploadSALDET", New Object() {Ts, sCons}, Me.fbUploadSALDETOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadSALDETOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadSALDETCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadSALDETCompleted(Me, New fbUploadSALDETCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadRCTDET, the counterpart of fbUploadRCTHEAD, returning an
        ''' Integer and the refreshed Ts.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadRCTDET", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadRCTDET(ByRef Ts As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadRCTDET", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadRCTDETAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadRCTDETAsync(Ts, sCons, Nothing)
        End Sub
        
        Public Overloads Sub fbUploadRCTDETAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadRCTDETOperationCompleted Is Nothing) Then
                Me.fbUploadRCTDETOperationCompleted = AddressOf Me.OnfbUploadRCTDETOperationCompleted
            End If
            Me.InvokeAsync("fbUploadRCTDET", New Object() {Ts, sCons}, Me.fbUploadRCTDETOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadRCTDETOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadRCTDETCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadRCTDETCompleted(Me, New fbUploadRCTDETCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadCOMBOHEAD, the only upload that takes a second string, Ts2. Ts
        ''' is sent and replaced by the reply, while Ts2 and sCons are sent only. The reply still
        ''' has a single ByRef slot, so index 1 maps to Ts and never to Ts2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadCOMBOHEAD", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadCOMBOHEAD(ByRef Ts As String, ByVal Ts2 As String, ByVal sCons As String) As Integer
            ' Order Ts, Ts2, sCons must match the declared parameters, because the wrapped request
            ' names each element after its parameter and fills it by position.
            Dim results() As Object = Me.Invoke("fbUploadCOMBOHEAD", New Object() {Ts, Ts2, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadCOMBOHEADAsync(ByVal Ts As String, ByVal Ts2 As String, ByVal sCons As String)
            Me.fbUploadCOMBOHEADAsync(Ts, Ts2, sCons, Nothing)
        End Sub
        
        ''' <summary>
        ''' The async form takes the same three inputs. Ts2 is sent as is, and the updated Ts comes
        ''' back only through the event's results.
        ''' </summary>
        Public Overloads Sub fbUploadCOMBOHEADAsync(ByVal Ts As String, ByVal Ts2 As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadCOMBOHEADOperationCompleted Is Nothing) Then
                Me.fbUploadCOMBOHEADOperationCompleted = AddressOf Me.OnfbUploadCOMBOHEADOperationCompleted
            End If
            Me.InvokeAsync("fbUploadCOMBOHEAD", New Object() {Ts, Ts2, sCons}, Me.fbUploadCOMBOHEADOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadCOMBOHEADOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadCOMBOHEADCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadCOMBOHEADCompleted(Me, New fbUploadCOMBOHEADCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fvGetYear. It sends sCons and two integers, Unit and slno, and returns
        ''' a DataSet. It has no ByRef parameter, so the reply array carries only the return value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fvGetYear", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fvGetYear(ByVal sCons As String, ByVal Unit As Integer, ByVal slno As Integer) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("fvGetYear", New Object() {sCons, Unit, slno})
            ' An absent result converts to Nothing, so callers should test for it before reading
            ' any tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub fvGetYearAsync(ByVal sCons As String, ByVal Unit As Integer, ByVal slno As Integer)
            Me.fvGetYearAsync(sCons, Unit, slno, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async start for fvGetYear. Unit and slno are boxed into the request array as Integers,
        ''' in the same order the blocking call uses.
        ''' </summary>
        Public Overloads Sub fvGetYearAsync(ByVal sCons As String, ByVal Unit As Integer, ByVal slno As Integer, ByVal userState As Object)
            If (Me.fvGetYearOperationCompleted Is Nothing) Then
                Me.fvGetYearOperationCompleted = AddressOf Me.OnfvGetYearOperationCompleted
            End If
            Me.InvokeAsync("fvGetYear", New Object() {sCons, Unit, slno}, Me.fvGetYearOperationCompleted, userState)
        End Sub
        
        Private Sub OnfvGetYearOperationCompleted(ByVal arg As Object)
            If (Not (Me.fvGetYearCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fvGetYearCompleted(Me, New fvGetYearCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadSALESCLOSING with nine inputs, eight strings and the Double
        ''' stockvalue, returning a String. Only salespost is ByRef, so it alone is rewritten from
        ''' the reply; purpost, srpaypost, pretpost and the rest are sent and never updated.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadSALESCLOSING", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadSALESCLOSING(ByRef salespost As String, ByVal purpost As String, ByVal srpaypost As String, ByVal acbase As String, ByVal brcod As String, ByVal stockvalue As Double, ByVal pretpost As String, ByVal Dt As String, ByVal sCons As String) As String
            ' The serializer matches values to parameters by position, so this array must follow
            ' the declared order exactly, with stockvalue sixth.
            Dim results() As Object = Me.Invoke("fbUploadSALESCLOSING", New Object() {salespost, purpost, srpaypost, acbase, brcod, stockvalue, pretpost, Dt, sCons})
            ' Index 1 is the returned salespost. The String result sits at index 0, in the same
            ' place as the Integer and Boolean results of the other operations.
            salespost = CType(results(1),String)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub fbUploadSALESCLOSINGAsync(ByVal salespost As String, ByVal purpost As String, ByVal srpaypost As String, ByVal acbase As String, ByVal brcod As String, ByVal stockvalue As Double, ByVal pretpost As String, ByVal Dt As String, ByVal sCons As String)
            Me.fbUploadSALESCLOSINGAsync(salespost, purpost, srpaypost, acbase, brcod, stockvalue, pretpost, Dt, sCons, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of the closing upload. Every argument is ByVal, so the service's new
        ''' salespost is available only from the completed event's results.
        ''' </summary>
        Public Overloads Sub fbUploadSALESCLOSINGAsync(ByVal salespost As String, ByVal purpost As String, ByVal srpaypost As String, ByVal acbase As String, ByVal brcod As String, ByVal stockvalue As Double, ByVal pretpost As String, ByVal Dt As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadSALESCLOSINGOperationCompleted Is Nothing) Then
                Me.fbUploadSALESCLOSINGOperationCompleted = AddressOf Me.OnfbUploadSALESCLOSINGOperationCompleted
            End If
            Me.InvokeAsync("fbUploadSALESCLOSING", New Object() {salespost, purpost, srpaypost, acbase, brcod, stockvalue, pretpost, Dt, sCons}, Me.fbUploadSALESCLOSINGOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadSALESCLOSINGOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadSALESCLOSINGCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadSALESCLOSINGCompleted(Me, New fbUploadSALESCLOSINGCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadSALESCLOSINGVEG: the closing upload with an extra leading
        ''' Tfrpost, ten inputs in all. salespost is now the second parameter but is still the only
        ''' ByRef one.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadSALESCLOSINGVEG", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadSALESCLOSINGVEG(ByVal Tfrpost As String, ByRef salespost As String, ByVal purpost As String, ByVal srpaypost As String, ByVal acbase As String, ByVal brcod As String, ByVal stockvalue As Double, ByVal pretpost As String, ByVal Dt As String, ByVal sCons As String) As String
            Dim results() As Object = Me.Invoke("fbUploadSALESCLOSINGVEG", New Object() {Tfrpost, salespost, purpost, srpaypost, acbase, brcod, stockvalue, pretpost, Dt, sCons})
            ' Worked through: the reply holds the return value first and then ByRef values in
            ' order, so index 0 is the String result and index 1 is salespost. Tfrpost, although
            ' declared first, has no slot because it is ByVal.
            salespost = CType(results(1),String)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub fbUploadSALESCLOSINGVEGAsync(ByVal Tfrpost As String, ByVal salespost As String, ByVal purpost As String, ByVal srpaypost As String, ByVal acbase As String, ByVal brcod As String, ByVal stockvalue As Double, ByVal pretpost As String, ByVal Dt As String, ByVal sCons As String)
            Me.fbUploadSALESCLOSINGVEGAsync(Tfrpost, salespost, purpost, srpaypost, acbase, brcod, stockvalue, pretpost, Dt, sCons, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async start for the VEG closing upload. Tfrpost must stay first in the request array
        ''' here, just as in the blocking call.
        ''' </summary>
        Public Overloads Sub fbUploadSALESCLOSINGVEGAsync(ByVal Tfrpost As String, ByVal salespost As String, ByVal purpost As String, ByVal srpaypost As String, ByVal acbase As String, ByVal brcod As String, ByVal stockvalue As Double, ByVal pretpost As String, ByVal Dt As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadSALESCLOSINGVEGOperationCompleted Is Nothing) Then
                Me.fbUploadSALESCLOSINGVEGOperationCompleted = AddressOf Me.OnfbUploadSALESCLOSINGVEGOperationCompleted
            End If
            Me.InvokeAsync("fbUploadSALESCLOSINGVEG", New Object() {Tfrpost, salespost, purpost, srpaypost, acbase, brcod, stockvalue, pretpost, Dt, sCons}, Me.fbUploadSALESCLOSINGVEGOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadSALESCLOSINGVEGOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadSALESCLOSINGVEGCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadSALESCLOSINGVEGCompleted(Me, New fbUploadSALESCLOSINGVEGCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadTRANSACTIONS, which sends fifteen strings in one request,
        ''' thirteen of them named like the single uploads above, plus Dt and sCons. It returns an
        ''' Integer. Only SALHEAD is ByRef.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadTRANSACTIONS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadTRANSACTIONS(ByRef SALHEAD As String, ByVal SALDET As String, ByVal RCTHEAD As String, ByVal RCTDET As String, ByVal SRETHEAD As String, ByVal SRETDET As String, ByVal REPACKHEAD As String, ByVal REPACKDET As String, ByVal CREDIT As String, ByVal RCTADJ As String, ByVal PAYMENT As String, ByVal Prethead As String, ByVal Pretdet As String, ByVal Dt As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadTRANSACTIONS", New Object() {SALHEAD, SALDET, RCTHEAD, RCTDET, SRETHEAD, SRETDET, REPACKHEAD, REPACKDET, CREDIT, RCTADJ, PAYMENT, Prethead, Pretdet, Dt, sCons})
            ' SALHEAD, the first and only ByRef parameter, takes index 1. The other fourteen
            ' strings are sent only, and no later element is read.
            SALHEAD = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadTRANSACTIONSAsync(ByVal SALHEAD As String, ByVal SALDET As String, ByVal RCTHEAD As String, ByVal RCTDET As String, ByVal SRETHEAD As String, ByVal SRETDET As String, ByVal REPACKHEAD As String, ByVal REPACKDET As String, ByVal CREDIT As String, ByVal RCTADJ As String, ByVal PAYMENT As String, ByVal Prethead As String, ByVal Pretdet As String, ByVal Dt As String, ByVal sCons As String)
            Me.fbUploadTRANSACTIONSAsync(SALHEAD, SALDET, RCTHEAD, RCTDET, SRETHEAD, SRETDET, REPACKHEAD, REPACKDET, CREDIT, RCTADJ, PAYMENT, Prethead, Pretdet, Dt, sCons, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of the combined upload. All fifteen values are ByVal, so the returned SALHEAD
        ''' is found only in the event's results.
        ''' </summary>
        Public Overloads Sub fbUploadTRANSACTIONSAsync(ByVal SALHEAD As String, ByVal SALDET As String, ByVal RCTHEAD As String, ByVal RCTDET As String, ByVal SRETHEAD As String, ByVal SRETDET As String, ByVal REPACKHEAD As String, ByVal REPACKDET As String, ByVal CREDIT As String, ByVal RCTADJ As String, ByVal PAYMENT As String, ByVal Prethead As String, ByVal Pretdet As String, ByVal Dt As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadTRANSACTIONSOperationCompleted Is Nothing) Then
                Me.fbUploadTRANSACTIONSOperationCompleted = AddressOf Me.OnfbUploadTRANSACTIONSOperationCompleted
            End If
            ' The async and blocking arrays list the same fifteen values in the same order; if
            ' they differed, the two paths would send different messages.
            Me.InvokeAsync("fbUploadTRANSACTIONS", New Object() {SALHEAD, SALDET, RCTHEAD, RCTDET, SRETHEAD, SRETDET, REPACKHEAD, REPACKDET, CREDIT, RCTADJ, PAYMENT, Prethead, Pretdet, Dt, sCons}, Me.fbUploadTRANSACTIONSOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadTRANSACTIONSOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadTRANSACTIONSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadTRANSACTIONSCompleted(Me, New fbUploadTRANSACTIONSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadTFRTRANSACTIONS. It sends TFRHEAD, TFRDET, Dt and sCons;
        ''' TFRHEAD is refreshed from the reply, and the result is an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadTFRTRANSACTIONS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadTFRTRANSACTIONS(ByRef TFRHEAD As String, ByVal TFRDET As String, ByVal Dt As String, ByVal sCons As String) As Integer
            Dim results() As Object = Me.Invoke("fbUploadTFRTRANSACTIONS", New Object() {TFRHEAD, TFRDET, Dt, sCons})
            TFRHEAD = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fbUploadTFRTRANSACTIONSAsync(ByVal TFRHEAD As String, ByVal TFRDET As String, ByVal Dt As String, ByVal sCons As String)
            Me.fbUploadTFRTRANSACTIONSAsync(TFRHEAD, TFRDET, Dt, sCons, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async start for fbUploadTFRTRANSACTIONS. The four values keep the blocking call's order,
        ''' with TFRHEAD first.
        ''' </summary>
        Public Overloads Sub fbUploadTFRTRANSACTIONSAsync(ByVal TFRHEAD As String, ByVal TFRDET As String, ByVal Dt As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadTFRTRANSACTIONSOperationCompleted Is Nothing) Then
                Me.fbUploadTFRTRANSACTIONSOperationCompleted = AddressOf Me.OnfbUploadTFRTRANSACTIONSOperationCompleted
            End If
            Me.InvokeAsync("fbUploadTFRTRANSACTIONS", New Object() {TFRHEAD, TFRDET, Dt, sCons}, Me.fbUploadTFRTRANSACTIONSOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadTFRTRANSACTIONSOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadTFRTRANSACTIONSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadTFRTRANSACTIONSCompleted(Me, New fbUploadTFRTRANSACTIONSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadAdj. It returns to the two-string form, with a Boolean result
        ''' as in fbUploadSales.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadAdj", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadAdj(ByRef Ts As String, ByVal sCons As String) As Boolean
            Dim results() As Object = Me.Invoke("fbUploadAdj", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub fbUploadAdjAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadAdjAsync(Ts, sCons, Nothing)
        End Sub
        
        Public Overloads Sub fbUploadAdjAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadAdjOperationCompleted Is Nothing) Then
                Me.fbUploadAdjOperationCompleted = AddressOf Me.OnfbUploadAdjOperationCompleted
            End If
            ' Completion is reported only through fbUploadAdjCompleted, so a caller that must know
            ' the outcome has to subscribe before starting the call.
            Me.InvokeAsync("fbUploadAdj", New Object() {Ts, sCons}, Me.fbUploadAdjOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadAdjOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadAdjCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadAdjCompleted(Me, New fbUploadAdjCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadPurchase: Ts sent and replaced, sCons sent only, Boolean
        ''' returned.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadPurchase", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadPurchase(ByRef Ts As String, ByVal sCons As String) As Boolean
            Dim results() As Object = Me.Invoke("fbUploadPurchase", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub fbUploadPurchaseAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadPurchaseAsync(Ts, sCons, Nothing)
        End Sub
        
        Public Overloads Sub fbUploadPurchaseAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadPurchaseOperationCompleted Is Nothing) Then
                Me.fbUploadPurchaseOperationCompleted = AddressOf Me.OnfbUploadPurchaseOperationCompleted
            End If
            Me.InvokeAsync("fbUploadPurchase", New Object() {Ts, sCons}, Me.fbUploadPurchaseOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadPurchaseOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadPurchaseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadPurchaseCompleted(Me, New fbUploadPurchaseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadSales_Sal, with the same Boolean two-string exchange as
        ''' fbUploadSales but its own SOAP action and operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadSales_Sal", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadSales_Sal(ByRef Ts As String, ByVal sCons As String) As Boolean
            Dim results() As Object = Me.Invoke("fbUploadSales_Sal", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub fbUploadSales_SalAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadSales_SalAsync(Ts, sCons, Nothing)
        End Sub
        
        Public Overloads Sub fbUploadSales_SalAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadSales_SalOperationCompleted Is Nothing) Then
                Me.fbUploadSales_SalOperationCompleted = AddressOf Me.OnfbUploadSales_SalOperationCompleted
            End If
            Me.InvokeAsync("fbUploadSales_Sal", New Object() {Ts, sCons}, Me.fbUploadSales_SalOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadSales_SalOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadSales_SalCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fbUploadSales_SalCompleted(Me, New fbUploadSales_SalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call to fbUploadPurchase_Sal, the counterpart of fbUploadPurchase with the same
        ''' layout and a Boolean result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/fbUploadPurchase_Sal", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fbUploadPurchase_Sal(ByRef Ts As String, ByVal sCons As String) As Boolean
            Dim results() As Object = Me.Invoke("fbUploadPurchase_Sal", New Object() {Ts, sCons})
            Ts = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub fbUploadPurchase_SalAsync(ByVal Ts As String, ByVal sCons As String)
            Me.fbUploadPurchase_SalAsync(Ts, sCons, Nothing)
        End Sub
        
        Public Overloads Sub fbUploadPurchase_SalAsync(ByVal Ts As String, ByVal sCons As String, ByVal userState As Object)
            If (Me.fbUploadPurchase_SalOperationCompleted Is Nothing) Then
                Me.fbUploadPurchase_SalOperationCompleted = AddressOf Me.OnfbUploadPurchase_SalOperationCompleted
            End If
            Me.InvokeAsync("fbUploadPurchase_Sal", New Object() {Ts, sCons}, Me.fbUploadPurchase_SalOperationCompleted, userState)
        End Sub
        
        Private Sub OnfbUploadPurchase_SalOperationCompleted(ByVal arg As Object)
            If (Not (Me.fbUploadPurchase_SalCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Like each completion callback here, it raises the event only when a subscriber
                ' exists, passing on error, cancelled state and userState unchanged.
                RaiseEvent fbUploadPurchase_SalCompleted(Me, New fbUploadPurchase_SalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base method only to pass the call through unchanged. The base class stops
        ''' the pending async call that was started with the same userState object.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the empty string count as not local, so an unset Url never turns
            ' credentials on.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Building a Uri throws for a relative or malformed string, so a bad setting makes the
            ' constructor or the Url setter throw at this point.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Port is the explicit port or the scheme's default, so https with no port gives 443
            ' and fails the 1024 test.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Every other host, including a real machine name or IP address, is treated as remote.
            Return false
        End Function
    End Class
    
End Namespace
