' Builds a GST purchase return register for a date range and firm, either as an on-screen grid or
' as a printed report. Load_Details runs two data queries: the first gives the tax rates, which
' become the grid's columns, and the second gives detail lines, which are grouped into one row per
' bill, followed by a bold total row. View_SalesManWise rebuilds the same data and passes it to a
' report file chosen from the Reports folder. CmdExcel_Click copies the grid into a new Excel
' sheet. Search moves through the grid's text. Totcols and Slno are set by Load_Details, and the
' export and highlighting code depend on their values.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Public Class PretGstReg
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn
    ''' <summary>
    ''' Slno counts the rows added to the grid table and is also used as the index of the last row
    ''' (Slno - 1); Tcoi collects the sh_coi value of each bill written.
    ''' </summary>
    Dim Tadd, Tless, Slno, Tadj As Double
    ''' <summary>
    ''' After Load_Details, Totcols equals the index of the hidden s_flg column, which is one less
    ''' than the column count.
    ''' </summary>
    Dim Totcols As Integer
    Dim Tcoi As Double
    ''' <summary>
    ''' Resets both date pickers to today, so a new form opens on a one-day range.
    ''' </summary>
    Public Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub

    ''' <summary>
    ''' Fills the combo with the names of report files in the Reports folder under the startup path
    ''' that match the wildcard, with the folder prefix removed.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)

        Dim Filter = Fl
        Dim FilName As String()
        Dim Fil As String
        Dim Hpath As String
        Dim Tmplen As Integer
        Dim Tmphpath As Integer

        FilName = Directory.GetFiles(Application.StartupPath & "/Reports", Filter)
        Ctl.Items.Clear()

        For Each Fil In FilName
            If IO.File.Exists(Fil) Then
                Tmplen = Len(Fil)
                Tmphpath = Len(Application.StartupPath & "/Reports/")
                ' The prefix is removed by length, not by separator; for example, a 15-character
                ' prefix and a 27-character path give Mid(Fil, 16, 12), which is the bare file
                ' name.
                Hpath = Mid(Fil, Tmphpath + 1, Tmplen - Tmphpath)
                Ctl.Items.Add(Hpath)
            End If
        Next
    End Sub
    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Sizes the form and its panels to the screen's working area, then fills the firm and report
    ''' lists. It selects index 0 in each, which throws if either list is empty.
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
        CmbFirm.SelectedIndex = 0
        Clearall()
        Get_Rpt(CmbRpt, "GSTPRETREGBILL*.RPT")
        CmbRpt.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The button is disabled while the report is built, so a second click cannot start a second
    ''' build.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BtnPrint.Enabled = False
        View_SalesManWise()
        BtnPrint.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds the grid table. The first query gives one row per tax rate; each rate adds a Taxable
    ''' column and, only where that row's amount is nonzero, Sgst/Cgst columns (at half the rate)
    ''' and an Igst column. The second query's lines are then grouped by bill into rows.
    ''' </summary>
    Public Sub Load_Details()
        Dim Tbl, Tbl1 As New DataTable
        Dim Slcol As Integer = 0

        Dim Dt, Ino, Cust, Ccode, Ccd, Pino, Hdstr, tincode As String
        Dim rcoi, rAdd, rLess, n_total As Double
        Dim i As Integer
        Dim Totflg As Boolean
        Dt = ""
        Cust = ""
        tincode = ""
        Tbl = New DataTable
        Tbl1 = New DataTable

        Tbl.Clear()
        Tbl1.Clear()
        ' The firm code passed here is character 52 of the combo text, whose first 50 characters
        ' hold the firm name. This call prepares the data that both later queries read, so it must
        ' come first.
        Csrdatafn.CreateGstPret(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase, "")
        Csrdatafn.GetGstPrethead(Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), Mid(CmbFirm.Text, 52, 1), Tbl1)
        ' Without at least one tax rate there are no amount columns, so the method stops before
        ' any table is bound to the grid.
        If Tbl1.Rows.Count < 1 Then
            MsgBox("No records found")
            Exit Sub

        End If
        Totcols = 0
        Dim arr, rno, tarr, iarr As Double()
        Dim hstr As String()
        Dim hstr1 As String()
        Dim hstr2 As String()
        Dim hdngtxt As String()
        Dim tper As Integer
        Dim Ttxhead As String
        Dim Row As DataRow
        ' Each array has Rows.Count + 1 slots because rate slots are numbered from 1 (Slcol starts
        ' at 1), so slot 0 stays unused.
        tarr = New Double(Tbl1.Rows.Count) {}
        rno = New Double(Tbl1.Rows.Count) {}
        arr = New Double(Tbl1.Rows.Count) {}
        iarr = New Double(Tbl1.Rows.Count) {}
        hstr = New String(Tbl1.Rows.Count) {}
        hstr1 = New String(Tbl1.Rows.Count) {}
        hstr2 = New String(Tbl1.Rows.Count) {}
        hdngtxt = New String(Tbl1.Rows.Count) {}
        Tbl.Columns.Add(("Slno"), GetType(String))
        Tbl.Columns.Add(("Date"), GetType(String))
        Tbl.Columns.Add(("No"), GetType(String))
        Tbl.Columns.Add(("Code"), GetType(String))
        Tbl.Columns.Add(("Party"), GetType(String))
        Tbl.Columns.Add(("GST"), GetType(String))
        ' Example: a rate of 18 with SGST and CGST amounts adds Taxable_18, Sgst_9 and Cgst_9, and
        ' sets tarr, rno and arr at that slot to 18. A zero in rno, arr or iarr later means the
        ' slot has no such column.
        For Each Row In Tbl1.Rows
            Ttxhead = "Taxable_" & Trim(rnull(Row("sd_txper")))
            Tbl.Columns.Add(New DataColumn(Ttxhead, GetType(String)))
            Totcols += 1
            Slcol += 1
            hstr(Slcol) = Ttxhead
            tarr(Slcol) = rnull(Row("sd_txper"))


            If rnull(Row("sd_sgstamt")) <> 0 Then
                rno(Slcol) = rnull(Row("sd_txper"))

                Ttxhead = "Sgst_" & Trim(rnull(Row("sd_txper")) / 2)
                Totcols += 1
                hstr1(Slcol) = Ttxhead

                Tbl.Columns.Add(New DataColumn(Ttxhead, GetType(String)))
            End If
            If rnull(Row("sd_cgstamt")) <> 0 Then
                arr(Slcol) = rnull(Row("sd_txper"))

                Ttxhead = "Cgst_" & Trim(rnull(Row("sd_txper")) / 2)
                Totcols += 1
                hstr2(Slcol) = Ttxhead
                Tbl.Columns.Add(New DataColumn(Ttxhead, GetType(String)))
            End If
            If rnull(Row("sd_igstamt")) <> 0 Then
                iarr(Slcol) = rnull(Row("sd_txper"))

                Ttxhead = "Igst_" & Trim(rnull(Row("sd_txper")))
                Totcols += 1
                hdngtxt(Slcol) = Ttxhead
                Tbl.Columns.Add(New DataColumn(Ttxhead, GetType(String)))

            End If
        Next Row

        ' These arrays are indexed by rate slot: Txa/Sga/Cga/Iga hold the current bill's amounts,
        ' and Txsum/Tsum/Csum/Isum hold the running column totals.
        Dim Txa, Sga, Cga, Iga As Double()
        Txa = New Double(Slcol) {}
        Sga = New Double(Slcol) {}
        Cga = New Double(Slcol) {}
        Iga = New Double(Slcol) {}
        Dim Tsum, Txsum, Csum, Isum As Double()
        Tsum = New Double(Slcol) {}
        Txsum = New Double(Slcol) {}
        Csum = New Double(Slcol) {}
        Isum = New Double(Slcol) {}
        For i = 1 To Slcol
            Txa(Slcol) = 0
            Txsum(Slcol) = 0
            Tsum(Slcol) = 0
            Sga(Slcol) = 0
            Cga(Slcol) = 0
            Iga(Slcol) = 0
            Csum(Slcol) = 0
            Isum(Slcol) = 0
        Next
        Tbl.Columns.Add(New DataColumn(("Net"), GetType(String)))
        Tbl.Columns.Add(("s_flg"), GetType(String))
        ' Adds 7 for the six fixed leading columns and Net, so with two rate columns Totcols is 9:
        ' columns 0–5 are fixed, 6–7 are rates, 8 is Net and 9 is s_flg.
        Totcols += 7

        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0
        Pino = 0
        Ino = ""
        Ccd = ""
        Ccode = ""
        Totflg = False
        Tbl1 = New DataTable
        Tbl1.Clear()

        RptView.DataSource = Nothing
        ' The detail lines are expected to arrive grouped by the ino field; each change of ino
        ' closes the previous bill.
        Csrdatafn.GetRptGstPretgrid(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), Tbl1)
        For Each Row In Tbl1.Rows

            ' Totflg is false only before the first line, so the first change of ino writes
            ' nothing. The row being written belongs to the previous bill, whose header values are
            ' still held in Dt, Ino, Ccode, Cust and tincode.
            If Pino <> RnullS(Row("ino")) And Totflg Then
                Slno += 1

                ' Rows.Add takes the six fixed values; the rate cells are then filled through
                ' index Slno - 1, which is valid only while Slno equals the row count.
                Tbl.Rows.Add(Slno, Dt, Ino, Ccode, Cust, tincode)
                Hdstr = ""
                n_total = 0
                For tper = 1 To Slcol

                    Tbl.Rows(Slno - 1).Item(hstr(tper)) = TransformN(Txa(tper), 12, m_IDecpos, False, "")
                    If Not rno(tper) = 0 Then
                        Tbl.Rows(Slno - 1).Item(hstr1(tper)) = TransformN(Sga(tper), 12, m_IDecpos, False, "")
                    End If

                    ' Net is the sum of the taxable amount and every tax amount across all rate
                    ' slots for the bill. Each slot is cleared after use so it cannot carry into
                    ' the next bill.
                    n_total += Sga(tper)
                    n_total += Txa(tper)
                    Tsum(tper) = Tsum(tper) + Sga(tper)
                    Txsum(tper) = Txsum(tper) + Txa(tper)
                    Sga(tper) = 0
                    Txa(tper) = 0
                    If Not arr(tper) = 0 Then
                        Tbl.Rows(Slno - 1).Item(hstr2(tper)) = TransformN(Cga(tper), 12, m_IDecpos, False, "")
                    End If
                    n_total += Cga(tper)
                    Csum(tper) = Csum(tper) + Cga(tper)
                    Cga(tper) = 0

                    If Not iarr(tper) = 0 Then
                        Tbl.Rows(Slno - 1).Item(hdngtxt(tper)) = TransformN(Iga(tper), 12, m_IDecpos, False, "")
                    End If
                    n_total += Iga(tper)
                    Isum(tper) = Isum(tper) + Iga(tper)
                    Iga(tper) = 0

                Next tper
                Tbl.Rows(Slno - 1).Item("Net") = TransformN(n_total, 12, m_IDecpos, False, "")

                Tbl.AcceptChanges()

                Tadd += rAdd
                Tless += rLess
                Tcoi += rcoi
                Ino = ""
                Ccd = ""
            End If
            ' The current line's header fields overwrite the held ones, and these are written when
            ' the next change of ino occurs or after the loop ends.
            Pino = RnullS(Row("ino"))
            Totflg = True
            Dt = Format(rNullD(Row("sh_dt")), "dd/MM/yyyy")
            Ino = Trim(RnullS(Row("sh_no")))
            tincode = Trim(RnullS(Row("cu_tin")))
            Cust = Trim(RnullS(Row("sh_name")))
            Ccode = Trim(RnullS(Row("cu_cod")))

            ' The line's amounts go into the slot whose rate matches. They are assigned, not
            ' added, so a second line at the same rate in one bill replaces the first.
            For tper = 1 To Slcol
                If tarr(tper) = rnull(Row("sd_txper")) Then
                    Txa(tper) = rnull(Row("sd_amt"))
                    Sga(tper) = rnull(Row("sd_sgstamt"))
                    Cga(tper) = rnull(Row("sd_cgstamt"))
                    Iga(tper) = rnull(Row("sd_igstamt"))
                End If
            Next tper
            ' Only the last line's sh_coi is kept for each bill and is added to Tcoi when the bill
            ' is written.
            rcoi = rnull(Row("sh_coi"))
        Next Row
        ' Writes the last bill, which no change of ino follows. It runs even when the detail query
        ' returns no lines.
        Slno += 1
        Tbl.Rows.Add(Slno, Dt, Ino, Ccode, Cust, tincode)
        Hdstr = ""
        n_total = 0
        For tper = 1 To Slcol

            Tbl.Rows(Slno - 1).Item(hstr(tper)) = TransformN(Txa(tper), 12, m_IDecpos, False, "")
            If Not rno(tper) = 0 Then
                Tbl.Rows(Slno - 1).Item(hstr1(tper)) = TransformN(Sga(tper), 12, m_IDecpos, False, "")
            End If

            n_total += Sga(tper)
            n_total += Txa(tper)
            Tsum(tper) = Tsum(tper) + Sga(tper)
            Txsum(tper) = Txsum(tper) + Txa(tper)
            Sga(tper) = 0
            Txa(tper) = 0
            If Not arr(tper) = 0 Then
                Tbl.Rows(Slno - 1).Item(hstr2(tper)) = TransformN(Cga(tper), 12, m_IDecpos, False, "")
            End If
            n_total += Cga(tper)
            Csum(tper) = Csum(tper) + Cga(tper)
            Cga(tper) = 0
            If Not iarr(tper) = 0 Then
                Tbl.Rows(Slno - 1).Item(hdngtxt(tper)) = TransformN(Iga(tper), 12, m_IDecpos, False, "")
            End If
            n_total += Iga(tper)
            Isum(tper) = Isum(tper) + Iga(tper)
            Iga(tper) = 0

        Next tper
        Tbl.Rows(Slno - 1).Item("Net") = TransformN(n_total, 12, m_IDecpos, False, "")

        Tbl.AcceptChanges()
        Tadd += rAdd
        Tless += rLess
        Tcoi += rcoi
        ' The total row is added before Slno is increased, so Slno - 1 below points to it. It uses
        ' the same slot-by-slot layout, with Net as the grand total.
        Tbl.Rows.Add((""), ("Total"), "", "", "", "")

        Slno += 1
        n_total = 0
        For tper = 1 To Slcol

            Tbl.Rows(Slno - 1).Item(hstr(tper)) = TransformN(Txsum(tper), 12, m_IDecpos, False, "")
            If Not rno(tper) = 0 Then
                Tbl.Rows(Slno - 1).Item(hstr1(tper)) = TransformN(Tsum(tper), 12, m_IDecpos, False, "")
            End If

            n_total += Tsum(tper)
            n_total += Txsum(tper)
            Tsum(tper) = 0
            Txsum(tper) = 0
            If Not arr(tper) = 0 Then
                Tbl.Rows(Slno - 1).Item(hstr2(tper)) = TransformN(Csum(tper), 12, m_IDecpos, False, "")
            End If
            n_total += Csum(tper)
            Csum(tper) = 0
            If Not iarr(tper) = 0 Then
                Tbl.Rows(Slno - 1).Item(hdngtxt(tper)) = TransformN(Isum(tper), 12, m_IDecpos, False, "")
            End If
            n_total += Isum(tper)
            Isum(tper) = 0


        Next tper
        Tbl.Rows(Slno - 1).Item("Net") = TransformN(n_total, 12, m_IDecpos, False, "")
        ' The asterisk in the hidden s_flg column marks this as a total row; the Excel export uses
        ' it to make the row bold.
        Tbl.Rows(Slno - 1).Item("s_flg") = ("*")
        Tbl.AcceptChanges()

        Tadd += rAdd
        Tless += rLess
        Tcoi += rcoi
        RptView.DataSource = Tbl

        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        RptView.Columns("s_flg").Visible = False

        RptView.Columns.Item("Slno").Width = 50
        RptView.Columns.Item("Date").Width = 80
        RptView.Columns.Item("GST").Width = 115
        With RptView.Columns
            ' The loop covers the rate columns and Net, right-aligns them, and uses the "N" format
            ' with m_IDecpos decimal places.
            For i = 6 To Totcols - 1
                .Item(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item(i).DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
                .Item(i).Width = 90
            Next i
        End With


        ' Colours only the total row, found by Slno - 1, across every visible column up to Net.
        For i = 1 To 1
            For j As Integer = 0 To Totcols - 1
                RptView.Rows(Slno - 1).Cells(j).Style.BackColor = Color.SteelBlue
                RptView.Rows(Slno - 1).Cells(j).Style.ForeColor = Color.White
                RptView.Rows(Slno - 1).Cells(j).Style.Font = New Font(RptView.Font, FontStyle.Bold)
            Next
        Next i
    End Sub

    ''' <summary>
    ''' Applies the total-row style to every grid row whose s_flg holds an asterisk, instead of
    ''' relying on the row's position.
    ''' </summary>
    Private Sub Calc_Total()
        For Each row As DataGridViewRow In RptView.Rows
            If RnullS(RptView.Rows(row.Index).Cells("s_flg").Value) = "*" Then
                For i As Integer = 0 To Totcols - 1
                    RptView.Rows(row.Index).Cells(i).Style.BackColor = Color.SteelBlue
                    RptView.Rows(row.Index).Cells(i).Style.ForeColor = Color.White
                    RptView.Rows(row.Index).Cells(i).Style.Font = New Font(RptView.Font, FontStyle.Bold)
                Next
            End If
        Next row
    End Sub

    ''' <summary>
    ''' Rebuilds the data, fills the chosen report file with the rows from GetRptGstpret, and shows
    ''' it in a separate viewer window. The report must declare the Firm and Hdg parameters set
    ''' below.
    ''' </summary>
    Public Sub View_SalesManWise()
        Dim rptv As New Rpt_Viewer
        Dim dt, Tbl As New DataTable
        Dim Rpt As New ReportDocument
        dt = New DataTable
        Tbl = New DataTable
        Csrdatafn.CreateGstPret(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase, "")
        Csrdatafn.GetRptGstpret(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), Tbl)
        ' The report is loaded from the file name shown in CmbRpt, inside the same Reports folder
        ' that Get_Rpt scans.
        Rpt.Load(Application.StartupPath & "/Reports/" & CmbRpt.Text)
        Rpt.SetDataSource(Tbl)

        Rpt.SetParameterValue("Firm", Trim(Mid(CmbFirm.Text, 1, 50)))
        Rpt.SetParameterValue("Hdg", Trim("Purchase Return Register from " & DtpFr.Text & " to " & DtpTo.Text))
        rptv.CrptV.ReportSource = Rpt

        rptv.Show()
    End Sub

    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        BtnGenerate.Enabled = False
        Load_Details()
        BtnGenerate.Enabled = True
    End Sub

    ''' <summary>
    ''' Disposing the form closes it.
    ''' </summary>
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Dispose()
    End Sub

    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Copies the grid into a new, visible Excel workbook: title lines in rows 1–3, headers in row
    ''' 4 and data from row 5. Any error is shown in a message box.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Dim xlBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet
        Try

            xlBook = xlApp.Workbooks.Add()
            xlSheet = xlBook.Worksheets(1)
            xlApp.Visible = True
            Dim i As Short
            Dim j As Short
            Dim RC As Short
            RC = RptView.RowCount - 1

            Dim Tcols As Short
            ' Tcols is the index of Net, so columns 0 to Tcols are exported and the hidden s_flg
            ' column at index Totcols is left out.
            Tcols = Totcols - 1
            With xlSheet
                .Cells.Select()
                .Cells.Delete()
                .Cells(1, 1).value = Mid(CmbFirm.Text, 1, 50)
                .Cells(2, 1).value = m_sFirmAdd
                .Cells(3, 1).value = "Taxwise Purchase Return Register From " & Format(DtpFr.Value, "dd-MM-yyyy") & " To " & Format(DtpTo.Value, "dd-MM-yyyy")

                For j = 0 To Tcols
                    If Not j = Totcols Then
                        .Cells(4, j + 1).Value = RptView.Columns(j).HeaderText
                    End If
                Next
                For i = 0 To RC
                    For j = 0 To Tcols
                        If Not j = Totcols Then
                            ' Column 3 (Code) gets a leading apostrophe so Excel stores it as text
                            ' instead of turning it into a number.
                            .Cells(i + 5, j + 1).value = IIf(j = 3, "'" & Trim(RnullS(RptView.Rows(i).Cells(j).Value)), Trim(RnullS(RptView.Rows(i).Cells(j).Value)))
                        End If
                    Next j
                    ' Reads s_flg at index Totcols so that total rows are made bold in the sheet.
                    If RnullS(RptView.Rows(i).Cells(Totcols).Value) = "*" Then
                        .Rows(i + 5).Font.FontStyle = "Bold"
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
            MsgBox(Err.Description)
        Finally
            xlApp = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Looks for the search text, ignoring case, in columns 0–6 from row R down. It selects the
    ''' first visible matching cell, makes it current and stops. Errors are ignored.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Try
            Dim Fnd As Integer = 0
            Dim Cn As Integer = 0
            Dim Rn As Integer = 0
            For Rn = R To RptView.Rows.Count - 1
                For Cn = 0 To 6
                    ' DoEvents lets the grid redraw the selection before the current cell moves,
                    ' which may scroll the grid.
                    If (RnullS(RptView(Cn, Rn).Value()).ToString().ToUpper().Contains((Txtsrch.Text).ToUpper())) And RptView(Cn, Rn).Visible = True Then
                        RptView.Rows(Rn).Cells(Cn).Selected = True
                        Application.DoEvents()
                        RptView.CurrentCell = RptView.Rows(Rn).Cells(Cn)
                        Fnd = 1
                        Exit For
                    End If
                Next Cn
                If Fnd = 1 Then Exit For
            Next Rn
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Search(0)
    End Sub

    ''' <summary>
    ''' Starts from the row after the current one, so any other matches later in the same row are
    ''' skipped.
    ''' </summary>
    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click
        If RptView.CurrentRow IsNot Nothing Then
            Search(RptView.CurrentRow.Index + 1)
        End If
    End Sub
End Class
