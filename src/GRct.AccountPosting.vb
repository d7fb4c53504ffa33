' Lets the user post a receipt's amount across accounts in a grid, then saves the receipt. Account
' codes typed in the first column are checked against the account master: a known code gets its
' name in the second column, and an unknown one opens the account search. LblError carries the
' search text to and from m_ACSrch. The posted total is recalculated when a row is left and again
' on OK, which saves only when that total equals the net amount.
Partial Public Class GRct
    Inherits System.Windows.Forms.Form

    Private Sub DgvAcpost_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvAcpost.CellValidating

        If e.ColumnIndex = 0 Then
            ' Typing "." in the code column moves straight to OK without looking up an account.
            If Trim(e.FormattedValue) = "." Then
                CmdOk.Focus()
                Exit Sub
            End If
            If e.ColumnIndex = 0 Then
                ' An empty code is accepted and left blank.
                If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub
                AcdataFn.GetAcmas(RnullS(e.FormattedValue), Acdata)
                ' For an unknown code, the search's choice is written back and Enter is sent to
                ' commit it. e.Cancel keeps the cell in edit, so the code cannot be left
                ' unresolved.
                If Acdata.Acexists = False Then
                    If Len(Trim(e.FormattedValue)) <> 0 Then
                        LblError.Text = e.FormattedValue
                        Call m_ACSrch(LblError, "")
                        DgvAcpost.Item(0, DgvAcpost.CurrentRow.Index).Value = LblError.Text
                        DgvAcpost.RefreshEdit()
                        If Len(Trim(LblError.Text)) <> 0 Then
                            SendKeys.Send("{Enter}")
                        End If
                        LblError.Text = ""
                        e.Cancel = True

                    End If
                Else
                    ' Column 1 is filled with the account name for a known code.
                    DgvAcpost.Item(0, e.RowIndex).Value = e.FormattedValue
                    DgvAcpost.RefreshEdit()
                    DgvAcpost.Item(1, e.RowIndex).Value = Acdata.Acnm
                End If
            End If
        End If

    End Sub
    Private Sub DgvAcpost_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvAcpost.KeyDown
        ' F3 opens the account search from the code column, whether or not the current code is
        ' valid.
        If e.KeyCode = Keys.F3 Then
            If DgvAcpost.CurrentCell.ColumnIndex = 0 Then
                LblError.Text = RnullS(DgvAcpost.Item(0, DgvAcpost.CurrentRow.Index).Value)
                Call m_ACSrch(LblError, "")
                DgvAcpost.Item(0, DgvAcpost.CurrentRow.Index).Value = LblError.Text
                LblError.Text = ""
            End If
        End If
    End Sub
    Private Sub DgvAcpost_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvAcpost.CellValidated
        ' Under Mono the end of an edit removes the focused editing box and the form's first box
        ' (the voucher number) would be entered and validated, which reloads the voucher. The grid
        ' takes the focus back first, as KeepNewLine does for the item grid.
        If DgvAcpost.EditingControl IsNot Nothing AndAlso DgvAcpost.EditingControl.Focused Then DgvAcpost.Focus()
    End Sub
    Private Sub DgvAcpost_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvAcpost.RowValidating
        Call Calc_AcPosttotal()
    End Sub
    Private Sub CmdUexit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdUexit.Click
        ' Hides the posting panel without saving and returns to the item grid.
        FraAcpost.Visible = False
        DgvItem.Focus()

    End Sub
    Private Sub CmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOk.Click
        LblError.Text = ""
        ' Mono raises no RowValidating, so the posted total is taken again here.
        Call Calc_AcPosttotal()
        ' Val compares the totals as numbers. Any difference blocks the save.
        If Val(Lblacposttotal.Text) <> Val(LblNet.Text) Then
            LblError.Text = "Amount Not tallied.  ! Cannot Update"
            DgvAcpost.Focus()
            Exit Sub
        End If
        ' The grid's bound table is written as XML into RctData.Acpostdet, which is saved with the
        ' receipt.
        Dim sb As New IO.StringWriter
        AcpostDt = DgvAcpost.DataSource
        AcpostDt.WriteXml((sb))
        RctData.Acpostdet = sb.ToString
        ' Shows the 25 characters starting at position 27 of the string that UpdatePurchase
        ' returns.
        LblGrn.Text = Mid(RctdataFn.UpdatePurchase(RctData), 27, 25)
        FraAcpost.Visible = False

        ' The form is reset for the next voucher.
        Call ClearAll()
        txtVouNo.Focus()
    End Sub

End Class
