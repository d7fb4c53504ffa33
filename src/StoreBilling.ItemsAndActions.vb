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
            Tstock = Tstock + rnull(R("ST_QTY"))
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
        If QtyEdit Then AddtoGrid()
    End Function

    ' Adds the product in ProData with quantity Qty at its selling rate.
    Private Sub AddtoGrid()
        SpDt = DgvItem.DataSource
        SpDt.Rows.Add(SpDt.Rows.Count + 1, ProData.CPM_COD, ProData.CPM_NM, TransformN(Qty, 10, 3), TransformN(ProData.CPM_SRT, 10, m_IDecpos), _
                      TransformN(ProData.CPM_MRP, 10, m_IDecpos), 0, TransformN(ProData.Cpm_Tps, 6, 2), 0, IIf(ProData.CPM_UN = 0, 1, ProData.CPM_UN), Stid, ProData.CPm_Inv, 0, 0)
        Calc_Total()
    End Sub

    ' Store bill from RPT_BILL, shown in the viewer.
    Private Sub View_Bill(ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer)
        Dim rptView As New Rpt_Viewer
        Dim rptDoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        rptDoc.Load(System.Windows.Forms.Application.StartupPath + "/Reports/BILL1.RPT")
        rptDoc.SetDataSource(BilldataFn.RPT_BILL(Billno, Brcod, Typ))
        rptView.CrptV.ReportSource = rptDoc
        rptView.Show()
    End Sub

    ' F4 Hold: the rows go to <name>.XML, which F6 Recall reads back.
    Private Sub Btnsave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btnsave.Click
        Dim Filename As String
        If Val(LblNet.Text) = 0 Then Exit Sub
        Filename = InputBox("Filename")
        If Len(Trim(Filename)) = 0 Then Exit Sub
        SpDt = DgvItem.DataSource
        SpDt.TableName = "Table"
        SpDt.WriteXml(Filename & ".XML")
        ClearAll()
        ClearFlex()
        ClearItems()
        TxtPc.Focus()
    End Sub

    ' Item code or barcode: an unknown code keeps the focus and opens the product search; a
    ' known one is shown, and TxtQty_Validating adds it. With Qty (ChkWeight) ticked TxtQty is
    ' hidden and Enter moves on to btnexit: the scale's weight goes into TxtQty and TxtQty_Validating
    ' adds the item here (1 when it reads 0).
    Private Sub TxtPc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPc.Validating
        If Len(Trim(TxtPc.Text)) = 0 Or TypeOf Me.ActiveControl Is Button And Not (ChkWeight.Checked And Me.ActiveControl Is btnexit) Or Me.ActiveControl Is DgvItem Then Exit Sub
        TxtPc.Text = ProDataFn.GetBarcode(Trim(TxtPc.Text), Stid, "")
        ProDataFn.GetProMas(TxtPc.Text, ProData)
        If Not ProData.CPM_EXIST Then
            e.Cancel = True
            TxtPc.Tag = "Y"
            m_srchpromas(TxtPc)
            Exit Sub
        End If
        ScatterItemdetails()
        If Not ChkWeight.Checked Then Exit Sub
        TxtQty.Text = Get_Weight()
        TxtQty_Validating(TxtQty, e)
    End Sub

    ' Adds the item TxtPc_Validating showed with the quantity typed (1 when empty).
    Private Sub TxtQty_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtQty.Validating
        If Len(Trim(TxtPc.Text)) = 0 Then Exit Sub
        If Not QtyEdit(Stid, IIf(Val(TxtQty.Text) = 0, 1, Val(TxtQty.Text)), ProData.CPm_Inv, DgvItem.Rows.Count) Then MsgBox("No Stock FOR ITEM " & lblpc.Text)
        ClearItems()
        TxtPc.Focus()
    End Sub

    ' F1 Print: closes the items and moves to the bill type and customer; BtnFinal saves.
    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPrint.Click
        If Val(LblNet.Text) = 0 Then Exit Sub
        Calc_Total()
        AltTop.Enabled = False
        AltGrid.Enabled = False
        Altbot.Enabled = False
        FraCredit.Visible = True
        CmbBtyp.Focus()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCancel.Click
        GrpCancel.Visible = True
        CmbCtype.SelectedIndex = 0
        TxtLno.Text = ""
        LblCancelAmt.Text = ""
        LblCancelBdate.Text = ""
        Billdata.BillExists = False
        txtPassword.Text = ""
        txtUserID.Text = ""
        CmbCtype.Focus()
    End Sub

    Private Sub BtnCancelClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCancelClose.Click
        GrpCancel.Visible = False
        TxtPc.Focus()
    End Sub

    Private Sub TxtLno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtLno.Validating
        If Me.ActiveControl.Name = "BtnCancelClose" Or Not GrpCancel.Visible Then Exit Sub
        Billdata.Billno = Trim(TxtLno.Text)
        Billdata.Billtype = CmbCtype.SelectedIndex + 1
        BilldataFn.GetBillHead(Billdata)
        If Billdata.BillExists Then
            LblCancelAmt.Text = TransformN(Billdata.Netamt, 12, m_IDecpos)
            LblCancelBdate.Text = Format(Billdata.BillDate, "dd/MM/yyyy")
        Else
            e.Cancel = True
        End If
    End Sub

    ' The user and password were checked by their Validating handlers.
    Private Sub BtnCancelOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCancelOk.Click
        If Billdata.BillExists = False Then Exit Sub
        If MsgBox("Do you want to Cancel this ", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Billdata.Billtype = CmbCtype.SelectedIndex + 1
            MsgBox(BilldataFn.CancelBill(Billdata, Trim(txtUserID.Text)))
        End If
        GrpCancel.Visible = False
        TxtPc.Focus()
    End Sub

    Private Sub BtnCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCopy.Click
        GrpCopy.Visible = True
        TxtCno.Text = ""
        CmbCtyp.SelectedIndex = 0
        LblCopyAmt.Text = ""
        LblCopydate.Text = ""
        Billdata.BillExists = False
        TxtCno.Focus()
    End Sub

    Private Sub btnexit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    ' Calc_Total writes LblNet itself.
    Private Sub LblDis_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LblDis.TextChanged
    End Sub
End Class
