''' <summary>
''' Shows the stored settings in a property grid and saves them back. Load fills Sysdata through
''' SysdataFn.GetSysc before binding it, so the grid edits that object directly, and Save passes the
''' same edited object to Insertdata.
''' </summary>
Public Class Settings
    Dim Sysdata As New ClassSettings
    Dim SysdataFn As New ClassSettingFn

    Private Sub Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SysdataFn.GetSysc(Sysdata)
        PropertyGrid1.SelectedObject = Sysdata
    End Sub
    Private Sub Settings_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' DefaultButton2 makes No the default, so a stray Enter keeps the form open.
            If MsgBox("Do You Want to Exit", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then Me.Close()
        End If
    End Sub
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        SysdataFn.Insertdata(Sysdata)
        ' The program's own copy (Module1.Sysc) is read again so the new settings apply at once.
        SysdataFn.GetSysc(Sysc)
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
End Class
