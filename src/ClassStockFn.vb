' Reads and updates stock for a product through ClassServer, with ClassStock carrying the code,
' quantities and other stock values. Updatedata serializes the whole ClassStock to XML and returns
' the server's Boolean. The two readers either fill a total quantity or an existence flag on the
' passed object; GetStoMas also hands back the full result table. Read errors are caught and
' shown, which leaves the caller's object and table as they were.
Imports System
Imports System.Data
Imports System.IO
Imports System.Linq
Imports System.Xml.Serialization
Public Class ClassStockFn
    Private Srv As New ClassServer

    Public Function Updatedata(ByVal RMlDataObj As ClassStock) As Boolean
        Dim Serializer As New XmlSerializer(GetType(ClassStock))
        Dim myWriter As New StringWriter()
        ' Every public read/write property of ClassStock goes into the XML, cst_exist and
        ' Cst_Tstqty included.
        Serializer.Serialize(myWriter, RMlDataObj)
        myWriter.Close()
        Dim result As Boolean
        result = Srv.fbUpdStock(myWriter.ToString, m_Constring)
        ' The only caller, Stock's save, swallows exceptions, so a failure is shown here.
        If Not result Then MessageBox.Show("Stock update failed.")
        Return result
    End Function

    Public Sub GetTotStoQtyoneproduct(ByRef Cucod As String, ByVal stodata As ClassStock)
        Dim dsStodata As New DataSet
        Try
            dsStodata = Srv.fvGetTotStoQtyoneproduct(m_Constring, Cucod)
            ' Only the first row's ST_QTY is taken. With no rows, Cst_Tstqty keeps its previous
            ' value and is not reset to zero.
            If dsStodata.Tables(0).Rows.Count > 0 Then
                stodata.Cst_Tstqty = rnull(dsStodata.Tables(0).Rows(0).Item("ST_QTY"))

            End If
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message() & System.Environment.NewLine)
        End Try
    End Sub
    Public Sub GetStoMas(ByRef Cucod As String, ByVal stodata As ClassStock, ByRef Dt As DataTable)
        ' With As New, both DataSets are created. dsStockmas is the one that matters: the server
        ' call receives it, and the table is read from it rather than from the returned set.
        Dim dsStodata, dsStockmas As New DataSet


        Try
            dsStodata = Srv.fvGetStomas(m_Constring, Cucod, dsStockmas)
            Dt = dsStockmas.Tables(0)
            ' An empty table still replaces Dt, so callers get zero rows with cst_exist = False;
            ' only an exception leaves Dt untouched.
            If Dt.Rows.Count > 0 Then
                stodata.cst_exist = True
            Else
                stodata.cst_exist = False
            End If

        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message() & System.Environment.NewLine)
        End Try
    End Sub
End Class
<Serializable()> Public Class ClassStock

    ''' <summary>
    ''' XmlSerializer skips this private field, so it plays no part in the XML that Updatedata
    ''' sends.
    ''' </summary>
    Private Srv As New ClassServer
    Private st_cod, st_bn, st_exp As String
    Private st_ptax, st_tps, st_mrp, st_qty As Double
    Private st_id As Integer
    Private st_exist As Boolean
    ''' <summary>
    ''' Set only by GetTotStoQtyoneproduct and kept apart from st_qty, which the readers here never
    ''' fill.
    ''' </summary>
    Private st_tstqty As Double
    Public Property Cst_Tstqty() As Double
        Get
            Return (st_tstqty)
        End Get
        Set(ByVal Value As Double)
            st_tstqty = Value
        End Set
    End Property
    Public Property cst_cod() As String
        Get
            Return (st_cod)
        End Get
        Set(ByVal Value As String)
            st_cod = Value
        End Set
    End Property
    Public Property cst_mrp() As Double
        Get
            Return (st_mrp)
        End Get
        Set(ByVal Value As Double)
            st_mrp = Value
        End Set
    End Property
    Public Property cst_qty() As Double
        Get
            Return (st_qty)
        End Get
        Set(ByVal Value As Double)
            st_qty = Value
        End Set
    End Property
    Public Property cst_tps() As Double
        Get
            Return (st_tps)
        End Get
        Set(ByVal Value As Double)
            st_tps = Value
        End Set
    End Property
    Public Property cst_ptax() As Double
        Get
            Return (st_ptax)
        End Get
        Set(ByVal Value As Double)
            st_ptax = Value
        End Set
    End Property
    Public Property cst_exp() As String
        Get
            Return (st_exp)
        End Get
        Set(ByVal Value As String)
            st_exp = Value
        End Set
    End Property
    Public Property cst_bn() As String
        Get
            Return (st_bn)
        End Get
        Set(ByVal Value As String)
            st_bn = Value
        End Set
    End Property
    Public Property cst_id() As Integer
        Get
            Return (st_id)
        End Get
        Set(ByVal value As Integer)
            st_id = value
        End Set
    End Property
    Public Property cst_exist() As Boolean
        Get
            Return (st_exist)
        End Get
        Set(ByVal Value As Boolean)
            st_exist = Value
        End Set
    End Property

End Class
