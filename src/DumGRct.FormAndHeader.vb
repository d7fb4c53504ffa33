' Handles entry of a goods receipt: a voucher number either loads an existing receipt or starts a
' new one, header fields (branch, supplier, bill number) are checked by lookups that cancel the
' focus change on failure, and a grid of item lines is filled from product data. Calc_Total is the
' central computation: grid edits, row deletion and the F1 discount key all rerun it over every
' row, writing line amount, discount, tax and net back into grid columns and the footer labels.
' Grid movement after edits is driven by SendKeys. The flags NewProd, Nogroup and sSrchFlg carry
' state from CellValidating and EditingControlShowing to CellEndEdit and the editor key handlers.
' Every handler uses On Error Resume Next, so a failing step is skipped and the next one runs.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class DumGRct
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When CellValidating has set NewProd (the user agreed to add an unknown product) or Nogroup
    ''' (the product lacks group, category or class data), the typed code is kept in NewProdText and
    ''' its row in NewProdRow. The cell is then cleared and DgvItem_LostFocus is called, and the
    ''' total is not recomputed. In the NewProd case the raw cell text is kept; in the Nogroup case
    ''' the resolved code from TxtPc is kept.
    ''' </summary>
    Private Sub DgvItem_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEndEdit
        On Error Resume Next
        If NewProd Then
            SendKeys.Send("{UP}")
            NewProdText = DgvItem.Item(1, e.RowIndex).Value
            DgvItem.Item(1, e.RowIndex).Value = ""
            NewProdRow = e.RowIndex
            Call DgvItem_LostFocus(Me, e)
            Exit Sub
        ElseIf Nogroup Then
            SendKeys.Send("{UP}")
            NewProdText = TxtPc.Text
            DgvItem.Item(1, e.RowIndex).Value = ""
            NewProdRow = e.RowIndex
            Call DgvItem_LostFocus(Me, e)
            Exit Sub
        End If
        ' The total follows each edit: under Mono RowValidating does not come when a line is typed.
        Calc_Total()
        ' Enter commits the edit and the grid moves down a row, so TAB followed by UP lands on the
        ' next column of the same row. Column 1 goes up and then right into column 2, and the last
        ' column returns to the row start.
        If e.ColumnIndex >= 2 And e.ColumnIndex < LastCol Then
            SendKeys.Send("{TAB}")
            SendKeys.Send("{UP}")
        ElseIf e.ColumnIndex = LastCol Then
            SendKeys.Send("{home}")
        ElseIf e.ColumnIndex = 1 Then
            SendKeys.Send("{Up}")
            SendKeys.Send("{RIGHT}")
        End If
    End Sub

    ''' <summary>
    ''' Read-only cells are passed over by sending Tab. A Left arrow in DgvItem_KeyDown sets
    ''' txtBillNo.Tag to "Y", which lets the user stop on such a cell. The tag is cleared on every
    ''' cell entry, so that exemption covers only one cell.
    ''' </summary>
    Private Sub DgvItem_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEnter
        On Error Resume Next
        If DgvItem.CurrentCell.ReadOnly Then
            If txtBillNo.Tag <> "Y" Then
                SendKeys.Send("{Tab}")
            End If
        End If
        txtBillNo.Tag = ""
    End Sub

    Private Sub DgvItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvItem.CellValidating
        On Error Resume Next
        If e.ColumnIndex = 1 Then
            ' A lone "." typed as the product code jumps to the save button instead of looking up
            ' a product.
            If Trim(e.FormattedValue) = "." Then Btnsave.Focus() : Exit Sub
            If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub
            ' The typed code is passed through GetBarcode, and the result in TxtPc is the key used
            ' to fill ProData. Its CPM_EXIST flag decides the branch below.
            TxtPc.Text = ProDataFn.GetBarcode(Trim(RnullS(e.FormattedValue)), Stid, "")
            ProDataFn.GetProMas(TxtPc.Text, ProData)
            If ProData.CPM_EXIST = False Then
                If Len(Trim(e.FormattedValue)) Then
                    ' For an unknown code, answering Yes sets NewProd and lets the cell validate,
                    ' so CellEndEdit takes over. Answering No opens the product search seeded with
                    ' the typed text, using LblError to carry the text in and out. It writes the
                    ' pick into the cell and sends Enter if something was chosen, and the cell
                    ' still stays in edit.
                    If Not NewProd Then
                        If MsgBox("Do You Want to Add Product", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbYes Then
                            NewProd = True
                            Exit Sub
                        Else
                            LblError.Text = e.FormattedValue
                            m_srchpromas(LblError)
                            DgvItem.Item(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                            DgvItem.RefreshEdit()
                            If Len(Trim(LblError.Text)) Then SendKeys.Send("{Enter}")
                            LblError.Text = ""
                        End If
                    End If
                    e.Cancel = True
                End If
            Else
                ' A product missing any of CPM_IG, CPM_CAT or CPM_CC sets Nogroup and exits
                ' without cancelling, so CellEndEdit receives the edit and hands it on.
                If Len(Trim(ProData.CPM_IG)) = 0 Or Len(Trim(ProData.CPM_CAT)) = 0 Or Len(Trim(ProData.CPM_CC)) = 0 Then Nogroup = True : Exit Sub

                DgvItem.Item(1, e.RowIndex).Value = TxtPc.Text
                DgvItem.RefreshEdit()
                DgvItem.Item(2, e.RowIndex).Value = ProData.CPM_NM
                ' Column 17 holds the code last resolved on this row. Tax, price and MRP columns
                ' are refilled only when the code changes, so re-validating the same code keeps
                ' rates the user has since edited, such as a changed purchase rate in column 7.
                If (Trim(RnullS(DgvItem.Item(17, e.RowIndex).Value)) <> (Trim(RnullS(e.FormattedValue)))) Then
                    DgvItem.Item(5, e.RowIndex).Value = TransformN(rnull(ProData.Cpm_Ptax), 6, 2, False, "")
                    DgvItem.Item(6, e.RowIndex).Value = TransformN(rnull(ProData.Cpm_Tps), 6, 2, False, "")
                    DgvItem.Item(7, e.RowIndex).Value = TransformN(rnull(ProData.CPM_PRT), 9, m_IDecpos, False, "")
                    DgvItem.Item(9, e.RowIndex).Value = TransformN(rnull(ProData.CPM_SRT), 9, m_IDecpos, False, "")
                    DgvItem.Item(8, e.RowIndex).Value = TransformN(rnull(ProData.CPM_MRP), 9, m_IDecpos, False, "")
                End If
                DgvItem.Item(17, e.RowIndex).Value = Trim(RnullS(e.FormattedValue))
            End If
        ElseIf e.ColumnIndex = 5 Or e.ColumnIndex = 6 Then
            ' Tax columns 5 and 6 accept only a percentage that Gettaxper reports as existing in
            ' Txdata; any other value keeps the cell in edit.
            TxdataFn.Gettaxper(Val(e.FormattedValue), Txdata)
            If Txdata.CExist = False Then e.Cancel = True : Exit Sub
        ElseIf e.ColumnIndex = 16 And Val(e.FormattedValue) <> rnull(DgvItem.Item(16, e.RowIndex).Value) Then
            ' A new amount typed over a worked-out line is the whole amount entered, so the tax
            ' that Calc_Total adds back to the amount is cleared.
            DgvItem.Item(19, e.RowIndex).Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Entering the voucher field clears the header and every item line, so unsaved lines are
    ''' discarded. A blank or zero number becomes 1.
    ''' </summary>
    Private Sub txtVouNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVouNo.GotFocus
        On Error Resume Next
        ClearAll() : ClearItems()
        If Val(txtVouNo.Text) = 0 Then txtVouNo.Text = 1
    End Sub

    Private Sub txtVouNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtVouNo.Validating
        On Error Resume Next
        If Len(Trim(txtVouNo.Text)) = 0 Then e.Cancel = True : Exit Sub
        If Val(txtVouNo.Text) = 0 Then txtVouNo.Text = "1"
        ' Loads the receipt with this number into RctData and Dt. Editing records whether it
        ' already exists. An existing voucher from a branch other than a set default branch is
        ' refused. On both other paths, Ac_Scatter and then Scatter run to fill the form.
        RctdataFn.GetTRct(Val(txtVouNo.Text), RctData, Dt)
        If RctData.TrhExists = False Then
            Editing = False
        Else
            Editing = True
            If Len(Trim(m_BranchCode)) <> 0 Then
                If Trim(m_BranchCode) <> Trim(RctData.Trhbc) Then MessageBox.Show("This voucher does not belongs to Default Branch") : e.Cancel = True : Exit Sub
            End If
        End If : Ac_Scatter() : Call Scatter()
    End Sub

    Private Sub SpRct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' Turning off AutoValidate stops the validating handlers, several of which cancel on bad
        ' input, from blocking the close before Dispose.
        Me.AutoValidate = AutoValidate.Disable
        Me.Dispose()
    End Sub

    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error Resume Next
        ' Escape confirms before exit. Enter acts as Tab everywhere except on buttons and the
        ' grid, which handle Enter themselves.
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbYes Then
                ' On exit, the receipt is saved when the grid has an item line besides its blank one.
                If DgvItem.Rows.Count > 1 Then Call SaveData()
                Me.Close() : Exit Sub
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If TypeOf ActiveControl Is Button Or TypeOf ActiveControl Is DataGridView Then
                Exit Sub
            Else
                SendKeys.Send("{tab}")
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            Dim Discamt As Double
            Dim DiscText As String = InputBox("Enter Discount Amount")
            If Not IsNumeric(DiscText) Then Exit Sub
            Discamt = CDbl(DiscText)
            ' The discount amount becomes a percentage of the shown total, so 50 on a total of
            ' 1000 puts 5 in Txtdisper. A zero total divides by 1 instead. Calc_Total then applies
            ' that percentage line by line.
            Txtdisper.Text = Discamt / IIf(Val(LblTot.Text) = 0, 1, Val(LblTot.Text)) * 100
            Calc_Total()
        End If
    End Sub

    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        On Error Resume Next
        ' A semicolon keystroke is replaced before it reaches the focused field.
        If e.KeyChar = ";" Then e.KeyChar = "" : Exit Sub
    End Sub

    Private Sub SpRct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Without branch accounting, the branch controls are hidden and filled with the default
        ' branch. When a default branch code exists and is found, it is shown by name and locked
        ' read-only.
        If m_BranchAccounting = False Then
            txtBranch.Text = m_BranchCode
            txtBranch.Visible = False : LblBranch.Visible = False : LblBranchCap.Visible = False
        End If
        If Len(Trim(m_BranchCode)) <> 0 Then
            txtBranch.Text = m_BranchCode
            BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
            If Brdata.Cbrexist Then
                LblBranch.Text = Brdata.Cbrname
                txtBranch.TabStop = False
                txtBranch.ReadOnly = True
            End If
        End If : PATCH()
        TxtAmt.Enabled = False
        syscFn.GetSysc(Sysc) : ClearAll()
    End Sub

    Private Sub DgvItem_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.RowEnter
        On Error Resume Next
        ' Keeps the serial number in column 0 one above the row index whenever a row is entered.
        DgvItem.Item(0, e.RowIndex).Value = e.RowIndex + 1
    End Sub

    Private Sub DtpBdt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DtpBdt.Validating
        On Error Resume Next
    End Sub

    Private Sub txtBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranch.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.F3 Then m_srchBrMas(txtBranch)
    End Sub

    Private Sub txtBranch_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBranch.Validating
        On Error Resume Next
        ' The branch code must exist in the branch lookup; otherwise focus stays on the field.
        BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
        If Brdata.Cbrexist = False Then e.Cancel = True : Exit Sub
        LblBranch.Text = Brdata.Cbrname
    End Sub

    Private Sub txtSupCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupCode.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.F3 Then m_srchSupMas(txtSupCode)
    End Sub

    Private Sub txtSupCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSupCode.Validating
        On Error Resume Next
        ' An unknown supplier code keeps focus. A known one fills the supplier name and TxtCrp
        ' from the supplier record's CSU_CRP.
        SupdataFn.GetSupMas(txtSupCode.Text, Supdata)
        If Supdata.CSUEXIST = False Then e.Cancel = True : Exit Sub
        lblSuplier.Text = RnullS(Supdata.CSU_NM)
        TxtCrp.Text = rnull(Supdata.CSU_CRP)
    End Sub

    Private Sub txtBillNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillNo.GotFocus
        On Error Resume Next
        SelectAll(txtBillNo)
    End Sub

    Private Sub txtBillNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBillNo.Validating
        On Error Resume Next
        ' A blank bill number keeps focus and shows an ErrorProvider mark, which is cleared once a
        ' value is given.
        If Len(Trim(txtBillNo.Text)) = 0 Then ErrMsg.SetError(txtBillNo, "Bill No. cannot be blank") : e.Cancel = True : Exit Sub
        ErrMsg.Clear()
    End Sub

    Private Sub DgvItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvItem.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Left Then
            txtBillNo.Tag = "Y"
        End If

        ' Delete removes the current row after confirmation and recomputes totals. F3 in the code
        ' column opens the product search with the cell's text. Enter outside edit mode mirrors
        ' the CellEndEdit movement, but sends UP only when a row exists below, since the grid does
        ' not move down from the last row.
        If e.KeyCode = Keys.Delete Then
            If MsgBox("Delete Row", MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Information) = vbOK Then DgvItem.Rows.Remove(DgvItem.CurrentRow) : Calc_Total() : Exit Sub
        ElseIf e.KeyCode = Keys.F3 Then
            If DgvItem.CurrentCell.ColumnIndex = 1 Then
                LblError.Text = RnullS(DgvItem.Item(1, DgvItem.CurrentRow.Index).Value)
                m_srchpromas(LblError) : DgvItem.Item(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                If Len(Trim(LblError.Text)) Then SendKeys.Send("{Enter}")
                LblError.Text = ""
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If DgvItem.CurrentCell.ColumnIndex > 2 And DgvItem.CurrentCell.ColumnIndex < LastCol Then
                SendKeys.Send("{TAB}") : If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then SendKeys.Send("{UP}")
            Else
                If DgvItem.CurrentCell.ColumnIndex = LastCol Then
                    SendKeys.Send("{HOME}")
                Else
                    If DgvItem.CurrentCell.ColumnIndex = 1 Then
                        If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then SendKeys.Send("{UP}")
                        SendKeys.Send("{RIGHT}")
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        On Error Resume Next
        ' Attached to the editing TextBox of columns 1 and 2. F3 opens the product search on the
        ' editor's text and writes the pick to both column 1 and the editor. sSrchFlg is then
        ' cleared, so a second F3 does nothing until EditingControlShowing sets it again.
        If e.KeyCode = Keys.F3 Then
            If sSrchFlg = "I" Then
                LblError.Text = sender.text
                m_srchpromas(LblError)
                DgvItem.Item(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                sender.text = LblError.Text : LblError.Text = ""
            End If : sSrchFlg = ""
        End If
    End Sub


    Private Sub CellKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        On Error Resume Next
    End Sub

    Private Sub Calc_Total()
        On Error Resume Next
        Dim Amt As Double, Dis As Double, Taxat As Double, ir As Integer, TotDis As Double, TotTax As Double
        Dim TotAmt As Double

        TotTax = 0 : TotDis = 0 : TotAmt = 0

        ' Dt is pointed at the grid's data source. Rows with a blank product code, including the
        ' new-row line, are skipped below.
        Dt = DgvItem.DataSource
        For ir = 0 To DgvItem.Rows.Count - 1
            If Len(Trim(RnullS(DgvItem(1, ir).Value))) <> 0 Then
                ' Numeric columns are rewritten through rnull so blank cells hold numbers before
                ' the arithmetic.
                DgvItem.Item(3, ir).Value = rnull(DgvItem.Item(3, ir).Value)
                DgvItem.Item(5, ir).Value = rnull(DgvItem.Item(5, ir).Value)
                DgvItem.Item(6, ir).Value = rnull(DgvItem.Item(6, ir).Value)
                DgvItem.Item(7, ir).Value = rnull(DgvItem.Item(7, ir).Value)
                DgvItem.Item(8, ir).Value = rnull(DgvItem.Item(8, ir).Value)
                DgvItem.Item(9, ir).Value = rnull(DgvItem.Item(9, ir).Value)

                DgvItem.Item(11, ir).Value = rnull(DgvItem.Item(11, ir).Value)
                DgvItem.Item(12, ir).Value = rnull(DgvItem.Item(12, ir).Value)
                DgvItem.Item(13, ir).Value = rnull(DgvItem.Item(13, ir).Value)
                DgvItem.Item(14, ir).Value = rnull(DgvItem.Item(14, ir).Value)
                DgvItem.Item(15, ir).Value = rnull(DgvItem.Item(15, ir).Value)

                ' With the first receipt type, amount = quantity (column 3) × rate (column 7).
                ' Otherwise the amount in column 16 drives the rate, which is amount ÷ quantity,
                ' with zero quantity treated as 1. For example, quantity 4 and amount 1000 give a
                ' rate of 250.
                If CmbRtyp.SelectedIndex = 0 Then
                    Amt = rnull(DgvItem.Item(3, ir).Value) * rnull(DgvItem.Item(7, ir).Value)
                    DgvItem.Item(16, ir).Value = TransformN(Amt, 12, m_IDecpos, False, "")
                Else
                    Amt = rnull(DgvItem.Item(16, ir).Value)
                    ' With inclusive tax an earlier pass has left the amount less its tax, and that
                    ' tax in column 19, so adding them gives the amount entered again (1000 + 180
                    ' gives 1180). A line not yet worked out has no tax there. The sum is rounded
                    ' as the amount is shown.
                    If ChkIncl.Checked Then Amt = Math.Round(Amt + rnull(DgvItem.Item(19, ir).Value), m_IDecpos)
                    DgvItem.Item(7, ir).Value = TransformN(Amt / IIf(rnull(DgvItem.Item(3, ir).Value) = 0, 1, rnull(DgvItem.Item(3, ir).Value)), 9, m_IDecpos, False, "")
                    DgvItem.Item(16, ir).Value = TransformN(Amt, 12, m_IDecpos, False, "")
                End If
                Dis = 0
                If ChkAfterdis.Checked = False Then Dis = Amt * CDbl(Val(Txtdisper.Text)) / 100
                Dis = Dis + ((Amt - Dis) * rnull(DgvItem.Item(13, ir).Value) / 100) + rnull(DgvItem.Item(14, ir).Value)
                If ChkAfterdis.Checked Then Dis = Dis + ((Amt - Dis) * CDbl(Val(Txtdisper.Text)) / 100)
                TotDis = TotDis + Dis

                ' Inclusive tax is taken out of amount less discount at the column 5 rate, and the
                ' amount is reduced by it. For 1180 with no discount at 18%, the taxable part is
                ' 1000, the tax is 180, and the amount becomes 1000. Exclusive tax is (amount −
                ' discount) × rate ÷ 100.
                If ChkIncl.Checked Then
                    Taxat = ((Amt - Dis) / (100 + rnull(DgvItem.Item(5, ir).Value))) * 100
                    Taxat = Amt - Dis - Taxat
                    Amt = Amt - Taxat
                Else
                    Taxat = (Amt - Dis) * rnull(DgvItem.Item(5, ir).Value) / 100
                End If

                ' Column 16 is rewritten with the amount net of inclusive tax, which is why the
                ' next pass adds column 19 back.
                DgvItem.Item(16, ir).Value = TransformN(Amt, 12, m_IDecpos, False, "")
                TotTax = TotTax + Taxat : TotAmt = TotAmt + Amt

                DgvItem(0, ir).Value = ir + 1
                ' Column 18 keeps the unrounded discount, column 19 the tax, and column 21 the
                ' line net of amount + tax − discount.
                DgvItem.Item(18, ir).Value = Dis
                DgvItem.Item(19, ir).Value = TransformN(Taxat, 10, m_IDecpos, False, "")
                DgvItem.Item(21, ir).Value = TransformN(Amt + Taxat - Dis, 10, m_IDecpos, False, "")
            End If
        Next
        LblTot.Text = TransformN(TotAmt, 12, m_IDecpos, False, "")
        LblDis.Text = TransformN(TotDis, 12, m_IDecpos, False, "")
        LblTax.Text = TransformN(TotTax, 12, m_IDecpos, False, "")
        ' Net = add − less + total − discount + tax − LblActot, rounded to a whole number. The
        ' rounding difference goes to LblCoin, so 1234.40 shows a net of 1234 and a coin of −0.40.
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + TotAmt - TotDis + TotTax - Val(LblActot.Text), 12, m_IDecpos, False, "")
        LblCoin.Text = TransformN(System.Math.Round(Val(LblNet.Text), 0) - Val(LblNet.Text), 12, m_IDecpos, False, "")
        LblNet.Text = TransformN(System.Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos, False, "")
        DgvItem.Tag = ""
    End Sub


    Private Sub DgvItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvItem.EditingControlShowing
        On Error Resume Next
        Dim IsSearchCell As Boolean
        ' The grid reuses one editing TextBox across cells. Handlers are removed before being
        ' added so that each showing leaves exactly one attachment, and only the code and name
        ' columns arm the search flag.
        IsSearchCell = ((DgvItem.CurrentCell.ColumnIndex = 1) Or (DgvItem.CurrentCell.ColumnIndex = 2)) And (TypeOf e.Control Is TextBox)
        If IsSearchCell = True Then
            sSrchFlg = "I"
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress

            RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
            AddHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
        End If
    End Sub

    Private Sub SkipSlno(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub TxtAdd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAdd.TextChanged
        On Error Resume Next
        ' Recomputes the net from the footer labels without walking the rows, using the same
        ' formula and rounding as the end of Calc_Total. The labels hold rounded shown values.
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + Val(LblTot.Text) - Val(LblDis.Text) - Val(LblActot.Text) + Val(LblTax.Text), 12, m_IDecpos, False, "")
        LblCoin.Text = TransformN(System.Math.Round(Val(LblNet.Text), 0) - Val(LblNet.Text), 12, m_IDecpos, False, "")
        LblNet.Text = TransformN(System.Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos, False, "")
    End Sub

    Private Sub TxtLess_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLess.GotFocus
        On Error Resume Next
        ' Selects the whole text on entry so typing replaces the previous value.
        TxtLess.SelectionStart = 0
        TxtLess.SelectionLength = TxtLess.Text.Length
        Application.DoEvents()
    End Sub

    Private Sub TxtLess_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLess.TextChanged
        On Error Resume Next
        ' Same recomputation as TxtAdd_TextChanged, so a change to either field updates the net
        ' and the coin difference.
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + Val(LblTot.Text) - Val(LblDis.Text) - Val(LblActot.Text) + Val(LblTax.Text), 12, m_IDecpos, False, "")
        LblCoin.Text = TransformN(System.Math.Round(Val(LblNet.Text), 0) - Val(LblNet.Text), 12, m_IDecpos, False, "")
        LblNet.Text = TransformN(System.Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos, False, "")
    End Sub

    Private Sub cmbType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbType.Validating
        On Error Resume Next
        ' Marks cmbType.Tag with "Y" before Scatter refills the form for the chosen type.
        cmbType.Tag = "Y"
        Call Scatter()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        On Error Resume Next
        ' The bill number and supplier code are both required before saving. A zero RctData.Trhvn
        ' after SaveData leaves the form as it is; otherwise it is cleared and focus returns to
        ' the voucher number.
        If Len(Trim(txtBillNo.Text)) = 0 Then MessageBox.Show("Bill No. not entered") : txtBillNo.Focus() : Exit Sub
        If Len(Trim(txtSupCode.Text)) = 0 Then MessageBox.Show("Supplier code not entered") : txtSupCode.Focus() : Exit Sub

        Call SaveData() : If RctData.Trhvn = 0 Then Exit Sub
        ClearAll() : txtVouNo.Focus()
    End Sub
End Class
