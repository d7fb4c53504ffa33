' Runs a cashier screen that lists the bills for one date and settles them. Generate fills the
' list from GetCashier, and opening a bill by double-click or Enter keeps its row in BillRow and
' puts its amount into the cash panel with an empty pay grid. Payment lines come either from one
' credit-party line built from the bill's code, or from codes checked against the customer master
' and added through AddtoPayGrid. Calc_PayTotal re-reads the grid and the cash box after every
' change. OK posts only when the balance is settled, sending the grid as XML with the bill's
' number and id, and then reloads the list.
Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.Office.Interop
Imports Microsoft.Office
Imports System.Runtime.InteropServices
Public Class Cashier
    Private Csrdata As New ClassSalesReport
    ''' <summary>
    ''' Supplies GetCashier, which fills the bill list for a date and filter.
    ''' </summary>
    Private Csrdatafn As New ClassSalesReportfn
    ''' <summary>
    ''' Table bound to DgvPay; ClearPayFlex replaces it with a new one each time a bill is opened.
    ''' </summary>
    Private Paydt As New DataTable
    ''' <summary>
    ''' Sum of all pay-grid amounts, rebuilt from zero on each Calc_PayTotal run.
    ''' </summary>
    Private Paytot As Double
    ''' <summary>
    ''' Set to "Y" by Calc_PayTotal when any pay row has code H, otherwise left empty.
    ''' </summary>
    Private Hd As String
    Private Cusdata As New ClassCustomer
    ''' <summary>
    ''' GetCusmas fills Cusdata, whose Cuexists and CuNM the code box reads.
    ''' </summary>
    Private CusdataFn As New ClassCustomerFn
    ''' <summary>
    ''' Card number stored in the hidden PAY_CARDNO column of each added line; a valid code lookup
    ''' resets it to empty.
    ''' </summary>
    Dim icardno As String
    ' The bill opened in the cash panel; posting reads it, not the list's current row.
    Private BillRow As DataRow
    Private Sub txtcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub DtTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Up sets Tag to "Y" so the LostFocus handler does not send focus on to the cash box when the
    ''' user moves back into the grid.
    ''' </summary>
    Private Sub TxtSod_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSod.KeyDown
        If e.KeyCode = Keys.Up Then
            TxtSod.Tag = "Y"
            DgvPay.Focus()
        End If
    End Sub

    ''' <summary>
    ''' An empty code box means no more payment lines, so focus goes to the cash amount unless the
    ''' Tag says the user went up. The Tag is cleared each time so it counts for one move only.
    ''' </summary>
    Private Sub TxtSod_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSod.LostFocus
        If (Len(Trim(TxtSod.Text)) = 0 And TxtSod.Tag <> "Y") Then
            TxtCashPaid.Focus()
        End If
        TxtSod.Tag = ""
    End Sub

    ''' <summary>
    ''' An unknown code cancels the move, opens m_CusSrch on the box and tabs on. A known code shows
    ''' the name and defaults the quantity to 1.
    ''' </summary>
    Private Sub TxtSod_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSod.Validating
        If Len(Trim(TxtSod.Text)) = 0 Then Exit Sub
        CusdataFn.GetCusmas(Trim(TxtSod.Text), Cusdata, "", "")
        If Cusdata.Cuexists = False Then
            e.Cancel = True
            TxtSod.Tag = "Y"
            If Len(Trim(TxtSod.Text)) <> 0 Then
                m_CusSrch(TxtSod, "")
                SendKeys.Send("{tab}")
            End If
        Else
            LblSod.Text = Cusdata.CuNM
            icardno = ""
            TxtSodqty.Text = 1
        End If
    End Sub

    ''' <summary>
    ''' Quantity and rate mean nothing without a code, so focus is sent back to the code box.
    ''' </summary>
    Private Sub TxtSodqty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSodqty.GotFocus
        If Len(Trim(TxtSod.Text)) = 0 Then TxtSod.Focus()
    End Sub

    Private Sub TxtSodqty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSodqty.KeyDown
        If e.KeyCode = Keys.Up Then DgvPay.Focus()
    End Sub

    ''' <summary>
    ''' Leaving the quantity box is what commits the line: the amount is rate times quantity, for
    ''' example 25 × 3 = 75, and the line is then added to the grid.
    ''' </summary>
    Private Sub TxtSodqty_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSodqty.Validating
        LblSodamt.Text = TransformN(Val(TxtSodrate.Text) * Val(TxtSodqty.Text), 10, m_IDecpos, False, "")
        AddtoPayGrid()
    End Sub


    Private Sub TxtSodrate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSodrate.GotFocus
        If Len(Trim(TxtSod.Text)) = 0 Then TxtSod.Focus()
    End Sub

    Private Sub TxtSodrate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSodrate.KeyDown
        If e.KeyCode = Keys.Up Then
            TxtSod.Tag = "Y"
            DgvPay.Focus()
        End If
    End Sub

    Private Sub TxtSodrate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSodrate.Validating
        LblSodamt.Text = TransformN(Val(TxtSodrate.Text) * Val(TxtSodqty.Text), 10, m_IDecpos, False, "")
    End Sub
    ''' <summary>
    ''' Rebuilds all totals from the grid. Cell 0 is the code, 2 the rate, 3 the quantity and 4 the
    ''' amount, matching the column order in ClearPayFlex.
    ''' </summary>
    Private Sub Calc_PayTotal()
        Dim Ttot As Double
        Dim PayAmt As Double
        Dim Quantity As Double
        Hd = ""
        Ttot = 0
        PayAmt = 0
        Paytot = 0
        Dim Rowpos As Integer
        For Rowpos = 0 To DgvPay.Rows.Count - 1
            ' Rows with a blank code, such as the grid's new-row line, are skipped.
            If Len(Trim(RnullS(DgvPay(0, Rowpos).Value))) <> 0 Then
                While 1 = 1
                    ' A zero or blank quantity counts as 1, and the cell is rewritten with that
                    ' value.
                    Quantity = IIf(rnull(DgvPay.Rows(Rowpos).Cells(3).Value) = 0, 1, rnull(DgvPay.Rows(Rowpos).Cells(3).Value))
                    PayAmt = Quantity * rnull(DgvPay.Rows(Rowpos).Cells(2).Value)
                    Paytot = Paytot + PayAmt
                    DgvPay.Rows(Rowpos).Cells(3).Value = TransformN(Quantity, 4, 0, False, "")
                    DgvPay.Rows(Rowpos).Cells(4).Value = TransformN(PayAmt, 10, m_IDecpos, False, "")
                    ' Only code-C rows count toward the cap checked below; other rows add to
                    ' Paytot without limit.
                    If UCase(Trim(RnullS(DgvPay.Rows(Rowpos).Cells(0).Value))) = "C" Then
                        Ttot = Ttot + PayAmt
                    End If
                    If UCase(Trim(RnullS(DgvPay.Rows(Rowpos).Cells(0).Value))) = "H" Then
                        Hd = "Y"
                    End If
                    ' A C row that lifts the C total above the bill is taken back out and has its
                    ' rate and amount set to 0. The loop then re-reads the row, which now adds
                    ' nothing, and exits. For example, with a bill of 100, C rows of 60 and then
                    ' 50 give 110, so the second row becomes 0 and the C total stays 60.
                    If Ttot > Val(LblBIllamt.Text) Then
                        Ttot = Ttot - PayAmt
                        Paytot = Paytot - PayAmt
                        DgvPay.Rows(Rowpos).Cells(2).Value = 0
                        DgvPay.Rows(Rowpos).Cells(4).Value = 0
                        LblBalancetopay.Text = TransformN(Val(LblBIllamt.Text) - (Paytot + Val(TxtCashPaid.Text) + Val(LblRtn.Text) + Val(Lblredeemed.Text)), 12, m_IDecpos, False, "")
                    Else
                        Exit While
                    End If
                End While
                LblBalancetopay.Text = TransformN(Val(LblBIllamt.Text) - (Paytot + Val(TxtCashPaid.Text) + Val(LblRtn.Text) + Val(Lblredeemed.Text)), 12, m_IDecpos, False, "")
            End If
        Next Rowpos
        LblColtot.Text = TransformN(Paytot + Val(TxtCashPaid.Text) + Val(LblRtn.Text) + Val(Lblredeemed.Text), 12, m_IDecpos, False, "")
        ' Balance = bill − (grid total + cash + LblRtn + Lblredeemed). For example, 500 − (200 +
        ' 250 + 0 + 0) = 50 still to pay.
        LblBalancetopay.Text = TransformN(Val(LblBIllamt.Text) - (Paytot + Val(TxtCashPaid.Text) + Val(LblRtn.Text) + Val(Lblredeemed.Text)), 12, m_IDecpos, False, "")

    End Sub
    ''' <summary>
    ''' Expects DgvPay to be bound to a DataTable by ClearPayFlex. Arguments follow the column
    ''' order: code, name, rate, quantity, amount, card number.
    ''' </summary>
    Private Sub AddtoPayGrid()
        If Len(Trim(TxtSod.Text)) = 0 Then Exit Sub
        If Len(Trim(TxtSod.Text)) <> 0 Then
            Paydt = DgvPay.DataSource
            ' Apostrophes in the name are stored as backticks.
            Paydt.Rows.Add(Trim(TxtSod.Text), Trim(Replace(LblSod.Text, "'", "`")), TransformN(Val(TxtSodrate.Text), 10, m_IDecpos, False, ""), TransformN(Val(TxtSodqty.Text), 5, 0, False, ""), TransformN(Val(LblSodamt.Text), 10, m_IDecpos, False, ""), icardno)
        End If
        Calc_PayTotal()
        TxtSod.Text = ""
        ' These keys are queued; focusing the grid and calling DoEvents lets DgvPay handle them
        ' before the entry boxes are cleared and focus returns to the code box.
        SendKeys.Send("{PGDN}")
        SendKeys.Send("{UP}")
        SendKeys.Send("{PGDN}")
        DgvPay.Focus()
        Application.DoEvents()
        TxtSod.Text = "" : TxtSodqty.Text = "" : TxtSodrate.Text = "" : LblSod.Text = "" : LblSodamt.Text = "" : TxtSod.Focus()
    End Sub
    Sub Clearall()
        DtpFr.Value = Date.Today
    End Sub
    ''' <summary>
    ''' Enter acts as Tab, except on buttons and grids, where Enter keeps its own meaning.
    ''' </summary>
    Private Sub Cashier_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TypeOf (Me.ActiveControl) Is Button Or TypeOf Me.ActiveControl Is DataGridView Then Exit Sub
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub SalesJournal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Clearall()
    End Sub
    ''' <summary>
    ''' The options map to a filter letter: Optall gives A, OptNot gives N and anything else gives
    ''' P. The date goes to GetCashier as yyyy-MM-dd.
    ''' </summary>
    Sub Load_Details()
        Dim dtfr As Date = DtpFr.Value
        Dim oldate$
        Dim dt As New DataTable

        If Optall.Checked = True Then
            oldate = "A"
        ElseIf OptNot.Checked = True Then
            oldate = "N"
        Else
            oldate = "P"
        End If

        Csrdatafn.GetCashier(Format(dtfr, "yyyy-MM-dd"), oldate, dt)
        DgvSalesjournal.DataSource = dt
        DgvSalesjournal.EnableHeadersVisualStyles = False
        DgvSalesjournal.AlternatingRowsDefaultCellStyle = New DataGridViewCellStyle
        With DgvSalesjournal
            .ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            ' The result must contain NAME, Sh_id and Amount columns, or these lookups fail.
            With .Columns
                .Item("NAME").Width = 300
                .Item("Sh_id").Visible = False
                .Item("Amount").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                ' Str$ puts a leading space before a positive number, so LTrim is needed: with
                ' m_IDecpos = 2 this gives "N2", not "N 2".
                .Item("Amount").DefaultCellStyle.Format = "N" + LTrim(Str$(m_IDecpos))
                .Item("Amount").DefaultCellStyle.BackColor = Color.Blue
                .Item("Amount").DefaultCellStyle.ForeColor = Color.White
            End With
        End With
        Calc_Total()
    End Sub
    Private Sub Calc_Total()
        Dim sumgrand As Double = 0
        Dim sumgrandqty As Double = 0
        Dim sumgrandamt As Double = 0
        For Each Row As DataGridViewRow In DgvSalesjournal.Rows
        Next
    End Sub


    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        BtnGenerate.Enabled = False
        Load_Details()
        BtnGenerate.Enabled = True
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Disposing the form closes it.
        Dispose()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Clearall()
    End Sub
    ''' <summary>
    ''' Rate, quantity and amount are held as numbers, the other columns as text. Totals read them
    ''' with rnull.
    ''' </summary>
    Private Sub ClearPayFlex()
        ' A new table each time drops any lines from the bill opened before.
        Paydt = New DataTable
        Paydt.Clear()
        Paydt.Columns.Add(New Data.DataColumn("PAY_COD", GetType(String)))
        Paydt.Columns.Add(New Data.DataColumn("PAY_NM", GetType(String)))
        Paydt.Columns.Add(New Data.DataColumn("PAY_RATE", GetType(Decimal)))
        Paydt.Columns.Add(New Data.DataColumn("PAY_QTY", GetType(Decimal)))
        Paydt.Columns.Add(New Data.DataColumn("PAY_AMT", GetType(Decimal)))
        Paydt.Columns.Add(New Data.DataColumn("PAY_CARDNO", GetType(String)))
        DgvPay.DataSource = Paydt
        DgvPay.EnableHeadersVisualStyles = False
        DgvPay.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvPay.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        With DgvPay.Columns
            .Item("PAY_COD").Width = 70
            .Item("PAY_COD").HeaderText = "Code"
            .Item("PAY_COD").DisplayIndex = 0
            .Item("PAY_COD").ReadOnly = True
            .Item("PAY_NM").Width = 150
            .Item("PAY_NM").HeaderText = "Description"
            .Item("PAY_NM").DisplayIndex = 1
            .Item("PAY_NM").ReadOnly = True
            .Item("PAY_RATE").Width = 75
            .Item("PAY_RATE").HeaderText = "Rate"
            .Item("PAY_RATE").DisplayIndex = 2
            .Item("PAY_RATE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("PAY_RATE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("PAY_RATE").DefaultCellStyle.Format = "N" + LTrim(Str$(m_IDecpos))
            .Item("PAY_QTY").Width = 45
            .Item("PAY_QTY").HeaderText = "Nos"
            .Item("PAY_QTY").DisplayIndex = 3
            .Item("PAY_QTY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("PAY_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("PAY_QTY").DefaultCellStyle.Format = "N0"
            .Item("PAY_AMT").Width = 90
            .Item("PAY_AMT").HeaderText = "Amount"
            .Item("PAY_AMT").DisplayIndex = 4
            .Item("PAY_AMT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("PAY_AMT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("PAY_AMT").DefaultCellStyle.Format = "N" + LTrim(Str$(m_IDecpos))
            ' Code, description and amount cannot be edited in the grid; rate and quantity can,
            ' and the amount is recalculated from them by Calc_PayTotal.
            .Item("PAY_AMT").ReadOnly = True
            .Item("PAY_CARDNO").Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Opens the cash panel for the chosen bill. The bill amount is both the starting balance and
    ''' the cap used by Calc_PayTotal.
    ''' </summary>
    Private Sub DgvSalesjournal_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvSalesjournal.CellDoubleClick
        If DgvSalesjournal.CurrentRow Is Nothing Then Exit Sub
        CmbType.SelectedIndex = 0
        ' The list is not locked (Enabled = False): Mono drops CurrentRow from a disabled grid. The
        ' bill's row is kept instead, so moving the list does not change the bill posted.
        BillRow = CType(DgvSalesjournal.CurrentRow.DataBoundItem, DataRowView).Row
        TxtCashPaid.Text = ""
        LblColtot.Text = ""
        ClearPayFlex()
        LblBalancetopay.Text = rnull(DgvSalesjournal.Rows(DgvSalesjournal.CurrentRow.Index).Cells("Amount").Value)
        LblBIllamt.Text = rnull(DgvSalesjournal.Rows(DgvSalesjournal.CurrentRow.Index).Cells("Amount").Value)
        AltCash.Visible = True
        CmbType.Focus()
    End Sub
    ''' <summary>
    ''' Enter does the same as a double-click. The key press is suppressed so the grid gets no Enter
    ''' of its own.
    ''' </summary>
    Private Sub DgvSalesjournal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvSalesjournal.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            If DgvSalesjournal.CurrentRow Is Nothing Then Exit Sub
            With DgvSalesjournal
                CmbType.SelectedIndex = 0
                BillRow = CType(DgvSalesjournal.CurrentRow.DataBoundItem, DataRowView).Row
                TxtCashPaid.Text = ""
                LblColtot.Text = ""
                ClearPayFlex()
                LblBalancetopay.Text = rnull(DgvSalesjournal.Rows(DgvSalesjournal.CurrentRow.Index).Cells("Amount").Value)
                LblBIllamt.Text = rnull(DgvSalesjournal.Rows(DgvSalesjournal.CurrentRow.Index).Cells("Amount").Value)
                AltCash.Visible = True
                CmbType.Focus()

            End With
        End If
    End Sub
    Private Sub TxtCashPaid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCashPaid.LostFocus
        Calc_PayTotal()
    End Sub

    ''' <summary>
    ''' Recalculating on every keystroke keeps the balance current while the cash amount is typed.
    ''' </summary>
    Private Sub TxtCashPaid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCashPaid.TextChanged
        Calc_PayTotal()
    End Sub

    Private Sub CmbType_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbType.LostFocus
    End Sub
    ''' <summary>
    ''' Type index 1 is a credit party: the whole bill becomes one line with the bill's own code,
    ''' quantity 1 and the full amount. Without a code on the bill, the message is shown and focus
    ''' stays on the combo. The grid is rebuilt first, so choosing this type again does not add a
    ''' second line.
    ''' </summary>
    Private Sub CmbType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CmbType.Validating
        If CmbType.SelectedIndex = 1 Then
            If Len(Trim(RnullS(BillRow("code")))) = 0 Then
                MsgBox("Code not entered for Credit Party")
                e.Cancel = True
                Exit Sub
            End If
            TxtSod.Text = Trim(RnullS(BillRow("code")))
            LblSod.Text = Trim(RnullS(BillRow("name")))

            ClearPayFlex()
            Paydt = DgvPay.DataSource
            Paydt.Rows.Add(Trim(TxtSod.Text), Trim(Replace(LblSod.Text, "'", "`")), TransformN(Val(LblBIllamt.Text), 10, m_IDecpos, False, ""), TransformN(1, 5, 0, False, ""), TransformN(Val(LblBIllamt.Text), 10, m_IDecpos, False, ""), "")
            Calc_PayTotal()
            TxtSod.Text = "" : LblSod.Text = ""
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Closes the panel without posting; the pay grid keeps its lines until another bill is opened.
    ''' </summary>
    Private Sub BtnCashExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCashExit.Click
        AltCash.Visible = False
        DgvSalesjournal.Enabled = True
        DgvSalesjournal.Focus()
    End Sub
    ''' <summary>
    ''' Posts only when the balance is 0.001 or less. Overpayment gives a negative balance and is
    ''' allowed; a bill of 100 with 60 cash and 30 in lines leaves 10 and is refused.
    ''' </summary>
    Private Sub BtnCashOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCashOk.Click
        Dim mret$
        Dim dt As New DataTable
        Dim sWriter As New StringWriter
        Dim strXml As String
        Dim StrServer As New ClassServer
        If Val(LblBalancetopay.Text) > 0.001 Then
            MsgBox("Amount Not tallied")
            Exit Sub
        Else
            DgvSalesjournal.Enabled = True
            dt = DgvPay.DataSource
            ' The table name becomes the element name of each row in the XML passed to
            ' fBUpdCASHIER.
            dt.TableName = "Table"
            dt.WriteXml(sWriter)
            strXml = sWriter.ToString
            ' A result of "1" means success; any other result is shown as a message. In both cases
            ' the panel closes and the list is reloaded.
            mret = StrServer.fBUpdCASHIER(Trim(RnullS(BillRow("billno"))), rnull(BillRow("SH_ID")), strXml, CmbType.SelectedIndex, Val(TxtCashPaid.Text), Val(LblBIllamt.Text), m_Constring, m_LogedinUser)
            If mret <> "1" Then MsgBox(mret)
            AltCash.Visible = False
            BtnGenerate_Click(Me, e)
            DgvSalesjournal.Focus()
        End If
    End Sub

    Private Sub TxtSod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSod.TextChanged

    End Sub

End Class
