' A Windows form that builds a GST B2B sales report for one firm and a date range, shows it in the
' RptView grid and exports it to Excel or CSV. Load_Details fetches rows from the sales-report
' helper, filters them by the rate option and GSTIN box, and copies them into a twelve-column
' DataTable bound to the grid. While doing so it keeps running totals in form fields.
' CmdExcel_Click and the CSV button read those totals and Totcols, so they only give meaningful
' output after Generate has run. Search moves the grid selection to matching text.
Imports Excel = Microsoft.Office.Interop.Excel

Public Class GSTR1B2B
    Dim Csrdata As ClassSalesReport = New ClassSalesReport()
    Dim Csrdatafn As ClassSalesReportfn = New ClassSalesReportfn()
    Dim Userdata As ClassUser = New ClassUser()
    Dim UserdataFn As ClassUserFn = New ClassUserFn()

    ''' <summary>
    ''' Running totals filled by Load_Details and written to the Excel summary rows. Slno counts
    ''' invoices, Tadd sums sh_net once per invoice, Tadj sums sd_amt and Tless sums sd_cess over
    ''' every row kept.
    ''' </summary>
    Dim Tadd, Tless, Slno, Tadj As Double
    ''' <summary>
    ''' Number of data columns in the grid's table; zero until a report has been generated, and both
    ''' exports size their column loops with it.
    ''' </summary>
    Dim Totcols As Integer
    Dim Tcoi As Double

    Public Sub New()
        InitializeComponent()
        ' Wired here because BtnCsv_Click has no Handles clause.
        AddHandler BtnCsv.Click, AddressOf BtnCsv_Click
    End Sub

    Public Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub
    ''' <summary>
    ''' Scans from row R to the last row, checking columns 0 to 6 in order for a case-insensitive
    ''' substring match of Txtsrch in a visible cell. The first match becomes the current cell and
    ''' the scan stops; any exception is swallowed, so a failed search leaves the selection as it
    ''' was.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Try
            Dim Rw As Integer
            Dim Cl As Integer
            Dim I As Integer = 0
            For Rw = R To RptView.Rows.Count - 1
                For Cl = 0 To 6
                    If RnullS(RptView.Item(Cl, Rw).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) And RptView.Item(Cl, Rw).Visible = True Then
                        RptView.Rows(Rw).Cells(Cl).Selected = True
                        Application.DoEvents()
                        RptView.CurrentCell = RptView.Rows(Rw).Cells(Cl)
                        I = 1
                        Exit For
                    End If
                Next
                If I = 1 Then Exit For
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills Ctl with the names of files in StartupPath/Reports that match the pattern Fl. Mid
    ''' strips the folder prefix; for example, with a 20-character prefix and a 30-character path it
    ''' keeps characters 21 to 30.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        Dim sFiles() As String = System.IO.Directory.GetFiles(Application.StartupPath & "/Reports", Fl)
        Ctl.Items.Clear()
        Dim F As String
        For Each F In sFiles
            If System.IO.File.Exists(F) Then
                Dim Len_Renamed As Integer = Len(F)
                Dim Len2 As Integer = Len(Application.StartupPath & "/Reports/")
                Ctl.Items.Add(Mid(F, Len2 + 1, Len_Renamed - Len2))
            End If
        Next
    End Sub

    Private Sub SalesCashReg_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Sizes the form to the screen's working area and lays out the panels relative to it. It then
    ''' loads the firm list, which Load_Details needs because it reads the firm code from the
    ''' selected item's text.
    ''' </summary>
    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Size = Screen.PrimaryScreen.WorkingArea.Size

        PanelMain.Width = Me.Width - 35
        PanelMain.Height = Me.Height - 150
        ' Centres the panel vertically and shifts it up 15 pixels; for example, a form height of
        ' 800 and a panel height of 650 give a Top of 60.
        PanelMain.Top = (Me.Height - PanelMain.Height) / 2 - 15
        PanelMain.Left = (Me.Width - PanelMain.Width) / 2
        PanelBottom.Top = PanelMain.Bottom - (PanelBottom.Height + 65)
        RptView.Height = PanelMain.Height - PanelBottom.Height - 15
        RptView.Width = PanelMain.Width - 15
        PanelBottom.Width = PanelMain.Width - 15
        GetFirm(CmbFirm)
        CmbFirm.SelectedIndex = 0
        Clearall()
    End Sub
    Public Sub Load_Details()
        Dim Trtran As New DataTable
        Dim dt As New DataTable
        Dim Dr As DataRow
        Totcols = 0
        Dim kk As Integer = 0
        Dim b2cnum As String = ""
        Dim ftype As String = ""
        Dim vinvtyp As String = ""
        dt = New DataTable
        dt.Clear()
        Trtran = New DataTable
        Trtran.Clear()
        ' The firm code is the single character at position 52 of the combo text. This call runs
        ' before the fetch and uses the same dates and firm.
        Csrdatafn.CreateGstSale(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        dt.Columns.Add(New DataColumn("GSTIN", GetType(String)))
        dt.Columns.Add(New DataColumn("NAME", GetType(String)))
        dt.Columns.Add(New DataColumn("BILLNO", GetType(String)))
        dt.Columns.Add(New DataColumn("BDATE", GetType(String)))
        dt.Columns.Add(New DataColumn("NET", GetType(String)))
        dt.Columns.Add(New DataColumn("PLACE", GetType(String)))
        dt.Columns.Add(New DataColumn("RCM", GetType(String)))
        dt.Columns.Add(New DataColumn("TYP", GetType(String)))
        dt.Columns.Add(New DataColumn("EGSTN", GetType(String)))
        dt.Columns.Add(New DataColumn("RATE", GetType(String)))
        dt.Columns.Add(New DataColumn("TXBLE", GetType(String)))
        dt.Columns.Add(New DataColumn("CESS", GetType(String)))
        ' Must equal the number of columns added above, because both exports use it as the column
        ' count.
        Totcols = 12

        ' Totals are reset on each run so repeated Generate clicks do not add up.
        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0
        Dim Srno As Double = 0
        Dim Bill As String = ""
        Dim Bank As String = ""
        Dim TTyp As String = ""
        Dim Billed As Boolean = False
        Trtran = New DataTable
        Trtran.Clear()
        RptView.DataSource = Nothing
        Csrdatafn.GetRptGstR1B2B(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), Trtran)
        For Each Dr In Trtran.Rows
            ' Optzero keeps only zero-rate rows and OptOth keeps only non-zero rows; with neither
            ' checked, every rate is kept.
            If Optzero.Checked = True And rnull(Dr("sd_stper")) <> 0 Then
                Continue For
            End If
            If OptOth.Checked = True And rnull(Dr("sd_stper")) = 0 Then
                Continue For
            End If
            ' A non-blank GSTIN box keeps only rows whose trimmed CU_TIN is exactly equal to it.
            If Len(Trim(TxtGstin.Text)) <> 0 Then
                If Trim(RnullS(Dr("CU_TIN"))) <> Trim(TxtGstin.Text) Then
                    Continue For
                End If
            End If
            ' Rows are per rate line, so an invoice is counted and its sh_net added only when
            ' sh_no differs from the previous kept row. Bill 101 with a 5% line and a 12% line
            ' therefore adds one invoice and one net value. This assumes that the lines of a bill
            ' arrive next to each other.
            If Bill <> Trim(RnullS(Dr("sh_no"))) Then
                Slno = Slno + 1
                Tadd = Tadd + rnull(Dr("sh_net"))
            End If

            TTyp = RnullS(Dr("sh_typ"))
            ' With ChkVer checked, the type text "Regular" is shown as "Regular B2B"; other types
            ' pass through unchanged.
            If ChkVer.Checked = True Then
                If TTyp = "Regular" Then
                    TTyp = "Regular B2B"
                End If
            End If

            ' Money values are added as text produced by TransformN with m_IDecpos decimals, and
            ' the rate is rounded to two places.
            dt.Rows.Add(RnullS(Dr("CU_TIN")), Rqs(RnullS(Dr("CU_NM"))), RnullS(Dr("SH_NO")), Format(Dr("SH_DT"), "dd-MMM-yy"), TransformN(rnull(Dr("sh_net")), 12, m_IDecpos, False, ""), Rqs(RnullS(Dr("sh_place"))), RnullS(Dr("sh_revch")), TTyp, RnullS(Dr("ecomgstn")), Math.Round(rnull(Dr("sd_stper")), 2), TransformN(Math.Round(rnull(Dr("sd_amt")), m_IDecpos), 12, m_IDecpos, False, ""), TransformN(Math.Round(rnull(Dr("sd_cess")), m_IDecpos), 12, m_IDecpos, False, ""))

            ' The totals use the raw amounts rather than the rounded, formatted ones, so the Excel
            ' summary can differ slightly from a sum of the shown cells.
            Tless = Tless + rnull(Dr("sd_cess"))
            Tadj = Tadj + rnull(Dr("sd_amt"))
            Bill = Trim(RnullS(Dr("sh_no")))

        Next

        ' When checked, a second set of rows is prepared and appended after the sales rows.
        ' ChkClaim passes "C" to the fetch, otherwise an empty string.
        If Chkpret.Checked = True Then
            Csrdatafn.CreateGstPret(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), m_mthbase, "")
            Trtran = New DataTable
            Trtran.Clear()
            Csrdatafn.GetRptGstR1B2Bpret(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), Trtran, IIf(ChkClaim.Checked = True, "C", ""))
            For Each Dr In Trtran.Rows
                ' Bill carries over from the last sales row and is compared with the unprefixed
                ' sh_no. As a result, a first row here with the same number is not counted again.
                If Bill <> Trim(RnullS(Dr("sh_no"))) Then
                    Slno = Slno + 1
                    Tadd = Tadd + rnull(Dr("sh_net"))
                End If
                ' The invoice number gets a "D" prefix so these rows stand apart from sales
                ' invoices in the grid.
                dt.Rows.Add(RnullS(Dr("CU_TIN")), Rqs(RnullS(Dr("CU_NM"))), "D" & Trim(RnullS(Dr("SH_NO"))), Format(Dr("SH_DT"), "dd-MMM-yy"), TransformN(rnull(Dr("sh_net")), 12, m_IDecpos, False, ""), Rqs(RnullS(Dr("sh_place"))), RnullS(Dr("sh_revch")), RnullS(Dr("sh_typ")), RnullS(Dr("ecomgstn")), Math.Round(rnull(Dr("sd_stper")), 2), TransformN(Math.Round(rnull(Dr("sd_amt")), m_IDecpos), 12, m_IDecpos, False, ""), TransformN(Math.Round(rnull(Dr("sd_cess")), m_IDecpos), 12, m_IDecpos, False, ""))

                Tless = Tless + rnull(Dr("sd_cess"))
                Tadj = Tadj + rnull(Dr("sd_amt"))
                Bill = Trim(RnullS(Dr("sh_no")))

            Next
        End If


        ' The table is bound only after all rows are added, and the column settings below look up
        ' columns by the DataTable names.
        RptView.DataSource = dt

        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White


        RptView.Columns("GSTIN").Width = 110
        RptView.Columns("GSTIN").HeaderText = "GSTIN/UIN of Recipient"

        RptView.Columns("NAME").HeaderText = "Receiver Name"

        RptView.Columns("BILLNO").Width = 110
        RptView.Columns("BILLNO").HeaderText = "Invoice Number"

        RptView.Columns("BDATE").Width = 110
        RptView.Columns("BDATE").HeaderText = "Invoice date"

        RptView.Columns("NET").Width = 110
        RptView.Columns("NET").HeaderText = "Invoice Value"
        RptView.Columns("NET").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("NET").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        ' The format string "N" plus the decimal count gives, for example, "N2"; Trim removes the
        ' leading space that Str puts before a positive number.
        RptView.Columns("NET").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

        RptView.Columns("PLACE").Width = 110
        RptView.Columns("PLACE").HeaderText = "Place Of Supply"
        RptView.Columns("RCM").Width = 110
        RptView.Columns("RCM").HeaderText = "Reverse Charge"
        RptView.Columns("NET").Width = 110
        RptView.Columns("NET").HeaderText = "Invoice Value"
        RptView.Columns("TYP").Width = 110
        RptView.Columns("TYP").HeaderText = "Invoice Type"
        RptView.Columns("EGSTN").Width = 110
        RptView.Columns("EGSTN").HeaderText = "E-Commerce GSTIN"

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
        RptView.Columns("TXBLE").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

        RptView.Columns("CESS").Width = 110
        RptView.Columns("CESS").HeaderText = "Cess Amount"
        RptView.Columns("CESS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("CESS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("CESS").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

    End Sub

    ''' <summary>
    ''' The button is disabled while the report loads, and Finally re-enables it even if loading
    ''' throws.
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
        Me.Dispose()
    End Sub

    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Starts a new visible Excel instance and writes a title in row 1, summary captions in row 2,
    ''' the totals in row 3, grid headers in row 4 and grid rows from row 5 down.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim APPL As Excel.Application
        APPL = New Excel.Application
        Try
            Dim WB As Excel.Workbook
            Dim WS As Excel.Worksheet

            WB = APPL.Workbooks.Add()
            WS = WB.Worksheets(1)

            Dim Col As Integer
            Dim row As Integer
            APPL.Visible = True
            ' RowCount - 1 is used as an inclusive upper bound, so every grid row is written.
            Dim R1 As Double = RptView.RowCount - 1
            Dim C1 As Double = Totcols
            With WS
                .Cells.Select()
                .Cells.Delete()
                .Cells(1, 1).value = "Summary for B2B(4)"
                .Cells(2, 1).value = "No. of Receipients"
                .Cells(2, 2).value = "No. of Invoices"
                .Cells(2, 4).value = "Total Invoice Value"
                .Cells(2, 10).value = "Total Taxable Value"
                .Cells(2, 11).value = "Total Cess"

                .Cells(3, 2).value = Slno
                .Cells(3, 4).value = Tadd
                .Cells(3, 10).value = Tadj

                .Cells(3, 11).value = Tless
                ' The loop runs to Totcols inclusive but skips Col = Totcols, so grid columns 0 to
                ' 11 go to sheet columns 1 to 12.
                For Col = 0 To C1
                    If Col <> Totcols Then
                        .Cells(4, Col + 1).Value = RptView.Columns(Col).HeaderText
                    End If
                Next

                For row = 0 To R1

                    For Col = 0 To C1
                        If Col <> Totcols Then
                            .Cells(row + 5, Col + 1).value = RptView.Rows(row).Cells(Col).Value
                        End If

                    Next
                    ' A row whose last column holds "*" is made bold.
                    If RnullS(RptView.Rows(row).Cells(Totcols - 1).Value) = "*" Then
                        .Rows(row + 5).Font.FontStyle = "Bold"
                    End If
                Next
                .Rows("1:1").Font.FontStyle = "Bold"
                .Rows("1:1").Font.Size = 10

                ' The range "2:1" spans sheet rows 1 and 2, and likewise "3:1" and "4:1" start at
                ' row 1, so row 1 is restyled with each following row.
                .Rows("2:1").Font.FontStyle = "Bold"
                .Rows("2:1").Font.Size = 10

                .Rows("3:1").Font.FontStyle = "Bold"
                .Rows("3:1").Font.Size = 10

                .Rows("4:1").Font.FontStyle = "Bold"
                .Rows("4:1").Font.Size = 10

                .Cells.Columns.AutoFit()
                .Cells.Select()
                .Cells.EntireColumn.AutoFit()
                .Cells(1, 1).select()

            End With
        Catch ex As Exception
            ' On failure, the error text is shown and the sheet is left as far as it got; Finally
            ' only drops the reference, so Excel stays open for the user.
            MsgBox(Err.Description)
        Finally
            APPL = Nothing
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Starts the search from the first row.
        Search(0)
    End Sub

    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click
        ' With no current row, there is no start point for a next search.
        If RptView.CurrentRow Is Nothing Then Exit Sub
        Search(RptView.CurrentRow.Index + 1)
    End Sub

    ' CSV of the grid with the Excel export's columns (0 to Totcols - 1), written to
    ' StartupPath/CSV/<form class>.csv.
    Private Sub BtnCsv_Click(ByVal sender As Object, ByVal e As EventArgs)
        WriteGridCsv(RptView, Totcols, Me.GetType().Name)
    End Sub
End Class
