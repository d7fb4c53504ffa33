' Shows three reconciliation lists in the RptView grid, depending on which list button was last
' pressed: rows missing on our side, rows missing on theirs, or rows whose amounts differ. The
' list buttons set their Tag values so that exactly one holds "Y", and Load_Details and the Excel
' export read those tags to choose the data source and sheet title. Separately, the print and
' generate buttons build purchase data for the chosen dates and firm through Csrdatafn, and print
' renders it through the selected Crystal report file. The grid can also be searched and exported
' to a visible Excel workbook.
Imports System.Data.OleDb

Public Class GSTR2MATCH
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn
    ''' <summary>
    ''' Slno is the running serial number written into the first grid column, reset to 0 before each
    ''' list is built.
    ''' </summary>
    Dim Tadd, Tless, Slno, Tadj As Double
    ''' <summary>
    ''' Column count used by Calc_Total for styling; both list loaders reset it to 0.
    ''' </summary>
    Dim Totcols As Integer
    Dim Tcoi As Double
    ''' <summary>
    ''' Holds the rows last fetched from Csrdatafn, replaced with a new table on each list load.
    ''' </summary>
    Dim Vdt As New DataTable

    ''' <summary>
    ''' Resets both date pickers to today; the form load calls it after filling the firm list.
    ''' </summary>
    Public Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub
    ''' <summary>
    ''' Fills Ctl with the file names in the Reports folder under the startup path that match the
    ''' wildcard Fl, without their folder part. The prefix length lx is measured from the same
    ''' string passed to GetFiles plus one separator character, so with a 30-character prefix a
    ''' 45-character path yields the 15 characters from position 31.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        Dim Str As String
        Dim Var As String
        Dim Fln, Ln, lx, i As Integer
        Dim filenames() As String
        filenames = System.IO.Directory.GetFiles(Application.StartupPath & "/Reports", Fl)
        ' Cleared first so repeated calls don't duplicate entries.
        Ctl.Items.Clear()
        For Each Str In filenames
            If System.IO.File.Exists(Str) Then
                Ln = Len(Str)
                lx = Len(Application.StartupPath & "/Reports/")
                Ctl.Items.Add(Mid(Str, lx + 1, Ln - lx))
            End If
        Next
    End Sub

    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Sizes the form to the screen working area, then derives panel and grid sizes from it so
        ' the grid fills the space above the bottom panel.
        Me.Size = Screen.PrimaryScreen.WorkingArea.Size
        PanelMain.Width = Me.Width - 35
        PanelMain.Height = Me.Height - 150
        PanelMain.Top = (Me.Height - PanelMain.Height) / 2 - 15
        PanelMain.Left = (Me.Width - PanelMain.Width) / 2

        PanelBottom.Top = PanelMain.Bottom - (PanelBottom.Height + 65)

        RptView.Height = PanelMain.Height - PanelBottom.Height - 15
        RptView.Width = PanelMain.Width - 15
        PanelBottom.Width = PanelMain.Width - 15
        GetFirm(CmbFirm)
        ' Assumes GetFirm added at least one firm; setting index 0 on an empty combo throws.
        CmbFirm.SelectedIndex = 0
        Clearall()
        Get_Rpt(CmbRpt, "GSTPURCHASEREGBILL*.RPT")
        ' If no report file matched the pattern, selecting index 0 throws, and the empty Catch
        ' lets the form still open with nothing selected.
        Try
            CmbRpt.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' The button stays disabled while the report is built; Finally re-enables it even when an
        ' error is shown.
        BtnPrint.Enabled = False
        Try
            View_SalesManWise()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            BtnPrint.Enabled = True
        End Try

    End Sub
    ''' <summary>
    ''' Fetches the list chosen by the button tags into Vdt and shows it as a six-column grid of
    ''' text values, numbered from 1.
    ''' </summary>
    Public Sub Load_Details()
        Dim OBQty As Double
        Dim IRow As DataRow
        Dim Cdt As New DataTable
        Totcols = 0

        Dim Qty, CurStk, Amt As Double
        Dim I, ln As Integer
        Dim Rgg1, Rgg0 As Double
        Dim Dat1, Dat2 As Date
        Dim Prod As String = ""
        Dim PV As String = ""
        Dim WH As String = ""
        Dim Ad0 As String

        Cdt = New DataTable
        Cdt.Clear()

        Vdt = New DataTable
        Vdt.Clear()

        ' If neither tag is "Y", Vdt stays a new empty table and the "No records found" branch
        ' below exits.
        If BtnMissingours.Tag = "Y" Then
            Csrdatafn.GetGstr2MissingOurs(Vdt)
        ElseIf BtnMissingTheirs.Tag = "Y" Then
            Csrdatafn.GetGstr2MissingTheirs(Vdt)
        End If

        If Vdt.Rows.Count < 1 Then
            MsgBox("No records found")
            Exit Sub
        End If
        ' Every column is String so the grid shows the already formatted text, including the
        ' amount.
        Cdt.Columns.Add(New DataColumn("Slno", GetType(String)))
        Cdt.Columns.Add(New DataColumn("Date", GetType(String)))
        Cdt.Columns.Add(New DataColumn("BillNo", GetType(String)))
        Cdt.Columns.Add(New DataColumn("GSTIN", GetType(String)))
        Cdt.Columns.Add(New DataColumn("Supplier", GetType(String)))

        Cdt.Columns.Add(New DataColumn("Amount", GetType(String)))

        Slno = 0
        For Each Trow1 As DataRow In Vdt.Rows
            Slno = Slno + 1
            ' The amount is formatted by TransformN with width 12 and m_IDecpos decimal places;
            ' null fields pass through RnullS and rnull.
            Cdt.Rows.Add(Slno, RnullS(Trow1("billdate")), RnullS(Trow1("billno")), RnullS(Trow1("sutin")), RnullS(Trow1("su_nm")), _
            TransformN(rnull(Trow1("billamt")), 12, m_IDecpos, False, ""))
        Next
        RptView.DataSource = Cdt
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' Column names here must match those added above; BillNo and Amount keep the grid's
        ' default width.
        RptView.Columns("Slno").Width = 50
        RptView.Columns("Date").Width = 80
        RptView.Columns("GSTIN").Width = 115
        RptView.Columns("Supplier").Width = 215
    End Sub
    ''' <summary>
    ''' Fetches the unmatched data and keeps only rows whose supplier and own values differ
    ''' noticeably, showing both sides of amount, taxable value and tax in eleven columns.
    ''' </summary>
    Private Sub MismatchedValues()
        Dim OBQty As Double
        Dim IRow As DataRow
        Dim Cdt As New DataTable
        Totcols = 0

        Dim Qty, CurStk, Amt As Double
        Dim I, ln As Integer
        Dim Rgg1, Rgg0 As Double

        Dim Isneed As Boolean
        Cdt = New DataTable
        Cdt.Clear()

        Vdt = New DataTable
        Vdt.Clear()

        Csrdatafn.GetGstr2Unmatched(Vdt)

        If Vdt.Rows.Count < 1 Then
            MsgBox("No records found")
            Exit Sub
        End If
        Cdt.Columns.Add(New DataColumn("Slno", GetType(String)))
        Cdt.Columns.Add(New DataColumn("Date", GetType(String)))
        Cdt.Columns.Add(New DataColumn("BillNo", GetType(String)))
        Cdt.Columns.Add(New DataColumn("GSTIN", GetType(String)))
        Cdt.Columns.Add(New DataColumn("Supplier", GetType(String)))

        Cdt.Columns.Add(New DataColumn("Amount(Sup)", GetType(String)))
        Cdt.Columns.Add(New DataColumn("Amount(Ours)", GetType(String)))
        Cdt.Columns.Add(New DataColumn("Taxable (Sup)", GetType(String)))
        Cdt.Columns.Add(New DataColumn("Taxable (Ours)", GetType(String)))
        Cdt.Columns.Add(New DataColumn("GST (Sup)", GetType(String)))
        Cdt.Columns.Add(New DataColumn("GST (Ours)", GetType(String)))


        Slno = 0
        For Each Trow1 As DataRow In Vdt.Rows
            Isneed = False
            ' A row is kept when the bill amount or the tx1 tax differs by more than 5 in either
            ' direction. For example, billamt 1000 against s_net 1004 differs by 4 and is not
            ' enough alone, but tx1 180 against s_tx1 172 differs by 8, so the row is kept.
            If Math.Abs(rnull(Trow1("billamt")) - rnull(Trow1("s_net"))) > 5 Then Isneed = True
            If Math.Abs(rnull(Trow1("tx1")) - rnull(Trow1("s_tx1"))) > 5 Then Isneed = True
            If Isneed Then
                ' Slno counts only kept rows, so numbering has no gaps; if no row qualifies, the
                ' grid shows the columns with no rows.
                Slno = Slno + 1
                Cdt.Rows.Add(Slno, RnullS(Trow1("billdate")), RnullS(Trow1("billno")), RnullS(Trow1("sutin")), RnullS(Trow1("su_nm")), _
                TransformN(rnull(Trow1("billamt")), 12, m_IDecpos, False, ""), TransformN(rnull(Trow1("s_net")), 10, m_IDecpos, False, ""), _
                TransformN(rnull(Trow1("AM1")), 10, m_IDecpos, False, ""), TransformN(rnull(Trow1("s_AM1")), 10, m_IDecpos, False, ""), _
                TransformN(rnull(Trow1("TX1")), 10, m_IDecpos, False, ""), TransformN(rnull(Trow1("s_TX1")), 10, m_IDecpos, False, ""))
            End If
        Next
        RptView.DataSource = Cdt
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        RptView.Columns("Slno").Width = 50
        RptView.Columns("Date").Width = 80
        RptView.Columns("GSTIN").Width = 115
        RptView.Columns("Supplier").Width = 215

    End Sub
    ''' <summary>
    ''' For each grid row whose s_flg cell is "*", paints the first Totcols cells white on steel
    ''' blue in bold. The grid must have an s_flg column for the lookup to succeed.
    ''' </summary>
    Private Sub Calc_Total()
        Dim NewRow As DataGridViewRow
        Dim I As Integer
        For Each NewRow In RptView.Rows
            If RnullS(RptView.Rows(NewRow.Index).Cells("s_flg").Value) = "*" Then
                For I = 0 To Totcols - 1
                    RptView.Rows(NewRow.Index).Cells(I).Style.BackColor = Color.SteelBlue
                    RptView.Rows(NewRow.Index).Cells(I).Style.ForeColor = Color.White
                    RptView.Rows(NewRow.Index).Cells(I).Style.Font = New Font(RptView.Font, FontStyle.Bold)
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Builds the purchase data for the date range and firm, reads it back into Rdt, and shows it
    ''' through the report file chosen in CmbRpt with the firm name and a heading as parameters.
    ''' </summary>
    Public Sub View_SalesManWise()

        Dim rpt As New Rpt_Viewer
        Dim Adoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim Adt, Rdt As DataTable
        Adt = New DataTable
        Rdt = New DataTable
        ' The firm combo text is read as fixed-width: the firm code is the single character at
        ' position 52, and the name is in the first 50 characters.
        Csrdatafn.CreateGstPurchase(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), m_mthbase, "")
        Csrdatafn.GetRptGstpurchase(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), Rdt, "")
        ' The report file name comes from CmbRpt, which Get_Rpt filled with names relative to this
        ' same Reports folder.
        Adoc.Load(Application.StartupPath & "/Reports/" & CmbRpt.Text)
        Adoc.SetDataSource(Rdt)
        Adoc.SetParameterValue("Firm", Trim(Mid(CmbFirm.Text, 1, 50)))
        Adoc.SetParameterValue("Hdg", Trim("Purchase Register from " & DtpFr.Text & " to " & DtpTo.Text))

        rpt.CrptV.ReportSource = Adoc
        rpt.Show()

    End Sub

    ''' <summary>
    ''' Runs the same data build as printing, then GetGstr2head for the firm code, and confirms with
    ''' a message.
    ''' </summary>
    Private Sub BtnGenerate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnGenerate.Click
        BtnGenerate.Enabled = False
        Csrdatafn.CreateGstPurchase(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), m_mthbase, "")

        Csrdatafn.GetGstr2head(Mid(CmbFirm.Text, 52, 1))

        MsgBox("Created")
        BtnGenerate.Enabled = True
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub

    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Copies the grid into a new visible Excel workbook under a three-line title and a header row.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click

        Dim app As New Microsoft.Office.Interop.Excel.Application
        Dim wb As Microsoft.Office.Interop.Excel.Workbook
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet

        Dim I, J, K As Integer
        Dim Pname As String
        Dim Astk, AIndx As Integer
        Dim ACost, AQVal, AQty, Aopt, Namt, Nrate, Nqty As Double
        Dim Adec As Integer
        Dim Rcont, Nrcont As Boolean

        Dim Stm As OleDb.OleDbTransaction
        Dim ExlH1, ExlE As Double
        Dim ExlCol1, Hdg As Short
        Dim Romn, s1 As String
        Dim Chk As Integer


        Dim lastrowindex, lastcolindex As Short
        Dim lastcolumnname As String
        Try

            wb = app.Workbooks.Add
            ws = wb.Worksheets(1)

            app.Visible = True
            ' Despite its name, this holds the last grid row index used by the data loop below.
            lastcolindex = RptView.RowCount - 1

            ' Hdg is the last zero-based column exported: 5 for the six-column missing lists, 10
            ' for the eleven-column mismatch list.
            Hdg = 5
            If BtnUnmatched.Tag = "Y" Then Hdg = 10
            With ws
                .Cells.Select()
                .Cells.Delete()
                .Cells(1, 1).value = Mid(CmbFirm.Text, 1, 50)
                .Cells(2, 1).value = m_sFirmAdd

                ' The third title line follows the same tags that chose the grid's data.
                If BtnMissingours.Tag = "Y" Then
                    .Cells(3, 1).value = "Missing From Our side From " & Format(DtpFr.Value, "dd-MM-yyyy") & " To " & _
                    Format(DtpTo.Value, "dd-MM-yyyy")
                ElseIf BtnMissingTheirs.Tag = "Y" Then
                    .Cells(3, 1).value = "Missing From Their side From " & Format(DtpFr.Value, "dd-MM-yyyy") & " To " & _
                    Format(DtpTo.Value, "dd-MM-yyyy")
                ElseIf BtnUnmatched.Tag = "Y" Then
                    .Cells(3, 1).value = "Values Mismatch From " & Format(DtpFr.Value, "dd-MM-yyyy") & " To " & _
                    Format(DtpTo.Value, "dd-MM-yyyy")

                End If

                ' Headers go to sheet row 4, grid column J to sheet column J + 1.
                For J = 0 To Hdg
                    .Cells(4, J + 1).Value = RptView.Columns(J).HeaderText
                Next

                For I = 0 To lastcolindex
                    For K = 0 To Hdg
                        .Cells(I + 5, K + 1).value = RptView.Rows(I).Cells(K).Value
                    Next
                Next


                ' A reversed range such as "2:1" covers rows 1 through 2, so these lines together
                ' make rows 1 to 4 bold at 10 points.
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
            ' Any failure is only reported; the workbook may be left partly filled.
            MsgBox(Err.Description)
        Finally
            ' Only the reference is dropped; Excel stays open and visible for the user.
            app = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Scans grid rows from index R, checking at most the first seven columns, for a visible cell
    ''' whose text contains Txtsrch.Text ignoring case. The first hit is selected and made current,
    ''' and Fnd ends both loops. An empty search text matches the first visible cell, and any
    ''' exception is ignored.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Dim Fnd, I, J As Integer
        Try
            Fnd = 0
            For I = R To RptView.Rows.Count() - 1

                J = 0
                For J = 0 To Math.Min(6, RptView.ColumnCount - 1)
                    If RnullS(RptView.Item(J, I).Value).ToString().ToUpper().Contains(Txtsrch.Text.ToUpper) And RptView.Item(J, I).Visible = True Then
                        RptView.Rows(I).Cells(J).Selected = True
                        ' Lets the grid repaint the selection before the current cell moves to it.
                        Application.DoEvents()
                        RptView.CurrentCell = RptView.Rows(I).Cells(J)

                        Fnd = 1
                        Exit For
                    End If
                    If Fnd = 1 Then
                        Exit For
                    End If
                Next
                If Fnd = 1 Then Exit For
            Next


        Catch ex As Exception

        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Searches from the top of the grid.
        Search(0)
    End Sub

    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click
        ' Continues from the row after the current one, so further matches in the current row are
        ' skipped.
        If RptView.CurrentRow Is Nothing Then Exit Sub
        Search(RptView.CurrentRow.Index + 1)
    End Sub


    ''' <summary>
    ''' Each list button sets its own tag to "Y" and clears the other two before loading, because
    ''' Load_Details and the Excel export read these tags.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMissingours.Click
        BtnMissingours.Tag = "Y"
        BtnMissingTheirs.Tag = ""
        BtnUnmatched.Tag = ""
        Load_Details()
    End Sub

    Private Sub BtnMissingTheirs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMissingTheirs.Click
        BtnMissingours.Tag = ""
        BtnMissingTheirs.Tag = "Y"
        BtnUnmatched.Tag = ""
        Load_Details()
    End Sub


    Private Sub BtnUnmatched_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUnmatched.Click
        BtnMissingours.Tag = ""
        BtnMissingTheirs.Tag = ""
        BtnUnmatched.Tag = "Y"
        ' The mismatch list has its own loader, since it filters rows and shows more columns.
        MismatchedValues()
    End Sub
End Class
