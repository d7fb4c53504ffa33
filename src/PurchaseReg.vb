' Builds a purchase register for the dates picked in DtpFr and DtpTo, shows it in the RptView grid
' with a closing totals row, and lets the user drill into one purchase's item lines in DgvItem.
' Generate calls Load_Details. Load_Details fetches header rows through Csrdatafn.GetPurchasereg,
' copies them as formatted strings into m_Dt while adding the money columns into the T* fields,
' and binds the result. Pressing Enter on a data row of RptView shows DgvItem and calls
' Load_ItemDetails, which reads that row's hidden s_id and fetches its lines through
' GetPurchaseregdet; Escape hides DgvItem again. Print runs the same header query afresh and hands
' the raw rows to a Crystal Reports document shown in a Rpt_Viewer window.
Imports System.Windows.Forms

Public Class PurchaseReg

    Private Csrdata As New ClassPurchaseReport
    Private Csrdatafn As New ClassPurchaseReportfn
    ''' <summary>
    ''' Load_Details replaces m_Dt with a new table on every call, so the grid shows only the latest
    ''' date range. Every column is a String column, so it holds display text rather than numbers.
    ''' </summary>
    Private m_Dt As New DataTable

    ''' <summary>
    ''' These are the running totals for the register's footer row. Load_Details zeroes them before
    ''' each run and adds each fetched row's value, so they only match the grid straight after that
    ''' method. Tadj and Tcoi have no grid column of their own and only feed the Net total.
    ''' </summary>
    Private Tamt As Double
    Private Tdis As Double
    Private Ttax As Double
    Private Tadd As Double
    Private Tless As Double
    ''' <summary>
    ''' This is the serial counter written into the first column of each data row. It is reset to 0
    ''' on each run, so numbering starts at 1.
    ''' </summary>
    Private Slno As Double
    Private Tadj As Double
    Private Tcoi As Double

    ''' <summary>
    ''' Resets both pickers to today, so a report generated right after the form loads covers a
    ''' single day.
    ''' </summary>
    Public Sub Clearall()

        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today

    End Sub

    Private Sub SalesJournal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Clearall()
      
    End Sub

    Public Sub Load_Details()
        Dim Dtstk As New DataTable

        m_Dt = New DataTable
        ' Column names here must match the names used later in RptView.Columns.Item(...). The grid
        ' generates its columns from this table when bound, so renaming only one side makes that
        ' lookup fail. s_flg marks the total row, and s_id carries the purchase id used for
        ' drill-down.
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
        


        ' Every total and the counter are cleared here, so pressing Generate twice does not double
        ' the footer figures.
        Tamt = 0
        Ttax = 0
        Tdis = 0
        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0
        ' Both dates are passed as yyyy-MM-dd text, while the grid shows dates as dd/MM/yyyy.
        ' Dtstk is then read as the rows GetPurchasereg supplies, and each value goes through
        ' rnull, rnulls or rNullD before use. A range with no purchases gives no data rows and
        ' leaves only the total row, with every sum at 0.
        Csrdatafn.GetPurchasereg(Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), Dtstk)

        For Each itemRow As System.Data.DataRow In Dtstk.Rows
            Slno = Slno + 1
            Tamt += rnull(itemRow("rh_tot"))
            Ttax += rnull(itemRow("rh_tax"))
            Tdis += rnull(itemRow("rh_disamt"))
            Tadd += rnull(itemRow("rh_add"))
            Tless += rnull(itemRow("rh_less"))
            Tadj += rnull(itemRow("rh_adj"))
            Tcoi += rnull(itemRow("rh_coi"))

            ' Net for each row is rh_tot + rh_tax + rh_add - rh_less - rh_disamt - rh_adj +
            ' rh_coi. For example, 1000 + 50 + 10 - 5 - 20 - 0 + 0 gives 1035. rh_adj and rh_coi
            ' have no visible columns, so Net can differ from what the shown columns add up to.
            ' s_flg is left empty so the key handler allows drill-down on these rows, and s_id
            ' takes rh_id.
            m_Dt.Rows.Add(Slno, Format(itemRow("rh_dt"), "dd/MM/yyyy"), rnull(itemRow("rh_grn")), rnulls(itemRow("rh_rn")), Format(rNullD(itemRow("rh_bdt")), "dd/MM/yyyy"), rnulls(itemRow("su_nm")), TransformN(rnull(itemRow("rh_tot")), 12, m_IDecpos, False, ""), TransformN(rnull(itemRow("rh_disamt")), 12, m_IDecpos, False, ""), TransformN(rnull(itemRow("rh_tax")), 12, m_IDecpos, False, ""), TransformN(rnull(itemRow("rh_add")), 12, m_IDecpos, False, ""), TransformN(rnull(itemRow("rh_less")), 12, m_IDecpos, False, ""), TransformN(rnull(itemRow("rh_tot")) + rnull(itemRow("rh_tax")) + rnull(itemRow("rh_add")) - rnull(itemRow("rh_less")) - rnull(itemRow("rh_disamt")) - rnull(itemRow("rh_adj")) + rnull(itemRow("rh_coi")), 12, m_IDecpos, False, ""), "", rnull(itemRow("rh_id")))
        Next
        ' The footer row applies the same formula to the totals, so its Net equals the sum of the
        ' per-row Net values. Its s_flg is "*" so that RptView_KeyDown refuses to open details for
        ' it. It supplies only 13 values, so its s_id cell stays empty.
        m_Dt.Rows.Add("", "Total", "", "", "", "", TransformN(Tamt, 12, m_IDecpos, False, ""), TransformN(Tdis, 12, m_IDecpos, False, ""), TransformN(Ttax, 12, m_IDecpos, False, ""), TransformN(Tadd, 12, m_IDecpos, False, ""), TransformN(Tless, 12, m_IDecpos, False, ""), TransformN(Tamt + Ttax + Tadd - Tless - Tdis - Tadj + Tcoi, 12, m_IDecpos, False, ""), "*")

        ' Binding rebuilds the grid's columns from m_Dt, which is why every width, header and
        ' display-order setting below is applied again after each load.
        RptView.DataSource = m_Dt
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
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
            .Item("s_grno").HeaderText = "Gr No"
            .Item("s_grno").DisplayIndex = 2
            .Item("s_grno").ReadOnly = True

            .Item("s_no").Width = 100
            .Item("s_no").HeaderText = "Bill No"
            .Item("s_no").DisplayIndex = 3
            .Item("s_no").ReadOnly = True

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
            .Item("s_amt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_amt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("s_dis").HeaderText = "Discount"
            .Item("s_dis").Width = 100
            .Item("s_dis").DisplayIndex = 7
            .Item("s_dis").ReadOnly = True
            .Item("s_dis").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_dis").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("s_tax").HeaderText = "Tax"
            .Item("s_tax").Width = 100
            .Item("s_tax").DisplayIndex = 8
            .Item("s_tax").ReadOnly = True
            .Item("s_tax").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_tax").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("s_add").HeaderText = "Add"
            .Item("s_add").Width = 100
            .Item("s_add").DisplayIndex = 9
            .Item("s_add").ReadOnly = True
            .Item("s_add").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_add").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("s_less").HeaderText = "less"
            .Item("s_less").Width = 100
            .Item("s_less").DisplayIndex = 10
            .Item("s_less").ReadOnly = True
            .Item("s_less").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_less").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("s_net").HeaderText = "Net"
            .Item("s_net").Width = 100
            .Item("s_net").DisplayIndex = 11
            .Item("s_net").ReadOnly = True
            .Item("s_net").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_net").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("s_flg").HeaderText = "f"
            .Item("s_flg").Width = 100
            .Item("s_flg").DisplayIndex = 12
            .Item("s_flg").Visible = False

            ' s_flg and s_id stay bound but hidden, because they carry the row marker and the
            ' purchase id that RptView_KeyDown and Load_ItemDetails read.
            .Item("s_id").DisplayIndex = 13
            .Item("s_id").Visible = False
        End With
        Calc_Total()
       
    End Sub
    ''' <summary>
    ''' Loads the item lines of the purchase under RptView's current row. It needs
    ''' RptView.CurrentRow to be set and to hold an s_id value; RptView_KeyDown checks that the row
    ''' exists and is not the "*" total row before calling it.
    ''' </summary>
    Public Sub Load_ItemDetails()
        Dim Dtstk As New DataTable
        Dim Dtitem As New DataTable
        Dim slno As Integer = 0
        Dtitem = New DataTable
        Dtitem.Columns.Add(New DataColumn("s_slno", GetType(String)))
        Dtitem.Columns.Add(New DataColumn("s_code", GetType(String)))
        Dtitem.Columns.Add(New DataColumn("s_pmnm", GetType(String)))
        Dtitem.Columns.Add(New DataColumn("s_prt", GetType(String)))
        Dtitem.Columns.Add(New DataColumn("s_srt", GetType(String)))
        Dtitem.Columns.Add(New DataColumn("s_mrp", GetType(String)))
        Dtitem.Columns.Add(New DataColumn("s_nrt", GetType(String)))
        Dtitem.Columns.Add(New DataColumn("s_qty", GetType(String)))
        Dtitem.Columns.Add(New DataColumn("s_amt", GetType(String)))
        Dtitem.Columns.Add(New DataColumn("s_dis", GetType(String)))
        Dtitem.Columns.Add(New DataColumn("s_tax", GetType(String)))

        Dtitem.Columns.Add(New DataColumn("s_frq", GetType(String)))
        Dtitem.Columns.Add(New DataColumn("s_repl", GetType(String)))
        Dtitem.Columns.Add(New DataColumn("s_sho", GetType(String)))
        Dtitem.Columns.Add(New DataColumn("s_bn", GetType(String)))

        Dtitem.Columns.Add(New DataColumn("s_ptax", GetType(String)))
        Dtitem.Columns.Add(New DataColumn("s_stax", GetType(String)))
        ' The purchase id comes from the hidden s_id cell that Load_Details filled from rh_id.
        Csrdatafn.GetPurchaseregdet(rnull(RptView.CurrentRow.Cells("s_id").Value), Dtstk)

        For Each itemRow As System.Data.DataRow In Dtstk.Rows
            slno = slno + 1
            ' Quantity is formatted with 3 decimals, and the free, replacement and short counts
            ' with 0. The purchase tax percent uses 2 decimals, and the S.Tax% column is filled
            ' from rd_tpsp with m_IDecpos decimals. The other money values use m_IDecpos.
            Dtitem.Rows.Add(slno, rnulls(itemRow("rd_pc")), rnulls(itemRow("pm_nm")), TransformN(rnull(itemRow("rd_prt")), 10, m_IDecpos, False, ""), TransformN(rnull(itemRow("rd_srt")), 10, m_IDecpos, False, ""), TransformN(rnull(itemRow("rd_mrp")), 10, m_IDecpos, False, ""), TransformN(rnull(itemRow("rd_nrt")), 10, m_IDecpos, False, ""), TransformN(rnull(itemRow("rd_qty")), 10, 3, False, ""), TransformN(rnull(itemRow("rd_amt")), 12, m_IDecpos, False, ""), TransformN(rnull(itemRow("rd_disamt")), 10, m_IDecpos, False, ""), TransformN(rnull(itemRow("rd_taxamt")), 10, m_IDecpos, False, ""), TransformN(rnull(itemRow("rd_frq")), 5, 0, False, ""), TransformN(rnull(itemRow("rd_repl")), 6, 0, False, ""), TransformN(rnull(itemRow("rd_sho")), 6, 0, False, ""), rnulls(itemRow("rd_bn")), TransformN(rnull(itemRow("rd_ptax")), 6, 2, False, ""), TransformN(rnull(itemRow("rd_tpsp")), 10, m_IDecpos, False, ""))
        Next
        ' Dtitem is built new on each call, so the grid shows only the lines of the most recently
        ' chosen purchase.
        DgvItem.DataSource = Dtitem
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

            .Item("s_nrt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_nrt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("s_qty").HeaderText = "Qty"
            .Item("s_qty").Width = 100
            .Item("s_qty").DisplayIndex = 7
            .Item("s_qty").Visible = True
            .Item("s_qty").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_qty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("s_amt").HeaderText = "Amount"
            .Item("s_amt").Width = 100
            .Item("s_amt").DisplayIndex = 8
            .Item("s_amt").ReadOnly = True
            .Item("s_amt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_amt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("s_dis").HeaderText = "Dis"
            .Item("s_dis").Width = 100
            .Item("s_dis").DisplayIndex = 9
            .Item("s_dis").ReadOnly = True
            .Item("s_dis").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_dis").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("s_tax").HeaderText = "Tax"
            .Item("s_tax").Width = 100
            .Item("s_tax").DisplayIndex = 10
            .Item("s_tax").ReadOnly = True
            .Item("s_tax").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_tax").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("s_frq").HeaderText = "Free"
            .Item("s_frq").Width = 100
            .Item("s_frq").DisplayIndex = 11
            .Item("s_frq").ReadOnly = True
            .Item("s_frq").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_frq").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("s_repl").HeaderText = "Repl"
            .Item("s_repl").Width = 100
            .Item("s_repl").DisplayIndex = 12
            .Item("s_repl").ReadOnly = True
            .Item("s_repl").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_repl").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("s_sho").HeaderText = "Short"
            .Item("s_sho").Width = 100
            .Item("s_sho").DisplayIndex = 13
            .Item("s_sho").ReadOnly = True
            .Item("s_sho").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_sho").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("s_bn").HeaderText = "Batch"
            .Item("s_bn").Width = 100
            .Item("s_bn").DisplayIndex = 14
            ' The batch number is loaded into the table, but its column is hidden from view.
            .Item("s_bn").Visible = False

            .Item("s_ptax").HeaderText = "Pu.Tax%"
            .Item("s_ptax").Width = 100
            .Item("s_ptax").DisplayIndex = 15
            .Item("s_ptax").ReadOnly = True
            .Item("s_ptax").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_ptax").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("s_stax").HeaderText = "S.Tax%"
            .Item("s_stax").Width = 100
            .Item("s_stax").DisplayIndex = 16
            .Item("s_stax").ReadOnly = True
            .Item("s_stax").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_stax").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

        End With
        ' Focus moves to the item grid so that its KeyDown handler catches Escape to return to the
        ' register.
        DgvItem.Focus()
    End Sub

    Private Sub Calc_Total()

    End Sub
    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        ' The button stays disabled while the synchronous load runs, so a second click cannot
        ' start another load until this one returns.
        BtnGenerate.Enabled = False
        Load_Details()
        BtnGenerate.Enabled = True
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Dispose closes the form and releases it, so the report grids and their tables go with
        ' it.
        Me.Dispose()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Resets only the date pickers; the grids keep whatever was last loaded until Generate
        ' runs again.
        Clearall()
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' Print is disabled while the report is built, so repeated clicks during loading do not
        ' open extra viewer windows.
        BtnPrint.Enabled = False
        View_SalesJournal()
        BtnPrint.Enabled = True
    End Sub
    ''' <summary>
    ''' Builds the printable register by fetching the header rows again for the picked dates instead
    ''' of reusing m_Dt. The report therefore works from unformatted query columns and gets no
    ''' footer row from this form. The report file is loaded from a Reports folder under the
    ''' application's startup path. The four parameter names set below must exist in that report.
    ''' </summary>
    Public Sub View_SalesJournal()
        Dim objRpt As New Rpt_Viewer
        Dim rptDoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim Dtsubhead As New DataTable
        Dim Dtstk As New DataTable


        Csrdatafn.GetPurchasereg(Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), Dtstk)

        rptDoc.Load(Application.StartupPath & "/Reports/purchasereg.rpt")
        rptDoc.SetDataSource(Dtstk)
        ' Dates go to the report as the pickers' displayed text, not in the yyyy-MM-dd form used
        ' for the query.
        rptDoc.SetParameterValue("DateFrom", Trim(DtpFr.Text))
        rptDoc.SetParameterValue("Dateto", Trim(DtpTo.Text))
        rptDoc.SetParameterValue("Firm", Trim(m_sFirm))
        rptDoc.SetParameterValue("Firmadd", Trim(m_sFirmAdd))

        ' The viewer is opened with Show rather than ShowDialog, so this form stays usable while
        ' the report is on screen.
        objRpt.CrptV.ReportSource = rptDoc
        objRpt.Show()
    End Sub


    Private Sub AlteaPanel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AlteaPanel2.Paint

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub DgvItem_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvItem.KeyDown
        ' Escape hides the detail grid and gives focus back to the register, so the user can pick
        ' another row with Enter.
        If e.KeyCode = Keys.Escape Then
            DgvItem.Visible = False
            RptView.Focus()
        End If
    End Sub

    Private Sub RptView_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RptView.KeyDown
        ' Key code 13 is Enter. The CurrentRow check stops a call on an empty grid, and the "*"
        ' check skips the footer row, which has no purchase id to look up.
        If e.KeyCode = 13 AndAlso RptView.CurrentRow IsNot Nothing AndAlso RnullS(RptView.CurrentRow.Cells("s_flg").Value) <> "*" Then
            DgvItem.Visible = True
            Load_ItemDetails()
        End If
    End Sub
End Class
