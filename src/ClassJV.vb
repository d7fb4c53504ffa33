' Journal vouchers move between a data object and ClassServer. ClassJV holds one voucher's header
' fields, and ClassJVFn either serializes it to XML text for saving or fills it back from the
' first row of a query result. The hash-collection helpers add, delete and list detail lines for a
' voucher type and number. Every server call passes the module-level m_AcConstring, several also
' pass ComputerName, and both are read at call time. Lookup and hash errors are shown in a message
' box rather than returned.
Imports System.Xml.Serialization
Imports System.IO.StringWriter
Imports BrideMex.ClassServer
Imports BrideMex.ClassDataManagement
Imports System.Xml
''' <summary>
''' XmlSerializer writes the public read/write properties, not the mvar fields, so the saved XML
''' carries every property below, including VouExists and editdata.
''' </summary>
<Serializable()>
Public Class ClassJV
    Private mvarBrCod As String
    Private mvarNar As String
    Private mvarVouno As Double
    Private mvarDet As String
    Private mvareditdata As Integer
    Private mvarVouExists As Boolean
    Private mvarLeDt As Date
    Private mvarBrnm As String
    Private mvarColdet As String
    Public Property Ledt() As Date
        Get
            Ledt = mvarLeDt
        End Get
        Set(ByVal value As Date)
            mvarLeDt = value
        End Set
    End Property
    Public Property Coldet() As String
        Get
            Coldet = mvarColdet
        End Get
        Set(ByVal value As String)
            mvarColdet = value
        End Set
    End Property
    Public Property Brnm() As String
        Get
            Brnm = mvarBrnm
        End Get
        Set(ByVal value As String)
            mvarBrnm = value
        End Set
    End Property
    ''' <summary>
    ''' The setter widens Int16 into the Integer field and the getter narrows it back. The field is
    ''' only written through this setter, so its value always fits in Int16.
    ''' </summary>
    Public Property editdata() As Int16
        Get
            editdata = mvareditdata
        End Get
        Set(ByVal value As Int16)
            mvareditdata = value
        End Set
    End Property
    Public Property Det() As String
        Get
            Det = mvarDet
        End Get
        Set(ByVal value As String)
            mvarDet = value
        End Set
    End Property
    Public Property Nar() As String
        Get
            Nar = mvarNar
        End Get
        Set(ByVal value As String)
            mvarNar = value
        End Set
    End Property
    Public Property Vouno() As Double
        Get
            Vouno = mvarVouno
        End Get
        Set(ByVal value As Double)
            mvarVouno = value
        End Set
    End Property
    Public Property Brcod() As String
        Get
            Brcod = mvarBrCod
        End Get
        Set(ByVal Value As String)
            mvarBrCod = Value
        End Set
    End Property
    Public Property VouExists() As Boolean
        Get
            VouExists = mvarVouExists
        End Get
        Set(ByVal Value As Boolean)
            mvarVouExists = Value
        End Set
    End Property

End Class

