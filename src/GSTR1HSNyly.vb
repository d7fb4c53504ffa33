' Builds an HSN-wise GST summary grid for one firm and date range, then exports it to Excel or
' CSV. Load_Details chooses one of four modes from the radio buttons: sale, net, sales return, or
' otherwise purchase. It calls the matching Create and GetRpt helpers, copies each fetched row
' into a 14-column string table bound to RptView, and adds up totals in form fields. The Excel
' export reads those totals and Totcols, which only Load_Details sets, so Generate has to run
' first. Search and its two buttons find text from Txtsrch in the grid.
Imports System.ComponentModel
Imports Microsoft.office.Interop
Imports System.IO

Public Class GSTR1HSNyly
    Private Csrdata As New ClassSalesReport
    Private Csrdatafn As New ClassSalesReportfn
    Private Userdata As New ClassUser
    Private UserdataFn As New ClassUserFn
    ''' <summary>
    ''' Sum of sd_tot over all fetched rows, written as "Total Value" in the Excel summary.
    ''' </summary>
    Private Tadd As Double
    ''' <summary>
    ''' Sum of sd_cess, exported as "Total Cess".
    ''' </summary>
    Private Tless As Double
    ''' <summary>
    ''' Counts changes of trimmed HSN between consecutive rows, so it equals the number of distinct
    ''' HSNs only when rows arrive grouped by HSN.
    ''' </summary>
    Private Slno As Double
    ''' <summary>
    ''' Sum of sd_amt, exported as "Total Taxable Value".
    ''' </summary>
    Private Tadj As Double
    Private Tsgst As Double
    Private Tigst As Double
    Private Tcgst As Double
    ''' <summary>
    ''' Number of report columns; Load_Details sets it to 14, and both exports use it as the column
    ''' bound.
    ''' </summary>
    Private Totcols As Integer
    Private Tcoi As Double

    Public Sub New()
        InitializeComponent()
        ' BtnCsv has no Handles clause, so its click handler is attached here.
        AddHandler BtnCsv.Click, AddressOf BtnCsv_Click
    End Sub

    Public Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub
    ''' <summary>
    ''' Scans rows from index R onward, checking columns 0 through 6 of each row, and selects the
    ''' first visible cell whose text contains the search text, ignoring case; any exception ends
    ''' the search silently.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Dim found As Integer = 0
        Dim cols As Integer = 6
        Dim Row As Integer
        Dim Col As Integer
        Try
            For Row = R To RptView.Rows.Count - 1
                For Col = 0 To cols
                    ' An empty search box matches every cell, because Contains("") is true, so the
                    ' first visible cell of row R is selected.
                    If Rnulls(RptView.Item(Col, Row).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) = True And RptView.Item(Col, Row).Visible = True Then
                        RptView.Rows(Row).Cells(Col).Selected = True
                        Application.DoEvents()
                        RptView.CurrentCell = RptView.Rows(Row).Cells(Col)
                        found = 1
                        Exit For
                    End If
                Next Col
                ' The found flag carries the inner Exit For out to the row loop, so only the first
                ' hit is selected.
                If found = 1 Then Exit For
            Next Row
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills Ctl with the names of files in StartupPath/Reports that match pattern Fl, with the
    ''' folder prefix cut off; GetFiles throws if that folder does not exist.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        Dim FL1() As String = System.IO.Directory.GetFiles(Application.StartupPath & "/Reports", Fl)
        Dim S As String
        Dim L, LFL As Integer
        Ctl.Items.Clear()
        For Each S In FL1
            If System.IO.File.Exists(S) = True Then
                L = Len(S)
                LFL = Len(Application.StartupPath & "/Reports/")
                ' Mid keeps the characters after the prefix; with a 20-character prefix and a
                ' 30-character path, the last 10 characters are added.
                Ctl.Items.Add(Mid(S, LFL + 1, L - LFL))
            End If
        Next
    End Sub
    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fits the form to the working area, then sizes the panels and grid from the form's
        ' dimensions.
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
        ' Setting SelectedIndex to 0 throws ArgumentOutOfRangeException if GetFirm added no items.
        CmbFirm.SelectedIndex = 0


        Clearall()

    End Sub
    Public Sub Load_Details()
        Dim dt2 As New DataTable
        Dim dtrpt As New DataTable
        Totcols = 0
        Dim i As Integer = 0
        Dim PM_HSN As String = ""
        Dim PM_DES As String = ""
        Dim PM_uqc As String = ""
        Dim dr As DataRow
        dtrpt = New DataTable
        dtrpt.Clear()
        dt2 = New DataTable
        dt2.Clear()

        If Optsale.Checked = True Then
            ' The firm argument is the single character at position 52 of the combo text, and the
            ' same slice is passed to every Create and GetRpt call.
            Csrdatafn.CreateGstSale(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        ElseIf OptNet.Checked = True Then
            Csrdatafn.CreateGstSaleNET(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        ElseIf optsret.Checked = True Then
            Csrdatafn.CreateGstSRET(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        Else
            Csrdatafn.CreateGstPurchase(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase, "")
        End If

        ' Every column is typed String, because the numbers are stored already formatted by
        ' TransformN.
        dtrpt.Columns.Add(New DataColumn("HSN", GetType(String)))
        dtrpt.Columns.Add(New DataColumn("DES", GetType(String)))
        dtrpt.Columns.Add(New DataColumn("UQC", GetType(String)))
        dtrpt.Columns.Add(New DataColumn("QTY", GetType(String)))
        dtrpt.Columns.Add(New DataColumn("TXBLE", GetType(String)))
        dtrpt.Columns.Add(New DataColumn("ISTXBLE", GetType(String)))
        dtrpt.Columns.Add(New DataColumn("TAXPER", GetType(String)))

        dtrpt.Columns.Add(New DataColumn("IGST", GetType(String)))
        dtrpt.Columns.Add(New DataColumn("CGST", GetType(String)))
        dtrpt.Columns.Add(New DataColumn("SGST", GetType(String)))
        dtrpt.Columns.Add(New DataColumn("CESS", GetType(String)))
        dtrpt.Columns.Add(New DataColumn("ACTION", GetType(String)))
        dtrpt.Columns.Add(New DataColumn("VALID", GetType(String)))
        dtrpt.Columns.Add(New DataColumn("PVALID", GetType(String)))

        ' Must equal the number of columns added above, since the exports loop over columns 0 to
        ' Totcols - 1.
        Totcols = 14

        ' The totals live in form fields and are reset on each run, so each Generate replaces the
        ' previous figures.
        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0

        Dim ACC_HEAD As String = 0
        Dim cur_hsn As String = ""
        Dim prv_hsn As String = ""
        Tsgst = 0
        Tcgst = 0
        Tigst = 0

        Dim EOF As Boolean = False
        dt2 = New DataTable
        dt2.Clear()
        RptView.DataSource = Nothing
        ' Uses the same radio-button order as the Create chain above, so each mode reads its
        ' matching query.
        If Optsale.Checked = True Then
            Csrdatafn.GetRptGstR1HSN(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), dt2)
        ElseIf OptNet.Checked = True Then
            Csrdatafn.GetRptGstR1HSNNET(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), dt2)
        ElseIf optsret.Checked = True Then
            Csrdatafn.GetRptGstR1HSNCR(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), dt2)
        Else
            Csrdatafn.GetRptGstR1HSNPUR(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), dt2)
        End If

        For Each dr In dt2.Rows
            ' prv_hsn starts empty, so a first row with a blank HSN is not counted; for HSNs A, A,
            ' B, A the count is 3.
            If prv_hsn <> Trim(RnullS(dr("PM_HSN"))) Then
                Slno = Slno + 1
            End If
            Tadd = Tadd + rnull(dr("sd_tot"))

            ' Description holds the product name only when the HSN is blank. Taxable and IGST
            ' amounts are formatted to 2 decimals, while CGST, SGST and cess use m_IDecpos. The
            ' concessional-rate, action and both validation columns are left empty.
            dtrpt.Rows.Add(RnullS(dr("PM_HSN")), IIf(Len(Trim(RnullS(dr("PM_HSN")))) = 0, RnullS(dr("PM_NM")), ""), RnullS(dr("PM_UOM")), TransformN(rnull(dr("sd_qty")), 12, m_IDecpos, False, ""), _
                              TransformN(rnull(dr("sd_amt")), 12, 2, False, ""), "", _
                              TransformN(rnull(dr("sd_TaXPER")), 6, 2, False, ""), _
                              TransformN(rnull(dr("sd_igstamt")), 12, 2, False, ""), TransformN(rnull(dr("sd_cgstamt")), 12, m_IDecpos, False, ""), TransformN(Math.Round(rnull(dr("sd_sgstamt")), m_IDecpos), 12, m_IDecpos, False, ""), _
                              TransformN(Math.Round(rnull(dr("sd_cess")), m_IDecpos), 12, m_IDecpos, False, ""), _
                              "", "", "")
            ' Totals add the raw values, not the rounded, formatted cells, so they can differ
            ' slightly from a sum of the grid.
            Tless = Tless + rnull(dr("sd_cess"))
            Tadj = Tadj + rnull(dr("sd_amt"))
            Tsgst = Tsgst + rnull(dr("sd_sgstamt"))
            Tcgst = Tcgst + rnull(dr("sd_cgstamt"))
            Tigst = Tigst + rnull(dr("sd_igstamt"))

            prv_hsn = Trim(RnullS(dr("pm_hsn")))
        Next

        ' Binding comes after the table is filled, and the column setup below must follow it
        ' because it looks up the grid's columns by name.
        RptView.DataSource = dtrpt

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
        RptView.Columns("TAXPER").HeaderText = "Rate of Tax (%)*"
        RptView.Columns("TAXPER").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TAXPER").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TAXPER").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

        RptView.Columns("ISTXBLE").HeaderText = "Is supply applicable for concessional rate of tax*"
        RptView.Columns("ACTION").HeaderText = "Action*"
        RptView.Columns("VALID").HeaderText = "Sheet Validation errors"
        RptView.Columns("PVALID").HeaderText = "GST portal Validation Errors"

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

    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        ' The button stays disabled while the report loads, and Finally turns it back on even if
        ' loading throws.
        BtnGenerate.Enabled = False
        Try
            Load_Details()
        Finally
            BtnGenerate.Enabled = True
        End Try
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub

    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim xj As Short
        Dim i As Integer
        Dim j As Integer
        Dim cnt As Short
        Dim ExcelApp As New Excel.Application
        Dim ExcelWrkBk As Excel.Workbook
        Dim excelwrksht As Excel.Worksheet

        Try
            ' Opens a new workbook in a visible Excel instance. Rows 1 to 3 hold the title, total
            ' labels and totals, row 4 holds the headers, and grid rows start at row 5.
            excelwrkbk = excelapp.Workbooks.Add
            excelwrksht = ExcelWrkBk.Worksheets(1)
            excelapp.Visible = True
            ' The row loop runs from 0 to cnt inclusive, so it covers every grid row.
            cnt = RptView.RowCount - 1

            xj = Totcols
            With excelwrksht
                .cells.select()
                .cells.delete()
                .Cells(1, 1).value = "Summary for HSN(12)"
                .Cells(2, 1).value = "No. of HSN"
                .Cells(2, 5).value = "Total Value"
                .Cells(2, 6).value = "Total Taxable Value"
                .Cells(2, 7).value = "Total Integrated Tax"
                .Cells(2, 8).value = "Total Central Tax"
                .Cells(2, 9).value = "Total State/UT Tax"
                .Cells(2, 10).value = "Total Cess"
                .Cells(3, 1).value = Slno
                .Cells(3, 5).value = Tadd
                .Cells(3, 6).value = Tadj
                .Cells(3, 7).value = Tigst
                .Cells(3, 8).value = Tcgst
                .Cells(3, 9).value = Tsgst
                .Cells(3, 10).value = Tless


                ' xj equals Totcols and that index is skipped, so grid columns 0 to 13 go to Excel
                ' columns 1 to 14.
                For J = 0 To xj
                    If J <> Totcols Then
                        .cells(4, J + 1).Value = RptView.Columns(J).HeaderText
                    End If
                Next
                For i = 0 To cnt
                    For j = 0 To xj

                        If j <> Totcols Then
                            ' A leading apostrophe makes Excel store the HSN as text, which keeps
                            ' leading zeros.
                            .cells(i + 5, j + 1).value = IIf(J = 0, "'" & Trim(RptView.Rows(i).Cells(j).Value), Trim(RptView.Rows(i).Cells(j).Value))
                        End If
                    Next
                    ' Bolds rows whose last column holds "*"; Load_Details always leaves that
                    ' column empty.
                    If RnullS(RptView.Rows(i).Cells(Totcols - 1).Value) = "*" Then
                        .rows(i + 5).font.fontstyle = "Bold"

                    End If

                Next
                .rows("1:1").font.fontstyle = "Bold"
                .rows("1:1").font.size = 10
                ' Excel reads "2:1" as rows 1 to 2, so these statements together bold rows 1
                ' through 4.
                .rows("2:1").font.fontstyle = "Bold"
                .rows("2:1").font.size = 10

                .rows("3:1").font.fontstyle = "Bold"
                .rows("3:1").font.size = 10
                .rows("4:1").font.fontstyle = "Bold"
                .rows("4:1").font.size = 10

                .Cells.Columns.AutoFit()
                .cells.select()
                .cells.entirecolumn.autofit()
                .cells(1, 1).Select()
            End With

        Catch ex As Exception
            ' Errors are shown in a message box. Dropping the reference in Finally leaves the
            ' Excel window open for the user.
            MsgBox(Err.Description)
        Finally
            ExcelApp = Nothing
        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Starts a new search from the first row.
        Search(0)
    End Sub
    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click
        ' Does nothing when there is no current row; otherwise the search resumes at the row after
        ' it, so repeated clicks step through the matches.
        If RptView.CurrentRow Is Nothing Then Exit Sub
        Search(RptView.CurrentRow.Index + 1)
    End Sub


    ' CSV of the grid with the Excel export's columns (0 to Totcols - 1), written to
    ' StartupPath/CSV/<form class>.csv.
    Private Sub BtnCsv_Click(ByVal sender As Object, ByVal e As EventArgs)
        WriteGridCsv(RptView, Totcols, Me.GetType().Name)
    End Sub
End Class
