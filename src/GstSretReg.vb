' Builds a tax-wise sales return register for a chosen firm and date range. It can show the
' register as an on-screen grid, print it as a Crystal Reports document, or export the grid to
' Excel. Load_Details reads one header row per tax rate to decide which amount columns exist. It
' then folds the detail lines into one grid row per invoice and adds a highlighted total row.
' Totcols is set while the columns are built and is read again by the row styling and the Excel
' export. The firm code passed to every data call is the single character at position 52 of the
' firm combo text.
Imports System.Data.SqlClient
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel
Public Class GstSretReg
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn
    ''' <summary>
    ''' Running totals kept by Load_Details. Each is reset to zero before the detail pass.
    ''' </summary>
    Dim Tadd As Double
    Dim Tless As Double
    ''' <summary>
    ''' Grid row counter. Rows are only ever appended, so Slno - 1 is the index of the row just
    ''' added.
    ''' </summary>
    Dim Slno As Double
    Dim Tadj As Double
    ''' <summary>
    ''' Number of columns in the grid table: one sale column per tax rate, one per nonzero
    ''' SGST/CGST/IGST split, plus the eight fixed columns. Totcols - 1 is therefore the hidden
    ''' s_flg column.
    ''' </summary>
    Dim Totcols As Integer
    Dim Tcoi As Double
    Public Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub
    ''' <summary>
    ''' Scans the grid from row R onward for the text in Txtsrch. It selects the first matching
    ''' cell, makes it current, and stops.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Dim I, J As Integer
        Try
            I = 0
            For J = R To RptView.Rows.Count - 1
                For K = 0 To 6
                    ' The match is a case-insensitive substring test over the first seven columns
                    ' only, and hidden cells are ignored.
                    If (RnullS(RptView.Item(K, J).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper)) And (RptView.Item(K, J).Visible = True) Then
                        RptView.Rows(J).Cells(K).Selected = 1
                        Application.DoEvents()
                        ' Setting CurrentCell scrolls the grid to the match. A later search
                        ' resumes from the next row, so further matches in this same row are
                        ' passed over.
                        RptView.CurrentCell = RptView.Rows(J).Cells(K)
                        I = 1
                        Exit For
                    Else
                        If I = 1 Then Exit For
                    End If
                Next K
                If I = 1 Then Exit For
            Next J
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the combo with the file names in the Reports folder that match the pattern Fl.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        Dim FlesArr() As String
        Dim fnm As String
        Dim Le As Integer
        Dim TempLst As Integer
        Dim filepath As String
        FlesArr = System.IO.Directory.GetFiles(Application.StartupPath + "/Reports", Fl)
        Ctl.Items.Clear()
        For Each fnm In FlesArr
            If File.Exists(fnm) Then
                ' The prefix is one separator longer than the folder path given to GetFiles, so
                ' Mid keeps only the bare file name.
                Le = Len(fnm) : TempLst = Len(Application.StartupPath + "/Reports/")
                Ctl.Items.Add(Mid(fnm, TempLst + 1, Le - TempLst))
            End If
        Next
    End Sub
    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub
    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            ' Sizes the form to the screen's working area, then derives the panel and grid sizes
            ' from it so the grid fills the space above the bottom panel.
            .Size = Screen.PrimaryScreen.WorkingArea.Size
            PanelMain.Width = Me.Width - 35
            PanelMain.Height = Me.Height - 150
            PanelMain.Top = (((Me.Height - PanelMain.Height) / 2) - 15)
            PanelMain.Left = ((Me.Width - PanelMain.Width) / 2)
            PanelBottom.Top = PanelMain.Bottom - (PanelBottom.Height + 65)
            RptView.Height = PanelMain.Height - PanelBottom.Height - 15
            RptView.Width = PanelMain.Width - 15
            PanelBottom.Width = PanelMain.Width - 15
        End With
        GetFirm(CmbFirm)
        ' Assumes GetFirm added at least one firm; SelectedIndex 0 on an empty list raises an
        ' error. The same holds for CmbRpt below when no matching report file exists.
        CmbFirm.SelectedIndex = 0
        Clearall()
        Get_Rpt(CmbRpt, "GSTSRETREGBILL*.RPT")
        CmbRpt.SelectedIndex = 0
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' Disabling the button stops a second click from starting another run. Finally re-enables
        ' it even if the report throws.
        BtnPrint.Enabled = False
        Try
            View_SalesManWise()
        Finally
            BtnPrint.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Builds the grid table in two passes: first the columns from the per-rate header rows, then
    ''' one row per invoice from the detail rows, then a total row. Finally it binds and styles the
    ''' grid.
    ''' </summary>
    Public Sub Load_Details()
        Dim mtadd As Double
        Dim mtless As Double
        Dim mtadj As Double
        Dim Coi As Double
        Dim cm1 As SqlCommand
        Dim cm As SqlCommand
        Dim cn As SqlConnection
        Dim dr As SqlDataReader
        Dim T As Double
        Dim R As Double
        Dim W As DataTable
        Dim Arr() As Double
        Dim ArrR() As Double
        Dim Hedp() As String
        Dim Hedr() As String
        Dim HedC() As String
        Dim HedG() As String
        Dim Igs As Boolean
        Dim Ctp0 As String
        Dim Sgstarr() As Double
        Dim Cgstarr() As Double
        Dim Igstarr() As Double
        Dim dt1 As DataTable
        Dim Trt As Double
        Dim smn As String
        Dim slmn As String
        Dim Flgt As String
        Dim Netasmt() As Double
        Dim Sgsta() As Double
        Dim Cgsta() As Double
        Dim Igsta() As Double
        Dim Txper() As Double
        Dim CgstT() As Double
        Dim IgstT() As Double
        W = New DataTable
        dt1 = New DataTable
        Totcols = 0
        Dim nCtr As Integer = 0
        Dim Dt As String = ""
        Dim Un As String = ""
        Dim Ucs As String = ""
        Dim Ucd As String
        Dim Tmp As String
        dt1 = New DataTable
        dt1.Clear()
        W = New DataTable
        W.Clear()
        ' Runs before both reads below. It and the grid read get the date pickers' text as shown,
        ' while the header read gets dates formatted as yyyy-MM-dd.
        Csrdatafn.CreateGstSRET(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)

        Csrdatafn.GetGstSREThead(Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), Mid(CmbFirm.Text, 52, 1), W)
        ' With no header rows no columns can be built, so the method stops and leaves the grid as
        ' it was.
        If W.Rows.Count < 1 Then
            MsgBox("No records found")
            Exit Sub
        End If

        ' Arrays are sized to the header count. nCtr starts at 1, so index 0 is never used and
        ' slot K belongs to the K-th header rate.
        ReDim Sgstarr(W.Rows.Count)
        ReDim Txper(W.Rows.Count)
        ReDim Cgstarr(W.Rows.Count)
        ReDim Igstarr(W.Rows.Count)
        ReDim Hedp(W.Rows.Count)
        ReDim HedC(W.Rows.Count)
        ReDim HedG(W.Rows.Count)
        ReDim Hedr(W.Rows.Count)
        dt1.Columns.Add(New DataColumn("Slno", GetType(String)))
        dt1.Columns.Add(New DataColumn("Date", GetType(String)))
        dt1.Columns.Add(New DataColumn("No", GetType(String)))
        dt1.Columns.Add(New DataColumn("Code", GetType(String)))
        dt1.Columns.Add(New DataColumn("Party", GetType(String)))
        dt1.Columns.Add(New DataColumn("GST", GetType(String)))
        ' Each header row is one tax rate. A Sale_ column is always added for it, but a tax column
        ' is added only when that rate's header amount is nonzero.
        For Each r0 As DataRow In W.Rows
            Ctp0 = "Sale_" & Trim(rnull(r0.Item("sd_txper")))
            dt1.Columns.Add(New DataColumn(Ctp0, GetType(String)))
            Totcols = Totcols + 1
            nCtr = nCtr + 1
            Hedp(nCtr) = Ctp0
            Txper(nCtr) = rnull(r0.Item("sd_txper"))
            If rnull(r0.Item("sd_sgstamt")) <> 0 Then
                Sgstarr(nCtr) = rnull(r0.Item("sd_txper"))
                ' SGST and CGST names use half the rate, while IGST keeps the full rate. For
                ' example, rate 18 with SGST and CGST gives Sale_18, Sgst_9 and Cgst_9.
                Ctp0 = "Sgst_" & Trim(rnull(r0.Item("sd_txper")) / 2)
                Totcols = Totcols + 1
                HedC(nCtr) = Ctp0
                dt1.Columns.Add(New DataColumn(Ctp0, GetType(String)))
            End If
            If rnull(r0.Item("sd_cgstamt")) <> 0 Then
                Cgstarr(nCtr) = rnull(r0.Item("sd_txper"))
                Ctp0 = "Cgst_" & Trim(rnull(r0.Item("sd_txper")) / 2)
                Totcols = Totcols + 1
                HedG(nCtr) = Ctp0
                dt1.Columns.Add(New DataColumn(Ctp0, GetType(String)))
            End If
            If rnull(r0.Item("sd_igstamt")) <> 0 Then
                Igstarr(nCtr) = rnull(r0.Item("sd_txper"))
                Ctp0 = "Igst_" & Trim(rnull(r0.Item("sd_txper")))
                Totcols = Totcols + 1
                Hedr(nCtr) = Ctp0
                dt1.Columns.Add(New DataColumn(Ctp0, GetType(String)))
            End If
        Next
        ReDim Arr(nCtr)
        ReDim ArrR(nCtr)
        ReDim Netasmt(nCtr)
        ReDim Sgsta(nCtr)
        ReDim Cgsta(nCtr)
        ReDim Igsta(nCtr)
        ReDim CgstT(nCtr)
        ReDim IgstT(nCtr)
        For I = 1 To nCtr
            Arr(nCtr) = 0
            Netasmt(nCtr) = 0
            Sgsta(nCtr) = 0
            ArrR(nCtr) = 0
            Cgsta(nCtr) = 0
            Igsta(nCtr) = 0
            CgstT(nCtr) = 0
            IgstT(nCtr) = 0
        Next I
        dt1.Columns.Add(New DataColumn("Net", GetType(String)))
        dt1.Columns.Add(New DataColumn("s_flg", GetType(String)))
        ' Eight covers the six leading columns plus Net and s_flg, so Totcols equals dt1's column
        ' count.
        Totcols = Totcols + 8
        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0
        Flgt = 0
        smn = ""
        slmn = ""
        Igs = False
        Ucd = ""

        W = New DataTable
        W.Clear()
        RptView.DataSource = Nothing
        Csrdatafn.GetRptGstSRETgrid(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), W)
        ' Detail rows are grouped by consecutive ino. While ino stays the same, each line fills
        ' the slot for its rate. When ino changes, the previous invoice is written out as one grid
        ' row. Igs stays False until the first row is read, so nothing is written before any data
        ' exists.
        For Each row As DataRow In W.Rows
            If (Flgt <> RnullS(row.Item("ino")) And Igs = True) Then
                Slno = Slno + 1
                ' The leading cells describe the previous invoice, because Dt, smn, Ucd, Un and
                ' Ucs are only overwritten after this block.
                dt1.Rows.Add(Slno, Dt, smn, Ucd, Un, Ucs)
                Tmp = ""
                T = 0
                For I = 1 To nCtr
                    dt1.Rows(Slno - 1)(Hedp(I)) = TransformN(Arr(I), 12, m_IDecpos, False, "")
                    If Sgstarr(I) <> 0 Then
                        dt1.Rows(Slno - 1)(HedC(I)) = TransformN(ArrR(I), 12, m_IDecpos, False, "")
                    End If
                    ' T sums sale, SGST, CGST and IGST across every rate into Net. For example,
                    ' Sale_5 of 1000 with SGST 25 and CGST 25 gives Net 1050.
                    T = T + ArrR(I)
                    T = T + Arr(I)

                    ' Each per-invoice value is added to its column total (Netasmt, Sgsta, CgstT,
                    ' IgstT) and then zeroed so it cannot carry into the next invoice.
                    Sgsta(I) = Sgsta(I) + ArrR(I)
                    Netasmt(I) = Netasmt(I) + Arr(I)
                    ArrR(I) = 0
                    Arr(I) = 0
                    If Cgstarr(I) <> 0 Then
                        dt1.Rows(Slno - 1)(HedG(I)) = TransformN(Cgsta(I), 12, m_IDecpos, False, "")
                    End If
                    T = T + Cgsta(I)
                    CgstT(I) = CgstT(I) + Cgsta(I)
                    Cgsta(I) = 0
                    If Igstarr(I) <> 0 Then
                        dt1.Rows(Slno - 1)(Hedr(I)) = TransformN(Igsta(I), 12, m_IDecpos, False, "")
                    End If
                    T = T + Igsta(I)
                    IgstT(I) = IgstT(I) + Igsta(I)
                    Igsta(I) = 0
                Next I
                dt1.Rows(Slno - 1)("Net") = TransformN(T, 12, m_IDecpos, False, "")
                dt1.AcceptChanges()
                Tadd = Tadd + mtadd
                Tless = Tless + mtless
                Tcoi = Tcoi + Coi
                smn = ""
                slmn = ""

            End If
            Flgt = RnullS(row.Item("ino"))
            Igs = True
            Dt = Format(rNullD(row.Item("sh_dt")), "dd/MM/yyyy")
            smn = Trim(RnullS(row.Item("sh_no")))
            Ucs = Trim(RnullS(row.Item("cu_tin")))
            Un = Trim(RnullS(row.Item("sh_name")))
            Ucd = Trim(RnullS(row.Item("cu_cod")))
            For K = 1 To nCtr
                ' The rate is matched against the header rates. Values are assigned rather than
                ' added, so when one invoice has two lines at the same rate only the later line's
                ' amounts remain.
                If Txper(K) = rnull(row.Item("sd_txper")) Then
                    Arr(K) = rnull(row.Item("sd_amt"))
                    ArrR(K) = rnull(row.Item("sd_sgstamt"))
                    Cgsta(K) = rnull(row.Item("sd_cgstamt"))
                    Igsta(K) = rnull(row.Item("sd_igstamt"))
                End If
            Next K
            Coi = rnull(row.Item("sh_coi"))
        Next
        ' The loop writes an invoice only when ino changes, so the last invoice is written here,
        ' using the same steps as inside the loop.
        Slno = Slno + 1
        dt1.Rows.Add(Slno, Dt, smn, Ucd, Un, Ucs)
        Tmp = ""
        T = 0
        For I = 1 To nCtr
            dt1.Rows(Slno - 1)(Hedp(I)) = TransformN(Arr(I), 12, m_IDecpos, False, "")
            If Sgstarr(I) <> 0 Then
                dt1.Rows(Slno - 1)(HedC(I)) = TransformN(ArrR(I), 12, m_IDecpos, False, "")
            End If
            T = T + ArrR(I)
            T = T + Arr(I)

            Sgsta(I) = Sgsta(I) + ArrR(I)
            Netasmt(I) = Netasmt(I) + Arr(I)
            ArrR(I) = 0
            Arr(I) = 0
            If Cgstarr(I) <> 0 Then
                dt1.Rows(Slno - 1)(HedG(I)) = TransformN(Cgsta(I), 12, m_IDecpos, False, "")
            End If
            T = T + Cgsta(I)
            CgstT(I) = CgstT(I) + Cgsta(I)
            Cgsta(I) = 0
            If Igstarr(I) <> 0 Then
                dt1.Rows(Slno - 1)(Hedr(I)) = TransformN(Igsta(I), 12, m_IDecpos, False, "")
            End If
            T = T + Igsta(I)
            IgstT(I) = IgstT(I) + Igsta(I)
            Igsta(I) = 0
        Next I
        dt1.Rows(Slno - 1)("Net") = TransformN(T, 12, m_IDecpos, False, "")
        dt1.AcceptChanges()
        Tadd = Tadd + mtadd
        Tless = Tless + mtless
        Tcoi = Tcoi + Coi

        ' Total row: Date holds "Total" and the column totals fill the amount cells. Slno is
        ' bumped afterwards so Slno - 1 points at this row.
        dt1.Rows.Add("", "Total", "", "", "", "")
        Slno = Slno + 1
        T = 0
        For I = 1 To nCtr
            dt1.Rows(Slno - 1)(Hedp(I)) = TransformN(Netasmt(I), 12, m_IDecpos, False, "")
            If Sgstarr(I) <> 0 Then
                dt1.Rows(Slno - 1)(HedC(I)) = TransformN(Sgsta(I), 12, m_IDecpos, False, "")
            End If
            T = T + Sgsta(I)
            T = T + Netasmt(I)
            Sgsta(I) = 0
            Netasmt(I) = 0
            If Cgstarr(I) <> 0 Then
                dt1.Rows(Slno - 1)(HedG(I)) = TransformN(CgstT(I), 12, m_IDecpos, False, "")
            End If
            T = T + CgstT(I)
            CgstT(I) = 0
            If Igstarr(I) <> 0 Then
                dt1.Rows(Slno - 1)(Hedr(I)) = TransformN(IgstT(I), 12, m_IDecpos, False, "")
            End If
            T = T + IgstT(I)
            IgstT(I) = 0
        Next I
        dt1.Rows(Slno - 1)("Net") = TransformN(T, 12, m_IDecpos, False, "")
        ' The "*" marker is how Calc_Total and the Excel export recognise the total row.
        dt1.Rows(Slno - 1)("s_flg") = "*"
        dt1.AcceptChanges()
        Tadd = Tadd + mtadd
        Tless = Tless + mtless
        Tcoi = Tcoi + Coi

        RptView.DataSource = dt1
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' s_flg is only a marker, so it is hidden from view.
        RptView.Columns("s_flg").Visible = False
        RptView.Columns("Slno").Width = 50
        RptView.Columns("Date").Width = 80
        RptView.Columns("GST").Width = 115
        With RptView.Columns
            ' Right-aligns and formats from column 5 (GST) through the last column, which covers
            ' the rate columns, Net and s_flg.
            For I = 5 To Totcols - 1
                .Item(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item(I).DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos)) 'Amount
                .Item(I).Width = 90
            Next I
        End With
        ' Single pass that styles the total row, the last row added.
        For J = 1 To 1
            For C = 0 To Totcols - 1
                RptView.Rows(Slno - 1).Cells(C).Style.BackColor = Color.SteelBlue
                RptView.Rows(Slno - 1).Cells(C).Style.ForeColor = Color.White
                RptView.Rows(Slno - 1).Cells(C).Style.Font = New Font(RptView.Font, FontStyle.Bold)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Reapplies the total-row colours and bold font to every grid row whose s_flg is "*", matching
    ''' the styling Load_Details gives that row.
    ''' </summary>
    Private Sub Calc_Total()
        For Each gr As DataGridViewRow In RptView.Rows
            If RnullS(RptView.Rows(gr.Index).Cells("s_flg").Value) = "*" Then
                For C = 0 To Totcols - 1
                    RptView.Rows(gr.Index).Cells(C).Style.BackColor = Color.SteelBlue
                    RptView.Rows(gr.Index).Cells(C).Style.ForeColor = Color.White
                    RptView.Rows(gr.Index).Cells(C).Style.Font = New Font(RptView.Font, FontStyle.Bold)
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Prepares the same return data as the grid, then loads the report file chosen in CmbRpt and
    ''' binds the fetched table to it. It shows the result in a viewer window.
    ''' </summary>
    Public Sub View_SalesManWise()
        Dim Rpt As New Rpt_Viewer
        Dim rptdoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim ds As New DataTable
        Dim Dt As New DataTable
        Csrdatafn.CreateGstSRET(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        Csrdatafn.GetRptGstsret(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), Dt)
        rptdoc.Load(Application.StartupPath & "/Reports/" & CmbRpt.Text)
        rptdoc.SetDataSource(Dt)
        ' The Firm parameter takes the first 50 characters of the firm combo text. Hdg carries the
        ' date range as the pickers display it.
        rptdoc.SetParameterValue("Firm", Trim(Mid(CmbFirm.Text, 1, 50)))
        rptdoc.SetParameterValue("Hdg", Trim("Sales Return Register from " & DtpFr.Text & " to " & DtpTo.Text))
        Rpt.CrptV.ReportSource = rptdoc
        Rpt.Show()
    End Sub
    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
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
        Dim cl_app As Excel.Application = New Excel.ApplicationClass
        Dim wbk As Excel.Workbook
        Dim wsh As Excel.Worksheet
        Dim J, I As Integer
        Dim lastcolumn As Int16
        Dim lastrow As Int16
        Try
            wbk = cl_app.Workbooks.Add
            wsh = wbk.Worksheets(1)
            cl_app.Visible = True
            lastrow = RptView.RowCount - 1
            lastcolumn = Totcols - 1
            With wsh
                .Cells.Select()
                .Cells.Delete()
                .Cells(1, 1).value = Mid(CmbFirm.Text, 1, 50)
                .Cells(2, 1).value = m_sFirmAdd
                .Cells(3, 1).value = "Taxwise Sales Return Register From " & Format(DtpFr.Value, "dd-MM-yyyy") & " To " & Format(DtpTo.Value, "dd-MM-yyyy")
                For J = 0 To lastcolumn
                    ' Skips the last column, s_flg, which only marks the total row.
                    If J <> Totcols - 1 Then .Cells(4, J + 1).Value = RptView.Columns(J).HeaderText
                Next
                For I = 0 To lastrow
                    For J = 0 To lastcolumn
                        ' Column 3 (Code) is written with a leading apostrophe so Excel stores it
                        ' as text instead of converting it to a number.
                        If J <> Totcols - 1 Then .Cells(I + 5, J + 1).value = IIf(J = 3, "'" & Trim(RnullS(RptView.Rows(I).Cells(J).Value)), Trim(RnullS(RptView.Rows(I).Cells(J).Value)))
                    Next
                    ' s_flg is still read here, though not written, so that the total row can be
                    ' set in bold.
                    If RnullS(RptView.Rows(I).Cells(Totcols - 1).Value) = "*" Then
                        .Rows(I + 5).Font.FontStyle = "Bold"
                    End If
                Next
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
            ' Any failure during the copy is reported in a message box, and rows already written
            ' stay in the sheet.
            MsgBox(Err.Description)
        Finally
            ' This only drops the reference; Excel and the new workbook remain open for the user.
            cl_app = Nothing
        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Starts the search from the first grid row.
        Call Search(0)
    End Sub

    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click
        ' The next search begins one row below the current row, so nothing happens until a cell is
        ' current.
        If RptView.CurrentRow Is Nothing Then Exit Sub
        Call Search(RptView.CurrentRow.Index + 1)
    End Sub

End Class
