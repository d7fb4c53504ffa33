<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share. The program reads its settings file and Reports folder beside
''' Application.StartupPath, which under vstest is the test host's folder, so the run files are
''' copied there, and its AppSettings into the test host's configuration. Login runs frmLogin as
''' the program does, which sets Module1's connection strings and signs in as ADMIN with password ADMIN. While a test runs, a timer answers the program's message boxes
''' with Answer and keeps their texts in Messages.
''' </summary>
Public Module TestSupport
    Public Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.Yes
    Private WithEvents BoxTimer As Timer

    Public Function Login() As Mainform
        For Each Name As String In {"BrideMex.xml"}
            IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Name), IO.Path.Combine(Application.StartupPath, Name), True)
        Next
        Dim Reports As String = IO.Path.Combine(Application.StartupPath, "Reports")
        IO.Directory.CreateDirectory(Reports)
        For Each Rpt As String In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Reports"))
            IO.File.Copy(Rpt, IO.Path.Combine(Reports, IO.Path.GetFileName(Rpt)), True)
        Next
        ' vstest gives the test host a configuration of its own: the program's AppSettings are put in it.
        ' Under Mono each read of AppSettings is a new copy until the program's settings (My.Settings,
        ' read by the DBService proxy Mainform makes) are loaded: they are loaded first.
        Dim Proxy As New DBService.DBService
        Dim Settings = Configuration.ConfigurationManager.AppSettings
        GetType(Specialized.NameObjectCollectionBase).GetProperty("IsReadOnly", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Settings, False)
        For Each S As Configuration.KeyValueConfigurationElement In Configuration.ConfigurationManager.OpenExeConfiguration(GetType(Mainform).Assembly.Location).AppSettings.Settings
            Settings(S.Key) = S.Value
        Next
        If BoxTimer Is Nothing Then
            BoxTimer = New Timer With {.Interval = 200}
            BoxTimer.Start()
        End If
        For Each F As Form In Application.OpenForms.OfType(Of Form).ToList()
            F.Close()
        Next
        Messages.Clear()
        Dim LoginForm As New frmLogin
        LoginForm.Show()
        LoginForm.txtUserID.Text = "ADMIN"
        LoginForm.txtPassword.Text = "ADMIN"
        LoginForm.cmdLogin.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of Mainform)().Last()
    End Function

    ''' <summary>Closes each open message box with Answer, keeping its text.</summary>
    Private Sub BoxTimer_Tick(sender As Object, e As EventArgs) Handles BoxTimer.Tick
        For Each F As Form In Application.OpenForms.OfType(Of Form).ToList()
            If F.GetType().Name = "MessageBoxForm" Then
                Dim Txt = F.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messages.Add(If(Txt Is Nothing, F.Text, CStr(Txt.GetValue(F))))
                F.DialogResult = Answer
            End If
        Next
    End Sub

    ''' <summary>Runs Text on the trading database, or on Cons, and gives the first value.</summary>
    Public Function Sql(Text As String, Optional Cons As String = Nothing) As Object
        Using Cn As New SqlClient.SqlConnection(If(Cons, m_Constring))
            Cn.Open()
            Return New SqlClient.SqlCommand(Text, Cn).ExecuteScalar()
        End Using
    End Function

    ''' <summary>Raises a control's event as Windows does (OnValidating, OnKeyDown, OnCellEndEdit...).</summary>
    Public Sub Raise(Ctl As Object, EventName As String, Arg As EventArgs)
        Ctl.GetType().GetMethod("On" & EventName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {Arg.GetType()}, Nothing).Invoke(Ctl, {Arg})
    End Sub

    ''' <summary>Types Text into a grid cell as a user does, through the grid's own editing control: the cell made current, the edit begun, the text typed, the edit ended.</summary>
    Public Sub TypeCell(G As DataGridView, Col As Integer, Row As Integer, Text As String)
        G.Focus()
        G.CurrentCell = G(Col, Row)
        G.BeginEdit(True)
        G.EditingControl.Text = Text
        G.EndEdit()
        Application.DoEvents()
    End Sub

    ''' <summary>Types an item's code (column 1) and quantity (column 3) into the grid's blank last line, as the entry screens lay them out.</summary>
    Public Sub AddItem(Grid As DataGridView, Code As String, Qty As Double)
        Dim Row As Integer = Grid.Rows.Count - 1
        TypeCell(Grid, 1, Row, Code)
        TypeCell(Grid, 3, Row, Qty.ToString())
    End Sub
End Module
