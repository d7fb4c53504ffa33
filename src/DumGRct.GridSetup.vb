' Fills the DgvPack grid with the packing breakdown of the product in ProData and styles its four
' read-only columns. Each call builds a fresh DataTable with a base-unit row, then one row each
' for CPM_Q1 and CPM_Q2 when they are nonzero, so one to three rows appear. Rates in the extra
' rows are scaled from the base rates by quantity over base unit. The table is bound before the
' columns are configured because the grid generates its columns from DataSource.
Partial Public Class DumGRct
    Inherits System.Windows.Forms.Form

    Private Sub Packdisplay()
        '========== ADD GRID ===============
        Dim DtTrn As DataTable
        ' Any failing statement below stops the fill and its error is shown in a message.
        On Error GoTo PackErr
        DtTrn = New DataTable
        DtTrn = New DataTable
        DgvPack.Visible = True
        DtTrn.Clear()
        DtTrn.Columns.Add(New DataColumn("p_qty", GetType(String)))
        DtTrn.Columns.Add(New DataColumn("p_pac", GetType(String)))
        DtTrn.Columns.Add(New DataColumn("P_prt", GetType(String)))
        DtTrn.Columns.Add(New DataColumn("p_mrp", GetType(String)))


        ' The base row always comes first and carries the rates unscaled.
        DtTrn.Rows.Add(TransformN(rnull(ProData.CPM_UN), 5, 0, False, ""), RnullS(ProData.CPM_UNP), TransformN(rnull(ProData.CPM_PRT), 9, m_IDecpos, False, ""), TransformN(rnull(ProData.CPM_SRT), 9, m_IDecpos, False, ""))
        If rnull(ProData.CPM_Q1) <> 0 Then
            ' Rates scale by CPM_Q1 / CPM_UN, e.g. CPM_PRT 100, CPM_UN 10, CPM_Q1 25 gives 100 *
            ' 25 / 10 = 250; a zero CPM_UN divides by 1 instead, avoiding division by zero.
            DtTrn.Rows.Add(TransformN(rnull(ProData.CPM_Q1), 5, 0, False, ""), RnullS(ProData.CPM_P1), TransformN(rnull(ProData.CPM_PRT) * rnull(ProData.CPM_Q1) / IIf(rnull(ProData.CPM_UN) = 0, 1, rnull(ProData.CPM_UN)), 9, m_IDecpos, False, ""), TransformN(rnull(ProData.CPM_SRT) * rnull(ProData.CPM_Q1) / IIf(rnull(ProData.CPM_UN) = 0, 1, rnull(ProData.CPM_UN)), 9, m_IDecpos, False, ""))
        End If
        If rnull(ProData.CPM_Q2) <> 0 Then
            ' Same scaling with CPM_Q2; it is checked on its own, so a zero CPM_Q1 does not
            ' suppress this row.
            DtTrn.Rows.Add(TransformN(rnull(ProData.CPM_Q2), 5, 0, False, ""), RnullS(ProData.CPM_P2), TransformN(rnull(ProData.CPM_PRT) * rnull(ProData.CPM_Q2) / IIf(rnull(ProData.CPM_UN) = 0, 1, rnull(ProData.CPM_UN)), 9, m_IDecpos, False, ""), TransformN(rnull(ProData.CPM_SRT) * rnull(ProData.CPM_Q2) / IIf(rnull(ProData.CPM_UN) = 0, 1, rnull(ProData.CPM_UN)), 9, m_IDecpos, False, ""))
        End If
        DgvPack.DataSource = DtTrn
        ' Custom header colours below are ignored while visual styles are enabled.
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
            ' Str puts a leading space before non-negative numbers, which LTrim removes; m_IDecpos
            ' of 2 yields "N2".
            .Item("P_prt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("p_mrp").Width = 85
            .Item("p_mrp").HeaderText = "M.R.P"
            .Item("p_mrp").ReadOnly = True
            .Item("p_mrp").DisplayIndex = 3
            .Item("p_mrp").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("p_mrp").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("p_mrp").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
        End With
        ' Keeps the normal path from falling into the error handler.
        Exit Sub
PackErr:
        MsgBox(Err.Description)
    End Sub
End Class
