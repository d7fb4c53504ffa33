' Builds a trial balance for a date range and branch and shows it in a grid, with export to Excel
' and a drill-down into the ledger. CmdDown_Click gets the balances through DbService1.fvGetTb and
' turns each account row into Debit or Credit text. It adds a header row whenever the group code
' changes and a Total row at the end, then DisplayOrder binds the table and Calc_Total colours the
' flagged rows. The hidden s_flg column marks group headers with "%" and the total with "*", and
' both grid styling and the Excel export depend on it. Pressing Enter on an account opens Ledger
' and records the account in Zflg and Zcode, so the form's next keystroke rebuilds the report and
' returns to that account.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class Tb
    ''' <summary>
    ''' A new table is built on every run of CmdDown_Click. Its five columns, Code, Ac_Head, Debit,
    ''' Credit and s_flg, are what DisplayOrder, Calc_Total and the Excel export use by name or by
    ''' index 0 to 4.
    ''' </summary>
    Dim m_Dt As New DataTable
    Dim ProdDt As New DataTable
    Dim Acdata As New ClassAcmas
    Dim AcdataFn As New ClassAcmasFn
    Dim DbService1 As New ClassServer
    ''' <summary>
    ''' These dates are read from the pickers when the report is built, so the Excel title shows the
    ''' range of the last build, not what the pickers hold now.
    ''' </summary>
    Dim Dtf, Dtt As Date
    Dim Opb As Double
    ''' <summary>
    ''' Trct and Tpay are running totals of the Debit and Credit columns. They are reset at the
    ''' start of each build and written into the Total row.
    ''' </summary>
    Dim Trct As Double
    Dim Tpay As Double
    Dim Pdat As Date
    Dim Clb As Double
    ''' <summary>
    ''' A value of -1 means no drill-down is pending. It is set on Enter in RptView_KeyDown and
    ''' reset after the report is rebuilt.
    ''' </summary>
    Dim Zflg As Double
    Dim Zcode As String = ""

    Private Sub SpRct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Validation is switched off first so that no control's validation runs while the form is
        ' disposed.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub
    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Zflg holds the row whose ledger was opened with Enter, or -1 when none is pending, and
        ' Zcode holds its account code. Because KeyPreview is on, the next key pressed anywhere
        ' on this form rebuilds the report and reselects that account.
        If Zflg >= 0 Then
            ' This runs even when the key is Escape, so pressing Escape right after returning from
            ' the ledger rebuilds the grid and then clears it below.
            CmdDown_Click(Me, e)
            ' Cells(1) is Ac_Head. The account is found again by its code, skipping header rows.
            For zi As Integer = 0 To RptView.Rows.Count - 1
                If RnullS(RptView.Rows(zi).Cells("code").Value) = Zcode AndAlso RnullS(RptView.Rows(zi).Cells("s_flg").Value) = "" Then
                    RptView.CurrentCell = RptView.Rows(zi).Cells(1)
                    Exit For
                End If
            Next
            Zflg = -1
        End If
        If e.KeyCode = Keys.Escape Then
            ' Unbinding only empties the view; CmdDown_Click builds a new m_Dt anyway.
            RptView.DataSource = Nothing
            RptView.Refresh()
            Exit Sub
        End If
    End Sub
    Private Sub Calc_Total()
        Dim i, j, k As Integer
        ' This only styles rows; no sums are computed here. Rows are chosen by the hidden s_flg
        ' value, "*" for the total in steel blue and "%" for group headers in midnight blue, and
        ' all five cells, including hidden s_flg, are styled.
        For i = 0 To RptView.Rows.Count - 1
            If RnullS(RptView.Rows(i).Cells("s_flg").Value) = "*" Then
                For j = 0 To 4
                    RptView.Rows(i).Cells(j).Style.BackColor = Color.SteelBlue
                    RptView.Rows(i).Cells(j).Style.ForeColor = Color.White
                    RptView.Rows(i).Cells(j).Style.Font = New Font(RptView.Font, FontStyle.Bold)
                Next
            End If
            If RnullS(RptView.Rows(i).Cells("s_flg").Value) = "%" Then
                For k = 0 To 4
                    RptView.Rows(i).Cells(k).Style.BackColor = Color.MidnightBlue
                    RptView.Rows(i).Cells(k).Style.ForeColor = Color.White
                    RptView.Rows(i).Cells(k).Style.Font = New Font(RptView.Font, FontStyle.Bold)
                Next
            End If
        Next
    End Sub
    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' A semicolon is replaced with a null character before the focused control receives it.
        If e.KeyChar = ";" Then
            e.KeyChar = Chr(0)
        End If
    End Sub
    Public Shared Sub SetDoubleBuffered(ByVal control As Control)
        ' DoubleBuffered is protected on Control, so it is set through reflection with NonPublic
        ' binding flags.
        GetType(Control).InvokeMember("DoubleBuffered", Reflection.BindingFlags.SetProperty Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, control, New Object() {True})
    End Sub
    Private Sub SpRct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblBc.Text = ""
        Zflg = -1
        txtBc.Text = m_Sysc.DefaultBranch
        If m_Sysc.BranchAccounting Then
            LblBc.Visible = True
            txtBc.Visible = True
        End If
        ' The From date defaults to the accounting start date and the To date to today.
        MskDtf.Text = m_Sysc.AcStartDate
        MskDtt.Text = Date.Today
    End Sub
    Private Sub DisplayOrder()
        RptView.EnableHeadersVisualStyles = False
        ' Pending messages are processed before the freshly built table is bound.
        Application.DoEvents()
        RptView.DataSource = m_Dt
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        With RptView.Columns
            .Item("Code").Width = 120
            .Item("Ac_Head").Width = 400
            .Item("Debit").Width = 140
            .Item("Credit").Width = 140
            .Item("s_flg").Visible = False
        End With
        Calc_Total()
    End Sub
    Private Sub CmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDown.Click
        Dim data As DataTable
        Dim Tdt As DataTable
        Dim svac As Double
        Dim Fn_Code As String
        Dim mrow As DataRow
        Dim drw As DataRow
        Dim dt_act As DataTable
        Dim vamt As Double
        Dim i As Integer
        Dim ds_grl As New DataSet
        Tdt = New DataTable
        data = New DataTable
        Fn_Code = ""
        Dtf = MskDtf.Value
        Dim smdtf As String = Format(Dtf, "yyyy-MM-dd").ToString

        Dtt = MskDtt.Value
        Dim smdt As String = Format(Dtt, "yyyy-MM-dd").ToString

        Pdat = Dtf
        Tpay = 0
        Trct = 0
        m_Dt.Clear()
        Try
            m_Dt = New DataTable
            m_Dt.Columns.Add(New DataColumn("Code", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("Ac_Head", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("Debit", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("Credit", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_flg", GetType(String)))

            ' ChkCum selects mode 1 or 0, which is passed with the entry start date, both dates as
            ' yyyy-MM-dd text and the branch code. Only the first table of the returned DataSet is
            ' read.
            ds_grl = DbService1.fvGetTb(m_AcConstring, IIf(ChkCum.Checked = True, 1, 0),
                                        Format(m_Sysc.AcEntryStartDate, "yyyy-MM-dd"), smdtf, smdt,
                                        txtBc.Text, "")
            data = ds_grl.Tables(0)

            For Each mrow In data.Rows
                Dim saccrBal As Double

                ' The sign of the single debit field decides the column. A positive value is a
                ' debit; zero or a negative value goes to Credit as its absolute value. For
                ' example, rows of 500 and -300 give Trct 500 and Tpay 300, and the second account
                ' shows 300 under Credit.
                If rnull(mrow("debit")) > 0 Then
                    Trct = Trct + Math.Abs(rnull(mrow("debit")))
                    saccrBal = Math.Abs(rnull(mrow("debit")))
                    svac = 0
                Else
                    Tpay = Tpay + Math.Abs(rnull(mrow("debit")))
                    svac = Math.Abs(rnull(mrow("debit")))
                    saccrBal = 0
                End If
                ' A header row is added each time the trimmed group code differs from the previous
                ' row's, so each group gets one header only if fvGetTb returns rows ordered by
                ' group. Because Fn_Code starts empty, the first group also gets its header.
                If Fn_Code <> Trim(RnullS(mrow("grcod"))) Then
                    m_Dt.Rows.Add(RnullS(mrow("grcod")), RnullS(mrow("grnm")), "", "", "%")
                End If
                ' s_flg is not given here, so account rows match neither "*" nor "%" and get no
                ' styling or bold in Excel.
                m_Dt.Rows.Add(RnullS(mrow("accod")), RnullS(mrow("acnm")),
                              (TransformN(saccrBal, 14, m_IDecpos, False, "")),
                              (TransformN(svac, 14, m_IDecpos, False, "")))
                Fn_Code = Trim(RnullS(mrow("grcod")))
            Next
            m_Dt.Rows.Add("Total", "", (TransformN(Trct, 14, m_IDecpos, False, "")),
                          (TransformN(Tpay, 14, m_IDecpos, False, "")), "*")
            DisplayOrder()
        Catch Ex As Exception
            ' Errors are only shown in a message box, and DisplayOrder is not reached, so the grid
            ' is not rebound.
            MsgBox(Err.Description)
        End Try
    End Sub
    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub
    Private Sub CmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
    Private Sub CmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim i As Integer
        Dim colCnt As Integer
        Dim rowCnt As Integer
        Dim j As Integer
        Dim MaxRows As Int16
        Dim MaxCols As Int16
        Dim objApp As Excel.Application = New Excel.ApplicationClass
        Try
            Dim oBooks As Excel.Workbook
            Dim osheet As Excel.Worksheet
            Try
                oBooks = objApp.Workbooks.Add
                osheet = oBooks.Worksheets.Item(1)
                objApp.Visible = True

                ' Grid rows 0 to RowCount-1 go to sheet rows 5 onward, under the headers in row 4.
                ' Column 4 (s_flg) is never written but decides which rows are bold.
                MaxRows = RptView.RowCount - 1
                MaxCols = 4
                With osheet
                    .Cells.Select()
                    .Cells.Delete()
                    .Cells(1, 1).value = m_sFirm
                    .Cells(2, 1).value = m_sFirmAdd
                    .Cells(3, 1).value = "Trial Balance From" & " " & Format(Dtf, "dd-MM-yyyy") & " To " & Format(Dtt, "dd-MM-yyyy")

                    For colCnt = 0 To MaxCols

                        If colCnt <> 4 Then


                            .Cells(4, colCnt + 1).Value = RptView.Columns(colCnt).HeaderText
                        End If
                    Next
                    For i = 0 To MaxRows
                        For j = 0 To MaxCols
                            If j <> 4 Then
                                .Cells(i + 5, j + 1).value = RptView.Rows(i).Cells(j).Value
                            End If
                        Next
                        If RnullS(RptView.Rows(i).Cells(4).Value) = "*" Or RnullS(RptView.Rows(i).Cells(4).Value) = "%" Then
                            .Rows(i + 5).Font.FontStyle = "Bold"
                        End If
                    Next
                    ' Each of these row ranges starts at row 1, so together they bold the three
                    ' title lines and header row 4 at size 10.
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
            Catch e1 As Exception
                MsgBox(Err.Description)
            End Try

        Finally
            ' This only drops the reference; the workbook stays open in the visible Excel window.
            objApp = Nothing
        End Try
    End Sub

    Private Sub RptView_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RptView.KeyDown
        If e.KeyCode = Keys.Enter AndAlso RptView.CurrentRow IsNot Nothing Then
            ' Drill-down only happens for rows with a nonzero amount and a nonblank account name;
            ' the Total row has an empty Ac_Head and is skipped.
            If rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("debit").Value) + rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("CREDIT").Value) <> 0 Then
                If Len(Trim(RnullS(RptView.Rows(RptView.CurrentRow.Index).Cells("ac_head").Value))) <> 0 Then
                    ' The dates, branch and account are copied onto Ledger before it is shown,
                    ' built with Create_Ledger and focused.
                    Ledger.MskDtf.Text = MskDtf.Text
                    Ledger.MskDtt.Text = MskDtt.Text
                    Ledger.txtBc.Text = txtBc.Text
                    Ledger.TxtCode.Text = RnullS(RptView.Rows(RptView.CurrentRow.Index).Cells("code").Value)
                    Ledger.LblAcnm.Text = Trim(RnullS(RptView.Rows(RptView.CurrentRow.Index).Cells("ac_head").Value))
                    ' The row index and code are remembered so SpRct_KeyDown can rebuild and
                    ' reselect this account on the next keystroke.
                    Zflg = RptView.CurrentRow.Index
                    Zcode = RnullS(RptView.Rows(RptView.CurrentRow.Index).Cells("code").Value)
                    Ledger.Show()
                    Ledger.Create_Ledger()
                    Ledger.RptView.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub ChkCum_CheckedChanged(sender As Object, e As EventArgs) Handles ChkCum.CheckedChanged
        ' In cumulative mode the From date is hidden, but its value is still sent to fvGetTb.
        If ChkCum.Checked = True Then
            Lbldtf.Visible = False
            MskDtf.Visible = False
        Else
            Lbldtf.Visible = True
            MskDtf.Visible = True
        End If
    End Sub
End Class
