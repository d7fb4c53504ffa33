''' <summary>
''' Members Billing calls that stood only in its siblings (SalesReturn, StoreBilling), shaped to
''' this form.
''' </summary>
Partial Public Class Billing

    ' Home-delivery payment receipt, printed straight to the printer (as in SalesReturn).
    Private Sub View_HD(ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer, ByVal Opt As String)
        Dim rptDoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim Itm As DataTable = BilldataFn.RPT_BILL(Billno, Brcod, Typ)
        Dim Pay As DataTable = BilldataFn.RPT_BILLPAY(Billno, Brcod, Typ)
        ' HDRCT.rpt must hold a subreport at index 0 for the payments. Both tables come from
        ' BilldataFn for the same bill number, branch and type.
        rptDoc.Load(System.Windows.Forms.Application.StartupPath + "/Reports/HDRCT.rpt")
        rptDoc.SetDataSource(Itm)
        rptDoc.Subreports(0).SetDataSource(Pay)
        rptDoc.SetParameterValue("cpy", Trim(Opt))
        ' PrintToPrinter(1, False, 1, 999) prints one uncollated copy of pages 1 to 999 with no
        ' preview. The cpy parameter carries Opt trimmed.
        rptDoc.PrintToPrinter(1, False, 1, 999)
    End Sub

    ' Today's sales summary of the logged-in user.
    Private Sub View_sales()
        Dim rptView As New Rpt_Viewer
        Dim rptDoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim Summa As New DataTable
        Dim Fn As New ClassSalesReportfn
        ' The range runs from today to today and covers only m_LogedinUser. GetSalesSummary fills
        ' Summa, which becomes the report's data source.
        Fn.GetSalesSummary(Format(Date.Today, "yyyy-MM-dd"), Trim(Format(Date.Today, "yyyy-MM-dd")), m_LogedinUser, Summa)
        rptDoc.Load(System.Windows.Forms.Application.StartupPath + "/Reports/SalesManWise.rpt")
        rptDoc.SetDataSource(Summa)
        rptDoc.SetParameterValue("DateFrom", Trim(Date.Today))
        rptDoc.SetParameterValue("Dateto", Trim(Date.Today))
        rptView.CrptV.ReportSource = rptDoc
        ' Show is non-modal, so the billing form stays usable while the viewer is open.
        rptView.Show()
    End Sub

    ' Shows the stock (Inv 0) or reads the combo pack (Inv 2), then adds the line with quantity
    ' Iqty as row R.
    Private Function QtyEdit(ByVal Id As Double, ByVal Iqty As Double, ByVal Inv As Integer, ByVal R As Integer) As Boolean
        Dim Dt As New DataTable
        ' Stid is set before Showstock and AddtoGrid so both work on this stock id. An Inv other
        ' than 0 or 2 goes straight to AddtoGrid.
        Stid = Id
        If Inv = 0 Then
            Showstock(1, Id)
        ElseIf Inv = 2 Then
            CombodataFn.Getcombopack(Trim(TxtPc.Text), Combodata, Dt)
        End If
        Qty = Iqty
        AddtoGrid(R)
        ' Every call that reaches this line returns True.
        QtyEdit = True
    End Function

    ' Reads one weight from the scale on COM<m_WsPort>; a failed read shows the error and gives 0.
    Public Function Get_Weight() As Double
        Dim I As Integer, Tries As Integer
        Dim Tmp As String
        Try
