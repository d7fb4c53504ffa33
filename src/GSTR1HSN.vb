' Builds an HSN-wise GST summary grid for a date range and firm, covering sales, sales returns or
' purchases depending on which option button is checked. Load_Details calls a Create method on
' Csrdatafn for the chosen kind and then the matching Get method to fill a DataTable. It copies
' each fetched row as formatted text into a ten-column table bound to RptView, and keeps running
' totals in form fields. The Excel and CSV exports read the grid together with those fields
' (Totcols, Slno and the totals), so they reflect only the last Generate run. Search and the
' next-search button look for the text in Txtsrch among the grid cells.
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class GSTR1HSN
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn
    ''' <summary>
    ''' Totals set by Load_Details and written to the Excel summary row: Tadd sums sd_tot, Tadj sums
    ''' sd_amt, Tless sums sd_cess, and the three tax fields sum their tax amounts. Slno counts
    ''' changes of HSN from one row to the next.
    ''' </summary>
    Dim Tadd, Tless, Slno, Tadj, Tsgst, Tigst, Tcgst As Double
    ''' <summary>
    ''' Column count of the report table. It is 10 after a load and 0 before any load, and both
    ''' exports use it to decide how many grid columns to write.
    ''' </summary>
    Dim Totcols As Integer
    Dim Tcoi As Double

    Public Sub New()
        InitializeComponent()
        AddHandler BtnCsv.Click, AddressOf BtnCsv_Click
    End Sub

    Public Sub Clearall()
        ' Both ends of the range start at today, so a first Generate covers a single day.
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub

    ''' <summary>
    ''' Scans rows from R to the end, checking only columns 0 to 6 of each row. It stops at the
    ''' first visible cell whose text contains the search text, compared in upper case. That cell is
    ''' selected and made current, which scrolls it into view. An empty search text matches the
    ''' first visible cell of row R.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Try
            Dim i As Integer = 0

            Dim found As Integer = 0
            For C As Integer = R To RptView.Rows.Count - 1
                For i = 0 To 6
                    If (RnullS(RptView.Item(i, C).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) And RptView.Item(i, C).Visible = True) Then
                        RptView.Rows(C).Cells(i).Selected = True
                        Application.DoEvents()

                        RptView.CurrentCell = RptView.Rows(C).Cells(i)
                        found = 1
                        Exit For
                    End If
                    If found = 1 Then
                        Exit For
                    End If
                Next i
                If found = 1 Then
                    Exit For
                End If
            Next C
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        Dim Rptfile() As String
        Dim Rptdelemt As String
        Dim lenstr, lenstart As Integer
        ' Directory.GetFiles returns full paths built on the given folder, so every entry starts
        ' with the same folder prefix.
        Rptfile = Directory.GetFiles(Application.StartupPath & "/Reports", Fl)
        Ctl.Items.Clear()
        For Each Rptdelemt In Rptfile
            If File.Exists(Rptdelemt) = True Then
                lenstr = Len(Rptdelemt)
                ' lenstart is the length of the folder prefix plus the backslash, and Mid keeps
                ' what follows it. For example, a 20-character prefix in a 30-character path
                ' leaves the last 10 characters, the file name.
                lenstart = Len(Application.StartupPath & "/Reports" & "\")
                Ctl.Items.Add(Mid(Rptdelemt, lenstart + 1, lenstr - lenstart))
            End If
        Next
    End Sub

    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, so the form returns to maximized whenever it regains focus.
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Salesmanwise_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            .Size = Screen.PrimaryScreen.WorkingArea.Size
            PanelMain.Width = Me.Width - 35
            PanelMain.Height = Me.Height - 150
            ' Centres the main panel with a 15-pixel upward shift. For a working-area height of
            ' 1000, the panel is 850 high and its top is (150 / 2) - 15 = 60.
            PanelMain.Top = ((Me.Height - PanelMain.Height) / 2) - 15
            PanelMain.Left = (Me.Width - PanelMain.Width) / 2
            PanelBottom.Top = PanelMain.Bottom - (PanelBottom.Height + 65)
            RptView.Height = PanelMain.Height - PanelBottom.Height - 15
            RptView.Width = PanelMain.Width - 15
            PanelBottom.Width = PanelMain.Width - 15
        End With
        GetFirm(CmbFirm)
        ' Selecting index 0 needs GetFirm to have added at least one entry. Otherwise this
        ' assignment throws.
        CmbFirm.SelectedIndex = 0
        Clearall()
    End Sub


    Public Sub Load_Details()
        Dim rptdata, Rptdata1 As New DataTable
        Dim Rcount As Integer
        Totcols = 0
        Dim Rcol As Integer = 0
        Dim header, leftheader, middleheader, Rightheader As String
        Dim End_Line As Boolean
        Dim pbar As String
        Dim prow As System.Data.DataRow
        Dim prvhsncode As String = ""
        Dim prvinvno As String = ""
        Dim prv_inv As String = ""
        Dim Curr_Row As System.Data.DataRow
        Dim Curr_hsn, Prvcode, Prv_Ord_No As String

        rptdata = New DataTable
        rptdata.Clear()
        Rptdata1 = New DataTable
        Rptdata1.Clear()

        If Optsale.Checked = True Then
            ' The firm argument is the single character at position 52 of the combo text, and is
            ' empty when the text is shorter. The Create call for the chosen kind runs before the
            ' matching Get call below, with the same dates and firm.
            Csrdatafn.CreateGstSale(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        Else
            If optsret.Checked = True Then
                Csrdatafn.CreateGstSRET(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), m_mthbase)
            Else
                'Create purchase table now
                Csrdatafn.CreateGstPurchase(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), m_mthbase, "")

            End If
        End If

        ' Every column holds strings, so the displayed numbers are the text produced by TransformN
        ' rather than values the grid formats itself.
        rptdata.Columns.Add(New DataColumn("HSN", GetType(System.String)))
        rptdata.Columns.Add(New DataColumn("DES", GetType(System.String)))
        rptdata.Columns.Add(New DataColumn("UQC", GetType(System.String)))
        rptdata.Columns.Add(New DataColumn("QTY", GetType(System.String)))
        rptdata.Columns.Add(New DataColumn("NET", GetType(System.String)))
        rptdata.Columns.Add(New DataColumn("TXBLE", GetType(System.String)))
        rptdata.Columns.Add(New DataColumn("IGST", GetType(System.String)))
        rptdata.Columns.Add(New DataColumn("CGST", GetType(System.String)))
        rptdata.Columns.Add(New DataColumn("SGST", GetType(System.String)))
        rptdata.Columns.Add(New DataColumn("CESS", GetType(System.String)))
        Totcols = 10

        ' Totals are reset on each run so that the export summary never mixes runs.
        Tadd = 0 : Tless = 0 : Slno = 0 : Tcoi = 0
        Tadj = 0
        Curr_hsn = CStr(0) : Prv_Ord_No = "" : Prvcode = ""
        Tsgst = 0 : Tcgst = 0 : Tigst = 0
        End_Line = False

        Rptdata1 = New DataTable
        Rptdata1.Clear()

        RptView.DataSource = Nothing : RptView.Refresh()
        If Optsale.Checked = True Then
            Csrdatafn.GetRptGstR1HSNOLD(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), Rptdata1)
        Else
            If optsret.Checked = True Then
                Csrdatafn.GetRptGstR1HSNCROLD(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), Rptdata1)
            Else

                Csrdatafn.GetRptGstR1HSNPUROLD(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), Rptdata1)
            End If
        End If


        For Each Curr_Row In Rptdata1.Rows

            ' Slno counts changes between consecutive HSN codes, so it equals the number of
            ' distinct codes only when rows arrive grouped by HSN. For example, A, A, B, A gives
            ' 3. A blank first HSN matches the initial empty Prvcode and is not counted.
            If Prvcode <> Trim(RnullS(Curr_Row.Item("PM_HSN"))) Then
                Slno = Slno + 1
            End If

            Tadd = Tadd + rnull(Curr_Row.Item("sd_tot"))
            ' The description is filled only for rows with a blank HSN. Quantity, CGST, SGST and
            ' cess use m_IDecpos decimals, while value, taxable value and IGST use 2. SGST and
            ' cess are rounded before formatting, but the totals below add the unrounded values.
            rptdata.Rows.Add(RnullS(Curr_Row.Item("PM_HSN")), _
                            IIf(Len(Trim(RnullS(Curr_Row.Item("PM_HSN")))) = 0, RnullS(Curr_Row.Item("PM_NM")), ""), _
                             RnullS(Curr_Row.Item("PM_UOM")), TransformN(rnull(Curr_Row.Item("sd_qty")), 12, m_IDecpos, False, ""), TransformN(rnull(Curr_Row.Item("sd_tot")), 12, 2, True, ""), TransformN(rnull(Curr_Row.Item("sd_amt")), 12, 2, False, ""), _
                          TransformN(rnull(Curr_Row.Item("sd_igstamt")), 12, 2, False, ""), TransformN(rnull(Curr_Row.Item("sd_cgstamt")), 12, m_IDecpos, True, ""), TransformN(Math.Round(rnull(Curr_Row.Item("sd_sgstamt")), m_IDecpos), 12, m_IDecpos, True, ""), TransformN(Math.Round(rnull(Curr_Row.Item("sd_cess")), m_IDecpos), 12, m_IDecpos, True, ""))

            Tless = Tless + rnull(Curr_Row.Item("sd_cess"))
            Tadj = Tadj + rnull(Curr_Row.Item("sd_amt"))

            Tsgst = Tsgst + rnull(Curr_Row.Item("sd_sgstamt"))
            Tcgst = Tcgst + rnull(Curr_Row.Item("sd_cgstamt"))
            Tigst = Tigst + rnull(Curr_Row.Item("sd_igstamt"))
            ' The lowercase name finds the same PM_HSN column, because a DataRow column lookup
            ' falls back to a case-insensitive match.
            Prvcode = Trim(RnullS(Curr_Row.Item("pm_hsn")))
        Next


        ' Binding happens only after all rows are added. The column names used below must match
        ' those created above.
        RptView.DataSource = rptdata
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
        RptView.Columns("NET").Width = 110
        RptView.Columns("NET").HeaderText = "Total Value"
        RptView.Columns("NET").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("NET").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("NET").DefaultCellStyle.Format = "N" + Trim(Str(m_IDecpos))

        RptView.Columns("TXBLE").Width = 110
        RptView.Columns("TXBLE").HeaderText = "Taxable Value"

        RptView.Columns("TXBLE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TXBLE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TXBLE").DefaultCellStyle.Format = "N" + Trim(Str(m_IDecpos))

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
        RptView.Columns("CESS").DefaultCellStyle.Format = "N" + Trim(Str(m_IDecpos))


    End Sub

    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        ' The button is disabled during the run to block a second click.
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

    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click

        ' Excel is started and shown while the sheet fills. Row 1 holds the title, row 2 the
        ' summary labels, row 3 the totals from the last load (columns 1 and 5 to 10), row 4 the
        ' grid headers, and row 5 onward the grid cells.
        Dim XlApp As Excel.Application = New Excel.ApplicationClass
        Try

            Dim XlBook As Excel.Workbook
            Dim XlSheet As Excel.Worksheet
            Dim i, j As Integer
            Dim rcmax, cmax As Short
            Dim ex As Exception

            XlBook = XlApp.Workbooks.Add

            XlSheet = XlBook.Worksheets(1)
            XlApp.Visible = True

            rcmax = RptView.RowCount - 1
            ' The loops run j from 0 to Totcols and skip j = Totcols, so grid columns 0 to Totcols
            ' - 1 are written. With Totcols at 10, that fills Excel columns 1 to 10.
            cmax = Totcols
            With XlSheet
                .Cells.Select()
                .Cells.Delete()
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

                For j = 0 To cmax
                    If j <> Totcols Then
                        .Cells(4, j + 1).Value = RptView.Columns.Item(j).HeaderText
                    End If
                Next

                For i = 0 To rcmax
                    For j = 0 To cmax
                        If j <> Totcols Then
                            ' The leading apostrophe makes Excel store the HSN as text, which
                            ' keeps leading zeros.
                            .Cells(i + 5, j + 1).value = IIf(j = 0, "'" & Trim(RptView.Rows(i).Cells(j).Value), Trim(RptView.Rows(i).Cells(j).Value))
                        End If
                    Next

                    ' Marks rows bold when the last written column, the cess column, holds an
                    ' asterisk.
                    If RnullS(RptView.Rows(i).Cells(Totcols - 1).Value) = "*" Then
                        .Rows(i + 5).Font.FontStyle = "Bold"
                    End If
                Next
                ' Excel reads a range such as "3:1" as rows 1 through 3. The four overlapping
                ' ranges together set rows 1 to 4 to bold at size 10.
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
        Catch ip As Exception

            ' Shows the message of the caught error. Whatever was already written stays in the
            ' open workbook.
            MsgBox(Err.Description)

        Finally
            ' Only the reference is dropped. Excel is not closed and stays visible with the
            ' workbook for the user.
            XlApp = Nothing
        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A new search always starts from the first row.
        Search(0)
    End Sub

    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click
        ' The next search resumes on the row after the current one, so later matches in the same
        ' row are not reached. Without a current row nothing is searched.
        If RptView.CurrentRow Is Nothing Then Exit Sub
        Search(RptView.CurrentRow.Index + 1)
    End Sub

    Private Sub Txtsrch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtsrch.TextChanged

    End Sub

    ' CSV of the grid with the Excel export's columns (0 to Totcols - 1), written to
    ' StartupPath/CSV/<form class>.csv.
    Private Sub BtnCsv_Click(ByVal sender As Object, ByVal e As EventArgs)
        WriteGridCsv(RptView, Totcols, Me.GetType().Name)
    End Sub
End Class
