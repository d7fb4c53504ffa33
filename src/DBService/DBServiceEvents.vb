Namespace DBService

    ''' <summary>
    ''' What a Completed event of the DBService proxy carries: the operation's return value as
    ''' Result (reading it rethrows the call's error, or fails when the call was cancelled).
    ''' </summary>
    Public MustInherit Class OperationCompletedEventArgs(Of T)
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        ''' <summary>
        ''' Holds the operation's outputs as untyped objects; Private, so subclasses reach them only
        ''' through Result, which reads element 0 alone.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so handlers can read these arguments but only code in this assembly can build
        ''' them. The error, cancel flag and caller token go to AsyncCompletedEventArgs, which
        ''' exposes them as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is kept as passed; a Nothing or empty array fails only later, when Result
            ' indexes element 0.
            Me.results = results
        End Sub

        ''' <summary>
        ''' Handlers should test Error and Cancelled first, since those read without throwing while
        ''' this property can throw.
        ''' </summary>
        Public ReadOnly Property Result() As T
            Get
                ' Throws a TargetInvocationException with the call's error as InnerException when
                ' Error is set, or an InvalidOperationException when the call was cancelled; the
                ' error check comes first.
                Me.RaiseExceptionIfNecessary()
                ' T fixes the static type per subclass (Boolean, Integer, String or DataSet in
                ' this file) and results(0) is converted to it here.
                Return CType(Me.results(0), T)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler shape for a Boolean upload result; sender is the object raising the event and e
    ''' carries the outcome.
    ''' </summary>
    Public Delegate Sub fbUploadSalesCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadSalesCompletedEventArgs)

    ''' <summary>
    ''' Boolean variant: Result converts results(0) to True or False once no error or cancellation
    ''' is pending.
    ''' </summary>
    Public Class fbUploadSalesCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Boolean)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Most operations below report an Integer; what that number means is not set anywhere in this
    ''' file.
    ''' </summary>
    Public Delegate Sub fbUploadpromasCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadpromasCompletedEventArgs)

    ''' <summary>
    ''' Adds nothing to the base except the Integer type argument; the constructor just forwards all
    ''' four values.
    ''' </summary>
    Public Class fbUploadpromasCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Every handler delegate here takes the same two parameters and differs only in its argument
    ''' class.
    ''' </summary>
    Public Delegate Sub fbUploadSUPMASCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadSUPMASCompletedEventArgs)

    ''' <summary>
    ''' Same Integer shape as the class before it; separate classes give each Completed event its
    ''' own handler type.
    ''' </summary>
    Public Class fbUploadSUPMASCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' A handler subscribes with AddHandler and AddressOf on any Sub matching this signature.
    ''' </summary>
    Public Delegate Sub fbUploadCUSMASCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadCUSMASCompletedEventArgs)

    ''' <summary>
    ''' Reading Result in the handler for a cancelled call throws, so check Cancelled before using
    ''' the Integer.
    ''' </summary>
    Public Class fbUploadCUSMASCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub fbUploadSTOMASCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadSTOMASCompletedEventArgs)

    ''' <summary>
    ''' UserState, inherited from the base, returns the token given when the call began, so one
    ''' handler can tell overlapping calls apart.
    ''' </summary>
    Public Class fbUploadSTOMASCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub fbUploadCOMMASCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadCOMMASCompletedEventArgs)

    ''' <summary>
    ''' Construction is limited to this assembly by the Friend constructor, as for every argument
    ''' class in this file.
    ''' </summary>
    Public Class fbUploadCOMMASCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Result has only a getter, so a handler of this type cannot change the outcome that other
    ''' handlers of the same event read.
    ''' </summary>
    Public Delegate Sub fbUploadSALHEADCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadSALHEADCompletedEventArgs)

    ''' <summary>
    ''' Result here is an Integer read from results(0); any later elements of the array are ignored.
    ''' </summary>
    Public Class fbUploadSALHEADCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub fbUploadRCTHEADCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadRCTHEADCompletedEventArgs)

    ''' <summary>
    ''' Error stays readable as an ordinary property while Result rethrows it wrapped, so logging
    ''' code can read Error directly.
    ''' </summary>
    Public Class fbUploadRCTHEADCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub fbUploadCREDITCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadCREDITCompletedEventArgs)

    ''' <summary>
    ''' Integer result class with no members of its own beyond the forwarding constructor.
    ''' </summary>
    Public Class fbUploadCREDITCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub fbUploadPAYMENTCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadPAYMENTCompletedEventArgs)

    ''' <summary>
    ''' Result is typed Integer, so callers get a number without converting from Object themselves.
    ''' </summary>
    Public Class fbUploadPAYMENTCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' SRETHEAD and SRETDET use identical Integer argument classes; only the type names differ.
    ''' </summary>
    Public Delegate Sub fbUploadSRETHEADCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadSRETHEADCompletedEventArgs)

    Public Class fbUploadSRETHEADCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub fbUploadSRETDETCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadSRETDETCompletedEventArgs)

    Public Class fbUploadSRETDETCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' PRETHEAD and PRETDET follow the same pattern, as do REPACKHEAD and REPACKDET further down.
    ''' </summary>
    Public Delegate Sub fbUploadPRETHEADCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadPRETHEADCompletedEventArgs)

    Public Class fbUploadPRETHEADCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub fbUploadREPACKHEADCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadREPACKHEADCompletedEventArgs)

    Public Class fbUploadREPACKHEADCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub fbUploadPRETDETCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadPRETDETCompletedEventArgs)

    Public Class fbUploadPRETDETCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub fbUploadREPACKDETCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadREPACKDETCompletedEventArgs)

    Public Class fbUploadREPACKDETCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub fbUploadRCTADJCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadRCTADJCompletedEventArgs)

    ''' <summary>
    ''' A cancelled call makes Result throw InvalidOperationException here instead of returning a
    ''' number.
    ''' </summary>
    Public Class fbUploadRCTADJCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub fbUploadSALDETCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadSALDETCompletedEventArgs)

    Public Class fbUploadSALDETCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub fbUploadRCTDETCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadRCTDETCompletedEventArgs)

    Public Class fbUploadRCTDETCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' COMBOHEAD completes with an Integer like the other upload classes above it.
    ''' </summary>
    Public Delegate Sub fbUploadCOMBOHEADCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadCOMBOHEADCompletedEventArgs)

    Public Class fbUploadCOMBOHEADCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' The only handler in this file whose result is a DataSet.
    ''' </summary>
    Public Delegate Sub fvGetYearCompletedEventHandler(ByVal sender As Object, ByVal e As fvGetYearCompletedEventArgs)

    ''' <summary>
    ''' Result converts results(0) to System.Data.DataSet, after the usual error and cancellation
    ''' checks.
    ''' </summary>
    Public Class fvGetYearCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of System.Data.DataSet)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' The two SALESCLOSING handlers are the only ones here whose result is a String.
    ''' </summary>
    Public Delegate Sub fbUploadSALESCLOSINGCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadSALESCLOSINGCompletedEventArgs)

    ''' <summary>
    ''' Result converts results(0) to String; as with the other types, it throws first if the call
    ''' failed.
    ''' </summary>
    Public Class fbUploadSALESCLOSINGCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of String)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub fbUploadSALESCLOSINGVEGCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadSALESCLOSINGVEGCompletedEventArgs)

    Public Class fbUploadSALESCLOSINGVEGCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of String)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' TRANSACTIONS and TFRTRANSACTIONS both report Integer results.
    ''' </summary>
    Public Delegate Sub fbUploadTRANSACTIONSCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadTRANSACTIONSCompletedEventArgs)

    Public Class fbUploadTRANSACTIONSCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub fbUploadTFRTRANSACTIONSCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadTFRTRANSACTIONSCompletedEventArgs)

    Public Class fbUploadTFRTRANSACTIONSCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' From here to the end of the file every result type is Boolean again.
    ''' </summary>
    Public Delegate Sub fbUploadAdjCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadAdjCompletedEventArgs)

    ''' <summary>
    ''' Boolean result class for the Adj upload, forwarding its constructor arguments unchanged.
    ''' </summary>
    Public Class fbUploadAdjCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Boolean)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub fbUploadPurchaseCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadPurchaseCompletedEventArgs)

    Public Class fbUploadPurchaseCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Boolean)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Sales_Sal pairs with fbUploadSales near the top; both report a Boolean.
    ''' </summary>
    Public Delegate Sub fbUploadSales_SalCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadSales_SalCompletedEventArgs)

    Public Class fbUploadSales_SalCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Boolean)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Purchase_Sal likewise mirrors fbUploadPurchase with a Boolean result.
    ''' </summary>
    Public Delegate Sub fbUploadPurchase_SalCompletedEventHandler(ByVal sender As Object, ByVal e As fbUploadPurchase_SalCompletedEventArgs)

    Public Class fbUploadPurchase_SalCompletedEventArgs
        Inherits OperationCompletedEventArgs(Of Boolean)
        ''' <summary>
        ''' Like every constructor here, it only hands its four arguments to
        ''' OperationCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class
End Namespace
