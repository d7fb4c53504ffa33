''' <summary>
''' Members StoreBilling calls that stood only in its siblings (Billing, SalesReturn), shaped to
''' this form.
''' </summary>
Partial Public Class StoreBilling

    Private Sub ScatterItemdetails()
        lblpc.Text = ProData.CPM_NM
    End Sub

    ' The sibling forms work out the line amount from their item fields (TxtEqty, TxtPrt, TxtDis,
    ' TxtPtax). This form has none of them: its line amounts are worked out in Calc_Total.
    Private Sub Calc_Iamt()
    End Sub

    ' Fills the stock grid with the batches of the product in TxtPc; TUstock gets their quantity.
    Private Sub Showstock(ByVal Opt As Object, ByVal Id As Object)
        Dim Tmp As New DataTable
        Dim Stock As New DataTable
        Tstock = 0 : TUstock = 0
        BilldataFn.GetStockshow(TxtPc.Text, Opt, Tmp, Id)
        For Each C As String In New String() {"ST_BN", "ST_EXP", "ST_QTY", "ST_SRT", "ST_MRP", "ST_ID", "ST_BARCODE", "ST_DT"}
            Stock.Columns.Add(New DataColumn(C, GetType(String)))
        Next
        For Each R As DataRow In Tmp.Rows
            TUstock = TUstock + rnull(R("ST_QTY"))
            Stock.Rows.Add(RnullS(R("ST_BN")), RnullS(R("ST_EXP")), TransformN(rnull(R("ST_QTY")), 10, 3), _
                           TransformN(rnull(R("ST_SRT")), 10, m_IDecpos), TransformN(rnull(R("ST_MRP")), 10, m_IDecpos), _
                           rnull(R("ST_ID")), RnullS(R("ST_BARCODE")), Format(rNullD(R("ST_DT")), "dd/MM/yyyy"))
        Next
        DgStock.DataSource = Stock
        LblStock.Text = TransformN(Tstock, 8, 0)
        LblStock.Tag = TUstock
    End Sub

    ' Stock check of a recalled line: False when a stock item (Inv 0) has less than Iqty in stock.
    Private Function QtyEdit(ByVal Id As Double, ByVal Iqty As Double, ByVal Inv As Integer, ByVal R As Integer) As Boolean
        Stid = Id
        Qty = Iqty
        QtyEdit = True
        If Inv = 0 Then
            Showstock(1, Id)
            If TUstock < Iqty Then QtyEdit = False
        End If
    End Function

    ' Store bill (type 1) from RPT_BILL, shown in the viewer.
    Private Sub View_Bill(ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer)
        Dim rptView As New Rpt_Viewer
        Dim rptDoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        rptDoc.Load(System.Windows.Forms.Application.StartupPath + "/Reports/BILL.RPT")
        rptDoc.SetDataSource(BilldataFn.RPT_BILL(Billno, Brcod, Typ))
        rptView.CrptV.ReportSource = rptDoc
        rptView.Show()
    End Sub

    ' F4 Hold: no writer of held bills exists yet; it is written with the counter-billing work.
    Private Sub Btnsave_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
End Class
