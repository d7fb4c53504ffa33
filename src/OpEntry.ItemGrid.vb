' Handles line entry for an opening-stock style voucher form, where a voucher is picked, products
' are keyed into DgvItem or the TxtPc box, and the lines are saved or posted. Leaving txtVouNo
' loads the voucher into RctData and Dt, sets Editing and calls Scatter. A product code typed into
' grid column 1 is resolved with GetBarcode and GetProMas into ProData, which then fills the name
' and rate cells. Unknown codes or codes missing group data set NewProd or Nogroup, and
' CellEndEdit acts on those flags. Keyboard movement between cells is driven by queued SendKeys
' keystrokes, with the one-shot flags txtVouNo.Tag and TxtPc.Tag changing what the next focus or
' cell-enter event does.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class OpEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies grid row Slno back into the entry boxes; note the column order is not sequential (5
    ''' goes to TxtPrt, 6 to TxtMrp, 7 to TxtSrt), so keep this mapping in step with the grid's
    ''' columns.
    ''' </summary>
    Private Sub GetDetails(ByVal Slno As Integer)
        On Error Resume Next

        TxtSlno.Text = rnull(DgvItem(0, Slno).Value)
        TxtPc.Text = Trim(RnullS(DgvItem(1, Slno).Value))
        TxtPtax.Text = TransformN(rnull(DgvItem(3, Slno).Value), 5, 0)
        TxtTps.Text = TransformN(rnull(DgvItem(4, Slno).Value), 9, m_IDecPos)
        TxtSrt.Text = TransformN(rnull(DgvItem(7, Slno).Value), 9, m_IDecPos)
        TxtMrp.Text = TransformN(rnull(DgvItem(6, Slno).Value), 9, m_IDecPos)
        TxtPrt.Text = TransformN(rnull(DgvItem(5, Slno).Value), 9, m_IDecPos)
        TxtEqty.Text = TransformN(rnull(DgvItem(8, Slno).Value), 6, 0)
        ' Tag keeps the trimmed raw quantity from column 8 alongside the formatted text.
        TxtEqty.Tag = Trim(rnull(DgvItem(8, Slno).Value))
        TxtFrq.Text = TransformN(rnull(DgvItem(10, Slno).Value), 6, 0)
        TxtRepl.Text = Trim(RnullS(DgvItem(11, Slno).Value))
        TxtSho.Text = Trim(RnullS(DgvItem(14, Slno).Value))
        TxtDis.Text = TransformN(rnull(DgvItem(12, Slno).Value), 6, 2)
        TxtDis2.Text = TransformN(rnull(DgvItem(13, Slno).Value), 6, 2)
        TxtAmt.Text = TransformN(rnull(DgvItem(15, Slno).Value), 12, m_IDecPos)
        TxtDis.Tag = TransformN(rnull(DgvItem(17, Slno).Value), 12, m_IDecPos)
        TxtPtax.Tag = TransformN(rnull(DgvItem(18, Slno).Value), 12, m_IDecPos)
        ' Setting the tag to "Y" makes the next TxtPc_GotFocus skip ClearItems, so the values just
        ' loaded survive focus moving to the product box.
        TxtPc.Tag = "Y"

        ProDataFn.GetProMas(TxtPc.Text, ProData)
        ' With Proediting True, ScatterItemdetails only refreshes the product name and leaves the
        ' row's own rates and quantities in place.
        Proediting = True

        If ProData.CPM_EXIST Then
            ScatterItemdetails()
        End If
    End Sub

    Private Sub DgvItem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEndEdit
        On Error Resume Next
        ' NewProd is set in CellValidating when the user agrees to add an unknown product; the
        ' typed code is kept in NewProdText and the row in NewProdRow before the cell is blanked.
        If NewProd = True Then
            SendKeys.Send("{UP}")
            NewProdText = DgvItem(1, e.RowIndex).Value
            DgvItem(1, e.RowIndex).Value = ""
            NewProdRow = e.RowIndex
            DgvItem_LostFocus(Me, e)
        ElseIf Nogroup = True Then
            SendKeys.Send("{UP}")
            NewProdText = TxtPc.Text
            DgvItem(1, e.RowIndex).Value = ""
            NewProdRow = e.RowIndex
            DgvItem_LostFocus(Me, e)
        Else

            ' Ordinary edits queue keystrokes to step the cursor: middle columns move right and
            ' back up a row, the last column goes to the row start, and column 1 moves up and
            ' right.
            If e.ColumnIndex >= 2 And e.ColumnIndex < LastCol Then

                SendKeys.Send("{TAB}")
                SendKeys.Send("{UP}")
            ElseIf e.ColumnIndex = LastCol Then
                SendKeys.Send("{home}")
            ElseIf e.ColumnIndex = 1 Then
                SendKeys.Send("{Up}")
                SendKeys.Send("{RIGHT}")
            End If
        End If
    End Sub

    Private Sub DgvItem_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEnter
        On Error Resume Next
        ' Read-only cells are skipped by sending Tab, except when txtVouNo.Tag is "Y", which
        ' DgvItem_KeyDown sets on the Left key so moving left is not bounced forward again.
        If DgvItem.CurrentCell.ReadOnly = True Then
            If txtVouNo.Tag <> "Y" Then
                SendKeys.Send("{Tab}")
            End If
        End If
        ' The tag is cleared on every cell entry, so the Left-key exemption lasts for one cell
        ' only.
        txtVouNo.Tag = ""
    End Sub

    Private Sub DgvItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvItem.CellValidating
        On Error Resume Next

        If e.ColumnIndex = 1 Then
            ' Typing "." in the code column jumps to the save button; a blank code passes without
            ' a lookup.
            If Trim(e.FormattedValue) = "." Then
                Btnsave.Focus()
            ElseIf Len(Trim(e.FormattedValue)) = 0 Then
            Else
                TxtPc.Text = ProDataFn.GetBarcode(Trim(RnullS(e.FormattedValue)), Stid)
                ProDataFn.GetProMas(TxtPc.Text, ProData)

                If ProData.CPM_EXIST = False Then

                    If Len(Trim(e.FormattedValue)) <> 0 Then
                        If NewProd = False Then
                            ' Answering Yes sets NewProd and leaves without cancelling, so
                            ' CellEndEdit takes over; No opens the product search with LblError as
                            ' the carrier for the search text and result.
                            If MsgBox("Do You Want to Add Product", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbYes Then
                                NewProd = True
                                Exit Sub
                            Else
                                LblError.Text = e.FormattedValue
                                m_srchpromas(LblError)
                                DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                                DgvItem.RefreshEdit()
                                If Len(Trim(LblError.Text)) <> 0 Then
                                    ' Enter is queued only when the search returned a code, so the
                                    ' chosen code is committed and validated again.
                                    SendKeys.Send("{Enter}")
                                End If
                                LblError.Text = ""
                            End If
                        End If
                        ' Cancelling keeps the cell in edit mode, so an unknown code cannot leave
                        ' the cell; this also happens when NewProd is already True and no prompt
                        ' is shown.
                        e.Cancel = True
                    End If
                Else
                    If Len(Trim(ProData.CPM_IG)) = 0 Or Len(Trim(ProData.CPM_CAT)) = 0 Or Len(Trim(ProData.CPM_CC)) = 0 Then


                        Nogroup = True
                        ' Exiting without cancelling lets the edit finish, after which CellEndEdit
                        ' sees Nogroup.
                        Exit Sub
                    End If
                    DgvItem(1, e.RowIndex).Value = TxtPc.Text
                    DgvItem.RefreshEdit()
                    DgvItem(2, e.RowIndex).Value = ProData.CPM_NM

                    ' Column 9 holds the code last validated on this row, and rates are reloaded
                    ' from the product master only when the code changes. For example, re-entering
                    ' "A1" on a row whose column 9 is "A1" keeps any edited rates, while typing
                    ' "B2" reloads all five rates.
                    If Trim(RnullS(DgvItem(9, e.RowIndex).Value)) <> Trim(RnullS(e.FormattedValue)) Then
                        DgvItem.Rows(e.RowIndex).Cells("TRD_PRT").Value = TransformN(rnull(ProData.CPM_PRT), 9, m_IDecPos)
                        DgvItem.Rows(e.RowIndex).Cells("TRD_SRT").Value = TransformN(rnull(ProData.CPM_SRT), 9, m_IDecPos)
                        DgvItem.Rows(e.RowIndex).Cells("TRD_MRP").Value = TransformN(rnull(ProData.CPM_MRP), 9, m_IDecPos)
                        DgvItem.Rows(e.RowIndex).Cells("TRD_WRT").Value = TransformN(rnull(ProData.Cpm_Wrt), 9, m_IDecPos)
                        DgvItem.Rows(e.RowIndex).Cells("TRD_CRT").Value = TransformN(rnull(ProData.Cpm_Crt), 9, m_IDecPos)
                    End If
                    DgvItem(9, e.RowIndex).Value = Trim(RnullS(e.FormattedValue))
                End If
            End If
        Else

        End If
    End Sub

    Private Sub txtVouNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVouNo.GotFocus
        On Error Resume Next
        ClearAll()
        ClearItems()

        ' Each time the voucher box gets focus the form is cleared, and a blank or non-numeric
        ' number (Val gives 0) defaults to 1.
        If Val(txtVouNo.Text) = 0 Then
            Me.txtVouNo.Text = 1
        End If
    End Sub

    Private Sub txtVouNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtVouNo.Validating
        On Error Resume Next
        ' A blank voucher number cannot be left; zero is replaced by 1 before the lookup.
        If Len(Trim(Me.txtVouNo.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If

        If Val(txtVouNo.Text) = 0 Then
            Me.txtVouNo.Text = "1"
        End If

        ' GetTOp fills RctData and the grid table Dt for this voucher; TrhExists decides whether
        ' the form edits an existing voucher or starts a new one.
        RctdataFn.GetTOp(Val(txtVouNo.Text), RctData, Dt)

        If RctData.TrhExists = False Then
            Editing = False
        Else
            Editing = True

            ' The branch check applies only to existing vouchers and only when a default branch is
            ' configured; a mismatch blocks leaving the box before Scatter runs.
            If Len(Trim(m_BranchCode)) <> 0 Then
                If Trim(m_BranchCode) <> Trim(RctData.Trhbc) Then
                    MessageBox.Show("This voucher does not belongs to Default Branch")
                    e.Cancel = True
                    Exit Sub
                End If
            End If

        End If

        Scatter()
    End Sub

    Private Sub SpRct_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' Automatic validation is turned off before disposing so the form's Validating handlers
        ' are not run while it closes.
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Dispose()
    End Sub

    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbYes Then

                ' Escape saves only when the grid has a line besides its blank new-entry row.
                ' Otherwise there is nothing to save.
                If DgvItem.Rows.Count > 1 Then
                    SaveData()
                End If

                Close()
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter acts as Tab for ordinary controls, while buttons and the grid keep their own
            ' Enter handling.
            If TypeOf (Me.ActiveControl) Is Button Or TypeOf (Me.ActiveControl) Is DataGridView Then
                Exit Sub
            Else
                SendKeys.Send("{tab}")
            End If
        End If

    End Sub

    Private Sub SpRct_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        On Error Resume Next
        ' Semicolons are replaced by a null character so they are not typed anywhere on the form.
        If e.KeyChar = ";" Then e.KeyChar = Chr(0)
    End Sub

    Private Sub SpRct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' Without branch accounting the branch fields are hidden and silently set to the default
        ' branch.
        If m_BranchAccounting = False Then
            txtBranch.Text = m_BranchCode
            txtBranch.Visible = False
            Me.LblBranch.Visible = False
            LblBranchCap.Visible = False
        End If
        If Len(Trim(m_BranchCode)) <> 0 Then
            txtBranch.Text = m_BranchCode
            BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
            ' A configured default branch that exists is shown by name and locked against editing.
            If Brdata.Cbrexist Then
                LblBranch.Text = Brdata.Cbrname
                txtBranch.TabStop = False
                txtBranch.ReadOnly = True
            End If
        End If


        TxtAmt.Enabled = False
        syscFn.GetSysc(Sysc)

        ClearAll()
    End Sub

    Private Sub DgvItem_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.RowEnter
        On Error Resume Next
        ' The serial number in column 0 is rewritten from the row position whenever a row is
        ' entered; row index 4 shows 5.
        DgvItem(0, e.RowIndex).Value = e.RowIndex + 1
    End Sub

    Private Sub DtpBdt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        On Error Resume Next
        Dim d, D1 As Date

        d = m_Date

        Dim Date1, Date2 As String
        Date1 = Format(d, "yyyy-MM-dd").ToString
        Date2 = Format(D1, "yyyy-MM-dd").ToString

    End Sub

    Private Sub txtBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranch.KeyDown
        On Error Resume Next

        ' F3 opens the branch search for txtBranch.
        If e.KeyCode = Keys.F3 Then m_srchBrMas(txtBranch)

    End Sub

    Private Sub txtBranch_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBranch.Validating
        On Error Resume Next

        ' The branch box cannot be left until its code is found in the branch master; the branch
        ' name is then shown.
        BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
        If Brdata.Cbrexist = False Then
            e.Cancel = True
            Exit Sub
        Else
            LblBranch.Text = Brdata.Cbrname
        End If
    End Sub

    Private Sub DgvItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvItem.KeyDown
        On Error Resume Next

        If e.KeyCode = Keys.Left Then
            txtVouNo.Tag = "Y"
        End If

        If e.KeyCode = Keys.Delete Then
            If MsgBox("Delete Row", MsgBoxStyle.OkCancel + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2) = vbOK Then
                ' After a confirmed delete, Calc_Total runs over the remaining rows.
                DgvItem.Rows.Remove(DgvItem.CurrentRow)
                Calc_Total()
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            ' F3 in the code column seeds the product search with the cell's current text and
            ' writes the chosen code back, queuing Enter only when a code was picked.
            If DgvItem.CurrentCell.ColumnIndex = 1 Then
                LblError.Text = RnullS(DgvItem(1, DgvItem.CurrentRow.Index).Value)
                m_srchpromas(LblError)
                DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                If Len(Trim(LblError.Text)) <> 0 Then
                    SendKeys.Send("{Enter}")
                End If
                LblError.Text = ""
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter from column 3 up to the column before LastCol moves right, and adds Up only
            ' when a row exists below the current one.
            If DgvItem.CurrentCell.ColumnIndex > 2 And DgvItem.CurrentCell.ColumnIndex < LastCol Then
                SendKeys.Send("{TAB}")
                If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then
                    SendKeys.Send("{UP}")
                End If

            ElseIf DgvItem.CurrentCell.ColumnIndex = LastCol Then

                SendKeys.Send("{HOME}")
            ElseIf DgvItem.CurrentCell.ColumnIndex = 1 Then
                If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then
                    SendKeys.Send("{UP}")
                End If
                SendKeys.Send("{RIGHT}")
            End If
        End If
    End Sub

    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        On Error Resume Next

        ' Attached to the editing TextBox of columns 1 and 2; sSrchFlg is set to "I" when editing
        ' begins and cleared after one F3, so F3 acts once per editing session.
        If e.KeyCode = Keys.F3 Then
            If sSrchFlg = "I" Then
                LblError.Text = sender.text
                ' The editing text is written into column 1 of the current row, and then the same
                ' text is put back into the editing control.
                DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text

                sender.text = LblError.Text
                LblError.Text = ""
            End If
            sSrchFlg = ""
        End If
    End Sub

    Private Sub CellKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        On Error Resume Next
    End Sub

    Private Sub Calc_Total()
        On Error Resume Next
        Dim IX As Integer
        Dim Sval, SGst, Cgst As Double
        Dim itot As Double

        Sval = 0
        SGst = 0 : Cgst = 0
        itot = 0

        Dt = DgvItem.DataSource

        For IX = 0 To DgvItem.Rows.Count - 1
            ' Only rows with a product code are touched; each rate cell is replaced by its rnull
            ' value.
            If Len(Trim(RnullS(DgvItem(1, IX).Value))) <> 0 Then
                DgvItem.Rows(IX).Cells("TRD_WRT").Value = rnull(DgvItem.Rows(IX).Cells("TRD_WRT").Value)
                DgvItem.Rows(IX).Cells("TRD_CRT").Value = rnull(DgvItem.Rows(IX).Cells("TRD_CRT").Value)
                DgvItem.Rows(IX).Cells("TRD_SRT").Value = rnull(DgvItem.Rows(IX).Cells("TRD_SRT").Value)
                DgvItem.Rows(IX).Cells("TRD_MRP").Value = rnull(DgvItem.Rows(IX).Cells("TRD_MRP").Value)
            End If
        Next

        DgvItem.Tag = ""
    End Sub

    Private Sub DgvItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvItem.EditingControlShowing
        On Error Resume Next
        Dim xreturn As Integer

        ' Only the code and name columns get the extra key handlers, and only when their editor is
        ' a TextBox.
        If (DgvItem.CurrentCell.ColumnIndex = 1 Or DgvItem.CurrentCell.ColumnIndex = 2) And TypeOf e.Control Is TextBox Then
            xreturn = 1
        Else
            xreturn = 0
        End If

        If xreturn Then
            sSrchFlg = "I"

            ' The grid reuses its editing TextBox, so each handler is removed before being added
            ' to stop it being attached more than once.
            RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
            AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress

            RemoveHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
            AddHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
        End If
    End Sub

    Private Sub SkipSlno(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        On Error Resume Next
        SaveData()
        ' The form is reset only when RctData.Trhvn is non-zero after SaveData; otherwise the
        ' entries stay on screen.
        If RctData.Trhvn <> 0 Then
            ClearAll()
            txtVouNo.Focus()
        End If
    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnUpdate.Click
        On Error Resume Next
        Dim temp As String
        Dim DtBudg As New DataTable

        If MsgBox("Confirm Y/N", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbNo Then
            Exit Sub
        End If

        ' Posting saves first, then calls UpdateOP and keeps the 10 characters starting at
        ' position 27 of its returned string in LblCompany.Tag.
        SaveData()

        If RctData.Trhvn <> 0 Then
            LblCompany.Tag = Mid(RctdataFn.UpdateOP(RctData), 27, 10)
            ClearAll()
            txtVouNo.Focus()
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    Private Sub TxtPc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPc.GotFocus
        On Error Resume Next
        ' A "Y" tag is a one-shot flag that keeps the item fields on this focus; any other value
        ' clears them.
        If TxtPc.Tag <> "Y" Then
            ClearItems()
        Else
            TxtPc.Tag = ""
        End If

    End Sub

    Private Sub TxtPc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPc.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.F3 Then
            ' The tag is set before searching so that returning to TxtPc does not clear the chosen
            ' code.
            TxtPc.Tag = "Y"
            m_srchpromas(TxtPc)
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub TxtPc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPc.KeyPress
        On Error Resume Next
        If e.KeyChar = "'" Then e.KeyChar = Chr(0)

    End Sub

    Private Sub TxtPc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPc.LostFocus

        On Error Resume Next

        If Codevalidate = True Then
            Codevalidate = False
        End If
    End Sub

    Private Sub TxtPc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPc.Validating
        On Error Resume Next

        ' Validation is skipped while ActiveControl is one of these buttons, the voucher box or
        ' the serial box, so the form can still be saved, exited or re-pointed with a blank code.
        If Me.ActiveControl.Name = "btnBarcode" Or Me.ActiveControl.Name = "Btnsave" Or Me.ActiveControl.Name = "btnexit" Or Me.ActiveControl.Name = "BtnUpdate" Or Me.ActiveControl.Name = "txtVouNo" Or Me.ActiveControl.Name = "TxtSlno" Then
            Exit Sub
        ElseIf Len(Trim(TxtPc.Text)) = 0 Then
            e.Cancel = True
        Else
            TxtPc.Text = ProDataFn.GetBarcode(Trim(TxtPc.Text), Stid)

            ProDataFn.GetProMas(TxtPc.Text, ProData)

            ' An unknown code blocks leaving, sets the tag so refocusing keeps the text, and opens
            ' the product search seeded with that text.
            If ProData.CPM_EXIST = False Then
                e.Cancel = True
                TxtPc.Tag = "Y"
                If Len(Trim(TxtPc.Text)) <> 0 Then
                    m_srchpromas(TxtPc)
                    SendKeys.Send("{tab}")
                End If
            Else
                ScatterItemdetails()
                Codevalidate = True
            End If
        End If
    End Sub

    Private Sub ScatterItemdetails()
        On Error Resume Next

        lblpc.Text = ProData.CPM_NM
        ' Master defaults fill the rates and blank the quantity and discount fields only for a new
        ' line; a line loaded by GetDetails keeps its own values.
        If Proediting = False Then
            TxtTps.Text = TransformN(rnull(ProData.Cpm_Tps), 6, 2)
            TxtPtax.Text = TransformN(rnull(ProData.Cpm_Ptax), 6, 2)

            TxtSrt.Text = TransformN(rnull(ProData.CPM_SRT), 9, m_IDecPos)
            TxtMrp.Text = TransformN(rnull(ProData.CPM_MRP), 9, m_IDecPos)
            TxtPrt.Text = TransformN(rnull(ProData.CPM_PRT), 9, m_IDecPos)
            TxtEqty.Text = ""
            TxtEqty.Tag = ""
            TxtFrq.Text = ""
            TxtSho.Text = ""
            TxtDis.Text = ""
            TxtDis2.Text = ""
            TxtRepl.Text = RnullS(ProData.CPM_LEXP)
        End If

    End Sub

    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        On Error Resume Next
        If Len(Trim(TxtPc.Text)) = 0 Then Exit Sub
        ' The button is disabled and repainted while the line is added, so a second click cannot
        ' add it twice.
        BtnAdd.Enabled = False
        BtnAdd.Refresh()
        ' An edited line passes its own serial number from TxtSlno; a new line passes
        ' DgvItem.Rows.Count, for example 4 when the grid holds four rows.
        AddtoGrid(IIf(Proediting = True, Val(TxtSlno.Text), DgvItem.Rows.Count))
        BtnAdd.Enabled = True
        BtnAdd.Refresh()

    End Sub

End Class