Public Class ClassJVFn

    ''' <summary>
    ''' The StringWriter is closed before ToString, which still returns the accumulated text. Det is
    ''' passed as its own argument even though the Det property is also serialized. A False result
    ''' shows "Not Saved", while exceptions from serialization or the server call are not caught
    ''' here and reach the caller.
    ''' </summary>
    Public Sub AddJv(ByVal tblDataObj As ClassJV, ByVal Det As String, ByVal Srv As ClassServer)
        Dim SerializerObj As New XmlSerializer(GetType(ClassJV))
        Dim Dap As Boolean
        Dim xmlWriter As IO.StringWriter = New IO.StringWriter()
        SerializerObj.Serialize(xmlWriter, tblDataObj)
        xmlWriter.Close()
        Dap = Srv.fbAddJV(xmlWriter.ToString, Det, m_AcConstring, ComputerName)
        If Dap = False Then
            MessageBox.Show("Not Saved")
        End If
    End Sub
    ''' <summary>
    ''' Only the first row fills Rctdata. VouExists records whether any row came back, and Dt
    ''' receives the whole first table even when it is empty. Unlike the other columns, le_dt is
    ''' assigned without RnullS, so a null date throws after Brcod and Nar are set; the message is
    ''' shown and Dt keeps its previous value.
    ''' </summary>
    Public Sub GetJv(ByRef Vn As Double, ByVal Rctdata As ClassJV, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim ds As New DataSet
        Try
            ds = Srv.fvGetJV(m_AcConstring, Vn, ComputerName)
            If ds.Tables(0).Rows.Count > 0 Then
                Rctdata.Brcod = RnullS(ds.Tables(0).Rows(0).Item("le_bc"))
                Rctdata.Nar = RnullS(ds.Tables(0).Rows(0).Item("na_nar"))
                Rctdata.Ledt = ds.Tables(0).Rows(0).Item("le_dt")
                Rctdata.Brnm = RnullS(ds.Tables(0).Rows(0).Item("br_nm"))
                Rctdata.VouExists = True
            Else
                Rctdata.VouExists = False
            End If
            Dt = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' The Boolean from fbAddHashcol is not checked, so only an exception produces a message.
    ''' </summary>
    Public Sub AddHashcol(ByVal Vtyp As String, ByVal Vn As Double, ByVal Comp As String, ByVal Sn As Integer, ByVal Bno As String, ByVal Bdate As Date, ByVal Amt As Double, ByVal Dis As Double, ByVal Dc As Double, ByVal Dr As Double, ByVal Cod As String, ByVal Tc As String, ByVal Srv As ClassServer)
        Dim Dap As Boolean
        Try
            Dap = Srv.fbAddHashcol(Vtyp, m_AcConstring, Vn, Comp, Sn, Bno, Bdate, Amt, Dis, Dc, Dr, Cod, Tc)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Passes Vtyp, Vn, ComputerName and Sn to fbDeleteHashcol. The result is discarded.
    ''' </summary>
    Public Sub DelHashcol(ByVal Vtyp As String, ByVal Vn As Double, ByVal Sn As Integer, ByVal Srv As ClassServer)
        Dim Dap As Boolean
        Try
            Dap = Srv.fbDeleteHashcol(m_AcConstring, Vtyp, Vn, ComputerName, Sn)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' The four lookups below share one shape: fetch a DataSet and hand its first table back
    ''' through Dt. On any error, including a DataSet with no tables, the message is shown and Dt is
    ''' left unchanged.
    ''' </summary>
    Public Sub GetHashAdj(ByRef Vn As Double, ByVal Code As String, ByVal Bno As String, ByVal bdt As String, ByVal comp As String, ByVal Vtyp As String, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim ds As New DataSet
        Try
            ds = Srv.fvGetHASHADJ(m_AcConstring, Vn, Code, Bno, Vtyp, bdt, comp)
            Dt = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    Public Sub GetPpayshow(ByRef Vn As Double, ByVal Code As String, ByVal Bc As String, ByVal Vtyp As String, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim ds As New DataSet
        Try
            ds = Srv.fvGetPPAYshow(m_AcConstring, Vn, Code, Bc, Vtyp)
            Dt = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    Public Sub GetPbillshow(ByRef Vn As Double, ByVal Code As String, ByVal Bc As String, ByVal Vtyp As String, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim ds As New DataSet
        Try
            ds = Srv.fvGetPBillshow(m_AcConstring, Vn, Code, Bc, Vtyp)
            Dt = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    Public Sub GetHashcolgrid(ByRef Vn As Double, ByVal Sno As Integer, ByVal Vtyp As String, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim ds As New DataSet
        Try
            ds = Srv.fvGetHashColgrid(m_AcConstring, Vn, Vtyp, ComputerName, Sno)
            Dt = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' There is no Try block here, so a failure in fvGetLastJV propagates to the caller.
    ''' </summary>
    Public Function Get_Vou(ByVal Srv As ClassServer) As Double
        Dim fani As Double
        fani = Srv.fvGetLastJV(m_AcConstring)
        Return fani
    End Function

End Class
