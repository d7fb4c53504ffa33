''' <summary>
''' Changes the logged-in user's password, running three checks before a single save. Save reloads
''' the user named by m_LogedinUser, requires the old password to match the stored one and the new
''' one to be non-blank and equal to the retyped copy, then writes the record back through
''' UserdataFn.Insertdata and closes the form.
''' </summary>
Public Class ChangePswd
    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn

    Private Sub ChangePswd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblUser.Text = m_LogedinUser
    End Sub
    Private Sub ChangePswd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            If TypeOf Me.ActiveControl Is Button Then Exit Sub
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        UserdataFn.GetUser(m_LogedinUser, Userdata)
        ' A missing user fails the same check as a wrong password; both sides are trimmed, so a
        ' typed value of " abc " matches a stored "abc".
        If Not Userdata.UsrExists Or Trim(txtOld.Text) <> Trim(RnullS(Userdata.UsrPwd)) Then
            MessageBox.Show("Invalid Password")
            txtOld.Focus()
            Exit Sub
        End If
        If Len(Trim(txtNew.Text)) = 0 Then
            MessageBox.Show("Password Cannot be blank")
            txtNew.Focus()
            Exit Sub
        End If
        If Trim(txtNew.Text) <> Trim(txtRetype.Text) Then
            MessageBox.Show("Password Mismatch")
            txtRetype.Focus()
            Exit Sub
        End If
        ' The user row is saved back whole, with only the password changed.
        Userdata.UsrPwd = Trim(txtNew.Text)
        ' Flag 1 marks an existing row, which the first check has already proved.
        Userdata.Usreditdata = 1
        UserdataFn.Insertdata(Userdata)
        MsgBox("Password Changed")
        Me.Close()
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
End Class
