''' <summary>The start: frmLogin reads the settings file, builds both connection strings, and its login opens Mainform.</summary>
Public Class StartTests
    <Fact>
    Public Sub LoginReadsSettingsAndOpensMainform()
        Dim Main As Mainform = Login()
        Assert.Equal("Server=127.0.0.1,1433;Initial Catalog=BRIDEMEX;User Id=sa;Pwd=bridemex", m_Constring)
        Assert.Equal("Server=127.0.0.1,1433;Initial Catalog=BRIDEMEXAC;User Id=sa;Pwd=bridemex", m_AcConstring)
        Assert.Contains("User:ADMIN", Main.Text)
        Assert.True(Main.IsMdiContainer)
        Assert.False(Application.OpenForms.OfType(Of frmLogin)().Any())
        MsgBox("probe")
        Assert.Equal({"probe"}, Messages)
    End Sub
End Class
