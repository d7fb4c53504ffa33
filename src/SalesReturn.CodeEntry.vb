' Drives a sales return entry form. Item codes typed or scanned into TxtPc are decoded, looked up
' and validated, and lines in the DgvItem grid are totalled into the net, discount and tax labels.
' Function keys and Enter are handled at form level and grid level, and mostly call other handlers
' or send simulated keystrokes. Load rewrites a stock lookup stored procedure, reads user and
' system settings, sets the printer and pole-display flags, clears the form and shows a welcome on
' the pole display. The pole display is driven through a serial port opened and closed around each
' write.
Partial Public Class SalesReturn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter becomes Tab except on buttons and grids, which handle Enter themselves. F1 prints only
    ''' when the net amount is non-zero. F5 clears the grid after confirmation, F9 and F6 reuse the
    ''' customer and update handlers, and F7 returns to the code box only when AltTop is visible and
    ''' TxtPc is enabled.
    ''' </summary>
    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", vbDefaultButton2 + vbQuestion + vbYesNo) = vbYes Then
                Me.Close()
            Else
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Then Exit Sub
            SendKeys.Send("{tab}")
        ElseIf e.KeyCode = Keys.F1 Then
            If Val(LblNet.Text) <> 0 Then
                BtnPrint_Click(Me, e)
            Else
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.F5 Then
            If MsgBox("Do You Want to Clear", vbDefaultButton2 + vbQuestion + vbYesNo) = vbYes Then
                ClearFlex()
            End If
            Exit Sub
        ElseIf e.KeyCode = Keys.F9 Then
            CmdCust_Click(Me, e)
            Exit Sub
        ElseIf e.KeyCode = Keys.F6 Then
            BtnUpdate_Click(Me, e)
        ElseIf e.KeyCode = Keys.F7 Then
            If AltTop.Visible = True And TxtPc.Enabled = True Then
                TxtPc.Focus()
            End If
        End If
    End Sub
    Private Sub QtyPlus()

    End Sub
    Private Sub QtyMinus()

    End Sub

    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    End Sub
    Private Sub SpRct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sSQL As String
        Dim ServCls As New ClassServer
        LoginFormcard.Close()
        ' Errors from here on are ignored, so a failed ALTER PROCEDURE does not stop the form from
        ' loading.
        On Error Resume Next
        ' The procedure has three branches. @OPT=0 returns every stock row for the code. @OPT=1
        ' with @STID=0 returns only rows with non-zero quantity. @OPT=1 with another @STID returns
        ' the single row with that ST_ID. The first two branches sort newest first by ST_DT.
        sSQL = "ALTER PROCEDURE GET_STOCKFORBILLING @CODE VARCHAR(15),@OPT INT,@STID FLOAT with encryption AS " & vbCrLf
        sSQL = sSQL & "IF @OPT=1 AND @STID=0" & vbCrLf
        sSQL = sSQL & "BEGIN" & vbCrLf
        sSQL = sSQL & "SELECT ST_BN,ST_EXP,ST_QTY,ST_SRT,ST_MRP,ST_ID,ST_BARCODE,ST_PRT,ST_DT FROM STOMAS WITH (NOLOCK),PROMAS WITH (NOLOCK) WHERE ST_COD=PM_COD AND " & vbCrLf
        sSQL = sSQL & "ST_COD=@CODE AND ISNULL(ST_QTY,0)<>0 ORDER BY ST_DT DESC" & vbCrLf
        sSQL = sSQL & "End" & vbCrLf
        sSQL = sSQL & "IF @OPT=0" & vbCrLf
        sSQL = sSQL & "BEGIN" & vbCrLf
        sSQL = sSQL & "SELECT ST_BN,ST_EXP,ST_QTY,ST_SRT,ST_MRP,ST_ID,ST_BARCODE,ST_PRT,ST_DT FROM STOMAS WITH (NOLOCK),PROMAS WITH (NOLOCK) WHERE ST_COD=PM_COD AND " & vbCrLf
        sSQL = sSQL & "ST_COD=@CODE ORDER BY ST_DT DESC" & vbCrLf
        sSQL = sSQL & "End" & vbCrLf
        sSQL = sSQL & "IF @OPT=1 AND @STID<>0" & vbCrLf
        sSQL = sSQL & "BEGIN" & vbCrLf
        sSQL = sSQL & "SELECT ST_BN,ST_EXP,ST_QTY,ST_SRT,ST_MRP,ST_ID,ST_BARCODE,ST_PRT,ST_DT FROM STOMAS WITH (NOLOCK),PROMAS WITH (NOLOCK) WHERE ST_COD=PM_COD AND " & vbCrLf
        sSQL = sSQL & "ST_COD=@CODE AND ST_ID=@STID" & vbCrLf
        sSQL = sSQL & "End" & vbCrLf
        ServCls.Exec(m_Constring, sSQL)
        UserdataFn.GetUser("Admin", Userdata)
        syscFn.GetSysc(Sysc)
        NoPort = False
        NoPoleDisp = False
        ' A printer type of "3" sets NoPort, and a pole type of "2" turns the pole display off for
        ' every later PoleDisplay call.
        If Sysc.PrnTyp = "3" Then
            NoPort = True
        End If
        If Sysc.PoleTyp = "2" Then
            NoPoleDisp = True
        End If
        ClearAll()
        ClearFlex()
        ' Each half is padded and cut to 20 characters, giving the 40 characters PoleDisplay
        ' writes. For example, firm "ABC" becomes five spaces, "ABC" and twelve spaces.
        PoleDisplay(Mid("     " & m_sFirm & StrDup(20, " "), 1, 20) & Mid("    WELCOMES YOU" & StrDup(20, " "), 1, 20), 0)
        On Error Resume Next
    End Sub
    ''' <summary>
    ''' Each call opens the display, writes 40 characters and closes it again, and any error along
    ''' the way is swallowed.
    ''' </summary>
    Sub PoleDisplay(ByVal PolText As String, ByVal PolVal As Double)
        On Error Resume Next

        If NoPoleDisp = True Then Exit Sub

        OpenUSBpd()
        WritePD(PolText, 40)
        CloseUSBpd()
    End Sub
    Public Function mWritePD(ByVal mdata As String, ByVal mlength As Long) As Long
        Mscomm1.Write(mdata)
    End Function

    ''' <summary>
    ''' Wraps the single byte in a one-element array so the serial port sends exactly one byte.
    ''' </summary>
    Public Function mWritePD80(ByVal mdataArr As Byte) As Long
        Dim mdata() As Byte
        ReDim mdata(0)
        mdata(0) = mdataArr
        Mscomm1.Write(mdata, 0, 1)
        Return 0
    End Function

    Public Function mPdState() As Long
    End Function

    ''' <summary>
    ''' The port name is fixed to COM1 on every open.
    ''' </summary>
    Public Function mOpenUSBpd() As Long
        Mscomm1.PortName = "COM1"
        Mscomm1.Open()
    End Function

    Public Function mCloseUSBpd() As Long
        Mscomm1.Close()
    End Function

    Private Sub DgvItem_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DgvItem.RowEnter
    End Sub

    Private Sub DgvItem_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DgvItem.RowValidating
        Call Calc_Total()
    End Sub

    ''' <summary>
    ''' Left arrow marks LblCopyAmt.Tag with "Y". Delete removes the current row only after
    ''' confirmation and then re-totals, so serial numbers and labels stay in step.
    ''' </summary>
    Private Sub DgvItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvItem.KeyDown
        If e.KeyCode = Keys.Left Then
            LblCopyAmt.Tag = "Y"
        End If
        If e.KeyCode = Keys.Delete Then
            If MsgBox("Delete Row", vbOKCancel + vbInformation + vbDefaultButton2) = vbOK Then
                DgvItem.Rows.Remove(DgvItem.CurrentRow)
                Call Calc_Total()
                Exit Sub
            End If
        End If
        If e.KeyCode = Keys.F3 Then
            ' F3 in the code column runs the product search with LblError as a carrier. The chosen
            ' code is written back to the cell, and Enter is sent only when the search returned
            ' something.
            If DgvItem.CurrentCell.ColumnIndex = 1 Then
                LblError.Text = RnullS(DgvItem(1, DgvItem.CurrentRow.Index).Value)
                m_srchpromasBILL(LblError)
                DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                If Len(Trim(LblError.Text)) <> 0 Then
                    SendKeys.Send("{Enter}")
                End If
                LblError.Text = ""
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' The grid moves down a row on Enter. For middle columns the extra Up cancels that
            ' move, except on the last row, so Enter works like moving one cell right. The last
            ' column sends Home, and the code column moves up and then right.
            If (DgvItem.CurrentCell.ColumnIndex > 2 And DgvItem.CurrentCell.ColumnIndex < Lastcol) Then
                SendKeys.Send("{TAB}")
                If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then
                    SendKeys.Send("{UP}")
                End If
            ElseIf DgvItem.CurrentCell.ColumnIndex = Lastcol Then
                SendKeys.Send("{HOME}")
            ElseIf DgvItem.CurrentCell.ColumnIndex = 1 Then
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
    ''' <summary>
    ''' Search runs only when sSrchFlg is "I". The flag is reset on every F3, so each search needs
    ''' the flag set again.
    ''' </summary>
    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F3 Then
            If sSrchFlg = "I" Then
                LblError.Text = sender.text
                m_srchpromasBILL(LblError)
                DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                sender.text = LblError.Text
                LblError.Text = ""
            End If
            sSrchFlg = ""
        End If
    End Sub
    Private Sub CellKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    End Sub
    ''' <summary>
    ''' Only rows with a non-empty code in column 1 count. Each line uses amount = qty × rate,
    ''' discount = amount × TRD_DIS/100 and tax = (amount − discount) × TRD_TAX/100, and tax is
    ''' zeroed when ChkTax is unchecked. Example: qty 2 at 50 with 10% discount and 5% tax gives
    ''' 100, 10 and 4.5.
    ''' </summary>
    Private Sub Calc_Total()
        Dim Rate As Double
        Dim lDisc As Double, lTax As Double
        Dim i As Integer
        Dim DiscountTot As Double, SubTot As Double
        Dim TaxTot As Double
        DiscountTot = 0
        SubTot = 0
        lTax = 0
        TaxTot = 0
        Rate = 0
        lDisc = 0
        For i = 0 To DgvItem.Rows.Count - 1
            If Len(Trim(RnullS(DgvItem(1, i).Value))) <> 0 Then
                ' With weight mode on, a quantity above 250 only shows a warning. The line is
                ' still totalled.
                If rnull(DgvItem(3, i).Value) > 250 And ChkWeight.Checked = True Then
                    MsgBox("Please check the qty")
                End If
                Rate = rnull(DgvItem.Rows(i).Cells("TRD_QTY").Value) * rnull(DgvItem.Rows(i).Cells("TRD_SRT").Value)
                lDisc = Rate * rnull(DgvItem.Rows(i).Cells("TRD_DIS").Value) / 100
                lTax = (Rate - lDisc) * rnull(DgvItem.Rows(i).Cells("TRD_TAX").Value) / 100
                If ChkTax.Checked = False Then
                    lTax = 0
                End If
                TaxTot = TaxTot + lTax
                DiscountTot = DiscountTot + lDisc
                SubTot = SubTot + Rate
                ' Column 0 is renumbered from 1 on every pass, so deleting a row closes any gap in
                ' the numbering.
                DgvItem(0, i).Value = i + 1
                DgvItem.Rows(i).Cells("TRD_TOT").Value = TransformN(Rate, 10, m_iDecPos, False)
                DgvItem.Rows(i).Cells("TRD_DISAMT").Value = TransformN(lDisc, 10, m_iDecPos, False)
                DgvItem.Rows(i).Cells("TRD_TAXAMT").Value = TransformN(lTax, 10, m_iDecPos, False)
            End If
        Next
        LblTot.Text = TransformN(SubTot, 12, m_iDecPos, False)
        LblDis.Text = TransformN(DiscountTot, 12, m_iDecPos, False)
        LblTax.Text = TransformN(TaxTot, 12, m_iDecPos, False)
        ' Net is rounded to whole units with Math.Round's default to-even rounding, so the 94.5
        ' from the example becomes 94. LblDnet gets the same value.
        LblNet.Text = TransformN(System.Math.Round((SubTot - DiscountTot) + TaxTot, 0), 12, m_iDecPos, False)
        LblDnet.Text = TransformN(System.Math.Round((SubTot - DiscountTot) + TaxTot, 0), 12, m_iDecPos, False)
        DgvItem.Tag = ""
    End Sub

    Private Sub DgvItem_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DgvItem.EditingControlShowing
    End Sub
    ''' <summary>
    ''' Jumps to column 7 of the next row, so a row must exist below the current one.
    ''' </summary>
    Private Sub SkipSlno(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DgvItem.CurrentCell = DgvItem.Rows(DgvItem.CurrentRow.Index + 1).Cells(7)
    End Sub

    Private Sub DgvItem_RowsAdded(ByVal sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DgvItem.RowsAdded
        Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' With GrpCopy showing, focus is sent on to the bill number box, preset from Billdata.Billno,
    ''' and the earlier copy result is reset. Otherwise the item fields are cleared unless TxtPc.Tag
    ''' is "Y". That tag is set by the search paths so that a chosen code survives the focus return,
    ''' and it is consumed here.
    ''' </summary>
    Private Sub TxtPc_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPc.GotFocus
        Disablefields()
        If GrpCopy.Visible = True Then

            GrpCopy.Visible = True
            TxtCno.Text = Billdata.Billno
            LblCopyAmt.Text = ""
            LblCopydate.Text = ""
            Billdata.BillExists = False
            TxtCno.Focus()
        Else
            ChangedRate = 0
            If TxtPc.Tag <> "Y" Then
                Call ClearItems()
            Else
                TxtPc.Tag = ""
            End If
            FraStock.Visible = False
        End If
    End Sub

    Private Sub TxtPc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPc.KeyDown
        ' Alt+Y opens bill copy. F3 searches and tabs on. F8 moves into the grid at column 3 of
        ' the current row after enabling the fields.
        If e.Alt = True And e.KeyCode = Keys.Y Then
            BtnCopy_Click(Me, e)
        ElseIf e.KeyCode = Keys.F3 Then
            TxtPc.Tag = "Y"
            m_srchpromasBILL(TxtPc)
            SendKeys.Send("{tab}")
        ElseIf e.KeyCode = Keys.F8 Then
            If DgvItem.Rows.Count > 0 Then
                Application.DoEvents()
                DgvItem.CurrentCell = DgvItem.Rows(DgvItem.CurrentRow.Index).Cells(3)
                DgvItem.CurrentCell.Selected = True
                Call Enablefields()
                DgvItem.Focus()
            End If
        End If
    End Sub

    Private Sub TxtPc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPc.KeyPress
        ' The apostrophe key is discarded so it never reaches the code box.
        If e.KeyChar = "'" Then e.KeyChar = Chr(0)

    End Sub

    Private Sub TxtPc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPc.LostFocus

    End Sub

    Private Sub TxtPc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPc.Validating
        Dim dt As New DataTable
        ' Validation is skipped when focus is moving to one of these buttons, the grid or the
        ' other listed controls, so they stay reachable with an empty or unfinished code.
        If Me.ActiveControl.Name = "BtnHd" Or Me.ActiveControl.Name = "TxtSrpaycardno" Or Me.ActiveControl.Name = "CmdSrpay" _
       Or Me.ActiveControl.Name = "CmdSrpay" Or Me.ActiveControl.Name = "TxtCrCode" Or Me.ActiveControl.Name = "CmdCust" Or _
       Me.ActiveControl.Name = "BtnUpdate" Or Me.ActiveControl.Name = "Btnsave" Or Me.ActiveControl.Name = "BtnCancel" Or _
       Me.ActiveControl.Name = "BtnCopy" Or Me.ActiveControl.Name = "DgvItem" _
       Or Me.ActiveControl.Name = "BtnPrint" Or Me.ActiveControl.Name = "BtnWeight" Then
            Exit Sub
        End If
        ' An empty code cancels validation and keeps focus in the box.
        If Len(Trim(TxtPc.Text)) = 0 Then
            e.Cancel = True
        ElseIf Len(Trim(TxtPc.Text)) = 12 Then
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
        End If
        ' A leading "#" means the rest is a number passed to Getexchrate. When a row is found, its
        ' rate goes into ChangedRate and its EX_PMCOD replaces the code.
        If Mid(TxtPc.Text, 1, 1) = "#" Then
            ChangedRate = 0
            BilldataFn.Getexchrate(Val(Mid(TxtPc.Text, 2, 10)), dt)
            If dt.Rows.Count > 0 Then
                ChangedRate = rnull(dt.Rows(0).Item("EX_RATE"))
                TxtPc.Text = Trim(RnullS(dt.Rows(0).Item("EX_PMCOD")))
            End If
        End If
        TxtPc.Text = ProDataFn.GetBarcode(Trim(TxtPc.Text), Stid, "")
        ProDataFn.GetProMas(TxtPc.Text, ProData)
        ' For an unknown code, focus stays, the Tag is set to "Y" so GotFocus keeps the text, and
        ' the search opens when there is text to search with.
        If ProData.CPM_EXIST = False Then
            e.Cancel = True
            TxtPc.Tag = "Y"
            If Len(Trim(TxtPc.Text)) <> 0 Then
                m_srchpromasBILL(TxtPc)
                SendKeys.Send("{tab}")
            End If
        Else
            ScatterItemdetails()
            ProData.Cpm_qtyprompt = 1
            Codevalidate = True
            ' The prompt flag is set to 1 just above, so the quantity box is shown here and
            ' defaults to 1 when empty.
            If ProData.Cpm_qtyprompt = 1 Then
                TxtQty.Visible = True
                Application.DoEvents()
            Else
                TxtQty.Visible = False
            End If
            If TxtQty.Visible = False Then
                If QtyEdit(Stid, Qty, ProData.CPm_Inv, DgvItem.Rows.Count) = False Then
                End If
            Else

                If Val(TxtQty.Text) = 0 Then
                    TxtQty.Text = 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the looked-up product name from ProData next to the code box.
    ''' </summary>
    Private Sub ScatterItemdetails()
        lblpc.Text = ProData.CPM_NM
    End Sub

End Class
