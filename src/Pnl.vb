''' <summary>
''' Builds a profit and loss report for a date range and branch, and lets the user drill into an
''' account's ledger or export the report to Excel. CmdDown_Click fetches rows from the server class
''' and copies them into m_Dt, a seven-column string table. It adds a "Total" row flagged "*" at
''' each change of t_typ, and flags profit and loss lines with "%". DisplayOrder binds that table to
''' RptView and lays out the columns, and Calc_Total then colours the flagged rows. Pressing Enter
''' opens the Ledger form and stores the row in Zflg, so the next key pressed on this form rebuilds
''' the report and restores that row.
''' </summary>
Public Class Pnl
    Private DBservice1 As New ClassServer
    Private m_Dt As New DataTable
    Private ProdDt As DataTable = New DataTable
    Private Acdata As New ClassAcmas
    Private AcdataFn As New ClassAcmasFn
    Private Dtf As Date
    Private Dtt As Date
    Private Opb As Double, Trct As Double, Tpay As Double, Pdat As Date
    Private Clb As Double, Zflg As Double
    ''' <summary>
    ''' Validation is turned off before disposing so that a control holding invalid input cannot
    ''' keep the form from closing.
    ''' </summary>
    Private Sub SpRct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub

    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Zflg holds the grid row whose ledger was opened with Enter. Because KeyPreview is on,
        ' the next key pressed on this form rebuilds the report first, so the row index refers to
        ' the fresh grid, and then puts the cursor back on that row if it is still there. A value
        ' of -1 means no row is pending.
        If Zflg >= 0 Then
            ' CmdDown_Click ignores its arguments and rereads the dates and branch from the
            ' controls, so passing the key event through is harmless.
            Call CmdDown_Click(Me, e)
            ' The bound check matters because a rebuilt report may have fewer rows; Cells(1) is
            ' the Expenditure column, which is visible.
            If Zflg < Me.RptView.Rows.Count Then Me.RptView.CurrentCell = Me.RptView.Rows(CInt(Zflg)).Cells(1)
            Zflg = -1
        End If
        ' Escape only unbinds the grid; m_Dt keeps its rows until the next rebuild.
        If e.KeyCode = Keys.Escape Then
            Me.RptView.DataSource = Nothing
            Me.RptView.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Computes nothing, despite its name. It walks every bound row and styles cells 0 to 5, the
    ''' visible columns, leaving the hidden s_flg at index 6. Total rows ("*") get white text on
    ''' steel blue, and profit or loss rows ("%") get red text. It must run after binding, because
    ''' it reads the grid's cells.
    ''' </summary>
    Private Sub Calc_Total()
        For Row As Integer = 0 To Me.RptView.Rows.Count - 1
            If RnullS(Me.RptView.Rows(Row).Cells("s_flg").Value) = "*" Then
                For col As Integer = 0 To 5
                    Me.RptView.Rows(Row).Cells(col).Style.BackColor = Color.SteelBlue
                    Me.RptView.Rows(Row).Cells(col).Style.ForeColor = Color.White
                Next
            End If
            If RnullS(Me.RptView.Rows(Row).Cells("s_flg").Value) = "%" Then
                For col As Integer = 0 To 5
                    Me.RptView.Rows(Row).Cells(col).Style.ForeColor = Color.Red
                Next
            End If
        Next
    End Sub
    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' A typed semicolon has its key character replaced here, so it does not reach the focused
        ' control as a semicolon.
        If e.KeyChar = ";" Then e.KeyChar = ""
    End Sub
    ''' <summary>
    ''' Reflection is needed because DoubleBuffered is not public on Control; turning it on reduces
    ''' flicker when the control repaints.
    ''' </summary>
    Public Shared Sub SetDoubleBuffered(ByVal control As Control)
        ' set instance non-public property with name "DoubleBuffered" to true
        GetType(Control).InvokeMember("DoubleBuffered", Reflection.BindingFlags.SetProperty Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, control, New Object() {True})
    End Sub
    ''' <summary>
    ''' The report defaults to running from the accounting start date to today, and the branch
    ''' controls appear only when branch accounting is on.
    ''' </summary>
    Private Sub SpRct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblBc.Text = ""
        Zflg = -1
        txtBc.Text = m_Sysc.DefaultBranch
        If m_Sysc.BranchAccounting Then LblBc.Visible = True : txtBc.Visible = True : lblbr.Visible = True
        MskDtf.Text = m_Sysc.AcStartDate
        MskDtt.Text = Today

    End Sub
    ''' <summary>
    ''' The column names must match those created in CmdDown_Click. Both code columns get the header
    ''' "Code" and both amount columns get "Amount", so the grid reads as two matching halves,
    ''' expenditure on the left and income on the right.
    ''' </summary>
    Private Sub DisplayOrder()
        RptView.EnableHeadersVisualStyles = False
        Windows.Forms.Application.DoEvents()
        RptView.DataSource = m_Dt
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        With RptView.Columns
            .Item("E_Code").Width = 120
            .Item("E_Code").HeaderText = "Code"
            .Item("Expenditure").Width = 300
            .Item("Debit").Width = 140
            .Item("Debit").HeaderText = "Amount"
            .Item("I_Code").Width = 120
            .Item("I_Code").HeaderText = "Code"
            .Item("Income").Width = 300
            .Item("Credit").Width = 140
            .Item("Credit").HeaderText = "Amount"
            .Item("s_flg").Visible = False
        End With
        ' Styling runs last, once the rows exist in the grid.
        Call Calc_Total()

    End Sub
    Private Sub CmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDown.Click

        Dim Cm_Dt As New DataTable, Scod As String
        Dim Ds As New DataSet
        Dim Dt As New DataTable, Tot As Double, Lastacod As String = ""
        ' The dates go to the server as yyyy-MM-dd strings.
        Dtf = MskDtf.Value : Dim Cm_Lf As String = Format(Dtf, "yyyy-MM-dd").ToString
        Dtt = MskDtt.Value : Dim Cm_Lt As String = Format(Dtt, "yyyy-MM-dd").ToString
        ' Tpay and Trct are running sums for the current t_typ group, and are reset at each group
        ' break.
        Pdat = Dtf : Tpay = 0 : Trct = 0

        ' Clearing the old table empties the grid still bound to it, before a new table replaces
        ' it.
        m_Dt.Clear()
        Try
            m_Dt = New DataTable
            m_Dt.Columns.Add(New DataColumn("E_Code", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("Expenditure", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("Debit", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("I_Code", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("Income", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("Credit", GetType(String)))
            ' Amounts are stored as text because TransformN has already formatted them. s_flg
            ' holds "*" for total rows, "%" for profit or loss rows, and an empty string
            ' otherwise.
            m_Dt.Columns.Add(New DataColumn("s_flg", GetType(String)))

            ' ChkCum sends 1 for a cumulative report. The from date is still passed even though
            ' the control is hidden in that mode.
            Ds = DBservice1.fvGetPNL(m_AcConstring, IIf(ChkCum.Checked, 1, 0), Cm_Lf, Cm_Lt, Trim(txtBc.Text))
            Dt = Ds.Tables(0)
            Dim Code As String
            For Each Rw As DataRow In Dt.Rows
                ' At a group break, totals for the finished group are emitted only when their sum
                ' is nonzero. For example, left amounts of 100 and 50 under one t_typ add a Total
                ' row with Amount 150 before the next group starts. A group whose Trct is 100 and
                ' Tpay is -100 gets no Total row.
                If Lastacod <> Trim(RnullS(Rw.Item("t_typ"))) Then
                    If Tpay + Trct <> 0 Then m_Dt.Rows.Add(New Object() {"", "Total", TransformN(Trct, 14, m_IDecpos), "", "", TransformN(Tpay, 14, m_IDecpos), "*"})
                    Tpay = 0 : Trct = 0
                End If
                Code = ""
                ' A row is marked "%" when either side's trimmed description exactly equals one of
                ' the four profit or loss labels.
                If Trim(RnullS(Rw.Item("t_ldes"))) = "Net Profit" Then Code = "%"
                If Trim(RnullS(Rw.Item("t_ldes"))) = "Gross Profit" Then Code = "%"
                If Trim(RnullS(Rw.Item("t_ldes"))) = "Net Loss" Then Code = "%"
                If Trim(RnullS(Rw.Item("t_ldes"))) = "Gross Loss" Then Code = "%"
                If Trim(RnullS(Rw.Item("t_rdes"))) = "Net Profit" Then Code = "%"
                If Trim(RnullS(Rw.Item("t_rdes"))) = "Gross Profit" Then Code = "%"
                If Trim(RnullS(Rw.Item("t_rdes"))) = "Net Loss" Then Code = "%"
                If Trim(RnullS(Rw.Item("t_rdes"))) = "Gross Loss" Then Code = "%"
                m_Dt.Rows.Add(New Object() {RnullS(Rw.Item("t_lcod")), RnullS(Rw.Item("t_ldes")), TransformN(rnull(Rw.Item("t_lamt")), 14, m_IDecpos), _
                                          RnullS(Rw.Item("t_rcod")), RnullS(Rw.Item("t_rdes")), TransformN(rnull(Rw.Item("t_ramt")), 14, m_IDecpos), Code})
                ' The right-side amounts (t_ramt) accumulate into Tpay, which fills the Credit
                ' column of the Total row. The left-side amounts (t_lamt) go into Trct, which
                ' fills the Debit column.
                Tpay = Tpay + rnull(Rw.Item("t_ramt"))
                Trct = Trct + rnull(Rw.Item("t_lamt"))
                Lastacod = Trim(RnullS(Rw.Item("t_typ")))
            Next
            ' The final group has no following break, so its total is added after the loop.
            If Tpay + Trct <> 0 Then m_Dt.Rows.Add(New Object() {"", "Total", TransformN(Trct, 14, m_IDecpos), "", "", TransformN(Tpay, 14, m_IDecpos), "*"})
            Call DisplayOrder()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub
    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub
    Private Sub CmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim excel As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim wBook As Microsoft.Office.Interop.Excel.Workbook
        Dim wSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim i As Short, icol As Integer, irow As Integer, iact As Short, Fcol As Short
        Try
            ' start excel and get application object
            wBook = excel.Workbooks.Add()
            wSheet = wBook.Worksheets(1)

            excel.Visible = True
            ' Fcol is the last grid row index, so every grid row is exported, and grid row 0 lands
            ' on sheet row 5.
            Fcol = RptView.RowCount - 1
            iact = 6
            With wSheet
                .Cells.Select()
                .Cells.Delete()
                .Cells(1, 1).value = m_sFirm
                .Cells(2, 1).value = m_sFirmAdd
                .Cells(3, 1).value = "Profit & Loss Account From " & Format(Dtf, "dd-MM-yyyy") & " To " & Format(Dtt, "dd-MM-yyyy")
                ' icol runs from 0 to 6 but skips 6, the s_flg column, so the sheet gets six
                ' columns. Row 4 holds the headers.
                For icol = 0 To iact
                    If icol <> 6 Then .Cells(4, icol + 1).Value = RptView.Columns(icol).HeaderText
                Next
                For irow = 0 To Fcol
                    For icol = 0 To iact
                        If icol <> 6 Then .Cells(irow + 5, icol + 1).value = RptView.Rows(irow).Cells(icol).Value
                    Next
                    ' The hidden flag still drives the output: total and profit or loss rows are
                    ' written in bold.
                    If RnullS(RptView.Rows(irow).Cells(6).Value) = "*" Or RnullS(RptView.Rows(irow).Cells(6).Value) = "%" Then .Rows(irow + 5).Font.FontStyle = "Bold"
                Next irow
                ' Ranges such as "2:1" cover row 1 up to the named row, so together these lines
                ' make rows 1 to 4 bold at size 10.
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
        Catch er As Exception
            MsgBox(Err.Description)
        Finally
            ' Only the local reference is dropped; the visible workbook stays open for the user.
            excel = Nothing
        End Try

    End Sub


    ''' <summary>
    ''' Enter opens the ledger for the side of the row holding the current cell: columns 0 to 2 are
    ''' expenditure, and columns 3 to 5 are income. Total rows never open a ledger, because their
    ''' code cells are blank.
    ''' </summary>
    Private Sub RptView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RptView.KeyDown

        If e.KeyCode = Keys.Enter AndAlso Me.RptView.CurrentRow IsNot Nothing Then
            ' Rows whose two amounts sum to zero are skipped. For example, 0 and 0, or 100 and
            ' -100, open nothing.
            If rnull(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("debit").Value) + rnull(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("CREDIT").Value) <> 0 Then
                If Me.RptView.CurrentCell.ColumnIndex < 3 Then
                    If Len(Trim(RnullS(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("Expenditure").Value))) <> 0 AndAlso Len(Trim(RnullS(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("E_code").Value))) <> 0 Then
                        ' The ledger gets the same dates and branch as this report, so its figures
                        ' cover the same period.
                        Ledger.MskDtf.Text = Me.MskDtf.Text : Ledger.MskDtt.Text = Me.MskDtt.Text : Ledger.txtBc.Text = Me.txtBc.Text
                        Ledger.TxtCode.Text = RnullS(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("E_code").Value) : Ledger.LblAcnm.Text = Trim(RnullS(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("Expenditure").Value))
                        Zflg = Me.RptView.CurrentRow.Index
                        ' Create_Ledger runs after Show and reads the code, dates and branch set
                        ' just above.
                        Ledger.Show() : Ledger.Create_Ledger() : Ledger.RptView.Focus()
                    End If
                Else
                    If Len(Trim(RnullS(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("Income").Value))) <> 0 AndAlso Len(Trim(RnullS(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("I_code").Value))) <> 0 Then
                        Ledger.MskDtf.Text = Me.MskDtf.Text : Ledger.MskDtt.Text = Me.MskDtt.Text : Ledger.txtBc.Text = Me.txtBc.Text
                        Ledger.TxtCode.Text = RnullS(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("I_code").Value) : Ledger.LblAcnm.Text = Trim(RnullS(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("Income").Value))
                        Zflg = Me.RptView.CurrentRow.Index
                        Ledger.Show() : Ledger.Create_Ledger() : Ledger.RptView.Focus()
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' In cumulative mode the from-date controls are hidden, and CmdDown_Click still sends MskDtf's
    ''' value to the server.
    ''' </summary>
    Private Sub ChkCum_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCum.CheckedChanged
        If ChkCum.Checked Then
            Lbldtf.Visible = False : MskDtf.Visible = False
        Else
            Lbldtf.Visible = True : MskDtf.Visible = True
        End If
    End Sub
End Class
