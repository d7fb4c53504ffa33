' Turns a product code typed into TxtPc into rows of the item grid on the billing form, and
' handles the extra grids, stock list and cash panel around it. TxtPc_Validating reads a quantity
' from 12-character codes starting "21" or "22" (or from the weight reading), lets TakeExchange
' swap an exchange slip for its product code, and loads ProData; AddtoGrid later writes rows into
' DgvItem's DataTable and refreshes totals and the pole display. Form fields carry state between
' steps: Qty, ChangedRate, Stid, Proediting and ProData. Showstock sets Multirate, and AddtoGrid
' reads it and then clears it. AddtoPayGrid and AddtoHDGrid do the same add-then-clear job for
' DgvPay and DgvHd, and BtnPrint and BtnCashExit open and close the cash panel.
Partial Public Class Billing
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Validates the code box. It sets Qty first, resolves the code through TakeExchange,
    ''' GetBarcode and GetProMas, and cancels validation so focus stays in TxtPc when the code is
    ''' empty or unknown.
    ''' </summary>
    Private Sub TxtPc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPc.Validating
        ' Focus moving to the cost button skips validation entirely.
        If BtnCost.Focused Then Exit Sub
        ' No validation runs when focus leaves for one of these buttons, grids or fields, or while
        ' the cash panel is shown, so the cashier can move away from an unfinished code.
        If AltCash.Visible = True _
        Or Me.ActiveControl.Name = "BtnHd" _
        Or Me.ActiveControl.Name = "TxtSrpaycardno" _
        Or Me.ActiveControl.Name = "CmdSrpay" _
        Or Me.ActiveControl.Name = "CmdSrpay" _
        Or Me.ActiveControl.Name = "TxtCrCode" _
        Or Me.ActiveControl.Name = "CmdCust" _
        Or Me.ActiveControl.Name = "BtnUpdate" _
        Or Me.ActiveControl.Name = "Btnsave" _
        Or Me.ActiveControl.Name = "BtnCancel" _
        Or Me.ActiveControl.Name = "BtnCopy" _
        Or Me.ActiveControl.Name = "DgvItem" _
        Or Me.ActiveControl.Name = "BtnPrint" _
        Or Me.ActiveControl.Name = "BtnWeight" _
        Or AltCash.Visible = True Then
            Exit Sub
        End If
        ' A blank code cancels validation, which keeps the cursor in TxtPc.
        If Len(Trim(TxtPc.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        Else

            ' A 12-character code starting "21" or "22" carries its own quantity in characters
            ' 8–12, and the product code is characters 3–7. For example "210012300750" gives Qty =
            ' 750 / 1000 = 0.75 and code "00123", while "220012300003" gives Qty = 3.
            If Len(Trim(TxtPc.Text)) = 12 Then
                If Mid(TxtPc.Text, 1, 2) = "21" Or Mid(TxtPc.Text, 1, 2) = "22" Then
                    If Mid(TxtPc.Text, 1, 2) = "21" Then
                        Qty = Val(Mid(TxtPc.Text, 8, 5)) / 1000
                    Else
                        Qty = Val(Mid(TxtPc.Text, 8, 5))
                    End If
                    Fbflg = True
                    TxtPc.Text = Mid(TxtPc.Text, 3, 5)
                Else
                    Qty = 1
                End If
            Else
                Qty = 1
                ' Any other code defaults to quantity 1. With ChkWeight ticked, Get_Weight
                ' supplies the quantity, and a zero reading falls back to 1.
                If ChkWeight.Checked = True Then
                    Qty = Get_Weight()
                    If Qty = 0 Then
                        Qty = 1
                    End If
                End If
            End If

            ' TakeExchange must run before the barcode lookup, because it may replace the text
            ' with the exchanged product's code and set ChangedRate.
            TakeExchange()
            TxtPc.Text = ProDataFn.GetBarcode(Trim(TxtPc.Text), Stid, "")
            ProDataFn.GetProMas(TxtPc.Text, ProData)

            ' For an unknown product, the box is tagged "Y" and the product search is opened on
            ' it. A Tab is then sent so focus moves on once the search returns.
            If Not ProData.CPM_EXIST Then
                e.Cancel = True
                TxtPc.Tag = "Y"
                If Not Len(Trim(TxtPc.Text)) = 0 Then

                    m_srchpromasBILL(TxtPc)

                    SendKeys.Send("{tab}")
                End If
                Exit Sub
            Else

                ScatterItemdetails()
                ' The prompt flag is set to 1 just before it is tested, so the TxtQty branch is
                ' the one taken.
                ProData.Cpm_qtyprompt = 1
                Codevalidate = True
                If ProData.Cpm_qtyprompt = 1 Then
                    TxtQty.Visible = True
                    Application.DoEvents()
                Else
                    TxtQty.Visible = False
                End If
                If Not TxtQty.Visible Then
                    If Not QtyEdit(Stid, Qty, ProData.CPm_Inv, DgvItem.Rows.Count) Then

                    End If
                Else
                    ' An empty or zero quantity box is given 1 so there is always a usable
                    ' quantity.
                    If Val(TxtQty.Text) = 0 Then
                        TxtQty.Text = 1
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>An exchange slip "#n" in TxtPc: exchange n's product, at its EX_RATE in ChangedRate.</summary>
    Private Sub TakeExchange()
        Dim m_Rssupervisor As New DataTable
        ' A "#" prefix marks an exchange slip. Up to 10 characters after it are read as the
        ' number, so "#57" looks up exchange 57.
        If Mid(TxtPc.Text, 1, 1) = "#" Then

            ' ChangedRate is cleared first, so when no exchange row is found the later rate logic
            ' in AddtoGrid uses the normal selling rate.
            ChangedRate = 0
            BilldataFn.Getexchrate(Val(Mid(TxtPc.Text, 2, 10)), m_Rssupervisor)
            ' When no row comes back, TxtPc keeps its "#…" text, and the barcode lookup then
            ' receives that text unchanged.
            If m_Rssupervisor.Rows.Count > 0 Then

                ChangedRate = rnull(m_Rssupervisor.Rows(0).Item("EX_RATE"))
                TxtPc.Text = Trim(RnullS(m_Rssupervisor.Rows(0).Item("EX_PMCOD")))
            End If

        End If
    End Sub

    ''' <summary>
    ''' Copies the product name into lblpc. AddtoGrid reads that label for the row description and
    ''' the pole display text.
    ''' </summary>
    Private Sub ScatterItemdetails()
        lblpc.Text = ProData.CPM_NM
    End Sub


    ''' <summary>
    ''' Adds the current product to DgvItem's DataTable, or when Proediting is set, rewrites the
    ''' quantity of row Slno−1 (Slno is 1-based). It then recalculates totals, updates the pole
    ''' display and resets the entry fields.
    ''' </summary>
    Private Sub AddtoGrid(ByVal Slno As Integer)
        Dim M_batchDT As New DataTable
        Dim Amount As Double
        Dim Mrate As Double
        If Len(Trim(TxtPc.Text)) = 0 Then Exit Sub
        If Not Len(Trim(TxtPc.Text)) = 0 Then
            Dt = DgvItem.DataSource
            If Proediting Then                'edit
                Dt.Rows(Slno - 1)("TRD_QTY") = Qty
                Dt.AcceptChanges()
            Else

                ' When Showstock found differing batch rates and no stock id is set yet, the stock
                ' panel is shown and no row is added.
                If Multirate = True And Stid = 0 Then
                    FraStock.Visible = True
                    DgStock.Focus()
                    Exit Sub
                End If
                BilldataFn.GetWritegrid(TxtPc.Text, Stid, M_batchDT)
                Slno = Slno - 1
                ' For an item with CPm_Inv = 0, the whole Qty goes onto the first batch row, and
                ' Qty is then zeroed, so the loop adds at most one row. For example, Qty 2 with
                ' three batch rows puts 2 on the first row and exits on the second pass.
                If ProData.CPm_Inv = 0 Then
                    Dim Serq As Double
                    For Each r As DataRow In M_batchDT.Rows
                        If Qty = 0 Then Exit For
                        Serq = Qty
                        Qty = 0
                        If Serq = 0 Then Continue For

                        Mrate = 0
                        ' A batch with a zero rate makes the cashier type a rate. Non-numeric
                        ' input or Cancel gives Val = 0, so the box is asked again until a
                        ' non-zero rate is entered.
                        If rnull(r("st_srt")) = 0 Then
                            Do Until Not Mrate = 0
                                Mrate = Val(InputBox("Rate ", , ""))
                            Loop
                        Else
                            Mrate = rnull(r("st_srt"))
                        End If
                        ' A rate from an exchange slip overrides both the batch rate and the typed
                        ' rate.
                        If Not ChangedRate = 0 Then Mrate = ChangedRate
                        ' The row values follow the grid table's column order: serial number (the
                        ' current row count), code, and name with ' turned into `. Next come the
                        ' quantity, rates and tax formatted with m_IQtypos/m_IDecpos decimals,
                        ' then the amount, unit, the batch's ST_ID, and the description with &
                        ' written as " AND ".
                        Dt.Rows.Add(Dt.Rows.Count, Trim(TxtPc.Text), Trim(Replace(lblpc.Text, "'", "`")), TransformN(Serq, 10, m_IQtypos, False, ""), 0, TransformN(Mrate, 10, m_IDecpos, False, ""), TransformN(rnull(r("ST_MRP")), 10, m_IDecpos, False, ""), TransformN(0, 10, m_IDecpos, False, ""), TransformN(rnull(ProData.Cpm_Tps), 6, 2, False, ""), TransformN(Mrate * Serq, 10, m_IDecpos, False, ""), ProData.CPM_UN, rnull(r("ST_ID")), ProData.CPm_Inv, 0, 0, ProData.Cpm_Dept, rnull(r("ST_NRT")), Trim(Replace(TxtDes.Text, "&", " AND ")))
                        Amount = Mrate * Serq
                    Next
                End If

                ' This branch also runs when CPm_Inv = 0 but no batch row consumed Qty, such as an
                ' empty M_batchDT. The row is then built from the product master instead, with
                ' stock id 0.
                If ProData.CPm_Inv <> 0 Or Qty <> 0 Then
                    ' With TxtRate hidden, the rate comes from the product master or a prompt, and
                    ' ChangedRate still overrides it. With TxtRate visible, the typed rate is used
                    ' as it is.
                    If Not TxtRate.Visible Then
                        Mrate = 0
                        If rnull(ProData.CPM_SRT) = 0 Then
                            Do Until Not Mrate = 0
                                Mrate = Val(InputBox("Rate ", , ""))
                            Loop
                        Else
                            Mrate = rnull(ProData.CPM_SRT)
                        End If
                        If Not ChangedRate = 0 Then Mrate = ChangedRate
                        Dt.Rows.Add(Dt.Rows.Count, Trim(TxtPc.Text), Trim(Replace(lblpc.Text, "'", "`")), TransformN(Qty, 10, m_IQtypos, False, ""), 0, TransformN(Mrate, 10, m_IDecpos, False, ""), TransformN(rnull(ProData.CPM_MRP), 10, m_IDecpos, False, ""), TransformN(0, 10, m_IDecpos, False, ""), TransformN(rnull(ProData.Cpm_Tps), 6, 2, False, ""), TransformN(rnull(Mrate) * Qty, 10, m_IDecpos, False, ""), ProData.CPM_UN, 0, ProData.CPm_Inv, 0, 0, ProData.Cpm_Dept, ProData.CPM_NRT, Trim(Replace(TxtDes.Text, "&", " AND ")))
                        Amount = Mrate * Qty
                    Else
                        Dt.Rows.Add(Dt.Rows.Count, Trim(TxtPc.Text), Trim(Replace(lblpc.Text, "'", "`")), TransformN(Qty, 10, m_IQtypos, False, ""), 0, TransformN(rnull(TxtRate.Text), 10, m_IDecpos, False, ""), TransformN(rnull(ProData.CPM_MRP), 10, m_IDecpos, False, ""), TransformN(0, 10, m_IDecpos, False, ""), TransformN(rnull(ProData.Cpm_Tps), 6, 2, False, ""), TransformN(rnull(TxtRate.Text) * Qty, 10, m_IDecpos, False, ""), ProData.CPM_UN, 0, ProData.CPm_Inv, 0, 0, ProData.Cpm_Dept, ProData.CPM_NRT, Trim(Replace(TxtDes.Text, "&", " AND ")))
                        Amount = rnull(TxtRate.Text) * Qty
                    End If
                End If

            End If
        End If

        ' Totals are recalculated before the pole display so LblNet already includes the new row.
        Calc_Total()
        Multirate = False
        ' The name is padded with dots and cut to 11 characters, so "Sugar" shows as
        ' "Sugar......", followed by the line amount and the bill total.
        PoleDisplay(Mid(lblpc.Text & StrDup(11, "."), 1, 11) & " " & TransformN(Amount, 8, m_IDecpos, False, "") & "Total....." & TransformN(Val(LblNet.Text), 10, m_IDecpos, False, ""), 0)

Scr:
        Proediting = False
        Editing = True
        TxtPc.Text = ""
        ' The keystrokes are queued, DgvItem takes focus, and DoEvents lets them run there, moving
        ' the grid to its last rows. After that, the fields are cleared and focus returns to
        ' TxtPc.
        SendKeys.Send("{PGDN}")
        SendKeys.Send("{UP}")
        SendKeys.Send("{PGDN}")
        DgvItem.Focus()
        Application.DoEvents()
        ClearItems()
        TxtPc.Focus()


    End Sub


    ''' <summary>
    ''' Quantity always becomes editable, while rate and MRP become editable only for users with
    ''' m_Editrights.
    ''' </summary>
    Private Sub Enablefields()
        With DgvItem.Columns
            .Item("TRD_QTY").ReadOnly = False
            If m_Editrights = True Then .Item("TRD_SRT").ReadOnly = False
            If m_Editrights = True Then .Item("TRD_MRP").ReadOnly = False
        End With
    End Sub

    ''' <summary>
    ''' Locks quantity, rate and MRP whatever the user's rights.
    ''' </summary>
    Private Sub Disablefields()
        With DgvItem.Columns
            .Item("TRD_QTY").ReadOnly = True
            .Item("TRD_SRT").ReadOnly = True
            .Item("TRD_MRP").ReadOnly = True
        End With
    End Sub


    ''' <summary>
    ''' Appends one row to DgvPay's table from the TxtSod entry fields and ICardno, with quantity
    ''' shown as a whole number. It then refreshes the pay total and clears the fields for the next
    ''' entry.
    ''' </summary>
    Private Sub AddtoPayGrid()
        If Len(Trim(TxtSod.Text)) = 0 Then Exit Sub
        If Not Len(Trim(TxtSod.Text)) = 0 Then
            Paydt = DgvPay.DataSource
            Paydt.Rows.Add(Trim(TxtSod.Text), Trim(Replace(LblSod.Text, "'", "`")), TransformN(Val(TxtSodrate.Text), 10, m_IDecpos, False, ""), TransformN(Val(TxtSodqty.Text), 5, 0, False, ""), TransformN(Val(LblSodamt.Text), 10, m_IDecpos, False, ""), ICardno)


        End If
        ' Totals are recalculated before the entry fields are cleared, while the new row is
        ' already in the table.
        Calc_PayTotal()
        TxtSod.Text = ""
        SendKeys.Send("{PGDN}")
        SendKeys.Send("{UP}")
        SendKeys.Send("{PGDN}")
        DgvPay.Focus()
        Application.DoEvents()
        TxtSod.Text = ""
        TxtSodqty.Text = ""
        TxtSodrate.Text = ""
        LblSod.Text = ""
        LblSodamt.Text = ""
        TxtSod.Focus()
    End Sub

    ''' <summary>
    ''' Works like AddtoPayGrid but for DgvHd, storing an empty card number and calling
    ''' Calc_PayTotalHd. It also leaves Paydt pointing at DgvHd's table.
    ''' </summary>
    Private Sub AddtoHDGrid()
        If Len(Trim(TxtSodHd.Text)) = 0 Then Exit Sub
        If Not Len(Trim(TxtSodHd.Text)) = 0 Then
            Paydt = DgvHd.DataSource
            Paydt.Rows.Add(Trim(TxtSodHd.Text), Trim(Replace(LblSodHd.Text, "'", "`")), TransformN(Val(TxtSodRateHd.Text), 10, m_IDecpos, False, ""), TransformN(Val(TxtSodQtyHd.Text), 5, 0, False, ""), TransformN(Val(LblSodamtHd.Text), 10, m_IDecpos, False, ""), "")


        End If
        Calc_PayTotalHd()
        TxtSodHd.Text = ""
        SendKeys.Send("{PGDN}")
        SendKeys.Send("{UP}")
        SendKeys.Send("{PGDN}")
        DgvHd.Focus()
        Application.DoEvents()
        TxtSodHd.Text = ""
        TxtSodQtyHd.Text = ""
        TxtSodRateHd.Text = ""
        LblSodHd.Text = ""
        LblSodamtHd.Text = ""
        TxtSodHd.Focus()
    End Sub

    ''' <summary>
    ''' Fills DgStock with the stock rows that GetStockshow returns for TxtPc's code, passing Opt
    ''' and Id on unchanged. It also totals the quantity and sets Multirate when the rows have
    ''' differing selling rates.
    ''' </summary>
    Private Sub Showstock(ByVal Opt, ByVal Id)
        Dim M_stockDT As New DataTable
        Dim dtshow As New DataTable

        DgStock.Refresh()

        dtshow = New DataTable


        ' The running totals and Multirate are reset so each call reflects only the current
        ' product.
        Tstock = 0

        TUstock = 0
        Multirate = False
        BilldataFn.GetStockshow(TxtPc.Text, Opt, M_stockDT, Id)

        ' Every column is a string because quantities, rates and dates are stored already
        ' formatted for display.
        dtshow.Columns.Add(New Data.DataColumn("ST_BN", GetType(System.String)))
        dtshow.Columns.Add(New Data.DataColumn("ST_EXP", GetType(System.String)))
        dtshow.Columns.Add(New Data.DataColumn("ST_QTY", GetType(System.String)))
        dtshow.Columns.Add(New Data.DataColumn("ST_SRT", GetType(System.String)))
        dtshow.Columns.Add(New Data.DataColumn("ST_MRP", GetType(System.String)))
        dtshow.Columns.Add(New Data.DataColumn("ST_ID", GetType(System.String)))
        dtshow.Columns.Add(New Data.DataColumn("ST_BARCODE", GetType(System.String)))
        dtshow.Columns.Add(New Data.DataColumn("ST_DT", GetType(System.String)))
        DgStock.DataSource = dtshow
        Dim tempmrp As Double = 0
        ' Each row's rate is compared with the previous row's rate, and the first rate is adopted
        ' while the stored value is zero. So rates 10, 10, 12 set Multirate, and 10 then 0 sets
        ' it, but 0 then 10 does not.
        For Each row As DataRow In M_stockDT.Rows
            If tempmrp = 0 Then
                tempmrp = rnull(row("ST_SRT"))
            End If
            If tempmrp <> rnull(row("st_srt")) Then
                Multirate = True
            End If

            tempmrp = rnull(row("ST_SRT"))
            ' Both totals add the same ST_QTY values. LblStock shows Tstock with no decimals,
            ' while its Tag keeps the unrounded total.
            Tstock = Tstock + rnull(row("ST_QTY"))
            TUstock = TUstock + rnull(row("ST_QTY"))
            ' Stock dates are shown as dd/MM/yyyy, and quantities keep 3 decimals.
            dtshow.Rows.Add(RnullS(row("ST_BN")), RnullS(row("ST_EXP")), TransformN(rnull(row("ST_QTY")), 10, 3, False, ""), TransformN(rnull(row("ST_SRT")), 10, m_IDecpos, False, ""), TransformN(rnull(row("ST_mrp")), 10, m_IDecpos, False, ""), rnull(row("ST_ID")), RnullS(row("ST_BARCODE")), Format(rNullD(row("ST_DT")), "dd/MM/yyyy"))
        Next
        LblStock.Text = TransformN(Tstock, 8, 0, False, "")
        LblStock.Tag = TUstock
        DgStock.EnableHeadersVisualStyles = False
        DgStock.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgStock.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        With DgStock.Columns
            .Item("ST_BN").Width = 70
            .Item("ST_BN").HeaderText = "Batch"
            .Item("ST_BN").DisplayIndex = 0
            .Item("ST_BN").ReadOnly = True


            .Item("ST_EXP").Width = 60
            .Item("ST_EXP").HeaderText = "Ex.Dt"
            .Item("ST_EXP").DisplayIndex = 1
            .Item("ST_EXP").ReadOnly = True
            .Item("ST_EXP").Visible = False


            .Item("ST_QTY").Width = 100
            .Item("ST_QTY").HeaderText = ".Qty"
            .Item("ST_QTY").DisplayIndex = 2
            .Item("ST_QTY").ReadOnly = True
            .Item("ST_QTY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_QTY").DefaultCellStyle.Format = "N3"

            .Item("ST_SRT").Width = 100
            .Item("ST_SRT").HeaderText = "Se.Rate"
            .Item("ST_SRT").DisplayIndex = 3
            .Item("ST_SRT").ReadOnly = True
            .Item("ST_SRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_SRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_SRT").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))


            .Item("ST_MRP").Width = 100
            .Item("ST_MRP").HeaderText = "M.R.P"
            .Item("ST_MRP").DisplayIndex = 4
            .Item("ST_MRP").ReadOnly = True
            .Item("ST_MRP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_MRP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_MRP").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

            ' The stock id and barcode columns stay in the table but are hidden from view.
            .Item("ST_ID").Width = 100
            .Item("ST_ID").HeaderText = "Pack"
            .Item("ST_ID").DisplayIndex = 5
            .Item("ST_ID").ReadOnly = True
            .Item("ST_ID").Visible = False

            .Item("ST_BARCODE").Width = 70
            .Item("ST_BARCODE").HeaderText = "Batch"
            .Item("ST_BARCODE").DisplayIndex = 0
            .Item("ST_BARCODE").Visible = False

            .Item("ST_DT").HeaderText = "Date"
        End With

    End Sub

    ''' <summary>
    ''' Closes the cash panel and undoes what BtnPrint disabled, clearing the paid, redeemed and
    ''' return amounts and giving focus back to TxtPc.
    ''' </summary>
    Private Sub BtnCashExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCashExit.Click
        TxtCashPaid.Text = ""
        Lblredeemed.Text = ""
        LblRtn.Text = ""
        TxtPc.Enabled = True
        AltCash.Visible = False
        AltTop.Enabled = True
        Altbot.Enabled = True
        AltGrid.Enabled = True
        TxtPc.Focus()
    End Sub

    ''' <summary>
    ''' A bill with a zero net amount is not settled. Otherwise the item panels are locked, the pay
    ''' grid is cleared, and the balance and bill amount are set to the net total.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If Val(LblNet.Text) = 0 Then Exit Sub
        Calc_Total()
        AltTop.Enabled = False
        AltGrid.Enabled = False
        Altbot.Enabled = False
        ClearPayFlex()
        LblColtot.Text = ""
        LblBalancetopay.Text = LblNet.Text
        LblBIllamt.Text = LblNet.Text
        ' With m_Counter "NO", the full net amount is taken as cash paid and BtnCashOk_Click runs
        ' at once without the panel. In every other case, the cash panel opens with CmbType
        ' focused.
        If m_Counter = "NO" Then

            TxtCashPaid.Text = LblNet.Text
            LblColtot.Text = LblNet.Text
            LblBalancetopay.Text = ""
            BtnCashOk_Click(Me, e)
        Else
            AltCash.Visible = True
            CmbType.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The pay total is recalculated both on every edit and when the box loses focus.
    ''' </summary>
    Private Sub TxtCashPaid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCashPaid.LostFocus
        Calc_PayTotal()
    End Sub


    Private Sub TxtCashPaid_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCashPaid.TextChanged
        Calc_PayTotal()
    End Sub

    Private Sub TxtCashPaid_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCashPaid.Validating
        If Me.ActiveControl.Name = "CmbCurrency" Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' F3 in the customer code box opens the customer search for that box.
    ''' </summary>
    Private Sub TxtCrCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCrCode.KeyDown
        If e.KeyCode = Keys.F3 Then m_CusSrch(TxtCrCode, "")
    End Sub
End Class
