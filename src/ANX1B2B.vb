' A Windows form that builds a supplies-to-registered-persons report for one firm and date range,
' shows it in the RptView grid, and exports it to Excel or CSV. Load_Details calls
' Csrdatafn.CreateANX1 first and then GetRptANX1B2B, filters the returned rows by the optional
' GSTIN box, and maps each one into a 16-column table bound to the grid. It also sets Totcols and
' the running totals, which the Excel and CSV exports then rely on, so Generate has to run before
' either export. Search and its two buttons move the grid's current cell to the next text match.
Imports System
Imports System.Data
Imports Excel = Microsoft.Office.Interop.Excel
Public Class ANX1B2B
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn
    ''' <summary>
    ''' Load_Details resets Tadd, Tless, Tadj and Slno and then adds to them. Tadd sums sh_net once
    ''' per bill, Tless sums sd_cess per line, Tadj sums sd_amt per line, and Slno counts bills.
    ''' </summary>
    Dim Tadd As Double
    Dim Tless As Double
    Dim Slno As Double
    Dim Tadj As Double
    ''' <summary>
    ''' Stays 0 until Load_Details sets it to 16, the number of report columns. Both exports use it
    ''' as their column count.
    ''' </summary>
    Dim Totcols As Integer
    Dim Tcoi As Double

    Public Sub New()
        InitializeComponent()
        ' BtnCsv_Click has no Handles clause, so this line is the only thing that connects it to
        ' the button.
        AddHandler BtnCsv.Click, AddressOf BtnCsv_Click
    End Sub

