' Loads the notes for a date range and a firm into a DataTable, filters rows by the tax-rate
' options, and binds the table to RptView. While loading, it totals note count and amounts in form
' fields. The Excel and CSV exports read the grid together with Totcols and those totals, so they
' are only meaningful after Load_Details has run. Search and next-search look for the text in
' Txtsrch across the first seven grid columns.
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Partial Public Class GSTR1CDNR
    Dim Csrdata As New ClassSalesReport
    ''' <summary>
    ''' Csrdatafn supplies both the preparation call and the row query used by Load_Details.
    ''' </summary>
    Dim Csrdatafn As New ClassSalesReportfn
    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn

    Public Sub New()
        InitializeComponent()
        ' BtnCsv is wired here rather than by a Handles clause, so adding Handles BtnCsv.Click to
        ' BtnCsv_Click would make it run twice per click.
        AddHandler BtnCsv.Click, AddressOf BtnCsv_Click
    End Sub

    Public Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub
    ''' <summary>
    ''' Scans from row R to the last row, columns 0 to 6, for a case-insensitive substring match on
    ''' visible cells; the first hit becomes CurrentCell and the scan stops. For example, the text
    ''' "abc" matches a cell holding "xABCx". Any exception is swallowed, so a failed search simply
    ''' selects nothing.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Try
            Dim X As Integer
            Dim Y As Integer
            Dim Flg As Integer = 0
            ' When R is at or past the row count the loop body never runs, so nothing is selected.
            For X = R To RptView.Rows.Count - 1
                For Y = 0 To 6
                    If RnullS(RptView(Y, X).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) = True And RptView(Y, X).Visible = True Then
                        RptView.Rows(X).Cells(Y).Selected = True
                        ' Lets the grid repaint the selection before CurrentCell scrolls to it.
                        Application.DoEvents()
                        RptView.CurrentCell = RptView.Rows(X).Cells(Y)
                        Flg = 1
                        Exit For
                    ElseIf Flg = 1 Then
                        Exit For
                    End If
                Next Y
                If Flg = 1 Then Exit For
            Next X
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills Ctl with the names of files in StartupPath/Reports that match the pattern Fl, with the
    ''' directory prefix stripped. For example, a prefix of 15 characters and a 20-character path
    ''' give Mid from position 16 for 5 characters, which is the bare file name.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        'Fl = *.* , *.ssr..
        Dim sFiles() As String = Directory.GetFiles(Application.StartupPath & "/Reports", Fl)
        Dim StFile As String
        Ctl.Items.Clear()
        For Each StFile In sFiles
            Dim F_Len, Rpt_Len As Integer
            If File.Exists(StFile) = True Then
                F_Len = Len(StFile)
                Rpt_Len = Len(Application.StartupPath & "/Reports/")
                Ctl.Items.Add(Mid(StFile, Rpt_Len + 1, F_Len - Rpt_Len))
            End If

        Next
    End Sub
    ''' <summary>
    ''' Runs on every activation, so the form returns to maximized whenever it regains focus.
    ''' </summary>
    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub
    ''' <summary>
    ''' Sizes the form to the working area and lays out the panels and grid relative to it, then
    ''' fills the firm list and resets the dates.
    ''' </summary>
    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
        ' Assumes GetFirm added at least one firm; an empty list makes index 0 invalid.
        CmbFirm.SelectedIndex = 0
        Clearall()
    End Sub
    ''' <summary>
    ''' Running totals for the Excel summary: Tadd is the summed note value, Tless the summed cess,
    ''' Slno the note count and Tadj the summed taxable value. Load_Details resets all of them.
    ''' </summary>
    Dim Tadd As Double = 0
    Dim Tless As Double = 0
    Dim Slno As Double = 0
    Dim Tadj As Double = 0
    ''' <summary>
    ''' Number of report columns; the exports use it as the column bound, and it stays 0 until
    ''' Load_Details runs.
    ''' </summary>
    Dim Totcols As Integer = 0
    Dim Tcoi As Double = 0
    Public Sub Load_Details()
        Dim dt As New DataTable
        Dim DtRpt As New DataTable
        Totcols = 0
        Dim x As Integer = 0
        Dim Cust As String = ""
        Dim TaxTyp As String = ""
        Dim state As String = ""
        Dim Svc As String = ""
        dt = New DataTable
        dt.Clear()
        DtRpt = New DataTable
        DtRpt.Clear()
        ' Mid(CmbFirm.Text, 52, 1) takes the single character at position 52 of the firm entry as
        ' the firm code. The same character is passed to the row query below.
        Csrdatafn.CreateGstSRET(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        dt.Columns.Add(New DataColumn("GSTIN", GetType(String)))
        dt.Columns.Add(New DataColumn("NAME", GetType(String)))
        dt.Columns.Add(New DataColumn("BILLNO", GetType(String)))
        dt.Columns.Add(New DataColumn("BDATE", GetType(String)))
        dt.Columns.Add(New DataColumn("TYP", GetType(String)))
        dt.Columns.Add(New DataColumn("PLACE", GetType(String)))
        dt.Columns.Add(New DataColumn("RCM", GetType(String)))
        dt.Columns.Add(New DataColumn("EGSTN", GetType(String)))
        dt.Columns.Add(New DataColumn("NET", GetType(String)))
        dt.Columns.Add(New DataColumn("blank", GetType(String)))
        dt.Columns.Add(New DataColumn("RATE", GetType(String)))
        dt.Columns.Add(New DataColumn("TXBLE", GetType(String)))
        dt.Columns.Add(New DataColumn("CESS", GetType(String)))
        ' Must equal the number of columns added above, because both exports stop at this index.
        Totcols = 13
        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0

        Dim Prvtyp As String = 0
        Dim Prevbilnul As String = ""
        Dim PrevSupp As String = ""
        Dim once As Boolean = False
        Dim Supptyp As String
        DtRpt = New DataTable
        DtRpt.Clear()
        RptView.DataSource = Nothing
        Csrdatafn.GetRptGstR1CDNR(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), DtRpt)
        For Each mrow As DataRow In DtRpt.Rows
            ' Optzero keeps only zero-rate rows and OptOth only nonzero-rate rows. With neither
            ' checked, every rate passes.
            If Optzero.Checked = True And rnull(mrow("sd_stper")) <> 0 Then ' Zero Rated
                Continue For
            End If
            If OptOth.Checked = True And rnull(mrow("sd_stper")) = 0 Then ' Other Taxes
                Continue For
            End If
            ' Rows with zero amount are dropped before note counting, so a note whose rows are all
            ' zero is not counted.
            If rnull(mrow("sd_amt")) = 0 Then
                Continue For
            End If
            ' A note is counted, and its net added once, only when sh_no differs from the previous
            ' kept row. This relies on rows of one note arriving together: sh_no A, A, B gives
            ' Slno 2 and Tadd = net(A) + net(B), while A, B, A would count A twice.
            If PrevSupp <> Trim(RnullS(mrow("sh_no"))) Then
                Slno = Slno + 1
                Tadd = Tadd + rnull(mrow("sh_net"))
            End If
            Supptyp = "Regular"
            If ChkVer.Checked = True Then
                Supptyp = "Regular B2B"
            End If
            ' A PGST value of 1 or 2 overrides the Regular or Regular B2B label; other values keep
            ' it.
            If rnull(mrow("PGST")) = 1 Then
                Supptyp = "Intra-State supplies attracting IGST"
            ElseIf rnull(mrow("PGST")) = 2 Then
                Supptyp = "SEZ supplies with payment"
            End If
            ' The values are positional and must follow the column order added to dt, from GSTIN
            ' through CESS.
            dt.Rows.Add(RnullS(mrow("CU_TIN")), Rqs(RnullS(mrow("CU_NM"))), _
                       RnullS(mrow("SH_NO")), Format(mrow("SH_DT"), "dd-MMM-yy"), _
                       RnullS(mrow("sh_typ")), RnullS(mrow("sh_place")), "N", Supptyp, _
                       TransformN(rnull(mrow("sh_net")), 12, m_IDecpos), "", _
                       Math.Round(rnull(mrow("sd_stper")), 2), _
                       TransformN(Math.Round(rnull(mrow("sd_amt")), m_IDecpos), 12, m_IDecpos), _
                       TransformN(Math.Round(rnull(mrow("sd_cess")), m_IDecpos), 12, m_IDecpos))
            ' Cess and taxable amount are summed per detail row, unlike the note value, which is
            ' summed per note.
            Tless = Tless + rnull(mrow("sd_cess"))
            Tadj = Tadj + rnull(mrow("sd_amt"))

            PrevSupp = Trim(RnullS(mrow("sh_no")))
        Next
        ' Binding happens after the loop, so the named columns exist for the styling below.
        RptView.DataSource = dt
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        RptView.Columns("GSTIN").Width = 110
        RptView.Columns("GSTIN").HeaderText = "GSTIN/UIN of Recipient"
        RptView.Columns("NAME").HeaderText = "Receiver Name"
        RptView.Columns("BILLNO").Width = 110
        RptView.Columns("BILLNO").HeaderText = "Note Number"
        RptView.Columns("BDATE").Width = 110

        ' Display order is set explicitly to match the table order, which the exports also use by
        ' column index.
        RptView.Columns("GSTIN").DisplayIndex = 0
        RptView.Columns("NAME").DisplayIndex = 1
        RptView.Columns("BILLNO").DisplayIndex = 2
        RptView.Columns("BDATE").DisplayIndex = 3
        RptView.Columns("TYP").DisplayIndex = 4
        RptView.Columns("PLACE").DisplayIndex = 5
        RptView.Columns("RCM").DisplayIndex = 6
        RptView.Columns("EGSTN").DisplayIndex = 7
        RptView.Columns("NET").DisplayIndex = 8
        RptView.Columns("blank").DisplayIndex = 9
        RptView.Columns("RATE").DisplayIndex = 10
        RptView.Columns("TXBLE").DisplayIndex = 11
        RptView.Columns("CESS").DisplayIndex = 12

        RptView.Columns("BDATE").HeaderText = "Note Date"
        RptView.Columns("EGSTN").HeaderText = "Note Supply Type"
        RptView.Columns("NET").Width = 110
        RptView.Columns("NET").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("NET").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        ' For example, m_IDecpos 2 gives Str = " 2", and Trim makes the format "N2".
        RptView.Columns("NET").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
        RptView.Columns("NET").HeaderText = "Note Value"
        RptView.Columns("PLACE").Width = 110
        RptView.Columns("PLACE").HeaderText = "Place Of Supply"
        RptView.Columns("RCM").Width = 110
        RptView.Columns("RCM").HeaderText = "Reverse Charge"
        RptView.Columns("TYP").Width = 110
        RptView.Columns("TYP").HeaderText = "Note Type"
        RptView.Columns("EGSTN").Width = 110
        RptView.Columns("RATE").Width = 110
        RptView.Columns("blank").HeaderText = "Applicable % of Tax Rate"
        RptView.Columns("RATE").HeaderText = "Rate"
        RptView.Columns("RATE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("RATE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("RATE").DefaultCellStyle.Format = "N2"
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


    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        ' Disabling the button blocks repeat clicks during the load; Finally re-enables it even if
        ' the load throws.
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
    ''' <summary>
    ''' Writes the title in row 1, summary labels in row 2, totals in row 3, headers in row 4 and
    ''' grid rows from row 5. Grid column j goes to Excel column j+1, so the totals in columns 9, 12
    ''' and 13 sit above Note Value, Taxable Value and Cess.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim ctrNew As Microsoft.Office.Interop.Excel.Worksheet
        Dim ctrNewBk As Microsoft.Office.Interop.Excel.Workbook
        Dim implApp As New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim irow As Int16
        Dim I, j As Integer
        Dim TotColumns As Int16

        Try
            ctrNewBk = implApp.Workbooks.Add
            ctrNew = ctrNewBk.Worksheets(1)
            ' Excel is made visible, so the workbook stays open for the user after this method
            ' ends.
            implApp.Visible = True
            irow = RptView.RowCount - 1
            TotColumns = Totcols
            With ctrNew
                .Cells.Select()
                .Cells.Delete()
                .Cells(1, 1).value = "Summary for CDNR(9B)"
                .Cells(2, 1).value = "No. of Receipients"
                .Cells(2, 3).VALUE = "No. of Notes"
                .Cells(2, 9).value = "Total Note Value"
                .Cells(2, 12).value = "Total Taxable Value"
                .Cells(2, 13).value = "Total Cess"
                .Cells(3, 3).value = Slno
                .Cells(3, 9).value = Tadd
                .Cells(3, 12).value = Tadj
                .Cells(3, 13).value = Tless
                ' Running j to TotColumns while skipping j = Totcols writes columns 0 to
                ' Totcols-1.
                For j = 0 To TotColumns
                    If j <> Totcols Then
                        .Cells(4, j + 1).Value = RptView.Columns(j).HeaderText
                    End If
                Next
                For I = 0 To irow
                    For j = 0 To TotColumns
                        If j <> Totcols Then
                            .Cells(I + 5, j + 1).value = RptView.Rows(I).Cells(j).Value
                        End If
                    Next
                    ' A row whose last report column holds "*" is bolded.
                    If RnullS(RptView.Rows(I).Cells(Totcols - 1).Value) = "*" Then
                        .Rows(I + 5).FONT.fontstyle = "Bold"
                    End If
                Next

                .Rows("1:1").FONT.fontstyle = "Bold"
                .Rows("1:1").FONT.size = 10
                .Rows("2:1").FONT.fontstyle = "Bold"
                .Rows("2:1").FONT.size = 10
                .Rows("3:1").FONT.fontstyle = "Bold"
                .Rows("3:1").FONT.size = 10
                .Rows("4:1").FONT.fontstyle = "Bold"
                .Rows("4:1").FONT.size = 10
                .Cells.Columns.AutoFit()
                .Cells.Select()
                .Cells.EntireColumn.AutoFit()
                .Cells(1, 1).Select()
            End With
        Catch ex As Exception
            ' Any Excel failure is reported in a message box; the rows already written stay in the
            ' sheet.
            MsgBox(Err.Description)
        Finally
            ' Only the local reference is released here; the visible Excel instance keeps running.
            implApp = Nothing
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Searches from the first row.
        Search(0)
    End Sub

    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click
        ' Continues from the row after the current one; with no current row there is nothing to
        ' continue from.
        If RptView.CurrentRow Is Nothing Then Exit Sub
        Search(RptView.CurrentRow.Index + 1)
    End Sub
    ' CSV of the grid with the Excel export's columns (0 to Totcols - 1), written to
    ' StartupPath/CSV/<form class>.csv.
    Private Sub BtnCsv_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Totcols is 0 until Generate has loaded the report.
        WriteGridCsv(RptView, Totcols, Me.GetType().Name)
    End Sub
End Class
