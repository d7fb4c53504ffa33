' Shows a B2CS sales summary grid for a chosen firm, date range and state, and exports it to Excel
' or CSV. BtnGenerate runs Load_Details, which asks the sales report helper to build GST sale
' data, reads the B2CS rows into a six-column string table, sums taxable value and cess into form
' fields, and binds the table to RptView. The Excel export and the CSV button read that grid
' together with Totcols and the totals, so they reflect the most recent generation. Search and
' next-search look through the grid's cells for the text box value.
Imports Microsoft.Office.Interop

Public Class GSTR1B2CS
    Private Csrdata As New ClassSalesReport
    Private Csrdatafn As New ClassSalesReportfn
    Private Userdata As New ClassUser
    Private UserdataFn As New ClassUserFn
    ''' <summary>
    ''' Tadj and Tless hold the taxable-value and cess totals summed by Load_Details; the Excel
    ''' export writes them to its third row.
    ''' </summary>
    Dim Tadd, Tless, Slno, Tadj As Double
    ''' <summary>
    ''' Column count of the bound table, 0 until Load_Details sets it to 6; both exports use it as
    ''' their column limit.
    ''' </summary>
    Dim Totcols As Integer
    Dim Tcoi As Double

    Public Sub New()
        InitializeComponent()
        ' BtnCsv_Click has no Handles clause, so this line is what connects it to the button.
        AddHandler BtnCsv.Click, AddressOf BtnCsv_Click
    End Sub

    Public Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today

    End Sub
    ''' <summary>
    ''' Scans from row R onward, visible cells only, left to right, matching the search text
    ''' case-insensitively. It selects the first hit, makes it the current cell and stops. Errors
    ''' are caught with no message.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Dim K As Integer
        Dim J As Integer
        Dim I As Integer
        Try
            K = 0
            For I = R To RptView.Rows.Count - 1
                For J = 0 To RptView.Columns.Count - 1
                    If RnullS(RptView.Item(J, I).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) And RptView.Item(J, I).Visible Then
                        RptView.Rows(I).Cells(J).Selected = True
                        Application.DoEvents()
                        RptView.CurrentCell = RptView.Rows(I).Cells(J)
                        K = 1
                        Exit For
                    End If
                Next
                ' K records a hit in the inner loop, so the outer loop stops at the first matching
                ' row.
                If K = 1 Then Exit For
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills Ctl with the files in StartupPath/Reports that match the pattern Fl, showing each name
    ''' with the folder part removed.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        Dim FileList() As String
        Dim Fln As String
        Dim P, L As Integer
        FileList = IO.Directory.GetFiles(Application.StartupPath & "/Reports", Fl)
        Ctl.Items.Clear()
        For Each Fln In FileList
            If IO.File.Exists(Fln) Then
                L = Len(Fln)
                ' P counts the folder path plus one separator, so Mid keeps the last L - P
                ' characters, which is the file name.
                P = Len(Application.StartupPath & "/Reports/")
                Ctl.Items.Add(Mid(Fln, P + 1, L - P))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Maximizes the form every time it is activated.
    ''' </summary>
    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Salesmanwise_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Size = Screen.PrimaryScreen.WorkingArea.Size
        PanelMain.Width = Me.Width - 35
        PanelMain.Height = Me.Height - 150
        PanelMain.Top = ((((Me.Height - PanelMain.Height) / 2) - 15))
        PanelMain.Left = ((Me.Width - PanelMain.Width) / 2)
        PanelBottom.Top = PanelMain.Bottom - (PanelBottom.Height + 65)
        RptView.Height = PanelMain.Height - PanelBottom.Height - 15
        RptView.Width = PanelMain.Width - 15
        PanelBottom.Width = PanelMain.Width - 15

        ' The firm list must be filled before index 0 is selected, because Load_Details reads the
        ' firm code from the selected text.
        GetFirm(CmbFirm)
        CmbFirm.SelectedIndex = 0
        Clearall()
        CmbState.SelectedIndex = 28

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch on each call, resetting the totals so they cover only the
    ''' current query.
    ''' </summary>
    Public Sub Load_Details()
        Dim DaBil As New DataTable
        Dim dt2 As DataTable = New DataTable
        Totcols = 0
        Dim Sstr As Integer = 0
        Dim Desc As String = ""
        Dim Vchrtyp As String = ""
        Dim Cmcd As String
        Dim cmplace As String = ""
        dt2 = New DataTable
        dt2.Clear()

        DaBil = New DataTable
        DaBil.Clear()
        ' Runs first with the same dates and firm character as the read below. The firm argument
        ' is the single character at position 52 of the firm combo text.
        Call Csrdatafn.CreateGstSale(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)

        dt2.Columns.Add(New DataColumn("TYP", GetType(String)))
        dt2.Columns.Add(New DataColumn("PLACE", GetType(String)))
        dt2.Columns.Add(New DataColumn("RATE", GetType(String)))
        dt2.Columns.Add(New DataColumn("TXBLE", GetType(String)))
        dt2.Columns.Add(New DataColumn("CESS", GetType(String)))
        dt2.Columns.Add(New DataColumn("EGSTN", GetType(String)))

        Totcols = 6
        Tadd = 00
        Tless = 00
        Slno = 00
        Tcoi = 00
        Tadj = 00

        Cmcd = 0
        Desc = ""
        Vchrtyp = ""
        Dim subgrp As Boolean = False
        DaBil = New DataTable
        DaBil.Clear()
        RptView.DataSource = Nothing

        ' Fills DaBil with the rows for the period, firm and selected state.
        Csrdatafn.GetRptGstR1B2CS(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), DaBil, Trim(CmbState.Text))
        For Each R As DataRow In DaBil.Rows
            ' Every column is String, so the rate is rounded to 2 places and the amounts are
            ' turned into text by TransformN before they are stored.
            dt2.Rows.Add( _
                RnullS(R!sh_typ), _
                RnullS(R!sh_place), _
                Math.Round(rnull(R!sd_stper), 2), _
                TransformN(Math.Round(rnull(R!sd_amt), m_IDecpos), 12, m_IDecpos, False, ""), _
                TransformN(Math.Round(rnull(R!sd_cess), m_IDecpos), 12, m_IDecpos, False, ""), _
                RnullS(R!ecomgstn))
            ' The totals add the raw unrounded amounts. For example, 100.004 and 50.004 total
            ' 150.008, even though each row shows only m_IDecpos decimals.
            Tless += rnull(R!sd_cess)
            Tadj += rnull(R!sd_amt)
        Next
        RptView.DataSource = dt2
        With RptView
            .EnableHeadersVisualStyles = False
            .ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            .Columns("PLACE").Width = 110
            .Columns("PLACE").HeaderText = "Place Of Supply"
            .Columns("TYP").Width = 110
            .Columns("TYP").HeaderText = "Type"
            .Columns("EGSTN").Width = 110
            .Columns("EGSTN").HeaderText = "E-Commerce GSTIN"
            .Columns("RATE").Width = 110
            .Columns("RATE").HeaderText = "Rate"
            .Columns("RATE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns("RATE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns("RATE").DefaultCellStyle.Format = "N2"

            .Columns("TXBLE").Width = 110
            .Columns("TXBLE").HeaderText = "Taxable Value"
            .Columns("TXBLE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns("TXBLE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns("TXBLE").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

            .Columns("CESS").Width = 110
            .Columns("CESS").HeaderText = "Cess Amount"
            .Columns("CESS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns("CESS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns("CESS").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
        End With
    End Sub


    ''' <summary>
    ''' The button stays disabled while the report loads. Finally turns it back on even if
    ''' Load_Details throws.
    ''' </summary>
    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        BtnGenerate.Enabled = False
        Try
            Load_Details()
        Finally
            BtnGenerate.Enabled = True
        End Try
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Disposing the form closes it and releases its controls.
        Me.Dispose()
    End Sub

    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens a visible Excel workbook. Row 1 holds a title, rows 2 and 3 hold the total labels and
    ''' values, row 4 holds the column headers, and grid rows start at row 5.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim C, i As Short
        Dim j As Integer
        Dim oXL As New Microsoft.Office.Interop.Excel.Application
        Dim oWB As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Try
            oWB = oXL.Workbooks.Add
            oSheet = oWB.Worksheets(1)
            oXL.Visible = True
            ' C is the last grid row index, so the row loop covers rows 0 through C.
            C = RptView.RowCount - 1
            i = Totcols
            With oSheet
                .Cells.Select()
                .Cells.Delete()

                .Cells(1, 1).value = "Summary for B2CS(7)"
                .Cells(2, 3).value = "Total Taxable Value"
                .Cells(2, 4).value = "Total Cess"

                .Cells(3, 3).value = Tadj
                .Cells(3, 4).value = Tless

                ' i equals Totcols and the J = Totcols pass is skipped. With Totcols = 6, grid
                ' columns 0 to 5 go to sheet columns A to F.
                For J = 0 To i
                    If J <> Totcols Then
                        .Cells(4, J + 1).Value = RptView.Columns(J).HeaderText
                    End If
                Next
                For K = 0 To C
                    For J = 0 To i
                        If J <> Totcols Then
                            .Cells(K + 5, J + 1).value = RptView.Rows(K).Cells(J).Value
                        End If
                    Next
                    ' A row whose last exported column (EGSTN) holds "*" is bolded in the sheet.
                    If RnullS(RptView.Rows(K).Cells(Totcols - 1).Value) = "*" Then
                        .Rows(K + 5, Type.Missing).Font.FontStyle = "Bold"
                    End If
                Next
                .Rows("1:1", Type.Missing).Font.FontStyle = "Bold"
                .Rows("1:1", Type.Missing).Font.Size = 10

                .Rows("2:1", Type.Missing).Font.FontStyle = "Bold"
                .Rows("2:1", Type.Missing).Font.Size = 10

                .Rows("3:1", Type.Missing).Font.FontStyle = "Bold"
                .Rows("3:1", Type.Missing).Font.Size = 10

                .Rows("4:1", Type.Missing).Font.FontStyle = "Bold"
                .Rows("4:1", Type.Missing).Font.Size = 10

                .Cells.Columns.AutoFit()

                .Cells.Select()

                .Cells.EntireColumn.AutoFit()
                .Cells(1, 1).Select()


            End With
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            ' Only the reference is dropped. Excel stays open and visible with the new workbook.
            oXL = Nothing
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Search(0)
    End Sub

    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click
        ' With no current row there is no point to continue from, so nothing is searched.
        If RptView.CurrentRow Is Nothing Then Exit Sub
        ' Starts one row below the current row, so repeated clicks move on to later matches
        ' instead of finding the same row again.
        Search(RptView.CurrentRow.Index + 1)
    End Sub
    ' CSV of the grid with the Excel export's columns (0 to Totcols - 1), written to
    ' StartupPath/CSV/<form class>.csv.
    Private Sub BtnCsv_Click(ByVal sender As Object, ByVal e As EventArgs)
        WriteGridCsv(RptView, Totcols, Me.GetType().Name)
    End Sub
End Class
