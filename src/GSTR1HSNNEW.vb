' Builds an HSN-wise GST summary grid for a chosen firm and date range from sales, net sales,
' sales returns or purchases, and exports it to Excel or CSV. Load_Details first calls a Create
' method on Csrdatafn for the chosen option, then a matching GetRptGstR1HSN method that fills a
' detail table. It copies each detail row into a string-typed table bound to RptView and adds its
' amounts to the form-level totals. CmdExcel_Click reads those totals and Totcols, so Generate has
' to run before an export is meaningful. Search walks the bound grid to find and select text.
Imports System.Data
Imports System.Windows.Forms
Public Class GSTR1HSNNEW
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn
    ''' <summary>
    ''' Running totals filled by Load_Details and written to the Excel summary row. They are reset
    ''' on every generate. Tadd sums sd_tot, Tless sums sd_cess, Tadj sums the taxable sd_amt, and
    ''' the three tax fields sum their matching GST amounts.
    ''' </summary>
    Dim Tadd, Tless As Double
    Dim Slno, Tadj, Tsgst, Tigst, Tcgst As Double
    ''' <summary>
    ''' Count of report columns. It stays 0 until Load_Details sets it to 11, and the Excel and CSV
    ''' exports use it as their column bound.
    ''' </summary>
    Dim Totcols As Integer
    Dim Tcoi As Double
    Public Sub Clearall()
        ' Called from the Load handler, so both date pickers start on today's date.
        Me.DtpFr.Value = Date.Today
        Me.DtpTo.Value = Date.Today
    End Sub
    ''' <summary>
    ''' Starting at row R, this scans only grid columns 0 to 6 of each row for a visible cell whose
    ''' text contains Txtsrch, ignoring case. It selects the first match, makes it the current cell
    ''' and stops. Because R moves on to the next row, a search resumed from a row after the current
    ''' one never finds a second hit in the same row. Any exception is swallowed.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Try
            Dim flg As Integer = 0
            Dim C, R1 As Integer
            For R = R To RptView.Rows.Count - 1
                For C = 0 To 6
                    If RnullS((RptView(C, R).Value)).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) And RptView(C, R).Visible = True Then
                        RptView.Rows(R).Cells(C).Selected = True
                        ' DoEvents lets the selection repaint before the current cell moves to the
                        ' match.
                        Application.DoEvents()
                        RptView.CurrentCell = RptView.Rows(R).Cells(C)
                        flg = 1
                        Exit For
                    End If
                Next
                If flg = 1 Then Exit For
            Next
            Exit Sub
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills Ctl with the names of files in StartupPath/Reports that match the pattern Fl.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        'Loading Reports From Reports Folder for tagging with Tables

        Dim strReportList() As String = IO.Directory.GetFiles(System.Windows.Forms.Application.StartupPath & "/Reports", Fl) 'Look for Reports in this Folder
        Ctl.Items.Clear()
        Dim sFile, sFileTmp As String
        Dim iLen, iLenTmp As Integer
        For Each sFile In strReportList
            If System.IO.File.Exists(sFile) Then
                iLen = Len(sFile)
                ' This prefix is StartupPath plus "/Reports/". Its length is used to drop the
                ' folder part of each path so that only the file name is added.
                iLenTmp = Len(System.Windows.Forms.Application.StartupPath & "/Reports/")
                Ctl.Items.Add(Mid(sFile, iLenTmp + 1, iLen - iLenTmp)) 'Make .rpt files into the List
            End If
        Next sFile
    End Sub

    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Panel and grid sizes are taken from the screen's working area, so the layout scales with
        ' the monitor.
        Me.Size = Screen.PrimaryScreen.WorkingArea.Size
        Me.PanelMain.Width = Me.Width - 35
        Me.PanelMain.Height = Me.Height - 150
        Me.PanelMain.Top = CInt((Me.Height - Me.PanelMain.Height) / 2 - 15)
        Me.PanelMain.Left = CInt((Me.Width - Me.PanelMain.Width) / 2)
        Me.PanelBottom.Top = Me.PanelMain.Bottom - (Me.PanelBottom.Height + 65)
        Me.RptView.Height = Me.PanelMain.Height - Me.PanelBottom.Height - 15
        Me.RptView.Width = Me.PanelMain.Width - 15
        Me.PanelBottom.Width = Me.PanelMain.Width - 15

        Call GetFirm(Me.CmbFirm)                        'Populate Firms Master
        ' Assumes GetFirm added at least one firm. The first firm is selected by default.
        Me.CmbFirm.SelectedIndex = 0                   'Set Index to first Record
        Call Clearall()
    End Sub
    ''' <summary>
    ''' Rebuilds the report each time Generate is clicked. All totals and both tables start fresh,
    ''' so repeated runs do not accumulate.
    ''' </summary>
    Public Sub Load_Details()
        Dim DtDetail As New DataTable
        Dim DTRPT As New DataTable
        Dim SqlStr As String
        Dim DR As DataRow
        Dim frm As DateTime

        Dim STR5 As String
        Dim I, K As Integer
        Dim SlNum, P As String
        DTRPT = New DataTable
        Totcols = 0
        K = 0

        SlNum = ""
        STR5 = ""
        SqlStr = ""
        DTRPT = New DataTable
        DTRPT.Clear()
        DtDetail = New DataTable
        DtDetail.Clear()
        ' The option chosen here must match the GetRptGstR1HSN call chosen below. The Create call
        ' prepares data for the same date range, firm and m_mthbase before the detail rows are
        ' read.
        If Optsale.Checked = True Then
            ' The firm argument is the single character at position 52 of the firm combo text. If
            ' the text is shorter than that, Mid returns an empty string.
            Csrdatafn.CreateGstSale(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        ElseIf OptNet.Checked = True Then
            Csrdatafn.CreateGstSaleNET(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        ElseIf optsret.Checked = True Then
            Csrdatafn.CreateGstSRET(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        Else
            Csrdatafn.CreateGstPurchase(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), m_mthbase, "")
        End If

        ' Every column is a String, so the grid shows the already-formatted TransformN text rather
        ' than numbers.
        DTRPT.Columns.Add(New DataColumn("HSN", GetType(System.String)))
        DTRPT.Columns.Add(New DataColumn("DES", GetType(System.String)))
        DTRPT.Columns.Add(New DataColumn("UQC", GetType(System.String)))
        DTRPT.Columns.Add(New DataColumn("QTY", GetType(System.String)))
        DTRPT.Columns.Add(New DataColumn("TOTAL", GetType(System.String)))
        DTRPT.Columns.Add(New DataColumn("TAXPER", GetType(System.String)))
        DTRPT.Columns.Add(New DataColumn("TXBLE", GetType(System.String)))
        DTRPT.Columns.Add(New DataColumn("IGST", GetType(System.String)))
        DTRPT.Columns.Add(New DataColumn("CGST", GetType(System.String)))
        DTRPT.Columns.Add(New DataColumn("SGST", GetType(System.String)))
        DTRPT.Columns.Add(New DataColumn("CESS", GetType(System.String)))

        Totcols = 11

        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0
        P = 0
        Dim TP, TP1 As String
        TP = ""
        TP1 = ""
        Tsgst = 0
        Tcgst = 0
        Tigst = 0
        Dim Tc As Boolean
        Tc = False


        DtDetail = New DataTable
        DtDetail.Clear()
        ' The grid is unbound while the new table is built, so the old columns do not stay
        ' attached during the reload.
        RptView.DataSource = Nothing
        Dim RecCount As Integer

        If Optsale.Checked = True Then
            Csrdatafn.GetRptGstR1HSN(CDate(Trim(DtpFr.Text)), _
                                        CDate(Trim(DtpTo.Text)), _
                                        Mid(CmbFirm.Text, 52, 1), DtDetail)
        ElseIf OptNet.Checked = True Then
            Csrdatafn.GetRptGstR1HSNNET(CDate(Trim(DtpFr.Text)), _
                                        CDate(Trim(DtpTo.Text)), _
                                        Mid(CmbFirm.Text, 52, 1), DtDetail)
        ElseIf optsret.Checked = True Then
            Csrdatafn.GetRptGstR1HSNCR(CDate(Trim(DtpFr.Text)), _
                                        CDate(Trim(DtpTo.Text)), _
                                        Mid(CmbFirm.Text, 52, 1), DtDetail)
        Else
            Csrdatafn.GetRptGstR1HSNPUR(CDate(Trim(DtpFr.Text)), _
                                        CDate(Trim(DtpTo.Text)), _
                                        Mid(CmbFirm.Text, 52, 1), DtDetail)
        End If

        ' Slno goes up whenever a row's trimmed HSN differs from the previous row's. It therefore
        ' counts runs of HSN codes in the order the rows arrive. For example, HSNs A, A, B, A give
        ' 3. A blank HSN on the first row is not counted, because TP starts as "".
        For Each DR In DtDetail.Rows
            If TP <> Trim(RnullS(DR("PM_HSN"))) Then
                Slno = Slno + 1
            End If
            Tadd = Tadd + rnull(DR("sd_tot"))
            ' The description is filled with PM_NM only when the HSN is blank. Value, rate,
            ' taxable and IGST use 2 decimals. Quantity and CGST use m_IDecpos. SGST and cess are
            ' rounded to m_IDecpos before formatting.
            DTRPT.Rows.Add(RnullS(DR("PM_HSN")), IIf(Len(Trim(RnullS(DR("PM_HSN")))) = 0, RnullS(DR("PM_NM")), ""), RnullS(DR("PM_UOM")), TransformN(rnull(DR("sd_qty")), 12, m_IDecpos, False), TransformN(rnull(DR("sd_tot")), 12, 2, False), TransformN(rnull(DR("sd_TaXPER")), 6, 2, False), TransformN(rnull(DR("sd_amt")), 12, 2, False), TransformN(rnull(DR("sd_igstamt")), 12, 2, False), TransformN(rnull(DR("sd_cgstamt")), 12, m_IDecpos, False), TransformN(Math.Round(rnull(DR("sd_sgstamt")), m_IDecpos), 12, m_IDecpos, False), TransformN(Math.Round(rnull(DR("sd_cess")), m_IDecpos), 12, m_IDecpos, False))
            ' The totals add the raw unrounded amounts, so they can differ slightly from the sum
            ' of the displayed grid cells.
            Tless = Tless + rnull(DR("sd_cess"))
            Tadj = Tadj + rnull(DR("sd_amt"))
            Tsgst = Tsgst + rnull(DR("sd_sgstamt"))
            Tcgst = Tcgst + rnull(DR("sd_cgstamt"))
            Tigst = Tigst + rnull(DR("sd_igstamt"))
            TP = Trim(RnullS(DR("pm_hsn")))
        Next
        ' Binding auto-generates the grid columns in table order: HSN, DES, UQC, QTY, TOTAL,
        ' TAXPER, TXBLE, IGST, CGST, SGST, CESS. Search and the Excel column positions depend on
        ' this order.
        RptView.DataSource = DTRPT
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        RptView.Columns("HSN").Width = 110
        RptView.Columns("HSN").HeaderText = "HSN"
        RptView.Columns("DES").Width = 110
        RptView.Columns("DES").HeaderText = "Description"
        RptView.Columns("UQC").Width = 110
        RptView.Columns("UQC").HeaderText = "UQC"
        RptView.Columns("QTY").Width = 110
        RptView.Columns("QTY").HeaderText = "Total Quantity"
        RptView.Columns("TAXPER").Width = 110
        RptView.Columns("TAXPER").HeaderText = "Rate"
        RptView.Columns("TAXPER").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TAXPER").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TAXPER").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

        RptView.Columns("TOTAL").HeaderText = "Total Value"

        RptView.Columns("TXBLE").Width = 110
        RptView.Columns("TXBLE").HeaderText = "Taxable Value"
        RptView.Columns("TXBLE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TXBLE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TXBLE").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
        RptView.Columns("IGST").Width = 110
        RptView.Columns("IGST").HeaderText = "Integrated Tax Amount"

        RptView.Columns("CGST").Width = 110
        RptView.Columns("CGST").HeaderText = "Central Tax Amount"

        RptView.Columns("SGST").Width = 110
        RptView.Columns("SGST").HeaderText = "State/UT Tax Amount"

        RptView.Columns("CESS").Width = 110
        RptView.Columns("CESS").HeaderText = "Cess Amount"
        RptView.Columns("CESS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("CESS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("CESS").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
    End Sub
    Private Sub BtnGenerate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnGenerate.Click
        ' The button is disabled while the report loads and re-enabled in Finally even if
        ' Load_Details throws. The exception itself still propagates.
        Me.BtnGenerate.Enabled = False
        Try
            Call Load_Details()
        Finally
            Me.BtnGenerate.Enabled = True
        End Try

    End Sub
    Private Sub btnexit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnexit.Click
        Me.Dispose()
    End Sub

    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Try
            Dim xlBook As Microsoft.Office.Interop.Excel.Workbook
            Dim xlWSheet As Microsoft.Office.Interop.Excel.Worksheet
            ' Excel is shown straight away on a new workbook, and the sheet is filled while the
            ' user can see it.
            xlBook = xlApp.Workbooks.Add
            xlWSheet = xlBook.Worksheets(1)
            xlApp.Visible = True

            Dim R As Integer, R1 As Short
            Dim C As Integer, C1 As Short
            R1 = RptView.RowCount - 1
            C1 = Totcols
            With xlWSheet
                'FIRST SELECT EVERTHING AND DELETE
                .Cells.Select()
                .Cells.Delete()
                ' Rows 1 to 3 hold the title, labels and totals. Each total is placed in the
                ' column where its grid column lands: 5 is TOTAL, 7 is TXBLE, 8 to 10 are the GST
                ' amounts and 11 is CESS. Row 4 gets the headers and data starts at row 5.
                .Cells(1, 1).value = "Summary for HSN(12)"
                .Cells(2, 1).value = "No. of HSN"
                .Cells(2, 5).value = "Total Value"
                .Cells(2, 7).value = "Total Taxable Value"
                .Cells(2, 8).value = "Total Integrated Tax"
                .Cells(2, 9).value = "Total Central Tax"
                .Cells(2, 10).value = "Total State/UT Tax"
                .Cells(2, 11).value = "Total Cess"
                .Cells(3, 1).value = Slno
                .Cells(3, 5).value = Tadd
                .Cells(3, 7).value = Tadj
                .Cells(3, 8).value = Tigst
                .Cells(3, 9).value = Tcgst
                .Cells(3, 10).value = Tsgst
                .Cells(3, 11).value = Tless

                ' C runs from 0 to Totcols but skips Totcols, so only grid columns 0 to Totcols-1
                ' are written. Before any generate Totcols is 0, and nothing is written.
                For C = 0 To C1
                    If C <> Totcols Then
                        .Cells(4, C + 1).Value = RptView.Columns(C).HeaderText
                    End If
                Next
                For R = 0 To R1
                    For C = 0 To C1
                        If C <> Totcols Then
                            ' The HSN column gets a leading apostrophe so that Excel stores it as
                            ' text and keeps any leading zeros.
                            .Cells(R + 5, C + 1).value = IIf(C = 0, "'" & Trim(RptView.Rows(R).Cells(C).Value), Trim(RptView.Rows(R).Cells(C).Value))
                        End If
                    Next

                    ' A row is made bold when its last report column (CESS, at index Totcols-1)
                    ' holds exactly "*".
                    If RnullS(RptView.Rows(R).Cells(Totcols - 1).Value) = "*" Then
                        .Rows(R + 5).Font.FontStyle = "Bold"
                    End If
                Next
                .Rows("1:1").Font.FontStyle = "Bold"
                .Rows("1:1").Font.Size = 10
                ' A range such as "2:1" spans rows 1 through 2. Together these lines leave rows 1
                ' to 4 bold at size 10.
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
            ' Only the reference is dropped here. The Excel window stays open and visible for the
            ' user.
            xlApp = Nothing
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Starts the search at the first row.
        Call Search(0)
    End Sub

    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click
        ' Continues from the row after the current one. It does nothing when the grid has no
        ' current row.
        If RptView.CurrentRow Is Nothing Then Exit Sub
        Call Search(RptView.CurrentRow.Index + 1)
    End Sub

    ' CSV of the HSN grid with the Excel export's columns (0 to Totcols - 1), written to
    ' StartupPath/CSV/GSTR1HSNNEW.csv.
    Private Sub BtnCsv_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCsv.Click
        WriteGridCsv(RptView, Totcols, Me.GetType().Name)
    End Sub
End Class
