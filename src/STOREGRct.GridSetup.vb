' Builds a small read-only grid of pack sizes for the current ProData record: one row for the base
' unit and up to two more rows for alternate pack quantities, with their rates scaled from the
' base rate. Packdisplay fills a new DataTable, binds it to DgvPack and then styles the columns
' that binding generates, so the binding has to come before the column setup.
Partial Public Class STOREGRct
    Inherits System.Windows.Forms.Form

    Private Sub Packdisplay()
        Dim Pdata = New DataTable
        Pdata = New DataTable
        DgvPack.Visible = True
        Pdata.Clear()
        ' Every column is string-typed, so each value arrives as text already formatted by
        ' TransformN.
        Pdata.Columns.Add(New DataColumn("p_qty", GetType(String)))
        Pdata.Columns.Add(New DataColumn("p_pac", GetType(String)))
        Pdata.Columns.Add(New DataColumn("P_prt", GetType(String)))
        Pdata.Columns.Add(New DataColumn("p_mrp", GetType(String)))
        ' The base row shows the unit quantity with no decimals, the packing label, and the
        ' purchase rate and MRP rounded to m_IDecpos places.
        Pdata.Rows.Add(TransformN(rnull(ProData.CPM_UN), 5, 0, False, ""), RnullS(ProData.CPM_UNP), TransformN(rnull(ProData.CPM_PRT), 9, m_IDecpos, False, ""), TransformN(rnull(ProData.CPM_SRT), 9, m_IDecpos, False, ""))
        ' An alternate row appears only for a nonzero quantity, and its rate is the base rate
        ' times Q1 divided by UN, with a UN of zero treated as 1; for example, PRT 10, UN 1 and Q1
        ' 12 give 120.
        If rnull(ProData.CPM_Q1) <> 0 Then Pdata.Rows.Add(TransformN(rnull(ProData.CPM_Q1), 5, 0, False, ""), RnullS(ProData.CPM_P1), TransformN((rnull(ProData.CPM_PRT) * rnull(ProData.CPM_Q1)) / IIf(rnull(ProData.CPM_UN) = 0, 1, rnull(ProData.CPM_UN)), 9, m_IDecpos, False, ""), TransformN((rnull(ProData.CPM_SRT) * rnull(ProData.CPM_Q1)) / IIf(rnull(ProData.CPM_UN) = 0, 1, rnull(ProData.CPM_UN)), 9, m_IDecpos, False, ""))
        If rnull(ProData.CPM_Q2) <> 0 Then Pdata.Rows.Add(TransformN(rnull(ProData.CPM_Q2), 5, 0, False, ""), RnullS(ProData.CPM_P2), TransformN((rnull(ProData.CPM_PRT) * rnull(ProData.CPM_Q2)) / IIf(rnull(ProData.CPM_UN) = 0, 1, rnull(ProData.CPM_UN)), 9, m_IDecpos, False, ""), TransformN((rnull(ProData.CPM_SRT) * rnull(ProData.CPM_Q2)) / IIf(rnull(ProData.CPM_UN) = 0, 1, rnull(ProData.CPM_UN)), 9, m_IDecpos, False, ""))
        ' Binding creates grid columns named after the DataTable columns, which the With block
        ' below finds by name.
        DgvPack.DataSource = Pdata
        DgvPack.EnableHeadersVisualStyles = False
        DgvPack.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvPack.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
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
            ' Str puts a leading space before a non-negative number and LTrim removes it, so an
            ' m_IDecpos of 2 yields "N2".
            .Item("P_prt").DefaultCellStyle.Format = "N" + LTrim(Str(m_IDecpos))
            .Item("p_mrp").Width = 85
            .Item("p_mrp").HeaderText = "M.R.P"
            .Item("p_mrp").ReadOnly = True
            .Item("p_mrp").DisplayIndex = 3
            .Item("p_mrp").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("p_mrp").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("p_mrp").DefaultCellStyle.Format = "N" + LTrim(Str(m_IDecpos))
        End With
    End Sub
End Class
