' Runs the Billing form's side panels around the main item grid. These cover adjusting a
' sales-return or redeemed slip against the bill, paying out a sales return, collecting a pending
' home-delivery balance, card and other payment lines, the cashier's daily sales summary,
' rebilling at cost, and recalling held bills saved as XML. Most panels follow one pattern:
' opening a panel disables AltTop, AltGrid and Altbot and shows a frame, and closing or printing
' re-enables all three and returns focus to TxtPc. Validating handlers look values up through
' BilldataFn, CusdataFn or Repdatafn and write amounts through TransformN into labels or a Tag.
' They then recompute with Calc_PayTotal, Calc_PayTotalHd or Calc_Total. m_Counter = "NO" selects
' a flow where the bill screen also takes the cash.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Drawing
Imports System.Xml

Partial Public Class Billing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads characters 5 to 14 of the scanned return slip as a bill number and shows that bill's
    ''' adjustable sales-return amount in LblRtn. With m_Counter "NO", the cash box is set to the
    ''' bill amount less redeemed and returned amounts, and focus jumps to BtnCashOk. For example,
    ''' bill 500, redeemed 50 and return 120 give cash 330. Otherwise only the totals are recomputed
    ''' and the cashier types the cash.
    ''' </summary>
    Private Sub TxtCrno_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtCrno.Validating


        Dim Grtbillno As String
        ' Mid is 1-based, and a slip shorter than 5 characters gives an empty result rather than
        ' an error.
        Grtbillno = Mid(TxtCrno.Text, 5, 10)

        LblRtn.Text = TransformN((BilldataFn.GET_SALESRETURNFORADJUST(Trim(Grtbillno), m_BranchCode, 1)), 10, m_IDecpos)
        If m_Counter = "NO" Then
            ' Val takes the leading number of each label, so a blank label counts as 0.
            TxtCashPaid.Text = Val(LblBIllamt.Text) - (Val(Lblredeemed.Text) + Val(LblRtn.Text))
            Calc_PayTotal()
            BtnCashOk.Focus()
            Exit Sub
        Else
            Calc_PayTotal()
            TxtCashPaid.Focus()
        End If
    End Sub
    Private Sub TxtCardNo_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtCardNo.Validating
        ' Mono validates every box of the form on closing it; the card is checked only while its
        ' panel is shown.
        If Not Frasales.Visible Then Exit Sub
        ' Check_cardlogin fills Userdata from the scanned card; the summary opens only for the
        ' card of the user who is logged in.
        Check_cardlogin(Trim(TxtCardNo.Text), Userdata, UserdataFn)
        If Not Userdata.UsrExists Then

            MsgBox("Invalid User")

        Else
            If Not Userdata.UsrName = m_LogedinUser Then

                MsgBox("Sorry ")

            Else
                Dim DtMisuseF As New ClassSalesReportfn
                Dim DT As New DataTable

                Dim Dt1 As DataTable = New DataTable
                Dt1.Clear()
                ' The same date is passed as start and end, so the summary covers today only, for
                ' this user.
                DtMisuseF.GetSalesSummary(Format(Date.Today, "yyyy-MM-dd"), Format(Date.Today, "yyyy-MM-dd"), m_LogedinUser, Dt1)
                DgvSales.DataSource = Dt1
                DgvSales.EnableHeadersVisualStyles = False
                Me.DgvSales.ColumnHeadersDefaultCellStyle.BackColor = Color.Maroon
                Me.DgvSales.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
                ' These column names come from the table GetSalesSummary fills, so they have to
                ' match its column names.
                Me.DgvSales.Columns("CR_AMT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                With DgvSales.Columns
                    .Item("SH_USR").Visible = False
                    .Item("CR_COD").Visible = False
                    .Item("CU_NAME").HeaderText = "Particulars"
                    .Item("CR_AMT").HeaderText = "Amount"
                    .Item("NOS").HeaderText = "Nos"
                    .Item("CR_RATE").HeaderText = "Rate"
                End With
            End If
        End If
    End Sub

    Private Sub CmdSaleok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSaleok.Click
        ' Clearing the card means the summary must be unlocked by a fresh scan next time.
        TxtCardNo.Text = ""
        Frasales.Visible = False
        TxtPc.Focus()
    End Sub
    Private Sub Altbot_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Altbot.Enter

    End Sub

    Private Sub TxtRate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtRate.Validating

        ' Leaving the rate box adds the current item line to the grid.
        AddtoGrid(1)

    End Sub

    Private Sub CmdSalesPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSalesPrint.Click
        Frasales.Visible = False
        View_sales()
        TxtPc.Focus()
    End Sub

    Private Sub CmdSrpayExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSrpayExit.Click
        AltTop.Enabled = True
        AltGrid.Enabled = True
        Altbot.Enabled = True
        FrSrpay.Visible = False
        TxtPc.Focus()
    End Sub

    ''' <summary>
    ''' With m_Counter "NO" and a nonzero net, this opens the cash panel AltCash prefilled so that
    ''' bill amount, cash paid and collected total all equal the net. Focus goes to CmdSr for
    ''' scanning a return slip. In every other case the FrSrpay frame opens to pay a return out.
    ''' </summary>
    Private Sub CmdSrpay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSrpay.Click
        If m_Counter = "NO" And Val(LblNet.Text) <> 0 Then
            Calc_Total()
            AltTop.Enabled = False
            AltGrid.Enabled = False
            Altbot.Enabled = False
            ClearPayFlex()
            LblColtot.Text = ""
            LblBalancetopay.Text = LblNet.Text
            LblBIllamt.Text = LblNet.Text
            TxtCashPaid.Text = LblNet.Text
            LblColtot.Text = LblNet.Text
            LblBalancetopay.Text = ""
            AltCash.Visible = True
            CmdSr.Focus()
            Exit Sub

        End If
        ' The three main panels stay disabled until CmdSrpayExit, CmdSrpayPrint or a zero lookup
        ' in TxtSrpaycardno re-enables them.
        FrSrpay.Visible = True
        TxtSrpaycardno.Focus()
        AltTop.Enabled = False
        AltGrid.Enabled = False
        Altbot.Enabled = False
    End Sub

    ''' <summary>
    ''' The slip's adjustable return amount is kept as formatted text in the box's Tag, which
    ''' CmdSrpayPrint_Click later reads. A zero amount closes the frame and unlocks the form. A
    ''' nonzero amount leaves the frame open for printing.
    ''' </summary>
    Private Sub TxtSrpaycardno_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtSrpaycardno.Validating
        Dim Grtbillno As String
        Grtbillno = Mid(TxtSrpaycardno.Text, 5, 10)

        TxtSrpaycardno.Tag = TransformN((BilldataFn.GET_SALESRETURNFORADJUST(Trim(Grtbillno), m_BranchCode, 1)), 10, m_IDecpos)
        If Val(TxtSrpaycardno.Tag) = 0 Then

            FrSrpay.Visible = False
            AltTop.Enabled = True
            AltGrid.Enabled = True
            Altbot.Enabled = True
            TxtPc.Focus()
        Else
            Exit Sub

        End If
    End Sub

    ''' <summary>
    ''' Loads srpayment.rpt from the Reports folder under the startup path, fills its four
    ''' parameters and prints one uncollated copy of pages 1 to 999. The Finally block closes and
    ''' disposes the report even when printing throws.
    ''' </summary>
    Private Sub View_srpay(ByVal Billno As String, ByVal Amt As Double, ByVal Crno As String, ByVal Dt As String)
        Dim crReportdoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim frm As New Rpt_Viewer
        crReportdoc.Load(Application.StartupPath & "/Reports/srpayment.rpt")
        crReportdoc.SetParameterValue("No", Trim(Billno))
        ' The amount is formatted to 12 places with m_IDecpos decimals before being passed as
        ' text.
        crReportdoc.SetParameterValue("Amt", Trim(TransformN((Amt), 12, m_IDecpos)))
        crReportdoc.SetParameterValue("Crno", Trim(Crno))
        crReportdoc.SetParameterValue("Date", Trim(Dt))
        Try
            crReportdoc.PrintToPrinter(1, False, 1, 999)
        Finally
            crReportdoc.Close()
            crReportdoc.Dispose()
        End Try
        Exit Sub

    End Sub
    Private Sub CmdSrpayPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSrpayPrint.Click
        Dim Billno As String
        Dim Sno As String

        ' The bill number is cut from the slip the same way as in TxtSrpaycardno_Validating, so
        ' the Tag amount belongs to this bill.
        Billno = Mid(TxtSrpaycardno.Text, 5, 10)
        If Len(Trim(Billno)) = 0 Then Exit Sub
        If Val(TxtSrpaycardno.Tag) = 0 Then
            MsgBox("Not found")
            Exit Sub
        End If
        ' Records the payout as a payment of type "SR" for the logged-in user; the returned serial
        ' number is printed on the voucher.
        Sno = BilldataFn.AddPAYMENT(Billno, Val(TxtSrpaycardno.Tag), "SR", m_LogedinUser)
        ' The form is unlocked and the frame hidden before the serial is checked, so a save that
        ' returns 0 still leaves the form usable.
        AltTop.Enabled = True
        AltGrid.Enabled = True
        Altbot.Enabled = True
        FrSrpay.Visible = False
        If Sno = 0 Then Exit Sub

        ' The voucher date is m_Date in dd/MM/yyyy form, not the clock date.
        View_srpay(Sno, Val(TxtSrpaycardno.Tag), Billno, Format(m_Date, "dd/MM/yyyy"))
        TxtPc.Focus()
        Exit Sub
    End Sub

    Private Sub txtUserID_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUserID.TextChanged

    End Sub

    Private Sub TxtSrpaycardno_TextChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtSrpaycardno.TextChanged

    End Sub

    Private Sub TxtHdBillno_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtHdBillno.TextChanged

    End Sub

    Private Sub TxtHdBillno_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtHdBillno.Validating
        ' Skip the lookup when focus is moving to the close button, so the frame can be dismissed,
        ' and while the frame is hidden (Mono validates every box of the form on closing it).
        If Me.ActiveControl.Name = "CmdCloseHd" Or Not FraHd.Visible Then Exit Sub

        ' GetHdBalance fills Billdata with the pending home-delivery bill of this number for the
        ' logged-in user.
        BilldataFn.GetHdBalance(Trim(TxtHdBillno.Text), m_LogedinUser, Billdata)
        ' A missing bill or a zero balance closes the frame through CmdCloseHd_Click, which also
        ' unlocks the main panels.
        If Not Billdata.BillExists Then
            MsgBox("No pending")
            CmdCloseHd_Click(Me, eventArgs)
            Exit Sub
        End If
        LblNmHd.Text = Billdata.Cuname
        ' Both labels start at the pending net amount. CmdPrintHd_Click later saves LblHdAmount as
        ' Netamt and refuses to save while LblBalancetopayHd is above zero.
        LblBalancetopayHd.Text = TransformN(Billdata.Netamt, 12, m_IDecpos)
        LblHdAmount.Text = TransformN(Billdata.Netamt, 12, m_IDecpos)
        If Val(LblHdAmount.Text) = 0 Then
            MsgBox("No pending")
            CmdCloseHd_Click(Me, eventArgs)
            Exit Sub
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Opens the home-delivery payment frame with an emptied payment grid and blank fields. It
    ''' locks the main panels until CmdPrintHd or CmdCloseHd unlocks them.
    ''' </summary>
    Private Sub BtnHd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnHd.Click
        FraHd.Visible = True

        ClearHDFlex()

        LblColtotHd.Text = ""
        TxtHdBillno.Text = ""
        TxtCashPaidHd.Text = ""
        LblBalancetopayHd.Text = ""
        LblHdAmount.Text = ""
        TxtHdBillno.Focus()
        AltTop.Enabled = False
        AltGrid.Enabled = False
        Altbot.Enabled = False

    End Sub

    Private Sub TxtSodHd_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtSodHd.LostFocus
        ' An empty payment code skips straight to cash. Tag "Y" suppresses the jump; it is set by
        ' a failed lookup or by Up arrow in the rate box, and it is cleared when DgvHd gets focus.
        If Len(Trim(TxtSodHd.Text)) = 0 And TxtSodHd.Tag <> "Y" Then
            TxtCashPaidHd.Focus()
        End If
    End Sub

    Private Sub TxtSodHd_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtSodHd.TextChanged

    End Sub

    Private Sub TxtSodHd_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtSodHd.Validating
        If Len(Trim(TxtSodHd.Text)) = 0 Then Exit Sub

        ' An unknown code cancels leaving the box, marks the Tag, opens the customer search on
        ' this box and sends Tab so focus moves on after a choice.
        CusdataFn.GetCusmas(Trim(TxtSodHd.Text), Cusdata)
        If Not Cusdata.Cuexists Then
            eventArgs.Cancel = True
            TxtSodHd.Tag = "Y"
            If Len(Trim(TxtSodHd.Text)) <> 0 Then
                m_CusSrch(TxtSodHd)
                SendKeys.Send("{tab}")
            End If
        Else
            LblSodHd.Text = Cusdata.CuNM
            ' A known payment code defaults the number to 1, so only the rate has to be typed.
            TxtSodQtyHd.Text = 1
        End If
    End Sub

    Private Sub TxtSodrate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtSodrate.TextChanged

    End Sub

    ' Card and other payments, as on Cashier: the payment code (an account of the customer master),
    ' its rate and number; leaving the number adds the line to DgvPay.
    Private Sub TxtSod_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtSod.Validating
        If Len(Trim(TxtSod.Text)) = 0 Then Exit Sub
        Dim Sod As New ClassCustomer
        ' Looks up the payment code in the customer master; a miss keeps focus here and opens the
        ' search, as in TxtSodHd_Validating.
        CusdataFn.GetCusmas(Trim(TxtSod.Text), Sod, "", "")
        If Sod.Cuexists = False Then
            eventArgs.Cancel = True
            TxtSod.Tag = "Y"
            m_CusSrch(TxtSod, "")
            SendKeys.Send("{tab}")
        Else
            LblSod.Text = Sod.CuNM
            ' ICardno is reset for each new payment code, so a card number from an earlier line is
            ' not carried over.
            ICardno = ""
            TxtSodqty.Text = 1
        End If
    End Sub

    Private Sub TxtSodrate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtSodrate.Validating
        ' Line amount is rate times number, for example 250 times 2 giving 500, formatted with
        ' m_IDecpos decimals.
        LblSodamt.Text = TransformN(Val(TxtSodrate.Text) * Val(TxtSodqty.Text), 10, m_IDecpos, False, "")
    End Sub

    Private Sub TxtSodqty_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtSodqty.Validating
        LblSodamt.Text = TransformN(Val(TxtSodrate.Text) * Val(TxtSodqty.Text), 10, m_IDecpos, False, "")
        ' Leaving the number box is what adds the payment line, so the rate has to be entered
        ' before the number.
        AddtoPayGrid()
    End Sub

    Private Sub TxtSodRateHd_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtSodRateHd.GotFocus
        ' The rate and number boxes send focus back to the code box while no code is entered.
        If Len(Trim(TxtSodHd.Text)) = 0 Then TxtSodHd.Focus()
    End Sub

    Private Sub TxtSodRateHd_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtSodRateHd.KeyDown
        ' KeyCode 38 is the Up arrow key; it moves back into the payment grid to edit existing
        ' lines.
        If eventArgs.KeyCode = 38 Then
            TxtSodHd.Tag = "Y"

            DgvHd.Focus()
        End If
    End Sub

    Private Sub TxtSodRateHd_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtSodRateHd.Validating
        LblSodamtHd.Text = TransformN(Val(TxtSodRateHd.Text) * Val(TxtSodQtyHd.Text), 10, m_IDecpos)
    End Sub

    Private Sub TxtSodQtyHd_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtSodQtyHd.GotFocus
        If Len(Trim(TxtSodHd.Text)) = 0 Then TxtSodHd.Focus()
    End Sub

    Private Sub TxtSodQtyHd_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtSodQtyHd.KeyDown
        If eventArgs.KeyCode = 38 Then DgvHd.Focus()
    End Sub

    Private Sub TxtSodQtyHd_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtSodQtyHd.Validating
        LblSodamtHd.Text = TransformN(Val(TxtSodRateHd.Text) * Val(TxtSodQtyHd.Text), 10, m_IDecpos)
        ' Leaving the number box adds the home-delivery payment line through AddtoHDGrid.
        AddtoHDGrid()
    End Sub

    Private Sub DgvHd_CellEndEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvHd.CellEndEdit

        ' Any edited payment cell recomputes the home-delivery totals and balance.
        Calc_PayTotalHd()

        Exit Sub

    End Sub

    Private Sub DgvHd_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DgvHd.GotFocus
        TxtSodHd.Tag = ""
    End Sub

    Private Sub DgvHd_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles DgvHd.KeyDown
        ' KeyCode 13 is Enter, turned into Tab so Enter moves to the next cell instead of the next
        ' row.
        If eventArgs.KeyCode = 13 Then SendKeys.Send("{Tab}")
    End Sub

    Private Sub TxtCashPaidHd_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCashPaidHd.LostFocus

        Calc_PayTotalHd()

    End Sub

    Private Sub TxtCashPaidHd_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCashPaidHd.TextChanged
        ' Totals are recomputed on each keystroke as well as on leaving, so the balance label
        ' follows the typed cash.
        Calc_PayTotalHd()

    End Sub

    Private Sub TxtCashPaidHd_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtCashPaidHd.Validating
        If Me.ActiveControl.Name = "CmbCurrency" Then Exit Sub
        Exit Sub

    End Sub

    Private Sub CmdPrintHd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdPrintHd.Click
        Dim DT As DataTable = New DataTable
        Dim sw As New StringWriter
        Dim Msg As String
        Msg = ""
        ' Only a positive balance blocks saving; a zero or negative balance, meaning overpaid, is
        ' accepted.
        If Val(LblBalancetopayHd.Text) > 0 Then
            MsgBox("Payment Not Tallying")
            TxtCashPaidHd.Focus()
            Exit Sub
        End If
        TxtPc.Enabled = True

        AltTop.Enabled = True

        Altbot.Enabled = True
        AltGrid.Enabled = True
        ' DgvHd's DataSource has to be a DataTable here. It is written as XML named "Table" into
        ' Billdata.Paydet together with the cash, balance, amount and bill number.
        DT = DgvHd.DataSource
        DT.TableName = "Table"
        DT.WriteXml(sw)
        Billdata.Paydet = sw.ToString
        Billdata.Balancetopay = Val(LblBalancetopayHd.Text)
        Billdata.CashPaid = Val(TxtCashPaidHd.Text)
        Billdata.Netamt = Val(LblHdAmount.Text)
        Billdata.Billno = Trim(TxtHdBillno.Text)
        ' UpdateHD returns "OK" on success. Any other text is shown as the error, and the bill is
        ' neither printed nor cleared.
        Msg = BilldataFn.UpdateHD(Billdata)
        FraHd.Visible = False

        If Not Msg = "OK" Then
            MsgBox(Msg)
            TxtPc.Focus()
            Exit Sub

        End If
        ' Str gives a leading space for non-negative numbers, which LTrim removes before the
        ' receipt is printed.
        View_HD(LTrim(Str(Billdata.Billno)), m_BranchCode, 1, "HOME DELIVERY PAYMENT")

        ClearAll()
        ClearFlex()
        ClearItems()

        TxtPc.Focus()
        ' The pole display gets two 20-character lines: each text is padded with 20 spaces and cut
        ' to 20 characters, giving 40 characters in all.
        PoleDisplay(Mid("        NEXT" & StrDup(20, " "), 1, 20) & Mid("  CUSTOMER PLEASE" & StrDup(20, " "), 1, 20), 0)
        Exit Sub


    End Sub

    ''' <summary>
    ''' Also called from TxtHdBillno_Validating when nothing is pending, so it has to unlock the
    ''' main panels as well as hide the frame.
    ''' </summary>
    Private Sub CmdCloseHd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCloseHd.Click
        TxtPc.Enabled = True
        FraHd.Visible = False
        AltTop.Enabled = True
        Altbot.Enabled = True
        AltGrid.Enabled = True
        TxtPc.Focus()

    End Sub

    Private Sub TxtSodqty_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtSodqty.TextChanged

    End Sub

    Private Sub BtnRedeem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnRedeem.Click
        FraRedeem.Visible = True
        TxtRedeem.Focus()

    End Sub


    ''' <summary>
    ''' Same flow as TxtCrno_Validating, but it fetches the redeemed amount for the slip's bill into
    ''' Lblredeemed.
    ''' </summary>
    Private Sub TxtRedeem_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtRedeem.Validating
        Dim Grtbillno As String
        Grtbillno = Mid(TxtRedeem.Text, 5, 10)
        Lblredeemed.Text = TransformN((BilldataFn.GET_REDEEMEDFORADJUST(Trim(Grtbillno), m_BranchCode, 1)), 10, m_IDecpos)
        ' Pending window messages are processed so that the new label value is painted before
        ' totals and focus change.
        Application.DoEvents()
        If m_Counter = "NO" Then
            TxtCashPaid.Text = Val(LblBIllamt.Text) - (Val(Lblredeemed.Text) + Val(LblRtn.Text))

            Calc_PayTotal()
            BtnCashOk.Focus()
            Exit Sub
        Else
            Calc_PayTotal()
            TxtCashPaid.Focus()
        End If
    End Sub

    Private Sub BtnCost_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnCost.Click
        ' DefaultButton2 makes No the default answer. On Yes, each item row with a nonzero TRD_NRT
        ' gets that value as its TRD_SRT rate, rows with zero keep their rate, and the totals are
        ' recomputed.
        If MsgBox("Cost Bill", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            Dim Dgvr As DataGridViewRow
            For Each Dgvr In DgvItem.Rows
                If rnull(Dgvr.Cells("TRD_NRT").Value) = 0 Then
                Else
                    Dgvr.Cells("TRD_SRT").Value = TransformN(rnull(Dgvr.Cells("TRD_NRT").Value), 10, m_IDecpos)
                End If
            Next
            Calc_Total()
        End If
    End Sub

    Private Sub TxtRedeem_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtRedeem.TextChanged

    End Sub
    Private Sub TxtMob_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtMob.Validating
        ' The mobile number is passed both as the code and as the fourth lookup argument. A match
        ' fills the customer code and name; no match leaves both as they were.
        CusdataFn.GetCusmas(TxtMob.Text, Cusdata, "", TxtMob.Text)
        If Cusdata.Cuexists Then
            TxtCrCode.Text = Cusdata.Cucode
            LblCrcode.Text = Cusdata.CuNM
            Exit Sub
        End If


    End Sub

    Private Sub TxtRc_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtRc.Validating
        If Len(Trim(TxtRc.Text)) = 0 Then Exit Sub

        ' An unknown rep code cancels leaving and opens the rep search. A known code shows its
        ' name and moves focus to BtnPrint.
        Repdatafn.GetRepMas(TxtRc.Text, RepData)
        If Not RepData.CRM_EXIST Then
            eventArgs.Cancel = True

            If Len(Trim(TxtRc.Text)) <> 0 Then
                m_srchRepMas(TxtRc)
                SendKeys.Send("{tab}")
            End If
        Else
            LblRc.Text = RepData.CRM_NM
            BtnPrint.Focus()
        End If

    End Sub

    Private Sub TxtLno_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtLno.TextChanged

    End Sub

    Private Sub TxtFrq_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtFrq.Validating
        ' QtyEdit gets the paid plus free quantity together; for example, quantity 10 and free 2
        ' are checked as 12.
        If QtyEdit(Stid, Val(TxtQty.Text) + Val(TxtFrq.Text), ProData.CPm_Inv, DgvItem.Rows.Count) Then Exit Sub
        Exit Sub

    End Sub

    Private Sub DgvItem_CellEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEnter
        Try


            ' Entering column 1 hides the stock frame.
            If eventArgs.ColumnIndex = 1 Then FraStock.Visible = False

            ' Read-only cells are skipped by sending Tab. LblBIllamt.Tag "Y" suppresses one skip
            ' and is then cleared.
            If DgvItem.CurrentCell.ReadOnly Then
                If LblBIllamt.Tag <> "Y" Then SendKeys.Send("{Tab}")
            End If
            LblBIllamt.Tag = ""
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TxtMob_TextChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtMob.TextChanged

    End Sub

    Private Sub TxtCrCode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCrCode.TextChanged

    End Sub

    Private Sub BtnSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnSearch.Click
        TxtCrCode.Text = ""
        ' The code box is cleared first so the search starts without the previous customer code.
        m_CusSrch(TxtCrCode)
        TxtCrCode.Focus()

    End Sub

    Private Sub ListHold_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ListHold.KeyDown
        ' Enter on the hold list loads the selected file from the HOLD folder under the startup
        ' path into the item grid.
        If eventArgs.KeyCode = 13 Then
            Dim Mrp, Disamt, Taxamt, Disp, Net As Double
            Hfil = ListHold.Text
            ListHold.Visible = False
            Try
                If Len(Trim(Hfil)) = 0 Then Exit Sub
                Dim doc As XmlDocument
                Dim XmlNod As XmlNodeList

                doc = New XmlDocument()
                ' With no resolver, external resources the file refers to are not fetched while
                ' loading.
                doc.XmlResolver = Nothing
                doc.Load(Application.StartupPath & "/HOLD/" & Hfil)
                ' The grid is cleared before recalled lines are added; a failed load after this
                ' point leaves it emptied.
                ClearFlex()
                XmlNod = doc.DocumentElement.SelectNodes("/DocumentElement/Table")
                Dim XmlNd As XmlNode

                ' For each Table node, the product, quantity, stock id and amounts are read into
                ' the form's shared fields Qty, Stid and ChangedRate, overwriting their current
                ' values.
                For Each XmlNd In XmlNod
                    Mrp = 0
                    Disamt = 0
                    Qty = 0
                    Taxamt = 0
                    Disp = 0
                    Net = 0
                    Stid = 0
                    ' TRD_PC, PM_NM, TRD_QTY, TRD_STID and TRD_TAXAMT are read without their own
                    ' Try. A file lacking any of them stops the whole load at the outer Catch.
                    TxtPc.Text = Trim(RnullS(XmlNd.SelectSingleNode("TRD_PC").InnerText))
                    Lblpc.Text = Trim(RnullS(XmlNd.SelectSingleNode("PM_NM").InnerText))
                    Qty = rnull(XmlNd.SelectSingleNode("TRD_QTY").InnerText)
                    Stid = rnull(XmlNd.SelectSingleNode("TRD_STID").InnerText)
                    Disamt = 0
                    ' Optional elements sit in their own Try, so a missing node, where
                    ' SelectSingleNode returns Nothing, just leaves the value at 0.
                    Try

                        Disamt = rnull(XmlNd.SelectSingleNode("TRD_FRQ").InnerText)

                    Catch ex As Exception

                    End Try

                    Disp = 0
                    Try
                        Disp = rnull(XmlNd.SelectSingleNode("TRD_DISAMT").InnerText)

                    Catch ex As Exception

                    End Try

                    Taxamt = rnull(XmlNd.SelectSingleNode("TRD_TAXAMT").InnerText)
                    Try
                        Net = rnull(XmlNd.SelectSingleNode("TRD_DIS").InnerText)
                    Catch ex As Exception
                    End Try
                    Mrp = 0
                    Try
                        Mrp = rnull(XmlNd.SelectSingleNode("TRD_MRP").InnerText)
                    Catch ex As Exception

                    End Try
                    ChangedRate = 0
                    Try
                        ChangedRate = rnull(XmlNd.SelectSingleNode("TRD_SRT").InnerText)

                    Catch ex As Exception

                    End Try
                    ' Lines whose product code is no longer in the product master are dropped from
                    ' the recalled bill.
                    ProDataFn.GetProMas(TxtPc.Text, ProData)
                    If ProData.CPM_EXIST Then
                        ' The first value is the current row count as the line's serial. The line
                        ' amount is the recalled rate times quantity; for example, 12.5 times 4
                        ' gives 50.
                        SpDt.Rows.Add(SpDt.Rows.Count,
                                          Trim(TxtPc.Text),
                                          Trim(Replace(Lblpc.Text, "'", "`")),
                                          TransformN(Qty, 10, m_IQtypos),
                                          TransformN(Disamt, 10, m_IDecpos),
                                          TransformN(ChangedRate, 10, m_IDecpos),
                                          TransformN(Mrp, 10, m_IDecpos), TransformN(Net, 10, m_IDecpos),
                                          TransformN(rnull(ProData.Cpm_Tps), 6, 2),
                                          TransformN(ChangedRate * Qty, 10, m_IDecpos),
                                          ProData.CPM_UN, Stid, ProData.CPm_Inv, Disp, Taxamt, ProData.Cpm_Dept, rnull(ProData.CPM_NRT), "", TxtPc.Text)
                    End If
                Next
                ' The blank line ClearFlex kept goes after the recalled lines.
                SpDt.Rows.RemoveAt(0) : KeepNewLine(DgvItem)
                ' Totals are recomputed over the recalled lines, and focus moves to the customer
                ' code.
                Calc_Total()
                TxtCrCode.Focus()
            Catch ex As Exception
                ' Any failure while reading or parsing the held file is reported with its message,
                ' and the grid keeps what was loaded so far.
                MsgBox("Held bill could not be loaded: " & ex.Message)
            End Try
        End If
    End Sub
    Private Sub ListHold_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListHold.SelectedIndexChanged

    End Sub

End Class
