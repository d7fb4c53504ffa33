' Builds and drives the bill's item grid and packs the finished bill for saving. ClearFlex creates
' a new all-string table SpDt, binds it to DgvItem and lays out its columns. ClearAll empties
' SpDt's rows and resets the header and payment controls. DgvItem_CellValidating turns a typed
' code into a product and writes its name, rate, tax and MRP into the row. Other methods read
' cells by column position, so they rely on the order in which ClearFlex adds the columns.
' SaveData recomputes totals and calls Setdata, which writes the filled lines and the payment grid
' as XML into Billdata, and SpRct_KeyDown maps function keys onto the form's buttons.
Imports System.IO
Partial Public Class Billing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces SpDt with a new table rather than clearing the old one. Every column is
    ''' String-typed, so numbers are stored as formatted text (TransformN) and read back through
    ''' rnull or Val.
    ''' </summary>
    Private Sub ClearFlex()
        SpDt = New DataTable
        SpDt.Clear()
        SpDt.Columns.Add(New DataColumn("TRD_SNO", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_PC", GetType(String)))
        SpDt.Columns.Add(New DataColumn("PM_NM", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_QTY", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_FRQ", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_SRT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_MRP", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_DIS", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_TAX", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_TOT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_UN", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_STID", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_INV", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_DISAMT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_TAXAMT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_DEPT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_NRT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_DES", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_OCOD", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_CESS", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_CESS2", GetType(String)))
        ' The table is bound only after all columns exist, so DgvItem generates one grid column
        ' per DataColumn in the Add order above. That order fixes the Index values used elsewhere:
        ' 1 is TRD_PC, 2 PM_NM, 10 TRD_UN, 13 TRD_DISAMT.
        DgvItem.DataSource = SpDt
        ' Items are typed into the blank line KeepNewLine keeps at the end of the table.
        KeepNewLine(DgvItem)
        DgvItem.EnableHeadersVisualStyles = False
        DgvItem.ColumnHeadersDefaultCellStyle.BackColor = System.Drawing.Color.SteelBlue
        DgvItem.ColumnHeadersDefaultCellStyle.ForeColor = System.Drawing.Color.White
        ' With sorting off, clicking a header cannot reorder the bill's lines away from the order
        ' they were entered in.
        For Each ColX As DataGridViewColumn In DgvItem.Columns
            ColX.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        With DgvItem.Columns
            .Item("TRD_SNO").Width = 43
            .Item("TRD_SNO").HeaderText = "Sn"
            .Item("TRD_SNO").DisplayIndex = 0
            .Item("TRD_SNO").ReadOnly = True


            .Item("TRD_PC").Width = 135
            .Item("TRD_PC").HeaderText = "Code"
            .Item("TRD_PC").DisplayIndex = 1

            .Item("PM_NM").Width = 325
            .Item("PM_NM").HeaderText = "Product"
            .Item("PM_NM").ReadOnly = True
            .Item("PM_NM").DisplayIndex = 2


            .Item("TRD_QTY").Width = 82
            .Item("TRD_QTY").HeaderText = "Qty"
            .Item("TRD_QTY").DisplayIndex = 3
            .Item("TRD_QTY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Str gives a leading space for positive numbers, which LTrim removes. With m_IQtypos
            ' = 3, " 3" becomes "3" and the format is "N03", meaning number format with three
            ' decimals.
            .Item("TRD_QTY").DefaultCellStyle.Format = "N0" & LTrim(Str(m_IQtypos))

            .Item("TRD_FRQ").Width = 78
            .Item("TRD_FRQ").HeaderText = "Free"
            .Item("TRD_FRQ").DisplayIndex = 4
            .Item("TRD_FRQ").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_FRQ").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("TRD_FRQ").DefaultCellStyle.Format = "N0" & LTrim(Str(m_IQtypos))


            .Item("TRD_SRT").Width = 79
            .Item("TRD_SRT").HeaderText = "Rate"
            .Item("TRD_SRT").DisplayIndex = 5
            .Item("TRD_SRT").ReadOnly = True
            .Item("TRD_SRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_SRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("TRD_SRT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            ' Lastcol is the index of the last column the user enters: 4 (Free) normally, or 5
            ' (Rate) when m_Editrights unlocks the rate.
            Lastcol = 4
            If m_Editrights = True Then
                .Item("TRD_SRT").ReadOnly = False
                Lastcol = 5
            End If
            .Item("TRD_MRP").Width = 79
            .Item("TRD_MRP").HeaderText = "M.R.P"
            .Item("TRD_MRP").DisplayIndex = 6
            .Item("TRD_MRP").ReadOnly = True
            .Item("TRD_MRP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_MRP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("TRD_MRP").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            ' Edit rights also unlock M.R.P, but Lastcol stays at 5.
            If m_Editrights = True Then .Item("TRD_MRP").ReadOnly = False

            .Item("TRD_DIS").Width = 79
            .Item("TRD_DIS").HeaderText = "Dis%"
            .Item("TRD_DIS").DisplayIndex = 7
            .Item("TRD_DIS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DIS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DIS").DefaultCellStyle.Format = "###.##"
            .Item("TRD_DIS").ReadOnly = True

            .Item("TRD_TAX").Width = 79
            .Item("TRD_TAX").HeaderText = "Tax"
            .Item("TRD_TAX").Visible = True
            .Item("TRD_TAX").DisplayIndex = 8
            .Item("TRD_TAX").ReadOnly = True
            .Item("TRD_TAX").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TAX").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("TRD_TOT").Width = 100
            .Item("TRD_TOT").HeaderText = "Amount"
            .Item("TRD_TOT").DisplayIndex = 9
            .Item("TRD_TOT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TOT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("TRD_TOT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("TRD_TOT").ReadOnly = True

            .Item("TRD_UN").Width = 55
            .Item("TRD_UN").HeaderText = "UN"
            .Item("TRD_UN").DisplayIndex = 10
            .Item("TRD_UN").DefaultCellStyle.Format = "N0"
            .Item("TRD_UN").Visible = False

            .Item("TRD_STID").Width = 85
            .Item("TRD_STID").HeaderText = "STID"
            .Item("TRD_STID").DisplayIndex = 11
            .Item("TRD_STID").Visible = False
            .Item("TRD_STID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("TRD_INV").DisplayIndex = 11
            .Item("TRD_INV").Visible = False

            .Item("TRD_DISAMT").DisplayIndex = 13
            .Item("TRD_DISAMT").Visible = False
            .Item("TRD_TAXAMT").DisplayIndex = 14
            .Item("TRD_TAXAMT").Visible = False
            .Item("TRD_DEPT").DisplayIndex = 15
            .Item("TRD_DEPT").Visible = False
            .Item("TRD_NRT").Visible = False
            .Item("TRD_DES").Width = 300
            .Item("TRD_DES").HeaderText = "Description"
            .Item("TRD_DES").DisplayIndex = 16
            .Item("TRD_DES").Visible = False
            .Item("TRD_OCOD").Visible = False
            .Item("TRD_CESS").Visible = False
            .Item("TRD_CESS2").Visible = False
        End With
        ' Calc_Total runs after the grid is bound, so totals are worked out from the new, empty
        ' table.
        Calc_Total()


        ' An empty Tag marks the grid as not being saved. SaveData sets it to "Y" before its own
        ' Calc_Total call.
        DgvItem.Tag = ""
    End Sub
    ''' <summary>
    ''' Clears only the single-item entry boxes. Grid rows and bill totals are left as they are.
    ''' </summary>
    Private Sub ClearItems()
        TxtPc.Text = ""
        lblpc.Text = ""
        LblStock.Text = ""
        TxtQty.Text = ""
        TxtDes.Text = ""
    End Sub
    ''' <summary>
    ''' Calc_Total must run before Setdata, because Setdata reads its totals back from LblDis,
    ''' LblTax, LblNet, LblTot and LblBalancetopay.
    ''' </summary>
    Private Sub SaveData()
        DgvItem.Tag = "Y"
        Calc_Total()
        If Setdata() = False Then Exit Sub
    End Sub
    ''' <summary>
    ''' Fills Billdata from the grid, the total labels and the header and payment boxes. Val turns
    ''' an empty label or box into 0. The shown code always returns True.
    ''' </summary>
    Private Function Setdata() As Boolean

        Dim sw As New StringWriter
        Dim Xstr As New DataTable
        Dim sw1 As New StringWriter

        ' The grid's bound table is taken back into SpDt. WriteXml on a DataTable needs a
        ' TableName, and "Table" also names each row element in the XML.
        SpDt = DgvItem.DataSource
        SpDt.TableName = "Table"
        ' Only the table returned by FilledLines(SpDt) is serialised. That XML becomes
        ' Billdata.Orddet below.
        FilledLines(SpDt).WriteXml(sw)
        ' A bill left with a balance is the credit customer's credit bill (type 2), which the credit
        ' sales posting (GET_CREDITSALEACPOST) closes.
        Billdata.Billtype = IIf(Val(LblBalancetopay.Text) > 0.001, 1, CmbType.SelectedIndex)
        Billdata.Rc = Trim(TxtRc.Text)
        Billdata.Cuname = Cunm
        Billdata.Brcod = m_BranchCode
        Billdata.Tdisamt = Val(LblDis.Text)
        Billdata.Taxamt = Val(LblTax.Text)
        Billdata.Netamt = Val(LblNet.Text)
        Billdata.Cess = TCess
        Billdata.Cess2 = Tcess2
        Billdata.Ftyp = Cusdata.Ftyp
        Billdata.Tot = Val(LblTot.Text)


        Billdata.Balancetopay = Val(LblBalancetopay.Text)
        Billdata.CashPaid = Val(TxtCashPaid.Text)
        Billdata.Sramt = Val(LblRtn.Text)
        Billdata.Redeemed = Val(Lblredeemed.Text)
        ' Mid from position 5 drops the first four characters and keeps up to ten. For example,
        ' "SR-A12345" gives "12345". Billdata.Srno below is cut the same way from TxtCrno.
        Billdata.RedeemNo = Trim(Mid(Trim(TxtRedeem.Text), 5, 10))
        Billdata.Srno = Trim(Mid(Trim(TxtCrno.Text), 5, 10))
        ' The credit amount is the payments total plus the redeemed value, e.g. PayTot 500 and
        ' redeemed 50 give 550.
        Billdata.Cramt = PayTot + Val(Lblredeemed.Text)
        Billdata.Crcode = Trim(TxtCrCode.Text)
        Billdata.CashPartPay = Val(TxtCashPartpay.Text)
        Billdata.Mob = Trim(TxtMob.Text)
        Billdata.Orddet = sw.ToString
        Billdata.Ship1 = Trim(TxtShip1.Text)
        Billdata.Ship2 = Trim(TxtShip2.Text)
        Billdata.Ship3 = Trim(TxtShip3.Text)
        Billdata.Ship4 = Trim(TxtShip4.Text)
        Billdata.RateType = CmbRtyp.SelectedIndex
        ' The payment grid's table is serialised the same way into Billdata.Paydet.
        Xstr = DgvPay.DataSource
        Xstr.TableName = "Table"
        Xstr.WriteXml(sw1)
        Billdata.Paydet = sw1.ToString
        Return True
    End Function
    ''' <summary>
    ''' Resets the rate type, override rate, header, shipping, return, redeem and payment controls
    ''' for a new bill. SpDt.Clear removes rows but keeps the columns that ClearFlex set up.
    ''' </summary>
    Private Sub ClearAll()
        CmbRtyp.SelectedIndex = 0
        Me.ChangedRate = 0
        Me.Hfil = ""
        Me.ICardno = ""
        TxtRate.Text = ""
        TxtShip1.Text = ""
        TxtShip2.Text = ""
        TxtShip3.Text = ""
        TxtShip4.Text = ""
        TxtRate.TabStop = False
        FraSr.Visible = False
        FraRedeem.Visible = False
        LblRtn.Text = ""
        Lblredeemed.Text = ""
        TxtCrno.Text = ""
        TxtRedeem.Text = ""

        LblDnet.Text = ""
        LblTax.Text = ""
        LblColtot.Text = ""
        LblDis.Text = ""
        LblNet.Text = ""
        LblTot.Text = ""
        LblPoint.Text = ""
        TxtMob.Text = ""
        LblBalancetopay.Text = ""
        TxtCashPaid.Text = ""
        TxtCrCode.Text = ""
        LblCrcode.Text = ""
        TxtCashPartpay.Text = ""
        TxtCoCashPer.Text = ""
        TxtCrCode.Text = ""
        TxtCashPartpay.Text = ""
        TxtCoCashPer.Text = ""
        TxtRate.Text = ""
        LblCrcode.Text = ""
        TxtRc.Text = ""
        LblRc.Text = ""
        CmbType.SelectedIndex = 0
        ' The currency picker returns to the base currency only when multiple currencies are
        ' enabled.
        If Sysc.MultipleCurrency = True Then CmbCurrency.SelectedIndex = Me.BaseCurIndx
        SpDt.Clear()
        DgvItem.DataSource = SpDt

    End Sub
    Private Sub DgvItem_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellDoubleClick

    End Sub

    ''' <summary>
    ''' Loads row Slno back into the entry fields for editing. Cells are read by position, so this
    ''' depends on ClearFlex's column order. Product details are scattered only when the product
    ''' master has the code.
    ''' </summary>
    Private Sub GetDetails(ByVal Slno As Integer)
        TxtPc.Text = Trim(RnullS(DgvItem.Item(1, Slno).Value))
        PmUn = rnull(DgvItem.Item(10, Slno).Value)
        PackId = rnull(DgvItem.Item(13, Slno).Value)
        TxtPc.Tag = "Y"
        ProDataFn.GetProMas(TxtPc.Text, ProData)
        Proediting = True
        If ProData.CPM_EXIST = True Then ScatterItemdetails()
    End Sub

    ''' <summary>
    ''' Clears the error icon and text each time a cell is left. Any exception here is ignored.
    ''' </summary>
    Private Sub DgvItem_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellLeave
        Try
            ErrMsg.SetError(LblError, "")
            LblError.Text = ""
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Column 1 turns a typed code into a product. Columns 3 and 4 (Qty, Free) reject negative
    ''' values. Any exception in this handler is swallowed, so the edit is then accepted without
    ''' further checks.
    ''' </summary>
    Private Sub DgvItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvItem.CellValidating
        Try
            Select Case e.ColumnIndex
                Case 1 'Product Code
                    ' A blank code lets the cell be left without any lookup.
                    If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub
                    ' An exchange slip "#n" is exchange n's product at its EX_RATE, as in
                    ' TxtPc_Validating. An n with no exchange goes on to the barcode lookup.
                    TxtPc.Text = Trim(RnullS(e.FormattedValue))
                    ' ChangedRate is reset before TakeExchange, so only an exchange slip can set
                    ' the override rate that replaces the price further down.
                    ChangedRate = 0
                    TakeExchange()
                    ' The typed text is turned into the product code for the current Stid before
                    ' the product master is read.
                    TxtPc.Text = ProDataFn.GetBarcode(Trim(TxtPc.Text), Stid, "")
                    ProDataFn.GetProMas(TxtPc.Text, ProData)

                    ' When the code is unknown, the search dialog opens with the typed text and
                    ' returns its choice in LblError.Text. That choice is written into the cell
                    ' and the edit is cancelled. The queued Enter makes the grid commit the cell
                    ' again, so this event runs once more with the chosen code.
                    If ProData.CPM_EXIST = False Then
                        If Not Len(Trim(e.FormattedValue)) = 0 Then
                            LblError.Text = e.FormattedValue
                            m_srchpromas(LblError)
                            DgvItem.Item(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                            DgvItem.RefreshEdit()
                            If Not Len(Trim(LblError.Text)) = 0 Then System.Windows.Forms.SendKeys.Send("{Enter}")
                            LblError.Text = ""
                            e.Cancel = True
                            Exit Sub
                        End If
                    Else
                        DgvItem.Item(1, e.RowIndex).Value = TxtPc.Text
                        DgvItem.RefreshEdit()
                        ' Mono puts the typed text (a barcode, an exchange slip "#n") back into the cell
                        ' after this event, so the product's code is written into it once the edit has ended.
                        Dim Pc As String = TxtPc.Text
                        DgvItem.BeginInvoke(New MethodInvoker(Sub() DgvItem.Item(1, e.RowIndex).Value = Pc))
                        DgvItem.Item(2, e.RowIndex).Value = ProData.CPM_NM
                        ' Prices are reloaded only when the typed text differs from TRD_OCOD, the
                        ' text last accepted in this row. For example, validating "123" again
                        ' keeps rates edited by hand, while typing "456" reloads them.
                        If Trim(RnullS(DgvItem.Rows(e.RowIndex).Cells("TRD_OCOD").Value)) <> Trim(RnullS(e.FormattedValue)) Then
                            ' The rate type picks the price: index 0 uses CPM_SRT, 1 uses Cpm_Wrt,
                            ' and anything else uses Cpm_Crt.
                            If CmbRtyp.SelectedIndex = 0 Then
                                DgvItem.Rows(e.RowIndex).Cells("TRD_SRT").Value = TransformN(rnull(ProData.CPM_SRT), 9, m_IDecpos, False, "")
                            ElseIf CmbRtyp.SelectedIndex = 1 Then
                                DgvItem.Rows(e.RowIndex).Cells("TRD_SRT").Value = TransformN(rnull(ProData.Cpm_Wrt), 9, m_IDecpos, False, "")
                            Else
                                DgvItem.Rows(e.RowIndex).Cells("TRD_SRT").Value = TransformN(rnull(ProData.Cpm_Crt), 9, m_IDecpos, False, "")
                            End If
                            ' A nonzero ChangedRate from an exchange slip overrides the price
                            ' chosen by rate type.
                            If Not ChangedRate = 0 Then DgvItem.Rows(e.RowIndex).Cells("TRD_SRT").Value = TransformN(ChangedRate, 9, m_IDecpos, False, "")
                            ' Tax is stored with two decimals, unlike the rates, which use
                            ' m_IDecpos.
                            DgvItem.Rows(e.RowIndex).Cells("TRD_TAX").Value = TransformN(rnull(ProData.Cpm_Tps), 6, 2, False, "")
                            DgvItem.Rows(e.RowIndex).Cells("TRD_MRP").Value = TransformN(rnull(ProData.CPM_MRP), 9, m_IDecpos, False, "")
                        End If

                        ' The typed text is recorded here for the reload check above.
                        DgvItem.Rows(e.RowIndex).Cells("TRD_OCOD").Value = Trim(RnullS(e.FormattedValue))
                        DgvItem.Rows(e.RowIndex).Cells("TRD_STID").Value = Me.Stid
                        DgvItem.Rows(e.RowIndex).Cells("TRD_CESS").Value = ProData.Cess
                        DgvItem.Rows(e.RowIndex).Cells("TRD_DEPT").Value = ProData.Cpm_Dept
                        DgvItem.Rows(e.RowIndex).Cells("TRD_CESS2").Value = ProData.Cess2
                        Me.Showstock(1, 0)
                        FraStock.Visible = True
                    End If
                Case 3, 4
                    ' Zero is accepted. Only a negative quantity or free quantity keeps the user
                    ' in the cell.
                    If rnull(e.FormattedValue) < 0 Then
                        e.Cancel = True
                        Exit Sub
                    End If

            End Select
        Catch ex As Exception
        End Try
    End Sub


    Private Sub Billing_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each time the form is activated, it returns to its normal window size.
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub Billing_CursorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.CursorChanged

    End Sub
    ''' <summary>
    ''' On Yes, the customer display shows a closing message, and the form is disposed.
    ''' </summary>
    Private Sub SpRct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            ' Each half is padded with 20 spaces and cut to 20 characters, so the display gets two
            ' fixed 20-character lines.
            PoleDisplay(Mid("       COUNTER" & StrDup(20, " "), 1, 20) & Mid("       CLOSED" & StrDup(20, " "), 1, 20), 0)
            ' Validation is switched off so that cell and control Validating handlers do not run
            ' while the form is being disposed.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Dispose()

        Else
            ' On No, the entry panels are enabled again, the cash panel is hidden, and closing is
            ' cancelled.
            AltTop.Enabled = True
            AltGrid.Enabled = True
            Altbot.Enabled = True
            AltCash.Visible = False
            e.Cancel = True
        End If

    End Sub

    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then 'Escape
            ' FormClosing asks for confirmation.
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Buttons and grids keep their own Enter behaviour. In every other control, Enter
            ' moves focus on like Tab.
            If TypeOf (Me.ActiveControl) Is Button Or TypeOf (Me.ActiveControl) Is DataGridView Then Exit Sub
            SendKeys.Send("{tab}")
        ElseIf e.KeyCode = Keys.F1 Then

            ' Printing is offered only when the net amount is nonzero.
            If Not Val(LblNet.Text) = 0 Then BtnPrint_Click(Me, e)
        ElseIf e.KeyCode = Keys.F2 Then
            If AltCash.Visible Then BtnCashOk_Click(Me, e)
        ElseIf e.KeyCode = Keys.F5 Then
            If MsgBox("Do You Want to Clear", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                ' ClearFlex builds a new empty table, so every entered line is dropped.
                ClearFlex()
            End If
            Exit Sub
        ElseIf e.KeyCode = Keys.F4 Then 'Save

            Btnsave_Click(Me, e)
        ElseIf e.KeyCode = Keys.F9 Then
            CmdCust_Click(Me, e)
        ElseIf e.Alt = True And e.KeyCode = Keys.F10 Then
            If AltCash.Visible Then
                BtnRedeem_Click(Me, e)
                TxtRedeem.Focus()
            Else
            End If
        ElseIf e.KeyCode = Keys.F10 Then
            If AltCash.Visible Then
                CmdSr_Click(Me, e)
                TxtCrno.Focus()
            Else
            End If
        ElseIf e.KeyCode = Keys.F11 Then
            CmdSrpay_Click(Me, e)
            Exit Sub
        ElseIf e.KeyCode = Keys.F6 Then
            BtnUpdate_Click(Me, e)

        ElseIf e.Alt = True And e.KeyCode = Keys.F12 Then

            ' Pending messages are processed before the hold-bill panel opens and takes focus.
            System.Windows.Forms.Application.DoEvents()
            BtnHd_Click(Me, e)
            TxtHdBillno.Focus()
            Exit Sub

        ElseIf e.KeyCode = Keys.F7 Then
            ' F7 moves focus to the product code box only while the top panel is shown and the box
            ' is enabled.
            If AltTop.Visible And TxtPc.Enabled Then TxtPc.Focus()
            Exit Sub
        ElseIf e.KeyCode = (Keys.C Or Keys.Alt) Then
            Btnsave_Click(Me, e)
        End If
    End Sub
    Private Sub QtyPlus()

    End Sub
    Private Sub QtyMinus()

    End Sub


    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub

End Class
