''' <summary>
''' Maintains one branch record per code, moving it between the shared Brdata object and the text
''' boxes. Focus entering txtcode blanks every field; leaving it with a code calls BrdataFn.GetBrmas
''' to fill Brdata, then either shows the loaded values and sets Editing, or starts a fresh
''' ClassBranch. Save copies the trimmed boxes into that same Brdata, tags it with the Editing flag,
''' passes it to BrdataFn.Insertdata and sends focus back to txtcode for the next code.
''' </summary>
Public Class Brmas
    ''' <summary>
    ''' True only while Brdata holds a record that GetBrmas found; Btnsave sends it on as
    ''' Cbreditdata 1, otherwise 0.
    ''' </summary>
    Dim Editing As Boolean
    Dim Brdata As New ClassBranch
    Dim BrdataFn As New ClassBranchFn

    Private Sub Brmas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            ' A focused button keeps Enter for itself, so the press still clicks it instead of
            ' moving focus.
            If TypeOf Me.ActiveControl Is Button Then Exit Sub
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub Brmas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Setting KeyChar to Chr(0) drops the typed semicolon, so no semicolon is entered wherever
        ' this handler sees the key.
        If e.KeyChar = ";" Then e.KeyChar = Chr(0)
    End Sub
    Private Sub Brmas_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Turning validation off first stops txtcode_Validating, which cancels on a blank code,
        ' from holding focus while the form closes.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub
    Private Sub txtcode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcode.GotFocus
        ' Coming back to the code box always starts from a blank screen; Validating refills the
        ' fields once the code is left.
        Call ClearAll()
    End Sub
    Sub ClearAll()
        txtname.Text = ""
        txtad1.Text = ""
        txtad2.Text = ""
        txtad3.Text = ""
        txtad4.Text = ""
        txtphone.Text = ""
        txtprefix.Text = ""
        txtdl1.Text = ""
        txtdl2.Text = ""
        txtdl3.Text = ""
    End Sub
    Sub Scatter()
        txtname.Text = RnullS(Brdata.Cbrname)
        txtad1.Text = RnullS(Brdata.Cbradd1)
        txtad2.Text = RnullS(Brdata.Cbradd2)
        txtad3.Text = RnullS(Brdata.Cbradd3)
        txtad4.Text = RnullS(Brdata.Cbradd4)
        txtphone.Text = RnullS(Brdata.Cbrphone)
        txtprefix.Text = RnullS(Brdata.Cbrprefix)
        txtdl1.Text = RnullS(Brdata.Cbrdl1)
        txtdl2.Text = RnullS(Brdata.Cbrdl2)
        txtdl3.Text = RnullS(Brdata.Cbrdl3)
    End Sub
    Private Sub txtcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcode.Validating
        If Len(Trim(txtcode.Text)) = 0 Then
            ' Cancelling keeps focus in txtcode, so no other field can be reached without a code.
            e.Cancel = True
            Exit Sub
        End If
        BrdataFn.GetBrmas(Trim(txtcode.Text), Brdata)
        If Brdata.Cbrexist Then
            Call Scatter()
            Editing = True
        Else
            ' A new branch starts with its voucher counters at 0. An existing one keeps the
            ' counters it was loaded with, as the screen does not show them.
            Brdata = New ClassBranch
            Call ClearAll()
            Editing = False
        End If
    End Sub
    Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        If e.KeyCode = Keys.F3 Then m_srchBrMas(txtcode)
    End Sub
    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        m_srchBrMas(txtcode)
        txtcode.Focus()
    End Sub
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        If Len(Trim(txtname.Text)) = 0 Then
            MessageBox.Show("Name Cannot be blank")
            Exit Sub
        End If
        Brdata.Cbreditdata = IIf(Editing, 1, 0)
        Brdata.CbrCODE = Trim(txtcode.Text)
        Brdata.Cbrname = Trim(txtname.Text)
        Brdata.Cbradd1 = Trim(txtad1.Text)
        Brdata.Cbradd2 = Trim(txtad2.Text)
        Brdata.Cbradd3 = Trim(txtad3.Text)
        Brdata.Cbradd4 = Trim(txtad4.Text)
        Brdata.Cbrphone = Trim(txtphone.Text)
        Brdata.Cbrprefix = Trim(txtprefix.Text)
        Brdata.Cbrdl1 = Trim(txtdl1.Text)
        Brdata.Cbrdl2 = Trim(txtdl2.Text)
        Brdata.Cbrdl3 = Trim(txtdl3.Text)
        BrdataFn.Insertdata(Brdata)
        ' Clearing the code and refocusing it fires txtcode_GotFocus, which blanks the fields
        ' again, ready for the next branch.
        txtcode.Text = ""
        Call ClearAll()
        txtcode.Focus()
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
End Class
