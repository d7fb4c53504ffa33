''' <summary>
''' Records transport names with their GSTN, and lets a maintainer look up or add them. Enter moves
''' to the next control by sending Tab, except when a button has focus. Escape asks before closing,
''' and a typed semicolon is swallowed. Leaving the name box looks the name up and fills the GSTN
''' only when it exists. Entering the box clears the GSTN. Saving passes both trimmed fields to
''' Addtransport and then returns focus to the emptied name box, which clears the GSTN again.
''' </summary>
Public Class TRANSPORT
    Dim Trdata As New ClassLogistic
    Dim TrdataFn As New ClassLogiisticFn

    Private Sub TRANSPORT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            If TypeOf Me.ActiveControl Is Button Then Exit Sub
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub TRANSPORT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ";" Then e.KeyChar = Chr(0)
    End Sub
    Private Sub TRANSPORT_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Validation is switched off first so the form can close even while the empty name box
        ' would cancel its Validating.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub
    Private Sub txtname_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtname.GotFocus
        txtgstn.Text = ""
    End Sub
    Private Sub txtname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtname.Validating
        If Len(Trim(txtname.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        TrdataFn.GetTransport(Trim(txtname.Text), Trdata)
        ' An unknown name keeps focus free and leaves the GSTN blank for a new entry.
        If Trdata.Courexits Then txtgstn.Text = RnullS(Trdata.Cgstn) Else txtgstn.Text = ""
    End Sub
    Private Sub txtname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtname.KeyDown
        If e.KeyCode = Keys.F3 Then m_srchtranssport(txtname)
    End Sub
    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        m_srchtranssport(txtname)
        txtname.Focus()
    End Sub
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        If Len(Trim(txtname.Text)) = 0 Then
            MessageBox.Show("Name Cannot be blank")
            Exit Sub
        End If
        TrdataFn.Addtransport(Trim(txtname.Text), Trim(txtgstn.Text))
        txtname.Text = ""
        txtname.Focus()
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
End Class
