' Builds a register of purchase returns between two picked dates and shows it in the RptView grid,
' with one formatted row per return and a final totals row. Load_Details fetches the header rows
' through Csrdatafn, adds up the money columns into form-level fields and binds a table of
' preformatted strings. Pressing Enter on a return row fills the DgvItem grid with that return's
' item lines, using the hidden s_id cell, and Escape hides that grid again. Printing runs the same
' date-range query again and hands the raw rows to a Crystal Reports document shown in a separate
' viewer form.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class PurchaseRetReg
    Private Csrdata As New ClassPurchaseReport
    ''' <summary>
    ''' Supplies both data queries on this form: the date-range register used by the grid and the
    ''' print, and the per-return item lines used for drill-down.
    ''' </summary>
    Private Csrdatafn As New ClassPurchaseReportfn
    ''' <summary>
    ''' Data source for RptView. Load_Details replaces it with a new table on every run, so rows and
    ''' columns from an earlier run never build up.
    ''' </summary>
    Private m_Dt As New DataTable

    ''' <summary>
    ''' Running sums over the fetched register rows, reset at the start of every Load_Details. Tadj
    ''' and Tcoi have no display column of their own, but they still feed the Net figure of the
    ''' totals row.
    ''' </summary>
    Dim Tamt As Double
    Dim Tdis As Double
    Dim Ttax As Double
    Dim Tadd As Double
    Dim Tless As Double
    Dim Slno As Double
    Dim Tadj As Double
    Dim Tcoi As Double

    ''' <summary>
    ''' Sets both date pickers to today, so the default range covers a single day until the user
    ''' changes it.
    ''' </summary>
    Public Sub Clearall()
        DtpFr.Value = DateTime.Today
        DtpTo.Value = DateTime.Today
    End Sub

    ''' <summary>
    ''' Only resets the dates on load. The grid stays empty until Generate is clicked.
    ''' </summary>
    Private Sub SalesJournal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Clearall()
    End Sub

    ''' <summary>
    ''' Rebuilds the register grid for the current date range. It defines the string columns,
    ''' fetches the rows, formats each one while adding to the totals, appends a totals row marked
    ''' "*", then sets the column headers, order, widths and visibility.
    ''' </summary>
    Sub Load_Details()
        Dim DtReg As New DataTable
        Dim DtoReg As DataRow
        m_Dt = New DataTable
        ' All columns are String because every value is formatted before it is stored. Rows.Add
        ' below fills them by position, so this column order must match the argument order there.
        m_Dt.Columns.Add(New DataColumn("s_slno", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("s_dt", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("s_grno", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("s_no", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("s_bdt", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("s_sunm", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("s_amt", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("s_dis", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("s_tax", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("s_add", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("s_less", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("s_net", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("s_flg", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("s_id", GetType(String)))
        ' The totals are fields, not locals, so they must be cleared here or a second Generate
        ' would add onto the previous run's sums.
        Tamt = 0
        Ttax = 0
        Tdis = 0
        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0
        ' The query gets the dates as yyyy-MM-dd text, which is independent of the display format
        ' of the pickers.
        Csrdatafn.GetPurchaseRetreg(Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), DtReg)
        For Each DtoReg In DtReg.Rows
            ' Serial number shown in the first column. It is a Double, and stored as text in a
            ' String column it reads as 1, 2, 3 and so on.
            Slno = Slno + 1
            ' Each money field of the row goes through rnull before it is added, and the same
            ' rnull values are formatted into the row below, so the totals agree with the
            ' displayed detail values.
            Tamt = Tamt + rnull(DtoReg("rh_tot"))
            Ttax = Ttax + rnull(DtoReg("rh_tax"))
            Tdis = Tdis + rnull(DtoReg("rh_disamt"))
            Tadd = Tadd + rnull(DtoReg("rh_add"))
            Tless = Tless + rnull(DtoReg("rh_less"))
            Tadj = Tadj + rnull(DtoReg("rh_adj"))
            Tcoi = Tcoi + rnull(DtoReg("rh_coi"))
            ' Values go in by position into the 14 columns. Net is tot + tax + add − less − disamt
            ' − adj + coi. For example, 1000 + 50 + 10 − 5 − 20 − 0 + 2 gives 1037. s_flg is ""
            ' for detail rows and s_id carries rh_id for the drill-down.
            m_Dt.Rows.Add(Slno, Format(DtoReg("rh_dt"), "dd/MM/yyyy"), RnullS(DtoReg("rh_grn")), RnullS(DtoReg("rh_rn")), Format(rNullD(DtoReg("rh_bdt")), "dd/MM/yyyy"), RnullS(DtoReg("su_nm")), TransformN(rnull(DtoReg("rh_tot")), 12, m_IDecpos, False, ""), _
                           TransformN(rnull(DtoReg("rh_disamt")), 12, m_IDecpos, False, ""), TransformN(rnull(DtoReg("rh_tax")), 12, m_IDecpos, False, ""), TransformN(rnull(DtoReg("rh_add")), 12, m_IDecpos, False, ""), _
                        TransformN(rnull(DtoReg("rh_less")), 12, m_IDecpos, False, ""), TransformN((rnull(DtoReg("rh_tot")) + rnull(DtoReg("rh_tax")) + rnull(DtoReg("rh_add")) - rnull(DtoReg("rh_less")) - rnull(DtoReg("rh_disamt")) - rnull(DtoReg("rh_adj")) + rnull(DtoReg("rh_coi"))), 12, m_IDecpos, False, ""), "", rnull(DtoReg("rh_id")))

        Next
        ' The totals row uses the same Net formula on the summed fields. Its "*" in s_flg is what
        ' RptView_KeyDown checks to refuse drill-down on this row. With only 13 values given, s_id
        ' is left unset here.
        m_Dt.Rows.Add("", "Total", "", "", "", "", TransformN(Tamt, 12, m_IDecpos, False, ""), TransformN(Tdis, 12, m_IDecpos, False, ""), TransformN(Ttax, 12, m_IDecpos, False, ""), TransformN(Tadd, 12, m_IDecpos, False, ""), TransformN(Tless, 12, m_IDecpos, False, ""), TransformN((Tamt + Ttax + Tadd - Tless - Tdis - Tadj + Tcoi), 12, m_IDecpos, False, ""), "*")

        ' Binding generates one grid column per table column, which is why the column setup below
        ' can look them up by name.
        RptView.DataSource = m_Dt
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' DisplayIndex fixes the on-screen order regardless of later column changes. The amount
        ' columns are right-aligned so the formatted numbers line up.
        With RptView.Columns

            .Item("s_slno").Width = 30
            .Item("s_slno").HeaderText = "No"
            .Item("s_slno").DisplayIndex = 0
            .Item("s_slno").ReadOnly = True

            .Item("s_dt").Width = 100
            .Item("s_dt").HeaderText = "Date"
            .Item("s_dt").DisplayIndex = 1
            .Item("s_dt").ReadOnly = True

            .Item("s_grno").Width = 100
            .Item("s_grno").HeaderText = "No"
            .Item("s_grno").DisplayIndex = 2
            .Item("s_grno").ReadOnly = True

            ' The return number is loaded but kept hidden.
            .Item("s_no").Width = 100
            .Item("s_no").HeaderText = "Bill No"
            .Item("s_no").DisplayIndex = 3
            .Item("s_no").Visible = False


            .Item("s_bdt").HeaderText = "B.Date"
            .Item("s_bdt").Width = 100
            .Item("s_bdt").DisplayIndex = 4
            .Item("s_bdt").ReadOnly = True

            .Item("s_sunm").HeaderText = "Supplier"
            .Item("s_sunm").Width = 200
            .Item("s_sunm").DisplayIndex = 5
            .Item("s_sunm").Visible = True
            .Item("s_amt").HeaderText = "Amount"
            .Item("s_amt").Width = 100
            .Item("s_amt").DisplayIndex = 6
            .Item("s_amt").Visible = True
            .Item("s_amt").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
            .Item("s_amt").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight


            .Item("s_dis").HeaderText = "Discount"
            .Item("s_dis").Width = 100
            .Item("s_dis").DisplayIndex = 7
            .Item("s_dis").ReadOnly = True
            .Item("s_dis").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
            .Item("s_dis").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight

            .Item("s_tax").HeaderText = "Tax"
            .Item("s_tax").Width = 100
            .Item("s_tax").DisplayIndex = 8
            .Item("s_tax").ReadOnly = True
            .Item("s_tax").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
            .Item("s_tax").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight

            .Item("s_add").HeaderText = "Add"
            .Item("s_add").Width = 100
            .Item("s_add").DisplayIndex = 9
            .Item("s_add").ReadOnly = True
            .Item("s_add").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
            .Item("s_add").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight

            .Item("s_less").HeaderText = "less"
            .Item("s_less").Width = 100
            .Item("s_less").DisplayIndex = 10
            .Item("s_less").ReadOnly = True
            .Item("s_less").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
            .Item("s_less").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight


            .Item("s_net").HeaderText = "Net"
            .Item("s_net").Width = 100
            .Item("s_net").DisplayIndex = 11
            .Item("s_net").ReadOnly = True
            .Item("s_net").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
            .Item("s_net").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight


            ' Hidden, but RptView_KeyDown still reads it to tell the totals row apart from detail
            ' rows.
            .Item("s_flg").HeaderText = "f"
            .Item("s_flg").Width = 100
            .Item("s_flg").DisplayIndex = 12
            .Item("s_flg").Visible = False


            ' Hidden holder of rh_id. Load_ItemDetails reads it from the current row to fetch that
            ' return's items.
            .Item("s_id").DisplayIndex = 13
            .Item("s_id").Visible = False


        End With
        Calc_Total()
    End Sub
    ''' <summary>
    ''' Fills DgvItem with the item lines of the return selected in RptView. It needs
    ''' RptView.CurrentRow to be set and to hold a detail row, which the Enter handler checks before
    ''' calling.
    ''' </summary>
    Sub Load_ItemDetails()
        Dim DtItm As New DataTable
        Dim DtoItm As DataRow
        Dim dtGrid As New DataTable
        ' Numbering restarts at 1 for each return opened, because the table is built from scratch
        ' on every call.
        Dim iSNo As Integer = 0


        dtGrid = New DataTable
        ' The trailing numbers record each column's position, which must match the order of the
        ' values passed to Rows.Add below.
        dtGrid.Columns.Add(New DataColumn("s_slno", GetType(String))) '0
        dtGrid.Columns.Add(New DataColumn("s_code", GetType(String))) '1
        dtGrid.Columns.Add(New DataColumn("s_pmnm", GetType(String))) '2
        dtGrid.Columns.Add(New DataColumn("s_prt", GetType(String))) '3
        dtGrid.Columns.Add(New DataColumn("s_srt", GetType(String))) '4
        dtGrid.Columns.Add(New DataColumn("s_mrp", GetType(String))) '5
        dtGrid.Columns.Add(New DataColumn("s_nrt", GetType(String))) '6
        dtGrid.Columns.Add(New DataColumn("s_qty", GetType(String))) '7
        dtGrid.Columns.Add(New DataColumn("s_amt", GetType(String))) '8
        dtGrid.Columns.Add(New DataColumn("s_dis", GetType(String))) '9
        dtGrid.Columns.Add(New DataColumn("s_tax", GetType(String))) '10
        dtGrid.Columns.Add(New DataColumn("s_frq", GetType(String))) '11
        dtGrid.Columns.Add(New DataColumn("s_repl", GetType(String))) '12
        dtGrid.Columns.Add(New DataColumn("s_sho", GetType(String))) '13
        dtGrid.Columns.Add(New DataColumn("s_bn", GetType(String))) '14
        dtGrid.Columns.Add(New DataColumn("s_ptax", GetType(String))) '15
        dtGrid.Columns.Add(New DataColumn("s_stax", GetType(String))) '16

        ' The key comes from the hidden s_id cell of the selected register row, so drill-down
        ' depends on that column having been filled by Load_Details.
        Csrdatafn.GetPurchaseretregdet(rnull(RptView.CurrentRow.Cells("s_id").Value), DtItm)
        For Each DtoItm In DtItm.Rows

            iSNo = iSNo + 1


            ' Prices and amounts take m_IDecpos like the register does. Quantity is passed 3, the
            ' free, replacement and short counts 0, and the tax percent 2, matching the different
            ' precision each field is shown with.
            dtGrid.Rows.Add(iSNo, RnullS(DtoItm("rd_pc")), RnullS(DtoItm("pm_nm")), TransformN(rnull(DtoItm("rd_prt")), 10, m_IDecpos, False, ""),
                                        TransformN(rnull(DtoItm("rd_srt")), 10, m_IDecpos, False, ""),
                                        TransformN(rnull(DtoItm("rd_mrp")), 10, m_IDecpos, False, ""),
                                        TransformN(rnull(DtoItm("rd_nrt")), 10, m_IDecpos, False, ""),
                                        TransformN(rnull(DtoItm("rd_qty")), 10, 3, False, ""),
                                        TransformN(rnull(DtoItm("rd_amt")), 12, m_IDecpos, False, ""),
                                        TransformN(rnull(DtoItm("rd_disamt")), 10, m_IDecpos, False, ""),
                                        TransformN(rnull(DtoItm("rd_taxamt")), 10, m_IDecpos, False, ""),
                                        TransformN(rnull(DtoItm("rd_frq")), 5, 0, False, ""),
                                       TransformN(rnull(DtoItm("rd_repl")), 6, 0, False, ""),
                                       TransformN(rnull(DtoItm("rd_short")), 6, 0, False, ""),
                                      RnullS(DtoItm("rd_bn")),
                                      TransformN(rnull(DtoItm("rd_ptax")), 6, 2, False, ""),
                                      TransformN(rnull(DtoItm("rd_tpsp")), 10, m_IDecpos, False, ""))
        Next
        ' Rebinding to a new table replaces the previous return's items instead of appending to
        ' them.
        DgvItem.DataSource = dtGrid
        DgvItem.EnableHeadersVisualStyles = False
        DgvItem.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        With DgvItem.Columns
            .Item("s_slno").Width = 30
            .Item("s_slno").HeaderText = "No"
            .Item("s_slno").DisplayIndex = 0
            .Item("s_slno").ReadOnly = True

            .Item("s_code").Width = 100
            .Item("s_code").HeaderText = "Code"
            .Item("s_code").DisplayIndex = 1
            .Item("s_code").ReadOnly = True

            .Item("s_pmnm").Width = 250
            .Item("s_pmnm").HeaderText = "Item"
            .Item("s_pmnm").DisplayIndex = 2
            .Item("s_pmnm").ReadOnly = True

            .Item("s_prt").Width = 100
            .Item("s_prt").HeaderText = "By.rate"
            .Item("s_prt").DisplayIndex = 3
            .Item("s_prt").ReadOnly = True

            .Item("s_srt").HeaderText = "Se.Rate"
            .Item("s_srt").Width = 100
            .Item("s_srt").DisplayIndex = 4
            .Item("s_srt").ReadOnly = True

            .Item("s_mrp").HeaderText = "M.R.P"
            .Item("s_mrp").Width = 100
            .Item("s_mrp").DisplayIndex = 5
            .Item("s_mrp").Visible = True

            .Item("s_nrt").HeaderText = "Net.Rate"
            .Item("s_nrt").Width = 100
            .Item("s_nrt").DisplayIndex = 6
            .Item("s_nrt").Visible = True
            .Item("s_nrt").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
            .Item("s_nrt").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight

            .Item("s_qty").HeaderText = "Qty"
            .Item("s_qty").Width = 100
            .Item("s_qty").DisplayIndex = 7
            .Item("s_qty").Visible = True
            .Item("s_qty").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
            .Item("s_qty").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight

            .Item("s_amt").HeaderText = "Amount"
            .Item("s_amt").Width = 100
            .Item("s_amt").DisplayIndex = 8
            .Item("s_amt").ReadOnly = True
            .Item("s_amt").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
            .Item("s_amt").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight

            .Item("s_dis").HeaderText = "Dis"
            .Item("s_dis").Width = 100
            .Item("s_dis").DisplayIndex = 9
            .Item("s_dis").ReadOnly = True
            .Item("s_dis").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
            .Item("s_dis").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight

            .Item("s_tax").HeaderText = "Tax"
            .Item("s_tax").Width = 100
            .Item("s_tax").DisplayIndex = 10
            .Item("s_tax").ReadOnly = True
            .Item("s_tax").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
            .Item("s_tax").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight


            .Item("s_frq").HeaderText = "Free"
            .Item("s_frq").Width = 100
            .Item("s_frq").DisplayIndex = 11
            .Item("s_frq").ReadOnly = True
            .Item("s_frq").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
            .Item("s_frq").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight

            .Item("s_repl").HeaderText = "Repl"
            .Item("s_repl").Width = 100
            .Item("s_repl").DisplayIndex = 12
            .Item("s_repl").ReadOnly = True
            .Item("s_repl").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
            .Item("s_repl").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight

            .Item("s_sho").HeaderText = "Short"
            .Item("s_sho").Width = 100
            .Item("s_sho").DisplayIndex = 13
            .Item("s_sho").ReadOnly = True
            .Item("s_sho").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
            .Item("s_sho").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight

            ' The batch number is loaded but not shown.
            .Item("s_bn").HeaderText = "Batch"
            .Item("s_bn").Width = 100
            .Item("s_bn").DisplayIndex = 14
            .Item("s_bn").Visible = False

            .Item("s_ptax").HeaderText = "Pu.Tax%"
            .Item("s_ptax").Width = 100
            .Item("s_ptax").DisplayIndex = 15
            .Item("s_ptax").ReadOnly = True
            .Item("s_ptax").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
            .Item("s_ptax").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight

            .Item("s_stax").HeaderText = "S.Tax%"
            .Item("s_stax").Width = 100
            .Item("s_stax").DisplayIndex = 16
            .Item("s_stax").ReadOnly = True
            .Item("s_stax").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
            .Item("s_stax").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight

        End With
        ' Focus moves to the item grid so that its Escape key handler receives the next key press.
        DgvItem.Focus()
    End Sub

    Private Sub Calc_Total()

    End Sub

    ''' <summary>
    ''' The button is disabled while the grid rebuilds and enabled again afterwards. If Load_Details
    ''' throws, the line that enables it again is not reached.
    ''' </summary>
    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        BtnGenerate.Enabled = False
        Load_Details()
        BtnGenerate.Enabled = True
    End Sub

    ''' <summary>
    ''' Disposing the form closes it and releases its controls.
    ''' </summary>
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Dispose()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Clearall()
    End Sub

    ''' <summary>
    ''' Like Generate, the button is disabled only while the report is being prepared.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BtnPrint.Enabled = False
        View_SalesJournal()
        BtnPrint.Enabled = True
    End Sub
    ''' <summary>
    ''' Builds the printed register. It re-runs the date-range query and passes the raw rows, not
    ''' the formatted grid table, to the report. The printout therefore reflects the database at
    ''' print time, even if Generate was never clicked.
    ''' </summary>
    Sub View_SalesJournal()
        Dim rptv As New Rpt_Viewer
        Dim Report As New ReportDocument

        Dim dt As New DataTable
        Dim PR As New DataTable
        ' Same query and date format as Load_Details, filled into a separate table.
        Csrdatafn.GetPurchaseRetreg(Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), PR)
        ' The report file is looked up in a Reports folder under the application's startup
        ' directory, so it must be shipped there.
        Report.Load(Application.StartupPath & "/Reports/purchaseretreg.rpt")
        Report.SetDataSource(PR)
        ' The header parameters take the pickers' displayed text, not the yyyy-MM-dd form used for
        ' the query. The firm name and address come from shared values set elsewhere.
        Report.SetParameterValue("DateFrom", Trim(DtpFr.Text))
        Report.SetParameterValue("Dateto", Trim(DtpTo.Text))
        Report.SetParameterValue("Firm", Trim(m_sFirm))
        Report.SetParameterValue("Firmadd", Trim(m_sFirmAdd))

        ' The report is shown in a new viewer window each time. Print can be used repeatedly and
        ' opens independent windows.
        rptv.CrptV.ReportSource = Report
        rptv.Show()
    End Sub

    Private Sub AlteaPanel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AlteaPanel2.Paint

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    ''' <summary>
    ''' Escape closes the drill-down by hiding the item grid and giving focus back to the register,
    ''' ready for another Enter.
    ''' </summary>
    Private Sub DgvItem_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvItem.KeyDown
        If e.KeyCode = Keys.Escape Then
            DgvItem.Visible = False
            RptView.Focus()
        End If
    End Sub

    Private Sub RptView_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RptView.KeyDown
        ' Three checks guard the drill-down: Enter only, a current row must exist, and the totals
        ' row marked "*" is excluded because it has no s_id to look up.
        If e.KeyCode = Keys.Enter AndAlso RptView.CurrentRow IsNot Nothing AndAlso RnullS(RptView.CurrentRow.Cells("s_flg").Value) <> "*" Then
            DgvItem.Visible = True
            Load_ItemDetails()
        End If
    End Sub

End Class
