''' <summary>
''' Wraps the server calls for sales entries, each using a ClassServer created in the constructor
''' and the module's m_Constring. Saving goes through XML: Insertdata serializes a ClassSalesEntry
''' and writes the server's result back into it. GetTRct loads an existing entry into a
''' ClassSalesEntry and returns its detail rows through a ByRef table.
''' </summary>
Public Class ClassSalesEntryFn
    Dim Srv As ClassServer
    Sub New()
        Srv = New ClassServer
    End Sub
    Public Sub Insertdata(ByVal SpRctObj As ClassSalesEntry)
        Dim SpRcv_out As Double
        Dim writer As System.IO.StringWriter
        Dim xmlserl As New System.Xml.Serialization.XmlSerializer(GetType(ClassSalesEntry))
        writer = New System.IO.StringWriter
        xmlserl.Serialize(writer, SpRctObj)
        writer.Close()
        SpRcv_out = Srv.fbAddVEGSAL(writer.ToString(), m_Constring)
        If SpRcv_out = 0 Then
            MessageBox.Show("not added")
        End If
        ' This runs even when the add failed, so Trhvn becomes 0 in that case.
        SpRctObj.Trhvn = SpRcv_out
    End Sub
    Public Function RPT_BILL(ByVal Billno As String, ByVal Brcod As String) As DataTable
        Dim Ds As DataSet = New DataSet
        Dim Dt As DataTable
        Dim DMs As DataSet = New DataSet
        Try
            Ds = Srv.fvRptTransfer(m_Constring, Billno, Brcod)
            Dt = Ds.Tables(0)
        Catch ex As Exception
            ' Any failure, including a result with no tables, returns Nothing instead of throwing,
            ' so callers must check for Nothing.
            Dt = Nothing
        End Try
        Return Dt
    End Function
    Public Function GetVouno() As Double
        Dim sup_vn As Integer
        ' CInt rounds half to even, so 12.5 becomes 12 and 13.5 becomes 14. The Integer is then
        ' widened back to Double.
        sup_vn = CInt(Srv.fDGetVEGORDVou(m_Constring))
        Return sup_vn
    End Function
    Public Sub GetStockshow(ByRef Code As String, ByVal Sup As String, ByRef Dt As DataTable)
        Dim Ds As New DataSet
        Try
            Ds = Srv.fvGetStockforPret(m_Constring, Code, Sup)
            Dt = Ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Sub
    Public Sub GetTRct(ByRef Vn As Double, ByVal Rctdata As ClassSalesEntry, ByRef Dt As DataTable)
        Dim Ds As New DataSet
        Dim ds1 As New DataSet
        Try

            Ds = Srv.fvGetREORD(m_Constring, Vn, ds1)
            If Ds.Tables(0).Rows.Count > 0 Then
                Rctdata.Trhbc = RnullS(Ds.Tables(0).Rows(0).Item("oh_brcod"))
                Rctdata.Trhsucod = RnullS(Ds.Tables(0).Rows(0).Item("oh_cucod"))
                Rctdata.Trhvn = rnull(Ds.Tables(0).Rows(0).Item("oh_Vn"))
                Rctdata.TrhSupnm = RnullS(Ds.Tables(0).Rows(0).Item("cu_name"))
                Rctdata.TrhExists = True
            Else
                Rctdata.TrhExists = False
            End If
            ' The detail rows come from ds1, the DataSet handed to fvGetREORD, not from the
            ' returned Ds. If ds1 has no table, the exception is shown and Dt keeps the caller's
            ' value.
            Dt = ds1.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Sub
End Class
