''' <summary>
''' Builds a GST purchase register for a chosen date range and firm, either as an on-screen grid or
''' as a Crystal report. Load_Details first prepares the data with CreateGstPurchase, then reads one
''' header row per tax rate to build the grid's columns, then reads detail rows and folds
''' consecutive rows that share an "ino" value into one grid line. It ends with a total row flagged
''' "*" in the hidden s_flg column. The Excel export, the search buttons and Calc_Total all read
''' from that grid, and Totcols, set by Load_Details, tells them where s_flg sits. The firm code
''' passed to every query is the 52nd character of the firm combo's text.
''' </summary>
Public Class PurchaseGstReg
    Dim Csrdata As New ClassSalesReport
    ''' <summary>
    ''' Every data-preparation and query call on this form goes through this object.
    ''' </summary>
    Dim Csrdatafn As New ClassSalesReportfn

    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn

    ''' <summary>
    ''' Running totals, reset to zero at the start of each Load_Details run before the detail rows
    ''' are read.
    ''' </summary>
    Dim Tadd, Tless As Double
    ''' <summary>
    ''' Count of bill rows added to the grid table so far. Because rows are added in order to an
    ''' empty table, Rows(Slno - 1) always addresses the row just added.
    ''' </summary>
    Dim Slno As Double
    Dim Tadj As Double
    ''' <summary>
    ''' Total column count of the grid table, counted as it is built. Totcols - 1 is therefore the
    ''' index of the last column, s_flg, which the Excel export skips and checks for "*".
    ''' </summary>
    Dim Totcols As Integer

    Dim Tcoi As Double

    Public Sub Clearall()
        ' Both pickers are reset to today, so a fresh form reports a single day.
        DtpFr.Value = System.DateTime.Today
        DtpTo.Value = System.DateTime.Today
    End Sub

    ''' <summary>
    ''' Fills Ctl with the file names in the Reports folder that match the pattern Fl, with the
    ''' folder prefix removed. For example, with a 20-character prefix and a 42-character full path,
    ''' Mid(File1, 21, 22) keeps only the 22-character file name.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        Dim Filenames As String()
        ' Directory.GetFiles throws if the Reports folder does not exist; nothing here catches
        ' that.
        Filenames = System.IO.Directory.GetFiles(Application.StartupPath & "/Reports", Fl)
        Ctl.Items.Clear()
        Dim File1 As String
        Dim j, ln As Integer
        For Each File1 In Filenames
            If System.IO.File.Exists(File1) Then
                ln = Len(File1)
                j = Len(Application.StartupPath & "/Reports/")
                Ctl.Items.Add(Mid(File1, j + 1, ln - j))
            End If
        Next
    End Sub

    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Salesmanwise_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sizes the form to the screen's working area, then centres PanelMain inside it and fits
        ' the grid and the bottom panel to PanelMain.
        Me.Size = Screen.PrimaryScreen.WorkingArea.Size
        '-------------------------
        PanelMain.Width = Me.Width - 35
        PanelMain.Height = Me.Height - 150
        PanelMain.Top = (Me.Height - PanelMain.Height) / 2 - 15
        PanelMain.Left = (Me.Width - PanelMain.Width) / 2
        '--------------------------------
        PanelBottom.Top = PanelMain.Bottom - (PanelBottom.Height + 65)
        '--------------------------
        RptView.Height = PanelMain.Height - PanelBottom.Height - 15
        RptView.Width = PanelMain.Width - 15
        '-----------------------------------
        PanelBottom.Width = PanelMain.Width - 15
        Call GetFirm(CmbFirm)
        ' Setting index 0 throws if GetFirm added no entries.
        CmbFirm.SelectedIndex = 0
        Call Clearall()
        ' Lists only templates whose names match this pattern; selecting index 0 throws when none
        ' are found.
        Get_Rpt(CmbRpt, "GSTPURCHASEREGBILL*.RPT")
        CmbRpt.SelectedIndex = 0
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' The button stays disabled while the report is built, so a second click cannot start
        ' another build.
        BtnPrint.Enabled = False
        Call View_SalesManWise()
        BtnPrint.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds the grid table in three passes: columns from the per-rate header query, one row per
    ''' bill from the detail query, and a grand-total row. Each rate slot uses its index 1..l_cols
    ''' across all the parallel arrays below.
    ''' </summary>
    Sub Load_Details()
        Dim Trow As DataRow
        Dim ls_Billings, ls_Saleexe As String
        Dim l_slflg As Boolean
        Dim ls_sbillno, ls_Desp As String

        Dim Tblbill As New DataTable
        Dim Tbldetl As New DataTable

        Dim ls_net As Double

        '........section...............
        Totcols = 0
        Dim l_cols As Integer = 0
        Dim ls_gstno, ls_party, Ls_Amc As String

        ' Parallel arrays indexed by rate slot, from 1 to l_cols; index 0 is never used.
        Dim ln_gst_rate() As Double
        Dim ln_slamt() As Double
        Dim ln_slsgst() As Double
        Dim ln_slcgst() As Double
        Dim ln_sligst() As Double

        Dim ls_sgstcol() As String
        Dim ls_sgstcol2() As String
        Dim ls_sgstcol3() As String
        Dim ls_sgstcol4() As String

        Dim ln_Sgst_Amt() As Double
        Dim l_Sgst_Amt() As Double
        Dim ln_Cgst_Amt() As Double
        Dim l_Cgst_Amt() As Double
        Dim ln_Igst_Amt() As Double
        Dim l_Igst_Amt() As Double

        Dim l_subt_Amt() As Double

        Dim l_Amt As Double
        Dim ln_red_amt As Double
        Dim lcoi As Double

        Dim lni As Integer
        Dim lnl As Integer

        ls_Desp = ""
        ls_party = ""
        ls_gstno = ""

        Tbldetl = New DataTable
        Tbldetl.Clear()

        Tblbill = New DataTable
        Tblbill.Clear()

        ' Prepares the purchase data for the period before either query runs. The firm code comes
        ' from character 52 of the combo text, and the last argument is "B" or "I" depending on
        ' ChkBdt.
        Call Csrdatafn.CreateGstPurchase(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), m_mthbase, IIf(ChkBdt.Checked, "B", "I"))
        ' This header query takes the dates as yyyy-MM-dd strings, while the other calls take Date
        ' values parsed from the picker text.
        Call Csrdatafn.GetGstPurchasehead(Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), Mid(CmbFirm.Text, 52, 1), Tblbill, IIf(ChkBdt.Checked, "B", "I"))

        ' With no rate rows there are no columns to build, so the grid is cleared and the method
        ' stops.
        If Tblbill.Rows.Count < 1 Then
            RptView.DataSource = Nothing
            MsgBox("No records found")
            Exit Sub
        End If

        ' One rate slot per header row, so l_cols can never exceed this bound.
        ReDim ln_slsgst(Tblbill.Rows.Count), ln_gst_rate(Tblbill.Rows.Count), ln_slcgst(Tblbill.Rows.Count), ln_sligst(Tblbill.Rows.Count)
        ReDim ls_sgstcol(Tblbill.Rows.Count), ls_sgstcol2(Tblbill.Rows.Count), ls_sgstcol3(Tblbill.Rows.Count), ls_sgstcol4(Tblbill.Rows.Count)

        Tbldetl.Columns.Add(New DataColumn("Slno", GetType(String)))
        Tbldetl.Columns.Add(New DataColumn("Date", GetType(String)))
        Tbldetl.Columns.Add(New DataColumn("BillNo", GetType(String)))
        Tbldetl.Columns.Add(New DataColumn("Code", GetType(String)))
        Tbldetl.Columns.Add(New DataColumn("Party", GetType(String)))
        Tbldetl.Columns.Add(New DataColumn("GST", GetType(String)))
        Dim m_tx_col As String
        ' Each header row adds a Purch_<rate> column. It also adds Sgst_ and Cgst_ columns at half
        ' the rate, or an Igst_ column at the full rate, when that tax amount is non-zero. For
        ' example, an 18 rate with SGST and CGST gives Purch_18, Sgst_9 and Cgst_9. Two header
        ' rows with the same rate would add a duplicate column name, which DataTable rejects with
        ' an exception.
        For Each Trow In Tblbill.Rows
            m_tx_col = "Purch_" & Trim(rnull(Trow("sd_txper")))
            Tbldetl.Columns.Add(New DataColumn(m_tx_col, GetType(String)))
            Totcols = Totcols + 1
            l_cols = l_cols + 1
            ls_sgstcol(l_cols) = m_tx_col
            ln_gst_rate(l_cols) = rnull(Trow("sd_txper"))
            If rnull(Trow("sd_sgstamt")) <> 0 Then
                ' A non-zero value here marks that the slot has an Sgst column; the later writes
                ' check this flag before touching that column.
                ln_slsgst(l_cols) = rnull(Trow("sd_txper"))
                m_tx_col = "Sgst_" & Trim(rnull(Trow("sd_txper")) / 2)
                Totcols = Totcols + 1
                ls_sgstcol2(l_cols) = m_tx_col
                Tbldetl.Columns.Add(New DataColumn(m_tx_col, GetType(String)))
            End If
            If rnull(Trow("sd_cgstamt")) <> 0 Then
                ln_slcgst(l_cols) = rnull(Trow("sd_txper"))
                m_tx_col = "Cgst_" & Trim(rnull(Trow("sd_txper")) / 2)
                Totcols = Totcols + 1
                ls_sgstcol3(l_cols) = m_tx_col
                Tbldetl.Columns.Add(New DataColumn(m_tx_col, GetType(String)))
            End If
            If rnull(Trow("sd_igstamt")) <> 0 Then
                ln_sligst(l_cols) = rnull(Trow("sd_txper"))
                m_tx_col = "Igst_" & Trim(rnull(Trow("sd_txper")))
                Totcols = Totcols + 1
                ls_sgstcol4(l_cols) = m_tx_col
                Tbldetl.Columns.Add(New DataColumn(m_tx_col, GetType(String)))
            End If
        Next

        ReDim ln_slamt(l_cols), ln_Sgst_Amt(l_cols), l_subt_Amt(l_cols), l_Sgst_Amt(l_cols)
        ReDim ln_Cgst_Amt(l_cols), ln_Igst_Amt(l_cols), l_Cgst_Amt(l_cols), l_Igst_Amt(l_cols)

        For lni = 1 To l_cols
            ln_slamt(l_cols) = 0 : l_subt_Amt(l_cols) = 0 : l_Sgst_Amt(l_cols) = 0 : ln_Sgst_Amt(l_cols) = 0
            ln_Cgst_Amt(l_cols) = 0 : ln_Igst_Amt(l_cols) = 0 : l_Cgst_Amt(l_cols) = 0 : l_Igst_Amt(l_cols) = 0
        Next

        Tbldetl.Columns.Add(New DataColumn("Net", GetType(String)))
        Tbldetl.Columns.Add(New DataColumn("s_flg", GetType(String)))
        ' The extra 8 counts the six fixed columns plus Net and s_flg, so Totcols matches the
        ' table's real column count.
        Totcols = Totcols + 8
        '......and add the column for the columns........

        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0

        ' Starting with "0" and the flag False means the first detail row can never trigger a
        ' flush.
        ls_Billings = CStr(0)
        ls_sbillno = ""
        ls_Saleexe = ""
        ls_gstno = ""
        l_slflg = False
        Tblbill = New DataTable
        Tblbill.Clear()

        RptView.DataSource = Nothing
        ' Grouping compares each row only with the one before it. Rows of one bill must therefore
        ' arrive next to each other, or the bill shows up as several grid lines.
        Call Csrdatafn.GetRptGstPurchasegrid(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), Tblbill, IIf(ChkBdt.Checked, "B", "I"))

        For Each Trow In Tblbill.Rows
            ' A change of "ino" after at least one row means the previous bill is complete and is
            ' written out before the current row is taken in.
            If ls_Billings <> RnullS(Trow("ino")) And l_slflg = True Then

                Slno = Slno + 1

                Tbldetl.Rows.Add(Slno, ls_Desp, ls_sbillno, ls_Saleexe, ls_party, ls_gstno)

                Ls_Amc = ""

                ls_net = 0

                ' For each rate slot, writes the base amount, and each tax amount only where that
                ' tax column exists. It adds all of them to Net, adds them to the grand totals,
                ' and clears the per-bill values. For example, a base of 1000 with SGST 90 and
                ' CGST 90 gives Net 1180.
                For lni = 1 To l_cols
                    Tbldetl.Rows(Slno - 1).Item(ls_sgstcol(lni)) = TransformN(ln_slamt(lni), 12, m_IDecpos, False, "")
                    If ln_slsgst(lni) <> 0 Then Tbldetl.Rows(Slno - 1).Item(ls_sgstcol2(lni)) = TransformN(ln_Sgst_Amt(lni), 12, m_IDecpos, False, "")
                    ls_net = ls_net + ln_Sgst_Amt(lni)
                    ls_net = ls_net + ln_slamt(lni)
                    l_Sgst_Amt(lni) = l_Sgst_Amt(lni) + ln_Sgst_Amt(lni) : l_subt_Amt(lni) = l_subt_Amt(lni) + ln_slamt(lni)
                    ln_Sgst_Amt(lni) = 0 : ln_slamt(lni) = 0

                    If ln_slcgst(lni) <> 0 Then Tbldetl.Rows(Slno - 1).Item(ls_sgstcol3(lni)) = TransformN(ln_Cgst_Amt(lni), 12, m_IDecpos, False, "")
                    ls_net = ls_net + ln_Cgst_Amt(lni) : l_Cgst_Amt(lni) = l_Cgst_Amt(lni) + ln_Cgst_Amt(lni)
                    ln_Cgst_Amt(lni) = 0

                    If ln_sligst(lni) <> 0 Then Tbldetl.Rows(Slno - 1).Item(ls_sgstcol4(lni)) = TransformN(ln_Igst_Amt(lni), 12, m_IDecpos, False, "")
                    ls_net = ls_net + ln_Igst_Amt(lni) : l_Igst_Amt(lni) = l_Igst_Amt(lni) + ln_Igst_Amt(lni)
                    ln_Igst_Amt(lni) = 0
                Next
                Tbldetl.Rows(Slno - 1).Item("Net") = TransformN(ls_net, 12, m_IDecpos, False, "")
                Tbldetl.AcceptChanges()

                ' These totals are updated at each flush but are not shown in the grid.
                Tadd = Tadd + l_Amt
                Tless = Tless + ln_red_amt
                Tcoi = Tcoi + lcoi

                ls_sbillno = ""
                Ls_Amc = ""

            End If

            ' Remembers which bill the buffered values belong to, for the change test on the next
            ' row.
            ls_Billings = RnullS(Trow("ino"))
            l_slflg = True

            ls_Desp = Format(rNullD(Trow("sh_dt")), "dd/MM/yyyy")
            ls_sbillno = Trim(RnullS(Trow("sh_no")))
            ls_gstno = Trim(RnullS(Trow("cu_tin")))
            ls_party = Trim(RnullS(Trow("sh_name")))
            ls_Saleexe = Trim(RnullS(Trow("cu_cod")))

            ' The row's amounts go to the slot whose rate matches sd_txper. They are assigned, not
            ' added, so a later row of the same bill with the same rate replaces the earlier
            ' amounts.
            For lni = 1 To l_cols
                If ln_gst_rate(lni) = rnull(Trow("sd_txper")) Then
                    ln_slamt(lni) = rnull(Trow("sd_amt"))
                    ln_Sgst_Amt(lni) = rnull(Trow("sd_sgstamt"))
                    ln_Cgst_Amt(lni) = rnull(Trow("sd_cgstamt"))
                    ln_Igst_Amt(lni) = rnull(Trow("sd_igstamt"))
                End If
            Next
            lcoi = rnull(Trow("sh_coi"))
        Next

        ' The last bill is never followed by a change of "ino", so it is flushed here after the
        ' loop.
        Slno = Slno + 1

        Tbldetl.Rows.Add(Slno, ls_Desp, ls_sbillno, ls_Saleexe, ls_party, ls_gstno)

        Ls_Amc = ""

        ls_net = 0

        For lni = 1 To l_cols
            Tbldetl.Rows(Slno - 1).Item(ls_sgstcol(lni)) = TransformN(ln_slamt(lni), 12, m_IDecpos, False, "")
            If ln_slsgst(lni) <> 0 Then Tbldetl.Rows(Slno - 1).Item(ls_sgstcol2(lni)) = TransformN(ln_Sgst_Amt(lni), 12, m_IDecpos, False, "")
            ls_net = ls_net + ln_Sgst_Amt(lni)
            ls_net = ls_net + ln_slamt(lni)
            l_Sgst_Amt(lni) = l_Sgst_Amt(lni) + ln_Sgst_Amt(lni) : l_subt_Amt(lni) = l_subt_Amt(lni) + ln_slamt(lni)
            ln_Sgst_Amt(lni) = 0 : ln_slamt(lni) = 0

            If ln_slcgst(lni) <> 0 Then Tbldetl.Rows(Slno - 1).Item(ls_sgstcol3(lni)) = TransformN(ln_Cgst_Amt(lni), 12, m_IDecpos, False, "")
            ls_net = ls_net + ln_Cgst_Amt(lni) : l_Cgst_Amt(lni) = l_Cgst_Amt(lni) + ln_Cgst_Amt(lni)
            ln_Cgst_Amt(lni) = 0

            If ln_sligst(lni) <> 0 Then Tbldetl.Rows(Slno - 1).Item(ls_sgstcol4(lni)) = TransformN(ln_Igst_Amt(lni), 12, m_IDecpos, False, "")
            ls_net = ls_net + ln_Igst_Amt(lni) : l_Igst_Amt(lni) = l_Igst_Amt(lni) + ln_Igst_Amt(lni)
            ln_Igst_Amt(lni) = 0
        Next
        Tbldetl.Rows(Slno - 1).Item("Net") = TransformN(ls_net, 12, m_IDecpos, False, "")
        Tbldetl.AcceptChanges()

        Tadd = Tadd + l_Amt
        Tless = Tless + ln_red_amt
        Tcoi = Tcoi + lcoi

        ' The total row shows "Total" in the Date column; incrementing Slno makes Rows(Slno - 1)
        ' point at it.
        Tbldetl.Rows.Add("", "Total", "", "", "", "")

        Slno = Slno + 1
        ls_net = 0

        ' Writes the grand totals per slot in the same pattern as a bill row, with Net being the
        ' sum of every slot's base and tax totals.
        For lni = 1 To l_cols
            Tbldetl.Rows(Slno - 1).Item(ls_sgstcol(lni)) = TransformN(l_subt_Amt(lni), 12, m_IDecpos, False, "")
            If ln_slsgst(lni) <> 0 Then Tbldetl.Rows(Slno - 1).Item(ls_sgstcol2(lni)) = TransformN(l_Sgst_Amt(lni), 12, m_IDecpos, False, "")
            ls_net = ls_net + l_Sgst_Amt(lni)
            ls_net = ls_net + l_subt_Amt(lni)
            l_Sgst_Amt(lni) = 0 : l_subt_Amt(lni) = 0
            If ln_slcgst(lni) <> 0 Then Tbldetl.Rows(Slno - 1).Item(ls_sgstcol3(lni)) = TransformN(l_Cgst_Amt(lni), 12, m_IDecpos, False, "")
            ls_net = ls_net + l_Cgst_Amt(lni)
            l_Cgst_Amt(lni) = 0
            If ln_sligst(lni) <> 0 Then Tbldetl.Rows(Slno - 1).Item(ls_sgstcol4(lni)) = TransformN(l_Igst_Amt(lni), 12, m_IDecpos, False, "")
            ls_net = ls_net + l_Igst_Amt(lni)
            l_Igst_Amt(lni) = 0
        Next
        Tbldetl.Rows(Slno - 1).Item("Net") = TransformN(ls_net, 12, m_IDecpos, False, "")
        ' The "*" flag is what Calc_Total and the Excel export use to recognise and bold the total
        ' row.
        Tbldetl.Rows(Slno - 1).Item("s_flg") = "*"
        Tbldetl.AcceptChanges()

        Tadd = Tadd + l_Amt
        Tless = Tless + ln_red_amt
        Tcoi = Tcoi + lcoi

        RptView.DataSource = Tbldetl
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        ' s_flg stays in the data for that flag check but is hidden from the user.
        RptView.Columns("s_flg").Visible = False
        RptView.Columns("Slno").Width = 50
        RptView.Columns("Date").Width = 80
        RptView.Columns("GST").Width = 115

        With RptView.Columns
            ' Columns from index 6 up to the hidden s_flg are right-aligned, given the configured
            ' number of decimals, and set to a fixed width.
            For lni = 6 To Totcols - 1
                .Item(lni).HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item(lni).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                ' With m_IDecpos = 2, Str gives " 2", Trim removes the space, and the format
                ' becomes "N2".
                .Item(lni).DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
                .Item(lni).Width = 90
            Next
        End With
        ' Highlights the total row, the last one at index Slno - 1, across every column including
        ' the hidden one.
        For lnl = 1 To 1
            For lni = 0 To Totcols - 1
                RptView.Rows(Slno - 1).Cells(lni).Style.BackColor = Color.SteelBlue
                RptView.Rows(Slno - 1).Cells(lni).Style.ForeColor = Color.White
                RptView.Rows(Slno - 1).Cells(lni).Style.Font = New Font(RptView.Font, FontStyle.Bold)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Scans the whole grid and applies the total-row highlight to every row whose s_flg cell holds
    ''' "*".
    ''' </summary>
    Private Sub Calc_Total()

        For Each Drow As DataGridViewRow In RptView.Rows
            If RnullS(RptView.Rows(Drow.Index).Cells("s_flg").Value) = "*" Then
                For col As Integer = 0 To Totcols - 1
                    RptView.Rows(Drow.Index).Cells(col).Style.BackColor = Color.SteelBlue
                    RptView.Rows(Drow.Index).Cells(col).Style.ForeColor = Color.White
                    RptView.Rows(Drow.Index).Cells(col).Style.Font = New Font(RptView.Font, FontStyle.Bold)
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Prints the register through a Crystal report, independent of the grid. It prepares the data,
    ''' fills a table from GetRptGstpurchase, binds it to the template chosen in CmbRpt, and passes
    ''' the firm name and a heading as parameters.
    ''' </summary>
    Public Sub View_SalesManWise()

        Dim viewer As New Rpt_Viewer
        Dim tbl, Tblbill As DataTable
        Dim newrep As New CrystalDecisions.CrystalReports.Engine.ReportDocument

        tbl = New DataTable
        Tblbill = New DataTable

        Call Csrdatafn.CreateGstPurchase(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), m_mthbase, IIf(ChkBdt.Checked, "B", "I"))
        Call Csrdatafn.GetRptGstpurchase(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), Tblbill, IIf(ChkBdt.Checked, "B", "I"))
        ' ReportDocument.Load throws if the chosen template file is missing.
        newrep.Load(Application.StartupPath & "/Reports/" & CmbRpt.Text)

        newrep.SetDataSource(Tblbill)
        ' The first 50 characters of the combo text hold the firm name; the code at character 52
        ' is passed to the queries instead.
        newrep.SetParameterValue("Firm", Trim(Mid(CmbFirm.Text, 1, 50)))

        newrep.SetParameterValue("Hdg", Trim("Purchase Register from " & DtpFr.Text & " to " & DtpTo.Text))
        viewer.CrptV.ReportSource = newrep
        viewer.Show()
    End Sub

    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        BtnGenerate.Enabled = False
        Call Load_Details()
        BtnGenerate.Enabled = True
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub

    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Copies the grid into a new, visible Excel workbook. Rows 1 to 3 hold the firm name, address
    ''' and a heading, row 4 the column headers, and data from row 5. The hidden s_flg column is
    ''' left out, and the total row is bolded.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim XL As New Microsoft.Office.Interop.Excel.Application

        Try
            Dim WB As Microsoft.Office.Interop.Excel.Workbook
            Dim WS As Microsoft.Office.Interop.Excel.Worksheet
            WB = XL.Workbooks.Add()
            WS = WB.Worksheets(1)
            XL.Visible = True

            Dim s As Short
            Dim Tsflg As Short

            ' Index of the last grid row; the export loop runs from 0 through this value.
            Tsflg = RptView.RowCount - 1
            s = Totcols - 1
            With WS
                .Cells.Select()
                .Cells.Delete()

                .Cells(1, 1).Value = Mid(CmbFirm.Text, 1, 50)
                .Cells(2, 1).Value = m_sFirmAdd
                .Cells(3, 1).Value = "Taxwise Purchase Register From " & Format(DtpFr.Value, "dd-MM-yyyy") & " To " & Format(DtpTo.Value, "dd-MM-yyyy")

                For c As Integer = 0 To s
                    ' Totcols - 1 is s_flg, so that column gets no header or cell.
                    If c <> Totcols - 1 Then
                        .Cells(4, c + 1).Value = RptView.Columns(c).HeaderText
                    End If
                Next

                For i As Integer = 0 To Tsflg
                    For j As Integer = 0 To s
                        If j <> Totcols - 1 Then
                            ' Grid row i lands on sheet row i + 5. Column 3 (Code) is prefixed
                            ' with an apostrophe so Excel keeps it as text, including any leading
                            ' zeros.
                            .Cells(i + 5, j + 1).value = IIf(j = 3, "'" & Trim(RnullS(RptView.Rows(i).Cells(j).Value)), Trim(RnullS(RptView.Rows(i).Cells(j).Value)))
                        End If
                    Next

                    If RnullS(RptView.Rows(i).Cells(Totcols - 1).Value) = "*" Then
                        .Rows(i + 5).Font.FontStyle = "Bold"
                    End If
                Next

                .Rows("1:1").Font.FontStyle = "Bold"
                .Rows("1:1").Font.Size = 10

                ' Excel treats "2:1" as the range of rows 1 to 2, so these lines together bold the
                ' first four rows.
                .Rows("2:1").Font.FontStyle = "Bold"
                .Rows("2:1").Font.Size = 10

                .Rows("3:1").Font.FontStyle = "Bold"
                .Rows("3:1").Font.Size = 10

                .Rows("4:1").Font.FontStyle = "Bold"
                .Rows("4:1").Font.Size = 10

                .Cells.Columns.AutoFit()

                .Cells.Select()
                .Cells.EntireColumn.AutoFit()
                .Cells(1, 1).Select()
            End With
        Catch ex As Exception
            ' Any failure during the export is reported in a message box, and the workbook is left
            ' as far as it got.
            MsgBox(Err.Description)
        Finally
            ' Only the reference is released; Excel stays open for the user because it was made
            ' visible.
            XL = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Starting at row R, checks the first seven columns of each row for a case-insensitive match
    ''' of Txtsrch. The first match becomes the current cell and the search stops. An empty search
    ''' text matches the first visible cell, and any exception is silently ignored.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Try
            Dim j As Integer = 0, col As Integer
            For i As Integer = R To RptView.Rows.Count - 1
                For col = 0 To 6
                    If RnullS(RptView(col, i).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) And RptView(col, i).Visible = True Then
                        RptView.Rows(i).Cells(col).Selected = True
                        Application.DoEvents()
                        RptView.CurrentCell = RptView.Rows(i).Cells(col)
                        j = 1
                        Exit For
                    Else
                        If j = 1 Then Exit For
                    End If
                Next
                If j = 1 Then Exit For
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call Search(0)
    End Sub

    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click
        ' Searching resumes from the row after the current one, so a second match in the same row
        ' is skipped.
        If RptView.CurrentRow IsNot Nothing Then Call Search(RptView.CurrentRow.Index + 1)
    End Sub

End Class
