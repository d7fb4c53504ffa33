' Shows purchase GST invoices for a date range and firm, either as an on-screen grid or as a
' Crystal report, and can export the grid to Excel and search it. Load_Details fetches detail
' lines and folds consecutive lines with the same invoice key into one grid row per invoice.
' View_SalesManWise instead hands the fetched table straight to a report file chosen from the
' Reports folder. CmdExcel_Click and Search both read the grid that Load_Details filled, so
' Generate has to run before they have anything to work on.
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Office.Interop

Public Class PurchaseGstRega2
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn
    Dim Tadd As Double
    Dim Tless As Double
    Dim Slno As Double
    Dim Tadj As Double
    ''' <summary>
    ''' Column count of the grid table built in Load_Details, set to 13 there; the column formatting
    ''' loop, Calc_Total and the Excel export all use it as their column bound.
    ''' </summary>
    Dim Totcols As Integer
    Dim Tcoi As Double

    ''' <summary>
    ''' Called from the load handler so both date pickers start on today, giving a one-day range
    ''' until the user changes them.
    ''' </summary>
    Public Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        ' To get the all Rpt files inside the Reports folder and fill in the combobox
        Dim fileEntries As String() = IO.Directory.GetFiles(Application.StartupPath & "/" & "Reports", Fl)
        Dim fileName As String
        Ctl.Items.Clear()

        For Each fileName In fileEntries
            Dim l As Integer
            Dim T As Integer
            If IO.File.Exists(fileName) = True Then
                l = Len(fileName)
                ' Length of the folder prefix that GetFiles puts in front of each match; for a
                ' 6-character startup path the prefix is 15 characters, so Mid from position 16
                ' leaves only the file name for the combo.
                T = Len(Application.StartupPath & "/" & "Reports/")
                Ctl.Items.Add(Mid(fileName, T + 1, l - T))
            End If
        Next

    End Sub

    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub
    ''' <summary>
    ''' Sizes the form to the screen's working area, then places the main panel, the bottom panel
    ''' and the grid relative to it before filling the combos.
    ''' </summary>
    Private Sub Salesmanwise_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Size = Screen.PrimaryScreen.WorkingArea.Size

        PanelMain.Width = Me.Width - 35
        PanelMain.Height = Me.Height - 150
        PanelMain.Top = ((Me.Height - PanelMain.Height) / 2) - 15
        PanelMain.Left = (Me.Width - PanelMain.Width) / 2

        PanelBottom.Top = PanelMain.Bottom - (PanelBottom.Height + 65)
        RptView.Height = PanelMain.Height - PanelBottom.Height - 15
        RptView.Width = PanelMain.Width - 15
        PanelBottom.Width = PanelMain.Width - 15

        Call GetFirm(CmbFirm)
        CmbFirm.SelectedIndex = 0
        Clearall()

        Call Get_Rpt(CmbRpt, "GSTPURCHASEREGBILL*.RPT")
        CmbRpt.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' The button stays disabled while the report is built, which stops repeat clicks from opening
    ''' several viewers.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BtnPrint.Enabled = False
        Call View_SalesManWise()
        BtnPrint.Enabled = True
    End Sub
   
    ''' <summary>
    ''' Builds the grid by walking the fetched lines in order and emitting one row when the invoice
    ''' key changes, plus one after the loop for the last invoice.
    ''' </summary>
    Public Sub Load_Details()

        Dim DtaSale As New DataTable
        Dim Dta As New DataTable

        Dim TBAMT As Double
        Dim TCGAMT As Double
        Dim TSGAMT As Double
        Dim TIGAMT As Double
        Dim GAmt As Double
        Dim Sno As Integer
        Dim insurance, ggivfull, tstkin As Double

        TBAMT = 0
        TIGAMT = 0
        TCGAMT = 0
        TSGAMT = 0
        GAmt = 0
        Totcols = 0
        Sno = 0

        Dim prevbillno As String
        Dim Rcptbillno As String
        Dim Cash_pay_rcpt As Double
        Dim slman As String
        Dim currbillno As String
        Dim flg As Boolean


        '00 "GSTIN of supplier", 
        '01 "Trade/Legal name", 
        '02 "Type of inward supplies", 
        '03 "Document type", 
        '04 "Document number", 
        '05 "Document date", 
        '06 "Taxable value (₹)",
        '07 "Total tax (₹)", 
        '08 "Integrated tax (₹)", 
        '09 "Central tax (₹)", 
        '10 "State/ UT tax (₹)", 
        '11 "Cess (₹)"

        Dim dtae As String = ""
        Dim pname As String = ""
        Dim gstin As String = ""


        Dta = New DataTable
        Dta.Clear()
        DtaSale = New DataTable
        DtaSale.Clear()

        ' The firm is passed as the single character at position 52 of the combo text, while
        ' positions 1 to 50 hold the firm name shown in headings. CreateGstPurchase runs before
        ' each fetch, here and in View_SalesManWise, with the same dates, firm character and B/I
        ' choice.
        Csrdatafn.CreateGstPurchase(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid$(CmbFirm.Text, 52, 1), m_mthbase, IIf(ChkBdt.Checked = True, "B", "I"))
        '-----------------------------------------------------------------------------------

        Dta.Columns.Add(New System.Data.DataColumn("GSTIN", GetType(String)))
        Dta.Columns.Add(New System.Data.DataColumn("Name", GetType(String)))
        Dta.Columns.Add(New System.Data.DataColumn("Type", GetType(String)))
        Dta.Columns.Add(New System.Data.DataColumn("DType", GetType(String)))
        Dta.Columns.Add(New System.Data.DataColumn("BillNo", GetType(String)))
        Dta.Columns.Add(New System.Data.DataColumn("Date", GetType(String)))

        Dta.Columns.Add(New System.Data.DataColumn("Taxable", GetType(String)))
        Dta.Columns.Add(New System.Data.DataColumn("Tax", GetType(String)))
        Dta.Columns.Add(New System.Data.DataColumn("igst", GetType(String)))
        Dta.Columns.Add(New System.Data.DataColumn("cgst", GetType(String)))
        Dta.Columns.Add(New System.Data.DataColumn("sgst", GetType(String)))
        Dta.Columns.Add(New System.Data.DataColumn("Cess", GetType(String)))

        Dta.Columns.Add(New System.Data.DataColumn("s_flg", GetType(String)))

        '-----------------------------------------------------------------------------

        Totcols = 13
        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0

        currbillno = 0
        Rcptbillno = ""
        slman = ""
        flg = 0
        '----------------------------------------------------------------------------

        DtaSale = New DataTable
        DtaSale.Clear()

        RptView.DataSource = Nothing

        ' Fills DtaSale with one row per invoice line; the grouping below assumes lines of the
        ' same invoice arrive next to each other.
        Csrdatafn.GetRptGstPurchasegrid(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid$(CmbFirm.Text, 52, 1), DtaSale, IIf(ChkBdt.Checked = True, "B", "I"))

        '-----------------------------------------------------------------------------
        Dim shbilltot As Double = 0
        Dim sdeigst As Double = 0
        Dim sdecgst As Double = 0
        Dim sdesgst As Double = 0
        Dim sdampt As Double = 0
        '-----------------------------------------------------------------------------
        For Each dsrow As DataRow In DtaSale.Rows


            ' On the first line flg is still False, so nothing is flushed. For example, lines
            ' A(100, cgst 9, sgst 9), A(50, cgst 4.5, sgst 4.5), B(...) produce one row for A with
            ' taxable 150 and total tax 27 when B is reached.
            If currbillno <> RnullS(dsrow("ino")) And flg Then


                ' Invoices whose taxable total is zero are dropped here. The final invoice,
                ' written after the loop, has the same check.
                If shbilltot <> 0 Then
                    '-----------------------------------------------------------------------------


                    Slno = Slno + 1

                    Dta.Rows.Add(gstin, pname, "B2B", "Invoice", Rcptbillno, dtae, TransformN(shbilltot, 15, 2), TransformN(sdeigst + sdecgst + sdesgst, 15, 2), TransformN(sdeigst, 15, 2), TransformN(sdecgst, 15, 2), TransformN(sdesgst, 15, 2), TransformN(sdampt, 15, 2))

                    '-----------------------------------------------------------------------------
                End If

                ' The per-invoice sums restart here so the next invoice's lines are not added to
                ' the one just written.
                shbilltot = 0
                sdeigst = 0
                sdecgst = 0
                sdesgst = 0
                sdampt = 0

                Tadd = Tadd + ggivfull
                Tless = Tless + insurance
                Tcoi = Tcoi + tstkin
                Rcptbillno = ""
                slman = ""
            End If

            ' The key of the line just read becomes the comparison value for the next line.
            currbillno = RnullS(dsrow("ino"))
            flg = 1

            '-----------------------------------------------------------------------------

            dtae = Format(rNullD(dsrow("sh_dt")), "dd/MM/yyyy")
            ' Date, number, GSTIN and name are overwritten on every line, so the row written for
            ' an invoice carries the values from its last line.
            Rcptbillno = Trim(RnullS(dsrow("sh_no")))

            gstin = Trim(RnullS(dsrow("cu_tin")))
            pname = Trim(RnullS(dsrow("sh_name")))

            '-----------------------------------------------------------------------------

            shbilltot = shbilltot + rnull(dsrow("sd_amt"))
            ' Per-invoice sums feed the grid row; the T*AMT totals below run across the whole
            ' range and are not reset per invoice.
            sdesgst = sdesgst + rnull(dsrow("sd_sgstamt"))
            sdecgst = sdecgst + rnull(dsrow("sd_cgstamt"))
            sdeigst = sdeigst + rnull(dsrow("sd_igstamt"))

            '-----------------------------------------------------------------------------

            TBAMT = TBAMT + rnull(dsrow("sd_amt"))
            TSGAMT = TSGAMT + rnull(dsrow("sd_sgstamt"))
            TCGAMT = TCGAMT + rnull(dsrow("sd_cgstamt"))
            TIGAMT = TIGAMT + rnull(dsrow("sd_igstamt"))

            ' Only the last line's value is kept, and it is added into Tcoi when the invoice
            ' changes.
            tstkin = rnull(dsrow("sh_coi"))

            '-----------------------------------------------------------------------------
        Next


        ' Slno is raised once per added row, so Slno - 1 is the index of the last grid row.
        ' Flushes the last invoice unless its taxable total is zero.
        If shbilltot <> 0 Then
            Slno = Slno + 1
            Dta.Rows.Add(gstin, pname, "B2B", "Invoice", Rcptbillno, dtae, TransformN(shbilltot, 15, 2), TransformN(sdeigst + sdecgst + sdesgst, 15, 2), TransformN(sdeigst, 15, 2), TransformN(sdecgst, 15, 2), TransformN(sdesgst, 15, 2), TransformN(sdampt, 15, 2))
        End If

        '-----------------------------------------------------------------------------
        prevbillno = ""
        Cash_pay_rcpt = 0
        Tadd = Tadd + ggivfull
        Tless = Tless + insurance
        Tcoi = Tcoi + tstkin
        Tadd = Tadd + ggivfull
        Tless = Tless + insurance
        Tcoi = Tcoi + tstkin
        ' Binding happens after the table is complete; the header, width and alignment settings
        ' below need the bound columns to exist.
        Me.RptView.DataSource = Dta
        Me.RptView.EnableHeadersVisualStyles = False
        Me.RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        Me.RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        RptView.ReadOnly = True
        ' s_flg is a marker column: Calc_Total and the Excel export treat a value of "*" as a row
        ' to highlight.
        RptView.Columns("s_flg").Visible = False

        RptView.Columns("GSTIN").Width = 120
        RptView.Columns("GSTIN").HeaderText = "GSTIN of supplier"
        RptView.Columns("Name").HeaderText = "Trade/Legal name"
        RptView.Columns("Type").HeaderText = "Type of inward supplies"
        RptView.Columns("DType").HeaderText = "Document type"
        RptView.Columns("BillNo").HeaderText = "Document number"
        RptView.Columns("Date").HeaderText = "Document date"

        RptView.Columns("Taxable").HeaderText = "Taxable value (₹)"
        RptView.Columns("Taxable").Width = 120
        RptView.Columns("Tax").HeaderText = "Total tax (₹)"
        RptView.Columns("Tax").Width = 120
        RptView.Columns("igst").HeaderText = "Integrated tax (₹)"
        RptView.Columns("igst").Width = 120
        RptView.Columns("cgst").HeaderText = "Central tax (₹)"
        RptView.Columns("cgst").Width = 120
        RptView.Columns("sgst").HeaderText = "State/ UT tax (₹)"
        RptView.Columns("sgst").Width = 120
        RptView.Columns("Cess").HeaderText = "Cess (₹)"
        RptView.Columns("Cess").Width = 120

        RptView.Columns("Date").Width = 80
        ' Columns 6 to 12 include s_flg. This loop runs after the width lines above, so its width
        ' of 90 replaces the 120 set there.
        For C As Integer = 6 To Totcols - 1
            RptView.Columns(C).HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns(C).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            ' Number format uses m_IDecpos decimals, for example "N2" when it is 2.
            RptView.Columns(C).DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
            RptView.Columns(C).Width = 90
        Next C


    End Sub
    ''' <summary>
    ''' Paints every cell of each row whose s_flg is "*" with a steel blue background, white text
    ''' and bold font, matching the header style.
    ''' </summary>
    Private Sub Calc_Total()
        Dim Ro As DataGridViewRow

        For Each Ro In RptView.Rows
            If (RnullS(RptView.Rows(Ro.Index).Cells("s_flg").Value) = "*") Then
                For T As Integer = 0 To Totcols - 1
                    RptView.Rows(Ro.Index).Cells(T).Style.BackColor = Color.SteelBlue
                    RptView.Rows(Ro.Index).Cells(T).Style.ForeColor = Color.White
                    RptView.Rows(Ro.Index).Cells(T).Style.Font = New Font(RptView.Font, FontStyle.Bold)
                Next T
            End If
        Next
    End Sub
    ''' <summary>
    ''' Report path: same date, firm and B/I inputs as the grid, but the fetched table is bound
    ''' directly to the selected .rpt file instead of being grouped in code.
    ''' </summary>
    Public Sub View_SalesManWise()
        Dim Rpview As New Rpt_Viewer()
        Dim RpPcash As New ReportDocument
        Dim Dta As DataTable
        Dim Dtb As DataTable
        Dta = New DataTable
        Dtb = New DataTable
        '-----------------------------------------------------------------------------------
        Csrdatafn.CreateGstPurchase(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid$(CmbFirm.Text, 52, 1), m_mthbase, IIf(ChkBdt.Checked = True, "B", "I"))
        '-----------------------------------------------------------------------------------
        Csrdatafn.GetRptGstpurchase(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid$(CmbFirm.Text, 52, 1), Dtb, IIf(ChkBdt.Checked = True, "B", "I"))
        '-----------------------------------------------------------------------------------
        RpPcash.Load(Application.StartupPath & "/" & "Reports/" & CmbRpt.Text)
        RpPcash.SetDataSource(Dtb)
        ' The report expects parameters named Firm and Hdg; loading a report file without them
        ' makes these calls fail.
        RpPcash.SetParameterValue("Firm", Trim(Mid$(CmbFirm.Text, 1, 50)))
        RpPcash.SetParameterValue("Hdg", Trim("Purchase Register from " & DtpFr.Text & " to " & DtpTo.Text))
        Rpview.CrptV.ReportSource = RpPcash
        Rpview.Show()

        '-----------------------------------------------------------------------------------

    End Sub
    ''' <summary>
    ''' Disabled during the rebuild so a second click cannot start another fetch.
    ''' </summary>
    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        BtnGenerate.Enabled = False
        Call Load_Details()
        BtnGenerate.Enabled = True
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Disposing the form closes it without any prompt.
        Me.Dispose()
    End Sub

    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Writes three heading lines, the grid headers in row 4 and the grid data from row 5, leaving
    ''' out the last column (s_flg). A new Excel instance is started and made visible on every
    ''' export.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim m As Short
        Dim iCol, iRow, cI As Integer
        Dim col As Short

        Dim XL As New Excel.Application


        Try
            Dim XLBOOK As Excel.Workbook = XL.Workbooks.Add
            Dim XLSHEET As Excel.Worksheet = XLBOOK.Worksheets(1)
            XL.Visible = True

            'its  for header
            col = RptView.RowCount - 1
            ' col and m are last indexes, for rows and columns, so the loops below include them.
            m = Totcols - 1

            With XLSHEET
                .Cells.Select()
                .Cells.Delete()

                ' Firm name only, the first 50 characters of the combo text; the heading month
                ' comes from the To date.
                .Cells(1, 1).value = Mid(CmbFirm.Text, 1, 50)
                .Cells(2, 1).value = m_sFirmAdd
                .Cells(3, 1).value = "DETAILS OF PURCHASES MADE (GOODS AND SERVICES RECEIVED) DURING " & Format(Me.DtpTo.Value, "MMM-yyyy")

                ' The check skips index Totcols - 1, the s_flg column, so the sheet gets 12
                ' columns.
                For iCol = 0 To m
                    If (iCol <> Totcols - 1) Then
                        .Cells(4, iCol + 1).Value = Trim(RptView.Columns(iCol).HeaderText)
                    End If
                Next iCol
                ' the write the Report data in the Excel sheet
                For iRow = 0 To col
                    For cI = 0 To m
                        If (cI <> Totcols - 1) Then
                            ' Grid row iRow goes to sheet row iRow + 5, below the three heading
                            ' rows and the header row.
                            .Cells(iRow + 5, cI + 1).value = Trim(RptView.Rows(iRow).Cells(cI).Value)
                        End If
                    Next cI

                    ' A "*" in s_flg makes the whole sheet row bold.
                    If (RnullS(RptView.Rows(iRow).Cells(Totcols - 1).Value) = "*") Then
                        .Rows((iRow + 5)).Font.FontStyle = "Bold"
                    End If
                Next iRow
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
            ' Any COM or data error during export is reported in a message box and the export
            ' stops.
            MsgBox(Err.Description)
        Finally
            XL = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Scans rows from index R to the end, checking columns 0 to 6 for a case-insensitive substring
    ''' match with the search text, and selects the first hit. Errors are swallowed, so a bad index
    ''' or empty grid just does nothing.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Dim ColIndex As Integer
        Dim RowIndex As Integer
        Dim LastRow As Integer

        Dim bSearch As Boolean

        Try

            bSearch = False

            LastRow = RptView.Rows.Count - 1

            For RowIndex = R To LastRow
                For ColIndex = 0 To 6
                    ' Hidden cells are skipped even when their text matches.
                    If (RnullS(RptView.Item(ColIndex, RowIndex).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) And RptView.Item(ColIndex, RowIndex).Visible = True) Then

                        RptView.Rows(RowIndex).Cells(ColIndex).Selected = True
                        ' DoEvents lets the grid repaint the selection before the current cell
                        ' moves to it.
                        System.Windows.Forms.Application.DoEvents()
                        RptView.CurrentCell = RptView.Rows(RowIndex).Cells(ColIndex)
                        bSearch = True
                        Exit For
                    End If
                Next ColIndex
                If bSearch = True Then Exit For
            Next RowIndex
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call Search(0)
    End Sub

    ''' <summary>
    ''' Continues from the row after the current one, so repeated clicks step through matches; with
    ''' no current row it starts from the top.
    ''' </summary>
    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click
        If RptView.CurrentRow Is Nothing Then
            Call Search(0)
        Else
            Call Search(RptView.CurrentRow.Index + 1)
        End If
    End Sub
End Class
