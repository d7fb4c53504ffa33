' Handles line-item entry on a goods-receipt form. Edit boxes for one product line are validated
' and priced, and the line is then written into the item grid's table: an existing row is
' overwritten or a new one is appended. Calc_Iamt leaves the discount and tax amounts in the Tag
' of TxtDis and TxtPtax, and AddtoGrid copies them into the row, so a recalculation must run
' before a line is added. A side panel, AlpnlStock, opens when the item grid loses focus with
' NewProd or Nogroup set. It collects product-master fields, checks group, category and company
' codes against lookups, and writes the saved product code back into grid row NewProdRow. Each
' add-new button sets its own Tag to "Y" and moves focus to a label, and that label's LostFocus
' inserts the master record.
Imports System.Data.OleDb
Partial Public Class STOREGRct
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slno is one-based: in edit mode, row Slno - 1 is overwritten, so Slno 3 replaces Dt.Rows(2).
    ''' </summary>
    Private Sub AddtoGrid(ByVal Slno As Integer)
        ' A blank product code adds nothing, which makes the following non-blank test always true.
        If Len(Trim(TxtPc.Text)) = 0 Then Exit Sub
        If Len(Trim(TxtPc.Text)) <> 0 Then
            ' Reads back the grid's DataSource, so the grid must be bound to a table whose columns
            ' carry the TRD_ names used below.
            Dt = DgvItem.DataSource
            ' Proediting chooses overwrite or append, and it is reset to False after either path.
            If Proediting = True Then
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
                ' These two values are the Tags computed by Calc_Iamt, not text typed by the user.
                ' If no recalculation ran for this line, the previous line's amounts are stored.
                Dt.Rows(Slno - 1).Item("TRD_DISAMT") = Val(TxtDis.Tag)
                Dt.Rows(Slno - 1).Item("TRD_TAXAMT") = Val(TxtPtax.Tag)
                ' AcceptChanges marks the edited row Unchanged in the table's row state.
                Dt.AcceptChanges()
            Else
                If Len(Trim(TxtPc.Text)) <> 0 Then
                    ' Rows.Add fills columns by position, so the argument order must match the
                    ' table's column order. Apostrophes in the product name become backticks on
                    ' this path.
                    Dt.Rows.Add(Slno, Trim(TxtPc.Text), Trim(Replace(lblpc.Text, "'", "`")), Val(TxtPtax.Text), Val(TxtTps.Text), Val(TxtPrt.Text), Val(TxtMrp.Text), Val(TxtSrt.Text), Val(TxtEqty.Text), "0", Val(TxtFrq.Text), Val(TxtRepl.Text), Val(TxtDis.Text), Val(TxtDis2.Text), Val(TxtSho.Text), Val(TxtAmt.Text), Trim(TxtPc.Text), Val(TxtDis.Tag), Val(TxtPtax.Tag))
                End If
            End If
            Proediting = False
            ' Editing is set after every add; CmbRtyp_LostFocus sets it again from
            ' RctData.TrhExists.
            Editing = True
            Call Calc_Total()
            TxtPc.Text = ""
            ' The PGDN and UP keystrokes are queued for the active control. Focusing the grid and
            ' calling DoEvents lets the grid consume them before the entry boxes are cleared and
            ' focus returns to the product code.
            SendKeys.Send("{PGDN}")
            SendKeys.Send("{UP}")
            DgvItem.Focus()
            Application.DoEvents()
            ClearItems()
            TxtPc.Focus()
        End If
    End Sub
    Private Sub TxtEqty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEqty.GotFocus
        ' Qtyvalidate is cleared each time the quantity box is entered.
        Qtyvalidate = False

    End Sub

    Private Sub TxtEqty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEqty.LostFocus

    End Sub
    Private Sub TxtEqty_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtEqty.Validating
        Calc_Iamt()
    End Sub
    ''' <summary>
    ''' Worked example with CPM_UN 1: qty 10 at rate 50 gives 500. Dis 10% takes off 50, and Dis2 5%
    ''' of 450 takes off 22.5, for a discount of 72.5. Tax 12% of 427.5 is 51.3. Each step is
    ''' rounded to m_IDecpos places.
    ''' </summary>
    Private Sub Calc_Iamt()
        Dim m_aqty As Double
        m_aqty = Val(TxtEqty.Text)
        ' The quantity box's Tag holds the quantity used in pricing; the pack-grid handlers
        ' overwrite it with a scaled quantity.
        TxtEqty.Tag = m_aqty
        DgvPack.Visible = False

        ' The rate applies per CPM_UN units, with zero treated as 1. For example, qty 24 at rate
        ' 120 with CPM_UN 12 gives 240.
        TxtAmt.Text = TransformN((m_aqty * Val(TxtPrt.Text)) / IIf(ProData.CPM_UN = 0, 1, ProData.CPM_UN), 12, m_IDecpos, False, "")
        Dim mdisamt As Double
        mdisamt = System.Math.Round(Val(TxtAmt.Text) * Val(TxtDis.Text) / 100, m_IDecpos)
        ' The second discount is applied to the amount left after the first, so 10% then 5%
        ' removes 14.5%, not 15%.
        mdisamt = mdisamt + System.Math.Round((Val(TxtAmt.Text) - mdisamt) * Val(TxtDis2.Text) / 100, m_IDecpos)
        Dim mptax As Double
        ' Tax is charged on the net amount after both discounts.
        mptax = System.Math.Round((Val(TxtAmt.Text) - mdisamt) * Val(TxtPtax.Text) / 100, m_IDecpos)
        TxtDis.Tag = mdisamt
        TxtPtax.Tag = mptax

    End Sub
    ''' <summary>
    ''' Only Enter acts. The entered quantity is multiplied by the first cell of the selected pack
    ''' row, so qty 2 with a value of 12 stores 24 in the Tag.
    ''' </summary>
    Private Sub DgvPack_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvPack.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        Dim m_aqty As Double
        m_aqty = Val(TxtEqty.Text) * rnull(DgvPack.Item(0, DgvPack.CurrentRow.Index).Value)
        TxtEqty.Tag = m_aqty
        DgvPack.Visible = False
        ' The amount here is the scaled quantity times TxtTps divided by TxtPtax, with zero
        ' replaced by 1. It is not the Calc_Iamt formula.
        TxtAmt.Text = TransformN((m_aqty * Val(TxtTps.Text)) / IIf(Val(TxtPtax.Text) = 0, 1, Val(TxtPtax.Text)), 12, m_IDecpos, False, "")
        TxtFrq.Focus()
        Exit Sub
    End Sub

    ''' <summary>
    ''' With 5 grid rows: serial 7 is refused and keeps focus, serial 3 loads row index 2, and
    ''' serial 6 passes as a new line.
    ''' </summary>
    Private Sub TxtSlno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSlno.Validating
        If Val(TxtSlno.Text) > DgvItem.Rows.Count + 1 Then
            e.Cancel = True
        ElseIf Val(TxtSlno.Text) <= DgvItem.Rows.Count Then
            GetDetails(Val(TxtSlno.Text) - 1)
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Repeats the Enter computation so that leaving the pack grid by any route applies the pack
    ''' factor, without moving focus. Both handlers need a current row in DgvPack.
    ''' </summary>
    Private Sub DgvPack_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvPack.LostFocus
        Dim m_aqty As Double
        m_aqty = Val(TxtEqty.Text) * rnull(DgvPack.Item(0, DgvPack.CurrentRow.Index).Value)
        TxtEqty.Tag = m_aqty
        DgvPack.Visible = False
        TxtAmt.Text = TransformN((m_aqty * Val(TxtTps.Text)) / IIf(Val(TxtPtax.Text) = 0, 1, Val(TxtPtax.Text)), 12, m_IDecpos, False, "")
        Exit Sub
    End Sub

    Private Sub TxtEqty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEqty.TextChanged

    End Sub

    Private Sub TxtSrt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSrt.Validating
        ' Only warns: a selling rate below TxtTps still passes, and a zero selling rate is not
        ' checked.
        If Val(TxtSrt.Text) <> 0 And Val(TxtSrt.Text) < Val(TxtTps.Text) Then
            MessageBox.Show("Selling rate is Less than the Purchase Rate")
        End If

        MarCheck()
    End Sub

    Private Sub TxtAmt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtAmt.Validating
        ' Index 1 is amount-entry mode, where the typed amount drives the rates. TxtPrt divides by
        ' quantity plus free quantity, and TxtTps divides by quantity alone. For example, amount
        ' 1000 with qty 8 and free 2 gives 100 and 125. Each divisor falls back to 1 when zero.
        If CmbRtyp.SelectedIndex = 1 Then
            TxtPrt.Text = TransformN(Val(TxtAmt.Text) / IIf(Val(TxtEqty.Text) + Val(TxtFrq.Text) = 0, 1, Val(TxtEqty.Text) + Val(TxtFrq.Text)), 9, m_IDecpos, False, "")
            TxtTps.Text = TransformN(Val(TxtAmt.Text) / IIf(Val(TxtEqty.Text) = 0, 1, Val(TxtEqty.Text)), 9, m_IDecpos, False, "")
            TxtDis.Text = ""
        End If
        MarCheck()
    End Sub

    ''' <summary>
    ''' Runs only when the product record has a free quantity. It compares free quantity as a
    ''' percent of quantity: a last receipt of 10 + 1 is 10%, and entering 10 + 2 is 20%, which
    ''' shows the message.
    ''' </summary>
    Private Sub TxtFrq_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFrq.LostFocus
        If rnull(ProData.CPM_FQ) > 0 Then
            Dim m_freq1, m_freq2 As Double
            m_freq1 = 0
            m_freq1 = (rnull(ProData.CPM_FQ) / IIf(rnull(ProData.CPM_LRQ) > 0, rnull(ProData.CPM_LRQ), 1)) * 100
            m_freq2 = (Val(TxtFrq.Text) / IIf(Val(TxtEqty.Text) > 0, Val(TxtEqty.Text), 1)) * 100
            ' The two percentages are compared as exact doubles, so any difference at all raises
            ' the message.
            If m_freq1 <> m_freq2 Then
                Dim m_freqtext As String
                m_freqtext = ""
                m_freqtext = "Last Purchase " & Trim(RnullS(ProData.CPM_NM)) & " " & vbCr & Space(20)
                ' The last quantities shown are divided by CPM_UN, with zero or less treated as 1.
                m_freqtext = m_freqtext & Str(rnull(ProData.CPM_LRQ) / IIf(rnull(ProData.CPM_UN) > 0, rnull(ProData.CPM_UN), 1))
                m_freqtext = m_freqtext & " + "
                m_freqtext = m_freqtext & Str(rnull(ProData.CPM_FQ) / IIf(rnull(ProData.CPM_UN) > 0, rnull(ProData.CPM_UN), 1))
                MessageBox.Show("Check Free Quanity different from previous receipt " & vbCr & m_freqtext)
            End If

        End If


    End Sub

    Private Sub TxtFrq_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtFrq.Validating


    End Sub

    Private Sub TxtExp_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtRepl.Validating

    End Sub

    Private Sub Txtprt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtTps.Validating
        MarCheck()
    End Sub

    Private Sub CmbRtyp_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbRtyp.LostFocus
        ' Index 1 enables amount entry and locks discount; any other index does the reverse.
        If CmbRtyp.SelectedIndex = 1 Then
            TxtDis.Enabled = False
            TxtAmt.Enabled = True
        Else
            TxtAmt.Enabled = False
            TxtDis.Enabled = True
        End If
        ' The current data is saved before the receipt for the voucher number is reloaded into
        ' RctData and the grid table. Editing then follows whether a header exists.
        Call SaveData()
        RctdataFn.GetTRct(Val(txtVouNo.Text), RctData, Dt)
        If RctData.TrhExists = False Then Editing = False Else Editing = True
        Call Scatter()
    End Sub

    ''' <summary>
    ''' Each price input (TxtDis here, TxtPtax, TxtDis2 and TxtPrt below) recalculates on
    ''' validation, so the Tags stay current before AddtoGrid.
    ''' </summary>
    Private Sub TxtDis_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtDis.Validating
        Calc_Iamt()
    End Sub

    Private Sub BtnAdd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.GotFocus
        ' The add button grows and darkens while it has focus, and its LostFocus handler restores
        ' the 26 by 26 size.
        BtnAdd.BackColor = Color.MidnightBlue
        BtnAdd.Height = 150
        BtnAdd.Width = 50


    End Sub

    Private Sub BtnAdd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.LostFocus
        BtnAdd.BackColor = Color.SteelBlue
        BtnAdd.Height = 26
        BtnAdd.Width = 26
    End Sub

    ''' <summary>
    ''' Despite its name, this handler validates TxtPtax.
    ''' </summary>
    Private Sub TxtUn_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPtax.Validating
        Calc_Iamt()
    End Sub

    Private Sub TxtDis2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtDis2.Validating
        Calc_Iamt()
    End Sub

    Private Sub TxtPrt_Validating1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPrt.Validating
        Calc_Iamt()
    End Sub

    Private Sub FraBarcode_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' TxtSho may not exceed the entered quantity. Cancelling keeps focus in the box until the
    ''' value is lowered.
    ''' </summary>
    Private Sub TxtSho_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSho.Validating
        If Val(TxtSho.Text) > Val(TxtEqty.Text) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub DgvItem_RowValidating1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvItem.RowValidating
        ' Any error raised by Calc_Total is ignored, so row validation never throws.
        On Error Resume Next

        Call Calc_Total()
    End Sub

    Private Sub DgvItem_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Closing abandons the new-product entry, clears both flags, and returns to the code cell
    ''' (column 1) of NewProdRow.
    ''' </summary>
    Private Sub BtnSclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSclose.Click
        NewProd = False
        Nogroup = False
        AlpnlStock.Visible = False
        DgvItem.CurrentCell = DgvItem.Rows(NewProdRow).Cells(1)
        DgvItem.Focus()
    End Sub

    Private Sub DgvItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvItem.LostFocus
        ' In NewProd mode the panel opens blank, with unit PCS and weight 1.
        If NewProd = True Then
            AlpnlStock.Visible = True
            ' Text typed in the grid that starts with a digit is taken as a barcode; any other
            ' text is dropped.
            If Mid(NewProdText, 1, 1) >= "0" And Mid(NewProdText, 1, 1) <= "9" Then txtbarcode.Text = NewProdText Else txtbarcode.Text = ""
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
        Else
        End If
    End Sub

    Private Sub txtgeneric_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtgeneric.KeyDown
        If e.KeyCode = Keys.F3 Then
            Call m_srchgenmas(txtgeneric)
            txtgeneric.Focus()
        End If
    End Sub

    Private Sub txtgeneric_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtgeneric.TextChanged

    End Sub

    Private Sub txtgeneric_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtgeneric.Validating
        ' Moving focus to the add-new or close button skips the check, so the user can create a
        ' group or leave. Otherwise a blank or unknown code keeps focus.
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
        Call m_srchgenmas(txtgeneric)
        txtgeneric.Focus()
    End Sub

    Private Sub txtcategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcategory.KeyDown
        If e.KeyCode = Keys.F3 Then
            m_srchprocat(txtcategory)
            txtcategory.Focus()
        End If

    End Sub

    Private Sub txtcategory_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcategory.TextChanged

    End Sub

    Private Sub txtcategory_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcategory.Validating
        ' Same rule as for the group field, with BtnAddsg as the add-new button.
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
        m_srchprocat(txtcategory)
        txtcategory.Focus()
    End Sub

    Private Sub txtcompany_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcompany.KeyDown
        If e.KeyCode = Keys.F3 Then
            m_srchComMas(txtcompany)
            txtcompany.Focus()
        End If

    End Sub

    Private Sub txtcompany_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcompany.TextChanged

    End Sub

    Private Sub txtcompany_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcompany.Validating
        ' Same rule again, with BtnAddcom as the add-new button.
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

    Private Sub BtnSsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSsave.Click
        ' The name is required first; department, group, category and company are checked next,
        ' together.
        If Len(Trim(txtname.Text)) = 0 Then
            MsgBox("Name not entered")
            txtname.Focus()
            Exit Sub
        End If
        If Len(Trim(CmbDept.Text)) = 0 Or Len(Trim(txtgeneric.Text)) = 0 Or Len(Trim(txtcategory.Text)) = 0 Or Len(Trim(txtcompany.Text)) = 0 Then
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
            ProData.CPM_WEIGHT = Val(Txtweight.Text)
            ProData.CPM_PRT = Val(txtbyrate.Text)
            ProData.CPM_SRT = Val(TxtSerate.Text)
            ProData.CPM_MRP = Val(TxtGmrp.Text)
            ProData.Cpm_Ptax = Val(TxtGptax.Text)
            ProData.Cpm_Tps = Val(TxtStper.Text)
            ProData.Cpm_Dept = Trim(CmbDept.Text)
            ProData.CPM_COD = TxtPc.Text
            ' CPM_EDIT is 1 when the panel completes an existing product's grouping, and 0 when it
            ' creates a new one.
            If Nogroup = True Then
                ProData.CPM_EDIT = 1
            Else
                ProData.CPM_EDIT = 0
            End If
            Dim NewCode As String = ProDataFn.AddProMasGRCT(ProData)
            ' A blank returned code means nothing was saved, and the panel stays open.
            If Len(Trim(NewCode)) = 0 Then MsgBox("Product not saved") : Exit Sub
            TxtPc.Text = NewCode
            ProData.CPM_COD = TxtPc.Text
            ' Writes the returned code into column 1 of the grid row that started the new-product
            ' entry.
            DgvItem.Item(1, NewProdRow).Value = ProData.CPM_COD
            NewProd = False
            Nogroup = False
            AlpnlStock.Visible = False
            DgvItem.CurrentCell = DgvItem.Rows(NewProdRow).Cells(1)
            DgvItem.Focus()
        End If
    End Sub

    Private Sub BtnComSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnComSearch.Click
        m_srchComMas(txtcompany)
        txtcompany.Focus()
    End Sub

    Private Sub BtnAddGm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddGm.Click
        ' The Tag marks that the user asked to add a new group. The label takes focus so the name
        ' can be typed, and the insert happens when the label loses focus.
        BtnAddGm.Tag = "Y"
        Lblgeneric.Focus()

    End Sub

    Private Sub Lblgeneric_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lblgeneric.LostFocus
        ' The Tag is cleared every time, so leaving the label without clicking the button first
        ' inserts nothing. The returned code replaces the group text.
        If BtnAddGm.Tag = "Y" Then
            Gendata.cge_nm = Trim(Lblgeneric.Text)
            txtgeneric.Text = GendataFn.Insertdatagrct(Gendata)
        End If
        BtnAddGm.Tag = ""
    End Sub

    Private Sub BtnAddsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddsg.Click
        BtnAddsg.Tag = "Y"
        Lblcategory.Focus()

    End Sub

    Private Sub Lblcategory_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lblcategory.LostFocus
        ' Same add-new handshake for categories.
        If BtnAddsg.Tag = "Y" Then
            ProcatData.cCAT_nm = Trim(Lblcategory.Text)
            txtcategory.Text = ProcatDataFn.InsertdataGRCT(ProcatData)
        End If
        BtnAddsg.Tag = ""
    End Sub

    Private Sub BtnAddcom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddcom.Click
        BtnAddcom.Tag = "Y"
        LblCompany.Focus()

    End Sub

    Private Sub LblCompany_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblCompany.LostFocus
        ' Same add-new handshake for companies.
        If BtnAddcom.Tag = "Y" Then
            Comdata.CCM_NM = Trim(LblCompany.Text)
            txtcompany.Text = ComdataFn.InsertdataGRCT(Comdata)
        End If
        BtnAddcom.Tag = ""
    End Sub

    Private Sub CmbRtyp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbRtyp.TextChanged

    End Sub

    Private Sub CmdUexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FraAc.Visible = False
        DgvItem.Focus()
    End Sub

    Private Sub AcGrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AcGrid.CellContentClick

    End Sub

    Private Sub AcGrid_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AcGrid.CellEndEdit
        ' Columns 1 and 2 move right and then up, so editing continues on the same row. Column 3
        ' returns to the first cell, and column 0 moves up and then two cells right.
        If e.ColumnIndex >= 1 And e.ColumnIndex < 3 Then
            SendKeys.Send("{TAB}")
            SendKeys.Send("{UP}")
        ElseIf e.ColumnIndex = 3 Then
            SendKeys.Send("{home}")
        ElseIf e.ColumnIndex = 0 Then
            SendKeys.Send("{Up}")
            SendKeys.Send("{RIGHT}")
            SendKeys.Send("{RIGHT}")
        End If
    End Sub

End Class
