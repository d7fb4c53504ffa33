Imports System.Reflection

Public Class ANX1B2CS
    Private Csrdata As New ClassSalesReport
    Private Csrdatafn As New ClassSalesReportfn
    Private Userdata As New ClassUser
    Private UserdataFn As New ClassUserFn
    ''' <summary>
    ''' Running totals filled by Load_Details from the raw, unrounded source amounts: Tadj sums the
    ''' taxable amounts and Tless sums the cess. CmdExcel_Click writes both into the sheet's summary
    ''' cells.
    ''' </summary>
    Dim Tadd, Tless, Slno, Tadj, Tcoi As Double
    ''' <summary>
    ''' The number of report columns built by Load_Details (9). The Excel and CSV exports use it to
    ''' limit how many grid columns they write.
    ''' </summary>
    Dim Totcols As Integer

    Public Sub New()
        InitializeComponent()
        ' BtnCsv_Click has no Handles clause, so it is wired here once, after InitializeComponent
        ' has created the button.
        AddHandler BtnCsv.Click, AddressOf BtnCsv_Click
    End Sub

    ''' <summary>
    ''' Resets both date pickers to today, giving a one-day range until the user changes it.
    ''' </summary>
    Public Sub Clearall()
        DtpFr.Value = CDate(Date.Today)
        DtpTo.Value = CDate(Date.Today)
    End Sub
    ''' <summary>
    ''' Scans the grid from row R downward, testing columns 0 to 6 of each row for a visible cell
    ''' whose text contains Txtsrch as a case-insensitive substring. The first hit is selected and
    ''' made the current cell, and both loops stop. Any exception ends the search with no message.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Dim FndForRow As Integer
        Dim srow As Integer
        Dim Col As Integer
        Try
            FndForRow = 0
            For srow = R To RptView.Rows.Count - 1
                For Col = 0 To 6
                    ' RnullS turns the cell value into a string before the match, so the
                    ' comparison runs on text in either case.
                    If RnullS(RptView(Col, srow).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) And RptView(Col, srow).Visible = True Then
                        RptView.Rows(srow).Cells(Col).Selected = True
                        System.Windows.Forms.Application.DoEvents()
                        RptView.CurrentCell = RptView.Rows(srow).Cells(Col)
                        FndForRow = 1
                        Exit For
                    End If
                Next Col
                ' FndForRow is set only on a match; it lets the outer loop stop once the inner
                ' Exit For has left the column loop.
                If FndForRow = 1 Then Exit For
            Next srow
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills Ctl with the names of files in StartupPath/Reports that match the pattern Fl. Each
    ''' full path is trimmed to its bare file name by cutting the folder prefix.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        Dim FilesInFolder As String()
        Dim File As String
        FilesInFolder = System.IO.Directory.GetFiles(System.Windows.Forms.Application.StartupPath & "/Reports", Fl)

        Ctl.Items.Clear()
        For Each File In FilesInFolder
            If System.IO.File.Exists(File) = True Then
                Dim nLen, nI As Integer
                nLen = Len(File)
                ' nI is the length of the folder prefix, including the slash. Mid then starts at
                ' nI + 1, so a path of nLen characters leaves nLen - nI characters, which is just
                ' the file name.
                nI = Len(System.Windows.Forms.Application.StartupPath & "/Reports/")
                Ctl.Items.Add(Mid(File, nI + 1, nLen - nI))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs on every activation, so the form is maximized again each time it regains focus.
    ''' </summary>
    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub


    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Size = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size
        PanelMain.Width = Width - 35
        PanelMain.Height = Me.Height - 150
        ' Example: with a working-area height of 1000, PanelMain is 850 high, and its top is (1000
        ' - 850) / 2 - 15 = 60. This centres the panel and then raises it by 15 pixels.
        PanelMain.Top = CInt((Me.Height - PanelMain.Height) / 2 - 15)
        PanelMain.Left = CInt((Me.Width - PanelMain.Width) / 2)
        PanelBottom.Top = PanelMain.Bottom - (PanelBottom.Height + 65)
        RptView.Height = (PanelMain.Height - PanelBottom.Height - 15)
        RptView.Width = (PanelMain.Width - 15)
        PanelBottom.Width = PanelMain.Width - 15
        Call GetFirm(CmbFirm)
        CmbFirm.SelectedIndex = 0
        Call Clearall()
        CmbState.SelectedIndex = 28
    End Sub


    ''' <summary>
    ''' Builds the B2CS grid for the chosen dates, firm and state. CreateANX1 runs first and then
    ''' GetRptANX1B2CS fills DtTT. Each source row is copied into DtT as one display row, and the
    ''' Tadj and Tless totals are summed along the way. Finally the grid columns are sized, titled,
    ''' aligned and formatted.
    ''' </summary>
    Public Sub Load_Details()

        Dim DtTT, DtT As New DataTable
        Dim iPerc As Double
        Dim strRow, strcol, Column1, Column2 As String
        Dim StrVal As String
        Dim Bold As Boolean
        Dim Strq As String
        Dim DrowArr As DataRow()
        Dim StrGrp As String
        Dim StrTmp As String
        Totcols = 0
        Dim nI As Integer = 0
        Dim StrNam, StrFind As String
        Dim StrStkType As String
        Dim StrNamGrp, StrSgrp As String
        StrNam = ""
        StrNamGrp = ""
        StrSgrp = ""
        DtT = New DataTable()
        DtT.Clear()
        DtTT = New DataTable()
        DtTT.Clear()
        ' The dates are parsed from the pickers' text. The firm argument is the single character
        ' at position 52 of the firm combo's text, and the same value is passed to the fetch
        ' below.
        Call Csrdatafn.CreateANX1(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), m_mthbase)

        DtT.Columns.Add(New DataColumn("PLACE", GetType(String)))
        DtT.Columns.Add(New DataColumn("DFT", GetType(String)))
        DtT.Columns.Add(New DataColumn("IACT", GetType(String)))
        DtT.Columns.Add(New DataColumn("RATE", GetType(Double)))
        DtT.Columns.Add(New DataColumn("TXBLE", GetType(String)))
        DtT.Columns.Add(New DataColumn("IGST", GetType(String)))
        DtT.Columns.Add(New DataColumn("CGST", GetType(String)))
        DtT.Columns.Add(New DataColumn("SGST", GetType(String)))
        DtT.Columns.Add(New DataColumn("CESS", GetType(String)))
        Totcols = 9
        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0
        strcol = CStr(0)
        Column1 = ""
        Column2 = ""
        Bold = False
        DtTT = New DataTable()
        DtTT.Clear()
        ' Detaches the grid from its previous table before a new one is built and bound.
        RptView.DataSource = Nothing
        Call Csrdatafn.GetRptANX1B2CS(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), DtTT, Trim(CmbState.Text))
        For Each DtTR As DataRow In DtTT.Rows
            ' DFT is always 100 in every row. IACT compares the first two characters of the place
            ' with the whole state combo text: equal gives "No", anything else gives "Yes".
            ' Amounts are rounded to m_IDecpos places before TransformN, and RATE is rounded to 2
            ' places.
            DtT.Rows.Add(RnullS(DtTR("sh_place")), 100, IIf(Mid(RnullS(DtTR("SH_PLACE")), 1, 2) <> CmbState.Text, "Yes", "No"), Math.Round(rnull(DtTR("sd_stper")), 2), TransformN(Math.Round(rnull(DtTR("sd_amt")), m_IDecpos), 15, m_IDecpos), TransformN(Math.Round(rnull(DtTR("in_igstamt")), m_IDecpos), 15, m_IDecpos), TransformN(Math.Round(rnull(DtTR("in_cgstamt")), m_IDecpos), 15, m_IDecpos), TransformN(Math.Round(rnull(DtTR("in_sgstamt")), m_IDecpos), 15, m_IDecpos), TransformN(Math.Round(rnull(DtTR("sd_cess")), m_IDecpos), 12, m_IDecpos))
            ' The totals add the unrounded source values, so they can differ slightly from the sum
            ' of the rounded grid cells.
            Tless = Tless + rnull(DtTR("sd_cess"))
            Tadj = Tadj + rnull(DtTR("sd_amt"))
        Next
        RptView.DataSource = DtT
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        RptView.Columns("PLACE").Width = 110
        RptView.Columns("PLACE").HeaderText = "Place Of Supply"
        RptView.Columns("DFT").Width = 110
        RptView.Columns("DFT").HeaderText = "Differential % of Tax Rate"
        RptView.Columns("IACT").Width = 110
        RptView.Columns("IACT").HeaderText = "Supply Covered Under Sec 7 of IGST Act"
        RptView.Columns("RATE").Width = 110
        RptView.Columns("RATE").HeaderText = "Rate"
        RptView.Columns("RATE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("RATE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("RATE").DefaultCellStyle.Format = "N2"
        RptView.Columns("TXBLE").Width = 110
        RptView.Columns("TXBLE").HeaderText = "Taxable Value"
        RptView.Columns("TXBLE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TXBLE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        ' Str prefixes positive numbers with a space, so Trim is needed. For example, with
        ' m_IDecpos = 2, Str gives " 2" and the format becomes "N2".
        RptView.Columns("TXBLE").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
        RptView.Columns("IGST").Width = 110
        RptView.Columns("IGST").HeaderText = "Integrated Tax"
        RptView.Columns("IGST").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("IGST").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("IGST").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
        RptView.Columns("CGST").Width = 110
        RptView.Columns("CGST").HeaderText = "Central Tax"
        RptView.Columns("CGST").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("CGST").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("CGST").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
        RptView.Columns("SGST").Width = 110
        RptView.Columns("SGST").HeaderText = "State/UT Tax"
        RptView.Columns("SGST").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("SGST").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("SGST").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
        RptView.Columns("CESS").Width = 110
        RptView.Columns("CESS").HeaderText = "Cess Amount"
        RptView.Columns("CESS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("CESS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("CESS").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
    End Sub
    ''' <summary>
    ''' The button is disabled while the report loads, so a second click cannot start another load
    ''' before the first one ends.
    ''' </summary>
    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        BtnGenerate.Enabled = False
        Call Load_Details()
        BtnGenerate.Enabled = True
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Dispose()
    End Sub

    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Opens a visible new Excel workbook and writes a title in A1, the totals labels in row 2 with
    ''' the Tadj and Tless values in row 3, the column headers in row 4, and the grid rows from row
    ''' 5 down. Any error is shown in a message box.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim excel As New Microsoft.Office.Interop.Excel.Application
        Dim ColumnCount, RowCount As Short
        Dim ColCount, RowCountexcel, j, i As Integer
        Try

            Dim workbook As Microsoft.Office.Interop.Excel.Workbook
            Dim worksheet As Microsoft.Office.Interop.Excel.Worksheet

            workbook = excel.Workbooks.Add()
            worksheet = CType(workbook.Worksheets.Item(1), Microsoft.Office.Interop.Excel.Worksheet)


            excel.Visible = True

            ' RowCount is the last row index. With an empty grid it is -1, so the row loop below
            ' does not run.
            RowCount = CShort(RptView.RowCount - 1)
            ColumnCount = CShort(Totcols)
            With worksheet

                .Cells.Select()
                .Cells.Delete()

                .Cells(1, 1).value = "Summary for B2CS(7)"
                .Cells(2, 3).value = "Total Taxable Value"
                .Cells(2, 4).value = "Total Cess"
                .Cells(3, 3).value = Tadj
                .Cells(3, 4).value = Tless
                ' The loop runs from 0 to Totcols inclusive but skips index Totcols, so grid
                ' columns 0 to 8 go to sheet columns 1 to 9.
                For ColCount = 0 To ColumnCount
                    If ColCount <> Totcols Then
                        .Cells(4, ColCount + 1).Value = RptView.Columns(ColCount).HeaderText
                    End If

                Next
                For i = 0 To RowCount
                    For RowCountexcel = 0 To ColumnCount
                        If RowCountexcel <> Totcols Then
                            ' Grid row i goes to sheet row i + 5, below the title, summary and
                            ' header rows.
                            .Cells(i + 5, RowCountexcel + 1).value = RptView.Rows(i).Cells(RowCountexcel).Value
                        End If

                    Next
                    ' A row whose last exported cell (the cess column) holds "*" is set in bold in
                    ' the sheet.
                    If RnullS(RptView.Rows(i).Cells(Totcols - 1).Value) = "*" Then
                        .Rows(i + 5, Missing.Value).Font.FontStyle = "Bold"
                    End If
                Next
                .Rows("1:1", Missing.Value).Font.FontStyle = "Bold"
                .Rows("1:1", Missing.Value).Font.Size = 10

                .Rows("2:1", Missing.Value).Font.FontStyle = "Bold"
                .Rows("2:1", Missing.Value).Font.Size = 10
                .Rows("3:1", Missing.Value).Font.FontStyle = "Bold"
                .Rows("3:1", Missing.Value).Font.Size = 10
                .Rows("4:1", Missing.Value).Font.FontStyle = "Bold"
                .Rows("4:1", Missing.Value).Font.Size = 10
                .Cells.Columns.AutoFit()

                .Cells.Select()
                .Cells.EntireColumn.AutoFit()
                .Cells(1, 1).Select()
            End With

        Catch e1 As Exception
            MsgBox(Err.Description)

        Finally
            ' Only the local reference is cleared; Excel stays open and visible for the user.
            excel = Nothing
        End Try
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Call Search(0)
    End Sub

    ''' <summary>
    ''' Continues the search from the row after the current one. With no current row there is no
    ''' start point, so nothing happens.
    ''' </summary>
    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click

        If RptView.CurrentRow Is Nothing Then Exit Sub
        Call Search(Me.RptView.CurrentRow.Index + 1)
    End Sub
    ' CSV of the grid with the Excel export's columns (0 to Totcols - 1), written to
    ' StartupPath/CSV/<form class>.csv.
    Private Sub BtnCsv_Click(ByVal sender As Object, ByVal e As EventArgs)
        WriteGridCsv(RptView, Totcols, Me.GetType().Name)
    End Sub
End Class
