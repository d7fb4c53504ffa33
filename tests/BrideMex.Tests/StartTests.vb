''' <summary>The start: frmLogin reads the settings file, builds both connection strings, and its login opens Mainform.</summary>
Public Class StartTests
    <Fact>
    Public Sub LoginReadsSettingsAndOpensMainform()
        Dim Login As New frmLogin
        Login.Show()
        Assert.Equal("Server=127.0.0.1,1433;Initial Catalog=BRIDEMEX;User Id=sa;Pwd=bridemex", m_Constring)
        Assert.Equal("Server=127.0.0.1,1433;Initial Catalog=BRIDEMEXAC;User Id=sa;Pwd=bridemex", m_AcConstring)
        Login.cmdLogin.PerformClick()
        Dim Main As Mainform = Application.OpenForms.OfType(Of Mainform)().Single()
        Assert.Contains("User:ADMIN", Main.Text)
        Assert.True(Main.IsMdiContainer)
        Main.Close()
    End Sub
End Class
