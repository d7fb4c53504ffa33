' This part of the entry form moves the product entry fields into the DgvItem grid's table and
' runs the AlpnlStock side panel, which creates a product master record or completes one.
' AddtoGrid either overwrites row Slno-1 when Proediting is set or appends a row, then
' recalculates totals and clears the entry fields. When the grid loses focus with NewProd or
' Nogroup set, the panel opens, either blank or filled from ProData. The group, subgroup and
' company boxes are checked against their masters on Validating, can be searched with F3 or a
' button, and can be extended by typing a new name into the label beside them. BtnSsave stores
' ProData, writes the returned code into grid row NewProdRow and closes the panel.
Partial Public Class OpEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slno is the 1-based serial of the line. When Proediting is set it selects the row to
    ''' overwrite; otherwise it becomes the serial of the appended row.
    ''' </summary>
    Private Sub AddtoGrid(ByVal Slno As Integer)

        On Error Resume Next
        ' With no product code there is nothing to add, so the method returns without touching the
        ' table, the flags or the fields.
        If Len(Trim(TxtPc.Text)) = 0 Then
            Exit Sub
        End If
        If Len(Trim(TxtPc.Text)) <> 0 Then
            ' Dt is the table bound to the grid, so each change here shows in DgvItem without a
            ' separate refresh.
            Dt = DgvItem.DataSource
            If Proediting = True Then
                ' The row index is Slno minus one, so Slno 3 updates Dt.Rows(2).
                Dt.Rows(Slno - 1).Item("TRD_SNO") = Slno
                Dt.Rows(Slno - 1).Item("TRD_PC") = TxtPc.Text
                Dt.Rows(Slno - 1).Item("PM_NM") = lblpc.Text
                Dt.Rows(Slno - 1).Item("TRD_PTAX") = Val(TxtPtax.Text)
                Dt.Rows(Slno - 1).Item("TRD_TPS") = Val(TxtTps.Text)
                Dt.Rows(Slno - 1).Item("TRD_PRT") = Val(TxtPrt.Text)
                Dt.Rows(Slno - 1).Item("TRD_MRP") = Val(TxtMrp.Text)
                Dt.Rows(Slno - 1).Item("TRD_SRT") = Val(TxtSrt.Text)
                Dt.Rows(Slno - 1).Item("TRD_QTY") = Val(TxtEqty.Text)
                Dt.Rows(Slno - 1).Item("TRD_GOD") = "0"
                Dt.Rows(Slno - 1).Item("TRD_FRQ") = Val(TxtFrq.Text)
                Dt.Rows(Slno - 1).Item("TRD_REPL") = Trim(TxtRepl.Text)
                Dt.Rows(Slno - 1).Item("TRD_DIS") = Val(TxtDis.Text)
                Dt.Rows(Slno - 1).Item("TRD_DIS2") = Val(TxtDis2.Text)
                Dt.Rows(Slno - 1).Item("TRD_SHO") = Val(TxtSho.Text)
                Dt.Rows(Slno - 1).Item("TRD_TOT") = Val(TxtAmt.Text)
                Dt.Rows(Slno - 1).Item("TRD_OCOD") = Trim(TxtPc.Text)
                ' The discount and tax amounts are read from the Tag properties of the percentage
                ' boxes, not from their Text.
                Dt.Rows(Slno - 1).Item("TRD_DISAMT") = Val(TxtDis.Tag)
                Dt.Rows(Slno - 1).Item("TRD_TAXAMT") = Val(TxtPtax.Tag)
                ' AcceptChanges marks the overwritten row as unchanged in the table's row state.
                Dt.AcceptChanges()
            Else
                If Len(Trim(TxtPc.Text)) <> 0 Then

                    ' Rows.Add fills columns by position, so this list must follow the table's
                    ' column order. It gives the same fields as the edit branch in the same order,
                    ' but only here are single quotes in the name replaced with backticks.
                    Dt.Rows.Add(Slno, Trim(TxtPc.Text), Trim(Replace(lblpc.Text, "'", "`")), _
                     Val(TxtPtax.Text), Val(TxtTps.Text), Val(TxtPrt.Text), _
                      Val(TxtMrp.Text), Val(TxtSrt.Text), _
                   Val(TxtEqty.Text), "0", Val(TxtFrq.Text), _
                     Trim(TxtRepl.Text), Val(TxtDis.Text), _
                    Val(TxtDis2.Text), Val(TxtSho.Text), Val(TxtAmt.Text), Trim(TxtPc.Text) _
                    , Val(TxtDis.Tag), Val(TxtPtax.Tag))

                End If
            End If
        End If
        ' Proediting is cleared so that the next call appends a row unless editing is requested
        ' again.
        Proediting = False
        Editing = True
        Calc_Total()
        TxtPc.Text = ""
        ' SendKeys only queues the keys, so they reach the grid during DoEvents, after it has
        ' focus. That moves the current cell to the bottom of the grid and up one row before the
        ' fields are cleared and focus goes back to TxtPc.
        SendKeys.Send("{PGDN}")
        SendKeys.Send("{UP}")
        DgvItem.Focus()
        Application.DoEvents()
        ClearItems()
        TxtPc.Focus()
    End Sub
    Private Sub TxtEqty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEqty.GotFocus
        On Error Resume Next
        ' Qtyvalidate is reset each time the quantity box is entered.
        Qtyvalidate = False
    End Sub
    Private Sub TxtEqty_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtEqty.Validating
        On Error Resume Next
    End Sub
    Private Sub BtnAdd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.GotFocus
        On Error Resume Next
        BtnAdd.BackColor = Color.MidnightBlue
        ' The button is enlarged and recoloured while it has focus, and LostFocus restores the 26
        ' by 26 size.
        BtnAdd.Height = 150
        BtnAdd.Width = 50
    End Sub
    Private Sub BtnAdd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.LostFocus
        On Error Resume Next
        BtnAdd.BackColor = Color.SteelBlue
        BtnAdd.Height = 26
        BtnAdd.Width = 26
    End Sub
    Private Sub DgvItem_RowValidating1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvItem.RowValidating
        On Error Resume Next
        ' Totals are recomputed as a row is validated, so values edited in the grid reach the
        ' total.
        Calc_Total()
    End Sub
    Private Sub BtnSclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSclose.Click
        On Error Resume Next
        NewProd = False
        Nogroup = False
        AlpnlStock.Visible = False
        ' Closing discards the panel without saving and returns to the code cell (column 1) of the
        ' row that opened it.
        DgvItem.CurrentCell = DgvItem.Rows(NewProdRow).Cells(1)
        DgvItem.Focus()
    End Sub
    Private Sub DgvItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvItem.LostFocus
        On Error Resume Next
        ' NewProd opens a blank panel. The typed text is kept as the barcode only when its first
        ' character is a digit, so "123abc" is kept and "abc" is not.
        If NewProd = True Then
            AlpnlStock.Visible = True
            If Mid(NewProdText, 1, 1) >= "0" And Mid(NewProdText, 1, 1) <= "9" Then
                txtbarcode.Text = NewProdText
            Else
                txtbarcode.Text = ""
            End If

            Txtpac.Text = ""
            txtname.Text = ""
            CmbSpac1.Text = "PCS"
            txtcode.Text = ""
            ' New products default to group "1", category "1", unit "PCS" and weight "1".
            txtgeneric.Text = "1"
            txtcategory.Text = "1"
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
            CmbDept.SelectedIndex = 0
            txtname.Focus()

        ElseIf Nogroup = True Then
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
            Lblcategory.Text = ""
            Lblgeneric.Text = ""
            LblCompany.Text = ""
            txtgeneric.Focus()
        End If
    End Sub
    Private Sub txtgeneric_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtgeneric.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.F3 Then
            Call m_srchgenmas(txtgeneric)
            txtgeneric.Focus()
        End If
    End Sub
    Private Sub txtgeneric_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtgeneric.Validating
        On Error Resume Next
        ' Moving to the add button or the close button skips the check, so a new group can be
        ' added, or the panel closed, without a valid code.
        If Me.ActiveControl.Name = "BtnAddGm" Or Me.ActiveControl.Name = "BtnSclose" Then
            Exit Sub
        End If
        ' A blank or unknown code sets e.Cancel, which keeps focus in the box until a valid group
        ' is entered.
        If Len(Trim(txtgeneric.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        ' GetGenMas fills Gendata for the code, and cge_exist reports whether the code was found.
        GendataFn.GetGenMas(Trim(txtgeneric.Text), Gendata)
        If Gendata.cge_exist = False Then
            e.Cancel = True
            Exit Sub
        Else
            Lblgeneric.Text = Gendata.cge_nm
        End If
    End Sub
    Private Sub Btngensrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btngensrch.Click
        On Error Resume Next
        Call m_srchgenmas(txtgeneric)
        txtgeneric.Focus()
    End Sub
    Private Sub txtcategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcategory.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.F3 Then
            Call m_srchprocat(txtcategory)
            txtcategory.Focus()
        End If
    End Sub
    Private Sub txtcategory_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcategory.Validating
        On Error Resume Next
        ' This follows the same pattern as the group box: skip the check for the add or close
        ' buttons, and cancel on a blank or unknown category.
        If Me.ActiveControl.Name = "BtnAddsg" Or Me.ActiveControl.Name = "BtnSclose" Then Exit Sub
        If Len(Trim(txtcategory.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        ProcatDataFn.GetProCatMas(Trim(txtcategory.Text), ProcatData)
        If ProcatData.cCAT_exist = False Then
            e.Cancel = True
        Else
            Lblcategory.Text = ProcatData.cCAT_nm
        End If
    End Sub
    Private Sub BtnCatSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCatSearch.Click
        On Error Resume Next
        Call m_srchprocat(txtcategory)
        txtcategory.Focus()
    End Sub
    Private Sub txtcompany_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcompany.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.F3 Then
            Call m_srchComMas(txtcompany)
            txtcompany.Focus()
        End If
    End Sub
    ''' <summary>
    ''' This follows the same pattern for the company master, where CCM_EXIST decides whether focus
    ''' may leave.
    ''' </summary>
    Private Sub txtcompany_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcompany.Validating
        On Error Resume Next
        If Me.ActiveControl.Name = "BtnAddcom" Or Me.ActiveControl.Name = "BtnSclose" Then
            Exit Sub
        End If
        If Len(Trim(txtcompany.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        ComdataFn.GetComMas(Trim(txtcompany.Text), Comdata)
        If Comdata.CCM_EXIST = False Then
            e.Cancel = True
            Exit Sub
        Else
            LblCompany.Text = Comdata.CCM_NM
        End If
    End Sub
    Private Sub BtnSsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSsave.Click
        On Error Resume Next
        ' A name and all three group codes are required before anything is written to ProData.
        If Len(Trim(txtname.Text)) = 0 Then
            MsgBox("Name not entered")
            txtname.Focus()
            Exit Sub
        End If
        If Len(Trim(txtgeneric.Text)) = 0 Or Len(Trim(txtcategory.Text)) = 0 Or _
        Len(Trim(txtcompany.Text)) = 0 Then
            MsgBox("Group/Subgroup/Company not entered")
            txtgeneric.Focus()
            Exit Sub
        Else
            ProData.Cpm_Pac = Trim(Txtpac.Text)
            ProData.CPM_NM = Trim(txtname.Text)
            ProData.CPM_IG = Trim(txtgeneric.Text)
            ProData.CPM_CAT = Trim(txtcategory.Text)
            ProData.CPM_UNP = Trim(CmbSpac1.Text)
            ProData.CPM_CC = Trim(txtcompany.Text)
            ProData.CPM_BARCODE = Trim(txtbarcode.Text)
            ProData.CPM_WEIGHT = Val(Txtweight.Text)
            ProData.CPM_PRT = Val(txtbyrate.Text)
            ProData.CPM_SRT = Val(TxtSerate.Text)
            ProData.CPM_MRP = Val(TxtGmrp.Text)

            ProData.Cpm_Ptax = Val(TxtGptax.Text)
            ProData.Cpm_Tps = Val(TxtStper.Text)
            ProData.Cpm_Dept = Trim(CmbDept.Text)
            ' CPM_COD starts as the typed code and is replaced below by the code the save returns.
            ProData.CPM_COD = TxtPc.Text
            ' CPM_EDIT is 1 when an existing product was being completed (Nogroup) and 0 for a new
            ' one.
            If Nogroup = True Then
                ProData.CPM_EDIT = 1
            Else
                ProData.CPM_EDIT = 0
            End If

            ' The saved code comes back from AddProMasGRCT and replaces what was typed in TxtPc.
            ' fbAddProMasGrct shows a database error itself and returns "", so an empty code
            ' counts as a failed save too, as in GRct.
            Err.Clear()
            Dim NewCode As String = ProDataFn.AddProMasGRCT(ProData)
            If Err.Number <> 0 Or Len(Trim(NewCode)) = 0 Then MsgBox("Product not saved: " & Err.Description) : Exit Sub
            TxtPc.Text = NewCode
            ProData.CPM_COD = TxtPc.Text

            ' The saved code goes into column 1 of the grid row that opened the panel.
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
    Private Sub BtnAddGm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddGm.Click
        On Error Resume Next
        ' A Tag of "Y" marks an add request. Focus moves to the label so the new name can be typed
        ' there, and the insert happens when the label loses focus.
        BtnAddGm.Tag = "Y"
        Lblgeneric.Focus()
    End Sub
    Private Sub Lblgeneric_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lblgeneric.LostFocus
        On Error Resume Next
        ' Insertdatagrct stores the typed name and its returned code becomes the group code. The
        ' Tag is cleared either way, so later focus changes on the label do not insert again.
        If BtnAddGm.Tag = "Y" Then
            Gendata.cge_nm = Trim(Lblgeneric.Text)
            txtgeneric.Text = GendataFn.Insertdatagrct(Gendata)
        End If
        BtnAddGm.Tag = ""
    End Sub
    Private Sub BtnAddsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddsg.Click
        On Error Resume Next
        BtnAddsg.Tag = "Y"
        Lblcategory.Focus()
    End Sub
    Private Sub Lblcategory_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lblcategory.LostFocus
        On Error Resume Next
        ' This is the same add flow for subgroups: the returned code replaces txtcategory.
        If BtnAddsg.Tag = "Y" Then
            ProcatData.cCAT_nm = Trim(Lblcategory.Text)
            txtcategory.Text = ProcatDataFn.InsertdataGRCT(ProcatData)
        End If
        BtnAddsg.Tag = ""
    End Sub

    Private Sub BtnAddcom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddcom.Click
        On Error Resume Next
        BtnAddcom.Tag = "Y"
        LblCompany.Focus()
    End Sub
    Private Sub LblCompany_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblCompany.LostFocus
        On Error Resume Next
        ' This is the same add flow for companies: the returned code replaces txtcompany.
        If BtnAddcom.Tag = "Y" Then
            Comdata.CCM_NM = Trim(LblCompany.Text)
            txtcompany.Text = ComdataFn.InsertdataGRCT(Comdata)
        End If
        BtnAddcom.Tag = ""
    End Sub

    Private Sub TxtGptax_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtGptax.Validating
        On Error Resume Next
        ' The purchase tax percentage must exist in the tax table. A blank box is checked as 0
        ' because of Val, and an unknown rate keeps focus in the box.
        TxdataFn.Gettaxper(Val(TxtGptax.Text), Txdata)
        If Txdata.CExist = False Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub
    Private Sub TxtStper_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtStper.Validating
        On Error Resume Next
        ' The sales tax percentage is checked against the same tax table in the same way.
        TxdataFn.Gettaxper(Val(TxtStper.Text), Txdata)
        If Txdata.CExist = False Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub
End Class
