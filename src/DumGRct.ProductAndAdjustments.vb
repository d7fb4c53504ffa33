' Handles the events of a receipt entry form, working on state shared across the class. A
' free-quantity check compares the current line with the previous purchase, and the rate-type
' switch saves the receipt, reloads it and scatters it. Quantity, tax and discount boxes recompute
' line amounts through Calc_Iamt. The flags NewProd and Nogroup, together with NewProdRow and
' NewProdText, open a stock panel when the item grid loses focus, so a product master can be
' created or completed and its code written back into the grid. An adjustment account grid
' (AcGrid) is loaded by Ac_Scatter and kept totalled by Calc_Actotal, which also rounds the net
' amount. Every handler starts with On Error Resume Next, so a failing statement is skipped and
' the next one runs.
Partial Public Class DumGRct
    Inherits System.Windows.Forms.Form

#Region "Global Variables"
#End Region

    ''' <summary>
    ''' Warns when the free quantity, as a percentage of the received quantity, differs from the
    ''' previous purchase. For example, a previous 10 free on 100 gives 10. A current 5 free on 50
    ''' also gives 10, so no message appears. With 5 on 40 the current figure is 12.5, so the
    ''' warning shows. The message only informs and never blocks the focus change.
    ''' </summary>
    Private Sub TxtFrq_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFrq.LostFocus
        On Error Resume Next

        ' The check runs only when the previous purchase recorded a positive free quantity.
        If rnull(ProData.CPM_FQ) > 0 Then

            Dim lastfreeqty As Double = 0
            Dim Currentfqty As Double = 0
            Dim Lmsg As String

            ' Each divisor falls back to 1 when it is not positive, so a zero quantity gives no
            ' division by zero. The two percentages are then compared for exact equality.
            lastfreeqty = rnull(ProData.CPM_FQ) / IIf(rnull(ProData.CPM_LRQ) > 0, rnull(ProData.CPM_LRQ), 1) * 100
            Currentfqty = Val(TxtFrq.Text) / IIf(Val(Me.TxtEqty.Text) > 0, Val(Me.TxtEqty.Text), 1) * 100

            If Not lastfreeqty = Currentfqty Then
                Lmsg = ""

                Lmsg = "Last Purchase " & Trim(RnullS(ProData.CPM_NM)) & " " & Chr(13) & Space(20)
                ' Both previous figures are divided by CPM_UN, or by 1 when that is not positive.
                ' For example, LRQ 120 and FQ 12 with CPM_UN 12 show as " 10 +  1", because Str
                ' puts a leading space before positive numbers.
                Lmsg = Lmsg & Str(rnull(ProData.CPM_LRQ) / IIf(rnull(ProData.CPM_UN) > 0, rnull(ProData.CPM_UN), 1))
                Lmsg = Lmsg & " + "
                Lmsg = Lmsg & Str(rnull(ProData.CPM_FQ) / IIf(rnull(ProData.CPM_UN) > 0, rnull(ProData.CPM_UN), 1))

                MessageBox.Show("Check Free Quanity different from previous receipt " & Chr(13) & Lmsg)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to TxtTps. The event argument is not passed to
    ''' MarCheck, so this handler never cancels the move.
    ''' </summary>
    Private Sub Txtprt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtTps.Validating
        On Error Resume Next
        MarCheck()
    End Sub

    ''' <summary>
    ''' Selected index 1 allows an amount and locks the discount, and any other index does the
    ''' reverse. The form is then saved, reloaded by voucher number and redrawn. Editing is set from
    ''' the reloaded TrhExists before Scatter runs.
    ''' </summary>
    Private Sub CmbRtyp_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbRtyp.LostFocus
        On Error Resume Next

        If CmbRtyp.SelectedIndex = 1 Then
            TxtDis.Enabled = False
            TxtAmt.Enabled = True
        Else
            TxtAmt.Enabled = False
            TxtDis.Enabled = True
        End If

        SaveData()
        RctdataFn.GetTRct(Val(txtVouNo.Text), RctData, Dt)

        If RctData.TrhExists = False Then
            Editing = False
        Else
            Editing = True
        End If

        Scatter()
    End Sub

    ''' <summary>
    ''' Leaving the discount box recomputes the line amount, and it never cancels.
    ''' </summary>
    Private Sub TxtDis_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtDis.Validating
        On Error Resume Next
        Calc_Iamt()
    End Sub
    ''' <summary>
    ''' While focused, the add button is enlarged to 50 by 150 and darkened. BtnAdd_LostFocus puts
    ''' back the 26 by 26 size.
    ''' </summary>
    Private Sub BtnAdd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.GotFocus
        On Error Resume Next
        BtnAdd.BackColor = Color.MidnightBlue
        BtnAdd.Height = 150
        BtnAdd.Width = 50
    End Sub


    Private Sub BtnAdd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.LostFocus
        On Error Resume Next
        BtnAdd.BackColor = Color.SteelBlue
        BtnAdd.Height = 26
        BtnAdd.Width = 26
    End Sub
    ''' <summary>
    ''' Despite its name, this handler is wired to TxtPtax.
    ''' </summary>
    Private Sub TxtUn_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPtax.Validating
        On Error Resume Next
        Calc_Iamt()
    End Sub
    Private Sub TxtDis2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtDis2.Validating
        On Error Resume Next
        Calc_Iamt()
    End Sub

    Private Sub TxtPrt_Validating1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPrt.Validating
        On Error Resume Next
        Calc_Iamt()
    End Sub


    ''' <summary>
    ''' Keeps focus in TxtSho while its value exceeds TxtEqty. For example, 5 against 4 cancels and
    ''' 4 against 4 passes. Val turns non-numeric text into 0.
    ''' </summary>
    Private Sub TxtSho_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSho.Validating
        On Error Resume Next

        If Val(TxtSho.Text) > Val(TxtEqty.Text) Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Totals are recomputed each time the user leaves an item row.
    ''' </summary>
    Private Sub DgvItem_RowValidating1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvItem.RowValidating
        On Error Resume Next
        Calc_Total()
    End Sub

    ''' <summary>
    ''' Closes the stock panel without saving and returns to column 1 of NewProdRow. The flags are
    ''' cleared first, so the next DgvItem_LostFocus does not reopen the panel.
    ''' </summary>
    Private Sub BtnSclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSclose.Click
        On Error Resume Next

        NewProd = False
        Nogroup = False

        AlpnlStock.Visible = False
        DgvItem.CurrentCell = DgvItem.Rows(NewProdRow).Cells(1)
        DgvItem.Focus()
    End Sub

    ''' <summary>
    ''' When the item grid loses focus, NewProd opens the panel blank for a new product. Otherwise
    ''' Nogroup opens it filled from ProData so the missing group fields can be completed. When
    ''' neither flag is set, nothing happens.
    ''' </summary>
    Private Sub DgvItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvItem.LostFocus
        On Error Resume Next

        If NewProd Then
            AlpnlStock.Visible = True

            ' This is a character comparison on the first character. "8901" fills the barcode,
            ' while "soap" leaves it blank, and so does an empty NewProdText, because Mid returns
            ' "" and "" is less than "0".
            If Mid(NewProdText, 1, 1) >= "0" And Mid(NewProdText, 1, 1) <= "9" Then
                txtbarcode.Text = NewProdText
            Else
                txtbarcode.Text = ""
            End If
            Txtpac.Text = ""
            txtname.Text = ""
            ' A new product starts with unit PCS and weight 1, and every other field is empty.
            CmbSpac1.Text = "PCS"
            txtcode.Text = ""
            txtgeneric.Text = ""
            txtcategory.Text = ""
            txtcompany.Text = ""
            TxtGptax.Text = ""
            TxtStper.Text = ""
            txtbyrate.Text = ""
            TxtSerate.Text = ""
            TxtGmrp.Text = ""
            Txtweight.Text = "1"
            Lblcategory.Text = ""
            Lblgeneric.Text = ""
            LblCompany.Text = ""
            CmbDept.Text = ""

            txtname.Focus()
        Else
            If Nogroup Then

                AlpnlStock.Visible = True

                txtcode.Text = NewProdText

                txtname.Text = ProData.CPM_NM
                CmbSpac1.Text = ProData.CPM_UNP
                CmbDept.Text = ProData.Cpm_Dept
                txtgeneric.Text = ProData.CPM_IG
                txtcategory.Text = ProData.CPM_CAT
                txtcompany.Text = ProData.CPM_CC
                TxtGptax.Text = ProData.Cpm_Ptax
                TxtStper.Text = ProData.Cpm_Tps
                txtbyrate.Text = ProData.CPM_PRT
                TxtSerate.Text = ProData.CPM_SRT
                TxtGmrp.Text = ProData.CPM_MRP
                Txtweight.Text = ProData.CPM_WEIGHT
                txtbarcode.Text = ProData.CPM_BARCODE
                Txtpac.Text = ProData.Cpm_Pac


                ' The lookup labels are cleared here. The Validating handlers of the group boxes
                ' fill them again once a valid code is entered.
                Lblcategory.Text = ""
                Lblgeneric.Text = ""
                LblCompany.Text = ""

                ' Focus goes to the generic box, because completing the group fields is the
                ' purpose of this path.
                txtgeneric.Focus()
            Else
            End If
        End If
    End Sub

    Private Sub txtgeneric_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtgeneric.KeyDown
        On Error Resume Next
        If e.KeyCode = System.Windows.Forms.Keys.F3 Then
            Call m_srchgenmas(txtgeneric)
            txtgeneric.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Blank or unknown generic codes keep focus in the box. The check is skipped when the active
    ''' control is the add or close button, so those buttons stay reachable with an invalid entry. A
    ''' valid code shows its name in Lblgeneric.
    ''' </summary>
    Private Sub txtgeneric_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtgeneric.Validating
        On Error Resume Next
        If Me.ActiveControl.Name = "BtnAddGm" Or Me.ActiveControl.Name = "BtnSclose" Then Exit Sub
        If Len(Trim(txtgeneric.Text)) = 0 Then
            e.Cancel = True
        Else
            GendataFn.GetGenMas(Trim(txtgeneric.Text), Gendata)
            If Gendata.cge_exist = False Then
                e.Cancel = True
            Else
                Lblgeneric.Text = Gendata.cge_nm
            End If
        End If
    End Sub

    Private Sub Btngensrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btngensrch.Click
        On Error Resume Next
        Call m_srchgenmas(txtgeneric)
        txtgeneric.Focus()
    End Sub

    Private Sub txtcategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcategory.KeyDown
        On Error Resume Next
        If e.KeyCode = System.Windows.Forms.Keys.F3 Then
            Call m_srchprocat(txtcategory)
            txtcategory.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Follows the same rule as txtgeneric_Validating, applied to the category box, with BtnAddsg
    ''' as the exempt add button.
    ''' </summary>
    Private Sub txtcategory_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcategory.Validating
        On Error Resume Next
        If Me.ActiveControl.Name = "BtnAddsg" Or Me.ActiveControl.Name = "BtnSclose" Then Exit Sub
        If Len(Trim(txtcategory.Text)) = 0 Then
            e.Cancel = True
        Else
            ProcatDataFn.GetProCatMas(Trim(txtcategory.Text), ProcatData)
            If ProcatData.cCAT_exist = False Then
                e.Cancel = True
            Else
                Lblcategory.Text = ProcatData.cCAT_nm
            End If
        End If
    End Sub

    Private Sub BtnCatSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCatSearch.Click
        On Error Resume Next
        Call m_srchprocat(txtcategory)
        txtcategory.Focus()
    End Sub

    Private Sub txtcompany_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcompany.KeyDown
        On Error Resume Next
        If e.KeyCode = System.Windows.Forms.Keys.F3 Then
            Call m_srchComMas(txtcompany)
            txtcompany.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Follows the same rule as txtgeneric_Validating, applied to the company box, with BtnAddcom
    ''' as the exempt add button.
    ''' </summary>
    Private Sub txtcompany_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcompany.Validating
        On Error Resume Next
        If Me.ActiveControl.Name = "BtnAddcom" Or Me.ActiveControl.Name = "BtnSclose" Then Exit Sub
        If Len(Trim(txtcompany.Text)) = 0 Then
            e.Cancel = True
        Else
            ComdataFn.GetComMas(Trim(txtcompany.Text), Comdata)
            If Comdata.CCM_EXIST = False Then
                e.Cancel = True
            Else
                LblCompany.Text = Comdata.CCM_NM
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves the panel as a product master only when the name and all four group fields are
    ''' present. Success puts the returned code into TxtPc and into the grid row, clears both flags
    ''' and closes the panel. Failure leaves the panel open so the entry can be corrected.
    ''' </summary>
    Private Sub BtnSsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSsave.Click

        On Error Resume Next

        If Len(Trim(txtname.Text)) = 0 Then
            MsgBox("Name not entered")
        ElseIf Len(Trim(CmbDept.Text)) = 0 Or Len(Trim(txtgeneric.Text)) = 0 Or Len(Trim(txtcategory.Text)) = 0 Or Len(Trim(txtcompany.Text)) = 0 Then
            MsgBox("Group/Subgroup/Company not entered")
            txtgeneric.Focus()
        Else

            ProData.Cpm_Pac = Trim(Txtpac.Text)
            ProData.CPM_NM = Trim(txtname.Text)
            ProData.CPM_IG = Trim(txtgeneric.Text)
            ProData.CPM_CAT = Trim(txtcategory.Text)
            ProData.CPM_UNP = Trim(CmbSpac1.Text)
            ProData.CPM_CC = Trim(txtcompany.Text)
            ProData.CPM_BARCODE = Trim(txtbarcode.Text)
            ' Numeric fields go through Val, so blank or non-numeric text is saved as 0.
            ProData.CPM_WEIGHT = Val(Txtweight.Text)
            ProData.CPM_PRT = Val(txtbyrate.Text)
            ProData.CPM_SRT = Val(TxtSerate.Text)
            ProData.CPM_MRP = Val(TxtGmrp.Text)
            ProData.Cpm_Ptax = Val(TxtGptax.Text)
            ProData.Cpm_Tps = Val(TxtStper.Text)
            ProData.Cpm_Dept = Trim(CmbDept.Text)
            ProData.CPM_COD = TxtPc.Text
            ' CPM_EDIT is 1 when an existing product is being completed (Nogroup) and 0 for a new
            ' one.
            If Nogroup Then
                ProData.CPM_EDIT = 1
            Else
                ProData.CPM_EDIT = 0
            End If
            ' Err is cleared just before the call so that Err.Number reflects only this save. A
            ' blank returned code also counts as failure.
            Err.Clear()
            Dim NewCode As String = ProDataFn.AddProMasGRCT(ProData)
            If Err.Number <> 0 Or Len(Trim(NewCode)) = 0 Then
                MsgBox("Product not saved: " & Err.Description)
                Err.Clear()
                Exit Sub
            End If
            TxtPc.Text = NewCode
            ProData.CPM_COD = TxtPc.Text
            ' Column 1 of the row that triggered the panel receives the saved code.
            DgvItem(1, NewProdRow).Value = ProData.CPM_COD
            NewProd = False
            Nogroup = False
            AlpnlStock.Visible = False
            DgvItem.CurrentCell = DgvItem.Rows(NewProdRow).Cells(1)
            DgvItem.Focus()
        End If
    End Sub

    Private Sub BtnComSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnComSearch.Click
        On Error Resume Next
        Call m_srchComMas(txtcompany)
        txtcompany.Focus()
    End Sub

    ''' <summary>
    ''' The tag marks a pending insert, and focus moves to Lblgeneric. The insert itself happens
    ''' when Lblgeneric later loses focus, after the user has typed the new name there.
    ''' </summary>
    Private Sub BtnAddGm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddGm.Click
        On Error Resume Next
        BtnAddGm.Tag = "Y"
        Lblgeneric.Focus()
    End Sub

    ''' <summary>
    ''' Inserts a generic entry named by Lblgeneric's text and puts the returned code into
    ''' txtgeneric. Only the name is set, so the other Gendata fields keep their current values. The
    ''' tag is reset every time, so later focus changes do not insert again.
    ''' </summary>
    Private Sub Lblgeneric_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lblgeneric.LostFocus
        On Error Resume Next
        If BtnAddGm.Tag = "Y" Then
            Gendata.cge_nm = Trim(Lblgeneric.Text)
            txtgeneric.Text = GendataFn.Insertdatagrct(Gendata)
        End If
        BtnAddGm.Tag = ""
    End Sub

    ''' <summary>
    ''' Works the same way as BtnAddGm_Click, for a new category typed into Lblcategory.
    ''' </summary>
    Private Sub BtnAddsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddsg.Click
        On Error Resume Next
        BtnAddsg.Tag = "Y"
        Lblcategory.Focus()
    End Sub

    ''' <summary>
    ''' Inserts a category from Lblcategory's text when BtnAddsg's tag is set, then resets the tag,
    ''' matching Lblgeneric_LostFocus.
    ''' </summary>
    Private Sub Lblcategory_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lblcategory.LostFocus
        On Error Resume Next
        If BtnAddsg.Tag = "Y" Then
            ProcatData.cCAT_nm = Trim(Lblcategory.Text)
            txtcategory.Text = ProcatDataFn.InsertdataGRCT(ProcatData)
        End If
        BtnAddsg.Tag = ""
    End Sub

    ''' <summary>
    ''' Works the same way as BtnAddGm_Click, for a new company typed into LblCompany.
    ''' </summary>
    Private Sub BtnAddcom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddcom.Click
        On Error Resume Next
        BtnAddcom.Tag = "Y"
        LblCompany.Focus()
    End Sub

    ''' <summary>
    ''' Inserts a company from LblCompany's text when BtnAddcom's tag is set, then resets the tag,
    ''' matching Lblgeneric_LostFocus.
    ''' </summary>
    Private Sub LblCompany_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblCompany.LostFocus
        On Error Resume Next
        If BtnAddcom.Tag = "Y" Then
            Comdata.CCM_NM = Trim(LblCompany.Text)
            txtcompany.Text = ComdataFn.InsertdataGRCT(Comdata)
        End If
        BtnAddcom.Tag = ""
    End Sub

    ''' <summary>
    ''' Hides FraAc and returns focus to the item grid.
    ''' </summary>
    Private Sub CmdUexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        FraAc.Visible = False
        DgvItem.Focus()
    End Sub

    ''' <summary>
    ''' Moves the cursor after an edit ends by queuing keystrokes, which run after the grid's own
    ''' Enter move down a row. From columns 1 and 2, Tab then Up ends one cell to the right on the
    ''' same row. From column 3, Home goes to the start of the row below. From column 0, Up then two
    ''' Rights skip the read-only description and land on the amount.
    ''' </summary>
    Private Sub AcGrid_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AcGrid.CellEndEdit
        On Error Resume Next

        If e.ColumnIndex >= 1 And e.ColumnIndex < 3 Then
            SendKeys.Send("{TAB}")
            SendKeys.Send("{UP}")
        Else
            If e.ColumnIndex = 3 Then
                SendKeys.Send("{home}")
            Else
                If e.ColumnIndex = 0 Then
                    SendKeys.Send("{Up}")
                    SendKeys.Send("{RIGHT}")
                    SendKeys.Send("{RIGHT}")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks only the account code column, and a blank code passes. An unknown code opens the
    ''' account search, seeded with the typed text through LblError. Any pick is written back and
    ''' committed with Enter, and the edit stays open through Cancel. A known code is stored and its
    ''' name is filled into column 1.
    ''' </summary>
    Private Sub AcGrid_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles AcGrid.CellValidating
        On Error Resume Next

        If e.ColumnIndex = 0 Then
            If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub
            AcdataFn.GetAcmas(RnullS(e.FormattedValue), Acdata)
            If Acdata.Acexists = False Then
                If Len(Trim(e.FormattedValue)) = 0 Then
                Else
                    LblError.Text = e.FormattedValue
                    m_ACSrch(LblError, "")
                    AcGrid.Item(0, AcGrid.CurrentRow.Index).Value = LblError.Text
                    AcGrid.RefreshEdit()
                    If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                    LblError.Text = ""
                    e.Cancel = True
                End If
            Else
                AcGrid.Item(0, e.RowIndex).Value = e.FormattedValue
                AcGrid.RefreshEdit()

                AcGrid.Item(1, e.RowIndex).Value = Acdata.Acnm
            End If
        End If
    End Sub


    ''' <summary>
    ''' Sums column 2 over rows that have both a non-zero amount and a non-blank code, and reformats
    ''' every amount cell. The net is Add minus Less, plus Tot, minus Dis, minus the adjustments,
    ''' plus Tax. For example, Tot 1000, Dis 50, Tax 60 and adjustments 10 give a net of 1000.
    ''' </summary>
    Private Sub Calc_Actotal()

        On Error Resume Next
        Dim I As Integer
        Dim Acamt As Double = 0

        For I = 0 To AcGrid.Rows.Count - 1
            If Not rnull(AcGrid.Item(2, I).Value) = 0 And Not Len(Trim(RnullS(AcGrid.Item(0, I).Value))) = 0 Then
                Acamt = Acamt + rnull(AcGrid.Item(2, I).Value)
            End If
            ' Every row is reformatted with m_IDecpos decimals, including rows that were left out
            ' of the sum.
            AcGrid.Item(2, I).Value = TransformN(rnull(AcGrid.Item(2, I).Value), 12, m_IDecpos, False, "")
        Next

        LblActot.Text = TransformN(Acamt, 12, m_IDecpos, False, "")
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + Val(LblTot.Text) - Val(LblDis.Text) - Val(LblActot.Text) + Val(LblTax.Text), 12, m_IDecpos, False, "")

        ' LblCoin holds the rounding difference and LblNet the whole-number net. For example,
        ' 1234.60 gives 0.40 and 1235, while 1234.40 gives -0.40 and 1234. Math.Round rounds
        ' halves to even by default, so 1234.5 gives 1234.
        LblCoin.Text = TransformN(Math.Round(Val(LblNet.Text), 0) - Val(LblNet.Text), 12, m_IDecpos, False, "")
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos, False, "")
    End Sub

    ''' <summary>
    ''' Rebuilds AcDt with four string columns from the receipt's stored adjustments, found by
    ''' voucher number and m_mthbase, then binds it to AcGrid. Amounts are formatted through
    ''' TransformN before they enter the string column. The display order keeps column indexes 0 to
    ''' 3 as code, description, amount and remark, which the key and edit handlers rely on. Totals
    ''' are recomputed at the end.
    ''' </summary>
    Private Sub Ac_Scatter()

        On Error Resume Next
        Dim RcTable As New DataTable
        Dim RcRow As DataRow

        AcDt = New DataTable
        AcDt.Clear()
        AcDt.Columns.Add(New DataColumn("ac_cod", GetType(String)))
        AcDt.Columns.Add(New DataColumn("ac_nm", GetType(String)))
        AcDt.Columns.Add(New DataColumn("ac_amt", GetType(String)))
        AcDt.Columns.Add(New DataColumn("ac_rem", GetType(String)))

        RctdataFn.GetRctAdj(Val(txtVouNo.Text), RctData, m_mthbase, RcTable)
        For Each RcRow In RcTable.Rows
            AcDt.Rows.Add(RnullS(RcRow("ra_accod")), RnullS(RcRow("ac_nm")), TransformN(rnull(RcRow("ra_amt")), 10, m_IDecpos, False, ""), RnullS(RcRow("ra_rem")))
        Next

        AcGrid.DataSource = AcDt
        AcGrid.EnableHeadersVisualStyles = False
        AcGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        AcGrid.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        With AcGrid.Columns
            .Item("ac_cod").Width = 120
            .Item("ac_cod").HeaderText = "A/c Code"
            .Item("ac_cod").DisplayIndex = 0
            CType(AcGrid.Columns("ac_cod"), DataGridViewTextBoxColumn).MaxInputLength = 15
            .Item("ac_nm").Width = 300
            .Item("ac_nm").HeaderText = "Description"
            .Item("ac_nm").ReadOnly = True
            .Item("ac_nm").DisplayIndex = 1
            .Item("ac_amt").Width = 100
            .Item("ac_amt").HeaderText = "Amount"
            .Item("ac_amt").DisplayIndex = 2
            .Item("ac_amt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            ' With m_IDecpos 2, Str gives " 2", LTrim strips the space, and the format becomes
            ' "N2".
            .Item("ac_amt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("ac_rem").Width = 200
            .Item("ac_rem").HeaderText = "Remark"
            .Item("ac_rem").DisplayIndex = 3
            CType(AcGrid.Columns("ac_rem"), DataGridViewTextBoxColumn).MaxInputLength = 25
        End With
        Call Calc_Actotal()

    End Sub

    ''' <summary>
    ''' Delete removes the current row only after OK, with Cancel as the default button, and then
    ''' re-totals. F3 in the code column runs the same search as CellValidating. Enter repeats the
    ''' CellEndEdit navigation, but sends Up only when a row exists below, because there is none to
    ''' return from on the last row.
    ''' </summary>
    Private Sub AcGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AcGrid.KeyDown
        On Error Resume Next
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            If MsgBox("Delete Row", MsgBoxStyle.OkCancel + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
                AcGrid.Rows.Remove(AcGrid.CurrentRow)
                Call Calc_Actotal()
            End If
        Else

            If e.KeyCode = System.Windows.Forms.Keys.F3 Then
                If AcGrid.CurrentCell.ColumnIndex = 0 Then
                    LblError.Text = RnullS(AcGrid.Item(0, AcGrid.CurrentRow.Index).Value)
                    m_ACSrch(LblError, "")
                    AcGrid.Item(0, AcGrid.CurrentRow.Index).Value = LblError.Text
                    If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                    LblError.Text = ""
                End If
            Else
                If e.KeyCode = System.Windows.Forms.Keys.Enter Then
                    If AcGrid.CurrentCell.ColumnIndex > 0 And AcGrid.CurrentCell.ColumnIndex < 3 Then
                        SendKeys.Send("{TAB}")
                        If AcGrid.CurrentRow.Index + 1 < AcGrid.Rows.Count Then SendKeys.Send("{UP}")
                    Else
                        If AcGrid.CurrentCell.ColumnIndex = 3 Then
                            SendKeys.Send("{HOME}")
                        Else
                            If AcGrid.CurrentCell.ColumnIndex = 0 Then
                                If AcGrid.CurrentRow.Index + 1 < AcGrid.Rows.Count Then
                                    SendKeys.Send("{UP}")
                                End If

                                SendKeys.Send("{RIGHT}")
                                SendKeys.Send("{RIGHT}")
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Adjustment totals are recomputed each time the user leaves a row.
    ''' </summary>
    Private Sub AcGrid_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles AcGrid.RowValidating
        On Error Resume Next
        Call Calc_Actotal()
    End Sub


    ''' <summary>
    ''' TxtExp is the entered percentage of the current net. For example, a net of 2000 at 5 gives
    ''' 100. It is recomputed only when the percentage text changes, not when the net changes.
    ''' </summary>
    Private Sub TxtExpPer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtExpPer.TextChanged
        On Error Resume Next
        TxtExp.Text = TransformN(Val(LblNet.Text) * Val(TxtExpPer.Text) / 100, 10, m_IDecpos, False, "")
    End Sub
End Class
