Imports System
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Converters

Partial Public Class Billing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form opens: it redefines the stock lookup procedure, loads the user and
    ''' system settings, fills the currency list, clears the bill and writes the welcome text to the
    ''' pole display. Because of On Error Resume Next, a failing step is skipped and loading goes
    ''' on.
    ''' </summary>
    Private Sub SpRct_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim objSql As New ClassServer
        LoginFormcard.Close

        On Error Resume Next
        Dim cmd As String
        ' The procedure has three branches on @OPT and @STID. With OPT 1 and STID 0 it returns
        ' only batches with non-zero stock, newest first. With OPT 0 it returns every batch,
        ' newest first. With OPT 1 and a non-zero STID it returns just that batch. All three
        ' return the same nine columns.
        cmd = "ALTER PROCEDURE GET_STOCKFORBILLING @CODE VARCHAR(15),@OPT INT,@STID FLOAT with encryption AS " & vbCrLf
        cmd = cmd & "IF @OPT=1 AND @STID=0" & vbCrLf
        cmd = cmd & "BEGIN" & vbCrLf
        cmd = cmd & "SELECT ST_BN,ST_EXP,ST_QTY,ST_SRT,ST_MRP,ST_ID,ST_BARCODE,ST_PRT,ST_DT FROM STOMAS WITH (NOLOCK),PROMAS WITH (NOLOCK) WHERE ST_COD=PM_COD AND " & vbCrLf
        cmd = cmd & "ST_COD=@CODE AND ISNULL(ST_QTY,0)<>0 ORDER BY ST_DT DESC" & vbCrLf
        cmd = cmd & "End" & vbCrLf
        cmd = cmd & "IF @OPT=0" & vbCrLf
        cmd = cmd & "BEGIN" & vbCrLf
        cmd = cmd & "SELECT ST_BN,ST_EXP,ST_QTY,ST_SRT,ST_MRP,ST_ID,ST_BARCODE,ST_PRT,ST_DT FROM STOMAS WITH (NOLOCK),PROMAS WITH (NOLOCK) WHERE ST_COD=PM_COD AND " & vbCrLf
        cmd = cmd & "ST_COD=@CODE ORDER BY ST_DT DESC" & vbCrLf
        cmd = cmd & "End" & vbCrLf
        cmd = cmd & "IF @OPT=1 AND @STID<>0" & vbCrLf
        cmd = cmd & "BEGIN" & vbCrLf
        cmd = cmd & "SELECT ST_BN,ST_EXP,ST_QTY,ST_SRT,ST_MRP,ST_ID,ST_BARCODE,ST_PRT,ST_DT FROM STOMAS WITH (NOLOCK),PROMAS WITH (NOLOCK) WHERE ST_COD=PM_COD AND " & vbCrLf
        cmd = cmd & "ST_COD=@CODE AND ST_ID=@STID" & vbCrLf
        cmd = cmd & "End" & vbCrLf
        objSql.Exec(m_Constring, cmd)

        UserdataFn.GetUser("Admin", Userdata)
        syscFn.GetSysc(Sysc)
        NoPort = False : NoPoleDisp = False
        If Sysc.PrnTyp = "3" Then NoPort = True
        If Sysc.PoleTyp = "2" Then NoPoleDisp = True
        BtnCost.Enabled = m_Cancelrights

        If Sysc.MultipleCurrency Then
            Dim curdr As DataRow
            Dim i As Integer
            BilldataFn.Getcurrency(SpDt)
            i = 0
            CmbCurrency.Items.Clear()
            For Each curdr In SpDt.Rows
                ' Each entry is fixed-width: the name is padded or cut to 40 characters, the code
                ' to 8, then the rate 12 wide with 3 decimals. For example, a currency named
                ' "Euro" takes the first 40 characters with trailing spaces, and its code starts
                ' at character 41.
                CmbCurrency.Items.Add(Mid(RnullS(curdr("cur_nm")) & Space(40), 1, 40) & Mid(curdr("cur_cod") + Space(8), 1, 8) & TransformN(rnull(curdr("cur_rate")), 12, 3))
                ' Only a row whose cur_base is "1" sets the base index. If no row matches,
                ' BaseCurIndx keeps whatever value it already had when it is selected below.
                If RnullS(curdr("cur_base")) = "1" Then BaseCurIndx = i
                i = i + 1
            Next
            CmbCurrency.SelectedIndex = BaseCurIndx
        Else
            CmbCurrency.Visible = False
        End If
        ClearAll()
        ClearFlex()
        ' The text is built as two 20-character halves, matching the two 20-character writes in
        ' PoleDisplay. The firm name is indented by five spaces and cut to fit the first half.
        PoleDisplay(Mid("     " & m_sFirm & StrDup(20, " "), 1, 20) & Mid("    WELCOMES YOU" & StrDup(20, " "), 1, 20), 0)
        ' In this mode the payment-entry controls are hidden, and BtnPrint completes the bill as
        ' full cash payment without opening the payment panel.
        If m_Counter = "NO" Then
            CmdSrpay.Text = "F11 Rdm/Rtn"
            TxtCashPaid.Enabled = False : DgvPay.Visible = False
            TxtSod.Visible = False : LblSod.Visible = False
            TxtSodqty.Visible = False : TxtSodrate.Visible = False : LblSodamt.Visible = False
        End If

        On Error Resume Next
        ' Errors are still being skipped here, so a missing logo file does not stop the form from
        ' loading.
        Piclogo.Load(Application.StartupPath & "\logo.png")
        Get_Rpt(CmbCopyFormat)
        CmbCopyFormat.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Writes up to 40 characters to the customer display, either through the USB display functions
    ''' or through the serial port. On the serial path the port is opened, the text is sent as two
    ''' 20-character halves and the port is closed again, all within one call. Any error is ignored.
    ''' </summary>
    Sub PoleDisplay(ByVal PolText As String, ByVal PolVal As Double)
        On Error Resume Next
        NoPoleDisp = False
        If NoPoleDisp Then Exit Sub
        If Sysc.PoleTyp = "2" Then
            OpenUSBpd()
            WritePD(PolText, 40)
            CloseUSBpd()
        Else
            Sysc.PoleTyp = "0"
            Sysc.PoleDispPort = "1"
            Dim i As Integer
            If Sysc.PoleTyp = "0" Then
                Mscomm1.PortName = "COM" & Trim(Sysc.PoleDispPort)
                Mscomm1.Open()
                Mscomm1.BaudRate = 9600    '9600
                Mscomm1.Parity = System.IO.Ports.Parity.None    'parity none
                Mscomm1.DataBits = 8
                Mscomm1.ReceivedBytesThreshold = 1
                Mscomm1.Write(Chr(27) & "@") 'Initialize 
                Mscomm1.Write(Chr(12) & Chr(17)) 'Cursor letfside normal 
                ' This branch sends the text once, while the other serial branch repeats it
                ' Sysc.PoleDisplayLoop times.
                For i = 1 To 1
                    Mscomm1.Write(Chr(Val(0)))
                    Mscomm1.Write(Mid(PolText, 1, 20))
                    Mscomm1.Write(Mid(PolText, 21, 20))
                    Application.DoEvents()
                Next
                Mscomm1.Close()
            Else
                Mscomm1.PortName = "COM" & Trim(Sysc.PoleDispPort)
                Mscomm1.Open()
                Mscomm1.BaudRate = 9600
                Mscomm1.Parity = System.IO.Ports.Parity.None       'parity none
                Mscomm1.DataBits = 8
                Mscomm1.ReceivedBytesThreshold = 1
                Mscomm1.Write(Chr(12) & Chr(17)) 'Cursor letfside normal 
                For i = 1 To Sysc.PoleDisplayLoop
                    Mscomm1.Write(Chr(Val(0)))
                    Mscomm1.Write(Mid(PolText, 1, 20))
                    Mscomm1.Write(Mid(PolText, 21, 20))
                    Application.DoEvents()
                Next
                Mscomm1.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' On the USB path the result comes from WritePD. On the serial path nothing is assigned, so
    ''' the function returns 0.
    ''' </summary>
    Function mWritePD(ByVal mdata As String, ByVal mlength As Long) As Long
        If m_UsbPort Then
            mWritePD = WritePD(mdata, mlength)
        Else
            Mscomm1.Write(mdata)
        End If

    End Function

    ''' <summary>
    ''' Sends exactly one byte. On the serial path it is wrapped in a one-element array so the
    ''' byte-array overload of Write can be used.
    ''' </summary>
    Function mWritePD80(ByVal mdataArr As Byte) As Long
        If m_UsbPort Then
            mWritePD80 = WritePD80(mdataArr, 1)
        Else
            Dim b(0 To 0) As Byte
            b(0) = mdataArr
            Mscomm1.Write(b, 0, 1)
        End If
    End Function

    ''' <summary>
    ''' Returns 0 whenever the USB display is not in use.
    ''' </summary>
    Function mPdState() As Long
        If m_UsbPort Then mPdState = PdState()
    End Function
    ''' <summary>
    ''' The serial path always opens COM1 and does not read the configured port.
    ''' </summary>
    Function mOpenUSBpd() As Long
        If m_UsbPort Then
            mOpenUSBpd = OpenUSBpd()
        Else
            Mscomm1.PortName = "COM1"
            Mscomm1.Open
        End If
    End Function
    Function mCloseUSBpd() As Long
        If m_UsbPort Then
            mCloseUSBpd = CloseUSBpd()
        Else
            Mscomm1.Close
        End If
    End Function
    ''' <summary>
    ''' Recomputes the payment totals from DgvPay. Column 0 holds the type code, 2 the rate, 3 the
    ''' count and 4 the amount, which is the order AddtoPayGrid adds them in. Hd is reset and then
    ''' set to "Y" if any row has type "H".
    ''' </summary>
    Private Sub Calc_PayTotal()

        '******************Code for mutiple Currency
        Dim Amt, mPayTot1 As Double, Payamt As Double : Hd = ""
        Amt = 0 : mPayTot1 = 0
        PayTot = 0
        For P = 0 To DgvPay.Rows.Count - 1
            If Len(Trim(RnullS(DgvPay(0, P).Value))) <> 0 Then
                Do While 1 = 1
                    ' A blank or zero count is treated as 1 and written back, so each row's amount
                    ' is count × rate.
                    Payamt = IIf(rnull(DgvPay(3, P).Value) = 0, 1, rnull(DgvPay(3, P).Value))
                    mPayTot1 = Payamt * rnull(DgvPay(2, P).Value)
                    PayTot = PayTot + mPayTot1
                    DgvPay(3, P).Value = TransformN(Payamt, 4, 0)
                    DgvPay(4, P).Value = TransformN(mPayTot1, 10, m_IDecpos)
                    If UCase(Trim(RnullS(DgvPay(0, P).Value))) = "C" Then Amt = Amt + mPayTot1
                    If UCase(Trim(RnullS(DgvPay(0, P).Value))) = "H" Then Hd = "Y"

                    ' Cash rows ("C") may not together exceed the bill amount. The row that pushes
                    ' them over has its rate and amount set to 0 and is taken out of the totals.
                    ' The next pass of the loop then adds 0 and exits. For example, with a bill of
                    ' 100 and cash rows of 60 and then 50, the second row is zeroed and the
                    ' balance shows 40.
                    If Amt > Val(LblBIllamt.Text) Then
                        Amt = Amt - mPayTot1 : PayTot = PayTot - mPayTot1
                        DgvPay(2, P).Value = 0 : DgvPay(4, P).Value = 0
                        LblBalancetopay.Text = TransformN(Val(LblBIllamt.Text) - (PayTot + Val(TxtCashPaid.Text) + Val(LblRtn.Text) + Val(Lblredeemed.Text)), 12, m_IDecpos)

                    Else
                        Exit Do
                    End If

                Loop
                LblBalancetopay.Text = TransformN(Val(LblBIllamt.Text) - (PayTot + Val(TxtCashPaid.Text) + Val(LblRtn.Text) + Val(Lblredeemed.Text)), 12, m_IDecpos)
            End If
        Next P
        ' The collected total also counts the cash box, the return label and the redeemed label.
        ' The balance is the bill amount minus that total. Because this is called on every
        ' keystroke in TxtCashPaid, the pole display is rewritten each time.
        LblColtot.Text = TransformN(PayTot + Val(TxtCashPaid.Text) + Val(LblRtn.Text) + Val(Lblredeemed.Text), 12, m_IDecpos)
        LblBalancetopay.Text = TransformN(Val(LblBIllamt.Text) - (PayTot + Val(TxtCashPaid.Text) + Val(LblRtn.Text) + Val(Lblredeemed.Text)), 12, m_IDecpos)
        PoleDisplay("Bill Amt " & TransformN(Val(LblBIllamt.Text), 11, m_IDecpos) & "Paid Amt " & TransformN(Val(LblColtot.Text), 11, m_IDecpos), 0)
    End Sub

    ''' <summary>
    ''' Follows the same rules as Calc_PayTotal, but for DgvHd against LblHdAmount. Only the HD cash
    ''' box is added, and no Hd flag is set.
    ''' </summary>
    Private Sub Calc_PayTotalHd()
        Dim Amt, mPayTot1 As Double, Payamt As Double
        Amt = 0 : mPayTot1 = 0
        PayTot = 0
        For P = 0 To DgvHd.Rows.Count - 1
            If Len(Trim(RnullS(DgvHd(0, P).Value))) <> 0 Then
                Do While 1 = 1
                    Payamt = IIf(rnull(DgvHd(3, P).Value) = 0, 1, rnull(DgvHd(3, P).Value))
                    mPayTot1 = Payamt * rnull(DgvHd(2, P).Value)
                    PayTot = PayTot + mPayTot1
                    DgvHd(3, P).Value = TransformN(Payamt, 4, 0)
                    DgvHd(4, P).Value = TransformN(mPayTot1, 10, m_IDecpos)
                    If UCase(Trim(RnullS(DgvHd(0, P).Value))) = "C" Then Amt = Amt + mPayTot1
                    If Amt > Val(LblHdAmount.Text) Then
                        Amt = Amt - mPayTot1 : PayTot = PayTot - mPayTot1
                        DgvHd(2, P).Value = 0 : DgvHd(4, P).Value = 0
                        LblBalancetopayHd.Text = TransformN(Val(LblHdAmount.Text) - (PayTot + Val(TxtCashPaidHd.Text)), 12, m_IDecpos)

                    Else
                        Exit Do
                    End If

                Loop
                LblBalancetopayHd.Text = TransformN(Val(LblHdAmount.Text) - (PayTot + Val(TxtCashPaidHd.Text)), 12, m_IDecpos)
            End If
        Next P
        LblColtotHd.Text = TransformN(PayTot + Val(TxtCashPaidHd.Text), 12, m_IDecpos)
        LblBalancetopayHd.Text = TransformN(Val(LblHdAmount.Text) - (PayTot + Val(TxtCashPaidHd.Text)), 12, m_IDecpos)
        PoleDisplay("Bill Amt " & TransformN(Val(LblHdAmount.Text), 11, m_IDecpos) & "Paid Amt " & TransformN(Val(LblColtotHd.Text), 11, m_IDecpos), 0)
    End Sub

    ''' <summary>
    ''' Recomputes every line of the item grid and the bill totals. Rows with a blank code are
    ''' skipped. For each row, amount = qty × rate. The discount is a percentage of the amount. Tax
    ''' and the first cess are percentages of the amount after discount, while the second cess is
    ''' charged per unit of quantity. Both cesses are rounded per row to m_IDecpos.
    ''' </summary>
    Private Sub Calc_Total()
        TCess = 0 : Tcess2 = 0
        Dim Amt, cgst, RowCess, RowCess2, Tax, sum_tax, sum_tot, sum_dis As Double
        Dim J As Integer
        sum_tot = 0 : sum_dis = 0 : cgst = 0 : sum_tax = 0 : Tax = 0 : Amt = 0
        For J = 0 To DgvItem.Rows.Count - 1
            If Len(Trim(RnullS(DgvItem(1, J).Value))) <> 0 Then
                ' Column 3 holds the quantity. When weighing is on, a quantity above 250 gives a
                ' warning, but the calculation still goes on.
                If rnull(DgvItem(3, J).Value) > 250 And ChkWeight.Checked = True Then
                    MsgBox("Please check the qty", , )
                End If
                Amt = rnull(DgvItem.Rows(J).Cells("TRD_QTY").Value) * rnull(DgvItem.Rows(J).Cells("TRD_SRT").Value)
                Tax = Amt * rnull(DgvItem.Rows(J).Cells("TRD_DIS").Value) / 100
                cgst = (Amt - Tax) * rnull(DgvItem.Rows(J).Cells("TRD_TAX").Value) / 100
                sum_tax = sum_tax + cgst
                sum_dis = sum_dis + Tax
                sum_tot = sum_tot + Amt
                RowCess = Math.Round((Amt - Tax) * rnull(DgvItem.Rows(J).Cells("TRD_cess").Value) / 100, m_IDecpos)
                RowCess2 = Math.Round(rnull(DgvItem.Rows(J).Cells("TRD_QTY").Value) * rnull(DgvItem.Rows(J).Cells("TRD_cess2").Value), m_IDecpos)
                TCess = TCess + RowCess
                Tcess2 = Tcess2 + RowCess2
                ' AddtoGrid numbers new rows from 0, and this renumbers every counted row from 1.
                DgvItem(0, J).Value = J + 1
                DgvItem.Rows(J).Cells("TRD_TOT").Value = TransformN(Amt, 10, m_IDecpos)
                DgvItem.Rows(J).Cells("TRD_DISAMT").Value = TransformN(Tax, 10, m_IDecpos)
                DgvItem.Rows(J).Cells("TRD_TAXAMT").Value = TransformN(cgst, 10, m_IDecpos)
            End If
        Next J

        LblTot.Text = TransformN(sum_tot, 12, m_IDecpos)
        LblDis.Text = TransformN(sum_dis, 12, m_IDecpos)
        LblTax.Text = TransformN(sum_tax, 12, m_IDecpos)
        ' The net is rounded to a whole number before formatting. For example, qty 2 at rate 50
        ' with 10% discount, 5% tax, 1% cess and 0.5 per-unit cess gives 100 − 10 + 4.5 + 0.9 +
        ' 1.0 = 96.4, shown as 96.
        LblNet.Text = TransformN(Math.Round(sum_tot - sum_dis + sum_tax + TCess + Tcess2, 0), 12, m_IDecpos)
        LblDnet.Text = TransformN(Math.Round(sum_tot - sum_dis + sum_tax + TCess + Tcess2, 0), 12, m_IDecpos)
        DgvItem.Tag = ""
    End Sub

    Private Sub DgvItem_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.RowEnter
    End Sub

    Private Sub DgvItem_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvItem.RowValidating
        ' Totals are refreshed whenever the user leaves a row, so quantity or rate edits made
        ' after F8 are reflected.
        Calc_Total()
    End Sub
    Private Sub DgvItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvItem.KeyDown
        ' Under Mono a grid reached by Tab or clicked below its lines has no current cell: its keys are left alone.
        If DgvItem.CurrentCell Is Nothing Then Exit Sub
        If e.KeyCode = Keys.Left Then LblBIllamt.Tag = "Y"
        ' The confirmation defaults to Cancel. Only OK removes the row, and then the totals and
        ' row numbers are recomputed.
        If e.KeyCode = Keys.Delete Then
            If MsgBox("Delete Row", vbOKCancel + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Information) = vbOK Then
                DgvItem.Rows.Remove(DgvItem.CurrentRow)
                Calc_Total()

                Exit Sub
            End If
        End If

        ' LblError carries the code to and from the product search. It is filled from the cell,
        ' the result is written back, and Enter is sent only when a code was chosen.
        If e.KeyCode = Keys.F3 Then
            If DgvItem.CurrentCell.ColumnIndex = 1 Then
                LblError.Text = RnullS(DgvItem(1, DgvItem.CurrentRow.Index).Value)
                m_srchpromasBILL(LblError)
                DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                LblError.Text = ""
            End If
        End If


        If e.KeyCode = Keys.Enter Then
            ' The grid's own Enter moves down a row unless the current row is the last one. That
            ' is why UP is sent only when a row exists below, so the net effect is one cell to the
            ' right.
            If DgvItem.CurrentCell.ColumnIndex > 2 And DgvItem.CurrentCell.ColumnIndex < Lastcol Then
                SendKeys.Send("{TAB}")
                If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then
                    SendKeys.Send("{UP}")
                End If
                Exit Sub
            End If
            ' From the last column, the grid's down-move followed by HOME lands on the first cell
            ' of the next row.
            If DgvItem.CurrentCell.ColumnIndex = Lastcol Then
                SendKeys.Send("{HOME}")
                Exit Sub
            End If
            ' From the code column, UP undoes the grid's down-move and RIGHT then steps to the
            ' next column of the same row.
            If DgvItem.CurrentCell.ColumnIndex = 1 Then
                If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then
                    SendKeys.Send("{UP}")
                End If
                SendKeys.Send("{RIGHT}")
            End If
        End If


        Try
            If (e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Right) And (DgvItem.CurrentCell.ColumnIndex = 1 Or DgvItem.CurrentCell.ColumnIndex = 3) Then
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' The search runs only when sSrchFlg is "I", but the flag is cleared on every F3. The
        ' chosen code is written both to the cell and to the control that raised the key.
        If e.KeyCode = Keys.F3 Then
            If sSrchFlg = "I" Then
                LblError.Text = sender.text
                m_srchpromasBILL(LblError)

                DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                sender.Text = LblError.Text
                LblError.Text = ""
            End If
            sSrchFlg = ""
        End If
    End Sub
    Private Sub CellKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    Private Sub DgvItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvItem.EditingControlShowing
    End Sub

    Private Sub SkipSlno(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Moves the current cell to column 7 of the row below the current one.
        DgvItem.CurrentCell = DgvItem.Rows(DgvItem.CurrentRow.Index + 1).Cells(7)
    End Sub

    Private Sub DgvItem_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DgvItem.RowsAdded
        Try

        Catch ex As Exception
        End Try
    End Sub

    Private Sub TxtPc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPc.GotFocus
        ' This reverses the grid editing that F8 turns on, so rate, quantity and MRP are locked
        ' whenever entry returns to the code box.
        Disablefields()
        ' When the copy or HD panel is open, focus is sent to that panel's first box after its
        ' fields are reset, and the item fields are left as they are.
        If GrpCopy.Visible Then
            GrpCopy.Visible = True : TxtCno.Text = Billdata.Billno : LblCopyAmt.Text = "" : LblCopydate.Text = ""
            Billdata.BillExists = False
            TxtCno.Focus()
            Exit Sub
        ElseIf FraHd.Visible Then
            TxtHdBillno.Text = "" : LblHdAmount.Text = "" : TxtCashPaidHd.Text = "" : LblColtotHd.Text = "" : ClearHDFlex() : TxtHdBillno.Focus()
            Exit Sub
        End If
        ChangedRate = 0
        ' Tag "Y" is set before the product search, both here on F3 and in TxtPc_Validating for an
        ' unknown code. This keeps the chosen code from being cleared when focus comes back, and
        ' the tag is reset for next time. The exchange rate is reset on every return.
        If TxtPc.Tag <> "Y" Then ClearItems() Else TxtPc.Tag = ""
        FraStock.Visible = False
    End Sub
    Private Sub TxtPc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPc.KeyDown
        If e.Alt AndAlso e.KeyCode = Keys.Y Then
            BtnCopy_Click(Me, e)
            Exit Sub
        End If
        If e.KeyCode = Keys.F3 Then
            TxtPc.Tag = "Y"
            ' The tab sent after the search moves focus on, so TxtPc_Validating runs on the chosen
            ' code.
            m_srchpromasBILL(TxtPc)
            SendKeys.Send("{tab}")
            Exit Sub
        End If

        ' F8 puts the grid on the quantity column of its current row and unlocks the editable
        ' columns, if there are any rows.
        If e.KeyCode = Keys.F8 Then
            If DgvItem.Rows.Count > 0 Then
                Application.DoEvents()
                DgvItem.CurrentCell = DgvItem.Rows(DgvItem.CurrentRow.Index).Cells(3)
                DgvItem.CurrentCell.Selected = True
                Enablefields() : DgvItem.Focus()
            End If
        End If
    End Sub


    Private Sub TxtPc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPc.KeyPress
        ' A typed apostrophe is dropped, so a code typed here never contains one.
        If e.KeyChar = "'" Then
            e.KeyChar = vbNullChar
        End If
    End Sub

    Private Sub TxtPc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPc.LostFocus

    End Sub

End Class
