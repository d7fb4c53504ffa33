' Event handlers for a product master form: field validation against category and tax lookups,
' product deletion, selling-rate and margin arithmetic, search pop-ups, new-code setup, a stock
' grid panel and a bulk rate-change panel. Selling rate, net rate and margin are tied together.
' Any edit to the net rate or the selling rate rewrites the margin. Leaving the margin box
' rewrites the selling rate, but only when the margin differs from the value last stored in Prm.
' The stock panel (AlpnlStock) and the rate panel (FraRate) are shown over the form and write
' straight through prodatafn.
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Object
Imports System.Runtime.InteropServices.Marshal
Imports System.ComponentModel
Partial Public Class ProductMaster
    Inherits System.Windows.Forms.Form




    Private Sub txtcategory_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcategory.Validating

        ' Focus moving to Exit or New Code, or to another screen (no active control then), skips
        ' the check, so the user can leave an empty or invalid category.
        If ActiveControl Is Nothing OrElse ActiveControl.Name = "btnexit" OrElse ActiveControl.Name = "BtnNewcode" Then
            Exit Sub
        End If

        ' A blank category cancels validation, so focus stays in the box until a value is entered.
        If Len(Trim(txtcategory.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If

        ' The lookup fills the shared Procatdata record. Its cCAT_exist flag decides whether the
        ' code is accepted, and cCAT_nm is shown only for a found category.
        ProcatdataFn.GetProCatMas(Trim(txtcategory.Text), Procatdata)

        If Procatdata.cCAT_exist = False Then
            e.Cancel = True
            Exit Sub
        End If

        lblcategory.Text = Procatdata.cCAT_nm


    End Sub


    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click

        ' DefaultButton2 makes Cancel the default, so pressing Enter at the prompt does not
        ' delete.
        If MsgBox("Code " & txtcode.Text & " Product Name " & txtname.Text & " will be deleted", MsgBoxStyle.OkCancel + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then

            prodata.CPM_COD = Trim(txtcode.Text)

            ' A True result is treated as a refusal (transactions exist): the form keeps its data
            ' and nothing is cleared.
            If prodatafn.DltProdMas(Trim(txtcode.Text)) = True Then

                MsgBox("Transaction Exists ! Cannot Delete")
                Exit Sub
            End If


            ' The code box is emptied before clearall, and focus returns to it so another code can
            ' be entered.
            txtcode.Text = ""
            clearall()
            txtcode.Focus()

        End If

    End Sub


    ''' <summary>
    ''' Sysc.Mar "A" treats the margin as an amount added to the net rate; any other value treats it
    ''' as a percent. Both branches run only when the margin, compared at two decimals, differs from
    ''' Prm.
    ''' </summary>
    Private Sub TxtMarg_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMarg.LostFocus

        Dim Dmarg, dmrpp As Double

        If Sysc.Mar <> "A" Then
            ' Percent branch: a fractional result is rounded to the nearest whole unit. For
            ' example, net 100 at 12.5% gives 112.50, and Int(112.50 + 0.501) = 113.
            If TransformN(Prm, 10, 2, False) <> TransformN(Val(TxtMarg.Text), 10, 2, False) Then
                Dmarg = (Val(TxtNetRate.Text) * Val(TxtMarg.Text) / 100)
                TxtSrt.Text = TransformN(Val(TxtNetRate.Text) + Dmarg, 10, 2, False)
                If Int(Val(TxtSrt.Text)) <> Val(TxtSrt.Text) Then
                    dmrpp = (Val(TxtSrt.Text) - Int(Val(TxtSrt.Text))) * 100

                    TxtSrt.Text = Int(Val(TxtSrt.Text) + 0.501)

                End If
            End If
        Else
            ' Amount branch: only the fractional part is rounded, to the nearest multiple of 5
            ' hundredths. For example, net 100 plus 7.33 gives 107.33, fraction 33, Int(35.5 / 5)
            ' * 5 = 35, result 107.35.
            If TransformN(Prm, 10, 2, False) <> TransformN(Val(TxtMarg.Text), 10, 2, False) Then
                Dmarg = (Val(TxtMarg.Text))
                TxtSrt.Text = TransformN(Val(TxtNetRate.Text) + Dmarg, 10, 2, False)
                If Int(Val(TxtSrt.Text)) <> Val(TxtSrt.Text) Then
                    dmrpp = (Val(TxtSrt.Text) - Int(Val(TxtSrt.Text))) * 100
                    dmrpp = Int((dmrpp + 2.5) / 5) * 5
                    dmrpp = dmrpp / 100
                    TxtSrt.Text = Int(Val(TxtSrt.Text)) + dmrpp
                End If
            End If
        End If

        ' Writing TxtSrt fires TxtSrt_TextChanged, which rewrites TxtMarg from the rounded rate.
        ' In the 12.5% example the margin box then shows 13.00.
        TxtSrt.Text = TransformN(Val(TxtSrt.Text), 10, 2, False)

        ' Prm therefore stores the recomputed margin, so a later LostFocus with no user edit
        ' leaves the rate alone.
        Prm = Val(TxtMarg.Text)

    End Sub


    Private Sub txtmrp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmrp.TextChanged
        LblMrp.Text = txtmrp.Text

    End Sub

    ''' <summary>
    ''' Each search button hands its text box to a search routine and then returns focus to that
    ''' box, so the box's own validation still runs on leaving it.
    ''' </summary>
    Private Sub BtnComSearch_Click(sender As Object, e As System.EventArgs) Handles BtnComSearch.Click

        m_srchComMas(txtcompany)
        txtcompany.Focus()

    End Sub

    Private Sub BtnSearch_Click(sender As Object, e As System.EventArgs) Handles BtnSearch.Click

        m_srchpromas(txtcode)
        txtcode.Focus()

    End Sub

    Private Sub BtnCatSearch_Click(sender As Object, e As System.EventArgs) Handles BtnCatSearch.Click

        m_srchprocat(txtcategory)
        txtcategory.Focus()


    End Sub

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Btngensrch.Click

        m_srchgenmas(txtgeneric)
        txtgeneric.Focus()

    End Sub

    Private Sub BtnNewcode_Click(sender As Object, e As System.EventArgs) Handles BtnNewcode.Click


        ' clearall runs first, so the flags and fields set below are not wiped by it.
        clearall()

        Newcode = True
        txtcompany.Text = ""
        lblcompany.Text = ""
        txtcompany.TabStop = True
        ' The next code comes from prodatafn. Newcode = True with Editing = False marks the record
        ' as an insert rather than an edit.
        txtcode.Text = prodatafn.GETNEWCODE()
        Editing = False
        txtname.Focus()
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As System.EventArgs) Handles BtnSclose.Click

        ' Closing the stock panel discards grid edits and re-enables the save frame that was
        ' disabled while the panel was open.
        AlpnlStock.Visible = False
        FraSave.Enabled = True
        Btnsave.Focus()


    End Sub

    Private Sub BtnSsave_Click(sender As Object, e As System.EventArgs) Handles BtnSsave.Click

        AlpnlStock.Visible = False
        FraSave.Enabled = True
        Dim Row As DataGridViewRow
        ' Each grid row with a nonzero ST_ID is written back under the current product code; rows
        ' whose ST_ID reads as 0, such as a blank new row, are skipped.
        For Each Row In dgvstock.Rows
            If rnull(Row.Cells("ST_ID").Value) <> 0 Then
                prodatafn.EditStomas(Trim(txtcode.Text), rnull(Row.Cells("st_id").Value), Trim(RnullS(Row.Cells("st_god").Value)), rnull(Row.Cells("st_srt").Value), rnull(Row.Cells("st_mrp").Value), rnull(Row.Cells("st_tps").Value), rnull(Row.Cells("st_ptax").Value), RnullS(Row.Cells("st_flg").Value), Trim(RnullS(Row.Cells("st_mbarcode").Value)), rnull(Row.Cells("st_crt").Value), rnull(Row.Cells("st_wrt").Value))
            End If
        Next
        Btnsave.Focus()


    End Sub

    Private Sub btndelete_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndelete.GotFocus
        ' The delete button turns red on focus; every other button here uses MidnightBlue, and all
        ' return to SteelBlue when focus leaves.
        btndelete.BackColor = Color.Red
    End Sub


    Private Sub btndelete_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndelete.LostFocus
        btndelete.BackColor = Color.SteelBlue
    End Sub

    Private Sub btnexit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnexit.GotFocus
        btnexit.BackColor = Color.MidnightBlue
    End Sub

    Private Sub btnexit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnexit.LostFocus
        btnexit.BackColor = Color.SteelBlue
    End Sub

    Private Sub BtnNewcode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnNewcode.GotFocus
        BtnNewcode.BackColor = Color.MidnightBlue
    End Sub
    Private Sub BtnNewcode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnNewcode.LostFocus
        BtnNewcode.BackColor = Color.SteelBlue
    End Sub

    Private Sub Btnsave_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnsave.GotFocus
        Btnsave.BackColor = Color.MidnightBlue
    End Sub
    Private Sub Btnsave_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnsave.LostFocus
        Btnsave.BackColor = Color.SteelBlue
    End Sub
    Private Sub BtnSclose_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSclose.GotFocus
        BtnSclose.BackColor = Color.MidnightBlue
    End Sub
    Private Sub BtnSclose_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSclose.LostFocus
        BtnSclose.BackColor = Color.SteelBlue
    End Sub

    Private Sub BtnSsave_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSsave.GotFocus
        BtnSsave.BackColor = Color.MidnightBlue
    End Sub
    Private Sub BtnSsave_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSsave.LostFocus
        BtnSsave.BackColor = Color.SteelBlue
    End Sub
    Private Sub btnstock_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnstock.GotFocus
        btnstock.BackColor = Color.MidnightBlue
    End Sub
    Private Sub btnstock_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnstock.LostFocus
        btnstock.BackColor = Color.SteelBlue
    End Sub

    Private Sub TxtNetRate_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNetRate.TabIndexChanged

    End Sub

    Private Sub TxtNetRate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNetRate.TextChanged

        ' Margin percent = (selling − net) / net × 100. For example, net 80 and selling 100 give
        ' 25.00. A zero or non-numeric net rate sets the margin to 0 instead of dividing by zero.
        If Val(TxtNetRate.Text) <> 0 Then
            TxtMarg.Text = TransformN(((Val(TxtSrt.Text) - Val(TxtNetRate.Text)) / Val(TxtNetRate.Text) * 100), 10, 2, False)
        Else
            TxtMarg.Text = 0
        End If


    End Sub

    Private Sub TxtSrt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSrt.TextChanged


        ' Same formula as the net-rate handler, so editing either rate keeps the margin current.
        If Val(TxtNetRate.Text) <> 0 Then
            TxtMarg.Text = TransformN(((Val(TxtSrt.Text) - Val(TxtNetRate.Text)) / Val(TxtNetRate.Text) * 100), 10, 2, False)
        Else
            TxtMarg.Text = 0
        End If


    End Sub

    Private Sub txtcode_TextChanged(sender As Object, e As System.EventArgs) Handles txtcode.TextChanged

    End Sub

    Private Sub dgvstock_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvstock.CellContentClick

    End Sub

    Private Sub Label3_Click(sender As Object, e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub txtcompany_TextChanged(sender As Object, e As System.EventArgs) Handles txtcompany.TextChanged

    End Sub

    Private Sub lblcompany_Click(sender As Object, e As System.EventArgs) Handles lblcompany.Click

    End Sub

    Private Sub txtcategory_TextChanged(sender As Object, e As System.EventArgs) Handles txtcategory.TextChanged

    End Sub

    Private Sub TxtPtax_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtPtax.Validating

        ' The entered percent must exist in the tax table. Txdata.CExist false cancels validation,
        ' and an empty box is looked up as 0.
        TxdataFn.Gettaxper(Val(TxtPtax.Text), Txdata)
        If Txdata.CExist = False Then
            e.Cancel = True
            Exit Sub
        End If


    End Sub

    Private Sub TxtStper_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtStper.Validating

        ' Same tax-table check as the purchase tax box, sharing the Txdata record.
        TxdataFn.Gettaxper(Val(TxtStper.Text), Txdata)
        If Txdata.CExist = False Then
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    Private Sub CmdRate_Click(sender As Object, e As System.EventArgs) Handles CmdRate.Click

        ' The rate panel opens prefilled with the current selling rate and MRP.
        FraRate.Visible = True
        TxtCsrt.Text = TxtSrt.Text
        TxtCMrp.Text = txtmrp.Text

        TxtCsrt.Focus()
    End Sub

    Private Sub CmdCclose_Click(sender As Object, e As System.EventArgs) Handles CmdCclose.Click
        FraRate.Visible = False

    End Sub

    Private Sub CmdCok_Click(sender As Object, e As System.EventArgs) Handles CmdCok.Click
        Dim res As Boolean

        ' UpdateStoRate receives the product code and the four new rates. On a False result the
        ' panel stays open and no message is shown.
        res = prodatafn.UpdateStoRate(Trim(txtcode.Text), Val(TxtCsrt.Text), Val(TxtCMrp.Text), Val(TxtRcrt.Text), Val(TxtRwrt.Text))

        If res = True Then
            MsgBox("Rate Changed")
            FraRate.Visible = False

            ' Copying the new selling rate into TxtSrt also fires the margin recalculation.
            TxtSrt.Text = TxtCsrt.Text
            txtmrp.Text = TxtCMrp.Text

            TxtCrt.Text = TxtRcrt.Text
            TxtWrt.Text = TxtRwrt.Text

            ' Re-running the stock button handler reloads the stock grid so it shows the changed
            ' rates.
            btnstock_Click(Me, e)
        End If
    End Sub

    Private Sub CmdRate_Click_1(sender As Object, e As System.EventArgs) Handles CmdRate.Click

    End Sub

    Private Sub AlpnlStock_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles AlpnlStock.Paint

    End Sub
End Class
