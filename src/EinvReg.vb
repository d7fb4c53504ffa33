' Builds an e-invoice register grid for one firm and date range, then lets the user search it, see
' flagged invoices in red and export the grid to Excel or CSV. On Generate, Load_Details may first
' ask the sales-report helper to build GST sale data, then fetches register rows, copies each kept
' row as formatted strings into a 19-column table, appends a Total row, binds it to RptView and
' styles the columns. Calc_Total then paints flagged rows. Totcols, set during loading, is the
' shared column count that the highlighting and both exports use, so exports only match a grid
' built by Load_Details.
Imports Microsoft.Office.Interop
Public Class EinvReg
    Dim Csrdata As New ClassSalesReport
    ''' <summary>
    ''' Supplies CreateGstSale and GetRptEINVREG, the two data calls Load_Details makes.
    ''' </summary>
    Dim Csrdatafn As New ClassSalesReportfn
    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn
    Dim Tadd As Double
    Dim Tless As Double
    Dim Slno As Double
    Dim Tadj As Double
    ''' <summary>
    ''' Number of leading grid columns treated as report data; 0 until the first Generate, then 17.
    ''' Calc_Total, CmdExcel_Click and BtnCsv_Click all index the grid with it.
    ''' </summary>
    Dim Totcols As Integer
    Dim Tcoi As Double

    ''' <summary>
    ''' BtnCsv_Click has no Handles clause, so this AddHandler is its only wiring; adding a Handles
    ''' clause as well would run the export twice per click.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler BtnCsv.Click, AddressOf BtnCsv_Click
    End Sub

    ''' <summary>
    ''' Called from Load after the firm combo is filled, so the first report defaults to a
    ''' single-day range of today.
    ''' </summary>
    Public Sub Clearall()

        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today


    End Sub
    ''' <summary>
    ''' Scans rows from R downward and, within each row, only columns 0 to 6; the first visible cell
    ''' whose text contains Txtsrch, ignoring case, becomes selected and current, and the scan stops
    ''' there.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        ' Any exception ends the search silently, for example when the bound grid has fewer than
        ' seven columns.
        Try
            Dim I As Integer, J As Integer, Flg As Integer = 0
            For I = R To RptView.Rows.Count - 1
                For J = 0 To 6
                    ' Both sides are upper-cased for a case-insensitive match; an empty search box
                    ' matches every cell, so the first visible cell from row R is chosen.
                    If Rnulls(RptView.Item(J, I).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) And RptView.Item(J, I).Visible = True Then
                        RptView.Rows(I).Cells(J).Selected = True
                        System.Windows.Forms.Application.DoEvents()
                        RptView.CurrentCell = RptView.Rows(I).Cells(J)
                        Flg = 1
                        Exit For
                    End If

                Next J
                If Flg = 1 Then Exit For
            Next I

        Catch x As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills Ctl with names of files in StartupPath/Reports that match the pattern Fl. The prefix
    ''' is cut off by length, so the name survives whichever separator GetFiles puts before it.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        Dim txtfiles() As String = System.IO.Directory.GetFiles(Application.StartupPath + "/Reports", Fl)
        Ctl.Items.Clear()
        For Each Foundfile As String In txtfiles
            If System.IO.File.Exists(Foundfile) Then
                Dim L As Integer = Len(Foundfile)
                Dim S As Integer = Len(Application.StartupPath + "/Reports/")
                ' Example: a prefix of length S = 20 and a full path of length L = 29 gives
                ' Mid(path, 21, 9), the last nine characters.
                Ctl.Items.Add(Mid(Foundfile, S + 1, L - S))
            End If
        Next

    End Sub
   
  
    ''' <summary>
    ''' Runs on every activation, so the window is re-maximized even after the user restores it.
    ''' </summary>
    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Lays out the panels from the working-area size, then loads firms.
    ''' </summary>
    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Size = Screen.PrimaryScreen.WorkingArea.Size
        PanelMain.Width = Me.Width - 35
        PanelMain.Height = Me.Height - 150
        ' Example: a form height of 1040 gives a PanelMain height of 890 and a Top of (1040 - 890)
        ' / 2 - 15 = 60.
        PanelMain.Top = (((Me.Height - PanelMain.Height) / 2)) - 15
        PanelMain.Left = (Me.Width - PanelMain.Width) / 2
        PanelBottom.Top = PanelMain.Bottom - (PanelBottom.Height + 65)
        RptView.Height = PanelMain.Height - PanelBottom.Height - 15
        RptView.Width = PanelMain.Width - 15
        PanelBottom.Width = PanelMain.Width - 15
        GetFirm(CmbFirm)
        ' Throws if GetFirm added no items to CmbFirm.
        CmbFirm.SelectedIndex = 0

        Clearall()

    End Sub
    ''' <summary>
    ''' Rebuilds the whole grid each time it is called. Totals are summed from raw values, while the
    ''' cells hold TransformN strings.
    ''' </summary>
    Public Sub Load_Details()
        Dim Dt As New DataTable
        Dim Table As New DataTable
        Dim mtdat As DataTable
        Dim mRId As String = ""
        Dim mremark1 As String = ""
        Dim mremark As String = ""

        Dim atot As Double

        Dim stot As Double
        Dim seltot As Double
        Dim nuctot As Double
        Dim bontot As Double
        Dim agrctot As Double
        Dim aroctot As Double
        Dim rmctot As Double
        Dim mplustot As Double
        Dim prplustot As Double
        Dim ctsstot As Double
        Dim intot As Double
        Dim ptot As Double
        Dim splustot As Double
        Dim fbline As Integer = 0

        Totcols = 0
        atot = 0
        stot = 0
        splustot = 0
        seltot = 0
        bontot = 0
        nuctot = 0
        rmctot = 0
        prplustot = 0
        fbline = 0
        mremark = ""
        mremark1 = ""
        Dt = New DataTable
        Dt.Clear()
        Table = New DataTable
        Table.Clear()

        ' CreateGstSale runs only when m_WsPort is not "R". The firm is given as the single
        ' character at position 52 of the combo text; Mid returns an empty string when the text is
        ' shorter.
        If m_WsPort <> "R" Then
            Csrdatafn.CreateGstSale(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)

        End If
        Dt.Columns.Add(New DataColumn("BDATE", GetType(System.String)))
        Dt.Columns.Add(New DataColumn("BILLNO", GetType(System.String)))
        Dt.Columns.Add(New DataColumn("NAME", GetType(System.String)))
        Dt.Columns.Add(New DataColumn("PLACE", GetType(System.String)))
        Dt.Columns.Add(New DataColumn("NT", GetType(System.String)))
        Dt.Columns.Add(New DataColumn("AM1", GetType(System.String)))
        Dt.Columns.Add(New DataColumn("TX1", GetType(System.String)))
        Dt.Columns.Add(New DataColumn("AM2", GetType(System.String)))
        Dt.Columns.Add(New DataColumn("TX2", GetType(System.String)))
        Dt.Columns.Add(New DataColumn("AM3", GetType(System.String)))
        Dt.Columns.Add(New DataColumn("TX3", GetType(System.String)))
        Dt.Columns.Add(New DataColumn("AM4", GetType(System.String)))
        Dt.Columns.Add(New DataColumn("TX4", GetType(System.String)))
        Dt.Columns.Add(New DataColumn("NET", GetType(System.String)))
        Dt.Columns.Add(New DataColumn("ACKNO", GetType(System.String)))
        Dt.Columns.Add(New DataColumn("ACKDT", GetType(System.String)))
        Dt.Columns.Add(New DataColumn("IRN", GetType(System.String)))
        Dt.Columns.Add(New DataColumn("SFLG", GetType(System.String)))
        Dt.Columns.Add(New DataColumn("FLG", GetType(System.String)))
        ' 17 covers BDATE through IRN (positions 0 to 16). SFLG at 17 and FLG at 18 are flag
        ' columns that Calc_Total and CmdExcel_Click read, and that the exports and red painting
        ' leave out. Changing the column list means changing this count.
        Totcols = 17

        Tadd = 0
        Tless = 0
        Slno = 0.0
        Tcoi = 0
        Tadj = 0
        Dim Tqty As Double = 0
        Dim LastStock As Double = 0

        Dim acno As String = ""
        Dim LTCode As String = ""
        Dim Flg As Boolean = False

        Table = New DataTable
        Table.Clear()

        RptView.DataSource = Nothing
        Csrdatafn.GetRptEINVREG(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), Table)
        Dim Rw As DataRow

        Dim nt As Double = 0
        Dim tx1 As Double = 0
        Dim tx2 As Double = 0
        Dim tx3 As Double = 0
        Dim tx4 As Double = 0
        Dim am1 As Double = 0
        Dim am2 As Double = 0
        Dim am3 As Double = 0
        Dim am4 As Double = 0
        Dim InvVal As Double = 0

        For Each Rw In Table.Rows
            ' Drops a row only when both S_FLG is "*" and FLG is 9. A row with just one of these
            ' is kept and later painted red; for example, S_FLG "*" with FLG 0 stays.
            If RnullS(Rw.Item("S_FLG")) = "*" And rnull(Rw.Item("FLG")) = 9 Then GoTo NxtRw
            ' The values must follow Dt's column order; dates are written as dd-MMM-yy and
            ' acknowledgement dates as dd/MM/yyyy.
            Dt.Rows.Add(Format(Rw.Item("S_DT"), "dd-MMM-yy"), _
                             RnullS(Rw.Item("S_NO")), Rqs(RnullS(Rw.Item("S_NM"))), Rnulls(Rw.Item("S_PL")), TransformN(rnull(Rw.Item("s_nt")), 12, m_IDecpos, True, ""), _
                             TransformN(rnull(Rw.Item("s_am1")), 12, m_IDecpos, True, ""), TransformN((rnull(Rw.Item("s_tx1"))), 12, m_IDecpos, True, ""), _
                             TransformN(rnull(Rw.Item("s_am2")), 12, m_IDecpos, True, ""), TransformN((rnull(Rw.Item("s_tx2"))), 12, m_IDecpos, True, ""), _
                             TransformN(rnull(Rw.Item("s_am3")), 12, m_IDecpos, True, ""), TransformN((rnull(Rw.Item("s_tx3"))), 12, m_IDecpos, True, ""), _
                             TransformN(rnull(Rw.Item("s_am4")), 12, m_IDecpos, True, ""), TransformN((rnull(Rw.Item("s_tx4"))), 12, m_IDecpos, True, ""), _
                             TransformN(rnull(Rw.Item("s_net")), 12, m_IDecpos, True, ""), RnullS(Rw.Item("ACKNO")), Format(rNullD(Rw.Item("ACKDATE")), "dd/MM/yyyy"), RnullS(Rw.Item("IRN")), RnullS(Rw.Item("s_flg")), RnullS(Rw.Item("FLG")))
            ' The txN variables sum taxable amounts (s_amN) and the amN variables sum taxes
            ' (s_txN), the reverse of their names. The Total row swaps them back, so AM columns
            ' get taxable totals and TX columns get tax totals.
            nt += rnull(Rw.Item("s_nt"))
            tx1 += rnull(Rw.Item("s_am1"))
            tx2 += rnull(Rw.Item("s_am2"))
            tx3 += rnull(Rw.Item("s_am3"))
            tx4 += rnull(Rw.Item("s_am4"))

            am1 += rnull(Rw.Item("s_tx1"))
            am2 += rnull(Rw.Item("s_tx2"))
            am3 += rnull(Rw.Item("s_tx3"))
            am4 += rnull(Rw.Item("s_tx4"))

            InvVal += rnull(Rw.Item("s_net"))
NxtRw:
        Next

        ' Fills only the first 14 columns; ACKNO through FLG stay null in the table. This row is
        ' exported along with the data rows.
        Dt.Rows.Add("Total", "", "", "", TransformN(nt, 12, m_IDecpos, False, ""), _
                            TransformN(tx1, 12, m_IDecpos, False, ""), TransformN((am1), 12, m_IDecpos, False, ""), TransformN(tx2, 12, m_IDecpos, False, ""), TransformN((am2), 12, m_IDecpos, False, ""), _
                            TransformN(tx3, 12, m_IDecpos, False, ""), TransformN((am3), 12, m_IDecpos, False, ""), TransformN(tx4, 12, m_IDecpos, False, ""), TransformN((am4), 12, m_IDecpos, False, ""), _
                            TransformN(InvVal, 12, m_IDecpos, False, ""))
        ' Binding must come before styling, because lookups such as Columns("NT") need the columns
        ' generated from Dt.
        RptView.DataSource = Dt
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        RptView.Columns("NT").HeaderText = "NT Sale"
        RptView.Columns("NAME").HeaderText = "Receiver Name"
        RptView.Columns("BILLNO").Width = 110
        RptView.Columns("BILLNO").HeaderText = "Invoice Number"
        RptView.Columns("ACKNO").HeaderText = "Acknowledge No."
        RptView.Columns("ACKDT").HeaderText = "Acknowledge Date"

        RptView.Columns("BDATE").Width = 110
        RptView.Columns("BDATE").HeaderText = "Invoice date"
        RptView.Columns("NET").Width = 110
        RptView.Columns("NET").HeaderText = "Invoice Value"
        RptView.Columns("NET").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("NET").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        ' Builds the numeric format from m_IDecpos; for example, Str(2) gives " 2", Trim makes it
        ' "2", and the format is "N2".
        RptView.Columns("NET").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
        RptView.Columns("PLACE").Width = 110
        RptView.Columns("PLACE").HeaderText = "Place Of Supply"
        RptView.Columns("AM1").HeaderText = "Taxable 5%"

        RptView.Columns("TX1").Width = 110
        RptView.Columns("TX1").HeaderText = "GST 5%"
        RptView.Columns("AM2").HeaderText = "Taxable 12%"

        RptView.Columns("TX2").Width = 110
        RptView.Columns("TX2").HeaderText = "GST 12%"
        RptView.Columns("AM3").HeaderText = "Taxable 18%"

        RptView.Columns("TX3").Width = 110
        RptView.Columns("TX3").HeaderText = "GST 18%"
        RptView.Columns("AM4").HeaderText = "Taxable 28%"

        RptView.Columns("TX4").Width = 110
        RptView.Columns("TX4").HeaderText = "GST 28%"

        RptView.Columns("NT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("NT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("NT").DefaultCellStyle.Format = "N2"
        RptView.Columns("AM1").Width = 110

        RptView.Columns("AM1").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("AM1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("AM1").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))


        RptView.Columns("TX1").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TX1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TX1").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))


        RptView.Columns("AM2").Width = 110
        RptView.Columns("AM2").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("AM2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("AM2").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))


        RptView.Columns("TX2").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TX2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TX2").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))


        RptView.Columns("AM3").Width = 110
        RptView.Columns("AM3").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("AM3").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("AM3").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))


        RptView.Columns("TX3").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TX3").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TX3").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))


        RptView.Columns("AM4").Width = 110
        RptView.Columns("AM4").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("AM4").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("AM4").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))


        RptView.Columns("TX4").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TX4").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TX4").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

        ' Must run after binding, since it reads the SFLG and FLG cells from the grid rather than
        ' from the table.
        Call Calc_Total()
    End Sub
   
    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        ' The button comes back on only when Load_Details returns normally, which blocks repeat
        ' clicks during a load.
        BtnGenerate.Enabled = False
        Call Load_Details()
        BtnGenerate.Enabled = True
    End Sub

   
    ''' <summary>
    ''' Paints white-on-red the first Totcols cells of every grid row whose SFLG is "*" or whose FLG
    ''' is "9", leaving the flag cells unpainted. FLG is compared here as the text "9", whereas
    ''' Load_Details compared the source value as a number.
    ''' </summary>
    Private Sub Calc_Total()

        For Each row As DataGridViewRow In RptView.Rows
            If RnullS(RptView.Rows(row.Index).Cells("SFLG").Value) = "*" Or RnullS(RptView.Rows(row.Index).Cells("FLG").Value) = "9" Then
                For J As Integer = 0 To Totcols - 1
                    RptView.Rows(row.Index).Cells(J).Style.BackColor = Color.Red
                    RptView.Rows(row.Index).Cells(J).Style.ForeColor = Color.White
                Next J

            End If
        Next
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Disposing closes the form and releases its controls.
        Me.Dispose()
    End Sub

    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Copies the grid, Total row included, into a new visible Excel workbook: headers go in row 1
    ''' and data from row 2, limited to columns 0 to Totcols - 1.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim ObjVxlApl As Excel.Application = New Excel.ApplicationClass
        Try
            Dim ObjVxlwb As Excel.Workbook = ObjVxlApl.Workbooks.Add
            Dim objvxlws As Excel.Worksheet

            objvxlws = ObjVxlwb.Worksheets(1)
            ObjVxlApl.Visible = True

            With objvxlws

                Dim lstr As Double = RptView.RowCount - 1
                Dim lstc As Double = Totcols
                .Cells.Select()
                .Cells.Delete()
                ' The loop runs to Totcols but skips that index; with Totcols = 17, grid columns 0
                ' to 16 land in Excel columns A to Q.
                For col As Integer = 0 To lstc
                    If col <> Totcols Then .Cells(1, col + 1).Value = RnullS(RptView.Columns(col).HeaderText)
                Next

                For r As Integer = 0 To lstr
                    For c As Integer = 0 To lstc

                        If c <> Totcols Then .Cells(r + 2, c + 1).value = Trim(RnullS(RptView.Rows(r).Cells(c).Value))
                        
                    Next c
                    ' Rows whose SFLG cell (position Totcols) is "*" are set in bold, marking the
                    ' same invoices Calc_Total paints red.
                    If RnullS(RptView.Rows(r).Cells(Totcols).Value) = "*" Then
                        .Rows(r + 2, System.Reflection.Missing.Value).Font.FontStyle = "Bold"
                    End If
                Next r
                .Cells.Columns.AutoFit()
                .Cells.Select()
                .Cells.EntireColumn.AutoFit()
                .Cells(1, 1).Select()
            End With

        Catch ex As Exception
            ' Shows the error text and stops the export; whatever was already written stays in the
            ' open workbook.
            MsgBox(Err.Description)
        Finally
            ' Only the reference is dropped; Excel stays running and visible with the workbook for
            ' the user.
            ObjVxlApl = Nothing
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Starts from the top of the grid.
        Call Search(0)
    End Sub

    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click
        ' With no current row, for example an empty grid, Next does nothing.
        If RptView.CurrentRow Is Nothing Then Exit Sub
        ' Starts from the row after the current one, so other matches in the same row are skipped;
        ' after a hit at row 3, column 1, a match at row 3, column 5 is never reached.
        Call Search(RptView.CurrentRow.Index + 1)
    End Sub
    ' CSV of the grid with the Excel export's columns (0 to Totcols - 1), written to
    ' StartupPath/CSV/<form class>.csv.
    Private Sub BtnCsv_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Before the first Generate, Totcols is still 0, so the column count passed is 0.
        WriteGridCsv(RptView, Totcols, Me.GetType().Name)
    End Sub
End Class
