''' <summary>
''' Shows the firm record in the text boxes when the form opens, but only if Getfirm reports that
''' one exists. On save, the trimmed box values are copied back into the same Classfirm object and
''' passed to Insertdata. A blank name stops the save. Enter works like Tab except on buttons,
''' semicolons are dropped as they are typed, and Escape asks before closing.
''' </summary>
Public Class Firmmas
    ''' <summary>
    ''' Shared by load and save; every field the form shows is reassigned before Insertdata.
    ''' </summary>
    Dim Firmdata As New Classfirm
    Dim FirmdataFn As New ClassfirmFn

    Private Sub Firmmas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FirmdataFn.Getfirm(Firmdata)
        If Firmdata.Cbrexist Then
            txtcode.Text = RnullS(Firmdata.CbrCODE)
            txtname.Text = RnullS(Firmdata.Cbrname)
            txtad1.Text = RnullS(Firmdata.Cbradd1)
            txtad2.Text = RnullS(Firmdata.Cbradd2)
            txtad3.Text = RnullS(Firmdata.Cbradd3)
            txtphone.Text = RnullS(Firmdata.Cbrphone)
            txtstn.Text = RnullS(Firmdata.Cbrdl1)
            txtcstn.Text = RnullS(Firmdata.Cbrdl2)
        End If
    End Sub
    Private Sub Firmmas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            If TypeOf Me.ActiveControl Is Button Then Exit Sub
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub Firmmas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Replacing the key with Chr(0) drops every typed semicolon from all boxes.
        If e.KeyChar = ";" Then e.KeyChar = Chr(0)
    End Sub
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        If Len(Trim(txtname.Text)) = 0 Then
            MessageBox.Show("Name Cannot be blank")
            Exit Sub
        End If
        ' The code box is saved as typed, even when it is blank.
        Firmdata.CbrCODE = Trim(txtcode.Text)
        Firmdata.Cbrname = Trim(txtname.Text)
        Firmdata.Cbradd1 = Trim(txtad1.Text)
        Firmdata.Cbradd2 = Trim(txtad2.Text)
        Firmdata.Cbradd3 = Trim(txtad3.Text)
        Firmdata.Cbrphone = Trim(txtphone.Text)
        Firmdata.Cbrdl1 = Trim(txtstn.Text)
        Firmdata.Cbrdl2 = Trim(txtcstn.Text)
        FirmdataFn.Insertdata(Firmdata)
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
End Class