L1:
            ' Each retry jumps back here, so the port is closed and reopened before every read.
            If Mscomm1.IsOpen Then Mscomm1.Close()
            Mscomm1.PortName = "COM" & m_WsPort
            Mscomm1.Open()
            Mscomm1.BaudRate = 2400
            Mscomm1.Parity = System.IO.Ports.Parity.None
            Mscomm1.DataBits = 8
            Mscomm1.ReceivedBytesThreshold = 1
            Mscomm1.RtsEnable = True
            Mscomm1.DtrEnable = True
            Mscomm1.BreakState = True
            ' ReadLine waits up to 2000 ms. A timeout raises an exception, which the Catch turns
            ' into a message box and a result of 0.
            Mscomm1.ReadTimeout = 2000
            Mscomm1.DiscardInBuffer()
            Mscomm1.DiscardNull = False
            Mscomm1.DiscardOutBuffer()
            Tmp = Replace(Replace(Mscomm1.ReadLine(), Chr(10), ""), "/", "")
            ' After line feeds and slashes are removed and the three ranges below are stripped,
            ' only digits, the point (46) and the codes 0, 12 and 13 survive. That keeps the
            ' carriage return the frame check below needs.
            For I = 1 To 11
                Tmp = Replace(Tmp, Chr(I), "")
            Next
            For I = 14 To 45
                Tmp = Replace(Tmp, Chr(I), "")
            Next
            For I = 58 To 255
                Tmp = Replace(Tmp, Chr(I), "")
            Next
            ' After five failed frames the port is closed and 0 is returned.
            If InStr(1, Tmp, vbCr) = 0 Or Len(Tmp) < 7 Then
                Tries = Tries + 1
                If Tries >= 5 Then Mscomm1.Close() : Exit Function
                GoTo L1
            End If
            ' The six characters before the last one are the reading. For "0012.50" & vbCr the
            ' length is 8, so Mid from position 2 gives "012.50".
            Tmp = Mid(Tmp, Len(Tmp) - 6, 6)
            ' A reading that Val takes as zero is replaced by "1" before formatting.
            If Val(Tmp) = 0 Then Tmp = "1"
            ' TransformN gets width 10 and 3 decimals, and Val turns its text back into the
            ' returned number.
            Get_Weight = Val(TransformN(Val(Tmp), 10, 3))
            Mscomm1.Dispose()
            Mscomm1.Close()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function

    ' Lists the bill layouts Reports/BILL*.RPT in the combo.
    Private Sub Get_Rpt(ByRef Ctl As ComboBox)
        Ctl.Items.Clear()
        ' Only bare file names are listed. View_Bill joins CmbCopyFormat's text back onto
        ' StartupPath/Reports, so a layout name needs no path.
        For Each fname As String In System.IO.Directory.GetFiles(Application.StartupPath & "/Reports", "BILL*.RPT")
            Ctl.Items.Add(System.IO.Path.GetFileName(fname))
        Next
    End Sub

    ' F2 Print: saves the bill with its items and payments (UPD_BILLING), then prints it.
    Private Sub BtnCashOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCashOk.Click
        Dim Msg As String = ""
        ' A balance is refused unless a credit customer is set: then it is that customer's credit.
        If Val(LblBalancetopay.Text) > 0.001 And Len(Trim(LblCrcode.Text)) = 0 Then
            MsgBox("Amount Not tallied")
            Exit Sub
        End If
        ' SaveData recalculates the totals and fills Billdata through Setdata before UpdateBill
        ' posts it.
        SaveData()
        BilldataFn.UpdateBill(Billdata, Msg)
        ' An empty bill number means the save failed; Msg carries the reason.
        If Len(Trim(Billdata.Billno)) = 0 Then
            MsgBox(Msg)
            Exit Sub
        End If
        ' A bill recalled from HOLD has its file deleted once saved, so it no longer appears in
        ' Recall. A failed delete is ignored.
        If Len(Trim(Hfil)) <> 0 Then
            Try
                Kill(Application.StartupPath & "/HOLD/" & Hfil)
            Catch ex As Exception
            End Try
        End If
        ' Setdata stored Billtype as 1 for a balance, else CmbType's index, and the report type is
        ' one higher. The cancel and copy lookups use the same mapping, adding 1 to a combo index.
        View_Bill(Trim(Billdata.Billno), m_BranchCode, Billdata.Billtype + 1)
        AltCash.Visible = False
        AltTop.Enabled = True : AltGrid.Enabled = True : Altbot.Enabled = True
        ' ClearAll empties the fields and rows, then ClearFlex rebuilds the item table and resets
        ' DgvItem.Tag.
        ClearAll()
        ClearFlex()
        ClearItems()
        TxtPc.Focus()
        ' Two halves, each cut to 20 characters, make one 40-character pole message.
        PoleDisplay(Mid("        NEXT" & StrDup(20, " "), 1, 20) & Mid("  CUSTOMER PLEASE" & StrDup(20, " "), 1, 20), 0)
    End Sub

    ' F4 Hold: the item rows go to StartupPath/HOLD, where F6 Recall lists them.
    Private Sub Btnsave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btnsave.Click
        ' A zero or empty net holds nothing.
        If Val(LblNet.Text) = 0 Then Exit Sub
        System.IO.Directory.CreateDirectory(Application.StartupPath & "/HOLD")
        ' A recalled bill keeps its file name, so holding it again overwrites the same file. A new
        ' hold is named by the current time down to milliseconds.
        If Len(Trim(Hfil)) = 0 Then Hfil = Format(Now, "yyyyMMddHHmmssfff") & ".xml"
        SpDt = DgvItem.DataSource
        SpDt.TableName = "Table"
        ' As in Setdata, the table is named before WriteXml, and only the rows FilledLines returns
        ' are written.
        FilledLines(SpDt).WriteXml(Application.StartupPath & "/HOLD/" & Hfil)
        ClearAll()
        ClearFlex()
        ClearItems()
        TxtPc.Focus()
    End Sub

    ' The bill (RPT_BILL) with its payments (RPT_BILLPAY) in the layout chosen in CmbCopyFormat;
    ' printed when ChkPrint is ticked, else shown.
    Private Sub View_Bill(ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer, Optional ByVal Opt As String = "")
        Dim rptView As New Rpt_Viewer
        Dim rptDoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        rptDoc.Load(Application.StartupPath & "/Reports/" & CmbCopyFormat.Text)
        rptDoc.SetDataSource(BilldataFn.RPT_BILL(Billno, Brcod, Typ))
        rptDoc.Subreports(0).SetDataSource(BilldataFn.RPT_BILLPAY(Billno, Brcod, Typ))
        rptDoc.SetParameterValue("cpy", Trim(Opt))
        ' For a plain save, which passes no Opt, only ChkPrint decides. A duplicate copy passes
        ' text, so it also prints when OptPrint is ticked.
        If ChkPrint.Checked Or (Opt <> "" And OptPrint.Checked) Then
            rptDoc.PrintToPrinter(1, False, 1, 999)
        Else
            rptView.CrptV.ReportSource = rptDoc
            rptView.Show()
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCancel.Click
        GrpCancel.Visible = True
        CmbCtype.SelectedIndex = 0
        CmbCtyp.SelectedIndex = 0
        TxtLno.Text = ""
        LblCancelAmt.Text = ""
        LblCancelBdate.Text = ""
        ' BillExists is cleared so BtnCancelOk does nothing until TxtLno_Validating finds a bill.
        Billdata.BillExists = False
        CmbCtype.Focus()
    End Sub

    Private Sub BtnCancelClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCancelClose.Click
        GrpCancel.Visible = False
        TxtPc.Focus()
    End Sub

    ' Looks up the sales bill to cancel; an unknown number keeps the focus.
    Private Sub TxtLno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtLno.Validating
        ' The check is skipped when focus went to the close button or the group is hidden, so an
        ' unknown number never blocks leaving.
        If Me.ActiveControl.Name = "BtnCancelClose" Or Not GrpCancel.Visible Then Exit Sub
        Billdata.Billno = Trim(TxtLno.Text)
        ' Combo indexes start at 0 and bill types at 1.
        Billdata.Billtype = CmbCtype.SelectedIndex + 1
        Billdata.Brcod = m_BranchCode
        ' GetBillHead sets BillExists and supplies the Netamt and BillDate shown in the labels.
        BilldataFn.GetBillHead(Billdata)
        If Billdata.BillExists Then
            LblCancelAmt.Text = TransformN(Billdata.Netamt, 12, m_IDecpos)
            LblCancelBdate.Text = Format(Billdata.BillDate, "dd/MM/yyyy")
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub BtnCancelOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCancelOk.Click
        If Billdata.BillExists = False Then Exit Sub
        ' DefaultButton2 makes No the default answer.
        If MsgBox("Do you want to Cancel this ", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Billtype is read again from CmbCtype in case the combo changed after the lookup. The
            ' message shown is the text CancelBill returns.
            Billdata.Billtype = CmbCtype.SelectedIndex + 1
            MsgBox(BilldataFn.CancelBill(Billdata, m_LogedinUser))
        End If
        GrpCancel.Visible = False
        TxtPc.Focus()
    End Sub

    ' Recall: lists the held bills of StartupPath/HOLD; ListHold_KeyDown loads the one chosen.
    Private Sub BtnUpdate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnUpdate.Click
        On Error Resume Next
        ' Rows.Count includes the blank entry line kept at the end of the grid.
        If DgvItem.Rows.Count > 2 Then
            MsgBox("Product Exis in Grid", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        ListHold.Visible = True
        ListHold.Items.Clear()
        ' Every file in HOLD is listed by name, whatever its extension.
        For Each fname As String In System.IO.Directory.GetFiles(Application.StartupPath & "/HOLD")
            ListHold.Items.Add(System.IO.Path.GetFileName(fname))
        Next
        ListHold.Focus()
    End Sub

    Private Sub CmdCust_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdCust.Click
        FraCredit.Visible = True
        TxtMob.Focus()
    End Sub

    Private Sub CmdSr_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdSr.Click
        FraSr.Visible = True
        TxtCrno.Focus()
    End Sub

    Private Sub BtnCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCopy.Click
        GrpCopy.Visible = True
        ' The copy lookup starts from Billdata.Billno, the number the last save or lookup left
        ' there.
        TxtCno.Text = Billdata.Billno
        CmbCtyp.SelectedIndex = 0
        CmbCtype.SelectedIndex = 0
        LblCopyAmt.Text = ""
        LblCopydate.Text = ""
        Billdata.BillExists = False
        TxtCno.Focus()
    End Sub

    ' Looks up the sales bill to copy; an unknown number keeps the focus.
    Private Sub TxtCno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCno.Validating
        ' Same rules as TxtLno_Validating, but the bill type comes from CmbCtyp.
        If Me.ActiveControl.Name = "BtnCopyExit" Or GrpCopy.Visible = False Then Exit Sub
        Billdata.Billno = Trim(TxtCno.Text)
        Billdata.Billtype = CmbCtyp.SelectedIndex + 1
        Billdata.Brcod = m_BranchCode
        BilldataFn.GetBillHead(Billdata)
        If Billdata.BillExists Then
            LblCopyAmt.Text = TransformN(Billdata.Netamt, 12, m_IDecpos)
            LblCopydate.Text = Format(Billdata.BillDate, "dd/MM/yyyy")
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub BtnCopyOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCopyOk.Click
        GrpCopy.Visible = False
        ' TxtCno's text, not Billdata, names the bill. The Opt text fills the report's cpy
        ' parameter and lets OptPrint send the copy to the printer.
        View_Bill(Trim(TxtCno.Text), m_BranchCode, CmbCtyp.SelectedIndex + 1, "DUPLICATE BILL COPY")
        TxtPc.Focus()
    End Sub

    Private Sub BtnCopyExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCopyExit.Click
        GrpCopy.Visible = False
        TxtPc.Focus()
    End Sub

    ' Credit customer by code or card: fills the name, mobile and rate type.
    Private Sub TxtCrCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCrCode.Validating
        If Len(Trim(TxtCrCode.Text)) = 0 Or Me.ActiveControl.Name = "BtnPayexit" Then Exit Sub
        ' GetBarcode turns a card number into the customer code before the master lookup.
        TxtCrCode.Text = CusdataFn.GetBarcode(TxtCrCode.Text)
        CusdataFn.GetCusmas(TxtCrCode.Text, Cusdata)
        If Cusdata.Cuexists Then
            LblCrcode.Text = Cusdata.CuNM
            TxtMob.Text = Cusdata.CuMob
            ' CuType is used directly as the rate-type index, which picks the rate column in
            ' DgvItem_CellValidating.
            CmbRtyp.SelectedIndex = Cusdata.CuType
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub BtnPayexit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPayexit.Click
        TxtCrCode.Text = ""
        TxtMob.Text = ""
        ' Clearing LblCrcode matters because BtnCashOk accepts a balance only while it holds a
        ' name.
        LblCrcode.Text = ""
        BtnPrint.Focus()
    End Sub

    Private Sub BtnPaymentOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPaymentOk.Click
        BtnPrint.Focus()
    End Sub

    Private Sub TxtCoCashPer_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtCoCashPer.TextChanged
        ' Part payment is the net times the percentage over 100, rounded to m_IDecpos places. A
        ' net of 250 at 40 gives 100, and an empty percentage gives 0.
        TxtCashPartpay.Text = TransformN(Math.Round(Val(LblNet.Text) * Val(TxtCoCashPer.Text) / 100, m_IDecpos), 12, m_IDecpos)
    End Sub

    ' F12 on a batch takes it, its rate and its M.R.P for the grid's current line; the quantity is typed there next.
    Private Sub DgStock_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DgStock.KeyDown
        If e.KeyCode = Keys.F12 And Not DgStock.CurrentRow Is Nothing And Not DgvItem.CurrentRow Is Nothing Then
            ' F12 needs a current row in both grids. The batch's ST_ID becomes both Stid and the
            ' line's TRD_STID.
            Stid = rnull(DgStock.CurrentRow.Cells("ST_ID").Value)
            FraStock.Visible = False
            DgvItem.CurrentRow.Cells("TRD_STID").Value = Stid
            DgvItem.CurrentRow.Cells("TRD_SRT").Value = DgStock.CurrentRow.Cells("ST_SRT").Value
            DgvItem.CurrentRow.Cells("TRD_MRP").Value = DgStock.CurrentRow.Cells("ST_MRP").Value
            ' Calc_Total runs after the rate and M.R.P change, so the total labels follow the new
            ' batch.
            Calc_Total()
            DgvItem.CurrentCell = DgvItem.CurrentRow.Cells("TRD_QTY")
            DgvItem.Focus()
        End If
    End Sub

    Private Sub DgvItem_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DgvItem.CellEndEdit
        ' In Columns.Add order, index 3 onward is Qty and the columns after it. Code entry is
        ' handled in CellValidating instead.
        If e.ColumnIndex > 2 Then
            Calc_Total()
            ' The product name is padded or cut to 11 characters, then comes a zero of width 8,
            ' then the net total.
            PoleDisplay(Mid(lblpc.Text & Space(11), 1, 11) & " " & TransformN(0, 8, m_IDecpos) & "Total....." & TransformN(Val(LblNet.Text), 10, m_IDecpos), 0)
        End If
    End Sub

    Private Sub btnexit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnexit.Click
        ' FormClosing still asks for confirmation before the form goes.
        Me.Close()
    End Sub

    ' Calc_Total writes LblDis and LblNet itself; these events need nothing more.
    Private Sub Billing_NoAction(ByVal sender As Object, ByVal e As EventArgs) Handles LblDis.TextChanged, TxtCno.TextChanged, TxtCrno.TextChanged, TxtPc.TextChanged, DgvItem.LostFocus, FraKey.Enter, DgvItem.CellContentClick
    End Sub
End Class
