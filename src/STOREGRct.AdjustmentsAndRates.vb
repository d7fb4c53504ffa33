' Maintains the account-adjustment grid and the selling-rate panel of a receipt form. Ac_Scatter
' loads the voucher's saved adjustments into AcDt and binds it to AcGrid. Calc_Actotal then
' recomputes the adjustment total, net and coin rounding from totals other code has already placed
' in labels. The rate panel derives a per-unit cost for each DgvItem row by spreading charges
' across it. Margins typed there produce selling rates, and BtnPrint writes those rates back to
' DgvItem through a hidden row index. Checkboxes show or hide optional DgvItem columns.
Option Explicit On

Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class STOREGRct
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the code column is checked, and a blank code is accepted. A known code is kept and
    ''' column 1 gets the account name from Acdata. For an unknown code, the typed text goes into
    ''' LblError for m_ACSrch and the result is read back from it. The edit is then cancelled so
    ''' focus stays on the cell, and Enter is sent only when a code was picked.
    ''' </summary>
    Private Sub AcGrid_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles AcGrid.CellValidating
        If e.ColumnIndex = 0 Then
            If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub
            AcdataFn.GetAcmas(RnullS(e.FormattedValue), Acdata)
            If Acdata.Acexists = False Then
                If Not Len(Trim(e.FormattedValue)) = 0 Then
                    LblError.Text = e.FormattedValue
                    m_ACSrch(LblError, "")
                    AcGrid(0, AcGrid.CurrentRow.Index).Value = LblError.Text
                    AcGrid.RefreshEdit()
                    If Not Len(Trim(LblError.Text)) = 0 Then SendKeys.Send("{Enter}")
                    LblError.Text = ""
                    e.Cancel = True
                End If
            Else
                AcGrid(0, e.RowIndex).Value = e.FormattedValue
                AcGrid.RefreshEdit()
                AcGrid(1, e.RowIndex).Value = Acdata.Acnm
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds up column 2 only for rows that have a nonblank code and a nonzero amount. Every amount
    ''' cell is reformatted, including excluded ones. Net is add minus less plus total minus
    ''' discount minus adjustments plus tax. Each figure is read back from label text with Val, so
    ''' those labels must already hold current values.
    ''' </summary>
    Private Sub Calc_Actotal()
        Dim ActTotal As Double = 0
        Dim Index As Integer
        For Index = 0 To AcGrid.Rows.Count - 1
            ' The grid's blank new row holds no amount to format (Mono refuses a value there).
            If AcGrid.Rows(Index).IsNewRow Then Continue For
            If Not rnull(AcGrid(2, Index).Value) = 0 And Not Len(Trim(RnullS(AcGrid(0, Index).Value))) = 0 Then
                ActTotal = ActTotal + rnull(AcGrid(2, Index).Value)
            End If
            AcGrid(2, Index).Value = TransformN(rnull(AcGrid(2, Index).Value), 12, m_IDecpos)
        Next
        LblActot.Text = TransformN(ActTotal, 12, m_IDecpos)
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + Val(LblTot.Text) - Val(LblDis.Text) - Val(LblActot.Text) + Val(LblTax.Text), 12, m_IDecpos)
        ' Coin is rounded net minus net, for example a net of 105.40 gives a coin of -0.40 and a
        ' net of 105. Math.Round uses banker's rounding, so 104.5 becomes 104.
        LblCoin.Text = TransformN(Math.Round(Val(LblNet.Text)) - Val(LblNet.Text), 12, m_IDecpos)
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text)), 12, m_IDecpos)
    End Sub


    ''' <summary>
    ''' Rebuilds AcDt on every call with four string columns. It fills them from GetRctAdj for the
    ''' current voucher number and m_mthbase, then binds the table and styles the grid.
    ''' </summary>
    Private Sub Ac_Scatter()
        Dim AcTableAdj As DataTable
        Dim Acrow As DataRow

        AcTableAdj = New DataTable
        AcDt = New DataTable
        AcDt.Clear()

        AcDt.Columns.Add(New DataColumn("ac_cod", GetType(System.String)))
        AcDt.Columns.Add(New DataColumn("ac_nm", GetType(System.String)))
        AcDt.Columns.Add(New DataColumn("ac_amt", GetType(System.String)))
        AcDt.Columns.Add(New DataColumn("ac_rem", GetType(System.String)))

        RctdataFn.GetRctAdj(Val(txtVouNo.Text), RctData, m_mthbase, AcTableAdj)

        For Each Acrow In AcTableAdj.Rows
            ' The amount is stored as already formatted text, to m_IDecpos decimals.
            AcDt.Rows.Add(RnullS(Acrow("ra_accod")), RnullS(Acrow("ac_nm")), TransformN(rnull(Acrow("ra_amt")), 10, m_IDecpos), RnullS(Acrow("ra_rem")))
        Next

        AcGrid.DataSource = AcDt
        AcGrid.EnableHeadersVisualStyles = False
        AcGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        AcGrid.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        With AcGrid.Columns
            .Item("ac_cod").Width = 120
            .Item("ac_cod").HeaderText = "A/c Code"
            .Item("ac_cod").DisplayIndex = 0
            ' The cast works because a bound string column generates a DataGridViewTextBoxColumn.
            CType(AcGrid.Columns("ac_cod"), DataGridViewTextBoxColumn).MaxInputLength = 15

            .Item("ac_nm").Width = 300
            .Item("ac_nm").HeaderText = "Description"
            .Item("ac_nm").ReadOnly = True
            .Item("ac_nm").DisplayIndex = 1

            .Item("ac_amt").Width = 100
            .Item("ac_amt").HeaderText = "Amount"
            .Item("ac_amt").DisplayIndex = 2
            .Item("ac_amt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            ' Str puts a leading space before a positive number and LTrim removes it, so 2
            ' decimals gives "N2".
            .Item("ac_amt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            .Item("ac_rem").Width = 200
            .Item("ac_rem").HeaderText = "Remark"
            .Item("ac_rem").DisplayIndex = 3
            CType(AcGrid.Columns("ac_rem"), DataGridViewTextBoxColumn).MaxInputLength = 25
        End With

        ' Totals are refreshed once the saved adjustments are shown.
        Calc_Actotal()
    End Sub

    Private Sub AcGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AcGrid.KeyDown
        ' If Rows.Remove throws, for example on the uncommitted new row, this lets Calc_Actotal
        ' still run.
        On Error Resume Next
        If e.KeyCode = Keys.Delete Then
            If MsgBox("Delete Row", MsgBoxStyle.Information + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
                AcGrid.Rows.Remove(AcGrid.CurrentRow)
                Calc_Actotal()
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            ' F3 opens the account search seeded with the current code and writes the chosen code
            ' back into the cell.
            If AcGrid.CurrentCell.ColumnIndex = 0 Then
                LblError.Text = RnullS(AcGrid(0, AcGrid.CurrentRow.Index).Value)
                m_ACSrch(LblError, "")
                AcGrid(0, AcGrid.CurrentRow.Index).Value = LblError.Text
                If Not Len(Trim(LblError.Text)) = 0 Then SendKeys.Send("{Enter}")
                LblError.Text = ""
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' SendKeys are queued, so they run after the grid has handled Enter, which normally
            ' moves down a row. In columns 1 and 2, Tab then Up gives the next column on the same
            ' row. On the last row the grid does not move down, so Up is skipped.
            If AcGrid.CurrentCell.ColumnIndex > 0 And AcGrid.CurrentCell.ColumnIndex < 3 Then
                SendKeys.Send("{TAB}")
                If AcGrid.CurrentRow.Index + 1 < AcGrid.Rows.Count Then SendKeys.Send("{UP}")
            ElseIf AcGrid.CurrentCell.ColumnIndex = 3 Then
                ' From the remark column, Home after the downward move lands on the code cell of
                ' the next row.
                SendKeys.Send("{HOME}")
            ElseIf AcGrid.CurrentCell.ColumnIndex = 0 Then
                ' From the code column, the result is column 2 on the same row, skipping the
                ' read-only name column.
                If AcGrid.CurrentRow.Index + 1 < AcGrid.Rows.Count Then SendKeys.Send("{UP}")
                SendKeys.Send("{RIGHT}")
                SendKeys.Send("{RIGHT}")
            End If
        End If
    End Sub

   
    Private Sub AlteaPanel6_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AlteaPanel6.Paint

    End Sub

    Private Sub AcGrid_RowValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles AcGrid.RowValidating
        ' Totals are recomputed whenever the user leaves a row.
        Calc_Actotal()
    End Sub

    Private Sub TxtExpPer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtExpPer.TextChanged
        ' Expense is net times percent over 100, for example 2000 at 2.5 gives 50.
        TxtExp.Text = TransformN((Val(LblNet.Text) * Val(TxtExpPer.Text)) / 100, 10, m_IDecpos)
    End Sub

    ''' <summary>
    ''' Opens the rate panel and lists each DgvItem row whose quantity columns 3 and 11 add up to a
    ''' nonzero value.
    ''' </summary>
    Private Sub BtnSeRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeRate.Click
        Dim Index As Integer, IndRrate As Double, Indamt As Double
        Dim BarcDt As DataTable


        FraBarcode.Visible = True
        DgBarcode.Refresh()

        BarcDt = New DataTable

        BarcDt.Columns.Add(New DataColumn("rt_slno", GetType(System.String)))
        BarcDt.Columns.Add(New DataColumn("rt_pc", GetType(System.String)))
        BarcDt.Columns.Add(New DataColumn("rt_pn", GetType(System.String)))
        BarcDt.Columns.Add(New DataColumn("rt_prt", GetType(System.String)))

        BarcDt.Columns.Add(New DataColumn("rt_mrp", GetType(System.String)))
        BarcDt.Columns.Add(New DataColumn("rt_nrt", GetType(System.String)))
        BarcDt.Columns.Add(New DataColumn("rt_mar", GetType(System.String)))
        BarcDt.Columns.Add(New DataColumn("rt_srt", GetType(System.String)))
        BarcDt.Columns.Add(New DataColumn("rt_idx", GetType(System.String)))

        For Index = 0 To DgvItem.Rows.Count - 1
            If Not rnull(DgvItem(3, Index).Value) + rnull(DgvItem(11, Index).Value) = 0 Then
                ' The line amount is column 16 plus column 19 minus column 18.
                Indamt = rnull(DgvItem(16, Index).Value) + rnull(DgvItem(19, Index).Value) - rnull(DgvItem(18, Index).Value)
                ' The line is scaled by the bill's full total (with add, less and expense) over
                ' total minus discount plus tax. For example, total 1000, tax 50, add 20 and
                ' expense 30 give 1100/1050, so a line of 210 becomes 220.
                IndRrate = Val(LblTot.Text) + Val(TxtAdd.Text) - Val(TxtLess.Text) - Val(LblDis.Text) + Val(LblTax.Text) + Val(TxtExp.Text)
                Indamt = ((IndRrate) / (Val(LblTot.Text) - Val(LblDis.Text) + Val(LblTax.Text))) * Indamt

                ' The per-unit cost is the scaled amount over the combined quantity, rounded to
                ' m_IDecpos decimals. For example, 220 over 10 plus 1 units gives 20.
                Indamt = Math.Round((Indamt / (rnull(DgvItem(3, Index).Value) + rnull(DgvItem(11, Index).Value))), m_IDecpos)

                ' Margin starts at 0 and the selling rate starts from DgvItem column 9. The last
                ' value is the source row index.
                BarcDt.Rows.Add(Trim(RnullS(DgvItem(0, Index).Value)), Trim(RnullS(DgvItem(1, Index).Value)), Trim(RnullS(DgvItem(2, Index).Value)), Trim(RnullS(DgvItem(7, Index).Value)), Trim(RnullS(DgvItem(8, Index).Value)), Indamt, 0, Trim(RnullS(DgvItem(9, Index).Value)), Index)
            End If
        Next

        DgBarcode.DataSource = BarcDt
        DgBarcode.EnableHeadersVisualStyles = False
        DgBarcode.ColumnHeadersDefaultCellStyle.BackColor = Color.DodgerBlue
        DgBarcode.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        With DgBarcode.Columns
            .Item("rt_slno").Width = 50
            .Item("rt_slno").HeaderText = "No."
            .Item("rt_slno").DisplayIndex = 0
            .Item("rt_slno").ReadOnly = True

            .Item("rt_pc").Width = 100
            .Item("rt_pc").HeaderText = "Code"
            .Item("rt_pc").DisplayIndex = 1
            .Item("rt_pc").ReadOnly = True

            .Item("rt_pn").Width = 200
            .Item("rt_pn").HeaderText = "Name"
            .Item("rt_pn").DisplayIndex = 2
            .Item("rt_pn").ReadOnly = True

            .Item("rt_prt").Width = 80
            .Item("rt_prt").HeaderText = "By.Rate"
            .Item("rt_prt").DisplayIndex = 3
            .Item("rt_prt").ReadOnly = True

            .Item("rt_mrp").Width = 80
            .Item("rt_mrp").HeaderText = "MRP"
            .Item("rt_mrp").DisplayIndex = 4
            .Item("rt_mrp").ReadOnly = True

            .Item("rt_nrt").Width = 80
            .Item("rt_nrt").HeaderText = "Cost"
            .Item("rt_nrt").DisplayIndex = 5
            .Item("rt_nrt").ReadOnly = True

            .Item("rt_mar").Width = 80
            .Item("rt_mar").HeaderText = "Marg%"
            .Item("rt_mar").DisplayIndex = 6

            .Item("rt_srt").Width = 100
            .Item("rt_srt").HeaderText = "Se.Rate"
            .Item("rt_srt").DisplayIndex = 7

            ' rt_idx stays hidden and is how BtnPrint finds the source DgvItem row.
            .Item("rt_idx").Visible = False

        End With

    End Sub

    Private Sub BtnBarclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBarclose.Click
        ' Closes the panel without copying any rates back.
        FraBarcode.Visible = False
        DgvItem.Focus()
    End Sub

    Private Sub DgBarcode_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgBarcode.CellContentClick

    End Sub

    Private Sub DgBarcode_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgBarcode.CellValidating
        ' A nonzero margin gives the selling rate as cost plus cost times margin over 100, rounded
        ' to a whole number. For example, cost 20 at 15% gives 23. A zero margin leaves the rate
        ' unchanged.
        If e.ColumnIndex = 6 Then
            If Not rnull(e.FormattedValue) = 0 Then
                DgBarcode(7, e.RowIndex).Value = TransformN(Math.Round(rnull(DgBarcode(5, e.RowIndex).Value) + rnull(DgBarcode(5, e.RowIndex).Value) * rnull(e.FormattedValue) / 100, 0), 10, m_IDecpos)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies each nonzero selling rate into DgvItem column 9 of the row named by the hidden index,
    ''' then closes the panel.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim Index As Integer
        For Index = 0 To DgBarcode.Rows.Count - 1
            If Not rnull(DgBarcode(7, Index).Value) = 0 Then
                DgvItem(9, CInt(rnull(DgBarcode(8, Index).Value))).Value = rnull(DgBarcode(7, Index).Value)
            End If
        Next
        FraBarcode.Visible = False
        DgvItem.Focus()
    End Sub

    Private Sub ChkBatch_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBatch.CheckedChanged
        If ChkBatch.Checked Then
            DgvItem.Columns("TRD_BATCH").Visible = True
        Else
            DgvItem.Columns("TRD_BATCH").Visible = False
        End If
        DgvItem.Refresh()
    End Sub

    Private Sub ChkRepl_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkRepl.CheckedChanged

        DgvItem.Columns("TRD_REPL").Visible = ChkRepl.Checked
        DgvItem.Refresh()
    End Sub

    Private Sub ChkFree_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkFree.CheckedChanged
        DgvItem.Columns("TRD_FRQ").Visible = ChkFree.Checked
        DgvItem.Refresh()
    End Sub

    Private Sub ChkShort_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkShort.CheckedChanged
        DgvItem.Columns("TRD_SHO").Visible = ChkShort.Checked
        If ChkShort.Checked Then
            ' LastCol stays at 16 if it is already 16. Otherwise it becomes 15 when the short
            ' column is shown and 14 when it is hidden.
            If Not LastCol = 16 Then LastCol = 15
        Else
            If Not LastCol = 16 Then LastCol = 14
        End If
        DgvItem.Refresh()
    End Sub

    Private Sub Txtdisper_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtdisper.LostFocus
        ' Totals are recomputed when the discount percent field loses focus.
        Calc_Total()
    End Sub
    Private Sub txtVouNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVouNo.TextChanged

    End Sub

    Private Sub ChkBarcode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBarcode.CheckedChanged
        ' Shows or hides the TRD_MBARCODE column to match the checkbox.
        DgvItem.Columns("TRD_MBARCODE").Visible = ChkBarcode.Checked
        DgvItem.Refresh()
    End Sub

    Private Sub LblBranch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblBranch.Click

    End Sub

    Private Sub LblBranchCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblBranchCap.Click

    End Sub

    Private Sub txtBranch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBranch.TextChanged

    End Sub
End Class
