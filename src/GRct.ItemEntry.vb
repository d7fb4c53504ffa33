' Handles product-line entry on a purchase-entry form. A typed code or barcode is resolved and
' looked up into ProData, and ScatterItemdetails copies its rates into the entry boxes. The
' Validating handlers then recompute amount, discount and tax, parking the last two in the Tag
' properties of TxtDis and TxtPtax. AddtoGrid writes everything into the DataTable behind DgvItem,
' either as a new row or over the row picked by TxtSlno. A separate panel, opened when the grid
' loses focus with NewProd or Nogroup set, collects master data and saves it through
' AddProMasGRCT.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Partial Public Class GRct
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the flag that TxtPc_Validating sets only after a successful product lookup.
    ''' </summary>
    Private Sub TxtPc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPc.LostFocus
        On Error Resume Next
        If Codevalidate Then Codevalidate = False
    End Sub
    Private Sub TxtPc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPc.Validating
        On Error Resume Next
        ' Validation is skipped when focus is moving to any of these named controls, so the user
        ' can leave an empty or unknown code to save, exit or pick a serial number.
        If Me.ActiveControl.Name = "btnBarcode" Or Me.ActiveControl.Name = "Btnsave" Or Me.ActiveControl.Name = "btnexit" Or Me.ActiveControl.Name = "BtnUpdate" Or Me.ActiveControl.Name = "txtVouNo" Or Me.ActiveControl.Name = "TxtSlno" Then Exit Sub
        If Len(Trim(TxtPc.Text)) = 0 Then e.Cancel = True : Exit Sub
        ' The resolved code replaces the typed text before GetProMas, so the lookup and the grid
        ' row both use it.
        TxtPc.Text = ProDataFn.GetBarcode(Trim(TxtPc.Text), Stid) 'check whether barcode and get proid
        ProDataFn.GetProMas(TxtPc.Text, ProData)
        ' An unknown code keeps focus here, sets Tag to "Y" and opens the product search with the
        ' typed text. SendKeys queues a Tab to move on after the search returns.
        If ProData.CPM_EXIST = False Then
            e.Cancel = True
            TxtPc.Tag = "Y"
            If Len(Trim(TxtPc.Text)) <> 0 Then
                m_srchpromas(TxtPc)
                SendKeys.Send("{tab}")
                Exit Sub
            End If
        Else
            ScatterItemdetails()
            Codevalidate = True
        End If
    End Sub
    ''' <summary>
    ''' The name label is always refreshed, but rates are reloaded and the quantity, free, shortage
    ''' and discount boxes cleared only when no existing line is being edited, so an edit keeps the
    ''' user's figures.
    ''' </summary>
    Private Sub ScatterItemdetails()
        On Error Resume Next
        lblpc.Text = ProData.CPM_NM
        If Proediting = False Then
            TxtTps.Text = TransformN(rnull(ProData.Cpm_Tps), 6, 2, False)
            TxtPtax.Text = TransformN(rnull(ProData.Cpm_Ptax), 6, 2, False)
            TxtSrt.Text = TransformN(rnull(ProData.CPM_SRT), 9, m_IDecpos, False)
            TxtMrp.Text = TransformN(rnull(ProData.CPM_MRP), 9, m_IDecpos, False)
            TxtPrt.Text = TransformN(rnull(ProData.CPM_PRT), 9, m_IDecpos, False)
            TxtEqty.Text = ""
            TxtEqty.Tag = ""
            TxtFrq.Text = ""
            TxtSho.Text = ""
            TxtDis.Text = ""
            TxtDis2.Text = ""
            TxtRepl.Text = RnullS(ProData.CPM_LEXP)
        End If
    End Sub
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        On Error Resume Next
        If Len(Trim(TxtPc.Text)) = 0 Then Exit Sub
        BtnAdd.Enabled = False
        BtnAdd.Refresh()
        AddtoGrid(IIf(Proediting, Val(TxtSlno.Text), DgvItem.Rows.Count))
        BtnAdd.Enabled = True
        BtnAdd.Refresh()
    End Sub
    ''' <summary>
    ''' Assumes DgvItem is bound to a DataTable. Slno is one-based and is used as Slno - 1 to index
    ''' rows when editing.
    ''' </summary>
    Private Sub AddtoGrid(ByVal Slno As Integer)
        On Error Resume Next
        If Len(Trim(TxtPc.Text)) = 0 Then Exit Sub
        If Len(Trim(TxtPc.Text)) <> 0 Then
            Dt = DgvItem.DataSource
            If Proediting = True Then
                Dt.Rows(Slno - 1)("TRD_SNO") = Slno
                Dt.Rows(Slno - 1)("TRD_PC") = TxtPc.Text
                Dt.Rows(Slno - 1)("PM_NM") = lblpc.Text
                Dt.Rows(Slno - 1)("TRD_PTAX") = Val(TxtPtax.Text)
                Dt.Rows(Slno - 1)("TRD_TPS") = Val(TxtTps.Text)
                Dt.Rows(Slno - 1)("TRD_PRT") = Val(TxtPrt.Text)
                Dt.Rows(Slno - 1)("TRD_MRP") = Val(TxtMrp.Text)
                Dt.Rows(Slno - 1)("TRD_SRT") = Val(TxtSrt.Text)
                Dt.Rows(Slno - 1)("TRD_QTY") = Val(TxtEqty.Text)
                Dt.Rows(Slno - 1)("TRD_GOD") = "0"
                Dt.Rows(Slno - 1)("TRD_FRQ") = Val(TxtFrq.Text)
                Dt.Rows(Slno - 1)("TRD_REPL") = Trim(TxtRepl.Text)
                Dt.Rows(Slno - 1)("TRD_DIS") = Val(TxtDis.Text)
                Dt.Rows(Slno - 1)("TRD_DIS2") = Val(TxtDis2.Text)
                Dt.Rows(Slno - 1)("TRD_SHO") = Val(TxtSho.Text)
                Dt.Rows(Slno - 1)("TRD_TOT") = Val(TxtAmt.Text)
                Dt.Rows(Slno - 1)("TRD_OCOD") = Trim(TxtPc.Text)
                Dt.Rows(Slno - 1)("TRD_DISAMT") = Val(TxtDis.Tag)
                Dt.Rows(Slno - 1)("TRD_TAXAMT") = Val(TxtPtax.Tag)
                ' AcceptChanges returns the table's rows to the Unchanged state after the
                ' overwrite.
                Dt.AcceptChanges()
            Else
                If Len(Trim(TxtPc.Text)) <> 0 Then
                    ' Values are positional and must follow the table's column order, the same
                    ' order the edit branch names explicitly. The name has apostrophes replaced by
                    ' backticks on this path only.
                    Dt.Rows.Add(Slno, Trim(TxtPc.Text), Trim(Replace(lblpc.Text, "'", "`")), Val(TxtPtax.Text), Val(TxtTps.Text), Val(TxtPrt.Text), Val(TxtMrp.Text), Val(TxtSrt.Text), Val(TxtEqty.Text), "0", Val(TxtFrq.Text), Val(TxtRepl.Text), Val(TxtDis.Text), Val(TxtDis2.Text), Val(TxtSho.Text), Val(TxtAmt.Text), Trim(TxtPc.Text), Val(TxtDis.Tag), Val(TxtPtax.Tag))
                End If
            End If
        End If
        ' Both branches leave edit mode, set Editing and recompute totals with Calc_Total.
        Proediting = False
        Editing = True
        Calc_Total()
        TxtPc.Text = ""
        ' PgDn and Up are queued before the grid takes focus. DoEvents processes them while the
        ' grid holds it, scrolling to the end and one row up before ClearItems and focus returns
        ' to the code box.
        SendKeys.Send("{PGDN}")
        SendKeys.Send("{UP}")
        DgvItem.Focus()
        Application.DoEvents()
        ClearItems()
        TxtPc.Focus()
    End Sub
    Private Sub TxtEqty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEqty.GotFocus
        On Error Resume Next
        ' Qtyvalidate is only reset here.
        Qtyvalidate = False
    End Sub
    Private Sub TxtEqty_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtEqty.Validating
        On Error Resume Next
        Calc_Iamt()
    End Sub
    ''' <summary>
    ''' Amount is quantity × purchase rate ÷ CPM_UN, with 0 treated as 1. The second discount
    ''' applies to what remains after the first, and tax applies after both. Example with 2
    ''' decimals: 10 × 50 ÷ 1 = 500; 10% gives 50; 5% of 450 gives 22.5, so discount is 72.5; 12%
    ''' tax on 427.5 gives 51.3. Discount and tax go into the Tags that AddtoGrid stores as
    ''' TRD_DISAMT and TRD_TAXAMT.
    ''' </summary>
    Private Sub Calc_Iamt()
        On Error Resume Next
        Dim DISCOUNT As Double
        Dim TAX As Double
        Dim EQTY As Double = Val(TxtEqty.Text)
        ' The Tag holds the effective quantity, equal to the typed count here. The DgvPack
        ' handlers multiply it by a pack factor instead.
        TxtEqty.Tag = EQTY
        DgvPack.Visible = False
        ' TxtAmt is read back with Val for the discount and tax steps, so those use the formatted
        ' amount.
        TxtAmt.Text = TransformN(EQTY * Val(TxtPrt.Text) / IIf(ProData.CPM_UN = 0, 1, ProData.CPM_UN), 12, m_IDecpos)
        DISCOUNT = Math.Round(Val(TxtAmt.Text) * Val(TxtDis.Text) / 100, m_IDecpos)
        DISCOUNT += Math.Round((Val(TxtAmt.Text) - DISCOUNT) * Val(TxtDis2.Text) / 100, m_IDecpos)
        TAX = Math.Round((Val(TxtAmt.Text) - DISCOUNT) * Val(TxtPtax.Text) / 100, m_IDecpos)
        TxtDis.Tag = DISCOUNT
        TxtPtax.Tag = TAX
    End Sub
    Private Sub DgvPack_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvPack.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then
            Dim EQTY As Double
            ' Enter multiplies the typed count by the first-column value of the selected pack row,
            ' e.g. 3 × 12 = 36, and prices that quantity. The discount and tax Tags are left as
            ' they were.
            EQTY = Val(TxtEqty.Text) * rnull(DgvPack.Item(0, DgvPack.CurrentRow.Index).Value)
            TxtEqty.Tag = EQTY
            DgvPack.Visible = False
            TxtAmt.Text = TransformN(EQTY * Val(TxtPrt.Text) / IIf(ProData.CPM_UN = 0, 1, ProData.CPM_UN), 12, m_IDecpos)
            TxtFrq.Focus()
        End If
    End Sub
    Private Sub TxtSlno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSlno.Validating
        On Error Resume Next
        ' With 5 lines, 6 is accepted as a new line, 7 is refused, and 3 loads zero-based row 2
        ' through GetDetails. A value of 0 passes index -1.
        If Val(TxtSlno.Text) > DgvItem.Rows.Count + 1 Then
            e.Cancel = True
        Else
            If Val(TxtSlno.Text) <= DgvItem.Rows.Count Then
                GetDetails(Val(TxtSlno.Text) - 1)
            End If
        End If
    End Sub
    Private Sub DgvPack_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvPack.LostFocus
        On Error Resume Next
        Dim EQTY As Double
        ' Leaving the pack grid by any route applies the selected pack factor the same way as
        ' Enter, without moving focus to TxtFrq.
        EQTY = Val(TxtEqty.Text) * rnull(DgvPack.Item(0, DgvPack.CurrentRow.Index).Value)
        TxtEqty.Tag = EQTY
        DgvPack.Visible = False
        TxtAmt.Text = TransformN(EQTY * Val(TxtPrt.Text) / IIf(ProData.CPM_UN = 0, 1, ProData.CPM_UN), 12, m_IDecpos)
    End Sub
    Private Sub TxtSrt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSrt.Validating
        On Error Resume Next
        ' The warning never cancels validation, and a zero selling rate skips it.
        If Val(TxtSrt.Text) <> 0 And Val(TxtSrt.Text) < Val(TxtTps.Text) Then MessageBox.Show("Selling rate is Less than the Purchase Rate")
        MarCheck()
    End Sub
    Private Sub TxtAmt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtAmt.Validating
        On Error Resume Next
        ' Rate type index 1 works backward from a typed amount. The purchase rate spreads it over
        ' quantity plus free, and TxtTps over quantity alone. For example, 1000 with 10 + 2 free
        ' gives about 83.33 and 100. Zero divisors become 1, and the discount is cleared.
        If CmbRtyp.SelectedIndex = 1 Then
            TxtPrt.Text = TransformN(Val(TxtAmt.Text) / IIf(Val(TxtEqty.Text) + Val(TxtFrq.Text) = 0, 1, (Val(TxtEqty.Text) + Val(TxtFrq.Text))), 9, m_IDecpos)
            TxtTps.Text = TransformN(Val(TxtAmt.Text) / IIf(Val(TxtEqty.Text) = 0, 1, Val(TxtEqty.Text)), 9, m_IDecpos)
            TxtDis.Text = ""
        End If
        MarCheck()
    End Sub
    Private Sub TxtFrq_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFrq.LostFocus
        On Error Resume Next
        ' Runs only when the last purchase had free goods. Both ratios are free ÷ quantity × 100
        ' and are compared exactly. If the last purchase was 100 + 10, then 50 + 5 passes and 50 +
        ' 4 warns. The message shows the last quantities divided by CPM_UN.
        If rnull(ProData.CPM_FQ) > 0 Then
            Dim FR As Double = 0
            Dim FRQ As Double = 0
            FR = (rnull(ProData.CPM_FQ) / IIf(rnull(ProData.CPM_LRQ) > 0, rnull(ProData.CPM_LRQ), 1) * 100)
            FRQ = Val(TxtFrq.Text) / IIf(Val(TxtEqty.Text) > 0, Val(TxtEqty.Text), 1) * 100
            If FR <> FRQ Then
                Dim MsgText As String = ""
                MsgText = "Last Purchase " & Trim(RnullS(ProData.CPM_NM)) & " " & vbCr & Space(20)
                MsgText += Str(rnull(ProData.CPM_LRQ) / IIf(rnull(ProData.CPM_UN) > 0, rnull(ProData.CPM_UN), 1))
                MsgText += " + "
                MsgText += Str(rnull(ProData.CPM_FQ) / IIf(rnull(ProData.CPM_UN) > 0, rnull(ProData.CPM_UN), 1))
                MessageBox.Show("Check Free Quanity different from previous receipt " & vbCr & MsgText)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles TxtTps despite its name.
    ''' </summary>
    Private Sub Txtprt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtTps.Validating
        On Error Resume Next
        MarCheck()
    End Sub
    Private Sub CmbRtyp_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbRtyp.LostFocus
        On Error Resume Next
        ' Index 1 switches to amount entry: discount off, amount and the grid's TRD_TOT column
        ' editable. Any other index reverses this.
        If CmbRtyp.SelectedIndex = 1 Then
            TxtDis.Enabled = False
            TxtAmt.Enabled = True
            DgvItem.Columns("TRD_TOT").ReadOnly = False
        Else
            TxtAmt.Enabled = False
            TxtDis.Enabled = True
            DgvItem.Columns("TRD_TOT").ReadOnly = True
        End If
    End Sub
    Private Sub TxtDis_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtDis.Validating
        On Error Resume Next
        Calc_Iamt()
    End Sub
    Private Sub BtnAdd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.GotFocus
        On Error Resume Next
        ' The button grows to 50 × 150 and darkens while focused, and returns to 26 × 26 on
        ' leaving.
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
    ''' Handles TxtPtax, so a tax-rate change recomputes the tax Tag.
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
    Private Sub TxtSho_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSho.Validating
        On Error Resume Next
        ' Shortage may not exceed the typed quantity. Cancelling keeps focus in the box.
        If Val(TxtSho.Text) > Val(TxtEqty.Text) Then e.Cancel = True
    End Sub
    Private Sub DgvItem_RowValidating1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvItem.RowValidating
        On Error Resume Next
        ' Totals are recomputed each time a grid row is validated.
        Calc_Total()
    End Sub
    ''' <summary>
    ''' Closes the master panel without saving, clears both mode flags and returns to column 1 of
    ''' NewProdRow.
    ''' </summary>
    Private Sub BtnSclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSclose.Click
        On Error Resume Next
        NewProd = False
        Nogroup = False
        AlpnlStock.Visible = False
        DgvItem.CurrentCell = DgvItem.Rows(NewProdRow).Cells(1)
        DgvItem.Focus()
    End Sub
    Private Sub DgvItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvItem.LostFocus
        On Error Resume Next
        ' NewProd opens a blank panel: barcode prefilled only when NewProdText starts with a
        ' digit, unit "PCS", weight 1. Nogroup instead loads the current ProData under code
        ' NewProdText and starts at the generic field so missing groups can be filled in.
        If NewProd Then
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
                Lblcategory.Text = ""
                Lblgeneric.Text = ""
                LblCompany.Text = ""
                txtgeneric.Focus()
            End If
        End If
    End Sub
    Private Sub txtgeneric_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtgeneric.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.F3 Then m_srchgenmas(txtgeneric) : txtgeneric.Focus()
    End Sub
    Private Sub txtgeneric_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtgeneric.Validating
        On Error Resume Next
        ' Same pattern in all three lookup fields: skipped when moving to that field's add button
        ' or to close, and cancelled when empty or not found.
        If Me.ActiveControl.Name = "BtnAddGm" Or Me.ActiveControl.Name = "BtnSclose" Then Exit Sub
        If Len(Trim(txtgeneric.Text)) = 0 Then e.Cancel = True : Exit Sub
        GendataFn.GetGenMas(Trim(txtgeneric.Text), Gendata)
        If Gendata.cge_exist = False Then e.Cancel = True : Exit Sub
        Lblgeneric.Text = Gendata.cge_nm
    End Sub
    Private Sub Btngensrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btngensrch.Click
        On Error Resume Next
        m_srchgenmas(txtgeneric)
        txtgeneric.Focus()
    End Sub
    Private Sub txtcategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcategory.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.F3 Then m_srchprocat(txtcategory) : txtcategory.Focus()
    End Sub
    Private Sub txtcategory_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcategory.Validating
        On Error Resume Next
        If Me.ActiveControl.Name = "BtnAddsg" Or Me.ActiveControl.Name = "BtnSclose" Then Exit Sub
        If Len(Trim(txtcategory.Text)) = 0 Then e.Cancel = True : Exit Sub
        ' The label is set only when the category exists.
        ProcatDataFn.GetProCatMas(Trim(txtcategory.Text), ProcatData)
        If ProcatData.cCAT_exist = False Then
            e.Cancel = True
        Else
            Lblcategory.Text = ProcatData.cCAT_nm
        End If
    End Sub
    Private Sub BtnCatSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCatSearch.Click
        On Error Resume Next
        m_srchprocat(txtcategory)
        txtcategory.Focus()
    End Sub
    Private Sub txtcompany_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcompany.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.F3 Then m_srchComMas(txtcompany) : txtcompany.Focus()
    End Sub
    Private Sub txtcompany_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcompany.Validating
        On Error Resume Next
        If Me.ActiveControl.Name = "BtnAddcom" Or Me.ActiveControl.Name = "BtnSclose" Then Exit Sub
        If Len(Trim(txtcompany.Text)) = 0 Then e.Cancel = True : Exit Sub
        ' The company label is set only when the lookup finds it.
        ComdataFn.GetComMas(Trim(txtcompany.Text), Comdata)
        If Comdata.CCM_EXIST = False Then
            e.Cancel = True
        Else
            LblCompany.Text = Comdata.CCM_NM
        End If
    End Sub
    Private Sub BtnSsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSsave.Click
        On Error Resume Next
        ' Name, department, generic, category and company are all required before anything is
        ' written to ProData.
        If Len(Trim(txtname.Text)) = 0 Then MsgBox("Name not entered") : txtname.Focus() : Exit Sub
        If Len(Trim(CmbDept.Text)) = 0 Or Len(Trim(txtgeneric.Text)) = 0 Or Len(Trim(txtcategory.Text)) = 0 Or Len(Trim(txtcompany.Text)) = 0 Then MsgBox("Group/Subgroup/Company not entered") : txtgeneric.Focus() : Exit Sub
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
        ProData.CPM_COD = TxtPc.Text
        ' CPM_EDIT is 1 when completing an existing product's groups (Nogroup) and 0 for a new
        ' product.
        ProData.CPM_EDIT = IIf(Nogroup = True, 1, 0)
        ' Clearing Err makes the check below reflect only AddProMasGRCT under Resume Next. An
        ' empty returned code is also treated as failure.
        Err.Clear()
        Dim NewCode As String = ProDataFn.AddProMasGRCT(ProData)
        If Err.Number <> 0 Or Len(Trim(NewCode)) = 0 Then MsgBox("Product not saved: " & Err.Description) : Exit Sub
        ' The returned code replaces the code box, ProData and column 1 of NewProdRow before the
        ' panel closes.
        TxtPc.Text = NewCode
        ProData.CPM_COD = TxtPc.Text
        DgvItem.Item(1, NewProdRow).Value = ProData.CPM_COD
        NewProd = False
        Nogroup = False
        AlpnlStock.Visible = False
        DgvItem.CurrentCell = DgvItem.Rows(NewProdRow).Cells(1)
        DgvItem.Focus()
    End Sub
End Class
