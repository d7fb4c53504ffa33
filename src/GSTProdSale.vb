' Builds a GST report grid for a date range and a selected firm, and exports it to Excel or CSV.
' The report type comes from four option buttons: sale, net, sales return, or purchase as the
' fallback. Generate calls Load_Details, which runs the matching Csrdatafn preparation and fetch
' calls. It turns each fetched row into a string row of a 20-column table with running totals,
' adds a Total row, binds the table to RptView and styles it. Totcols is set there and read by
' both exports, so a report must be generated before exporting gives any columns. Search and
' next-search scan the bound grid from a given row.
Imports VB = Microsoft.VisualBasic
Public Class GSTProdSale
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn
    ''' <summary>
    ''' Running totals for one report run. Load_Details resets them before its row loop and then
    ''' adds to them for each fetched row.
    ''' </summary>
    Dim Tadd As Double
    Dim Tless As Double
    Dim Slno As Double
    Dim Tadj As Double
    Dim Tsgst As Double
    Dim Tigst As Double
    Dim Tcgst As Double
    ''' <summary>
    ''' Column count shared with CmdExcel_Click and BtnCsv_Click. It stays 0 until Load_Details sets
    ''' it to 20.
    ''' </summary>
    Dim Totcols As Integer
    Dim Tcoi As Double
    Dim Gadd As Double
    Dim Gless As Double
    Dim Gsgst As Double
    Dim Gigst As Double
    Dim Gcgst As Double
    Dim Ptax As Double

    Public Sub New()
        InitializeComponent()
        ' BtnCsv_Click has no Handles clause, so this line is its only wiring. Adding Handles as
        ' well would make the click run twice.
        AddHandler BtnCsv.Click, AddressOf BtnCsv_Click
    End Sub

    Public Sub Clearall()
        DtpFr.Value = Date.Today
        DTPto.Value = Date.Today
    End Sub
    Private Sub Search(ByVal R As Integer)
        Try
            Dim I As Integer
            Dim ctlRow As Integer
            Dim Ctlcol As Integer
            For ctlRow = R To RptView.Rows.Count - 1
                For Ctlcol = 0 To 6
                    If RnullS(RptView.Item(Ctlcol, ctlRow).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) And RptView.Item(Ctlcol, ctlRow).Visible = True Then
                        RptView.Rows(ctlRow).Cells(Ctlcol).Selected = True
                        ' Lets the grid repaint the selection before CurrentCell moves the grid to
                        ' the matched cell.
                        Application.DoEvents()
                        RptView.CurrentCell = RptView.Rows(ctlRow).Cells(Ctlcol)
                        I = 1
                        Exit For
                    End If
                Next
                If I = 1 Then
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills Ctl with the names of files in StartupPath/Reports that match the pattern Fl. Index is
    ''' the length of the folder prefix including the slash, so Mid starting at Index+1 keeps only
    ''' the file name. For example, a 30-character path with a 20-character prefix keeps its last 10
    ''' characters.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        Dim Dirs As String() = System.IO.Directory.GetFiles(Application.StartupPath & "/Reports", Fl)
        Dim dirname As String
        Dim Index As Integer
        Dim Ln As Integer

        Ctl.Items.Clear()
        For Each dirname In Dirs
            If (System.IO.File.Exists(dirname)) Then
                Ln = Len(dirname)
                Index = Len(Application.StartupPath & "/Reports/")
                Ctl.Items.Add(Mid(dirname, Index + 1, Ln - Index))
            End If
        Next
    End Sub

    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        WindowState = FormWindowState.Maximized

    End Sub
    ''' <summary>
    ''' Sizes the form to the screen's working area and lays out the panels from that size. It then
    ''' fills the firm list and selects its first entry. That selection throws if GetFirm adds no
    ''' items.
    ''' </summary>
    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Size = Screen.PrimaryScreen.WorkingArea.Size
        PanelMain.Width = Width - 35
        PanelMain.Height = Height - 150
        PanelMain.Top = (Height - PanelMain.Height) / 2 - 15
        PanelMain.Left = (Width - PanelMain.Width) / 2
        PanelBottom.Top = PanelMain.Bottom - (PanelBottom.Height + 65)
        RptView.Height = PanelMain.Height - PanelBottom.Height - 15
        RptView.Width = PanelMain.Width - 15
        PanelBottom.Width = PanelMain.Width - 15

        GetFirm(CmbFirm)
        CmbFirm.SelectedIndex = 0
        Clearall()

    End Sub
    ''' <summary>
    ''' Runs in two steps: a Create call, then a GetRpt call that fills RptViewFn. Both steps are
    ''' chosen by the same option buttons, in the same order: sale, net, sales return, else
    ''' purchase. The fetched rows are reshaped into rptdt with totals and then bound to the grid.
    ''' </summary>
    Sub Load_Details()
        Dim rptdt As New DataTable
        Dim RptViewFn As New DataTable
        Dim i, j, j1 As Integer
        Dim tmp As String
        Dim stval As Integer
        Dim a As Double
        Dim Dissus As String
        Dim Tdis As Double
        Dim Period As String
        Dim Fd As Date
        Dim Bdt As Date
        Dim vforxl As String
        Dim suppin As String
        Dim stname As String
        Dim ibill As String
        Totcols = 0
        Dim sno As Integer = 0
        tmp = ""
        vforxl = ""
        ibill = ""
        Ptax = 0
        RptViewFn = New DataTable
        RptViewFn.Clear()
        rptdt = New DataTable
        rptdt.Clear()

        If Optsale.Checked = True Then
            ' Each call passes the picker texts and the single character at position 52 of
            ' CmbFirm.Text. It runs before the matching fetch below, and its result is not read
            ' here.
            Csrdatafn.CreateGstSale(Trim(DtpFr.Text), Trim(DTPto.Text), Microsoft.VisualBasic.Mid(CmbFirm.Text, 52, 1), m_mthbase)
        ElseIf OptNet.Checked = True Then
            Csrdatafn.CreateGstSaleNET(Trim(DtpFr.Text), Trim(DTPto.Text), Microsoft.VisualBasic.Mid(CmbFirm.Text, 52, 1), m_mthbase)
        ElseIf optsret.Checked = True Then
            Csrdatafn.CreateGstSRET(Trim(DtpFr.Text), Trim(DTPto.Text), Microsoft.VisualBasic.Mid(CmbFirm.Text, 52, 1), m_mthbase)
        Else
            Csrdatafn.CreateGstPurchase(Trim(DtpFr.Text), Trim(DTPto.Text), Microsoft.VisualBasic.Mid(CmbFirm.Text, 52, 1), m_mthbase, "")
        End If

        ' Every column is a string, so amounts are preformatted through TransformN. The order of
        ' these columns is the order of the values in Rows.Add below.
        rptdt.Columns.Add(New DataColumn("Slno", GetType(String)))
        rptdt.Columns.Add(New DataColumn("Date", GetType(String)))
        rptdt.Columns.Add(New DataColumn("InvoiceNo", GetType(String)))
        rptdt.Columns.Add(New DataColumn("Party", GetType(String)))
        rptdt.Columns.Add(New DataColumn("GSTIN", GetType(String)))
        rptdt.Columns.Add(New DataColumn("City", GetType(String)))
        rptdt.Columns.Add(New DataColumn("State", GetType(String)))
        rptdt.Columns.Add(New DataColumn("StateCode", GetType(String)))
        rptdt.Columns.Add(New DataColumn("ItemName", GetType(String)))
        rptdt.Columns.Add(New DataColumn("HSN", GetType(String)))
        rptdt.Columns.Add(New DataColumn("QTY", GetType(String)))
        rptdt.Columns.Add(New DataColumn("Unit", GetType(String)))
        rptdt.Columns.Add(New DataColumn("Amount", GetType(String)))
        rptdt.Columns.Add(New DataColumn("SGSTPER", GetType(String)))
        rptdt.Columns.Add(New DataColumn("SGST", GetType(String)))
        rptdt.Columns.Add(New DataColumn("CGSTPER", GetType(String)))
        rptdt.Columns.Add(New DataColumn("CGST", GetType(String)))
        rptdt.Columns.Add(New DataColumn("IGSTPER", GetType(String)))
        rptdt.Columns.Add(New DataColumn("IGST", GetType(String)))
        rptdt.Columns.Add(New DataColumn("Total", GetType(String)))
        Totcols = 20
        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0
        tmp = 0
        stname = ""
        Gadd = 0
        Gless = 0
        Gsgst = 0
        Gcgst = 0
        Gigst = 0
        Tsgst = 0
        Tcgst = 0
        Tigst = 0


        Dim Issupnorm As Boolean = False
        RptViewFn = New DataTable
        RptViewFn.Clear()
        RptView.DataSource = Nothing
        If Optsale.Checked = True Then
            Csrdatafn.GetRptGstPRODSALE(Trim(DtpFr.Text), Trim(DTPto.Text), Microsoft.VisualBasic.Mid(CmbFirm.Text, 52, 1), RptViewFn)
        ElseIf OptNet.Checked = True Then
            Csrdatafn.GetRptGstR1HSNNET(Trim(DtpFr.Text), Trim(DTPto.Text), Microsoft.VisualBasic.Mid(CmbFirm.Text, 52, 1), RptViewFn)
        ElseIf optsret.Checked = True Then
            Csrdatafn.GetRptGstR1HSNCR(Trim(DtpFr.Text), Trim(DTPto.Text), Microsoft.VisualBasic.Mid(CmbFirm.Text, 52, 1), RptViewFn)
        Else
            Csrdatafn.GetRptGstR1HSNPUR(Trim(DtpFr.Text), Trim(DTPto.Text), Microsoft.VisualBasic.Mid(CmbFirm.Text, 52, 1), RptViewFn)
        End If
        ' One output row per fetched row. Slno numbers the rows from 1, and Tless adds up
        ' quantity, not amounts.
        For Each rw As DataRow In RptViewFn.Rows
            Tadd = Tadd + rnull(rw("sd_tot"))
            Gadd = Gadd + rnull(rw("sd_tot"))
            Slno = Slno + 1
            ' State defaults to the raw two-character GSTIN prefix, and only the four codes below
            ' are replaced with a name. A row with an empty gstin gets an empty State and an empty
            ' StateCode.
            suppin = Microsoft.VisualBasic.Mid(RnullS(rw("gstin")), 1, 2)
            If Microsoft.VisualBasic.Mid(RnullS(rw("gstin")), 1, 2) = "32" Then
                suppin = "KERALA"
            ElseIf Microsoft.VisualBasic.Mid(RnullS(rw("gstin")), 1, 2) = "29" Then
                suppin = "KARNATAKA"
            ElseIf Microsoft.VisualBasic.Mid(RnullS(rw("gstin")), 1, 2) = "33" Then
                suppin = "TAMIL NADU"
            ElseIf Microsoft.VisualBasic.Mid(RnullS(rw("gstin")), 1, 2) = "34" Then
                suppin = "PONDICHERRY"
            End If

            ' A rate column is left blank when its tax amount is 0. SGST% and CGST% each show half
            ' of IN_STPER, while IGST% shows the whole rate; for example, IN_STPER 18 with a
            ' nonzero SGST amount shows 9.00. The row total is sd_tot plus the three tax amounts,
            ' rounded to m_IDecpos places. Amount and CGST always use 2 decimals, while the others
            ' use m_IDecpos.
            rptdt.Rows.Add(Slno, Format(rw("SD_DT"), "dd/MM/yyyy"), RnullS(rw("sd_no")), Rqs(RnullS(rw("sh_nm"))), RnullS(rw("gstin")), Rqs(RnullS(rw("sh_pl"))), suppin, Microsoft.VisualBasic.Mid(RnullS(rw("gstin")), 1, 2), Rqs(RnullS(rw("PM_NM"))), _
                          RnullS(rw("PM_HSN")), TransformN(rnull(rw("sd_qty")), 12, m_IDecpos, False), RnullS(rw("PM_UOM")), TransformN(rnull(rw("sd_tot")), 12, 2, False), _
                          IIf(rnull(rw("SD_SGSTAMT")) = 0, "", TransformN((rnull(rw("IN_STPER")) / 2), 6, 2, False)), TransformN(Math.Round(rnull(rw("sd_sgstamt")), m_IDecpos), 12, m_IDecpos, False), _
                          IIf(rnull(rw("SD_CGSTAMT")) = 0, "", TransformN((rnull(rw("IN_STPER")) / 2), 6, 2, False)), TransformN(rnull(rw("sd_Cgstamt")), 12, 2, False), _
                          IIf(rnull(rw("SD_IGSTAMT")) = 0, "", TransformN(rnull(rw("IN_STPER")), 6, 2, False)), TransformN(rnull(rw("sd_Igstamt")), 12, m_IDecpos, False), _
                          TransformN((Math.Round(rnull(rw("sd_TOT")) + rnull(rw("sd_CGSTAMT")) + rnull(rw("sd_SGSTAMT")) + rnull(rw("sd_IGSTAMT")), m_IDecpos)), 12, m_IDecpos, False))
            Tless = Tless + rnull(rw("sd_qty"))
            Tsgst = Tsgst + rnull(rw("sd_sgstamt"))
            Tcgst = Tcgst + rnull(rw("sd_cgstamt"))
            Tigst = Tigst + rnull(rw("sd_igstamt"))
        Next
        ' Totals row, with "Total" in the Slno column. Its grand total adds up the unrounded sums,
        ' so it can differ slightly from adding up the rounded row totals.
        rptdt.Rows.Add("Total", "", "", "", "", "", "", "", "", "", TransformN(Tless, 12, m_IDecpos, False), "", TransformN(Tadd, 12, 2, False), "", TransformN(Tsgst, 12, m_IDecpos, False), "", TransformN(Tcgst, 12, 2, False), "", TransformN(Tigst, 12, m_IDecpos, False), TransformN(Tadd + Tsgst + Tcgst + Tigst, 12, m_IDecpos, False))


        ' Columns are generated from rptdt at binding time, so the styling by column name must
        ' come after this line.
        RptView.DataSource = rptdt

        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue ' header backcolor 
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White ' header forecolor 
        RptView.Columns("HSN").Width = 110
        RptView.Columns("HSN").HeaderText = "HSN"
        RptView.Columns("SGSTPER").HeaderText = "SGST%"
        RptView.Columns("CGSTPER").HeaderText = "CGST%"
        RptView.Columns("IGSTPER").HeaderText = "IGST%"
        RptView.Columns("QTY").Width = 110

    End Sub

    ''' <summary>
    ''' The button is disabled while the report loads to block a second click. Finally turns it back
    ''' on even if loading throws.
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

    Private Sub Label26_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Header texts go to sheet row 4 and grid rows start at sheet row 5. Columns 0 to Totcols-1
    ''' are written, because the loop skips index Totcols. A grid row is bolded when its column
    ''' Totcols-1 holds "*". Errors show Err.Description. Excel is left open and visible for the
    ''' user.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim I, c As Integer
        Dim Ctlcol As Integer
        Dim Xlapp As New Microsoft.Office.Interop.Excel.Application

        Try
            Dim Xlbook As Microsoft.Office.Interop.Excel.Workbook
            Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet

            Xlbook = Xlapp.Workbooks.Add
            xlSheet = Xlbook.Worksheets(1)
            Xlapp.Visible = True
            ' Both counts are stored as Short, so the grid row count must stay within that type's
            ' range.
            Dim rcount As Short = RptView.RowCount - 1
            Dim clcount As Short = Totcols
            With xlSheet

                For Ctlcol = 0 To clcount
                    If Ctlcol <> Totcols Then
                        .Cells(4, Ctlcol + 1).Value = RptView.Columns(Ctlcol).HeaderText()
                    End If
                Next
                For I = 0 To rcount

                    For Ctlcol = 0 To clcount
                        If Ctlcol <> Totcols Then
                            .Cells(I + 5, Ctlcol + 1).value = Trim(RnullS(RptView.Rows(I).Cells(Ctlcol).Value))
                        End If
                    Next
                    If RnullS(RptView.Rows(I).Cells(Totcols - 1).Value) = "*" Then
                        .Rows(I + 5).Font.fontstyle = "Bold"

                    End If

                Next
                ' Each "n:1" range covers rows 1 through n. Together these lines bold rows 1 to 4,
                ' including the header row, at size 10.
                .Rows("1:1").Font.fontstyle = "Bold"
                .Rows("1:1").Font.Size = 10
                .Rows("2:1").Font.fontstyle = "Bold"
                .Rows("2:1").Font.Size = 10
                .Rows("3:1").Font.fontstyle = "Bold"
                .Rows("3:1").Font.Size = 10
                .Rows("4:1").Font.fontstyle = "Bold"
                .Rows("4:1").Font.Size = 10
                .Cells.Columns.AutoFit()
                .Cells.Select()
                .Cells.EntireColumn.AutoFit()

                .Cells(1, 1).Select()
            End With

        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            xlApp = Nothing

        End Try

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Search(0)

    End Sub

    ''' <summary>
    ''' Resumes the search just below the current row. With no current row, nothing happens.
    ''' </summary>
    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click
        If RptView.CurrentRow IsNot Nothing Then
            Search(RptView.CurrentRow.Index + 1)
        End If
    End Sub
    ' CSV of the grid with the Excel export's columns (0 to Totcols - 1), written to
    ' StartupPath/CSV/<form class>.csv.
    Private Sub BtnCsv_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The file name follows the runtime class name, and Totcols is still 0 until a report has
        ' been generated.
        WriteGridCsv(RptView, Totcols, Me.GetType().Name)
    End Sub
End Class
