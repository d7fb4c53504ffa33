' Builds and finishes a sales-return entry: item lines go into the grid bound to DgvItem, and the
' saved return is printed or cancelled. Showstock lists the stock rows for the entered product and
' sets Multirate and the stock totals. AddtoGrid reads Multirate and Stid, so a product whose
' stock rows differ in rate cannot be added until a stock row is chosen. BtnPrint_Click totals the
' grid, saves through BilldataFn, deletes the held file named by Hfil and prints the credit note
' through View_Bill. Cancelling needs TxtLno_Validating to set Billdata.BillExists before
' BtnCancelOk_Click will act.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class SalesReturn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the product in TxtPc to the item grid, or only updates the quantity of an existing line
    ''' when Proediting is set; Slno is the 1-based grid line being edited.
    ''' </summary>
    Private Sub AddtoGrid(ByVal Slno As Integer)
        Dim J As Double
        Dim Tempdt As New DataTable
        Dim Rt As Double, Amt As Double = 0
        Dim NewRow As DataRow
        If Len(Trim(TxtPc.Text)) = 0 Then Exit Sub
        If Len(Trim(TxtPc.Text)) <> 0 Then
            ' Rows are added straight to the DataTable bound to the grid, so the grid shows them
            ' without rebinding.
            Dt = DgvItem.DataSource
            If Proediting Then
                Dt.Rows(Slno - 1)("TRD_QTY") = Qty
                Dt.AcceptChanges()
            Else
                ' Several stock rates and no stock row chosen yet: the stock list is shown and
                ' nothing is added until the user picks a row.
                If Multirate And Stid = 0 Then
                    FraStock.Visible = True
                    DgStock.Focus()
                    Exit Sub
                End If
                BilldataFn.GetWritegrid(TxtPc.Text, Stid, Tempdt)
                ' Slno is passed ByVal, so this decrement stays local and does not change the
                ' caller's value.
                Slno = Slno - 1
                If ProData.CPm_Inv = 0 Then
                    ' Only the first stock row takes the quantity. Qty is moved into J and zeroed,
                    ' so on the next pass the Qty = 0 test jumps to Line1 and leaves the loop.
                    ' With Qty 3 and two stock rows, one line of 3 is added against the first row.
                    For Each NewRow In Tempdt.Rows
                        If Qty = 0 Then GoTo Line1
                        J = Qty
                        Qty = 0
                        If J = 0 Then GoTo Line2
                        Rt = 0
                        ' A zero stock rate makes the user type one, and the prompt repeats until
                        ' the input reads as non-zero.
                        If rnull(NewRow("st_srt")) = 0 Then
Line4:
                            Rt = Val(InputBox("Rate ", ""))
                            If Rt = 0 Then GoTo Line4
                        Else
                            Rt = rnull(NewRow("st_srt"))
                        End If
                        ' A non-zero ChangedRate overrides the stock or typed rate.
                        If ChangedRate <> 0 Then Rt = ChangedRate
                        ' The line number is the current row count. In the stored name each
                        ' apostrophe becomes a backtick, and in the description each "&" becomes "
                        ' AND ". The amount is rate times quantity: rate 12.5 and quantity 4 store
                        ' 50. The stock row's ST_ID is kept with the line.
                        Dt.Rows.Add(Dt.Rows.Count, Trim(TxtPc.Text), Trim(Replace(lblpc.Text, "'", "`")), TransformN(J, 10, m_IQtypos), 0, TransformN(Rt, 10, m_IDecpos), TransformN(rnull(NewRow("ST_MRP")), 10, m_IDecpos), TransformN(0, 10, m_IDecpos), TransformN(rnull(ProData.Cpm_Tps), 6, 2), TransformN(Rt * J, 10, m_IDecpos), ProData.CPM_UN, rnull(NewRow("ST_ID")), ProData.CPm_Inv, 0, 0, ProData.Cpm_Dept, rnull(NewRow("ST_NRT")), Trim(Replace(TxtDes.Text, "&", " AND ")))
                        Amt = Rt * J
Line2:
                    Next
                End If
