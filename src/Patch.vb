Partial Public Class Patch
    Inherits System.Windows.Forms.Form
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        a()
    End Sub
    ' Save runs the patch step. The program names no patch for this screen (the schema patches it
    ' has run from the screens that need them, e.g. GRct, Redeem, Billing), so there is nothing to do.
    ' DownloadFlip, made from this form (its Load is still Patch_Load), keeps a Patch() that only exits.
    Private Sub a()
    End Sub
    Private Sub Patch_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Fires on every activation, undoing any minimize or maximize.
        Me.WindowState = FormWindowState.Normal
    End Sub
    Private Sub Patch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Takes the main window's icon once, when the form loads.
        Me.Icon = Mainform.Icon
    End Sub
End Class
