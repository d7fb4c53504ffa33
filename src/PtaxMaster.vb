''' <summary>
''' Maintains a tax code with its name and rate, and the ledger accounts tied to that rate.
''' Validating a code loads it through TxdataFn into Txdata, fills the name and rate, then loads the
''' account record for that rate into PTxdata through PTxdataFn. ScatterAccounts copies PTxdata into
''' the twenty account boxes. Accounts are looked up by rate, not by code, so changing txtper
''' reloads them. Save writes the tax code first, then the account record, each marked as an edit or
''' an insert.
''' </summary>
Public Class PtaxMaster
    ''' <summary>
    ''' Set from Txdata.CExist when a code is validated. Btnsave uses it to choose between updating
    ''' and inserting the tax code.
    ''' </summary>
    Dim Editing As Boolean
    Dim Txdata As New ClassTaxfile
    Dim TxdataFn As New ClassTaxFileDataFn
    ''' <summary>
    ''' Account record for the current rate. ClearAccounts replaces it with a new instance, and
    ''' GetPTxMas fills it.
    ''' </summary>
    Dim PTxdata As New ClassPTxmas
    Dim PTxdataFn As New ClassPTxMasFn

    Private Sub PtaxMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' No is the default button, so pressing Enter on the prompt does not close the form.
            If MsgBox("Do You Want to Exit", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Buttons keep Enter so it still clicks them. Everywhere else Enter moves on like Tab.
            If TypeOf Me.ActiveControl Is Button Then Exit Sub
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub PtaxMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ";" Then e.KeyChar = Chr(0)
    End Sub
    Private Sub PtaxMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' With validation off, a blank code whose Validating handler would cancel cannot block
        ' closing.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub
    Private Sub txtcode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcode.GotFocus
        ' Entering the code field blanks the name, rate and accounts, so any unsaved changes are
        ' lost.
        txtname.Text = ""
        txtper.Text = ""
        Call ClearAccounts()
    End Sub
    Sub ClearAccounts()
        ' A new record, so ScatterAccounts shows the unset fields instead of the previous rate's
        ' accounts.
        PTxdata = New ClassPTxmas
        Call ScatterAccounts()
    End Sub
    ' The ledger accounts of the rate in txtper (TXMAS): columns sales, purchase, sales return,
    ' purchase return.
    Sub ScatterAccounts()
        With PTxdata
            TxtSac.Text = Trim(RnullS(.Txsacod)) : TxtPuac.Text = Trim(RnullS(.TxPucod)) : TxtSrac.Text = Trim(RnullS(.TxSrcod)) : TxtPrac.Text = Trim(RnullS(.TxPrcod))
            TxtSgstSa.Text = RnullS(.Sgstac) : TxtSgstPu.Text = RnullS(.SgstPuac) : TxtSgstSr.Text = RnullS(.SgstSrac) : TxtSgstPr.Text = RnullS(.SgstPrac)
            TxtCgstSa.Text = RnullS(.Cgstac) : TxtCgstPu.Text = RnullS(.CgstPUac) : TxtCgstSr.Text = RnullS(.CgstSrac) : TxtCgstPr.Text = RnullS(.CgstPrac)
            TxtIgstSa.Text = RnullS(.IgstSaAc) : TxtIgstPu.Text = RnullS(.IgstPUac) : TxtIgstSr.Text = RnullS(.Igstsrac) : TxtIgstPr.Text = RnullS(.IgstPrAC)
            TxtIgst.Text = RnullS(.Igstac) : TxtIgstPuSt.Text = RnullS(.IgstPUStac) : TxtIgstSrSt.Text = RnullS(.IgstSrstac) : TxtIgstPrSt.Text = RnullS(.IgstPrStac)
        End With
    End Sub
    Private Sub txtcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcode.Validating
        ' A blank code is refused and focus stays in the field.
        If Len(Trim(txtcode.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        TxdataFn.Gettaxdata(Trim(txtcode.Text), Txdata)
        Editing = Txdata.CExist
        ' For a new code, the name, rate and accounts stay as GotFocus cleared them, and Save
        ' inserts.
        If Editing Then
            txtname.Text = RnullS(Txdata.CPT_DESC)
            ' Shown in a width of 8 with 2 decimals.
            txtper.Text = TransformN(Txdata.CPTTXPER, 8, 2, False, "")
            PTxdataFn.GetPTxMas(Txdata.CPTTXPER, PTxdata)
            ' When the rate has no account record, the boxes are blanked rather than showing
            ' whatever GetPTxMas left in PTxdata.
            If Not PTxdata.Txexists Then Call ClearAccounts()
            Call ScatterAccounts()
        End If
    End Sub
    Private Sub txtper_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtper.Validating
        ' Val reads non-numeric text as 0.
        PTxdataFn.GetPTxMas(Val(txtper.Text), PTxdata)
        If Not PTxdata.Txexists Then Call ClearAccounts()
        Call ScatterAccounts()
    End Sub
    Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        If e.KeyCode = Keys.F3 Then m_srchtxMas(txtcode)
    End Sub
    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        m_srchtxMas(txtcode)
        txtcode.Focus()
    End Sub
    Private Sub Account_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSac.KeyDown, TxtPuac.KeyDown, TxtSrac.KeyDown, TxtPrac.KeyDown, TxtSgstSa.KeyDown, TxtSgstPu.KeyDown, TxtSgstSr.KeyDown, TxtSgstPr.KeyDown, TxtCgstSa.KeyDown, TxtCgstPu.KeyDown, TxtCgstSr.KeyDown, TxtCgstPr.KeyDown, TxtIgstSa.KeyDown, TxtIgstPu.KeyDown, TxtIgstSr.KeyDown, TxtIgstPr.KeyDown, TxtIgst.KeyDown, TxtIgstPuSt.KeyDown, TxtIgstSrSt.KeyDown, TxtIgstPrSt.KeyDown
        ' F3 opens the account search for whichever account box received the key.
        If e.KeyCode = Keys.F3 Then m_ACSrch(sender, "")
    End Sub
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        If Len(Trim(txtname.Text)) = 0 Then
            MessageBox.Show("Name Cannot be blank")
            Exit Sub
        End If
        ' 1 marks an update of an existing code and 0 marks an insert.
        Txdata.CPTEDIT = IIf(Editing, 1, 0)
        Txdata.CPTCODE = Trim(txtcode.Text)
        Txdata.CPT_DESC = Trim(txtname.Text)
        Txdata.CPTTXPER = Val(txtper.Text)
        TxdataFn.Insertdata(Txdata)
        With PTxdata
            ' Txexists comes from the last GetPTxMas, and is unset after ClearAccounts, so the
            ' record for a new rate is inserted.
            .Txeditdata = IIf(.Txexists, 1, 0)
            .Txnm = Trim(txtname.Text)
            .Txper = Val(txtper.Text)
            .Txsacod = Trim(TxtSac.Text) : .TxPucod = Trim(TxtPuac.Text) : .TxSrcod = Trim(TxtSrac.Text) : .TxPrcod = Trim(TxtPrac.Text)
            .Sgstac = Trim(TxtSgstSa.Text) : .SgstPuac = Trim(TxtSgstPu.Text) : .SgstSrac = Trim(TxtSgstSr.Text) : .SgstPrac = Trim(TxtSgstPr.Text)
            .Cgstac = Trim(TxtCgstSa.Text) : .CgstPUac = Trim(TxtCgstPu.Text) : .CgstSrac = Trim(TxtCgstSr.Text) : .CgstPrac = Trim(TxtCgstPr.Text)
            .IgstSaAc = Trim(TxtIgstSa.Text) : .IgstPUac = Trim(TxtIgstPu.Text) : .Igstsrac = Trim(TxtIgstSr.Text) : .IgstPrAC = Trim(TxtIgstPr.Text)
            .Igstac = Trim(TxtIgst.Text) : .IgstPUStac = Trim(TxtIgstPuSt.Text) : .IgstSrstac = Trim(TxtIgstSrSt.Text) : .IgstPrStac = Trim(TxtIgstPrSt.Text)
        End With
        PTxdataFn.Insertdata(PTxdata)
        ' Focusing txtcode again runs its GotFocus handler, which clears the other fields.
        txtcode.Text = ""
        txtcode.Focus()
    End Sub
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        ' OK/Cancel with Cancel as the default button.
        If MsgBox("Code " & txtcode.Text & " Tax " & txtname.Text & " will be deleted", MsgBoxStyle.Information + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
            ' True means the tax code is still in use and was not deleted.
            If TxdataFn.DeleteData(Trim(txtcode.Text)) Then
                MsgBox("Transaction Exists ! Cannot Delete")
            Else
                txtcode.Text = ""
            End If
        End If
        txtcode.Focus()
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
End Class
