' Works out the goods receipt's line and bill totals from the item grid, and handles the save,
' update and field events around them. Calc_Total walks every filled row, fixes its amount,
' discount chain, GST split and cess, and writes them back into grid columns. It also adds each
' row into five rate buckets and fills the summary labels and the rounded net with its coin
' adjustment. The TxtAdd and TxtLess handlers redo only the net from those labels, and the save
' check reads columns 16, 18 and 19, so both depend on Calc_Total having run since the last edit.
' Save and update run different checks before the same SaveData call, then act only when
' RctData.Trhvn comes back nonzero.
Partial Public Class GRct
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Rebuilds every total from scratch on each call, so all accumulators are zeroed first;
    ''' nothing carries over from a previous call except what the grid cells hold.
    ''' </summary>
    Private Sub Calc_Total()
        On Error Resume Next
        Dim Netqty As Double
        Dim i As Integer
        Dim Netamt As Double, Tax As Double
        Dim netval As Double
        Dim Ftot As Double
        Dim Fdis As Double
        Dim FQty As Double
        Dim ftax As Double
        Dim Nettot As Double
        netval = 0
        Ftot = 0
        Fdis = 0
        FQty = 0
        ' Five buckets keyed by the column 5 rate: index 0 for rate 0, 1 for 5, 2 for 12, 3 for 18
        ' and 4 for 28. A row with any other rate still counts in the bill totals but lands in no
        ' bucket, so the bucket sums can then fall short of LblTot and LblTax.
        For i = 0 To 4
            Tsgstamt(i) = 0
            Tcgstamt(i) = 0
            Tigstamt(i) = 0
            Tcess(i) = 0
            Tcess2(i) = 0
            Ttaxble(i) = 0
        Next
        Sgstamt = 0
        Cgstamt = 0
        Igstamt = 0
        Cess = 0
        Cess2 = 0
        Dt = DgvItem.DataSource
        For i = 0 To DgvItem.Rows.Count - 1
            ' Rows whose column 1 is blank are skipped entirely: they get no serial number, no
            ' write-backs and no share of any total.
            If Len(Trim(RnullS(DgvItem(1, i).Value))) <> 0 Then
                Netamt = 0
                ' Each numeric cell is written back through rnull, so later reads, the save check
                ' and the saved row all see the normalised value rather than what was typed or
                ' left empty.
                DgvItem.Rows(i).Cells("TRD_QTY").Value = rnull(DgvItem.Rows(i).Cells("TRD_QTY").Value)
                DgvItem.Rows(i).Cells("TRD_PTAX").Value = rnull(DgvItem.Rows(i).Cells("TRD_PTAX").Value)
                DgvItem.Rows(i).Cells("TRD_TPS").Value = rnull(DgvItem.Rows(i).Cells("TRD_TPS").Value)
                DgvItem.Rows(i).Cells("TRD_PRT").Value = rnull(DgvItem.Rows(i).Cells("TRD_PRT").Value)
                DgvItem.Rows(i).Cells("TRD_MRP").Value = rnull(DgvItem.Rows(i).Cells("TRD_MRP").Value)
                DgvItem.Rows(i).Cells("TRD_SRT").Value = rnull(DgvItem.Rows(i).Cells("TRD_SRT").Value)
                DgvItem.Rows(i).Cells("TRD_FRQ").Value = rnull(DgvItem.Rows(i).Cells("TRD_FRQ").Value)
                DgvItem.Rows(i).Cells("TRD_REPL").Value = rnull(DgvItem.Rows(i).Cells("TRD_REPL").Value)
                DgvItem.Rows(i).Cells("TRD_DIS").Value = rnull(DgvItem.Rows(i).Cells("TRD_DIS").Value)
                DgvItem.Rows(i).Cells("TRD_DIS2").Value = rnull(DgvItem.Rows(i).Cells("TRD_DIS2").Value)
                DgvItem.Rows(i).Cells("TRD_SHO").Value = rnull(DgvItem.Rows(i).Cells("TRD_SHO").Value)
                DgvItem.Rows(i).Cells("TRD_TOT").Value = rnull(DgvItem.Rows(i).Cells("TRD_TOT").Value)
                DgvItem.Rows(i).Cells("TRD_TAXAMT").Value = rnull(DgvItem.Rows(i).Cells("TRD_TAXAMT").Value)
                DgvItem.Rows(i).Cells("TRD_NET").Value = rnull(DgvItem.Rows(i).Cells("TRD_NET").Value)
                DgvItem.Rows(i).Cells("TRD_MRPMAR").Value = rnull(DgvItem.Rows(i).Cells("TRD_MRPMAR").Value)
                DgvItem.Rows(i).Cells("TRD_SRTMAR").Value = rnull(DgvItem.Rows(i).Cells("TRD_SRTMAR").Value)
                DgvItem.Rows(i).Cells("TRD_ADDDISAMT").Value = rnull(DgvItem.Rows(i).Cells("TRD_ADDDISAMT").Value)
                DgvItem.Rows(i).Cells("TRD_CESS").Value = rnull(DgvItem.Rows(i).Cells("TRD_CESS").Value)
                DgvItem.Rows(i).Cells("TRD_CESS2").Value = rnull(DgvItem.Rows(i).Cells("TRD_CESS2").Value)
                DgvItem.Rows(i).Cells("TRD_CESSAMT").Value = rnull(DgvItem.Rows(i).Cells("TRD_CESSAMT").Value)
                DgvItem.Rows(i).Cells("TRD_CESSAMT2").Value = rnull(DgvItem.Rows(i).Cells("TRD_CESSAMT2").Value)
                ' Index 0 always recomputes the amount as column 3 times column 7. Any other index
                ' treats a nonzero column 16 as the entered amount and derives column 7 from it,
                ' e.g. 1180 over quantity 10 gives 118; a zero column 3 divides by 1 instead.
                If CmbRtyp.SelectedIndex = 0 Then
                    Netamt = rnull(DgvItem(3, i).Value) * rnull(DgvItem(7, i).Value)
                    DgvItem(16, i).Value = TransformN(Netamt, 12, m_IDecpos)
                Else
                    If rnull(DgvItem(16, i).Value) <> 0 Then
                        Netamt = rnull(DgvItem(16, i).Value)
                        ' For inclusive prices an earlier pass has left the amount less its tax,
                        ' and in TRD_TXBLE the taxable value whose tax at the column 5 rate is what
                        ' was taken out, so adding that tax gives the amount entered again (1000 +
                        ' 1000 * 18 / 100 gives 1180). A line not yet worked out has no taxable
                        ' value there. The sum is rounded as the amount is shown.
                        If ChkIncl.Checked = True Then Netamt = Math.Round(Netamt + rnull(DgvItem.Rows(i).Cells("TRD_TXBLE").Value) * rnull(DgvItem(5, i).Value) / 100, m_IDecpos)
                        DgvItem(7, i).Value = TransformN(Netamt / IIf(rnull(DgvItem(3, i).Value) = 0, 1, rnull(DgvItem(3, i).Value)), 9, m_IDecpos)
                        DgvItem(16, i).Value = TransformN(Netamt, 12, m_IDecpos)
                    Else
                        Netamt = rnull(DgvItem(3, i).Value) * rnull(DgvItem(7, i).Value)
                        DgvItem(16, i).Value = TransformN(Netamt, 12, m_IDecpos)
                    End If
                End If
                ' Tax holds the line's discount here, not tax, and the order of steps changes the
                ' result. Take amount 1000, bill 10%, column 13 at 5% and column 14 at 20.
                ' Unchecked gives 100 + 45 + 20 = 165. Checked gives 50 + 20, then 10% of the
                ' remaining 930, for 163.
                Tax = 0
                If ChkAfterdis.Checked = False Then
                    Tax = Netamt * Val(Txtdisper.Text) / 100
                End If
                Tax = Tax + (Netamt - Tax) * rnull(DgvItem(13, i).Value) / 100
                Tax = Tax + rnull(DgvItem(14, i).Value)
                If ChkAfterdis.Checked = True Then
                    Tax = Tax + (Netamt - Tax) * Val(Txtdisper.Text) / 100
                End If
                Fdis = Fdis + Tax
                ' Inclusive prices have the rate backed out of the discounted amount. For 1180 at
                ' 18%, 1180 / 118 * 100 gives taxable 1000 and tax 180, and Netamt drops by the
                ' tax to 1000. Exclusive prices add column 5 percent of the discounted amount on
                ' top.
                If ChkIncl.Checked = True Then
                    Nettot = (Netamt - Tax) / ((100 + rnull(DgvItem(5, i).Value))) * 100
                    Nettot = Netamt - Tax - Nettot
                    Netamt = Netamt - Nettot
                Else
                    Nettot = ((Netamt - Tax) * rnull((DgvItem(5, i).Value))) / 100
                End If
                Sgstamt = 0
                Cgstamt = 0
                Igstamt = 0
                Cess = 0
                Cess2 = 0
                ' Cess is a percentage (column 25) of the taxable value, while Cess2 is a per-unit
                ' amount multiplied by the quantity.
                Cess = (Netamt - Tax) * rnull(DgvItem(25, i).Value) / 100
                Cess2 = rnull(DgvItem.Rows(i).Cells("TRD_QTY").Value) * rnull(DgvItem.Rows(i).Cells("TRD_CESS2").Value)
                Nettot = Math.Round(Nettot, m_IDecpos)
                ' With Csuftyp 0 the tax is split into two halves, each rounded, and the total is
                ' reset to twice the half. SGST plus CGST then equals the stored tax exactly,
                ' though that total can move by one rounding step from the unsplit figure. Any
                ' other value puts the whole tax into IGST.
                If Supdata.Csuftyp = 0 Then
                    Sgstamt = Math.Round(Nettot / 2, m_IDecpos)
                    Nettot = Sgstamt * 2
                    Cgstamt = Nettot - Sgstamt
                Else
                    Igstamt = Nettot
                End If
                Sgstamt = Math.Round(Sgstamt, m_IDecpos)
                Cgstamt = Math.Round(Cgstamt, m_IDecpos)
                Igstamt = Math.Round(Igstamt, m_IDecpos)
                ' Bucket 0 collects only taxable value and cess; a zero rate gives zero tax, so
                ' its GST labels stay at zero.
                If rnull(DgvItem(5, i).Value) = 0 Then
                    Ttaxble(0) = Ttaxble(0) + (Netamt - Tax)
                    Tcess(0) = Tcess(0) + Cess
                    Tcess2(0) = Tcess2(0) + Cess2
                End If
                If rnull(DgvItem(5, i).Value) = 5 Then
                    Ttaxble(1) = Ttaxble(1) + (Netamt - Tax)
                    Tcess(1) = Tcess(1) + Cess
                    Tcess2(1) = Tcess2(1) + Cess2
                    Tsgstamt(1) = Tsgstamt(1) + Sgstamt
                    Tcgstamt(1) = Tcgstamt(1) + Cgstamt
                    Tigstamt(1) = Tigstamt(1) + Igstamt
                End If
                If rnull(DgvItem(5, i).Value) = 12 Then
                    Ttaxble(2) = Ttaxble(2) + (Netamt - Tax)
                    Tcess(2) = Tcess(2) + Cess
                    Tcess2(2) = Tcess2(2) + Cess2
                    Tsgstamt(2) = Tsgstamt(2) + Sgstamt
                    Tcgstamt(2) = Tcgstamt(2) + Cgstamt
                    Tigstamt(2) = Tigstamt(2) + Igstamt
                End If
                If rnull(DgvItem(5, i).Value) = 18 Then
                    Ttaxble(3) = Ttaxble(3) + (Netamt - Tax)
                    Tcess(3) = Tcess(3) + Cess
                    Tcess2(3) = Tcess2(3) + Cess2
                    Tsgstamt(3) = Tsgstamt(3) + Sgstamt
                    Tcgstamt(3) = Tcgstamt(3) + Cgstamt
                    Tigstamt(3) = Tigstamt(3) + Igstamt
                End If
                If rnull(DgvItem(5, i).Value) = 28 Then
                    Ttaxble(4) = Ttaxble(4) + (Netamt - Tax)
                    Tcess(4) = Tcess(4) + Cess
                    Tcess2(4) = Tcess2(4) + Cess2
                    Tsgstamt(4) = Tsgstamt(4) + Sgstamt
                    Tcgstamt(4) = Tcgstamt(4) + Cgstamt
                    Tigstamt(4) = Tigstamt(4) + Igstamt
                End If
                ' TRD_TXBLE is what the inclusive branch above reads back on the next call. Column
                ' 16 now holds the amount less its tax for inclusive prices.
                DgvItem.Rows(i).Cells("TRD_CESSAMT").Value = Cess
                DgvItem.Rows(i).Cells("TRD_CESSAMT2").Value = Cess2
                DgvItem.Rows(i).Cells("TRD_SGSTAMT").Value = Sgstamt
                DgvItem.Rows(i).Cells("TRD_CGSTAMT").Value = Cgstamt
                DgvItem.Rows(i).Cells("TRD_IGSTAMT").Value = Igstamt
                DgvItem.Rows(i).Cells("TRD_TXBLE").Value = Netamt - Tax
                DgvItem(16, i).Value = TransformN(Netamt, 12, m_IDecpos)
                ' The extra discount amount joins the line discount and Fdis only after taxable
                ' value, GST and cess are fixed. It lowers what is payable but not the tax.
                Tax = Tax + rnull(DgvItem.Rows(i).Cells("TRD_ADDDISAMT").Value)
                Fdis = Fdis + rnull(DgvItem.Rows(i).Cells("TRD_ADDDISAMT").Value)
                ' The line tax shown in column 19 and summed into LblTax includes both cess
                ' amounts.
                Nettot = Nettot + Cess + Cess2
                netval = netval + Nettot
                FQty = FQty + rnull((DgvItem.Rows(i).Cells("TRD_QTY").Value))
                Ftot = Ftot + Netamt
                ' The serial comes from the grid position, so a blank row in between leaves a gap
                ' in the numbering.
                DgvItem(0, i).Value = i + 1
                DgvItem(18, i).Value = Tax
                DgvItem(19, i).Value = TransformN(Nettot, 10, m_IDecpos)
                ' Column 21 is the line net: the amount plus tax, less every discount.
                DgvItem(21, i).Value = TransformN(Netamt + Nettot - Tax, 10, m_IDecpos)
            End If
        Next
        LblTot.Text = TransformN(Ftot, 12, m_IDecpos)
        LblDis.Text = TransformN(Fdis, 12, m_IDecpos)
        LblTax.Text = TransformN(netval, 12, m_IDecpos)
        ' Net is additions minus deductions plus gross, minus discount, plus tax, minus LblActot.
        ' Coin is the rounded value minus the unrounded one: 1234.60 gives 1235 with coin 0.40,
        ' and 1234.40 gives 1234 with coin -0.40. Under Math.Round's default, an exact .5 goes to
        ' the even whole number.
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + Ftot - Fdis + netval - Val(LblActot.Text), 12, m_IDecpos)
        LblCoin.Text = TransformN(Math.Round(Val(LblNet.Text), 0) - Val(LblNet.Text), 12, m_IDecpos)
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos)
        LblQty.Text = TransformN(FQty, 12, m_IQtypos)
        '-taxable 
        DgvItem.Tag = ""
        ' Each bucket is shown on its own label, followed by the sum of all five.
        LblTxble0.Text = TransformN(Ttaxble(0), 12, m_IDecpos)
        LblTxble1.Text = TransformN(Ttaxble(1), 12, m_IDecpos)
        LblTxble2.Text = TransformN(Ttaxble(2), 12, m_IDecpos)
        LblTxble3.Text = TransformN(Ttaxble(3), 12, m_IDecpos)
        LblTxble4.Text = TransformN(Ttaxble(4), 12, m_IDecpos)
        LblTotTxble.Text = TransformN(Ttaxble(0) + Ttaxble(1) + Ttaxble(2) + Ttaxble(3) + Ttaxble(4), 12, m_IDecpos)
        '-sgst
        LblSgst0.Text = TransformN(Tsgstamt(0), 12, m_IDecpos)
        LblSgst1.Text = TransformN(Tsgstamt(1), 12, m_IDecpos)
        LblSgst2.Text = TransformN(Tsgstamt(2), 12, m_IDecpos)
        LblSgst3.Text = TransformN(Tsgstamt(3), 12, m_IDecpos)
        LblSgst4.Text = TransformN(Tsgstamt(4), 12, m_IDecpos)
        LblTotSgst.Text = TransformN(Tsgstamt(0) + Tsgstamt(1) + Tsgstamt(2) + Tsgstamt(3) + Tsgstamt(4), 12, m_IDecpos)
        '-cgst
        LblCgst0.Text = TransformN(Tcgstamt(0), 12, m_IDecpos)
        LblCgst1.Text = TransformN(Tcgstamt(1), 12, m_IDecpos)
        LblCgst2.Text = TransformN(Tcgstamt(2), 12, m_IDecpos)
        LblCgst3.Text = TransformN(Tcgstamt(3), 12, m_IDecpos)
        LblCgst4.Text = TransformN(Tcgstamt(4), 12, m_IDecpos)
        LblTotCgst.Text = TransformN(Tcgstamt(0) + Tcgstamt(1) + Tcgstamt(2) + Tcgstamt(3) + Tcgstamt(4), 12, m_IDecpos)
        '-igst
        Lbligst0.Text = TransformN(Tigstamt(0), 12, m_IDecpos)
        Lbligst1.Text = TransformN(Tigstamt(1), 12, m_IDecpos)
        Lbligst2.Text = TransformN(Tigstamt(2), 12, m_IDecpos)
        Lbligst3.Text = TransformN(Tigstamt(3), 12, m_IDecpos)
        Lbligst4.Text = TransformN(Tigstamt(4), 12, m_IDecpos)
        LblTotIgst.Text = TransformN(Tigstamt(0) + Tigstamt(1) + Tigstamt(2) + Tigstamt(3) + Tigstamt(4), 12, m_IDecpos)
        '-cess 
        LblCess0.Text = TransformN(Tcess(0), 12, m_IDecpos)
        LblCess1.Text = TransformN(Tcess(1), 12, m_IDecpos)
        LblCess2.Text = TransformN(Tcess(2), 12, m_IDecpos)
        LblCess3.Text = TransformN(Tcess(3), 12, m_IDecpos)
        LblCess4.Text = TransformN(Tcess(4), 12, m_IDecpos)
        LblTotCess.Text = TransformN(Tcess(0) + Tcess(1) + Tcess(2) + Tcess(3) + Tcess(4), 12, m_IDecpos)
        '-cess2 
        LblCess20.Text = TransformN(Tcess2(0), 12, m_IDecpos)
        LblCess21.Text = TransformN(Tcess2(1), 12, m_IDecpos)
        LblCess22.Text = TransformN(Tcess2(2), 12, m_IDecpos)
        LblCess23.Text = TransformN(Tcess2(3), 12, m_IDecpos)
        LblCess24.Text = TransformN(Tcess2(4), 12, m_IDecpos)
        LblTotcess2.Text = TransformN(Tcess2(0) + Tcess2(1) + Tcess2(2) + Tcess2(3) + Tcess2(4), 12, m_IDecpos)
    End Sub
    ''' <summary>
    ''' Only for columns 1 and 2, and only when the editor is a TextBox, does this set sSrchFlg to
    ''' "I" and attach the custom key handlers.
    ''' </summary>
    Private Sub DgvItem_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DgvItem.EditingControlShowing
        On Error Resume Next
        Dim CBoxColumnValid As Integer
        If (DgvItem.CurrentCell.ColumnIndex = 1 Or DgvItem.CurrentCell.ColumnIndex = 2) AndAlso TypeOf e.Control Is TextBox Then
            CBoxColumnValid = 1
        Else
            CBoxColumnValid = 0
        End If
        If CBoxColumnValid Then
            sSrchFlg = "I"
            ' Removing each handler before adding it keeps one subscription per event when the
            ' grid hands back the same editing control on later edits.
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress '-user defined
            RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf Me.CellKeyDown '-user defined
            AddHandler CType(e.Control, TextBox).KeyDown, AddressOf Me.CellKeyDown

        End If
    End Sub
    Private Sub SkipSlno(sender As Object, e As EventArgs)
    End Sub
    Private Sub TxtAdd_TextChanged(sender As Object, e As EventArgs) Handles TxtAdd.TextChanged
        On Error Resume Next
        ' Uses the same net and coin formula as Calc_Total but reads the labels instead of walking
        ' the grid. The result is only as current as the labels Calc_Total last wrote.
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + Val(LblTot.Text) - Val(LblDis.Text) - Val(LblActot.Text) + Val(LblTax.Text), 12, m_IDecpos)
        LblCoin.Text = TransformN(Math.Round(Val(LblNet.Text), 0) - Val(LblNet.Text), 12, m_IDecpos)
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos)
    End Sub
    Private Sub TxtLess_GotFocus(sender As System.Object, e As System.EventArgs) Handles TxtLess.GotFocus
        On Error Resume Next
        ' Selecting the whole text means the first keystroke replaces the old value instead of
        ' adding to it.
        TxtLess.SelectionStart = 0
        TxtLess.SelectionLength = TxtLess.Text.Length
        Application.DoEvents()
    End Sub
    Private Sub TxtLess_TextChanged(sender As Object, e As EventArgs) Handles TxtLess.TextChanged
        On Error Resume Next
        ' Mirrors TxtAdd_TextChanged, so a change to either box gives the same net.
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + Val(LblTot.Text) - Val(LblDis.Text) - Val(LblActot.Text) + Val(LblTax.Text), 12, m_IDecpos)
        LblCoin.Text = TransformN(Math.Round(Val(LblNet.Text), 0) - Val(LblNet.Text), 12, m_IDecpos)
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos)
    End Sub
    Private Sub cmbType_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmbType.Validating
        On Error Resume Next
        cmbType.Tag = "Y"
        Scatter()
    End Sub
    ''' <summary>
    ''' The bill number and supplier code are checked first, then every filled row's landed cost.
    ''' SaveData runs only if all of them pass.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        On Error Resume Next

        Dim Sellrate As Double, sgst As Double
        Dim i As Integer, Itmamt As Double

        If Len(Trim(txtBillNo.Text)) = 0 Then
            MessageBox.Show("Bill No. not entered")
            txtBillNo.Focus()
            Exit Sub
        End If
        If Len(Trim(txtSupCode.Text)) = 0 Then
            MessageBox.Show("Supplier code not entered")
            txtSupCode.Focus()
            Exit Sub
        End If
        '-check slrt less than buying rate 
        '- sgt amt newq * (brt+gst)
        '-selling rate = sgt amt / ( new q + fq) / (pt + ps)
        For i = 0 To DgvItem.Rows.Count - 1
            If Len(Trim(RnullS(DgvItem(1, i).Value))) <> 0 Then
                ' Spreads the bill-level additions, deductions and expenses over this item in
                ' proportion to its net value. The result is divided by column 3 plus column 11 (1
                ' when both are zero) to give a per-unit landed cost. Example: item 1000, bill ratio 1.05, quantities 10
                ' + 0 gives 105. A selling rate of 105 or less blocks the save.
                Itmamt = rnull(DgvItem(16, i).Value) + rnull(DgvItem(19, i).Value) - rnull(DgvItem(18, i).Value)
                ' At this point Sellrate holds the bill's grand total including expenses, not a
                ' rate. Dividing it by gross less discount plus tax gives the ratio used below.
                Sellrate = Val(LblTot.Text) + Val(TxtAdd.Text) - Val(TxtLess.Text) - Val(LblDis.Text) + Val(LblTax.Text) + Val(TxtExp.Text)
                Itmamt = (Sellrate / (Val(LblTot.Text) - Val(LblDis.Text) + Val(LblTax.Text))) * Itmamt
                Itmamt = Math.Round(Itmamt / IIf(rnull(DgvItem(3, i).Value) + rnull(DgvItem(11, i).Value) = 0, 1, rnull(DgvItem(3, i).Value) + rnull(DgvItem(11, i).Value)), m_IDecpos)
                ' The first failing row ends the loop and nothing is saved. The check relies on
                ' columns 16, 18 and 19 as Calc_Total last left them.
                If rnull(DgvItem.Rows(i).Cells("TRD_SRT").Value) <= Itmamt Then
                    MsgBox("Selling Rate is Less than Buying Rate for item " & Trim(RnullS(DgvItem(2, i).Value)))
                    DgvItem.Focus()
                    Exit Sub
                End If
            End If
        Next
        SaveData()
        ' The form is cleared only when SaveData leaves RctData.Trhvn nonzero; otherwise every
        ' entry stays for correction.
        If RctData.Trhvn <> 0 Then
            ClearAll()
            txtVouNo.Focus()
        End If
    End Sub
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpdate.Click
        On Error Resume Next

        Dim dt As New DataTable

        ' DefaultButton2 makes No the default, so pressing Enter at the prompt cancels the update.
        If MsgBox("Confirm Y/N", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
            Exit Sub
        End If


        If Len(Trim(txtBillNo.Text)) = 0 Then
            MessageBox.Show("Bill No. not entered")
            txtBillNo.Focus()
            Exit Sub
        End If
        If Len(Trim(txtSupCode.Text)) = 0 Then
            MessageBox.Show("Supplier code not entered")
            txtSupCode.Focus()
            Exit Sub
        End If
        ' CheckDuplicate gets the supplier code, the bill number and the bill date as yyyy-MM-dd.
        ' A nonzero result is shown as the GRN number already holding this bill and blocks the
        ' update. Unlike save, update skips the selling-rate check.
        RctData.OldGrn = RctdataFn.CheckDuplicate(Trim(txtSupCode.Text), Trim(txtBillNo.Text), Format(DtpBdt.Value, "yyyy-MM-dd"))
        If RctData.OldGrn <> 0 Then
            MsgBox("This bill is already updated in Grn No. " & RctData.OldGrn)
            BtnUpdate.Focus()
            Exit Sub
        End If

        SaveData()
        ' When Trhvn is nonzero, update moves on to the account posting grid instead of clearing
        ' the form.
        If RctData.Trhvn <> 0 Then
            Ac_PostScatter()
            DgvAcpost.Focus()
        End If
    End Sub
    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
   
    Private Sub TxtPc_GotFocus(sender As Object, e As EventArgs) Handles TxtPc.GotFocus
        On Error Resume Next
        ' A Tag of "Y" left by the F3 search makes the next focus skip ClearItems once and resets
        ' the flag. Any other focus clears the item fields.
        If TxtPc.Tag <> "Y" Then
            ClearItems()    '-if refresh
        Else
            TxtPc.Tag = ""
        End If
    End Sub
    Private Sub TxtPc_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtPc.KeyDown
        On Error Resume Next
        If (e.KeyCode = System.Windows.Forms.Keys.F3) Then
            ' The Tag is set before the search so that focus coming back here does not wipe the
            ' chosen item. The Tab then moves on to the next control.
            TxtPc.Tag = "Y"
            m_srchpromas(TxtPc)
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub TxtPc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPc.KeyPress
        On Error Resume Next
        ' Replacing the single quote with Chr(0) stops it from being typed into the field at all.
        If e.KeyChar = "'" Then
            e.KeyChar = Chr(0)
        End If
    End Sub
End Class
