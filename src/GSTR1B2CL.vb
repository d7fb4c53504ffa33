' Shows the invoice lines returned by Csrdatafn.GetRptGstR1B2CL for a date range, firm and state
' in a grid, and exports them to Excel with a summary header or to CSV. Load_Details must run
' first: it fills the grid through a string-typed DataTable and sets the shared totals and
' Totcols. CmdExcel_Click and BtnCsv_Click then read those fields. Search walks the bound grid to
' find and select matching cells.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports System.IO
Public Class GSTR1B2CL
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn
    ''' <summary>
    ''' Totals that Load_Details resets and accumulates and CmdExcel_Click writes to the summary
    ''' rows. Slno counts bills, Tadd sums each bill's net once, Tadj sums every line's sd_amt and
    ''' Tless every line's sd_cess.
    ''' </summary>
    Dim Tadd, Tless, Slno, Tadj As Double
    ''' <summary>
    ''' Number of grid columns built by Load_Details (8). It stays 0 until a report is generated and
    ''' bounds the Excel and CSV column loops.
    ''' </summary>
    Dim Totcols As Integer
    Dim Tcoi As Double

    Public Sub New()
        InitializeComponent()
        ' BtnCsv_Click has no Handles clause, so this is its only link to the button.
        AddHandler BtnCsv.Click, AddressOf BtnCsv_Click
    End Sub

#Region "SubRoutines"
    Public Sub Clearall()
        DtpFr.Value = Date.Today()
        DtpTo.Value = Date.Today()
    End Sub
    ''' <summary>
    ''' Starts at row R and selects the first visible cell whose text contains Txtsrch.Text,
    ''' ignoring case, then stops. An empty search text matches the first visible cell of row R, and
    ''' any exception is swallowed.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Try
            Dim F As Integer = 0
            Dim C As Integer
            For C = R To RptView.Rows.Count - 1
                Dim K As Integer = 0
                ' Only columns 0 to 6 are checked, so the eighth column (EGSTN) is never searched.
                For K = 0 To 6
                    If RnullS(RptView.Item(K, C).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) And RptView.Item(K, C).Visible = True Then
                        RptView.Rows(C).Cells(K).Selected = True
                        ' Lets the grid repaint the selection before the current cell moves to it.
                        Application.DoEvents()
                        RptView.CurrentCell = RptView(K, C)
                        F = 1
                        Exit For
                    End If
                Next
                ' F carries the inner loop's match out so the row loop stops at the first hit.
                If F = 1 Then Exit For
            Next
        Catch ex As Exception
        End Try
        End Sub
    ''' <summary>
    ''' Fills Ctl with the names of files in StartupPath/Reports that match the pattern Fl. Each
    ''' entry drops as many leading characters as "StartupPath/Reports/" has, leaving just the file
    ''' name.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        Dim TmpAddress() As String = Directory.GetFiles(Application.StartupPath & "/Reports", Fl)
        Dim strme As String
        Dim Lenn, Lenp As Integer
        Ctl.Items.Clear()
        For Each strme In (TmpAddress)
            If (File.Exists(strme)) Then
                Lenn = Len(strme)
                Lenp = Len(Application.StartupPath & "/Reports/")
                Ctl.Items.Add(Mid(strme, Lenp + 1, Lenn - Lenp))
            End If
        Next
    End Sub
#End Region

#Region "FormSubRoutines"

    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Salesmanwise_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With Me
            .Size = Screen.PrimaryScreen.WorkingArea.Size
        End With
        ' The panel and grid sizes are derived from the form, which was just set to the
        ' working-area size.
        PanelMain.Width = Me.Width - 35
        PanelMain.Height = Me.Height - 150
        PanelMain.Top = (Me.Height - PanelMain.Height) / 2 - 15
        PanelMain.Left = (Me.Width - PanelMain.Width) / 2
        PanelBottom.Top = PanelMain.Bottom - (PanelBottom.Height + 65)
        RptView.Height = PanelMain.Height - PanelBottom.Height - 15
        RptView.Width = PanelMain.Width - 15
        PanelBottom.Width = PanelMain.Width - 15

        GetFirm(CmbFirm)
        ' Assumes GetFirm put at least one item in CmbFirm.
        CmbFirm.SelectedIndex = 0
        Call Clearall()
        ' Preselects the state at index 28. CmbState.Text is passed as the state filter in
        ' Load_Details.
        CmbState.SelectedIndex = 28
    End Sub

    Public Sub Load_Details()
        Dim K As Integer
        Dim Bno1 As String
        Dim Sno As String
        Dim Tstt As Boolean
        Dim Cstinvno As String
        Dim Tdtt As DataTable
        Dim Forstr As String
        Dim Bno2 As String
        Dim Tdt As DataTable = New DataTable

        Tdtt = New DataTable
        Totcols = 0
        K = 0
        Forstr = ""
        Bno2 = ""
        Cstinvno = ""
        Tdtt = New DataTable
        Tdtt.Clear()
        Tdt = New DataTable
        Tdt.Clear()
        ' CreateGstSale runs before GetRptGstR1B2CL with the same dates and firm character. The
        ' firm argument is the single character at position 52 of the firm combo's text.
        Csrdatafn.CreateGstSale(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        Tdtt.Columns.Add(New DataColumn("BILLNO", GetType(String)))
        Tdtt.Columns.Add(New DataColumn("BDATE", GetType(String)))
        Tdtt.Columns.Add(New DataColumn("NET", GetType(String)))
        Tdtt.Columns.Add(New DataColumn("PLACE", GetType(String)))
        Tdtt.Columns.Add(New DataColumn("RATE", GetType(String)))
        Tdtt.Columns.Add(New DataColumn("TXBLE", GetType(String)))
        Tdtt.Columns.Add(New DataColumn("CESS", GetType(String)))
        Tdtt.Columns.Add(New DataColumn("EGSTN", GetType(String)))
        ' Set by hand to match the eight columns added above; keep it in step if columns change.
        Totcols = 8

        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0
        Sno = 0
        Bno1 = ""
        Tstt = False
        Tdt = New DataTable
        Tdt.Clear()
        ' Unbinds the grid before the new query, so a failed fetch leaves it empty rather than
        ' stale.
        RptView.DataSource = Nothing
        Csrdatafn.GetRptGstR1B2CL(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), Tdt, Trim(CmbState.Text))

        Dim RwPrd As DataRow
        For Each RwPrd In Tdt.Rows
            ' A bill is counted only when sh_no differs from the previous row, so rows of one bill
            ' must be adjacent. For rows A, A, B, Slno is 2 and Tadd is net(A)+net(B); for A, B,
            ' A, Slno is 3 and A's net is added twice.
            If Bno1 <> Trim(RnullS(RwPrd("sh_no"))) Then Slno = Slno + 1 : Tadd = Tadd + rnull(RwPrd("sh_net"))
            ' Adds one grid row per detail line, so a bill's number, date and net repeat on each
            ' of its lines. The columns are in the same order as the headers.
            Tdtt.Rows.Add(RnullS(RwPrd("SH_NO")), Format(RwPrd("SH_DT"), "dd-MMM-yy"), TransformN(rnull(RwPrd("sh_net")), 12, m_IDecpos), RnullS(RwPrd("sh_place")), Math.Round(rnull(RwPrd("sd_stper")), 2), TransformN(Math.Round(rnull(RwPrd("sd_amt")), m_IDecpos), 12, m_IDecpos), TransformN(Math.Round(rnull(RwPrd("sd_cess")), m_IDecpos), 12, m_IDecpos), RnullS(RwPrd("ecomgstn")))
            Tless = Tless + rnull(RwPrd("sd_cess"))
            Tadj = Tadj + rnull(RwPrd("sd_amt"))
            Bno1 = Trim(RnullS(RwPrd("sh_no")))
        Next RwPrd
        ' Binding to Tdtt makes the grid's column names the DataColumn names used below.
        RptView.DataSource = Tdtt

        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        RptView.Columns.Item("BILLNO").Width = 110
        RptView.Columns.Item("BILLNO").HeaderText = "Invoice Number"
        RptView.Columns.Item("BDATE").Width = 110
        RptView.Columns.Item("BDATE").HeaderText = "Invoice date"
        RptView.Columns.Item("NET").Width = 110
        RptView.Columns.Item("NET").HeaderText = "Invoice Value"
        RptView.Columns("NET").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns.Item("NET").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns.Item("NET").DefaultCellStyle.Format = "N" + Trim(Str(m_IDecpos))

        RptView.Columns.Item("PLACE").Width = 110
        RptView.Columns.Item("PLACE").HeaderText = "Place Of Supply"
        RptView.Columns.Item("NET").Width = 110
        RptView.Columns.Item("NET").HeaderText = "Invoice Value"
        RptView.Columns.Item("EGSTN").Width = 110
        RptView.Columns.Item("EGSTN").HeaderText = "E-Commerce GSTIN"
        RptView.Columns.Item("RATE").Width = 110
        RptView.Columns.Item("RATE").HeaderText = "Rate"
        RptView.Columns("RATE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns.Item("RATE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns.Item("RATE").DefaultCellStyle.Format = "N2"

        RptView.Columns.Item("NET").Width = 110
        RptView.Columns.Item("NET").HeaderText = "Invoice Value"
        RptView.Columns.Item("TXBLE").Width = 110
        RptView.Columns.Item("TXBLE").HeaderText = "Taxable Value"
        RptView.Columns("TXBLE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns.Item("TXBLE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns.Item("TXBLE").DefaultCellStyle.Format = "N" + Trim(Str(m_IDecpos))
        RptView.Columns.Item("CESS").Width = 110
        RptView.Columns.Item("CESS").HeaderText = "Cess Amount"
        RptView.Columns("CESS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns.Item("CESS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns.Item("CESS").DefaultCellStyle.Format = "N" + Trim(Str(m_IDecpos))
    End Sub
#End Region

#Region "Button Click"
    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        ' Disabling the button blocks a second run while loading; the Finally block re-enables it
        ' even if Load_Details throws.
        BtnGenerate.Enabled = False
        Try
            Call Load_Details()
        Finally
            BtnGenerate.Enabled = True
        End Try
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub
#End Region

    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens a visible Excel workbook. Rows 1–3 hold the summary from the last Load_Details totals,
    ''' row 4 the grid headers, and row 5 on the grid rows. The grid must be loaded first, because
    ''' Totcols drives the column loops.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim XlsApp As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass()
        Try
            Dim xlWbk As Microsoft.Office.Interop.Excel.Workbook
            Dim xlSht As Microsoft.Office.Interop.Excel.Worksheet
            xlWbk = XlsApp.Workbooks.Add
            xlSht = xlWbk.Worksheets(1)
            XlsApp.Visible = True
            Dim ECol, ERow As Short
            Dim I, J As Integer
            ' The row count is narrowed to Short, so the export loop is bounded by Short's range.
            ERow = CType(RptView.RowCount - 1, Short)
            ECol = Totcols
            With xlSht
                .Cells.Select()
                .Cells.Delete()

                .Cells(1, 1).value = "Summary for B2CL(5)"
                .Cells(2, 1).value = "No. of Invoices"
                .Cells(2, 3).value = "Total Inv Value"
                .Cells(2, 6).value = "Total Taxable Value"
                .Cells(2, 7).value = "Total Cess"


                .Cells(3, 1).value = Slno
                .Cells(3, 3).value = Tadd
                .Cells(3, 6).value = Tadj
                .Cells(3, 7).value = Tless

                ' J runs to Totcols but skips J = Totcols, so columns 0 to Totcols - 1 are copied.
                For J = 0 To ECol
                    If J <> Totcols Then .Cells(4, J + 1).Value = RptView.Columns.Item(J).HeaderText
                Next

                For I = 0 To ERow
                    For J = 0 To ECol
                        If J <> Totcols Then .Cells(I + 5, J + 1).value = RptView.Rows(I).Cells(J).Value
                    Next
                    ' A row whose last exported column is "*" is written in bold.
                    If (RnullS(RptView.Rows(I).Cells(Totcols - 1).Value) = "*") Then
                        .Rows(I + 5).Font.FontStyle = "Bold"
                    End If
                Next
                .Rows("1:1").Font.FontStyle = "Bold"
                .Rows("1:1").Font.Size = 10
                ' In Excel, a range written as "2:1" covers rows 1 through 2.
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
        Catch errExcel As Exception
            ' Any Excel or grid error is shown and the export stops there.
            MsgBox(Err.Description)
        Finally
            ' Only the reference is dropped; the Excel window stays open for the user.
            XlsApp = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Starts the search from the first row.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call Search(0)
    End Sub
    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click
        If RptView.CurrentRow Is Nothing Then Exit Sub
        ' Continues from the row after the current one, so repeated clicks step through the
        ' matches.
        Call Search(RptView.CurrentRow.Index + 1)
    End Sub

    ' CSV of the grid with the Excel export's columns (0 to Totcols - 1), written to
    ' StartupPath/CSV/<form class>.csv.
    Private Sub BtnCsv_Click(ByVal sender As Object, ByVal e As EventArgs)
        WriteGridCsv(RptView, Totcols, Me.GetType().Name)
    End Sub
   End Class
