''' <summary>The start: frmLogin reads the settings file, builds both connection strings, and its login opens Mainform.</summary>
Public Class StartTests
    <Fact>
    Public Sub LoginReadsSettingsAndOpensMainform()
        Dim Main As Mainform = Login()
        Assert.Equal("Server=127.0.0.1,1433;Initial Catalog=BRIDEMEX;User Id=sa;Pwd=bridemex", m_Constring)
        Assert.Equal("Server=127.0.0.1,1433;Initial Catalog=BRIDEMEXAC;User Id=sa;Pwd=bridemex", m_AcConstring)
        Assert.Contains("BRIDEMEX STORES   User:ADMIN", Main.Text)
        Assert.True(Main.IsMdiContainer)
        Assert.False(Application.OpenForms.OfType(Of frmLogin)().Any())
    End Sub

    ''' <summary>A wrong password is refused: frmLogin stays and no Mainform opens.</summary>
    <Fact>
    Public Sub LoginRefusesAWrongPassword()
        Login().Close()
        Dim F As New frmLogin
        F.Show()
        F.txtUserID.Text = "ADMIN"
        F.txtPassword.Text = "WRONG"
        Messages.Clear()
        F.cmdLogin.PerformClick()
        Application.DoEvents()
        Assert.Equal({"Invalid Password"}, Messages)
        Assert.False(Application.OpenForms.OfType(Of Mainform)().Any())
        Assert.True(F.Visible)
    End Sub

    ''' <summary>The login gives the working date, so Stock Adjustment opens first after it on today's date.</summary>
    <Fact>
    Public Sub LoginGivesTheWorkingDateToTheFirstScreen()
        m_Date = Nothing
        Dim Main As Mainform = Login()
        Main.Stock_Adjustment.PerformClick()
        Dim F As SPAdj = Main.MdiChildren.OfType(Of SPAdj)().Single()
        Assert.Equal(Date.Today, F.MskDate.Value.Date)
    End Sub

    ''' <summary>The settings file's ComputerName naming this machine turns on Mainform's day's posting timer.</summary>
    <Fact>
    Public Sub SettingsComputerNameRunsThePostingTimer()
        Dim Xml As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BrideMex.xml")
        Dim Shipped As String = IO.File.ReadAllText(Xml)
        Try
            IO.File.WriteAllText(Xml, Shipped.Replace("<ComputerName></ComputerName>", "<ComputerName>" & LCase(Environment.MachineName) & "</ComputerName>"))
            Assert.True(Login().Timer1.Enabled)
        Finally
            IO.File.WriteAllText(Xml, Shipped)
        End Try
        Assert.False(Login().Timer1.Enabled)
    End Sub

    ''' <summary>
    ''' File > Settings saves the settings row, and a new read of it gives the changed value; code in
    ''' bill, typed as 0 or 1, is saved as that flag in the one-letter column.
    ''' </summary>
    <Fact>
    Public Sub SettingsSavesAValueThatIsReadBack()
        Dim Main As Mainform = Login()
        Main.Settings.PerformClick()
        Dim F As Settings = Main.MdiChildren.OfType(Of Settings)().Single()
        Dim Shown As ClassSettings = F.PropertyGrid1.SelectedObject
        Dim Lines As Integer = Shown.LinesPerPage + 7
        Shown.LinesPerPage = Lines
        F.Btnsave.PerformClick()
        Dim Again As New ClassSettings
        Call New ClassSettingFn().GetSysc(Again)
        Assert.Equal(Lines, Again.LinesPerPage)
        For Each Flag As String In {"0", "1"}
            Shown.CodInBill = Flag
            F.Btnsave.PerformClick()
            Assert.Equal(Flag, Sql("SELECT SY_CODINBIL FROM SYSC"))
        Next
        Assert.Empty(Messages)
    End Sub
End Class
