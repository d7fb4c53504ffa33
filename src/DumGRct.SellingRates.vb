' Builds a selling-rate panel from the item grid, lets the user turn a margin into a selling rate,
' and writes those rates back to the item grid. BtnSeRate copies each item row with a nonzero
' quantity into a new table, giving each a per-unit cost that carries a proportional share of the
' bill's additions, deductions and expenses. Editing the margin column recomputes that row's
' selling rate, either from MRP or from cost. BtnPrint then walks both grids in step, so it relies
' on DgBarcode still holding the rows BtnSeRate built. The remaining handlers toggle item-grid
' columns, recompute totals and block tax codes the lookup rejects.
Partial Public Class DumGRct
    Inherits System.Windows.Forms.Form

    Private Sub BtnSeRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeRate.Click
        ' With Resume Next, a failing cell read skips that statement and the loop carries on, so a
        ' bad row can add a partial value instead of stopping the panel.
        On Error Resume Next
        Dim I As Integer
        Dim Totalrate As Double, cAmt As Double
        FraBarcode.Visible = True
        Dim dTa As New DataTable
        DgBarcode.Refresh()
        ' A new table on every click means the panel is rebuilt from the current item grid and
        ' earlier margin entries are discarded.
        dTa = New DataTable
        dTa.Columns.Add(New DataColumn("rt_slno", GetType(String)))
        dTa.Columns.Add(New DataColumn("rt_pc", GetType(String)))
        dTa.Columns.Add(New DataColumn("rt_pn", GetType(String)))
        dTa.Columns.Add(New DataColumn("rt_prt", GetType(String)))
        dTa.Columns.Add(New DataColumn("rt_mrp", GetType(String)))
        dTa.Columns.Add(New DataColumn("rt_nrt", GetType(String)))
        dTa.Columns.Add(New DataColumn("rt_mar", GetType(String)))
        dTa.Columns.Add(New DataColumn("rt_srt", GetType(String)))
        For I = 0 To DgvItem.Rows.Count - 1
            ' Rows whose columns 3 and 11 sum to zero are left out, which also keeps the per-unit
            ' division below from dividing by zero.
            If rnull(DgvItem.Item(3, I).Value) + rnull(DgvItem.Item(11, I).Value) = 0 Then Continue For
            ' The line amount is column 16 plus column 19 minus column 18.
            Totalrate = rnull(DgvItem.Item(16, I).Value) + rnull(DgvItem.Item(19, I).Value) - rnull(DgvItem.Item(18, I).Value)
            ' cAmt is the bill total after TxtAdd, TxtLess and TxtExp are applied on top of the
            ' discount and tax.
            cAmt = Val(LblTot.Text) + Val(TxtAdd.Text) - Val(TxtLess.Text) - Val(LblDis.Text) + Val(LblTax.Text) + Val(TxtExp.Text)
            ' Scaling by cAmt over (total - discount + tax) spreads the extra charges in
            ' proportion to line value; e.g. total 1000 with add 50 and expense 50 gives a ratio
            ' of 1.1, so a 200 line becomes 220.
            Totalrate = (cAmt / (Val(LblTot.Text) - Val(LblDis.Text) + Val(LblTax.Text))) * Totalrate
            ' Per-unit cost: 220 over a quantity of 10 (column 3 plus column 11) gives 22, rounded
            ' to m_IDecpos places.
            Totalrate = Math.Round(Totalrate / (rnull(DgvItem.Item(3, I).Value) + rnull(DgvItem.Item(11, I).Value)), m_IDecpos)
            ' The computed cost goes into rt_nrt, the margin starts at 0, and rt_srt starts with
            ' the row's current rate from column 9.
            dTa.Rows.Add(Trim(RnullS(DgvItem.Item(0, I).Value)), Trim(RnullS(DgvItem.Item(1, I).Value)), Trim(RnullS(DgvItem.Item(2, I).Value)), Trim(RnullS(DgvItem.Item(7, I).Value)), Trim(RnullS(DgvItem.Item(8, I).Value)), Totalrate, 0, Trim(RnullS(DgvItem.Item(9, I).Value)))
        Next
        DgBarcode.DataSource = dTa
        DgBarcode.EnableHeadersVisualStyles = False
        DgBarcode.ColumnHeadersDefaultCellStyle.BackColor = Color.DodgerBlue
        DgBarcode.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        With DgBarcode.Columns
            .Item("rt_slno").Width = 50
            .Item("rt_slno").HeaderText = "No."
            .Item("rt_slno").DisplayIndex = 0
            .Item("rt_slno").ReadOnly() = True

            .Item("rt_pc").Width = 100
            .Item("rt_pc").HeaderText = "Code"
            .Item("rt_pc").DisplayIndex = 1
            .Item("rt_pc").ReadOnly() = True

            .Item("rt_pn").Width = 200
            .Item("rt_pn").HeaderText = "Name"
            .Item("rt_pn").DisplayIndex = 2
            .Item("rt_pn").ReadOnly() = True

            .Item("rt_prt").Width = 80
            .Item("rt_prt").HeaderText = "By.Rate"
            .Item("rt_prt").DisplayIndex = 3
            .Item("rt_prt").ReadOnly() = True

            .Item("rt_mrp").Width = 80
            .Item("rt_mrp").HeaderText = "MRP"
            .Item("rt_mrp").DisplayIndex = 4
            .Item("rt_mrp").ReadOnly() = True

            .Item("rt_nrt").Width = 80
            .Item("rt_nrt").HeaderText = "Cost"
            .Item("rt_nrt").DisplayIndex = 5
            .Item("rt_nrt").ReadOnly() = True

            ' Only the margin and selling-rate columns are left editable.
            .Item("rt_mar").Width = 80
            .Item("rt_mar").HeaderText = "Marg%"
            .Item("rt_mar").DisplayIndex = 6

            .Item("rt_srt").Width = 100
            .Item("rt_srt").HeaderText = "Se.Rate"
            .Item("rt_srt").DisplayIndex = 7
        End With
    End Sub

    Private Sub BtnBarclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBarclose.Click
        On Error Resume Next
        FraBarcode.Visible = False
        DgvItem.Focus()
    End Sub

    Private Sub DgBarcode_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgBarcode.CellValidating
        On Error Resume Next
        ' Column 6 is rt_mar and column 7 is rt_srt, matching the order in which the table columns
        ' were added.
        If e.ColumnIndex = 6 Then
            ' A zero margin leaves the selling rate as it was.
            If rnull(e.FormattedValue) <> 0 Then
                If ChkMrp.Checked = True Then
                    ' With ChkMrp set, the margin is a discount off MRP: MRP 100 at 20 gives 80.
                    DgBarcode.Item(7, e.RowIndex).Value = TransformN(Math.Round(rnull(DgBarcode.Item(4, e.RowIndex).Value) - (rnull(DgBarcode.Item(4, e.RowIndex).Value) * rnull(e.FormattedValue) / 100), 0), 10, m_IDecpos, False, "")
                Else
                    ' Otherwise the margin is a markup on cost: cost 22 at 20 gives 26.4, which
                    ' Math.Round to zero places makes 26.
                    DgBarcode.Item(7, e.RowIndex).Value = TransformN(Math.Round(rnull(DgBarcode.Item(5, e.RowIndex).Value) + (rnull(DgBarcode.Item(5, e.RowIndex).Value) * rnull(e.FormattedValue) / 100), 0), 10, m_IDecpos, False, "")
                End If
            End If
        End If
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        On Error Resume Next
        Dim I As Integer, J As Integer

        J = 0
        For I = 0 To DgvItem.Rows.Count - 1
            ' Rows left out of the rate list are skipped the same way here.
            If rnull(DgvItem.Item(3, I).Value) + rnull(DgvItem.Item(11, I).Value) = 0 Then Continue For
            ' A zero selling rate does not overwrite the item's existing rate.
            If rnull(DgBarcode.Item(7, J).Value) <> 0 Then
                DgvItem.Item(9, I).Value = rnull(DgBarcode.Item(7, J).Value)
            End If
            ' J advances only for kept rows, so it stays aligned with the rows BtnSeRate added to
            ' DgBarcode.
            J = J + 1
        Next
        FraBarcode.Visible = False
        DgvItem.Focus()
    End Sub

    Private Sub ChkBatch_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBatch.CheckedChanged
        On Error Resume Next
        If ChkBatch.Checked = True Then
            DgvItem.Columns("TRD_BATCH").Visible = True
        Else
            DgvItem.Columns("TRD_BATCH").Visible = False
        End If
        DgvItem.Refresh()
    End Sub

    Private Sub ChkRepl_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkRepl.CheckedChanged
        On Error Resume Next
        DgvItem.Columns("TRD_REPL").Visible = ChkRepl.Checked
        DgvItem.Refresh()
    End Sub

    Private Sub ChkFree_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkFree.CheckedChanged
        On Error Resume Next
        DgvItem.Columns("TRD_FRQ").Visible = ChkFree.Checked
        DgvItem.Refresh()
    End Sub

    Private Sub ChkShort_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkShort.CheckedChanged
        On Error Resume Next
        DgvItem.Columns("TRD_SHO").Visible = ChkShort.Checked
        If ChkShort.Checked Then
            ' A LastCol of 16 is left alone; otherwise it becomes 15 when the shortage column is
            ' shown and 14 when it is hidden.
            If LastCol <> 16 Then
                LastCol = 14 + 1
            End If
        Else
            If LastCol <> 16 Then
                LastCol = 14
            End If
        End If
        DgvItem.Refresh()
    End Sub

    Private Sub Txtdisper_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtdisper.LostFocus
        On Error Resume Next
        ' Leaving the discount-percent box recomputes the totals that the rate panel later reads.
        Calc_Total()
    End Sub

    Private Sub ChkBarcode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBarcode.CheckedChanged
        On Error Resume Next
        DgvItem.Columns("TRD_MBARCODE").Visible = ChkBarcode.Checked
        DgvItem.Refresh()
    End Sub

    Private Sub TxtGptax_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtGptax.Validating
        On Error Resume Next
        TxdataFn.Gettaxper(Val(TxtGptax.Text), Txdata)
        ' Cancelling keeps focus in the box while the lookup reports CExist as false for the
        ' entered tax code.
        If Txdata.CExist = False Then e.Cancel = True
    End Sub

    Private Sub TxtStper_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtStper.Validating
        On Error Resume Next
        TxdataFn.Gettaxper(Val(TxtStper.Text), Txdata)
        If Txdata.CExist = False Then e.Cancel = True
    End Sub

    Private Sub DgBarcode_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgBarcode.CellContentClick

    End Sub

    Private Sub DgvItem_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellContentClick

    End Sub

    Private Sub txtcode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcode.TextChanged

    End Sub
End Class