' Reached after the stock loop, or by its jump. Qty is still non-zero only if Tempdt had no rows
' or the inventory flag CPm_Inv was set, and then the line is priced from the product master with
' stock id 0.
Line1:          If ProData.CPm_Inv <> 0 Or Qty <> 0 Then
                    ' With the rate box hidden, the rate comes from the master CPM_SRT, or is
                    ' prompted for when that is zero. With the box visible, the typed TxtRate
                    ' value is used as is.
                    If TxtRate.Visible = False Then
                        Rt = 0
                        If rnull(ProData.CPM_SRT) = 0 Then
Line5:
                            Rt = Val(InputBox("Rate ", ""))
                            If Rt = 0 Then GoTo Line5
                        Else
                            Rt = rnull(ProData.CPM_SRT)
                        End If
                        If ChangedRate <> 0 Then Rt = ChangedRate
                        Dt.Rows.Add(Dt.Rows.Count, Trim(TxtPc.Text), Trim(Replace(lblpc.Text, "'", "`")), TransformN(Qty, 10, m_IQtypos), 0, TransformN(Rt, 10, m_IDecpos), TransformN(rnull(ProData.CPM_MRP), 10, m_IDecpos), TransformN(0, 10, m_IDecpos), TransformN(rnull(ProData.Cpm_Tps), 6, 2), TransformN(rnull(Rt) * Qty, 10, m_IDecpos), ProData.CPM_UN, 0, ProData.CPm_Inv, 0, 0, ProData.Cpm_Dept, ProData.CPM_NRT, Trim(Replace(TxtDes.Text, "&", " AND ")))
                        Amt = Rt * Qty
                    Else
                        Dt.Rows.Add(Dt.Rows.Count, Trim(TxtPc.Text), Trim(Replace(lblpc.Text, "'", "`")), TransformN(Qty, 10, m_IQtypos), 0, TransformN(rnull(TxtRate.Text), 10, m_IDecpos), TransformN(rnull(ProData.CPM_MRP), 10, m_IDecpos), TransformN(0, 10, m_IDecpos), TransformN(rnull(ProData.Cpm_Tps), 6, 2), TransformN(rnull(TxtRate.Text) * Qty, 10, m_IDecpos), ProData.CPM_UN, 0, ProData.CPm_Inv, 0, 0, ProData.Cpm_Dept, ProData.CPM_NRT, Trim(Replace(TxtDes.Text, "&", " AND ")))
                        Amt = rnull(TxtRate.Text) * Qty
                    End If
                End If
            End If
            ' Totals are recalculated before the pole display, so LblNet already includes the new
            ' line.
            Calc_Total()
            Multirate = False
            ' The product name is padded with dots and cut to 11 characters ("SOAP" gives
            ' "SOAP......."), then followed by this line's amount and the new net total.
            PoleDisplay(Mid(lblpc.Text + StrDup(11, "."), 1, 11) + " " + TransformN(Amt, 8, m_IDecpos) + "Total....." + TransformN(Val(LblNet.Text), 10, m_IDecpos), 0)
            Proediting = False
            Editing = True
            TxtPc.Text = ""
            ' The simulated keys move the grid selection to the last row so the new line comes
            ' into view. DoEvents lets them be processed before the fields are cleared and focus
            ' returns to the product code.
            SendKeys.Send("{PGDN}")
            SendKeys.Send("{UP}")
            SendKeys.Send("{PGDN}")
            DgvItem.Focus()
            System.Windows.Forms.Application.DoEvents()
            ClearItems()
            TxtPc.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Quantity is always made editable; rate and MRP become editable only for users with
    ''' m_Editrights.
    ''' </summary>
    Private Sub Enablefields()
        With DgvItem.Columns
            .Item("TRD_QTY").ReadOnly = False
            If m_Editrights = True Then .Item("TRD_SRT").ReadOnly = False
            If m_Editrights = True Then .Item("TRD_MRP").ReadOnly = False
        End With
    End Sub

    Private Sub Disablefields()
        With DgvItem.Columns
            .Item("TRD_QTY").ReadOnly = True
            .Item("TRD_SRT").ReadOnly = True
            .Item("TRD_MRP").ReadOnly = True
        End With
    End Sub
    ''' <summary>
    ''' Fills the stock picker for the product in TxtPc and resets Tstock, TUstock and Multirate
    ''' before they are summed again.
    ''' </summary>
    Private Sub Showstock(ByVal Opt As Object, ByVal Id As Object)
        Dim Tmp As New DataTable, Rt As Double
        Dim Stock As New DataTable, NewRow As DataRow
        DgStock.Refresh()
        ' Every column is a string, and values are preformatted with TransformN before being
        ' added.
        Stock = New DataTable
        Tstock = 0 : TUstock = 0
        Multirate = False
        BilldataFn.GetStockshow(TxtPc.Text, Opt, Tmp, Id)
        Stock.Columns.Add(New DataColumn("ST_BN", Type.GetType("System.String")))
        Stock.Columns.Add(New DataColumn("ST_EXP", Type.GetType("System.String")))
        Stock.Columns.Add(New DataColumn("ST_QTY", Type.GetType("System.String")))
        Stock.Columns.Add(New DataColumn("ST_SRT", Type.GetType("System.String")))
        Stock.Columns.Add(New DataColumn("ST_MRP", Type.GetType("System.String")))
        Stock.Columns.Add(New DataColumn("ST_ID", Type.GetType("System.String")))
        Stock.Columns.Add(New DataColumn("ST_BARCODE", Type.GetType("System.String")))
        Stock.Columns.Add(New DataColumn("ST_DT", Type.GetType("System.String")))
        DgStock.DataSource = Stock
        Rt = 0
        ' Multirate turns true when a row's rate differs from the one before it. A row rated 0
        ' resets the comparison, so the next row starts it again. Rates 10, 10, 12 set it; 10, 10
        ' do not.
        For Each NewRow In Tmp.Rows
            If Rt = 0 Then Rt = rnull(NewRow("ST_SRT"))
            If Rt <> rnull(NewRow("st_srt")) Then Multirate = True
            Rt = rnull(NewRow("ST_SRT"))
            ' TUstock and Tstock get the same sum. The label shows it with no decimals, while the
            ' Tag keeps the unformatted value.
            TUstock = TUstock + rnull(NewRow("ST_QTY"))
            Tstock = Tstock + rnull(NewRow("ST_QTY"))
            ' Quantity is formatted to 3 decimals; rate and MRP use m_IDecpos places.
            Stock.Rows.Add(RnullS(NewRow("ST_BN")), RnullS(NewRow("ST_EXP")), _
                           TransformN(rnull(NewRow("ST_QTY")), 10, 3), _
                           TransformN(rnull(NewRow("ST_SRT")), 10, m_IDecpos), _
                           TransformN(rnull(NewRow("ST_mrp")), 10, m_IDecpos), _
                           rnull(NewRow("ST_ID")), RnullS(NewRow("ST_BARCODE")), _
                           Format(rNullD(NewRow("ST_DT")), "dd/MM/yyyy"))
        Next NewRow
        LblStock.Text = TransformN(Tstock, 8, 0)
        LblStock.Tag = TUstock
        With DgStock
            .EnableHeadersVisualStyles = False


            .ColumnHeadersDefaultCellStyle.BackColor = Color.Pink
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Firebrick
            With .Columns
                .Item("ST_BN").Width = 70
                .Item("ST_BN").HeaderText = "Batch"
                .Item("ST_BN").DisplayIndex = 0
                .Item("ST_BN").ReadOnly = True
                .Item("ST_EXP").Width = 60
                .Item("ST_EXP").HeaderText = "Ex.Dt"
                .Item("ST_EXP").DisplayIndex = 1
                .Item("ST_EXP").ReadOnly = True
                ' Mono's column lookup by name is case-sensitive, so the names are spelt as added.
                .Item("ST_EXP").Visible = False
                .Item("ST_QTY").Width = 100
                .Item("ST_QTY").HeaderText = ".Qty"
                .Item("ST_QTY").DisplayIndex = 2
                .Item("ST_QTY").ReadOnly = True
                .Item("ST_QTY").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
                .Item("ST_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("ST_QTY").DefaultCellStyle.Format = "N3"
                .Item("ST_SRT").Width = 100
                .Item("ST_SRT").HeaderText = "Se.Rate"
                .Item("ST_SRT").DisplayIndex = 3
                .Item("ST_SRT").ReadOnly = True
                .Item("ST_SRT").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
                .Item("ST_SRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("ST_SRT").DefaultCellStyle.Format = "N" + Trim(Str(m_IDecpos))
                .Item("ST_MRP").Width = 100
                .Item("ST_MRP").HeaderText = "M.R.P"
                .Item("ST_MRP").DisplayIndex = 4
                .Item("ST_MRP").ReadOnly = True
                .Item("ST_MRP").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
                .Item("ST_MRP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("ST_MRP").DefaultCellStyle.Format = "N" + Trim(Str(m_IDecpos))
                .Item("ST_ID").Width = 100
                .Item("ST_ID").HeaderText = "Pack"
                .Item("ST_ID").DisplayIndex = 5
                .Item("ST_ID").ReadOnly = True
                ' ST_ID and ST_BARCODE stay in the table but are hidden, so the chosen row's stock
                ' id can be read without being shown.
                .Item("ST_ID").Visible = False
                .Item("ST_BARCODE").Width = 70
                .Item("ST_BARCODE").HeaderText = "Batch"
                .Item("ST_BARCODE").DisplayIndex = 0
                .Item("ST_BARCODE").Visible = False
                .Item("ST_DT").HeaderText = "Date"

            End With

        End With
    End Sub


    ''' <summary>
    ''' Saves and prints the return. Nothing happens on a zero net total, and a party code is
    ''' required.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim Msg As String = ""
        If Val(LblNet.Text) = 0 Then Exit Sub
        If Len(Trim(TxtCrCode.Text)) = 0 Then
            MsgBox("Party Code Not Entered:")
            TxtCrCode.Focus()
            Exit Sub
        End If
        ' Totals are recalculated before Setdata copies the form into Billdata.
        Calc_Total()
        If Setdata() = True Then
            BilldataFn.UpdateSalesreturn(Billdata, Msg)
            ' A blank bill number after the update means the save did not produce a bill, and Msg
            ' is shown instead.
            If Len(Trim(Billdata.Billno)) = 0 Then
                MsgBox(Msg)
                Exit Sub
            End If
            ' Once saved, the held copy of this return (its file name is in Hfil) is deleted from
            ' srethold. A failed delete is ignored so printing still goes ahead.
            If Len(Trim(Hfil)) <> 0 Then
                Try
                    Kill(System.Windows.Forms.Application.StartupPath + "/srethold/" + Hfil)
                Catch ex As Exception
                End Try
            End If
            ' Type 1 is passed to the report query for a newly saved return.
            View_Bill(Trim(Billdata.Billno), m_BranchCode, 1)
            ClearAll()
            ClearFlex()
            ClearItems()
            TxtPc.Focus()
            ' Both halves are cut to 20 characters, so the pole shows a blank first line and "
            ' SALES RETURN" on the second.
            PoleDisplay(Mid("            " + StrDup(20, " "), 1, 20) + Mid("  SALES RETURN   " + StrDup(20, " "), 1, 20), 0)
        End If
    End Sub
    Private Sub TxtCrCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCrCode.KeyDown
        If e.KeyCode = Keys.F3 Then m_CusSrch(TxtCrCode)
    End Sub

    ''' <summary>
    ''' Maps the entered code with CusdataFn.GetBarcode, then loads the customer; an unknown
    ''' customer cancels validation so focus stays in the box.
    ''' </summary>
    Private Sub TxtCrCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCrCode.Validating
        ' Skipped when the pay-exit button takes focus, so the panel can be left without a valid
        ' code.
        If Me.ActiveControl.Name = "BtnPayexit" Then Exit Sub
        TxtCrCode.Text = CusdataFn.GetBarcode(TxtCrCode.Text)
        CusdataFn.GetCusmas(TxtCrCode.Text, Cusdata)
        If Cusdata.Cuexists = True Then
            LblCrcode.Text = Cusdata.CuNM
            TxtMob.Text = Cusdata.CuMob
            CmbRtyp.SelectedIndex = Cusdata.CuType
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub BtnPayexit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPayexit.Click
        TxtCrCode.Text = ""
        TxtMob.Text = ""
        AltPayment.Visible = False
        BtnPrint.Focus()
    End Sub

    Private Sub LblDis_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblDis.TextChanged
        ' Net is total minus discount; a total of 500 with a discount of 25 gives 475.
        LblNet.Text = TransformN(Val(LblTot.Text) - Val(LblDis.Text), 12, m_IDecpos)
    End Sub

    Private Sub TxtCoCashPer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCoCashPer.TextChanged
        ' The cash part is this percentage of net, rounded to m_IDecpos places: 10% of 475 is
        ' 47.5.
        TxtCashPartpay.Text = TransformN(Math.Round(Val(LblNet.Text) * Val(TxtCoCashPer.Text) / 100, m_IDecpos), 12, m_IDecpos)
    End Sub

    Private Sub btnexit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Loads creditnote.rpt with the return's data and the cpy and HD parameters. It prints one
    ''' copy of pages 1 to 999 when ChkPrint is ticked, otherwise it opens the viewer.
    ''' </summary>
    Private Sub View_Bill(ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer, Optional ByVal Opt As String = "", Optional ByVal Hd As String = "")
        Dim rptView As New Rpt_Viewer
        Dim rptDoc As New ReportDocument
        Dim Itm As New DataTable, Pay As New DataTable
        Itm = New DataTable
        Pay = New DataTable
        Itm = BilldataFn.RPT_SALESRETURN(Billno, Brcod, Typ)
        rptDoc.Load(System.Windows.Forms.Application.StartupPath + "/Reports/creditnote.rpt")
        rptDoc.SetDataSource(Itm)
        rptDoc.SetParameterValue("cpy", Trim(Opt))
        rptDoc.SetParameterValue("HD", Trim(Hd))
        If ChkPrint.Checked = True Then
            rptDoc.PrintToPrinter(1, False, 1, 999)
            rptDoc.Close()
            rptView.Dispose()
        Else
            rptView.CrptV.ReportSource = rptDoc
            rptView.Show()
        End If
    End Sub
    ''' <summary>
    ''' Fills HDRCT.rpt with the bill's lines and its first subreport with the payment rows, and
    ''' always prints straight to the printer.
    ''' </summary>
    Private Sub View_HD(ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer, ByVal Opt As String)
        Dim rptView As New Rpt_Viewer
        Dim rptDoc As New ReportDocument
        Dim Itm As New DataTable, Pay As New DataTable
        Itm = New DataTable
        Pay = New DataTable
        Itm = BilldataFn.RPT_BILL(Billno, Brcod, Typ)
        Pay = BilldataFn.RPT_BILLPAY(Billno, Brcod, Typ)
        rptDoc.Load(System.Windows.Forms.Application.StartupPath + "/Reports/HDRCT.rpt")
        rptDoc.SetDataSource(Itm)
        rptDoc.Subreports(0).SetDataSource(Pay)
        rptDoc.SetParameterValue("cpy", Trim(Opt))
        rptDoc.PrintToPrinter(1, False, 1, 999)
        rptDoc.Close()
    End Sub
    ''' <summary>
    ''' Shows today's salesman-wise summary for the logged-in user; the from and to dates are both
    ''' today.
    ''' </summary>
    Private Sub View_sales()
        Dim rptView As New Rpt_Viewer
        Dim rptDoc As New ReportDocument
        Dim Summa As New DataTable, SfnD As New DataTable
        Dim Fn As ClassSalesReportfn

        Summa = New DataTable
        SfnD = New DataTable
        Fn = New ClassSalesReportfn
        Fn.GetSalesSummary(Format(Date.Today, "yyyy-MM-dd"), Trim(Format(Date.Today, "yyyy-MM-dd")), m_LogedinUser, Summa)
        rptDoc.Load(System.Windows.Forms.Application.StartupPath + "/Reports/SalesManWise.rpt")
        rptDoc.SetDataSource(Summa)
        rptDoc.SetParameterValue("DateFrom", Trim(Date.Today))
        rptDoc.SetParameterValue("Dateto", Trim(Date.Today))
        rptView.CrptV.ReportSource = rptDoc
        rptView.Show()
    End Sub
    Private Sub BtnCancelClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancelClose.Click
        GrpCancel.Visible = False
        TxtPc.Focus()
    End Sub

    ''' <summary>
    ''' Looks up the return typed in TxtLno for cancelling. Bill type is the combo index plus one,
    ''' and a bill that is not found cancels validation.
    ''' </summary>
    Private Sub TxtLno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtLno.Validating
        ' No lookup while the cancel panel is hidden or its close button is taking focus.
        If Me.ActiveControl.Name = "BtnCancelClose" Or Not GrpCancel.Visible Then Exit Sub
        Try
            Billdata.Billno = Trim(TxtLno.Text)
            Billdata.Billtype = Trim(Str(CmbCtype.SelectedIndex + 1))
            BilldataFn.GetSretHead(Billdata)
            If Billdata.BillExists Then
                LblCancelAmt.Text = TransformN(Billdata.Netamt, 12, m_IDecpos)
                LblCancelBdate.Text = Format(Billdata.BillDate, "dd/MM/yyyy")
            Else
                e.Cancel = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clearing BillExists makes BtnCancelOk_Click do nothing until a bill number validates.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        GrpCancel.Visible = True
        CmbCtype.SelectedIndex = 0
        CmbCtyp.SelectedIndex = 0
        TxtLno.Text = ""
        LblCancelAmt.Text = ""
        LblCancelBdate.Text = ""
        Billdata.BillExists = False
        txtPassword.Text = ""
        txtUserID.Text = ""
        Userdata.UsrName = ""
        Userdata.UsrPwd = ""
        CmbCtype.Focus()
    End Sub
    ''' <summary>
    ''' Lists report files matching BILL*.RPT by name only. Removing the startup Reports path prefix
    ''' by length turns "&lt;startup&gt;/Reports/BILL2.RPT" into "BILL2.RPT".
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox)
        Dim FilePath As String = Application.StartupPath & "/Reports"
        Dim di As String() = Directory.GetFiles(FilePath, "BILL*.RPT")
        Dim fname As String
        Dim Hcnt As Integer, Fcnt As Integer
        Ctl.Items.Clear()
        For Each fname In di
            If File.Exists(fname) Then
                Fcnt = Len(fname)
                Hcnt = Len(Application.StartupPath & "/Reports/")
                Ctl.Items.Add(Mid(fname, Hcnt + 1, Fcnt - Hcnt))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Lists the held returns (xml files in srethold) by file name, using the same prefix removal
    ''' as Get_Rpt.
    ''' </summary>
    Private Sub Get_hold(ByRef Ctl As ListBox)
        Dim FilePath As String = Application.StartupPath & "/srethold"
        Dim di As String() = Directory.GetFiles(FilePath, "*.xml")
        Dim fname As String
        Dim Hcnt As Integer, Fcnt As Integer
        Ctl.Items.Clear()
        For Each fname In di
            If File.Exists(fname) Then
                Fcnt = Len(fname)
                Hcnt = Len(Application.StartupPath & "/srethold/")
                Ctl.Items.Add(Mid(fname, Hcnt + 1, Fcnt - Hcnt))
            End If
        Next
    End Sub
    Private Sub BtnCancelOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancelOk.Click
        Dim Msg As String
        If Billdata.BillExists = False Then Exit Sub
        ' No is the default button, so pressing Enter does not cancel the bill.
        If MsgBox("Do you want to Cancel this ", MsgBoxStyle.DefaultButton2 + _
            MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Billdata.Billtype = CmbCtype.SelectedIndex + 1
            ' The typed user id goes with the cancellation, and the returned message is shown
            ' whatever the result.
            Msg = BilldataFn.CancelSalesreturn(Billdata, Trim(txtUserID.Text))
            MsgBox(Msg)
        End If
        GrpCancel.Visible = False
        TxtPc.Focus()
    End Sub

    ''' <summary>
    ''' Opens the copy panel with the last bill number filled in. BillExists is cleared so a bill
    ''' number must be looked up again before a copy is made.
    ''' </summary>
    Private Sub BtnCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCopy.Click
        GrpCopy.Visible = True
        TxtCno.Text = Billdata.Billno
        CmbCtyp.SelectedIndex = 0
        CmbCtype.SelectedIndex = 0
        LblCopyAmt.Text = ""
        LblCopydate.Text = ""
        Billdata.BillExists = False
        TxtCno.Focus()
    End Sub

    Private Sub AltCash_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub FraKey_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FraKey.Enter

    End Sub

    Private Sub CmdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdClear.Click

    End Sub
End Class