#Region "Default Form Events"


    ''' <summary>
    ''' Sets both date pickers to today. The Load handler calls it last, so the form opens on a
    ''' one-day range.
    ''' </summary>
    Public Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub

    ''' <summary>
    ''' Scans rows from R onward, and within each row only columns 0 to 6. It looks for a visible
    ''' cell whose text contains Txtsrch, ignoring case, and makes the first such cell current. For
    ''' example, with R = 0 and a match at row 3, column 2, that cell is selected and the search
    ''' stops. An empty search text matches the first visible cell of row R. Any exception ends the
    ''' search without a message.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Try

            Dim j As Int16
            Dim Found As Integer = 0
            For i As Integer = R To RptView.Rows.Count - 1

                For j = 0 To 6
                    If (RNullS(RptView.Item(j, i).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) = True) And RptView.Item(j, i).Visible = True Then
                        RptView.Rows(i).Cells(j).Selected = True
                        System.Windows.Forms.Application.DoEvents()
                        ' Setting CurrentCell scrolls the grid so the match can be seen.
                        Me.RptView.CurrentCell = Me.RptView.Rows(i).Cells(j)
                        Found = 1
                        Exit For
                    End If
                    If Found = 1 Then
                        Exit For
                    End If
                Next
                If Found = 1 Then
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Fills the combo with the names of the files in StartupPath/Reports that match pattern Fl. S2
    ''' is the length of the folder prefix plus its separator, and Mid keeps what follows it. For
    ''' example, with a prefix of length 15 and a 20-character path, Mid(path, 16, 5) gives the
    ''' 5-character file name. This assumes each returned path begins with exactly that prefix.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        Dim AllFiles() As String
        Dim SingleFile As String
        Dim S1, S2 As Integer
        AllFiles = System.IO.Directory.GetFiles(Application.StartupPath & "/Reports", Fl)
        Ctl.Items.Clear()
        For Each SingleFile In AllFiles
            If IO.File.Exists(SingleFile) = True Then
                S1 = Len(SingleFile)
                S2 = Len(Application.StartupPath & "/Reports" & "\")
                Ctl.Items.Add(Mid(SingleFile, S2 + 1, S1 - S2))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs on every activation, so the form is maximized again each time it regains focus.
    ''' </summary>
    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Sizes the form to the screen's working area and places the panels and grid relative to it.
    ''' GetFirm must put at least one entry in CmbFirm, because selecting index 0 in an empty combo
    ''' throws.
    ''' </summary>
    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Size = Screen.PrimaryScreen.WorkingArea.Size
        Me.PanelMain.Width = Me.Width - 35
        Me.PanelMain.Height = Me.Height - 150
        Me.PanelMain.Top = ((Me.Height - Me.PanelMain.Height) / 2) - 15
        Me.PanelMain.Left = (Me.Width - Me.PanelMain.Width) / 2
        Me.PanelBottom.Top = Me.PanelMain.Bottom - (Me.PanelBottom.Height + 65)


        Me.RptView.Height = Me.PanelMain.Height - Me.PanelBottom.Height - 15
        Me.RptView.Width = Me.PanelMain.Width - 15
        Me.PanelBottom.Width = Me.PanelMain.Width - 15
        GetFirm(CmbFirm)
        Me.CmbFirm.SelectedIndex = 0
        Clearall()

    End Sub
#Region "Load Rpt"

    Sub Load_Details()
        Dim DS As New DataTable
        Dim dtbatch As New DataTable
        Totcols = 0
        Dim cntcol As Integer = 0

        Dim Td(,) As String
        Dim TD1(,) As String
        Dim Billtp As String = ""
        Dim Fifo As String = ""
        Dim RATE As String = ""
        Dim LTNO As String = ""
        dtbatch = New DataTable
        dtbatch.Clear()
        Dim dt4 As New DataTable
        dt4.Clear()


        ' The firm key is the single character at position 52 of the combo text, so the firm
        ' entries must keep that layout. CreateANX1 runs before GetRptANX1B2B on the same dates
        ' and firm.
        Csrdatafn.CreateANX1(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        DS.Columns.Add(New DataColumn("GSTIN", GetType(String)))
        DS.Columns.Add(New DataColumn("NAME", GetType(String)))
        DS.Columns.Add(New DataColumn("DTYPE", GetType(String)))
        DS.Columns.Add(New DataColumn("BILLNO", GetType(String)))
        DS.Columns.Add(New DataColumn("BDATE", GetType(String)))
        DS.Columns.Add(New DataColumn("NET", GetType(String)))
        DS.Columns.Add(New DataColumn("PLACE", GetType(String)))
        DS.Columns.Add(New DataColumn("DFT", GetType(String)))
        DS.Columns.Add(New DataColumn("IACT", GetType(String)))
        DS.Columns.Add(New DataColumn("HSN", GetType(String)))
        DS.Columns.Add(New DataColumn("RATE", GetType(Double)))
        DS.Columns.Add(New DataColumn("TXBLE", GetType(String)))
        DS.Columns.Add(New DataColumn("IGST", GetType(String)))
        DS.Columns.Add(New DataColumn("CGST", GetType(String)))
        DS.Columns.Add(New DataColumn("SGST", GetType(String)))
        DS.Columns.Add(New DataColumn("CESS", GetType(String)))
        ' Must equal the number of columns added above, because the Excel loop and the CSV writer
        ' index columns 0 to Totcols - 1.
        Totcols = 16
        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0

        Dim nrows As Integer = 0
        Dim Old_Type As String = "O"
        Dim BATCH As Double = 0.0
        Dim EXP As String = ""
        Dim SF As String = ""
        Dim MRP As String = ""
        Dim Itcode As String = ""
        Dim ShNo As String = ""
        Dim Old_shno As String = ""
        Dim Itcode_old As String = ""
        Dim Reversetax As Boolean = False

        Dim DT1 As New DataTable
        Dim DT2 As New DataTable
        Dim DV1 As New DataView
        Dim Funname$

        DT1 = New DataTable
        DT1.Clear()

        ' Unbinds the grid so that the old table is not shown while the new one is built.
        RptView.DataSource() = Nothing


        Csrdatafn.GetRptANX1B2B(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), DT1)
        Dim ss As String
        For Each ROW As DataRow In DT1.Rows
            ' An empty GSTIN box keeps every row. Otherwise only rows whose trimmed CU_TIN equals
            ' the box text go on, and the rest jump to J1.
            If Len(Trim(TxtGstin.Text)) <> 0 Then
                If Not (Trim(RNullS(ROW("CU_TIN"))) = Trim(TxtGstin.Text)) Then
                    GoTo J1
                End If
            End If
            ' A new bill is detected only by comparing with the previous kept row, so this relies
            ' on the rows of one bill being adjacent. For example, bill numbers A, A, B, A count
            ' as 3 bills, and sh_net is added 3 times.
            If Old_shno <> Trim(RNullS(ROW("sh_no"))) Then
                Slno = Slno + 1
                Tadd = Tadd + rnull(ROW("sh_net"))
            End If
            ' Transaction code 50 becomes Invoice, and 41, 42 or 43 becomes Credit Note. Every
            ' other code, including an empty one, becomes Debit Note.
            If Trim(RNullS(ROW("S_TC"))) = "50" Then
                ss = "Invoice"
            ElseIf Trim(RNullS(ROW("S_TC"))) = "41" Or Trim(RNullS(ROW("S_TC"))) = "42" Or Trim(RNullS(ROW("S_TC"))) = "43" Then
                ss = "Credit Note"
            Else
                ss = "Debit Note"
            End If
            ' Per line, DFT is always 100. IACT is Yes when in_igstamt is non-zero, and HSN keeps
            ' its first four characters. The rate is rounded to 2 places, and amounts are rounded
            ' to m_IDecpos places and then passed through TransformN with width 12.
            DS.Rows.Add(RNullS(ROW("CU_TIN")), Rqs(RNullS(ROW("CU_NM"))), ss, RNullS(ROW("SH_NO")), _
                        Format(ROW("SH_DT"), "dd-MM-yyyy"), TransformN(rnull(ROW("sh_net")), 12, m_IDecpos, False), Rqs(RNullS(ROW("sh_place"))), 100, _
                         IIf(rnull(ROW("in_igstamt")) <> 0, "Yes", "No"), Mid(RNullS(ROW("in_hsn")), 1, 4), _
                        Math.Round(rnull(ROW("sd_stper")), 2), TransformN(Math.Round(rnull(ROW("sd_amt")), m_IDecpos), 12, m_IDecpos, False), _
                        TransformN(Math.Round(rnull(ROW("in_igstamt")), m_IDecpos), 12, m_IDecpos, False), _
                        TransformN(Math.Round(rnull(ROW("in_cgstamt")), m_IDecpos), 12, m_IDecpos, False), TransformN(Math.Round(rnull(ROW("in_sgstamt")), m_IDecpos), 12, m_IDecpos, False), _
                         TransformN(Math.Round(rnull(ROW("sd_cess")), m_IDecpos), 12, m_IDecpos, False))

            ' Unlike Tadd, these two add on every kept line, not once per bill.
            Tless = Tless + rnull(ROW("sd_cess"))
            Tadj = Tadj + rnull(ROW("sd_amt"))
            Old_shno = Trim(RNullS(ROW("sh_no")))

' Rows dropped by the GSTIN filter land here, so they change neither the totals nor Old_shno.
J1:
        Next

        ' The column styling below looks columns up by name, so it has to follow this binding to
        ' DS.
        RptView.DataSource() = DS
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        RptView.Columns("GSTIN").Width = 110
        RptView.Columns("GSTIN").HeaderText = "GSTIN/UIN of Recipient"
        RptView.Columns("NAME").HeaderText = "Trade/Leagal Name"
        RptView.Columns("BILLNO").Width = 110
        RptView.Columns("BILLNO").HeaderText = "Document Number"
        RptView.Columns("BDATE").Width = 110
        RptView.Columns("BDATE").HeaderText = "Document date"
        RptView.Columns("NET").Width = 110
        RptView.Columns("NET").HeaderText = "Document Value"
        RptView.Columns("NET").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("NET").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("NET").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

        RptView.Columns("DTYPE").Width = 110
        RptView.Columns("DTYPE").HeaderText = "Document Type"
        RptView.Columns("PLACE").Width = 110
        RptView.Columns("PLACE").HeaderText = "Place Of Supply"
        RptView.Columns("DFT").Width = 110
        RptView.Columns("DFT").HeaderText = "Differential % of Tax Rate"
        RptView.Columns("IACT").Width = 110
        RptView.Columns("IACT").HeaderText = "Supply Covered Under Sec 7 of IGST Act"
        RptView.Columns("HSN").Width = 110
        RptView.Columns("HSN").HeaderText = "HSN"
        RptView.Columns("RATE").Width = 110
        RptView.Columns("RATE").HeaderText = "Rate"
        RptView.Columns("RATE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("RATE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        ' RATE is the only Double column, so its N2 format rounds the shown value to two places.
        RptView.Columns("RATE").DefaultCellStyle.Format = "N2"

        RptView.Columns("IGST").Width = 110
        RptView.Columns("IGST").HeaderText = "Integrated Tax"
        RptView.Columns("CGST").Width = 110
        RptView.Columns("CGST").HeaderText = "Central Tax"
        RptView.Columns("SGST").Width = 110
        RptView.Columns("SGST").HeaderText = "State/UT Tax"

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


#End Region
#Region "Button Events"


    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click


        ' Keeps the button from being clicked again while loading. Load_Details has no Try, so if
        ' it throws, the button stays disabled.
        Me.BtnGenerate.Enabled = False

        Call Load_Details()

        Me.BtnGenerate.Enabled = True


    End Sub


    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Disposing the form closes it and releases its controls.
        Me.Dispose()
    End Sub

    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens a new, visible Excel workbook. Row 1 holds the title, a few cells in rows 2 and 3 are
    ''' blanked, row 4 gets the grid headers, and grid row i goes to sheet row i + 5. Grid column j
    ''' goes to sheet column j + 1.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click

        Dim Irow As Int16
        Dim Icol As Int16
        Dim appXL As Excel.Application = New Excel.Application
        Dim wbXl As Excel.Workbook
        Dim shXl As Excel.Worksheet
        Try
            wbXl = appXL.Workbooks.Add
            shXl = wbXl.Worksheets(1)

            appXL.Visible = True
            ' RowCount includes every row the grid holds, so Irow is the last index written.
            Irow = RptView.RowCount - 1
            Icol = Totcols
            With shXl
                .Cells.Select()
                .Cells.Delete()
                .Cells(1, 1).value = "3B. Supplies made to registered persons (other than those attracting reverse charge) (including edit of rejected documents)" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & ""
                .Cells(2, 1).value = ""
                .Cells(2, 2).value = ""
                .Cells(2, 4).value = ""
                .Cells(2, 10).value = ""
                .Cells(2, 11).value = ""
                .Cells(3, 2).value = ""
                .Cells(3, 4).value = ""
                .Cells(3, 10).value = ""
                .Cells(3, 11).value = ""
                ' The loop runs 0 to Totcols but skips j = Totcols, so exactly columns 0 to
                ' Totcols - 1 are written.
                For j As Integer = 0 To Icol
                    If Not j = Totcols Then
                        .Cells(4, j + 1).Value = RptView.Columns(j).HeaderText
                    End If
                Next
                For i As Integer = 0 To Irow
                    For j As Integer = 0 To Icol
                        If Not j = Totcols Then
                            .Cells(i + 5, j + 1).value = Trim(CStr(RptView.Rows(i).Cells(j).Value))
                        End If
                    Next
                    ' A row is made bold when the last report column, CESS, holds "*". Before
                    ' Generate, Totcols - 1 is -1, so this index throws into the Catch.
                    If RNullS(RptView.Rows(i).Cells(Totcols - 1).Value) = "*" Then
                        .Rows(i + 5, Type.Missing).Font.FontStyle = "Bold"
                    End If
                Next
                .Rows("1:1", Type.Missing).Font.FontStyle = "Bold"
                .Rows("1:1", Type.Missing).Font.Size = 10
                ' A row range such as "2:1" spans rows 1 through 2. These lines therefore bold and
                ' size rows 1 to 4, each pass covering the earlier rows again.
                .Rows("2:1", Type.Missing).Font.FontStyle = "Bold"
                .Rows("2:1", Type.Missing).Font.Size = 10
                .Rows("3:1", Type.Missing).Font.FontStyle = "Bold"
                .Rows("3:1", Type.Missing).Font.Size = 10
                .Rows("4:1", Type.Missing).Font.FontStyle = "Bold"
                .Rows("4:1", Type.Missing).Font.Size = 10
                .Cells.Columns.AutoFit()
                .Cells.Select()
                .Cells.EntireColumn.AutoFit()
                .Cells(1, 1).Select()
            End With
        Catch ex As Exception
            ' Err.Description carries the message of the exception just caught.
            MsgBox(Err.Description)
        Finally
            ' This only drops the reference. Excel stays open and visible for the user.
            appXL = Nothing
        End Try
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Searches from the first row.
        Search(0)
    End Sub

    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click
        ' With no current row there is no place to continue from, so nothing happens.
        If RptView.CurrentRow Is Nothing Then Exit Sub
        ' Continues from the row after the current one. A further match in the current row is
        ' skipped.
        Search(RptView.CurrentRow.Index + 1)
    End Sub

#End Region

    ' CSV of the grid with the Excel export's columns (0 to Totcols - 1), written to
    ' StartupPath/CSV/<form class>.csv.
    Private Sub BtnCsv_Click(ByVal sender As Object, ByVal e As EventArgs)
        WriteGridCsv(RptView, Totcols, Me.GetType().Name)
    End Sub
End Class
