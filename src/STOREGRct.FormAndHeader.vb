' Handles entry of a purchase receipt voucher: a header of voucher number, branch, supplier and
' bill number, and a grid of item lines whose sums feed the total, discount, tax and net labels.
' Leaving the voucher box loads that voucher through RctdataFn.GetTRct and sets Editing before
' Ac_Scatter and Scatter fill the controls. An item code typed in grid column 1 or in TxtPc goes
' through ProDataFn.GetBarcode and then GetProMas into ProData, and the master rates are copied
' into the line; an unknown code offers to add a product or opens the product search. Calc_Total
' walks the coded lines to work out amount, discount and tax, while the Add and Less boxes only
' recompute the net from the labels. Save runs SaveData, Update also posts through
' RctdataFn.UpdatePurchase, and both clear the form once RctData.Trhvn is nonzero.
Imports System.Data.OleDb.OleDbConnection
Imports System.Data.SqlClient
Partial Public Class STOREGRct
    Inherits System.Windows.Forms.Form

    Private Sub DgvItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvItem.CellValidating
        ' With Resume Next, a failing step is passed over and the handler goes on with whatever
        ' state that step left behind.
        On Error Resume Next

        If e.ColumnIndex = 1 Then
            ' A lone "." in the code cell jumps to the Save button without validating the line,
            ' and a blank code is let through so an empty row can be left.
            If Trim(e.FormattedValue) = "." Then
                Btnsave.Focus()
                Exit Sub
            ElseIf Len(Trim(e.FormattedValue)) = 0 Then
                Exit Sub
            End If
            ' The looked-up code is kept in TxtPc so that the master lookup and the value written
            ' back to the cell use the same converted code.
            TxtPc.Text = ProDataFn.GetBarcode(Trim(RnullS(e.FormattedValue)), Stid, "")
            ProDataFn.GetProMas(TxtPc.Text, ProData)

            If ProData.CPM_EXIST = 0 Then
                If Len(Trim(e.FormattedValue)) <> 0 Then
                    ' On the first unknown code a Yes sets NewProd and lets the cell keep its
                    ' text. After that, unknown codes are simply refused at the Cancel below
                    ' without asking again.
                    If NewProd = False Then
                        If MsgBox("Do You Want to Add Product", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                            NewProd = True
                            Exit Sub
                        Else
                            LblError.Text = (e.FormattedValue)
                            ' LblError only carries the search's input and result and is blanked
                            ' afterwards. The Enter sent when a product was picked is handled
                            ' after this handler, so the cell is validated again with the chosen
                            ' code even though this pass is cancelled.
                            Call m_srchpromas(LblError)
                            DgvItem.Item(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                            DgvItem.RefreshEdit()
                            If Len(Trim(LblError.Text)) <> 0 Then
                                SendKeys.Send("{Enter}")
                            End If
                            LblError.Text = ""
                        End If
                    End If
                    e.Cancel = True
                End If
            Else
                ' If any of these three master fields is blank, Nogroup is set and the line is
                ' left unfilled and not cancelled.
                If Len(Trim(ProData.CPM_IG)) = 0 Or Len(Trim(ProData.CPM_CAT)) = 0 Or Len(Trim(ProData.CPM_CC)) = 0 Then
                    Nogroup = True
                    Exit Sub
                End If
                DgvItem.Item(1, e.RowIndex).Value = TxtPc.Text
                DgvItem.RefreshEdit()
                DgvItem.Item(2, e.RowIndex).Value = ProData.CPM_NM
                ' Column 17 holds the code last validated on this row. Rates are reloaded from the
                ' master only when the typed code differs, so validating the same code again (say
                ' "A12" then "A12") keeps rates the user has changed on the line.
                If Trim(RnullS(DgvItem.Item(17, e.RowIndex).Value)) <> Trim(RnullS(e.FormattedValue)) Then
                    DgvItem.Item(5, e.RowIndex).Value = TransformN(rnull(ProData.Cpm_Ptax), 6, 2)
                    DgvItem.Item(6, e.RowIndex).Value = TransformN(rnull(ProData.Cpm_Tps), 6, 2)
                    DgvItem.Item(7, e.RowIndex).Value = TransformN(rnull(ProData.CPM_PRT), 9, m_IDecpos)
                    DgvItem.Item(9, e.RowIndex).Value = TransformN(rnull(ProData.CPM_SRT), 9, m_IDecpos)
                    DgvItem.Item(8, e.RowIndex).Value = TransformN(rnull(ProData.CPM_MRP), 9, m_IDecpos)
                End If
                DgvItem.Item(17, e.RowIndex).Value = Trim(RnullS(e.FormattedValue))
            End If
        Else
            ' A new amount typed over a worked-out line is the whole amount entered, so the tax
            ' that Calc_Total adds back to the amount is cleared.
            If e.ColumnIndex = 16 And Val(e.FormattedValue) <> rnull(DgvItem.Item(16, e.RowIndex).Value) Then DgvItem.Item(19, e.RowIndex).Value = 0
        End If

    End Sub

    ''' <summary>
    ''' Handling this event, even with no body, stops the grid from showing its default error dialog
    ''' when a cell value cannot be converted.
    ''' </summary>
    Private Sub DgvItem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DgvItem.DataError

    End Sub

    Private Sub txtVouNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVouNo.GotFocus
        ' Each return to the voucher box clears the header and the item panel; a blank or zero
        ' number becomes 1.
        ClearAll()
        ClearItems()
        If Val(txtVouNo.Text) = 0 Then txtVouNo.Text = "1"
    End Sub

    Private Sub txtVouNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtVouNo.Validating
        If Len(Trim(txtVouNo.Text)) = 0 Then
            ' A blank voucher number keeps the focus here.
            e.Cancel = True
        Else
            If Val(txtVouNo.Text) = 0 Then txtVouNo.Text = "1"
            ' RctData.TrhExists decides whether the number is an existing voucher (Editing True)
            ' or a new one.
            RctdataFn.GetTRct(Val(txtVouNo.Text), RctData, Dt)
            If RctData.TrhExists = False Then
                Editing = False
            Else
                Editing = True
                ' The branch check runs only when a default branch is set; a voucher of another
                ' branch is refused before anything is shown.
                If Len(Trim(m_BranchCode)) <> 0 Then
                    If Trim(m_BranchCode) <> Trim(RctData.Trhbc) Then
                        MessageBox.Show("This voucher does not belongs to Default Branch")
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
            ' Both scatters run for new and existing vouchers alike, in this order.
            Ac_Scatter()
            Scatter()
        End If
    End Sub

    Private Sub SpRct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Turning off auto-validation keeps a cancelling Validating handler, such as the blank
        ' bill number check, from holding the form open while it closes.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub

    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                ' The data is saved on exit when the grid holds an item line. The count includes
                ' the blank new-entry row.
                If DgvItem.Rows.Count > 1 Then
                    Call SaveData()
                End If
                Me.Close()
            Else
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter acts as Tab on ordinary controls; buttons keep Enter as a click and the grid
            ' handles its own Enter in DgvItem_KeyDown.
            If TypeOf (Me.ActiveControl) Is Button Or TypeOf (Me.ActiveControl) Is DataGridView Then
                Exit Sub
            End If
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Semicolons are swallowed everywhere on the form by turning the key into Chr(0).
        If e.KeyChar = ";" Then
            e.KeyChar = Chr(0)
        End If
    End Sub
    Private Sub SpRct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without branch accounting the default branch is put in the box and all branch controls
        ' are hidden.
        If m_BranchAccounting = False Then
            txtBranch.Text = m_BranchCode
            txtBranch.Visible = False
            LblBranch.Visible = False
            LblBranchCap.Visible = False
        End If

        ' A known default branch shows its name and takes the box out of the tab order; TabStop =
        ' 0 converts to False.
        If Len(Trim(m_BranchCode)) <> 0 Then
            txtBranch.Text = m_BranchCode
            BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
            If Brdata.Cbrexist = True Then
                LblBranch.Text = Brdata.Cbrname
                txtBranch.TabStop = 0
            End If
        End If

        TxtAmt.Enabled = False
        syscFn.GetSysc(Sysc)
        ClearAll()
    End Sub

    Private Sub DgvItem_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.RowEnter
        On Error Resume Next
        ' Numbers the row 1-based when it is entered; Calc_Total renumbers every coded row the
        ' same way.
        DgvItem(0, e.RowIndex).Value = e.RowIndex + 1
    End Sub

    Private Sub DtpBdt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DtpBdt.Validating
        Dim d1 As String = Format(m_Date, "yyyy-MM-dd").ToString
        Dim d2 As String = Format(DtpBdt.Value, "yyyy-MM-dd").ToString
    End Sub

    Private Sub txtBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranch.KeyDown
        If e.KeyCode = Keys.F3 Then Call m_srchBrMas(txtBranch)
    End Sub

    Private Sub txtBranch_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBranch.Validating
        ' An unknown branch code keeps the focus in the box; a known one shows its name.
        BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
        If Brdata.Cbrexist = False Then
            e.Cancel = True
        Else
            LblBranch.Text = Brdata.Cbrname
        End If
    End Sub

    Private Sub txtSupCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupCode.KeyDown
        If e.KeyCode = Keys.F3 Then Call m_srchSupMas(txtSupCode)
    End Sub

    Private Sub txtSupCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSupCode.Validating
        ' An unknown supplier keeps the focus in the box; a known one fills the name and TxtCrp
        ' from the supplier master.
        SupdataFn.GetSupMas(txtSupCode.Text, Supdata)

        If Supdata.CSUEXIST = 0 Then
            e.Cancel = True
        Else
            lblSuplier.Text = RnullS(Supdata.CSU_NM)
            TxtCrp.Text = rnull(Supdata.CSU_CRP)
        End If
    End Sub

    Private Sub txtBillNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillNo.GotFocus
        Call SelectAll(txtBillNo)
    End Sub

    Private Sub txtBillNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBillNo.Validating
        If Len(Trim(txtBillNo.Text)) = 0 Then
            ErrMsg.SetError(txtBillNo, "Bill No. cannot be blank")
            e.Cancel = True
        Else
            ' Clear removes every error set on ErrMsg, not only the bill number's.
            ErrMsg.Clear()
        End If
    End Sub

    Private Sub DgvItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvItem.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Left Then
            txtBillNo.Tag = "Y"
        End If
        ' After OK the current row is removed and Calc_Total recomputes the totals without it.
        If e.KeyCode = Keys.Delete Then
            If MsgBox("Delete Row", MsgBoxStyle.OkCancel + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
                DgvItem.Rows.Remove(DgvItem.CurrentRow)
                Calc_Total()
            End If
        End If

        If e.KeyCode = Keys.F3 Then
            ' F3 in the code column searches the product master starting from the cell's text, and
            ' the Enter sent after a pick makes the grid validate the chosen code.
            If DgvItem.CurrentCell.ColumnIndex = 1 Then

                LblError.Text = RnullS(DgvItem.Item(1, DgvItem.CurrentRow.Index).Value)
                Call m_srchpromas(LblError)
                DgvItem.Item(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                If Len(Trim(LblError.Text)) <> 0 Then
                    SendKeys.Send("{Enter}")
                End If
                LblError.Text = ""
            End If

        ElseIf e.KeyCode = Keys.Enter Then
            ' The grid also handles this Enter and moves down a row; the Tab and Up sent here are
            ' processed after it, so between column 3 and LastCol the net move is one cell right
            ' on the same row. Up is sent only when the current row is not the last one.
            If (DgvItem.CurrentCell.ColumnIndex > 2) And ((DgvItem.CurrentCell.ColumnIndex < LastCol)) Then
                SendKeys.Send("{TAB}")
                If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then
                    SendKeys.Send("{UP}")
                End If
            ElseIf DgvItem.CurrentCell.ColumnIndex = LastCol Then
                ' At the last column the grid's own move down plus Home starts the next row at its
                ' first column.
                SendKeys.Send("{HOME}")
            ElseIf DgvItem.CurrentCell.ColumnIndex = 1 Then
                ' From the code column, Up cancels the grid's move down and Right goes on to the
                ' next column of the same row.
                If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then
                    SendKeys.Send("{UP}")
                End If
                SendKeys.Send("{RIGHT}")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Attached to the text editor of columns 1 and 2 by DgvItem_EditingControlShowing. The search
    ''' result goes into column 1 and into the editor text, whichever of the two columns is being
    ''' edited. sSrchFlg is cleared after any F3, so a second F3 does nothing until the editor is
    ''' shown again.
    ''' </summary>
    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.F3 Then
            If sSrchFlg = "I" Then
                LblError.Text = sender.text
                Call m_srchpromas(LblError)
                DgvItem.Item(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                sender.text = LblError.Text
                LblError.Text = ""
            End If
            sSrchFlg = ""
        End If
    End Sub

    Private Sub CellKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    ''' <summary>
    ''' Works out every coded line and the totals. Discounts stack: bill percent first, then the
    ''' line percent on what remains, then a flat amount; amount 1000 at 10% and 5% plus 5 gives 100
    ''' + 45 + 5 = 150. Exclusive tax at 18% is 850 × 18 / 100 = 153. Inclusive tax takes 850 / 118
    ''' × 100 = 720.34 as the taxable part, so tax is 129.66 and the line amount becomes 1000 −
    ''' 129.66 = 870.34.
    ''' </summary>
    Private Sub Calc_Total()
        On Error Resume Next
        Dim Sntot As Double, sCBAmt As Double, Samt As Double
        Dim Ttot As Double
        Dim Tdis As Double
        Dim Ttax As Double
        Dim I As Integer
        Ttot = 0
        Tdis = 0
        Ttax = 0
        Dt = DgvItem.DataSource

        For I = 0 To DgvItem.Rows.Count - 1
            ' Only rows with a code are counted, so the grid's blank new row is skipped.
            If Len(Trim(RnullS(DgvItem.Item(1, I).Value))) <> 0 Then
                ' Type index 0 prices a line as quantity (column 3) times rate (column 7). Any
                ' other type takes the amount in column 16 as given and derives the rate from it,
                ' with a zero quantity treated as 1.
                If CmbRtyp.SelectedIndex = 0 Then
                    Sntot = rnull(DgvItem.Item(3, I).Value) * rnull(DgvItem.Item(7, I).Value)
                    DgvItem.Item(16, I).Value = TransformN(Sntot, 12, m_IDecpos)
                Else
                    Sntot = rnull(DgvItem.Item(16, I).Value)
                    ' With inclusive rates an earlier pass has left the amount less its tax, and
                    ' that tax in column 19, so adding them gives the amount entered again (1000 +
                    ' 180 gives 1180). A line not yet worked out has no tax there. The sum is
                    ' rounded as the amount is shown.
                    If ChkIncl.Checked = True Then Sntot = Math.Round(Sntot + rnull(DgvItem.Item(19, I).Value), m_IDecpos)
                    DgvItem.Item(7, I).Value = TransformN(Sntot / IIf(rnull(DgvItem.Item(3, I).Value) = 0, 1, rnull(DgvItem.Item(3, I).Value)), 9, m_IDecpos)
                    DgvItem.Item(16, I).Value = TransformN(Sntot, 12, m_IDecpos)
                End If
                sCBAmt = Sntot * Val(Txtdisper.Text) / 100
                sCBAmt = sCBAmt + ((Sntot - sCBAmt) * rnull(DgvItem.Item(13, I).Value)) / 100   ''Bill item wise discount
                sCBAmt = sCBAmt + rnull(DgvItem.Item(14, I).Value)
                Tdis = Tdis + sCBAmt
                If ChkIncl.Checked = True Then
                    Samt = (Sntot - sCBAmt) / (100.0 + (rnull(DgvItem.Item(5, I).Value))) * 100.0
                    Samt = Sntot - sCBAmt - Samt
                    Sntot = Sntot - Samt
                Else
                    Samt = (Sntot - sCBAmt) * rnull(DgvItem.Item(5, I).Value) / 100
                End If
                ' With inclusive tax column 16 now holds the amount less its tax; otherwise it is
                ' unchanged.
                DgvItem.Item(16, I).Value = TransformN(Sntot, 12, m_IDecpos)
                Ttax = Ttax + Samt
                Ttot = Ttot + Sntot
                DgvItem.Item(0, I).Value = I + 1
                ' The line's discount and tax are kept in columns 18 and 19, where the next pass
                ' and the column 16 check in DgvItem_CellValidating read them back.
                DgvItem.Item(18, I).Value = sCBAmt
                DgvItem.Item(19, I).Value = Samt
            End If
        Next
        LblTot.Text = TransformN(Ttot, 12, m_IDecpos)
        LblDis.Text = TransformN(Tdis, 12, m_IDecpos)
        LblTax.Text = TransformN(Ttax, 12, m_IDecpos)
        ' Net is Add − Less + total − discount + tax − LblActot.
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + Ttot - Tdis + Ttax - Val(LblActot.Text), 12, m_IDecpos)
        ' The rounding difference is shown apart and the net rounded to whole units; a net of
        ' 1234.56 gives 0.44 and 1235.
        LblCoin.Text = TransformN(Math.Round(Val(LblNet.Text), 0) - Val(LblNet.Text), 12, m_IDecpos)
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos)

        DgvItem.Tag = ""
    End Sub

    Private Sub DgvItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvItem.EditingControlShowing
        On Error Resume Next
        Dim nFlag As Integer
        ' Only text editors in columns 1 and 2 get the key handlers, and sSrchFlg = "I" lets
        ' CellKeyDown run its search.
        If (DgvItem.CurrentCell.ColumnIndex = 1 Or DgvItem.CurrentCell.ColumnIndex = 2) AndAlso TypeOf (e.Control) Is TextBox Then
            nFlag = 1
        Else
            nFlag = 0
        End If
        If nFlag Then
            sSrchFlg = "I"
            ' The grid can reuse its editing control, so each handler is removed before being
            ' added; otherwise it would be attached once more each time the editor appears.
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
            RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
            AddHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
        End If
    End Sub

    Private Sub SkipSlno(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TxtAdd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAdd.TextChanged
        ' Recomputes only the net from the labels Calc_Total filled, with the same formula and
        ' rounding, without walking the grid again.
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + Val(LblTot.Text) - Val(LblDis.Text) - Val(LblActot.Text) + Val(LblTax.Text), 12, m_IDecpos)
        LblCoin.Text = TransformN(Math.Round(Val(LblNet.Text), 0) - Val(LblNet.Text), 12, m_IDecpos)
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos)
    End Sub

    Private Sub TxtLess_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLess.GotFocus
        ' Selects the whole text so typing replaces it.
        TxtLess.SelectionStart = 0
        TxtLess.SelectionLength = TxtLess.Text.Length
        Application.DoEvents()
    End Sub
    Private Sub TxtLess_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLess.TextChanged
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + Val(LblTot.Text) - Val(LblDis.Text) - Val(LblActot.Text) + Val(LblTax.Text), 12, m_IDecpos)
        LblCoin.Text = TransformN(Math.Round(Val(LblNet.Text), 0) - Val(LblNet.Text), 12, m_IDecpos)
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos)
    End Sub

    Private Sub cmbType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbType.Validating
        cmbType.Tag = "Y"
        Call Scatter()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        ' Bill number and supplier are checked here as well, since the boxes may never have been
        ' validated. A nonzero RctData.Trhvn after SaveData is taken as a saved voucher.
        If Len(Trim(txtBillNo.Text)) = 0 Then
            MessageBox.Show("Bill No. not entered")
            txtBillNo.Focus()
        ElseIf Len(Trim(txtSupCode.Text)) = 0 Then
            MessageBox.Show("Supplier code not entered")
            txtSupCode.Focus()
        Else
            Call SaveData()
            If RctData.Trhvn <> 0 Then
                Call ClearAll()
                txtVouNo.Focus()
            End If
        End If
    End Sub
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpdate.Click
        Dim Dt1 As New DataTable
        ' Nothing happens unless the user confirms with Yes.
        If MsgBox("Confirm Y/N", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then

        ElseIf Len(Trim(txtBillNo.Text)) = 0 Then
            MessageBox.Show("Bill No. not entered")
            txtBillNo.Focus()
        ElseIf Len(Trim(txtSupCode.Text)) = 0 Then
            MessageBox.Show("Supplier code not entered")
            txtSupCode.Focus()
        Else
            Call SaveData()
            If RctData.Trhvn <> 0 Then
                ' Shows characters 27 to 36 of the string returned by UpdatePurchase.
                lblGrn.Text = Mid(RctdataFn.UpdatePurchase(RctData), 27, 10)
                Call ClearAll()
                txtVouNo.Focus()
            End If
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    Private Sub TxtPc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPc.GotFocus
        ' Tag "Y" marks a return from the product search (set on F3 and on a refused code), so the
        ' code just picked is kept instead of clearing the item panel; the mark is used once and
        ' reset.
        If TxtPc.Tag <> "Y" Then
            ClearItems()
        Else
            TxtPc.Tag = ""
        End If

    End Sub
    Private Sub TxtPc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPc.KeyDown
        If (e.KeyCode = Keys.F3) Then
            TxtPc.Tag = "Y"
            ' After a pick, the Tab sent moves on and so validates the chosen code.
            m_srchpromas(TxtPc)
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub TxtPc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPc.KeyPress
        ' Apostrophes typed in the code box are swallowed.
        If e.KeyChar = "'" Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub TxtPc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPc.LostFocus
        If Codevalidate = True Then
            Codevalidate = False
        End If

    End Sub

    Private Sub TxtPc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPc.Validating
        ' When focus is moving to one of these buttons or to the voucher or serial box, the code
        ' is not checked, so the item panel can be left with a blank or unknown code.
        If (Me.ActiveControl.Name = "btnBarcode" Or Me.ActiveControl.Name = "Btnsave" Or Me.ActiveControl.Name = "btnexit" Or Me.ActiveControl.Name = "BtnUpdate" _
             Or Me.ActiveControl.Name = "txtVouNo" Or Me.ActiveControl.Name = "TxtSlno") Then
            Exit Sub
        End If
        If Len(Trim(TxtPc.Text)) = 0 Then
            e.Cancel = True
        Else
            TxtPc.Text = ProDataFn.GetBarcode(Trim(TxtPc.Text), Stid, "")
            ProDataFn.GetProMas(TxtPc.Text, ProData)
            ' An unknown code keeps the focus here and opens the search, and the Tab sent
            ' afterwards validates the picked code again.
            If ProData.CPM_EXIST = 0 Then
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

    ''' <summary>
    ''' The product name is always shown. Master prices and the cleared entry boxes are applied only
    ''' when a new line is being entered, so editing an existing line keeps the values already in
    ''' the boxes.
    ''' </summary>
    Private Sub ScatterItemdetails()

        lblpc.Text = ProData.CPM_NM
        If Proediting = False Then
            TxtTps.Text = TransformN(rnull(ProData.Cpm_Tps), 6, 2)
            TxtPtax.Text = TransformN(rnull(ProData.Cpm_Ptax), 6, 2)
            TxtSrt.Text = TransformN(rnull(ProData.CPM_SRT), 9, m_IDecpos)
            TxtMrp.Text = TransformN(rnull(ProData.CPM_MRP), 9, m_IDecpos)
            TxtPrt.Text = TransformN(rnull(ProData.CPM_PRT), 9, m_IDecpos)
            TxtEqty.Text = ""
            TxtEqty.Tag = ""
            TxtFrq.Text = ""
            TxtSho.Text = ""
            TxtDis.Text = ""
            TxtDis2.Text = ""
            TxtRepl.Text = RnullS(ProData.CPM_LEXP)
        End If
    End Sub
    Private Sub Txtprt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTps.TextChanged

    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        If Len(Trim(TxtPc.Text)) = 0 Then
        Else
            ' The button is disabled and repainted at once while AddtoGrid runs, so a second click
            ' cannot add the line twice. When editing, the line goes to the serial number in
            ' TxtSlno; otherwise the current row count is passed.
            BtnAdd.Enabled = False
            BtnAdd.Refresh()
            Call AddtoGrid(IIf(Proediting = True, Val(TxtSlno.Text), DgvItem.Rows.Count))
            BtnAdd.Enabled = True
            BtnAdd.Refresh()
        End If
    End Sub
End Class
