' Sets up the two item grids of the GRct form. Packdisplay turns the pack fields of ProData into a
' small read-only table on DgvPack: one row for the base unit, plus one row for each nonzero
' alternate quantity. Clearflex replaces the form-level SpDt with an empty 34-column table, binds
' it to DgvItem, and then sets each column's width, caption, alignment, number format, visibility
' and on-screen order. Both methods build their rate formats from m_IDecpos. Clearflex also reads
' the option checkboxes and CmbRtyp each time it runs, so it takes the current form state into
' account.
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class GRct
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills DgvPack with up to three rows: the base unit and its rates, then the alternate
    ''' quantities Q1 and Q2. Each alternate row shows the base purchase rate and selling rate
    ''' scaled to that quantity.
    ''' </summary>
    Private Sub Packdisplay()
        ' Any run-time error in this method is skipped and execution resumes at the next
        ' statement. A failing row or column setting therefore leaves the grid partly built, and
        ' nothing is reported.
        On Error Resume Next

        Dim TaDt As New DataTable
        TaDt = New DataTable
        DgvPack.Visible = True
        TaDt.Clear()
        ' All four columns are strings, because each cell receives the already transformed value
        ' returned by TransformN or RnullS.
        TaDt.Columns.Add(New DataColumn("p_qty", GetType(String)))
        TaDt.Columns.Add(New DataColumn("p_pac", GetType(String)))
        TaDt.Columns.Add(New DataColumn("P_prt", GetType(String)))
        TaDt.Columns.Add(New DataColumn("p_mrp", GetType(String)))
        ' Base-unit row: the unit count CPM_UN, its packing text CPM_UNP, and the purchase rate
        ' CPM_PRT and selling rate CPM_SRT, each unscaled.
        TaDt.Rows.Add(TransformN(rnull(ProData.CPM_UN), 5, 0), RnullS(ProData.CPM_UNP), TransformN(rnull(ProData.CPM_PRT), 9, m_IDecpos), TransformN(rnull(ProData.CPM_SRT), 9, m_IDecpos))
        ' The Q1 row is added only when Q1 is nonzero, so an unused pack level produces no row.
        If rnull(ProData.CPM_Q1) <> 0 Then
            ' Rates are scaled by Q1 / UN, and a UN of zero is treated as 1 to avoid dividing by
            ' zero. Example: PRT 120, UN 12, Q1 6 gives 120 * 6 / 12 = 60. With UN 0 the same
            ' inputs give 120 * 6 / 1 = 720.
            TaDt.Rows.Add(TransformN(rnull(ProData.CPM_Q1), 5, 0), RnullS(ProData.CPM_P1), TransformN((rnull(ProData.CPM_PRT) * rnull(ProData.CPM_Q1)) / IIf(rnull(ProData.CPM_UN) = 0, 1, rnull(ProData.CPM_UN)), 9, m_IDecpos), TransformN((rnull(ProData.CPM_SRT) * rnull(ProData.CPM_Q1)) / IIf(rnull(ProData.CPM_UN) = 0, 1, rnull(ProData.CPM_UN)), 9, m_IDecpos))
        End If
        ' Same rule as the Q1 row, applied to the second alternate quantity Q2 and its packing P2.
        If rnull(ProData.CPM_Q2) <> 0 Then
            TaDt.Rows.Add(TransformN(rnull(ProData.CPM_Q2), 5, 0), RnullS(ProData.CPM_P2), TransformN((rnull(ProData.CPM_PRT) * rnull(ProData.CPM_Q2)) / IIf(rnull(ProData.CPM_UN) = 0, 1, rnull(ProData.CPM_UN)), 9, m_IDecpos), TransformN((rnull(ProData.CPM_SRT) * rnull(ProData.CPM_Q2)) / IIf(rnull(ProData.CPM_UN) = 0, 1, rnull(ProData.CPM_UN)), 9, m_IDecpos))
        End If
        ' Column lookups by name below depend on the grid having generated one column per
        ' DataTable column when the data source is set here.
        DgvPack.DataSource = TaDt
        DgvPack.EnableHeadersVisualStyles = False
        DgvPack.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvPack.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' Every pack column is made read-only, so the grid only displays values and accepts no
        ' edits. DisplayIndex fixes the order as Qty, Packing, By.Rate, M.R.P.
        With DgvPack.Columns
            .Item("p_qty").Width = 50
            .Item("p_qty").HeaderText = "Qty"
            .Item("p_qty").DisplayIndex = 0
            .Item("p_qty").ReadOnly = True
            .Item("p_qty").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("p_qty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("p_qty").DefaultCellStyle.Format = "N0"
            .Item("p_pac").Width = 50
            .Item("p_pac").HeaderText = "Packing"
            .Item("p_pac").DisplayIndex = 1
            .Item("p_pac").ReadOnly = True
            .Item("P_prt").Width = 85
            .Item("P_prt").HeaderText = "By.Rate"
            .Item("P_prt").ReadOnly = True
            .Item("P_prt").DisplayIndex = 2
            .Item("P_prt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("P_prt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            ' Str puts a leading blank before a nonnegative number and LTrim removes it. For
            ' example, m_IDecpos 2 gives Str " 2", then "2", then the format "N2".
            .Item("P_prt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("p_mrp").Width = 85
            .Item("p_mrp").HeaderText = "M.R.P"
            .Item("p_mrp").ReadOnly = True
            .Item("p_mrp").DisplayIndex = 3
            .Item("p_mrp").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("p_mrp").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("p_mrp").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
        End With

    End Sub
    ''' <summary>
    ''' Rebuilds the entry grid from scratch. A new SpDt is created and bound, so any rows the
    ''' previous table held are no longer shown on DgvItem. Every column is then configured by name,
    ''' which means each name used here must match a column added above.
    ''' </summary>
    Private Sub Clearflex()
        ' SpDt is a form-level field. Other code that holds this table sees an empty table with
        ' exactly these 34 string columns after this call.
        SpDt = New DataTable
        SpDt.Clear()
        SpDt.Columns.Add(New DataColumn("TRD_SNO", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_PC", GetType(String)))
        SpDt.Columns.Add(New DataColumn("PM_NM", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_QTY", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_BATCH", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_PTAX", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_TPS", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_PRT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_MRP", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_SRT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_GOD", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_FRQ", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_REPL", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_DIS", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_DIS2", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_SHO", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_TOT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_OCOD", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_DISAMT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_TAXAMT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_MBARCODE", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_NET", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_MRPMAR", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_SRTMAR", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_ADDDISAMT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_CESS", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_CESS2", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_HSN", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_CESSAMT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_CESSAMT2", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_SGSTAMT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_CGSTAMT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_IGSTAMT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_TXBLE", GetType(String)))
        ' Binding creates the grid columns named after the DataTable columns. The With block below
        ' relies on those names existing.
        DgvItem.DataSource = SpDt
        DgvItem.Refresh()
        DgvItem.EnableHeadersVisualStyles = False
        DgvItem.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' Every column is made non-sortable, so clicking a header cannot reorder the entry rows.
        For Each L As DataGridViewColumn In DgvItem.Columns
            L.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        With DgvItem.Columns
            .Item("TRD_SNO").Width = 30
            .Item("TRD_SNO").HeaderText = "Sn"
            .Item("TRD_SNO").ReadOnly = True
            ' The cast works because the generated string columns are text-box columns.
            ' MaxInputLength caps typed input, here at 15 characters for the code.
            CType(DgvItem.Columns.Item("TRD_PC"), DataGridViewTextBoxColumn).MaxInputLength = 15
            .Item("TRD_PC").Width = 110
            .Item("TRD_PC").HeaderText = "Code"
            .Item("PM_NM").Width = 275
            .Item("PM_NM").HeaderText = "Description"
            .Item("PM_NM").ReadOnly = True
            .Item("TRD_QTY").Width = 58
            .Item("TRD_QTY").HeaderText = "Qty"
            .Item("TRD_QTY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_QTY").DefaultCellStyle.Format = "N0"
            .Item("TRD_BATCH").Width = 100
            .Item("TRD_BATCH").HeaderText = "Batch No."
            CType(DgvItem.Columns.Item("TRD_BATCH"), DataGridViewTextBoxColumn).MaxInputLength = 10
            ' Optional columns such as batch, free, replacement, short and barcode take their
            ' visibility from the matching checkbox at the moment this method runs. A later
            ' checkbox change does not reach the grid through this method unless it is called
            ' again.
            .Item("TRD_BATCH").Visible = ChkBatch.Checked
            .Item("TRD_PTAX").Width = 52
            .Item("TRD_PTAX").HeaderText = "PTx%"
            .Item("TRD_PTAX").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_PTAX").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_PTAX").DefaultCellStyle.Format = "N2"
            .Item("TRD_TPS").Width = 52
            .Item("TRD_TPS").HeaderText = "ST%"
            .Item("TRD_TPS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TPS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TPS").DefaultCellStyle.Format = "N2"
            .Item("TRD_PRT").Width = 79
            .Item("TRD_PRT").HeaderText = "By.Rate"
            .Item("TRD_PRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_PRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_PRT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("TRD_MRP").Width = 79
            .Item("TRD_MRP").HeaderText = "M.R.P"
            .Item("TRD_MRP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_MRP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_MRP").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("TRD_SRT").Width = 79
            .Item("TRD_SRT").HeaderText = "Se.Rate"
            .Item("TRD_SRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_SRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_SRT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("TRD_GOD").Width = 79
            .Item("TRD_GOD").HeaderText = "Net Rate"
            ' TRD_GOD is hidden and read-only, so the user can neither see nor edit it while its
            ' values stay in SpDt.
            .Item("TRD_GOD").Visible = False
            .Item("TRD_GOD").ReadOnly = True
            .Item("TRD_FRQ").Width = 55
            .Item("TRD_FRQ").HeaderText = "Free"
            .Item("TRD_FRQ").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_FRQ").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_FRQ").DefaultCellStyle.Format = "N0"
            .Item("TRD_FRQ").Visible = ChkFree.Checked
            .Item("TRD_REPL").Width = 55
            .Item("TRD_REPL").HeaderText = "Repl"
            .Item("TRD_REPL").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_REPL").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_REPL").DefaultCellStyle.Format = "N0"
            .Item("TRD_REPL").Visible = ChkRepl.Checked
            .Item("TRD_DIS").Width = 55
            .Item("TRD_DIS").HeaderText = "Disc%"
            .Item("TRD_DIS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DIS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DIS").DefaultCellStyle.Format = "N2"
            .Item("TRD_DIS2").Width = 80
            .Item("TRD_DIS2").HeaderText = "Disc.Amt"
            .Item("TRD_DIS2").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DIS2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DIS2").DefaultCellStyle.Format = "N2"
            .Item("TRD_SHO").Width = 55
            .Item("TRD_SHO").HeaderText = "Short"
            .Item("TRD_SHO").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_SHO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_SHO").DefaultCellStyle.Format = "N0"
            .Item("TRD_SHO").Visible = ChkShort.Checked
            .Item("TRD_TOT").Width = 95
            .Item("TRD_TOT").HeaderText = "Amount"
            .Item("TRD_TOT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TOT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TOT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            ' Only the first rate type locks the Amount column. Any other index, including -1 when
            ' nothing is selected, lets the user type into TRD_TOT.
            If CmbRtyp.SelectedIndex = 0 Then
                .Item("TRD_TOT").ReadOnly = True
            Else
                .Item("TRD_TOT").ReadOnly = False
            End If
            ' LastCol is a form-level field, and each rebuild resets it to 24.
            LastCol = 24
            .Item("TRD_OCOD").Width = 5
            .Item("TRD_OCOD").Visible = False
            .Item("TRD_DISAMT").HeaderText = "Dis.Amt"
            .Item("TRD_DISAMT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DISAMT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DISAMT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            ' TRD_DISAMT is formatted like a currency amount but kept hidden. Its values still
            ' live in SpDt.
            .Item("TRD_DISAMT").Visible = False
            ' Tax and NET are read-only, so they show values the user cannot type into.
            .Item("TRD_TAXAMT").ReadOnly = True
            .Item("TRD_TAXAMT").Width = 80
            .Item("TRD_TAXAMT").HeaderText = "Tax"
            .Item("TRD_TAXAMT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TAXAMT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TAXAMT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("TRD_MBARCODE").Width = 100
            .Item("TRD_MBARCODE").HeaderText = "Barcode"
            .Item("TRD_MBARCODE").Visible = ChkBarcode.Checked
            CType(DgvItem.Columns.Item("TRD_MBARCODE"), DataGridViewTextBoxColumn).MaxInputLength = 25
            .Item("TRD_NET").Width = 95
            .Item("TRD_NET").HeaderText = "NET"
            .Item("TRD_NET").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_NET").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_NET").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("TRD_NET").ReadOnly = True
            ' Both margin columns carry the same caption "Marg%". The display order below places
            ' each one immediately before its own rate column: TRD_MRPMAR before M.R.P and
            ' TRD_SRTMAR before Se.Rate.
            .Item("TRD_MRPMAR").Width = 50
            .Item("TRD_MRPMAR").HeaderText = "Marg%"
            .Item("TRD_MRPMAR").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_MRPMAR").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_MRPMAR").DefaultCellStyle.Format = "N2"
            .Item("TRD_SRTMAR").Width = 50
            .Item("TRD_SRTMAR").HeaderText = "Marg%"
            .Item("TRD_SRTMAR").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_SRTMAR").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_SRTMAR").DefaultCellStyle.Format = "N2"
            .Item("TRD_ADDDISAMT").Width = 100
            .Item("TRD_ADDDISAMT").HeaderText = "Add.Dis.Amt"
            .Item("TRD_ADDDISAMT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_ADDDISAMT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_ADDDISAMT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            CType(DgvItem.Columns.Item("TRD_HSN"), DataGridViewTextBoxColumn).MaxInputLength = 25
            .Item("TRD_HSN").Width = 110
            .Item("TRD_HSN").HeaderText = "HSN"
            ' Display positions are assigned one at a time. Each assignment moves that column and
            ' shifts the others, so a later assignment can displace an earlier one.
            .Item("TRD_SNO").DisplayIndex = 0
            .Item("TRD_PC").DisplayIndex = 1
            .Item("PM_NM").DisplayIndex = 2
            .Item("TRD_MBARCODE").DisplayIndex = 3
            .Item("TRD_QTY").DisplayIndex = 4
            .Item("TRD_BATCH").DisplayIndex = 5
            .Item("TRD_PTAX").DisplayIndex = 6
            .Item("TRD_TPS").DisplayIndex = 7
            .Item("TRD_PRT").DisplayIndex = 8
            .Item("TRD_TOT").DisplayIndex = 9
            .Item("TRD_MRPMAR").DisplayIndex = 10
            .Item("TRD_MRP").DisplayIndex = 11
            .Item("TRD_SRTMAR").DisplayIndex = 12
            .Item("TRD_SRT").DisplayIndex = 13
            .Item("TRD_GOD").DisplayIndex = 14
            .Item("TRD_FRQ").DisplayIndex = 15
            .Item("TRD_REPL").DisplayIndex = 16
            .Item("TRD_DIS").DisplayIndex = 17
            .Item("TRD_DIS2").DisplayIndex = 18
            .Item("TRD_ADDDISAMT").DisplayIndex = 19
            .Item("TRD_SHO").DisplayIndex = 20
            .Item("TRD_OCOD").DisplayIndex = 21
            .Item("TRD_DISAMT").DisplayIndex = 22
            .Item("TRD_TAXAMT").DisplayIndex = 23
            .Item("TRD_NET").DisplayIndex = 24
            ' The cess, GST split and taxable-value columns are hidden. They remain in SpDt, so
            ' each row can carry these figures without showing them.
            .Item("TRD_CESS").Visible = False
            .Item("TRD_CESS2").Visible = False
            .Item("TRD_CESSAMT").Visible = False
            .Item("TRD_CESSAMT2").Visible = False
            .Item("TRD_SGSTAMT").Visible = False
            .Item("TRD_CGSTAMT").Visible = False
            .Item("TRD_IGSTAMT").Visible = False
            .Item("TRD_TXBLE").Visible = False
            ' Because HSN is placed last, it ends up at display position 4. The columns that were
            ' given positions from 4 onward each shift one place to the right.
            .Item("TRD_HSN").DisplayIndex = 4
        End With
        ' A final refresh repaints the grid after all column changes have been applied.
        DgvItem.Refresh()


    End Sub
End Class
