' Builds a GST report of notes for one firm over a date range, shows it in the RptView grid, and
' exports it to Excel or CSV. Load_Details runs when Generate is clicked. It fetches detail rows
' through Csrdatafn, adds one formatted string row per non-zero line to a table bound to the grid,
' and keeps a note count and three money totals in form fields. The Excel and CSV exports read the
' grid together with Totcols and those totals, so they only carry data after a load has run.
' Search walks the grid's cells from a given row and selects the first cell whose text matches the
' search box.
Imports Microsoft.Office.Interop
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO
Public Class GSTR1CDNUR

    Dim Csrdata As New ClassSalesReport()
    Dim Csrdatafn As New ClassSalesReportfn
    Dim Userdata As New ClassUser()
    Dim UserdataFn As New ClassUserFn
    ''' <summary>
    ''' Running totals filled by the load routines and read only by the Excel export's summary rows:
    ''' Tadd sums note values once per note, Tless sums cess per line, Slno counts notes and Tadj
    ''' sums taxable amounts per line.
    ''' </summary>
    Private Tadd As Double
    Private Tless As Double
    Private Slno As Double
    Private Tadj As Double
    ''' <summary>
    ''' Number of columns the last load put in the grid: 10 after Load_Details, 13 after
    ''' Load_Detailsold, 0 before any load. The Excel and CSV exports use it as their column bound.
    ''' </summary>
    Private Totcols As Integer
    Private Tcoi As Double

    Public Sub New()
        InitializeComponent()
        ' BtnCsv_Click has no Handles clause, so this line is its only wiring to the button.
        ' Adding a Handles clause as well would make the CSV run twice per click.
        AddHandler BtnCsv.Click, AddressOf BtnCsv_Click
    End Sub

    ''' <summary>
    ''' Resets both ends of the report period to today. It runs once at form load, so the first
    ''' report covers a single day unless the user changes the pickers.
    ''' </summary>
    Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub
    ''' <summary>
    ''' Scans from row R downward and stops at the first visible cell, in columns 0 to 6 only, whose
    ''' text contains the search box text in any case. That cell is selected and made current. An
    ''' empty search box matches the first visible cell scanned. Any exception is swallowed, so a
    ''' failed search just leaves the selection unchanged.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Try
            Dim StrtRow As Integer
            Dim StrtCol As Integer
            Dim IsFind As Integer
            IsFind = 0
            For StrtRow = R To Me.RptView.Rows.Count - 1
                For StrtCol = 0 To 6
                    If RnullS(Me.RptView.Item(StrtCol, StrtRow).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) And Me.RptView.Item(StrtCol, StrtRow).Visible = True Then
                        Me.RptView.Rows(StrtRow).Cells(StrtCol).Selected = True
                        ' DoEvents lets the grid repaint the selection before CurrentCell scrolls
                        ' to it.
                        System.Windows.Forms.Application.DoEvents()
                        Me.RptView.CurrentCell = Me.RptView.Rows(StrtRow).Cells(StrtCol)
                        IsFind = 1
                        ' Exit For leaves only the column loop; IsFind then breaks the row loop,
                        ' so one search selects at most one cell.
                        Exit For
                    End If
                Next
                If IsFind = 1 Then
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills the combo with the names of files in StartupPath/Reports that match the pattern Fl.
    ''' Each full path is cut down to the part after the folder prefix.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        Dim File As String
        ' Directory.GetFiles throws if the Reports folder does not exist. Nothing in this routine
        ' catches that.
        Dim List() As String = Directory.GetFiles(System.Windows.Forms.Application.StartupPath + "/Reports", Fl)
        Dim CRpt As Integer
        Dim ORpt As Integer
        Ctl.Items.Clear()
        For Each File In List
            If IO.File.Exists(File) = True Then
                CRpt = Len(File)
                ORpt = Len(System.Windows.Forms.Application.StartupPath + "/Reports/")
                ' ORpt is the length of the prefix up to and including the separator. Mid starting
                ' at ORpt+1 for CRpt-ORpt characters therefore keeps only the file name. For
                ' example, with a prefix of 20 characters and a path of 30, it takes the 10
                ' characters starting at position 21.
                Ctl.Items.Add(Mid(File, ORpt + 1, CRpt - ORpt))
            End If
        Next File
    End Sub
    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, so switching back to the form always restores it to maximized.
        Me.WindowState = FormWindowState.Maximized
    End Sub
    Private Sub Salesmanwise_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            ' Sizes the form to the primary screen's working area, then centers PanelMain inside
            ' it with fixed margins. The grid fills the panel above PanelBottom.
            .Size = Screen.PrimaryScreen.WorkingArea.Size
            PanelMain.Width = Me.Width - 35
            PanelMain.Height = Me.Height - 150
            PanelMain.Top = ((Me.Height - PanelMain.Height) / 2) - 15
            PanelMain.Left = (Me.Width - PanelMain.Width) / 2
            PanelBottom.Top = PanelMain.Bottom - (PanelBottom.Height + 65)
            RptView.Height = PanelMain.Height - PanelBottom.Height - 15
            RptView.Width = PanelMain.Width - 15
            PanelBottom.Width = PanelMain.Width - 15
            Call GetFirm(CmbFirm)
            ' GetFirm must add at least one firm, because setting SelectedIndex to 0 on an empty
            ' combo throws and aborts the load.
            CmbFirm.SelectedIndex = 0
            Call Clearall()
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds the grid for the chosen period and firm. It calls CreateGstSRET first, then
    ''' GetRptGstR1CDNUR, which fills DT. It turns DT into a ten-column string table and resets and
    ''' recomputes the four totals as it goes.
    ''' </summary>
    Sub Load_Details()
        Dim DT As DataTable = New DataTable
        Dim SRDT As DataTable = New DataTable
        Dim RFld As String

        Totcols = 0
        Dim Sno As Integer = 0
        Dim BM As String = ""
        Dim BD As String = ""
        Dim BN As String = ""
        SRDT = New DataTable
        SRDT.Clear()
        DT = New DataTable
        DT.Clear()
        ' The firm code passed to both Csrdatafn calls is the single character at position 52 of
        ' the firm combo's text, so the combo entries must keep that layout.
        Csrdatafn.CreateGstSRET(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        SRDT.Columns.Add(New DataColumn("GSTIN", GetType(String)))
        SRDT.Columns.Add(New DataColumn("BILLNO", GetType(String)))
        SRDT.Columns.Add(New DataColumn("BDATE", GetType(String)))
        SRDT.Columns.Add(New DataColumn("TYP", GetType(String)))
        SRDT.Columns.Add(New DataColumn("PLACE", GetType(String)))
        SRDT.Columns.Add(New DataColumn("NET", GetType(String)))
        SRDT.Columns.Add(New DataColumn("RCM", GetType(String)))
        SRDT.Columns.Add(New DataColumn("RATE", GetType(String)))
        SRDT.Columns.Add(New DataColumn("TXBLE", GetType(String)))
        SRDT.Columns.Add(New DataColumn("CESS", GetType(String)))

        ' Must equal the number of columns added above. The Excel export and CSV export use it to
        ' decide how many grid columns to write.
        Totcols = 10
        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0

        RFld = 0
        Dim bill As String = ""
        Dim Mrp As String = ""
        Dim Psm As Boolean = False
        DT = New DataTable
        DT.Clear()

        ' Unbinding before the fetch leaves the grid empty if the fetch throws, rather than
        ' showing the previous period's rows.
        RptView.DataSource = Nothing
        Csrdatafn.GetRptGstR1CDNUR(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), DT, CmbState.Text)

        For Each Dtp As DataRow In DT.Rows
            ' Lines with a zero amount are dropped before counting, so a note whose lines are all
            ' zero adds nothing to Slno or Tadd.
            If rnull(Dtp.Item("sd_amt")) = 0 Then
                Continue For
            End If
            ' A note is counted only when its number differs from the previous row's. This relies
            ' on the fetched rows keeping each note's lines together. If a note's lines are split
            ' by another note, that note is counted twice and its net is added twice.
            If bill <> Trim(RnullS(Dtp.Item("sh_no"))) Then
                Slno = Slno + 1
                ' The note value is added once per note, not per line. For example, note A with
                ' lines of 100 and 50 and a net of 180, plus note B with one line of 200 and a net
                ' of 236, gives Slno 2, Tadd 416 and Tadj 350.
                Tadd = Tadd + rnull(Dtp.Item("sh_net"))
            End If
            Dim PGST As String = RnullS(Dtp.Item("PGST"))
            If Dtp.Item("sh_refdt") < "2017-07-01" Then
                PGST = "Y"
            End If
            ' Values are added by position in the column order declared above, so reordering
            ' either list shifts data into the wrong headers. The RCM column is always filled with
            ' an empty string.
            SRDT.Rows.Add(RnullS(Dtp.Item("URTYP")), RnullS(Dtp.Item("SH_NO")), Format(Dtp.Item("SH_DT"), "dd-MMM-yy"), RnullS(Dtp.Item("sh_typ")), RnullS(Dtp.Item("sh_place")), TransformN(rnull(Dtp.Item("sh_net")), 12, m_IDecpos, False, ""), "", Math.Round(rnull(Dtp.Item("sd_stper")), 2), TransformN(Math.Round(rnull(Dtp.Item("sd_amt")), m_IDecpos), 12, m_IDecpos, False, ""), TransformN(Math.Round(rnull(Dtp.Item("sd_cess")), m_IDecpos), 12, m_IDecpos, False, ""))
            Tless = Tless + rnull((Dtp.Item("sd_cess")))
            Tadj = Tadj + rnull((Dtp.Item("sd_amt")))
            bill = Trim(RnullS(Dtp.Item("sh_no")))
        Next

        ' The grid generates its columns from SRDT's column names, so the Columns("...") lookups
        ' below only work after this binding. Each lookup must match a name added to SRDT.
        RptView.DataSource = SRDT
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        RptView.Columns("GSTIN").Width = 110
        RptView.Columns("GSTIN").HeaderText = "UR Type"
        RptView.Columns("BILLNO").Width = 110
        RptView.Columns("BILLNO").HeaderText = "Note Number"
        RptView.Columns("BDATE").Width = 110
        RptView.Columns("BDATE").HeaderText = "Note Date"
        RptView.Columns("TYP").Width = 110
        RptView.Columns("TYP").HeaderText = "Note Type"
        RptView.Columns("PLACE").Width = 110
        RptView.Columns("PLACE").HeaderText = "Place Of Supply"
        RptView.Columns("NET").Width = 110
        RptView.Columns("NET").HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.BottomRight
        RptView.Columns("NET").DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.BottomRight
        RptView.Columns("NET").DefaultCellStyle.Format = "N" + Trim(Str(m_IDecpos))
        RptView.Columns("NET").HeaderText = "Note Value"
        RptView.Columns("RCM").Width = 110
        RptView.Columns("RCM").HeaderText = "Applicable % of Tax Rate"
        'Set column width according to your need
        RptView.Columns("RATE").Width = 110
        RptView.Columns("RATE").HeaderText = "Rate"
        ' Right alignment code goes here
        RptView.Columns("RATE").HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.BottomRight
        RptView.Columns("RATE").DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.BottomRight
        RptView.Columns("RATE").DefaultCellStyle.Format = "N2"

        RptView.Columns("TXBLE").Width = 110
        RptView.Columns("TXBLE").HeaderText = "Taxable Value"
        ' Right alignment code goes here
        RptView.Columns("TXBLE").HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.BottomRight
        RptView.Columns("TXBLE").DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.BottomRight
        RptView.Columns("TXBLE").DefaultCellStyle.Format = "N" + Trim(Str(m_IDecpos))

        RptView.Columns("CESS").Width = 110
        RptView.Columns("CESS").HeaderText = "Cess Amount"
        ' Right alignment code goes here
        RptView.Columns("CESS").HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.BottomRight
        RptView.Columns("CESS").DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.BottomRight
        RptView.Columns("CESS").DefaultCellStyle.Format = "N" + Trim(Str(m_IDecpos))
    End Sub
    ''' <summary>
    ''' Builds a thirteen-column layout. It adds reference number, reference date, reason and a Pre
    ''' GST flag, and puts the net after the place of supply. Unlike Load_Details, it keeps lines
    ''' with a zero amount. It sets Totcols to 13, which matches the column positions
    ''' CmdExcel_ClickOLD writes its totals to.
    ''' </summary>
    Sub Load_Detailsold()
        Dim DT As DataTable = New DataTable
        Dim SRDT As DataTable = New DataTable
        Dim RFld As String

        Totcols = 0
        Dim Sno As Integer = 0
        Dim BM As String = ""
        Dim BD As String = ""
        Dim BN As String = ""
        SRDT = New DataTable
        SRDT.Clear()
        DT = New DataTable
        DT.Clear()
        Csrdatafn.CreateGstSRET(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        SRDT.Columns.Add(New DataColumn("GSTIN", GetType(String)))
        SRDT.Columns.Add(New DataColumn("BILLNO", GetType(String)))
        SRDT.Columns.Add(New DataColumn("BDATE", GetType(String)))
        SRDT.Columns.Add(New DataColumn("TYP", GetType(String)))
        SRDT.Columns.Add(New DataColumn("REFNO", GetType(String)))
        SRDT.Columns.Add(New DataColumn("REFDT", GetType(String)))
        SRDT.Columns.Add(New DataColumn("RCM", GetType(String)))
        SRDT.Columns.Add(New DataColumn("PLACE", GetType(String)))
        SRDT.Columns.Add(New DataColumn("NET", GetType(String)))
        SRDT.Columns.Add(New DataColumn("RATE", GetType(String)))
        SRDT.Columns.Add(New DataColumn("TXBLE", GetType(String)))
        SRDT.Columns.Add(New DataColumn("CESS", GetType(String)))
        SRDT.Columns.Add(New DataColumn("EGSTN", GetType(String)))

        Totcols = 13
        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0

        RFld = 0
        Dim bill As String = ""
        Dim Mrp As String = ""
        Dim Psm As Boolean = False
        DT = New DataTable
        DT.Clear()

        RptView.DataSource = Nothing
        Csrdatafn.GetRptGstR1CDNUR(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), DT, CmbState.Text)

        For Each Dtp As DataRow In DT.Rows

            If bill <> Trim(RnullS(Dtp.Item("sh_no"))) Then
                Slno = Slno + 1
                Tadd = Tadd + rnull(Dtp.Item("sh_net"))
            End If
            Dim PGST As String = RnullS(Dtp.Item("PGST"))
            ' Rows whose reference date sorts before the fixed cutoff string are flagged "Y" in
            ' the Pre GST column. All other rows keep the fetched PGST value.
            If Dtp.Item("sh_refdt") < "2017-07-01" Then
                PGST = "Y"
            End If

            SRDT.Rows.Add(RnullS(Dtp.Item("URTYP")), RnullS(Dtp.Item("SH_NO")), Format(Dtp.Item("SH_DT"), "dd-MMM-yy"), RnullS(Dtp.Item("sh_typ")), RnullS(Dtp.Item("SH_REF")), Format(Dtp.Item("SH_REFDT"), "dd-MMM-yy"), RnullS(Dtp.Item("sh_rea")), RnullS(Dtp.Item("sh_place")), TransformN(rnull(Dtp.Item("sh_net")), 12, m_IDecpos, False, ""), Math.Round(rnull(Dtp.Item("sd_stper")), 2), TransformN(Math.Round(rnull(Dtp.Item("sd_amt")), m_IDecpos), 12, m_IDecpos, False, ""), TransformN(Math.Round(rnull(Dtp.Item("sd_cess")), m_IDecpos), 12, m_IDecpos, False, ""), PGST)

            Tless = Tless + rnull((Dtp.Item("sd_cess")))
            Tadj = Tadj + rnull((Dtp.Item("sd_amt")))
            bill = Trim(RnullS(Dtp.Item("sh_no")))
        Next
        RptView.DataSource = SRDT
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        RptView.Columns("GSTIN").Width = 110
        RptView.Columns("GSTIN").HeaderText = "UR Type"
        RptView.Columns("BILLNO").Width = 110
        RptView.Columns("BILLNO").HeaderText = "Note/Refund Voucher Number"
        RptView.Columns("BDATE").Width = 110
        RptView.Columns("BDATE").HeaderText = "Note/Refund Voucher date"
        RptView.Columns("REFNO").Width = 110
        RptView.Columns("REFNO").HeaderText = "Invoice/Advance Receipt Number"
        RptView.Columns("REFDT").Width = 110
        RptView.Columns("REFDT").HeaderText = "Invoice/Advance Receipt date"
        RptView.Columns("NET").Width = 110
        RptView.Columns("NET").HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.BottomRight
        RptView.Columns("NET").DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.BottomRight
        RptView.Columns("NET").DefaultCellStyle.Format = "N" + Trim(Str(m_IDecpos))
        RptView.Columns("NET").HeaderText = "Note/Refund Voucher Value"
        RptView.Columns("PLACE").Width = 110
        RptView.Columns("PLACE").HeaderText = "Place Of Supply"
        RptView.Columns("RCM").Width = 110
        RptView.Columns("RCM").HeaderText = "Reason For Issuing document"
        RptView.Columns("TYP").Width = 110
        RptView.Columns("TYP").HeaderText = "Document Type"
        RptView.Columns("EGSTN").Width = 110
        RptView.Columns("EGSTN").HeaderText = "Pre GST"
        'Set column width according to your need
        RptView.Columns("RATE").Width = 110
        RptView.Columns("RATE").HeaderText = "Rate"
        ' Right alignment code goes here
        RptView.Columns("RATE").HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.BottomRight
        RptView.Columns("RATE").DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.BottomRight
        RptView.Columns("RATE").DefaultCellStyle.Format = "N2"


        RptView.Columns("TXBLE").Width = 110
        RptView.Columns("TXBLE").HeaderText = "Taxable Value"
        ' Right alignment code goes here
        RptView.Columns("TXBLE").HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.BottomRight
        RptView.Columns("TXBLE").DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.BottomRight
        RptView.Columns("TXBLE").DefaultCellStyle.Format = "N" + Trim(Str(m_IDecpos))

        RptView.Columns("CESS").Width = 110
        RptView.Columns("CESS").HeaderText = "Cess Amount"
        ' Right alignment code goes here
        RptView.Columns("CESS").HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.BottomRight
        RptView.Columns("CESS").DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.BottomRight
        RptView.Columns("CESS").DefaultCellStyle.Format = "N" + Trim(Str(m_IDecpos))


    End Sub

    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        ' The button is disabled while loading so a second click cannot start another load.
        BtnGenerate.Enabled = False
        Try
            Call Load_Details()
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
    ''' Opens a visible Excel instance with a new workbook. Row 1 holds a title, row 2 summary
    ''' labels, row 3 the totals, row 4 the grid headers, and data starts at row 5. The summary
    ''' cells sit in columns 2, 6, 9 and 10, which in the Load_Details layout are Note Number, Note
    ''' Value, Taxable Value and Cess Amount. Any error is shown in a message box.
    ''' </summary>
    Private Sub CmdExcel_Click(sender As System.Object, e As System.EventArgs) Handles CmdExcel.Click
        Dim TotCon As Short
        Dim ifr As Integer
        Dim Ifc As Integer
        Dim TotRows As Short
        Dim oExcelapp As Excel.Application = New Excel.Application
        Try
            Dim oExcelworkbook As Excel.Workbook
            Dim oExcelworksheet As Excel.Worksheet
            oExcelworkbook = oExcelapp.Workbooks.Add
            oExcelworksheet = CType(oExcelworkbook.Worksheets(1), Excel.Worksheet)
            oExcelapp.Visible = True
            ' TotRows is a Short, so a grid with more than 32768 rows makes this assignment
            ' overflow. The Catch block then reports the error.
            TotRows = RptView.RowCount - 1
            TotCon = Totcols
            With oExcelworksheet
                .Cells.Select()
                .Cells.Delete()
                .Cells(1, 1).value = "Summary for CDNUR(9B)"
                .Cells(2, 2).VALUE = "No. of Notes/Vouchers"
                .Cells(2, 6).value = "Total Note Value"
                .Cells(2, 9).value = "Total Taxable Value"
                .Cells(2, 10).value = "Total Cess"
                .Cells(3, 2).value = Slno
                .Cells(3, 6).value = Tadd
                .Cells(3, 9).value = Tadj
                .Cells(3, 10).value = Tless

                ' The loop runs to TotCon, which equals Totcols, but skips index Totcols. In
                ' practice it copies columns 0 to Totcols-1, shifted by one because Excel cells
                ' are 1-based.
                For ifr = 0 To TotCon
                    If ifr <> Totcols Then
                        .Cells(4, ifr + 1).Value = RptView.Columns.Item(ifr).HeaderText
                    End If
                Next ifr

                For ifr = 0 To TotRows
                    For Ifc = 0 To TotCon
                        If Ifc <> Totcols Then
                            .Cells(ifr + 5, Ifc + 1).value = RptView.Rows(ifr).Cells(Ifc).Value
                        End If
                    Next Ifc
                    ' A row is bolded when its last exported column (Cess Amount in the
                    ' Load_Details layout) holds exactly "*".
                    If RnullS(RptView.Rows(ifr).Cells(Totcols - 1).Value) = "*" Then
                        .Rows(ifr + 5).Font.FontStyle = "Bold"
                    End If
                Next ifr
                .Rows("1:1").Font.FontStyle = "Bold"
                .Rows("1:1").Font.Size = 10

                ' Excel reads a reversed range such as "2:1" as rows 1 to 2. Together these four
                ' statements leave rows 1 to 4 bold at size 10.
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
            ' Only the reference is dropped here. The Excel instance stays open and visible for
            ' the user.
            oExcelapp = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Same export as CmdExcel_Click, laid out for the thirteen-column Load_Detailsold grid. Its
    ''' totals go in columns 2, 9, 11 and 12 (note number, note value, taxable value and cess), and
    ''' its "No. of Invoices" label in column 5 has no value written under it.
    ''' </summary>
    Private Sub CmdExcel_ClickOLD(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim TotCon As Short
        Dim ifr As Integer
        Dim Ifc As Integer
        Dim TotRows As Short
        Dim oExcelapp As Excel.Application = New Excel.Application
        Try
            Dim oExcelworkbook As Excel.Workbook
            Dim oExcelworksheet As Excel.Worksheet
            oExcelworkbook = oExcelapp.Workbooks.Add
            oExcelworksheet = CType(oExcelworkbook.Worksheets(1), Excel.Worksheet)
            oExcelapp.Visible = True
            TotRows = RptView.RowCount - 1
            TotCon = Totcols
            With oExcelworksheet
                .Cells.Select()
                .Cells.Delete()
                .Cells(1, 1).value = "Summary for CDNUR(9B)"
                .Cells(2, 5).value = "No. of Invoices"
                .Cells(2, 2).VALUE = "No. of Notes/Vouchers"
                .Cells(2, 9).value = "Total Note/Refund Voucher Value"
                .Cells(2, 11).value = "Total Taxable Value"
                .Cells(2, 12).value = "Total Cess"
                .Cells(3, 2).value = Slno
                .Cells(3, 9).value = Tadd
                .Cells(3, 11).value = Tadj
                .Cells(3, 12).value = Tless

                For ifr = 0 To TotCon
                    If ifr <> Totcols Then
                        .Cells(4, ifr + 1).Value = RptView.Columns.Item(ifr).HeaderText
                    End If
                Next ifr

                For ifr = 0 To TotRows
                    For Ifc = 0 To TotCon
                        If Ifc <> Totcols Then
                            .Cells(ifr + 5, Ifc + 1).value = RptView.Rows(ifr).Cells(Ifc).Value
                        End If
                    Next Ifc
                    ' With thirteen columns, the "*" test reads the Pre GST column.
                    If RnullS(RptView.Rows(ifr).Cells(Totcols - 1).Value) = "*" Then
                        .Rows(ifr + 5).Font.FontStyle = "Bold"
                    End If
                Next ifr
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
            MsgBox(Err.Description)
        Finally
            oExcelapp = Nothing
        End Try

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Searches from the first row.
        Call Search(0)
    End Sub

    Private Sub BtnNextSrch_Click(sender As System.Object, e As System.EventArgs) Handles BtnNextSrch.Click
        ' Searching starts on the row after the current one, so later matches in the current row
        ' are skipped. When there is no current row, nothing happens.
        If Me.RptView.CurrentRow IsNot Nothing Then Call Search(Me.RptView.CurrentRow.Index + 1)
    End Sub
    ' CSV of the grid with the Excel export's columns (0 to Totcols - 1), written to
    ' StartupPath/CSV/<form class>.csv.
    Private Sub BtnCsv_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' If no load has run, Totcols is still 0. Otherwise it reflects whichever load ran last.
        WriteGridCsv(RptView, Totcols, Me.GetType().Name)
    End Sub
End Class
