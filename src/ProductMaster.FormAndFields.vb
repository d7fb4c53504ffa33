' Drives a product entry form through keyboard handling, loading, clearing and copying fields into
' prodata. On load, settings are fetched through SyscFn.GetSysc and txtcode receives
' prodatafn.GETNEWCODE. Whenever txtcode gains focus, the fields are wiped by clearall unless
' Newcode is True, and a pending m_Globalcode is moved into the box. SetData checks the name and
' copies trimmed or converted values into prodata, using Editing to mark an edit.
Partial Public Class ProductMaster
    Inherits System.Windows.Forms.Form

    Private Sub ProductMaster_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub ProductMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' DefaultButton2 makes No the default, so a stray Enter on the prompt keeps the form
            ' open.
            If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                Me.Close()
            Else
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter acts as Tab, except on buttons and grids, where Enter keeps its own meaning.
            If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Then Exit Sub
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub ProductMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SyscFn.GetSysc(Sysc)
        txtcode.Text = prodatafn.GETNEWCODE
    End Sub



    Private Sub txtcodegotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcode.GotFocus
        Btnsave.Enabled = True
        ' When Newcode is True the fields are kept and the flag stays True; otherwise clearall
        ' wipes them and leaves Newcode False.
        If Newcode = False Then
            Call clearall()
        End If

        ' A non-blank m_Globalcode is used once: it is copied in and emptied, so later focus
        ' events do not reapply it.
        If Not Len(Trim(m_Globalcode)) = 0 Then
            txtcode.Text = m_Globalcode
            m_Globalcode = ""
        End If
    End Sub

    Private Sub ProductMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Turning off validation first lets the form close even while a control holds invalid
        ' input.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub


    Private Sub ProductMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' A typed semicolon is replaced in the event arguments.
        If e.KeyChar = ";" Then
            e.KeyChar = ""
        End If
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    Private Sub btnstock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnstock.Click
        ' The save area stays locked while the stock panel is shown.
        FraSave.Enabled = False
        AlpnlStock.Visible = True
        Call LoadDgvStock()
    End Sub

    ''' <summary>
    ''' Returns False on a blank name but still fills prodata, so callers must check the result; for
    ''' example, a name of "  " trims to "" and fails.
    ''' </summary>
    Function SetData() As Boolean
        SetData = True
        If Len(Trim(txtname.Text)) = 0 Then
            SetData = False
            MessageBox.Show("Name Cannot be blank")
        End If

        If Editing Then
            prodata.CPM_EDIT = 1
        Else
            prodata.CPM_EDIT = 0
        End If

        prodata.Cpm_Pac = Trim(TxtPac.Text)
        prodata.CPM_COD = Trim(txtcode.Text)
        prodata.Cpm_Dept = Trim(CmbDept.Text)
        prodata.CPM_NM = Trim(txtname.Text)
        prodata.CPM_CC = Trim(txtcompany.Text)
        prodata.Cpm_Hsn = Trim(TxtHsn.Text)
        ' A zero or non-numeric sales pack becomes 1: Val("abc") is 0, giving 1, while Val("12x")
        ' gives 12.
        prodata.CPM_UN = IIf(Val(txtsalespack.Text) = 0, 1, Val(txtsalespack.Text))
        prodata.CPM_STL = Trim(rnull(txtorderlevel.Text))
        prodata.CPM_PRT = Trim(rnull(txtbyrate.Text))
        prodata.CPM_MRP = Trim(rnull(txtmrp.Text))
        prodata.CPM_SRT = Trim(rnull(TxtSrt.Text))
        prodata.Cpm_Wrt = Trim(rnull(TxtWrt.Text))
        prodata.Cpm_Crt = Trim(rnull(TxtCrt.Text))
        prodata.CPM_RCK = Trim(txtrackno.Text)
        prodata.CPM_IG = Trim(txtgeneric.Text)
        prodata.CPM_Q1 = Val(txtqty1.Text)
        prodata.CPM_Q2 = Val(txtqty2.Text)
        prodata.CPM_BARCODE = Trim(txtbarcode.Text)
        prodata.CPM_CAT = Trim(txtcategory.Text)
        ' Mid keeps at most the first 4 characters, so "BOTTLE" becomes "BOTT"; the unit pack
        ' below keeps 5.
        prodata.CPM_P1 = Mid(Trim(CmbPacak2.Text), 1, 4)
        prodata.CPM_P2 = Mid(Trim(CmbPack3.Text), 1, 4)
        prodata.CPM_UNP = Mid(Trim(CmbSpac1.Text), 1, 5)
        prodata.CPM_NRT = Val(TxtNetRate.Text)
        prodata.Cpm_Ptax = Val(TxtPtax.Text)
        prodata.Cpm_Tps = Val(TxtStper.Text)
        prodata.Cpm_Oqty = Val(TxtOqty.Text)
        prodata.Cpm_Tfrl = Val(TxttfrLev.Text)
        prodata.Cpm_Tfrq = Val(TxtTfrQty.Text)

        ' The checked option sets 0, 1 or 2; if none is checked, CPm_Inv keeps its earlier value.
        If OptStock.Checked = True Then prodata.CPm_Inv = 0
        If OptNoninv.Checked = True Then prodata.CPm_Inv = 1
        If OptCombo.Checked = True Then prodata.CPm_Inv = 2
        prodata.CPM_WEIGHT = Val(Txtweight.Text)
        prodata.Cpm_Rm = Val(TxtMarg.Text)
        prodata.Cpm_qtyprompt = IIf(ChkQty.Checked = True, 1, 0)
    End Function

    Sub clearall()
        ' Resetting Newcode makes the next focus on txtcode clear the form again.
        Newcode = False
        TxtPac.Text = ""
        txtcode.ReadOnly = False
        TxtOqty.Text = ""
        TxttfrLev.Text = ""
        TxtTfrQty.Text = ""
        TxtPtax.Text = ""
        TxtStper.Text = ""
        OptStock.Checked = True
        TxtMarg.Text = ""
        lblcategory.Text = ""
        lblgeneric.Text = ""
        LblMrp.Text = ""
        LblStock1.Text = ""
        LblStock2.Text = ""
        LblStock3.Text = ""
        txtname.Text = ""
        ChkQty.Checked = False
        ' Defaults to 1, the same value SetData falls back to.
        txtsalespack.Text = 1
        txtorderlevel.Text = ""
        txtbyrate.Text = ""
        txtmrp.Text = ""
        txtrackno.Text = ""
        txtgeneric.Text = ""
        txtqty1.Text = ""
        txtqty2.Text = ""
        txtbarcode.Text = ""
        txtcategory.Text = ""
        CmbPacak2.Text = ""
        CmbPack3.Text = ""
        ' Needs CmbSpac1 to hold at least one item, or setting index 0 throws.
        CmbSpac1.SelectedIndex = 0
        TxtNetRate.Text = ""
        TxtRate2.Text = ""
        TxtRate3.Text = ""
        TxtCrt.Text = ""
        TxtWrt.Text = ""
        TxtOqty.Text = ""
        TxttfrLev.Text = ""
        txtmrp.Text = ""
        Txtweight.Text = ""
        TxtSrt.Text = ""
        TxtHsn.Text = ""
        CmbDept.Text = ""
        Prm = 0
    End Sub

End Class
