' Builds a GST report grid for a chosen firm and date range in one of four modes picked by option
' buttons (sale, net, sales return, or purchase when none of those is checked), and lets the user
' search it and export it to Excel or CSV. Load_Details first has Csrdatafn prepare the mode's
' data, then fetches rows into a DataTable, turns each row into a 21-column string row with tax
' percentages and a line total, appends a Total row and binds the result to RptView. The export
' handlers read RptView back using Totcols, which only Load_Details sets, so no columns are
' exported until Generate has run. Search and BtnNextSrch walk the bound grid starting from a
' given row.
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient

Public Class GSTProdPurchase
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn

    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn

    ''' <summary>
    ''' Running totals, all reset at the start of Load_Details: Tadd and Gadd sum sd_tot, Tless sums
    ''' sd_qty, and Tsgst, Tcgst and Tigst sum the three tax amounts.
    ''' </summary>
    Dim Tadd As Double
    Dim Tless As Double
    Dim Slno As Double
    Dim Tadj As Double
    Dim Tsgst As Double
    Dim Tigst As Double
    Dim Tcgst As Double
    ''' <summary>
    ''' Number of grid columns the exports write; it is 0 until Load_Details sets it to 21, the
    ''' column count of its table.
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
        ' BtnCsv_Click has no Handles clause, so this line is its only hookup to the button.
        AddHandler BtnCsv.Click, AddressOf BtnCsv_Click
    End Sub

    Public Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today

    End Sub
    ''' <summary>
    ''' Scans rows from R onward, checking columns 0 to 6 of each, and stops at the first visible
    ''' cell whose text contains Txtsrch's text, ignoring case. With an empty search box, Contains
    ''' matches any cell, so the first visible cell of row R is chosen.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Try
            Dim xl As Integer
            Dim C As Integer
            Dim n As Integer
            xl = 0
            For n = R To RptView.Rows.Count - 1
                For C = 0 To 6

                    If RnullS(RptView.Item(C, n).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) And RptView.Item(C, n).Visible = True Then


                        RptView.Rows(n).Cells(C).Selected = True

                        Application.DoEvents()

                        ' Making the match the current cell lets BtnNextSrch resume from the row
                        ' after it.
                        RptView.CurrentCell = RptView.Rows(n).Cells(C)


                        xl = 1
                        Exit For
                    ElseIf xl = 1 Then
                        Exit For
                    End If
                Next
                If xl = 1 Then Exit For
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills Ctl with the names of files in StartupPath/Reports that match the pattern Fl.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        Dim filearray() As String = Directory.GetFiles(Application.StartupPath + "/Reports", Fl)
        Dim Strfile As String
        Dim i As Integer
        Dim j As Integer
        Ctl.Items.Clear()
        For Each Strfile In filearray
            If File.Exists(Strfile) Then
                i = Len(Strfile)
                j = Len(Application.StartupPath + "/Reports/")
                ' Cuts the folder prefix off by length: with a 20-character prefix and a
                ' 30-character path, Mid(Strfile, 21, 10) leaves the 10-character file name.
                Ctl.Items.Add(Mid(Strfile, j + 1, i - j))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs on every activation, so the form returns to maximized each time it regains focus.
    ''' </summary>
    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Salesmanwise_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Sizes the form to the screen's working area, then centres PanelMain and fits the grid
        ' and bottom panel inside it.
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
        ' GetFirm must add at least one firm; setting index 0 on an empty combo box throws.
        CmbFirm.SelectedIndex = 0
        Clearall()


    End Sub
    ''' <summary>
    ''' Rebuilds the report from scratch each call, resetting every total and replacing the grid's
    ''' data source.
    ''' </summary>
    Public Sub Load_Details()
        Dim itm As String
        Dim ASS As String
        Dim Tmp As String

        Dim dt As New DataTable
        Dim dt1 As New DataTable

        Totcols = 0
        Dim Ctr As Integer = 0
        itm = ""
        ASS = ""
        Tmp = ""
        Ptax = 0
        dt1 = New DataTable
        dt1.Clear()
        dt = New DataTable
        dt.Clear()
        ' The firm code passed on is the single character at position 52 of the combo text, so the
        ' firm entries must keep that fixed layout.
        If Optsale.Checked = True Then
            Call Csrdatafn.CreateGstSale(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        ElseIf OptNet.Checked = True Then
            Call Csrdatafn.CreateGstSaleNET(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)


        ElseIf optsret.Checked = True Then
            Call Csrdatafn.CreateGstSRET(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        Else
            Call Csrdatafn.CreateGstPurchase(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase, "")
        End If


        dt1.Columns.Add(New DataColumn("Slno", GetType(String)))        'Colno -0
        dt1.Columns.Add(New DataColumn("Date", GetType(String)))        'Colno -1
        dt1.Columns.Add(New DataColumn("InvoiceNo", GetType(String)))   'Colno - 2
        dt1.Columns.Add(New DataColumn("InvoiceDate", GetType(String))) 'Colno - 3
        dt1.Columns.Add(New DataColumn("Supplier", GetType(String)))    'Colno - 4
        dt1.Columns.Add(New DataColumn("GSTIN", GetType(String)))
        dt1.Columns.Add(New DataColumn("City", GetType(String)))
        dt1.Columns.Add(New DataColumn("State", GetType(String)))
        dt1.Columns.Add(New DataColumn("StateCode", GetType(String)))
        dt1.Columns.Add(New DataColumn("ItemName", GetType(String)))
        dt1.Columns.Add(New DataColumn("HSN", GetType(String)))
        dt1.Columns.Add(New DataColumn("QTY", GetType(String)))
        dt1.Columns.Add(New DataColumn("Unit", GetType(String)))
        dt1.Columns.Add(New DataColumn("Amount", GetType(String)))
        dt1.Columns.Add(New DataColumn("SGSTPER", GetType(String)))
        dt1.Columns.Add(New DataColumn("SGST", GetType(String)))
        dt1.Columns.Add(New DataColumn("CGSTPER", GetType(String)))
        dt1.Columns.Add(New DataColumn("CGST", GetType(String)))
        dt1.Columns.Add(New DataColumn("IGSTPER", GetType(String)))
        dt1.Columns.Add(New DataColumn("IGST", GetType(String)))
        dt1.Columns.Add(New DataColumn("Total", GetType(String)))
        ' Must equal the number of columns added above, because the exports loop over exactly this
        ' many grid columns.
        Totcols = 21
        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0
        Dim Shname As String = 0
        Dim dgstin As String = ""
        Gadd = 0
        Gless = 0
        Gsgst = 0
        Gcgst = 0
        Gigst = 0

        Tsgst = 0
        Tcgst = 0
        Tigst = 0
        Dim Colchg As Boolean = False
        dt = New DataTable
        dt.Clear()
        RptView.DataSource = Nothing
        ' Uses the same option order as the preparation calls above, so each GetRpt call reads the
        ' data its matching Create call prepared.
        If Optsale.Checked = True Then
            Call Csrdatafn.GetRptGstPRODSALE(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), dt)
        ElseIf OptNet.Checked = True Then

            Call Csrdatafn.GetRptGstR1HSNNET(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), dt)

        ElseIf optsret.Checked = True Then

            Call Csrdatafn.GetRptGstR1HSNCR(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), dt)
        Else
            Call Csrdatafn.GetRptGstPRODPURCHSE(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), dt)

        End If


        For Each dr As DataRow In dt.Rows


            Tadd = Tadd + rnull(dr.Item("sd_tot"))
            Gadd = Gadd + rnull(dr.Item("sd_tot"))
            Slno = Slno + 1
            Tmp = RnullS(dr.Item("gs_NAME"))
            ' State comes from gs_NAME and StateCode from the first two characters of gstin. SGST%
            ' and CGST% are half of IN_STper and stay blank when that tax amount is zero; IGST% is
            ' the full rate. For example, IN_STper 18 with a nonzero SGST amount shows 9.00, while
            ' a zero amount shows nothing. The line total is sd_tot plus the three taxes, rounded
            ' to m_IDecpos places.
            dt1.Rows.Add(Slno, Format(dr.Item("SD_DT"), "dd/MM/yyyy"), RnullS(dr.Item("sd_no")), Format(dr.Item("Sh_bDT"), "dd/MM/yyyy"), Rqs(RnullS(dr.Item("sh_nm"))), RnullS(dr.Item("gstin")), Rqs(RnullS(dr.Item("sh_pl"))), Tmp, Mid(RnullS(dr.Item("gstin")), 1, 2), Rqs(RnullS(dr.Item("PM_NM"))), RnullS(dr.Item("PM_HSN")), (TransformN(rnull(dr.Item("sd_qty")), 12, m_IDecpos)), RnullS(dr.Item("PM_UOM")), (TransformN(rnull(dr.Item("sd_tot")), 12, 2)), (IIf(rnull(dr.Item("SD_SGSTAMT")) = 0, "", TransformN(rnull(dr.Item("IN_STper")) / 2, 6, 2))), TransformN(Math.Round(rnull(dr.Item("sd_sgstamt")), m_IDecpos), 12, m_IDecpos), (IIf(rnull(dr.Item("SD_CGSTAMT")) = 0, "", TransformN(rnull(dr.Item("IN_STPER")) / 2, 6, 2))), (TransformN(rnull(dr.Item("sd_Cgstamt")), 12, 2)), (IIf(rnull(dr.Item("SD_IGSTAMT")) = 0, "", TransformN((rnull(dr.Item("IN_STper"))), 6, 2))), TransformN(rnull(dr.Item("sd_Igstamt")), 12, m_IDecpos), TransformN(Math.Round(rnull(dr.Item("sd_TOT")) + rnull(dr.Item("sd_CGSTAMT")) + rnull(dr.Item("sd_SGSTAMT")) + rnull(dr.Item("sd_IGSTAMT")), m_IDecpos), 12, m_IDecpos))

            ' Tless accumulates quantity, and the Total row shows it under QTY.
            Tless = Tless + rnull(dr.Item("sd_qty"))
            Tsgst = Tsgst + rnull(dr.Item("sd_sgstamt"))
            Tcgst = Tcgst + rnull(dr.Item("sd_cgstamt"))
            Tigst = Tigst + rnull(dr.Item("sd_igstamt"))

        Next
        ' The grand total is the amount total plus all three tax totals.
        dt1.Rows.Add("Total", "", "", "", "", "", "", "", "", "", "", TransformN(Tless, 12, m_IDecpos), "", TransformN(Tadd, 12, 2), "", TransformN(Tsgst, 12, m_IDecpos), "", TransformN(Tcgst, 12, 2), "", TransformN(Tigst, 12, m_IDecpos), TransformN(Tadd + Tsgst + Tcgst + Tigst, 12, m_IDecpos))
        RptView.DataSource = dt1
        RptView.EnableHeadersVisualStyles = False

        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        ' Columns are looked up by the names given to dt1, so renaming a dt1 column breaks these
        ' lines.
        RptView.Columns("HSN").Width = 110
        RptView.Columns("HSN").HeaderText = "HSN"

        RptView.Columns("SGSTPER").HeaderText = "SGST%"
        RptView.Columns("CGSTPER").HeaderText = "CGST%"
        RptView.Columns("IGSTPER").HeaderText = "IGST%"

        RptView.Columns("QTY").Width = 110
    End Sub
    Private Sub BtnGenerate_Click(sender As Object, e As System.EventArgs) Handles BtnGenerate.Click
        ' The Finally block turns the button back on even when Load_Details throws, and disabling
        ' it blocks repeat clicks while loading.
        BtnGenerate.Enabled = False
        Try
            Load_Details()
        Finally
            BtnGenerate.Enabled = True
        End Try


    End Sub

    Private Sub btnexit_Click(sender As Object, e As System.EventArgs) Handles btnexit.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub

    Private Sub Label26_Click(sender As Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens a visible Excel workbook and copies the grid into it: headers go on sheet row 4 and
    ''' grid rows start at row 5, with grid column C written to sheet column C + 1.
    ''' </summary>
    Private Sub CmdExcel_Click(sender As System.Object, e As System.EventArgs) Handles CmdExcel.Click
        Dim mObjExcel As New Excel.Application
        Dim Xlwb As Microsoft.Office.Interop.Excel.Workbook
        Dim Xlws As Microsoft.Office.Interop.Excel.Worksheet
        Dim R1, C1, R2, C2, J As Integer
        Dim Rows, Cols As Int16
        Try
            Xlwb = mObjExcel.Workbooks.Add
            Xlws = Xlwb.Worksheets(1)
            mObjExcel.Visible = True

            Rows = RptView.RowCount - 1
            Cols = Totcols - 0

            With Xlws

                ' The loop runs to Totcols, but the If skips that last index, so only columns 0 to
                ' Totcols - 1 are written.
                For C1 = 0 To Totcols - 0
                    If C1 <> Totcols Then .Cells(4, C1 + 1).Value = RptView.Columns(C1).HeaderText
                Next

                For R1 = 0 To Rows
                    For C2 = 0 To Totcols - 0
                        If C2 <> Totcols Then .Cells(R1 + 5, C2 + 1).value = Trim((RnullS(RptView.Rows(R1).Cells(C2).Value)))
                    Next
                    ' Rows whose last exported cell reads "*" are made bold.
                    If RnullS(RptView.Rows(R1).Cells(Totcols - 1).Value) = "*" Then .Rows(R1 + 5).Font.FontStyle = "Bold"
                Next R1
                ' Excel treats "2:1" as rows 1 to 2, so these four pairs bold rows 1 through 4 at
                ' size 10.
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
                .Cells(1, 1).select()

            End With


        Catch ex As Exception
            ' Any failure is shown as a message box, and the workbook stays open in whatever state
            ' it reached.
            MsgBox(Err.Description)
        Finally

            mObjExcel = Nothing


        End Try
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Call Search(0)
    End Sub

    Private Sub BtnNextSrch_Click(sender As System.Object, e As System.EventArgs) Handles BtnNextSrch.Click
        ' With no current row, there is no start point, so nothing happens; otherwise the search
        ' resumes on the row after the current one.
        If RptView.CurrentRow Is Nothing Then Exit Sub
        Call Search(RptView.CurrentRow.Index + 1)
    End Sub
    ' CSV of the grid with the Excel export's columns (0 to Totcols - 1), written to
    ' StartupPath/CSV/<form class>.csv.
    Private Sub BtnCsv_Click(ByVal sender As Object, ByVal e As EventArgs)
        WriteGridCsv(RptView, Totcols, Me.GetType().Name)
    End Sub
End Class
