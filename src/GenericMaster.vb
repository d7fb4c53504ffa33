''' <summary>
''' A master form keeps records of code, name and ol through gendata and gendatafn. Loading proposes
''' a new code from GETNEWCODE. Validating the code loads that record through GetGenMas: if found,
''' its fields are shown and Editing is set; if not, the fields are cleared. Save fills gendata
''' through SetData, passes it to Insertdata and then proposes the next code. Delete asks for
''' confirmation first and clears the form only when the group was removed.
''' </summary>
Public Class GenericMaster
    ''' <summary>
    ''' Set only in txtcode_Validating. SetData sends it to Insertdata as CEDIT, 1 for a found code
    ''' and 0 for a new one.
    ''' </summary>
    Dim Editing As Boolean
    Dim gendata As New ClassGeneric
    Dim gendatafn As New ClassGenericFn

    Private Sub GenericMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtcode.Text = gendatafn.GETNEWCODE
        Call ClearAll()
    End Sub
    Private Sub GenericMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on a button is not turned into Tab. Anywhere else it moves focus to the next
            ' control.
            If TypeOf Me.ActiveControl Is Button Then Exit Sub
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub GenericMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ";" Then e.KeyChar = Chr(0)
    End Sub
    Private Sub GenericMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub
    Private Sub txtcode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcode.GotFocus
        ' Each return to the code field blanks name and ol, so unsaved typing there is lost.
        Call ClearAll()
    End Sub
    Sub ClearAll()
        txtname.Text = ""
        txtol.Text = ""
    End Sub
    Function SetData() As Boolean
        ' A blank name still lets gendata be filled. Only the False result stops Btnsave_Click
        ' from saving.
        SetData = True
        If Len(Trim(txtname.Text)) = 0 Then
            SetData = False
            MessageBox.Show("Name Cannot be blank")
        End If
        gendata.CEDIT = IIf(Editing, 1, 0)
        gendata.cge_cod = Trim(txtcode.Text)
        gendata.cge_nm = Trim(txtname.Text)
        gendata.cge_ol = Val(txtol.Text)
        ' GetGenMas does not load ge_gc, so it goes back empty.
        gendata.cge_gc = ""
    End Function
    Sub Scatter()
        txtname.Text = RnullS(gendata.cge_nm)
        ' ol is shown with no decimal places.
        txtol.Text = TransformN(gendata.cge_ol, 10, 0, False, "")
    End Sub
    Private Sub txtcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcode.Validating
        If Len(Trim(txtcode.Text)) = 0 Then
            ' A blank code cancels validation, so focus stays in the code field until a code is
            ' entered.
            e.Cancel = True
            Exit Sub
        End If
        gendatafn.GetGenMas(Trim(txtcode.Text), gendata)
        If gendata.cge_exist Then
            Call Scatter()
            Editing = True
        Else
            Call ClearAll()
            Editing = False
        End If
    End Sub
    Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        If e.KeyCode = Keys.F3 Then m_srchgenmas(txtcode)
    End Sub
    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        m_srchgenmas(txtcode)
        txtcode.Focus()
    End Sub
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        If Not SetData() Then Exit Sub
        gendatafn.Insertdata(gendata)
        ' Editing keeps its old value until the new code is validated again.
        txtcode.Text = gendatafn.GETNEWCODE
        Call ClearAll()
        txtcode.Focus()
    End Sub
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        If MsgBox("Code " & txtcode.Text & " Group Name " & txtname.Text & " will be deleted", MsgBoxStyle.Information + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
            ' True means the group is still in use and was not deleted.
            If gendatafn.DeleteData(Trim(txtcode.Text)) Then
                MsgBox("Transaction Exists ! Cannot Delete")
            Else
                ' The blank code stops focus leaving the field until a code is typed or searched
                ' with F3.
                txtcode.Text = ""
                Call ClearAll()
            End If
        End If
        txtcode.Focus()
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
End Class
