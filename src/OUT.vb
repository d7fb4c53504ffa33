' Shows, as of a chosen date, the outstanding bills of each party in a grid, grouped by party
' code, and can copy the grid to an Excel sheet. Create_Ledger is run by the OK button, or by a
' key press while Zflg is non-zero. It calls DbService1.fvGetOUT and filters the rows it returns.
' It then builds m_Dt, writing one Total row per party and possibly a G.Total row, all flagged "*"
' in s_flg. DisplayOrder binds m_Dt to RptView, and Calc_Total colours the flagged rows.
' Create_Ledger and Code_Total share the running totals Tout, Tamt, Gout and Gamt and the last
' party code Pcod.
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Public Class OUT
#Region "Variables"
    Dim DbService1 As New ClassServer
    ''' <summary>
    ''' Report table built by Create_Ledger and bound to RptView by DisplayOrder. Create_Ledger
    ''' replaces it with a new table on every run.
    ''' </summary>
    Dim m_Dt As New DataTable
    Dim ProdDt As New DataTable
    Dim Acdata As New ClassAcmas
    Dim AcdataFn As New ClassAcmasFn
    Dim Brdata As New ClassBrmas
    Dim BrdataFn As New ClassBrmasFn
    Dim Dtf As Date
    Dim Dtt As Date
    ''' <summary>
    ''' Trimmed ac_cod of the previous detail row. A change in this value marks the start of a new
    ''' party.
    ''' </summary>
    Dim Pcod As String
    ''' <summary>
    ''' Tamt and Tout sum le_amt and amount for the current party and are reset at each party
    ''' change. Gamt and Gout sum the same fields over the whole report. Code_Total and the G.Total
    ''' row read them.
    ''' </summary>
    Dim Opb, Tout, Tamt, Gout, Gamt As Double
    Dim Pdat As Date
    Dim Clb As Double
    ''' <summary>
    ''' When non-zero, the next form key press reruns the report and moves the current cell to the
    ''' row with this index.
    ''' </summary>
    Dim Zflg As Double
    Dim m_Datatable As New DataTable
    Dim m_ColSelected As Integer
    Dim rowToSelect As DataGridViewRow
    Dim m_SetHeading As Boolean
    Dim M_Query As String
    Dim m_filterFld As String
    Dim m_sortFld As String
    Dim m_ColDetails As Array
    Dim m_Heading As String
    Dim m_Qry As String
    Dim m_RtnControl As Object
    Dim m_RtnCol As Int16
#End Region
#Region "Properties"

    Public Property RtnControl() As Object
        Get
            RtnControl = m_RtnControl
        End Get
        Set(ByVal value As Object)
            m_RtnControl = value
        End Set
    End Property
    Private Property RtnColumn() As Int16
        Get
            RtnColumn = m_RtnCol
        End Get
        Set(ByVal value As Int16)
            m_RtnCol = value
        End Set
    End Property
#End Region
#Region "Form Activate"

    Private Sub SpRct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Validation is turned off so that a Validating handler that cancels, such as TxtCode's
        ' for an unknown code, cannot hold the form open while it closes.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable

        Me.Dispose()
    End Sub
#End Region
#Region "form KeyDown"
    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Rebuilds the report first, so that row Zflg exists in the new grid before it is
        ' selected. Zflg is then cleared so this happens only once.
        If Zflg <> 0 Then
            CmdDown_Click(Me, e)
            RptView.CurrentCell = RptView.Rows(Zflg).Cells(1)
            Zflg = 0
        End If
        ' Escape empties the grid and the party code and returns focus to the code box, so another
        ' party can be entered without closing the form.
        If e.KeyCode = Keys.Escape Then
            Application.DoEvents()
            RptView.DataSource = Nothing
            RptView.Refresh()

            TxtCode.Text = ""
            TxtCode.Focus()
            Exit Sub
        End If
    End Sub
#End Region
#Region "Total"
    ''' <summary>
    ''' Despite its name, this adds nothing up. It paints the first nine cells of every row whose
    ''' hidden s_flg is "*" (the Total and G.Total rows) white on steel blue.
    ''' </summary>
    Private Sub Calc_Total()
        Dim ICol As Integer
        Dim ICol1 As Integer
        For ICol1 = 0 To RptView.Rows.Count - 1
            If RnullS(RptView.Rows(ICol1).Cells("s_flg").Value) = "*" Then
                For ICol = 0 To 8
                    RptView.Rows(ICol1).Cells(ICol).Style.BackColor = System.Drawing.Color.SteelBlue
                    RptView.Rows(ICol1).Cells(ICol).Style.ForeColor = System.Drawing.Color.White
                Next
            End If
        Next
    End Sub
#End Region
#Region "Enter Key"
    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Swaps out a typed semicolon character at form level.
        If e.KeyChar = ";" Then
            e.KeyChar = ""
        End If
    End Sub
#End Region
#Region "Form Load"

    ''' <summary>
    ''' Sets the protected DoubleBuffered property of the given control through reflection, which an
    ''' outside caller cannot set directly.
    ''' </summary>
    Public Shared Sub SetDoubleBuffered(ByVal control As Control)
        GetType(Control).InvokeMember("DoubleBuffered", Reflection.BindingFlags.SetProperty Or _
        Reflection.BindingFlags.Instance Or _
        Reflection.BindingFlags.NonPublic, Nothing, _
        control, New Object() {True})
    End Sub
    Private Sub SpRct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LblBc.Text = ""
        Zflg = 0
        ' Starts with the system default branch. The branch controls and the branch name lookup
        ' appear only when branch accounting is on.
        txtBc.Text = m_Sysc.DefaultBranch
        If m_Sysc.BranchAccounting Then
            LblBc.Visible = True
            txtBc.Visible = True
            lblbr.Visible = True
            BrdataFn.GetBrmas(txtBc.Text, Brdata, DbService1)
            If Brdata.BrExists Then LblBc.Text = Brdata.Brnm
        End If
        MskDtt.Text = Date.Today
        GoTo 1
1:      Exit Sub

    End Sub
#End Region
#Region "  Display "
    Private Sub DisplayOrder()
        RptView.EnableHeadersVisualStyles = False
        ' The columns named below must exist in m_Dt, or Item will fail. Create_Ledger adds them
        ' all.
        RptView.DataSource = m_Dt
        RptView.ColumnHeadersDefaultCellStyle.BackColor = System.Drawing.Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = System.Drawing.Color.White

        RptView.ReadOnly = True

        With RptView.Columns
            .Item("Code").Width = 100
            .Item("Code").HeaderText = "Code"
            .Item("Code").DisplayIndex = 0


            .Item("Party").Width = 400
            .Item("Party").HeaderText = "Party"
            .Item("Party").DisplayIndex = 1

            .Item("Billno").Width = 100
            .Item("Billno").HeaderText = "Billno"
            .Item("Billno").DisplayIndex = 2

            .Item("Date").Width = 100
            .Item("Date").HeaderText = "Date"
            .Item("Date").DisplayIndex = 3
            .Item("Date").ReadOnly = True
            .Item("Amount").Width = 130
            .Item("Amount").HeaderText = "Amount"
            .Item("Amount").DisplayIndex = 4
            .Item("Amount").ReadOnly = True
            .Item("Amount").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("Amount").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Str puts a leading space before a positive number and LTrim removes it. With
            ' m_IDecpos = 2 the format becomes "N2".
            .Item("Amount").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
     
            .Item("Balance").Width = 130
            .Item("Balance").HeaderText = "Balance"
            .Item("Balance").DisplayIndex = 5
            .Item("Balance").ReadOnly = True
            .Item("Balance").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("Balance").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("Balance").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            ' The bookkeeping columns are hidden but stay in the table. Calc_Total and the Excel
            ' export read s_flg by name or index.
            .Item("s_flg").DisplayIndex = 6
            .Item("s_flg").Visible = False
            .Item("s_vtyp").DisplayIndex = 7
            .Item("s_vtyp").Visible = False
            .Item("s_vou").DisplayIndex = 8
            .Item("s_vou").Visible = False

        End With

        ' Runs after binding, because it styles the grid rows and these exist only once the
        ' DataSource is set.
        Calc_Total()
    End Sub
#End Region
#Region "Get Ledger"
    Public Sub Create_Ledger()
        Dim Pnm As String
        Dim Pac As String
        Dim I As Long
        Dim Dd As Double
        Dim Roundoff As Double
        Dim SchDt As New DataTable
        Dim ResultDs As New DataSet
        Dim RsltDs As New DataSet
        Dim SchQry As String
        Dim SchTab As New DataTable
        Dim TmpSr As String
        Dim ix As Integer
        Dim RowSrl As Integer
        Dim TmpOpb As Double
        Dim TmpTout As Double
        Dim HgtMax As Double
        Dim Xr As DataRow
        Dim acnm As String
        Dim acbal As Double
        Dim ctl As Control
        Dim BudIntro As String
        Dim BudTno As Integer
        Dim budQty As Double
        Dim CrDr As String
        Dim StImpFlg As Double
        Dim vCjen_No, vDrau_No As String
        Dim VF As String
        Dim TmpOvst As Double
        Dim EntryType As String
        Dim SMsgerr As Boolean
        Pcod = ""
        Pnm = ""
        Pac = ""
        ' The as-of date is passed to the query as a yyyy-MM-dd string and is also the end point
        ' of each bill's age in days.
        Dtt = MskDtt.Value
        Dim Ddd As String
        Ddd = Format(Dtt, "yyyy-MM-dd").ToString
        Pdat = Dtf
        Roundoff = 0
        Gamt = 0
        Gout = 0
        Tout = 0
        Tamt = 0
        m_Dt.Clear()

        Try

            m_Dt = New DataTable
            m_Dt.Columns.Add(New DataColumn("Code", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("Party", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("Billno", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("Date", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("Amount", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("Balance", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("Days", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_flg", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_vtyp", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_vou", GetType(String)))

            ' The last argument is "O" when OptBill is checked and "L" otherwise. Branch and party
            ' code come straight from the text boxes.
            ResultDs = DbService1.fvGetOUT(m_AcConstring, Ddd, Trim(txtBc.Text), TxtCode.Text, IIf(OptBill.Checked, "O", "L"))
            SchTab = ResultDs.Tables(0)

            Dim insRow As Boolean
            For Each E1 As DataRow In SchTab.Rows

                ' Unless ChkUnadj is checked, rows whose tc is "2" are left out. Checking it skips
                ' that test, so such rows can be kept.
                If ChkUnadj.Checked = True Then GoTo 11
                If Trim(RnullS(E1("tc"))) = "2" Then GoTo Add1
11:             '***************
                ' Age of the bill in days up to the as-of date. Bills younger than the Txtnod
                ' value are left out: with Txtnod 30, a bill 10 days old is skipped and one 45
                ' days old is kept.
                Dd = DateDiff(DateInterval.Day, CDate(E1("bdate")), MskDtt.Value)

                If Dd < Val(Txtnod.Text) Then GoTo Add1
                ' Only the first row of each party shows its code and name; later rows of the same
                ' party leave them blank. This relies on the query returning the rows of a party
                ' together.
                If Pcod <> Trim(RnullS(E1("ac_cod"))) Then
                    ' A Total row is written on every party change after the first party, and the
                    ' running totals start again for the new party.
                    If Pcod <> "" Then
                        Code_Total()
                    End If
                    Tout = 0
                    Tamt = 0
                    Pnm = Trim(RnullS(E1("ac_nm"))) & " " & Trim(RnullS(E1("ac_pl")))
                    Pac = Trim(RnullS(E1("ac_cod")))
                Else
                    Pnm = ""
                    Pac = ""
                End If

                ' le_amt goes to Amount and amount to Balance, both as formatted strings. The age
                ' goes to Days, and s_flg stays empty for detail rows.
                m_Dt.Rows.Add(Pac, _
                               Pnm, _
                                RnullS(E1("billno")), Format(E1("bdate"), "dd/MM/yyyy"), _
                                TransformN(rnull(E1("le_amt")), 13, m_IDecpos, False, ""), _
                                 TransformN(rnull(E1("amount")), 13, m_IDecpos, False, ""), _
                               Dd, "", "", "")
                Pcod = Trim(RnullS(E1("ac_cod")))
                Tamt = Tamt + rnull(E1("le_amt"))
                Tout = Tout + rnull(E1("amount"))
                Gamt = Gamt + rnull(E1("le_amt"))
                Gout = Gout + rnull(E1("amount"))

Add1:

            Next
            ' Closes the last party. If no row passed the filters, this still adds a single Total
            ' row with zeros.
            Code_Total()
            ' The grand total is added only when earlier parties changed the outstanding sum. With
            ' party A at 500 and party B at 300, Tout is 300 and Gout is 800, so G.Total 800 is
            ' added. With a single party both are equal, and the row would only repeat that
            ' party's Total.
            If Tout <> Gout Then
                m_Dt.Rows.Add("G.Total", _
                               "", _
                               "", "", _
                               TransformN(Gamt, 13, m_IDecpos, False, ""), _
                              TransformN(Gout, 13, m_IDecpos, False, ""), "", "*")

            End If
            DisplayOrder()
            RptView.Focus()

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub
#End Region
#Region "Total"
    ''' <summary>
    ''' Writes the current party's sums as a Total row flagged "*". Callers must call it before Tout
    ''' and Tamt are reset for the next party.
    ''' </summary>
    Private Sub Code_Total()

        m_Dt.Rows.Add("Total", _
                     "", _
                     "", "", _
                     TransformN(Tamt, 13, m_IDecpos, False, ""), _
                    TransformN(Tout, 13, m_IDecpos, False, ""), "", "*")
    End Sub
#End Region
#Region "Button OK"
    Public Sub CmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDown.Click
        Create_Ledger()
        GoTo 1
1:      Exit Sub
    End Sub
#End Region
#Region "Close"
    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub
#End Region
#Region "Print"
    Private Sub CmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        GoTo 1
1:      Exit Sub

    End Sub
#End Region
#Region "To Excel"
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click

        Dim xlapp As Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim misValue As Object = System.Reflection.Missing.Value
        Dim i As Integer
        Dim IGrid As Int16
        Dim IRow As Integer
        Dim ICol As Integer
        Dim ICol1 As Int16
        Dim IRow1 As Int16
        xlapp = New Microsoft.Office.Interop.Excel.Application
        Try

            xlWorkBook = xlapp.Workbooks.Add(misValue)
            ' The workbook is made visible at once and is never closed here, so Excel stays open
            ' for the user after the export.
            xlWorkSheet = xlWorkBook.Worksheets(1)
            xlapp.Visible = True
            IGrid = RptView.RowCount - 1
            ICol1 = 7

            With xlWorkSheet
                .Cells.Select()
                .Cells.Delete()
                .Cells(1, 1).value() = m_sFirm
                .Cells(2, 1).value() = m_sFirmAdd
                ' Rows 1 to 3 hold the firm name, the firm address and the title with the as-of
                ' date. Row 4 holds the headers and the data starts at row 5.
                .Cells(3, 1).value() = "Accounts Receivable as on " & Format(Dtt, "dd-MM-yyyy")
                ' Column indexes 0 to 6 are Code to Days in table order. Index 7 is the s_flg
                ' marker, which is skipped in the output but read to decide on bold.
                For i = 0 To ICol1
                    If i <> 7 Then
                        .Cells(4, i + 1).Value = RptView.Columns(i).HeaderText
                    End If
                Next

                For IRow = 0 To IGrid
                    For ICol = 0 To ICol1
                        If ICol <> 7 Then
                            ' Grid row IRow goes to sheet row IRow + 5, so grid row 0 lands on row
                            ' 5 under the headers.
                            .Cells(IRow + 5, ICol + 1).value() = RptView.Rows(IRow).Cells(ICol).Value
                        End If
                    Next
                    If RnullS(RptView.Rows(IRow).Cells(7).Value) = "*" Then
                        .Rows(IRow + 5).Font.FontStyle = "Bold"

                    End If
                Next IRow


                .Rows("1:1").Font.FontStyle = "Bold"
                .Rows("1:1").Font.Size = 10
                .Rows("2:1").Font.FontStyle = "Bold"
                .Rows("2:1").Font.Size = 10
                .Rows("3:1").Font.FontStyle = "Bold"
                .Rows("3:1").Font.Size = 10
                .Rows("4:1").Font.FontStyle = "Bold"
                .Rows("4:1").Font.Size = 10

                .Cells.Columns.AutoFit()
                .Cells.Select()


                .Cells.EntireColumn.AutoFit()

                .Cells(1, 1).Select()


            End With


        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            ' Only the local reference is dropped. The Excel instance keeps running.
            xlapp = Nothing
        End Try
    End Sub
#End Region
#Region "Acmas search/validate"
    Private Sub TxtCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCode.GotFocus
        GoTo 1
1:      Exit Sub

    End Sub
    Private Sub TxtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCode.KeyPress

        Try
            Dim KC As Integer
            KC = Asc(e.KeyChar.ToString)
            ' Escape (27) closes the form. Backspace (8) passes through unchanged.
            If KC = 27 Then
                Me.Close()
                Exit Sub
            End If
            If KC = 8 Then Exit Sub
            ' Enter, apostrophe, "[" and "#" are typed normally. Any other key is suppressed and
            ' used as the starting text for the party search.
            If KC <> 13 And KC <> 39 And KC <> 91 And KC <> 35 Then
                LblError.Text = e.KeyChar.ToString
                e.Handled = True
                ' The search is handed LblError holding the typed character. The text left in
                ' LblError afterwards is copied into the code box.
                ModuleSrch.m_ACSrch(LblError, "")
                TxtCode.Text = LblError.Text
                sender.text = LblError.Text
                Application.DoEvents()
                Me.Refresh()
                ' Tab and then Enter are queued to move focus on and continue, which fires
                ' TxtCode_Validating for the chosen code.
                SendKeys.Send("{Tab}")
                SendKeys.Send("{ENTER}")
                LblError.Text = ""

            End If


        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    Private Sub TxtCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub TxtCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCode.Validating

        ' No check is made when focus moves to the date or branch boxes, so the user can change
        ' those first.
        If Me.ActiveControl.Name = "MskDtf" Or Me.ActiveControl.Name = "MskDtt" Or Me.ActiveControl.Name = "txtBc" Then
            GoTo 1
        End If
        ' An empty code is accepted without a lookup.
        If Len(Trim(TxtCode.Text)) = 0 Then
            Exit Sub
        End If
        AcdataFn.GetAcmas(TxtCode.Text, Acdata)
        If Not Acdata.Acexists Then
            ' An unknown code cancels validation, so focus stays in the box until a known code is
            ' entered.
            e.Cancel = True
            GoTo 1
        End If
        LblAcnm.Text = Acdata.Acnm & " " & Acdata.Acpl
        Exit Sub
1:
    End Sub
#End Region
#Region "Validating Code"
    Private Sub TxtCode_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCode.TextChanged

        GoTo 1
1:      Exit Sub

    End Sub

    Private Sub RptView_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RptView.KeyDown
        ' Inside the grid, Escape closes the whole form, not just the form-level reset.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Exit Sub
        Else

        End If
    End Sub
#End Region
#Region "Branch"
    Private Sub txtBc_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBc.KeyDown

        ' F3 opens the branch search for txtBc.
        If e.KeyCode = Keys.F3 Then
            ModuleSrch.m_SrchBranch(txtBc)

        End If
    End Sub
    Private Sub txtBc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBc.Validating

        ' An empty branch is accepted. An unknown branch cancels validation and keeps focus. A
        ' known branch shows its name in LblBc.
        If Len(Trim(txtBc.Text)) = 0 Then
            GoTo 1
        End If
        BrdataFn.GetBrmas(txtBc.Text, Brdata, DbService1)
        If Not Brdata.BrExists Then
            e.Cancel = True
            GoTo 1
        End If
        LblBc.Text = Brdata.Brnm
        Exit Sub
1:
    End Sub
#End Region

End Class
