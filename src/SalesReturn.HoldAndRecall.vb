' Keeps the sales-return form's item grid, quantity entry, customer and rep lookups and the tax
' box in step as the user works, and holds unfinished returns as XML files for later recall. Hold
' (Btnsave) writes the filled grid rows to StartupPath/srethold under the name in Hfil, or under a
' new timestamp name if Hfil is blank. Recall (BtnUpdate_Click_1) lists those files in ListHold,
' and Enter there rebuilds SpDt from the chosen file. Handlers share class-level state such as
' Stid, Qty, ChangedRate, ProData, SpDt and Hfil, so each sets these fields before calling
' AddtoGrid or Calc_Total.
#Region "Imports"
Imports System
Imports System.Data.SqlClient
Imports System.Xml
Imports Excel = Microsoft.Office.Interop.Excel

#End Region
Partial Public Class SalesReturn
    Inherits Form

#Region "Variables"

#End Region

#Region "Controls"

#End Region

#Region "EVENT PROCEDURE"

    Private Sub CmdOk_Click(sender As System.Object, e As System.EventArgs) Handles CmdOk.Click
    End Sub

    Private Sub CmdA_Click(sender As System.Object, e As System.EventArgs) Handles CmdA.Click
        ' The button sends an A keystroke to whichever control has focus, so clicking it acts like
        ' typing the letter.
        SendKeys.Send("{A}")
    End Sub


    Private Sub CmdS_Click(sender As System.Object, e As System.EventArgs) Handles CmdS.Click
    End Sub

    Private Sub CmdMinus_Click(sender As System.Object, e As System.EventArgs) Handles CmdMinus.Click
        QtyMinus()
    End Sub

    Private Sub CmdPlus_Click(sender As System.Object, e As System.EventArgs) Handles CmdPlus.Click
        QtyPlus()
    End Sub
    ''' <summary>
    ''' Stores Id in Stid, checks stock (Inv 0) or the combo pack and its date window (Inv 2), then
    ''' puts Iqty in the shared Qty and adds the line at row R through AddtoGrid. The result is Rt,
    ''' which is set True before the checks.
    ''' </summary>
    Private Function QtyEdit(ByVal Id As Double, ByVal Iqty As Double, ByVal Inv As Integer, ByVal R As Integer) As Boolean
        Dim Dt As New DataTable
        Dim Sp As String
        Dim Rt As Boolean
        Rt = True
        ' Stid is the shared stock id. The F12 stock pick and the recall loop also set it before a
        ' line is built.
        Stid = Id
        If Inv = 0 Then
            Showstock(1, Id)
            If TUstock < Iqty Then
            End If
        ElseIf Inv = 2 Then
            ' The combo pack is looked up by the product code typed in TxtPc, not by Id.
            CombodataFn.Getcombopack(Trim(TxtPc.Text), Combodata, Dt)
            If Combodata.TrhExists = False Then
            End If

            ' The window is inclusive: a date equal to TrhDtf or TrhDtt passes this test.
            If m_Date < Combodata.TrhDtf Or m_Date > Combodata.TrhDtt Then
            End If
        End If
        ' Qty is set only after the checks and just before AddtoGrid.
        Qty = Iqty
        AddtoGrid(R)

        QtyEdit = Rt
    End Function

    Private Sub TxtQty_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtQty.Validating
    End Sub


    Private Sub TxtCno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCno.Validating
        ' While the bill-type combo has focus, or while the copy panel is hidden or being closed,
        ' nothing is stored. Otherwise the trimmed bill number and bill type "1" go into Billdata.
        If CmbCtyp.Focused = True Then
        ElseIf Me.ActiveControl.Name = "BtnCopyExit" Or GrpCopy.Visible = False Then
            Exit Sub
        Else
            Billdata.Billno = Trim(TxtCno.Text)

            Billdata.Billtype = "1"

        End If
    End Sub

    Private Sub BtnCopyOk_Click(sender As System.Object, e As System.EventArgs) Handles BtnCopyOk.Click
        GrpCopy.Visible = False
        ' The bill type is the combo position plus one, so the first entry (index 0) asks for type
        ' 1.
        View_Bill(Trim(TxtCno.Text), m_BranchCode, CmbCtyp.SelectedIndex + 1, "DUPLICATE BILL COPY", "")
        TxtPc.Focus()
    End Sub

    Private Sub txtUserID_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtUserID.Validating
    End Sub
    Private Sub txtPassword_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtPassword.Validating

        ' A blank password cancels validation and keeps focus in the box. A nonblank one must
        ' equal Userdata.UsrPwd after trimming.
        If Len(Trim(txtPassword.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If

        If Trim(txtPassword.Text) <> Userdata.UsrPwd Then
            e.Cancel = True
            Exit Sub
        End If


    End Sub

    Private Sub ChkWeight_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkWeight.CheckedChanged
        ' In weight mode the quantity box is hidden.
        If ChkWeight.Checked = True Then
            TxtQty.Visible = False
        Else
            TxtQty.Visible = True
        End If
    End Sub


    Private Sub BtnUpdate_Click(sender As System.Object, e As System.EventArgs)
        On Error Resume Next
        Dim Holdfile As String

        If (DgvItem.Rows.Count > 2) Then
            MsgBox("Product Exis in Grid", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Exit Sub
    End Sub


    Private Sub DgvItem_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEndEdit
        On Error Resume Next
        ' For middle columns, Tab then Up lands one column to the right on the row just edited
        ' when the edit ended by moving down. The last column goes Home, and the code column (1)
        ' goes up and right. On Error Resume Next ignores any SendKeys failure.
        If (e.ColumnIndex >= 2 And e.ColumnIndex < Lastcol) Then
            SendKeys.Send("{TAB}")
            SendKeys.Send("{UP}")
        ElseIf (e.ColumnIndex = Lastcol) Then
            SendKeys.Send("{home}")

        ElseIf (e.ColumnIndex = 1) Then
            SendKeys.Send("{Up}")
            SendKeys.Send("{RIGHT}")
        End If

        ' Only edits past column 2 change money. The pole text is the product name padded or cut
        ' to 11 characters, e.g. "SOAP" becomes "SOAP" plus 7 spaces, then a zero in width 8 and
        ' the net in width 10.
        If e.ColumnIndex > 2 Then
            Calc_Total()
            PoleDisplay(Mid(lblpc.Text & Space(11), 1, 11) & " " & TransformN(0, 8, m_IDecpos) & "Total....." & TransformN(Val(LblNet.Text), 10, m_IDecpos), 0)

        End If

    End Sub

    Private Sub DgvItem_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellContentClick

    End Sub

    Private Sub DgStock_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DgStock.KeyDown
        If e.KeyCode = Keys.F12 Then
            ' F12 takes st_id from the current stock row, hides the stock frame and adds that
            ' stock line at row 1.
            Stid = rnull(DgStock.Rows(DgStock.CurrentRow.Index).Cells("st_id").Value)
            FraStock.Visible = False

            AddtoGrid(1)
        End If
    End Sub

    ''' <summary>
    ''' Opens the product search dialog over promas left-joined to commas. Every column is an
    ''' aggregate, and the row chosen is returned to Pctrl through RtnControl.
    ''' </summary>
    Public Sub m_srchpromasBILL(ByVal Pctrl As Control)
        Dim ColArray(6), colstring As String
        Dim Sp As String
        Sp = "SELECT max(pm_nm) pm_nm ,max(cm_nm) cm_nm,max(str(pm_srt,9,2)) pm_srt,max(str(pm_mrp,9,2)) pm_mrp,max(pm_barcode) pm_mbcod, max(pm_cod) pm_cod FROM promas with (nolock) LEFT JOIN commas ON (PM_CC=CM_COD) "
        '                            0                                      1                                    2           3         4                    5
        colstring = "Name                                 |Company                             |Se.Rate   |M.R.P     |M.Barcode       |Code        "
        '                                               0                                          1                                       2
        ColArray(0) = "pm_nm" : ColArray(1) = "cm_nm" : ColArray(2) = "pm_srt"

        ColArray(3) = "pm_mrp" : ColArray(4) = "pm_mbcod" : ColArray(5) = "pm_cod"

        Dim SF As New Search_Frm
        SF.RtnControl = Pctrl
        SF.SearchData(Sp, "pm_nm", "pm_nm", Pctrl.Text, 5, colstring, ColArray, "D", "pm_cod", -1)
        SF.ShowDialog()

    End Sub


    '-------------------------------------Customer FRAME-----------------------------------------

    Private Sub CmdCust_Click(sender As Object, e As System.EventArgs)
        ' Shows the customer panel and starts at the mobile number.
        AltPayment.Visible = True
        TxtMob.Focus()

    End Sub

    Private Sub BtnCopyExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnCopyExit.Click
        GrpCopy.Visible = False
        TxtPc.Focus()

    End Sub

    Private Sub TxtPc_TextChanged_1(sender As System.Object, e As System.EventArgs) Handles TxtPc.TextChanged

    End Sub

    Private Sub TxtRate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtRate.Validating
        ' Leaving the rate box commits the line with AddtoGrid(1), the same call the F12 stock
        ' pick makes.
        AddtoGrid(1)
        Exit Sub
    End Sub

    Private Sub CmdSrpayExit_Click(sender As System.Object, e As System.EventArgs) Handles CmdSrpayExit.Click
        ' Re-enables the three panels and hides the payment frame, handing control back to product
        ' entry.
        AltTop.Enabled = True
        AltGrid.Enabled = True
        Altbot.Enabled = True
        FrSrpay.Visible = False
        TxtPc.Focus()
    End Sub


    Private Sub TxtMob_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtMob.Validating
        ' The mobile text is passed as both lookup keys. The code and name are filled only when a
        ' customer exists; otherwise the fields stay as they were and validation is not cancelled.
        CusdataFn.GetCusmas(TxtMob.Text, Cusdata, "", TxtMob.Text)

        If Cusdata.Cuexists = True Then
            TxtCrCode.Text = Cusdata.Cucode
            LblCrcode.Text = Cusdata.CuNM
        End If
        Exit Sub
    End Sub

    Private Sub TxtRc_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtRc.Validating
        ' A blank rep code is allowed. An unknown code cancels validation, opens the rep search on
        ' the box and tabs on. A known code shows the rep's name and moves focus to Print.
        If (Len(Trim(TxtRc.Text)) = 0) Then
            Exit Sub
        End If
        Repdatafn.GetRepMas(TxtRc.Text, RepData)

        If RepData.CRM_EXIST = False Then
            e.Cancel = True
            If Len(Trim(TxtRc.Text)) <> 0 Then
                ModuleSrch.m_srchRepMas(TxtRc)
                SendKeys.Send("{tab}")
            End If
        Else
            LblRc.Text = RepData.CRM_NM
            BtnPrint.Focus()
        End If
        Exit Sub
    End Sub


    Private Sub TxtLno_TextChanged(sender As Object, e As System.EventArgs) Handles TxtLno.TextChanged

    End Sub

    Private Sub TxtFrq_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtFrq.Validating
        ' The quantity sent is paid plus free, e.g. 5 and 1 give 6, added at the row index equal
        ' to the current row count.
        If QtyEdit(Stid, Val(TxtQty.Text) + Val(TxtFrq.Text), ProData.CPm_Inv, DgvItem.Rows.Count) = False Then
            Exit Sub
        End If

    End Sub


#End Region

    Private Sub DgvItem_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEnter
        Try
            ' Entering the product-code column hides the stock frame.
            If e.ColumnIndex = 1 Then
                FraStock.Visible = False
            End If

            ' Read-only cells are skipped with Tab unless LblCopyAmt.Tag is "Y". That flag lasts
            ' one entry only, because it is cleared right after. Errors, such as a missing current
            ' cell, are swallowed.
            If DgvItem.CurrentCell.ReadOnly = True Then
                If LblCopyAmt.Tag <> "Y" Then
                    SendKeys.Send("{Tab}")
                End If
            End If
            LblCopyAmt.Tag = ""
        Catch ex As Exception
        End Try
    End Sub


    Private Sub TxtMob_TextChanged_1(sender As System.Object, e As System.EventArgs) Handles TxtMob.TextChanged

    End Sub

    Private Sub TxtCrCode_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtCrCode.TextChanged

    End Sub

    Private Sub BtnSearch_Click(sender As System.Object, e As System.EventArgs) Handles BtnSearch.Click
        ' The code box is cleared so the search opens unfiltered, and the chosen customer lands in
        ' TxtCrCode.
        TxtCrCode.Text = ""
        m_CusSrch(TxtCrCode, "")
        TxtCrCode.Focus()
    End Sub

    ''' <summary>
    ''' Reprices every grid row that has a product code, using the CmbRtyp choice: index 0 takes
    ''' CPM_SRT, 1 takes Cpm_Wrt, and any other takes Cpm_Crt. Rows whose product is no longer found
    ''' keep their rate. Totals are recalculated once at the end.
    ''' </summary>
    Private Sub BtnChageRate_Click(sender As System.Object, e As System.EventArgs)
        Dim J As Integer
        For J = 0 To DgvItem.Rows.Count - 1
            If Len(Trim(RnullS(DgvItem.Item(1, J).Value))) <> 0 Then
                ProDataFn.GetProMas(Trim(RnullS(DgvItem.Item(1, J).Value)), ProData)
                If ProData.CPM_EXIST = True Then
                    If CmbRtyp.SelectedIndex = 0 Then
                        DgvItem.Rows(J).Cells("TRD_SRT").Value = TransformN(rnull(ProData.CPM_SRT), 9, m_IDecpos)
                    ElseIf CmbRtyp.SelectedIndex = 1 Then
                        DgvItem.Rows(J).Cells("TRD_SRT").Value = TransformN(rnull(ProData.Cpm_Wrt), 9, m_IDecpos)
                    Else
                        DgvItem.Rows(J).Cells("TRD_SRT").Value = TransformN(rnull(ProData.Cpm_Crt), 9, m_IDecpos)
                    End If

                End If
            End If
        Next J
        Calc_Total()
    End Sub

    Private Sub BtnUpdate_Click_1(sender As System.Object, e As System.EventArgs) Handles BtnUpdate.Click
        On Error Resume Next
        Dim Holdfile As String

        ' Recall is refused once the grid has more than two rows, so recalled lines never mix with
        ' lines already entered. Otherwise ListHold is filled by Get_hold and given focus.
        If (DgvItem.Rows.Count > 2) Then
            MsgBox("Product Exis in Grid", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Me.ListHold.Visible = True
        Get_hold(ListHold)
        ListHold.Focus()

    End Sub

    Private Sub ListHold_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ListHold.KeyDown
        Dim doc As New XmlDocument
        Dim nodelist As XmlNodeList
        Dim Node As XmlNode
        Dim AMT, Frq, DCAMT, STX As Double
        Dim Prt, pcode As String

        Dim PMrp, Tps, DocCamt As Double
        If e.KeyCode = Keys.Enter Then
            ' Hfil keeps the recalled name, so the next Hold writes back to the same file instead
            ' of a new one.
            Hfil = ListHold.Text
            ListHold.Visible = False
            Try
                If Len(Trim(Hfil)) = 0 Then
                    Exit Sub
                End If
                ' With no resolver, loading the file fetches no external DTDs or entities.
                doc.XmlResolver = Nothing
                doc.Load(Application.StartupPath + "/srethold/" + Hfil)
                ClearFlex()
                nodelist = doc.DocumentElement.SelectNodes("/DocumentElement/Table")
                For Each Node In nodelist
                    ' Per-line values are reset, so a missing optional field cannot carry a value
                    ' over from the previous line.
                    STX = 0
                    Frq = 0
                    Qty = 0
                    AMT = 0
                    DCAMT = 0
                    PMrp = 0
                    Stid = 0
                    TxtPc.Text = Trim(RnullS(Node.SelectSingleNode("TRD_PC").InnerText))
                    lblpc.Text = Trim(RnullS(Node.SelectSingleNode("PM_NM").InnerText))

                    Qty = rnull(Node.SelectSingleNode("TRD_QTY").InnerText)
                    Stid = rnull(Node.SelectSingleNode("TRD_STID").InnerText)
                    Frq = 0
                    ' TRD_FRQ, TRD_DISAMT, TRD_MRP and TRD_SRT are optional. A missing node makes
                    ' InnerText throw, and the catch leaves the field at 0.
                    Try
                        Frq = rnull(Node.SelectSingleNode("TRD_FRQ").InnerText)
                    Catch ex As Exception

                    End Try
                    DCAMT = 0
                    Try
                        DCAMT = rnull(Node.SelectSingleNode("TRD_DISAMT").InnerText)
                    Catch ex As Exception

                    End Try

                    ' TRD_PC, PM_NM, TRD_QTY, TRD_STID and TRD_TAXAMT are not guarded. If one is
                    ' missing, the outer Catch ends the load with a message, and the rows added
                    ' before it stay in the grid and are totalled.
                    STX = rnull(Node.SelectSingleNode("TRD_TAXAMT").InnerText)
                    PMrp = 0
                    Try
                        PMrp = rnull(Node.SelectSingleNode("TRD_MRP").InnerText)
                    Catch ex As Exception

                    End Try
                    ChangedRate = 0
                    Try
                        ChangedRate = rnull(Node.SelectSingleNode("TRD_SRT").InnerText)
                    Catch ex As Exception

                    End Try
                    ProDataFn.GetProMas(TxtPc.Text, ProData)

                    ' Only products still present in the master come back; others are dropped
                    ' without notice. Names get backticks for apostrophes, the amount column stays
                    ' 0, and the line value is rate times quantity, e.g. 12.5 × 4 = 50.
                    If ProData.CPM_EXIST = True Then
                        SpDt.Rows.Add(SpDt.Rows.Count, Trim(TxtPc.Text), Trim(Replace(lblpc.Text, "'", "`")), TransformN(Qty, 10, m_IQtypos), TransformN(Frq, 10, m_IDecpos), TransformN(ChangedRate, 10, m_IDecpos),
                              TransformN(PMrp, 10, m_IDecpos), TransformN(AMT, 10, m_IDecpos), TransformN(rnull(ProData.Cpm_Tps), 6, 2), TransformN(ChangedRate * Qty, 10, m_IDecpos), ProData.CPM_UN, Stid, ProData.CPm_Inv, DCAMT, STX, ProData.Cpm_Dept, rnull(ProData.CPM_NRT), "", TxtPc.Text)

                    End If
                Next

                ' The blank line ClearFlex kept goes after the recalled lines.
                SpDt.Rows.RemoveAt(0) : KeepNewLine(DgvItem)
                ' Totals are recalculated after the rows are rebuilt, and focus moves to the
                ' customer's mobile number.
                Calc_Total()
                TxtMob.Focus()
            Catch ex As Exception
                ' On failure the message is shown, and the rows loaded so far are still totalled.
                MsgBox(ex.Message, MsgBoxStyle.OkOnly)
                Calc_Total()
            End Try
        End If
    End Sub

    ' F4 Hold: the return's rows go to StartupPath/srethold, where Recall lists them.
    Private Sub Btnsave_Click(sender As System.Object, e As System.EventArgs) Handles Btnsave.Click
        ' A return whose net is zero is not held.
        If Val(LblNet.Text) = 0 Then Exit Sub
        ' Creating the folder does nothing if it already exists.
        IO.Directory.CreateDirectory(Application.StartupPath & "/srethold")
        ' The name is 17 digits of local time down to milliseconds plus ".xml", so the files sort
        ' in the order they were created.
        If Len(Trim(Hfil)) = 0 Then Hfil = Format(Now, "yyyyMMddHHmmssfff") & ".xml"
        ' Naming the table "Table" makes WriteXml write Table elements under DocumentElement,
        ' which is the path the recall reads.
        SpDt = DgvItem.DataSource
        SpDt.TableName = "Table"
        FilledLines(SpDt).WriteXml(Application.StartupPath & "/srethold/" & Hfil)
        ' After saving, the form is cleared for a new return.
        ClearAll()
        ClearFlex()
        ClearItems()
        TxtPc.Focus()
    End Sub

    Private Sub ListHold_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListHold.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Bills older than 180 days turn the tax box off, e.g. 181 days gives unchecked and 180 gives
    ''' checked. A future date gives a negative count, so the box is checked.
    ''' </summary>
    Private Sub DtpBdt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpBdt.LostFocus

        Dim NDay As Double
        NDay = DateDiff(DateInterval.Day, DtpBdt.Value, Date.Today)
        If NDay > 180 Then
            ChkTax.Checked = False
            Return

        End If
        ChkTax.Checked = True
        Return


    End Sub
    ''' <summary>
    ''' Applies the same 180-day rule as soon as the date changes, not only when focus leaves the
    ''' picker.
    ''' </summary>
    Private Sub DtpBdt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpBdt.ValueChanged
        Dim NDay As Double
        NDay = DateDiff(DateInterval.Day, DtpBdt.Value, Date.Today)
        If NDay > 180 Then
            ChkTax.Checked = False
            Return

        End If
        ChkTax.Checked = True
        Return

    End Sub
End Class
