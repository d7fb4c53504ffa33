''' <summary>
''' Search dialog. SearchData runs the caller's base query through ClassServer.fvSrch, the rows are
''' filtered here as the user types, and Enter or a double-click writes the chosen row's return
''' column into RtnControl (and RtnControl2) and closes the dialog. Escape empties RtnControl and
''' closes it, so the callers find an empty box when nothing was chosen.
''' </summary>
Public Class Search_Frm
    Dim m_RtnControl As Object
    Dim m_RtnControl2 As Object
    Dim m_RtnCol As Integer
    Dim m_RtnCol2 As Integer
    Dim m_FilterFld As String
    Dim m_Heading As String
    Dim m_View As DataView
    Dim DbService1 As New ClassServer

    Public Property RtnControl() As Object
        Get
            Return m_RtnControl
        End Get
        Set(ByVal value As Object)
            m_RtnControl = value
        End Set
    End Property
    Public Property RtnControl2() As Object
        Get
            Return m_RtnControl2
        End Get
        Set(ByVal value As Object)
            m_RtnControl2 = value
        End Set
    End Property

    ''' <summary>
    ''' Qry: the base query, run as given. FilterFld: the column the typed text filters (start of the
    ''' value). SortFld: the column the rows are sorted on. SrchText: the filter at start. RtnCol: index
    ''' of the column written into RtnControl. Heading: the column titles, "|" between them; columns
    ''' past the last title are hidden. ColDetails: the callers' field name of each column. Cons: "D"
    ''' for m_Constring, otherwise the connection string. GroupBy: "N", or the columns the base query
    ''' is grouped by. RtnCol2: index of the column written into RtnControl2, -1 for none.
    ''' </summary>
    Public Sub SearchData(ByVal Qry As String, ByVal FilterFld As String, ByVal SortFld As String, ByVal SrchText As String, ByVal RtnCol As Integer, ByVal Heading As String, ByVal ColDetails As Array, ByVal Cons As String, ByVal GroupBy As String, ByVal RtnCol2 As Integer)
        Dim Ds As DataSet
        If UCase(Trim(GroupBy)) <> "N" Then Qry = Qry & " GROUP BY " & GroupBy
        Ds = DbService1.fvSrch(IIf(Cons = "D", m_Constring, Cons), Qry)
        If Ds.Tables.Count = 0 Then Ds.Tables.Add()
        m_View = Ds.Tables(0).DefaultView
        If m_View.Table.Columns.Contains(SortFld) Then m_View.Sort = "[" & m_View.Table.Columns(SortFld).ColumnName & "]"
        m_FilterFld = ""
        If m_View.Table.Columns.Contains(FilterFld) Then
            m_FilterFld = m_View.Table.Columns(FilterFld).ColumnName
        ElseIf m_View.Table.Columns.Count > 0 Then
            m_FilterFld = m_View.Table.Columns(0).ColumnName
        End If
        m_RtnCol = RtnCol
        m_RtnCol2 = RtnCol2
        m_Heading = Heading
        TxtSearch.Text = Trim(SrchText)
        ' A start text that matches nothing (a code in a name search, say) is dropped.
        If m_View.Count = 0 Then TxtSearch.Text = ""
    End Sub

    Private Sub Search_Frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Hd() As String = Split(RnullS(m_Heading), "|")
        DgvSearch.DataSource = m_View
        For i As Integer = 0 To DgvSearch.Columns.Count - 1
            If i <= UBound(Hd) Then
                DgvSearch.Columns(i).HeaderText = Trim(Replace(Hd(i), "<", ""))
                DgvSearch.Columns(i).Width = Math.Max(Len(Hd(i)), 4) * 7
            Else
                DgvSearch.Columns(i).Visible = False
            End If
        Next
        TxtSearch.SelectionStart = Len(TxtSearch.Text)
    End Sub

    Private Sub TxtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSearch.TextChanged
        Dim S As String = ""
        If m_View Is Nothing Or m_FilterFld = "" Then Exit Sub
        ' The typed text is a value inside the filter, so its quote and wildcard characters are escaped.
        For Each C As Char In TxtSearch.Text
            If C = "'"c Then
                S = S & "''"
            ElseIf "[]*%".IndexOf(C) >= 0 Then
                S = S & "[" & C & "]"
            Else
                S = S & C
            End If
        Next
        m_View.RowFilter = IIf(S = "", "", "Convert([" & m_FilterFld & "], 'System.String') LIKE '" & S & "*'")
    End Sub

    Private Sub ReturnRow()
        If DgvSearch.CurrentRow Is Nothing Then
            If DgvSearch.Rows.Count = 0 Then Exit Sub
            DgvSearch.CurrentCell = DgvSearch.Rows(0).Cells(0)
        End If
        Dim Rw As DataRowView = DgvSearch.CurrentRow.DataBoundItem
        If Not m_RtnControl Is Nothing And m_RtnCol >= 0 And m_RtnCol < m_View.Table.Columns.Count Then m_RtnControl.Text = Trim(RnullS(Rw(m_RtnCol)))
        If Not m_RtnControl2 Is Nothing And m_RtnCol2 >= 0 And m_RtnCol2 < m_View.Table.Columns.Count Then m_RtnControl2.Text = Trim(RnullS(Rw(m_RtnCol2)))
        Me.Close()
    End Sub

    Private Sub Search_Frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Not m_RtnControl Is Nothing Then m_RtnControl.Text = ""
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            ReturnRow()
        ElseIf (e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up) And TxtSearch.Focused And DgvSearch.Rows.Count > 0 Then
            DgvSearch.Focus()
        End If
    End Sub

    ' Typing while the grid has focus goes on in the search box.
    Private Sub DgvSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DgvSearch.KeyPress
        If e.KeyChar = Chr(8) Then
            If Len(TxtSearch.Text) > 0 Then TxtSearch.Text = Mid(TxtSearch.Text, 1, Len(TxtSearch.Text) - 1)
        ElseIf e.KeyChar >= " "c Then
            TxtSearch.Text = TxtSearch.Text & e.KeyChar
        End If
    End Sub

    Private Sub DgvSearch_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvSearch.CellDoubleClick
        If e.RowIndex >= 0 Then ReturnRow()
    End Sub
End Class
