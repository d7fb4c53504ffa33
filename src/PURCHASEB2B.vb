' Builds a purchase B2B report in a grid for a date range and firm, optionally narrowed to one
' GSTIN, and exports the grid to Excel or CSV. Load_Details fetches rows through
' Csrdatafn.GetRptB2BPURCHASE, copies them into a nine-column table bound to RptView, and sets
' Totcols. Both exports read Totcols to know how many grid columns to write, so Generate has to
' run before either export. Search scans the grid for the search text, starting either at the top
' or at the row after the current one.
Imports System.Data.OleDb

Public Class PURCHASEB2B
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Private Userdata As New ClassUser
    Private UserdataFn As New ClassUserFn
    ''' <summary>
    ''' Load_Details resets these. Slno and Tadd change once per new voucher number, and Tadj adds
    ''' every kept row's in_amt.
    ''' </summary>
    Dim Tadd, Tless, Slno, Tadj As Double
    ''' <summary>
    ''' This is the number of columns in the report table. It stays zero until Load_Details sets it.
    ''' </summary>
    Dim Totcols As Integer
    Dim Tcoi As Double

    Public Sub New()
        InitializeComponent()
        ' BtnCsv is wired here rather than with a Handles clause. Adding Handles to BtnCsv_Click
        ' as well would make each click export twice.
        AddHandler BtnCsv.Click, AddressOf BtnCsv_Click
    End Sub

    Public Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub

    ''' <summary>
    ''' Scans rows from R to the end and checks only columns 0 to 6 of each row. It selects the
    ''' first visible cell whose text contains Txtsrch, ignoring case, makes that cell current and
    ''' stops. Any exception is swallowed, and an R past the last row simply finds nothing.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Try
            Dim A = 0
            For k As Integer = R To RptView.Rows.Count - 1
                For j As Integer = 0 To 6
                    If RnullS(RptView(j, k).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) And RptView(j, k).Visible = True Then
                        RptView.Rows(k).Cells(j).Selected = True
                        ' Lets the grid repaint the selection before the current cell moves to it.
                        Application.DoEvents()
                        RptView.CurrentCell = RptView.Rows(k).Cells(j)
                        A = 1
                        Exit For
                    End If
                    If A = 1 Then Exit For
                Next
                If A = 1 Then Exit For
            Next

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Fills the combo with the names of files in StartupPath/Reports that match pattern Fl. Mid
    ''' strips the folder prefix by length: a 15-character prefix and a 20-character path leave the
    ''' last 5 characters.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        Dim Files() As String = IO.Directory.GetFiles(Application.StartupPath & "/Reports", Fl)
        Ctl.Items.Clear()
        For Each filename As String In Files
            If System.IO.File.Exists(filename) Then
                Dim i As Integer = Len(filename)
                Dim j As Integer = Len(Application.StartupPath & "/Reports/")
                Ctl.Items.Add(Mid(filename, j + 1, i - j))
            End If
        Next
    End Sub

    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Sizes the form to the screen's working area, centres PanelMain with margins, fits the grid
    ''' and bottom panel inside it, then loads the firms and resets the dates.
    ''' </summary>
    Private Sub Salesmanwise_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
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
        ' This throws if GetFirm added no items, so at least one firm must exist.
        CmbFirm.SelectedIndex = 0
        Clearall()
    End Sub
    Sub Load_Details()
        Dim dt1 As New DataTable
        Dim dt3 As New DataTable
        Totcols = 0

        Dim TOTCols1 = 0
        Dim ACCCODE As String = ""
        Dim VN As String = ""
        Dim SNO As String = ""
        dt3 = New DataTable
        dt3.Clear()
        dt1 = New DataTable
        dt1.Clear()
        dt3.Columns.Add(New DataColumn("GSTIN", GetType(String)))
        dt3.Columns.Add(New DataColumn("BILLNO", GetType(String)))
        dt3.Columns.Add(New DataColumn("BDATE", GetType(String)))
        dt3.Columns.Add(New DataColumn("NET", GetType(String)))
        dt3.Columns.Add(New DataColumn("PLACE", GetType(String)))
        dt3.Columns.Add(New DataColumn("RCM", GetType(String)))
        dt3.Columns.Add(New DataColumn("TYP", GetType(String)))
        dt3.Columns.Add(New DataColumn("RATE", GetType(String)))
        dt3.Columns.Add(New DataColumn("TXBLE", GetType(String)))
        ' This must equal the number of columns added to dt3 above, because the exports loop up to
        ' this count.
        Totcols = 9


        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0
        Dim T_Tax As Double = 0
        Dim OPvn As String = ""
        Dim STKPOST As String = ""
        Dim AUT As Boolean = False
        dt1 = New DataTable
        dt1.Clear()
        RptView.DataSource = Nothing
        ' The firm argument is the single character at position 52 of the combo's text. The dates
        ' are passed as the pickers' displayed text.
        Csrdatafn.GetRptB2BPURCHASE(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), dt1)
        For Each DROW As DataRow In dt1.Rows
            ' When a GSTIN is entered, rows with any other GSTIN are skipped entirely. They add
            ' nothing to the totals and do not update OPvn.
            If Len(Trim(TxtGstin.Text)) <> 0 Then
                If Trim(RnullS(DROW("GSTIN"))) <> Trim(TxtGstin.Text) Then Continue For
            End If
            ' A voucher can span several rows. Slno and Tadd change only when R_vn differs from
            ' the previous kept row, which assumes a voucher's rows arrive together. For vouchers
            ' A, A, B, Slno becomes 2 and Tadd becomes A's amount plus B's, while all three rows
            ' still reach the grid.
            If OPvn <> Trim(RnullS(DROW("R_vn"))) Then
                Slno += 1
                Tadd += rnull(DROW("R_AMT"))
            End If
            ' The values follow dt3's column order. Reverse charge is always "N" and the type is
            ' always "Regular". The rate is rounded to 2 places, and the taxable value is rounded
            ' to m_IDecpos places and padded to width 12.
            dt3.Rows.Add(RnullS(DROW("GSTIN")), RnullS(DROW("R_RN")), Format(DROW("R_BDT"), "dd-MMM-yy"), TransformN(rnull(DROW("R_AMT")), 12, m_IDecpos), Rqs(RnullS(DROW("sh_place"))), "N", "Regular", Math.Round(rnull(DROW("taxper")), 2), TransformN(Math.Round(rnull(DROW("in_amt")), m_IDecpos), 12, m_IDecpos))
            Tadj += rnull(DROW("in_amt"))
            OPvn = Trim(RnullS(DROW("r_vn")))
        Next

        RptView.DataSource = dt3
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        RptView.Columns("GSTIN").Width = 110
        RptView.Columns("GSTIN").HeaderText = "GSTIN/UIN of Supplier"

        RptView.Columns("BILLNO").Width = 110
        RptView.Columns("BILLNO").HeaderText = "Invoice Number"

        RptView.Columns("BDATE").Width = 110
        RptView.Columns("BDATE").HeaderText = "Invoice date"

        RptView.Columns("NET").Width = 110
        RptView.Columns("NET").HeaderText = "Invoice Value"
        RptView.Columns("NET").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("NET").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        ' Str puts a leading space before a positive number, which Trim removes, so m_IDecpos = 2
        ' gives the format "N2".
        RptView.Columns("NET").DefaultCellStyle.Format = "N" + Trim(Str(m_IDecpos))

        RptView.Columns("PLACE").Width = 110
        RptView.Columns("PLACE").HeaderText = "Place Of Supply"

        RptView.Columns("RCM").Width = 110
        RptView.Columns("RCM").HeaderText = "Reverse Charge"

        RptView.Columns("NET").Width = 110
        RptView.Columns("NET").HeaderText = "Invoice Value"

        RptView.Columns("TYP").Width = 110
        RptView.Columns("TYP").HeaderText = "Invoice Type"

        RptView.Columns("RATE").Width = 110
        RptView.Columns("RATE").HeaderText = "Rate"
        RptView.Columns("RATE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("RATE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("RATE").DefaultCellStyle.Format = "N2"

        RptView.Columns("NET").Width = 110
        RptView.Columns("NET").HeaderText = "Invoice Value"

        RptView.Columns("TXBLE").Width = 110
        RptView.Columns("TXBLE").HeaderText = "Taxable Value"
        RptView.Columns("TXBLE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TXBLE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TXBLE").DefaultCellStyle.Format = "N" + Trim(Str(m_IDecpos))

    End Sub

    Private Sub BtnGenerate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        ' Disabling the button blocks a second click while loading. Finally re-enables it even if
        ' Load_Details throws.
        BtnGenerate.Enabled = False
        Try
            Load_Details()
        Finally
            BtnGenerate.Enabled = True
        End Try
    End Sub

    Private Sub btnexit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Dispose()
    End Sub

    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens a visible Excel workbook with the title in row 1, grid headers in row 2 and grid rows
    ''' from row 3. Grid column J goes to sheet column J + 1.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim objExcel As Microsoft.Office.Interop.Excel.Application
        objExcel = New Microsoft.Office.Interop.Excel.Application


        Try
            Dim objBook As Microsoft.Office.Interop.Excel.Workbook = objExcel.Workbooks.Add

            Dim objSheet As Microsoft.Office.Interop.Excel.Worksheet
            objSheet = objBook.Worksheets(1)
            objExcel.Visible = True

            Dim i, J, k As Integer
            Dim Max_Row As Double = RptView.RowCount - 1
            Dim Max_Col As Double = Totcols

            With objSheet
                .Cells.Select()
                .Cells.Delete()
                .Cells(1, 1).value = "Summary of Suppliers From Registerd Suppliers B2B(3)"


                ' The loop runs to Totcols, but the pass where k equals Totcols is skipped. So
                ' with Totcols = 9, grid columns 0 to 8 fill sheet columns A to I.
                For k = 0 To Max_Col
                    If k = Totcols Then Continue For
                    .Cells(2, k + 1).Value = Me.RptView.Columns(k).HeaderText
                Next

                For i = 0 To Max_Row
                    For J = 0 To Max_Col
                        If J = Totcols Then Continue For
                        .Cells(i + 3, J + 1).value = RnullS(Me.RptView.Rows(i).Cells(J).Value)
                    Next


                    ' A row whose last report column holds "*" is set in bold.
                    If RnullS(RptView.Rows(i).Cells(Totcols - 1).Value) = "*" Then
                        .Rows(i + 3).Font.FontStyle = "Bold"
                    End If


                Next

                .Rows("1:1").Font.FontStyle = "Bold"
                .Rows("1:1").Font.Size = 10
                ' The range "2:1" covers rows 1 and 2.
                .Rows("2:1").Font.FontStyle = "Bold"
                .Rows("2:1").Font.Size = 10
                .Cells.Columns.AutoFit()
                .Cells.Select()
                .Cells.EntireColumn.AutoFit()
                .Cells(1, 1).Select()
            End With

        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            ' This only drops the reference. Excel stays open and visible so the user can work
            ' with the sheet.
            objExcel = Nothing
        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Search(0)
    End Sub


    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click
        ' "Next" continues from the row after the current one, so a current row is needed.
        If RptView.CurrentRow Is Nothing Then Exit Sub
        Search(RptView.CurrentRow.Index + 1)
    End Sub
    ' CSV of the grid with the Excel export's columns (0 to Totcols - 1), written to
    ' StartupPath/CSV/<form class>.csv.
    Private Sub BtnCsv_Click(ByVal sender As Object, ByVal e As EventArgs)
        WriteGridCsv(RptView, Totcols, Me.GetType().Name)
    End Sub
End Class
