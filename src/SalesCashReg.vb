' Builds a tax-rate-wise sales register for a chosen firm and date range, either as an on-screen
' grid or as a Crystal report, and can copy the grid to Excel. Load_Details asks Csrdatafn to
' prepare the period's data, reads the distinct rate heads to create one set of columns per rate,
' then reads detail lines and folds them into one grid row per bill, followed by a total row. The
' hidden s_flg column marks that total row with "*", and the form field Totcols holds the grid's
' column count. The Excel export and Calc_Total both rely on Totcols, so Generate must run before
' either of them. Search walks the grid cells looking for the text typed in Txtsrch.
Option Strict Off
Option Explicit On
Imports excel = Microsoft.Office.Interop.Excel
Public Class SalesCashReg
    Dim Csrdata As New ClassSalesReport
    ''' <summary>
    ''' Csrdatafn does every data-preparation step and query used here, for both the grid path and
    ''' the report path.
    ''' </summary>
    Dim Csrdatafn As New ClassSalesReportfn

    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn

    ''' <summary>
    ''' Tadd, Tless and Tcoi are running sums that Load_Details resets to zero at the start of each
    ''' generation.
    ''' </summary>
    Dim Tadd As Double
    Dim Tless As Double
    Dim Slno As Double
    Dim Tadj As Double
    ''' <summary>
    ''' Totcols is set by Load_Details to the number of rate columns it added plus 8: the six
    ''' leading columns, Net and s_flg. It therefore equals the table's column count, and later
    ''' loops use it as their bound.
    ''' </summary>
    Dim Totcols As Integer
    Dim Tcoi As Double

    ''' <summary>
    ''' Sets both pickers to today, so a fresh form reports a single day.
    ''' </summary>
    Public Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub

    ''' <summary>
    ''' Scans rows from R downward and, within each row, columns 0 to 6, using a case-insensitive
    ''' substring test. For example, "abc" matches "XABCY". It stops at the first visible matching
    ''' cell and makes that cell current. If nothing matches, the selection stays as it was. Any
    ''' exception ends the search silently.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Try
            Dim Found As Integer = 0
            For C = R To RptView.Rows.Count - 1
                For I = 0 To 6
                    If RnullS(RptView.Item(I, C).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) And RptView.Item(I, C).Visible = True Then
                        RptView.Rows(C).Cells(I).Selected = True
                        ' Lets the grid repaint the selection before the current cell moves to it.
                        Application.DoEvents()
                        RptView.CurrentCell = RptView.Rows(C).Cells(I)
                        Found = 1
                        Exit For
                    End If
                Next I
                If Found = 1 Then Exit For
            Next C
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Fills Ctl with the names of files in the Reports folder under the startup path that match
    ''' the pattern Fl. Each name is cut from the full path by skipping the prefix length. For
    ''' example, with a 20-character prefix and a 40-character path, Mid takes characters 21 to 40.
    ''' A missing folder makes GetFiles throw.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        Dim Directory1 As String = Application.StartupPath & "/Reports"
        Dim FJ1 = System.IO.Directory.GetFiles(Directory1, Fl)
        Ctl.Items.Clear()
        For Each Lines As String In FJ1
            If IO.File.Exists(Lines) = True Then
                Dim l, l2 As Integer
                l = Len(Lines)
                l2 = Len(Application.StartupPath & "/Reports/")
                Ctl.Items.Add(Mid(Lines, l2 + 1, l - l2))
            End If
        Next
    End Sub
    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub
    ''' <summary>
    ''' Stretches the form to the screen's working area and positions the panels and grid relative
    ''' to it. It then loads the firm list, the matching report files and the type list, selecting
    ''' the first item of each; SelectedIndex = 0 throws if a list is empty. CmbTyp is shown only
    ''' when m_WsPort is "I"; otherwise it stays at index 0, which keeps every row.
    ''' </summary>
    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Size = Screen.PrimaryScreen.WorkingArea.Size
        PanelMain.Width = Me.Width - 35 : PanelMain.Height = Me.Height - 150
        PanelMain.Top = (Me.Height - PanelMain.Height) / 2 - 15 : PanelMain.Left = (Me.Width - PanelMain.Width) / 2

        PanelBottom.Top = PanelMain.Bottom - (PanelBottom.Height + 65)
        RptView.Height = PanelMain.Height - PanelBottom.Height - 15 : RptView.Width = PanelMain.Width - 15
        PanelBottom.Width = PanelMain.Width - 15

        GetFirm(CmbFirm) : CmbFirm.SelectedIndex = 0
        Call Clearall()
        Call Get_Rpt(CmbRpt, "GSTSALESREGBILL*.RPT") : CmbRpt.SelectedIndex = 0
        CmbTyp.SelectedIndex = 0
        If m_WsPort <> "I" Then
            CmbTyp.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' The button stays disabled while the report is built, so repeated clicks cannot start a
    ''' second build.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BtnPrint.Enabled = False
        Call View_SalesManWise()
        BtnPrint.Enabled = True
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch. CmbTyp filters the rows: index 1 drops lines with a nonzero
    ''' sd_igstamt, index 2 drops lines where it is zero, and index 0 keeps all. The same filter is
    ''' applied to the head rows and to the detail rows, so the columns match the data.
    ''' </summary>
    Sub Load_Details()
        Dim dt_pr As New DataTable
        Dim Tbl_details As New DataTable
        Dim Ncols As Integer = 0
        Dim Fnam, Dys As String
        Fnam = "" : Dys = "" : Dim txt_ntam As String = ""

        Tbl_details = New DataTable : Tbl_details.Clear()
        dt_pr = New DataTable : dt_pr.Clear()
        ' CreateGstSale must run first because both later reads depend on it. The firm key is the
        ' single character at position 52 of the firm combo text, while the firm name sits in the
        ' first 50 characters.
        Csrdatafn.CreateGstSale(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        Csrdatafn.GetGstSalehead(Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), Mid(CmbFirm.Text, 52, 1), dt_pr)
        ' With no rate heads, the method stops here and the grid keeps whatever it showed before.
        If dt_pr.Rows.Count < 1 Then
            MsgBox("No records found") : Exit Sub
        End If
        Totcols = 0
        ' These arrays have upper bound Rows.Count, one slot per head row. They are filled from
        ' index 1 through Ncols, so slot 0 is never used.
        Dim gstname(dt_pr.Rows.Count) As String
        Dim gstper(dt_pr.Rows.Count) As Double
        Dim gst_sgstam(dt_pr.Rows.Count) As Double
        Dim gst_sgstname(dt_pr.Rows.Count) As String
        Dim gst_cgstam(dt_pr.Rows.Count) As Double
        Dim gst_cgstname(dt_pr.Rows.Count) As String
        Dim gst_igstam(dt_pr.Rows.Count) As Double
        Dim gstsname(dt_pr.Rows.Count) As String
        Dim gstigname(dt_pr.Rows.Count) As String

        Tbl_details.Columns.Add(New DataColumn("Slno", GetType(String)))
        Tbl_details.Columns.Add(New DataColumn("Date", GetType(String)))
        Tbl_details.Columns.Add(New DataColumn("BillNo", GetType(String)))
        Tbl_details.Columns.Add(New DataColumn("Code", GetType(String)))
        Tbl_details.Columns.Add(New DataColumn("Party", GetType(String)))
        Tbl_details.Columns.Add(New DataColumn("GST", GetType(String)))

        ' Each kept head row is one tax rate and always adds a Sale_<rate> column. Nonzero SGST or
        ' CGST amounts add half-rate columns. For example, rate 18 gives Sale_18, Sgst_9 and
        ' Cgst_9. A nonzero IGST amount adds IGSTSale_<rate> and Igst_<rate>. If two head rows
        ' carry the same rate, the repeated column name makes DataTable throw.
        For Each dr2 As DataRow In dt_pr.Rows
            If CmbTyp.SelectedIndex = 1 And rnull(dr2("sd_igstamt")) <> 0 Then

            ElseIf CmbTyp.SelectedIndex = 2 And rnull(dr2("sd_igstamt")) = 0 Then
            Else
                Dim ntam As String = "Sale_" & Trim(rnull(dr2("sd_txper")))

                Tbl_details.Columns.Add(New DataColumn(ntam, GetType(String)))
                Totcols = Totcols + 1
                Ncols = Ncols + 1
                gstname(Ncols) = ntam
                gstper(Ncols) = rnull(dr2("sd_txper"))

                If rnull(dr2("sd_sgstamt")) <> 0 And CmbTyp.SelectedIndex <> 2 Then
                    ' gst_sgstam stores the rate, not an amount; later code only tests it for
                    ' nonzero to decide whether the Sgst column exists.
                    gst_sgstam(Ncols) = rnull(dr2("sd_txper"))
                    ntam = "Sgst_" & Trim(rnull(dr2("sd_txper")) / 2)

                    Totcols = Totcols + 1
                    gst_sgstname(Ncols) = ntam
                    Tbl_details.Columns.Add(New DataColumn(ntam, GetType(String)))
                End If
                If rnull(dr2("sd_cgstamt")) <> 0 And CmbTyp.SelectedIndex <> 2 Then
                    gst_cgstam(Ncols) = rnull(dr2("sd_txper"))
                    ntam = "Cgst_" & Trim(rnull(dr2("sd_txper")) / 2)
                    Totcols = Totcols + 1
                    gst_cgstname(Ncols) = ntam
                    Tbl_details.Columns.Add(New DataColumn(ntam, GetType(String)))
                End If
                If rnull(dr2("sd_igstamt")) <> 0 And CmbTyp.SelectedIndex <> 1 Then
                    ntam = "IGSTSale_" & Trim(rnull(dr2("sd_txper")))
                    gstsname(Ncols) = ntam
                    Tbl_details.Columns.Add(New DataColumn(ntam, GetType(String)))
                    Totcols = Totcols + 1
                    gst_igstam(Ncols) = rnull(dr2("sd_txper"))

                    ntam = "Igst_" & Trim(rnull(dr2("sd_txper")))
                    Totcols = Totcols + 1
                    gstigname(Ncols) = ntam
                    Tbl_details.Columns.Add(New DataColumn(ntam, GetType(String)))
                End If
            End If
        Next
        ' These are per-rate slots indexed 1 to Ncols. gsamt, cgamt and igamt hold the current
        ' bill's SGST, CGST and IGST. blamt holds its taxable amount when it has no IGST, and
        ' sgamt holds it when it does. The tot_ and t prefixed arrays collect the grand totals.
        Dim gsamt(Ncols) As Double
        Dim blamt(Ncols) As Double
        Dim tot_gsamt(Ncols) As Double
        Dim tot_blamt(Ncols) As Double
        Dim sgamt(Ncols) As Double
        Dim tsgamt(Ncols) As Double
        Dim cgamt(Ncols) As Double
        Dim tcgamt(Ncols) As Double
        Dim igamt(Ncols) As Double
        Dim tigamt(Ncols) As Double
        Dim type1 As String = ""

        For k = 1 To Ncols
            sgamt(Ncols) = 0
            blamt(Ncols) = 0
            tot_blamt(Ncols) = 0
            tot_gsamt(Ncols) = 0
            gsamt(Ncols) = 0
            cgamt(Ncols) = 0
            igamt(Ncols) = 0
            tcgamt(Ncols) = 0
            tigamt(Ncols) = 0
            tsgamt(Ncols) = 0
        Next

        Tbl_details.Columns.Add(New DataColumn("Net", GetType(String)))
        Tbl_details.Columns.Add(New DataColumn("s_flg", GetType(String)))
        Totcols = Totcols + 8
        Dim sprate As Double
        Dim sdrate As Double
        Dim srcoi As Double
        Tadd = 0 : Tless = 0 : Slno = 0
        Tcoi = 0
        Tadj = 0
        Dim io_sno As String = 0 : Dim uno As String = ""
        Dim Sno As String = ""
        Dim flgbill As Boolean = False
        dt_pr = New DataTable : dt_pr.Clear()
        RptView.DataSource = Nothing
        ' A bill is closed when ino changes, so detail lines of one bill must arrive next to each
        ' other. If they are split up, the bill appears as several rows.
        Csrdatafn.GetRptGstsalesgrid(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), dt_pr, CmbTyp.SelectedIndex)
        For Each dr1 As DataRow In dt_pr.Rows


            If CmbTyp.SelectedIndex = 1 And rnull(dr1("sd_igstamt")) <> 0 Then

            ElseIf CmbTyp.SelectedIndex = 2 And rnull(dr1("sd_igstamt")) = 0 Then
            Else
                ' On a new ino, the previous bill is written out. Slno doubles as its row index
                ' (Slno - 1). Each rate slot is copied into its columns and added to Net. The slot
                ' is then moved into the grand totals and zeroed, ready for the next bill.
                If io_sno <> RnullS(dr1("ino")) And flgbill = True Then
                    Slno = Slno + 1
                    Tbl_details.Rows.Add(Slno, Fnam, Sno, txt_ntam, type1, Dys)
                    Dim ngt As String = ""
                    Dim ntotal As Double = 0
                    For I = 1 To Ncols
                        ' The taxable amount goes to Sale_ when the slot has no IGST and the type
                        ' is not 2. Otherwise it goes to the IGSTSale_ column from sgamt.
                        If igamt(I) = 0 And CmbTyp.SelectedIndex <> 2 Then
                            Tbl_details.Rows(Slno - 1).Item(gstname(I)) = TransformN(blamt(I), 12, m_IDecpos, False, "")
                        Else
                            Tbl_details.Rows(Slno - 1).Item(gstsname(I)) = TransformN(sgamt(I), 12, m_IDecpos, False, "")
                        End If

                        If gst_sgstam(I) <> 0 Then
                            Tbl_details.Rows(Slno - 1).Item(gst_sgstname(I)) = TransformN(gsamt(I), 12, m_IDecpos, False, "")
                        End If
                        ntotal = ntotal + gsamt(I)
                        ntotal = ntotal + blamt(I)

                        tot_gsamt(I) = tot_gsamt(I) + gsamt(I)
                        tot_blamt(I) = tot_blamt(I) + blamt(I)
                        gsamt(I) = 0
                        blamt(I) = 0
                        If gst_cgstam(I) <> 0 Then
                            Tbl_details.Rows(Slno - 1).Item(gst_cgstname(I)) = TransformN(cgamt(I), 12, m_IDecpos, False, "")
                        End If
                        ntotal = ntotal + cgamt(I)
                        tcgamt(I) = tcgamt(I) + cgamt(I)
                        cgamt(I) = 0
                        If gst_igstam(I) <> 0 Then
                            Tbl_details.Rows(Slno - 1).Item(gstigname(I)) = TransformN(igamt(I), 12, m_IDecpos, False, "")
                        End If

                        ntotal = ntotal + igamt(I)
                        tigamt(I) = tigamt(I) + igamt(I)
                        igamt(I) = 0
                        ntotal = ntotal + sgamt(I)
                        tsgamt(I) = tsgamt(I) + sgamt(I)
                        sgamt(I) = 0
                    Next
                    Tbl_details.Rows(Slno - 1).Item("Net") = TransformN(ntotal, 12, m_IDecpos, False, "")
                    Tbl_details.AcceptChanges() : Tadd += sprate : Tless += sdrate : Tcoi += srcoi
                    Sno = "" : uno = ""
                End If

                ' Records the current bill's header fields, which are written out when the bill
                ' closes. For the slot whose rate matches this line, amounts are assigned rather
                ' than added, so a second line at the same rate in the same bill replaces the
                ' first.
                io_sno = RnullS(dr1("ino"))
                flgbill = True
                Fnam = Format(rNullD(dr1("sh_dt")), "dd/MM/yyyy")

                Sno = Trim(RnullS(dr1("sh_no")))
                Dys = Trim(RnullS(dr1("cu_tin")))

                type1 = Trim(RnullS(dr1("sh_name")))
                txt_ntam = Trim(RnullS(dr1("cu_cod")))
                For I = 1 To Ncols

                    ' Worked example: a line with rate 5, sd_amt 100, sd_sgstamt 2.5, sd_cgstamt
                    ' 2.5 and no IGST sets blamt = 100, gsamt = 2.5 and cgamt = 2.5. The bill's
                    ' Net then becomes 105.
                    If gstper(I) = rnull(dr1("sd_txper")) Then
                        If rnull(dr1("sd_igstamt")) = 0 Then
                            blamt(I) = rnull(dr1("sd_amt"))
                        Else
                            sgamt(I) = rnull(dr1("sd_amt"))
                        End If
                        gsamt(I) = rnull(dr1("sd_sgstamt"))
                        cgamt(I) = rnull(dr1("sd_cgstamt"))
                        igamt(I) = rnull(dr1("sd_igstamt"))
                    End If
                Next
                srcoi = rnull(dr1("sh_coi"))
            End If
        Next
        ' Writes the last pending bill, because the loop only writes a bill when the next one
        ' starts. This runs even if no detail line passed the filter, and then it adds a row with
        ' empty fields and zero amounts.
        Slno = Slno + 1

        Tbl_details.Rows.Add(Slno, Fnam, Sno, txt_ntam, type1, Dys)
        Dim ngt1 As String = ""
        Dim ntotal1 As Double = 0
        For I = 1 To Ncols
            ' Unlike the in-loop flush, Sale_ here is filled whenever the type is not 2, and the
            ' IGST columns whenever the slot has IGST.
            If CmbTyp.SelectedIndex <> 2 Then
                Tbl_details.Rows(Slno - 1).Item(gstname(I)) = TransformN(blamt(I), 12, m_IDecpos, False, "")
            End If

            If gst_sgstam(I) <> 0 Then
                Tbl_details.Rows(Slno - 1).Item(gst_sgstname(I)) = TransformN(gsamt(I), 12, m_IDecpos, False, "")
            End If
            ntotal1 = ntotal1 + gsamt(I)
            ntotal1 = ntotal1 + blamt(I)

            tot_gsamt(I) = tot_gsamt(I) + gsamt(I)
            tot_blamt(I) = tot_blamt(I) + blamt(I)
            gsamt(I) = 0
            blamt(I) = 0
            If gst_cgstam(I) <> 0 Then
                Tbl_details.Rows(Slno - 1).Item(gst_cgstname(I)) = TransformN(cgamt(I), 12, m_IDecpos, False, "")
            End If
            ntotal1 = ntotal1 + cgamt(I)
            tcgamt(I) = tcgamt(I) + cgamt(I)
            cgamt(I) = 0
            If gst_igstam(I) <> 0 Then
                Tbl_details.Rows(Slno - 1).Item(gstsname(I)) = TransformN(sgamt(I), 12, m_IDecpos, False, "")
                Tbl_details.Rows(Slno - 1).Item(gstigname(I)) = TransformN(igamt(I), 12, m_IDecpos, False, "")

            End If
            ntotal1 = ntotal1 + igamt(I)
            ntotal1 = ntotal1 + sgamt(I)
            tigamt(I) = tigamt(I) + igamt(I)
            tsgamt(I) = tsgamt(I) + sgamt(I)
            igamt(I) = 0
            sgamt(I) = 0
        Next
        Tbl_details.Rows(Slno - 1).Item("Net") = TransformN(ntotal1, 12, m_IDecpos, False, "")
        Tbl_details.AcceptChanges() : Tadd += sprate : Tless += sdrate : Tcoi += srcoi
        ' Adds the total row. Slno is incremented so that Slno - 1 points at it, and the
        ' grand-total arrays are written into the same columns and zeroed.
        Tbl_details.Rows.Add("", "Total", "", "", "", "")
        Slno = Slno + 1
        ntotal1 = 0
        For I = 1 To Ncols
            If CmbTyp.SelectedIndex <> 2 Then
                Tbl_details.Rows(Slno - 1).Item(gstname(I)) = TransformN(tot_blamt(I), 12, m_IDecpos, False, "")
            End If

            If gst_sgstam(I) <> 0 Then
                Tbl_details.Rows(Slno - 1).Item(gst_sgstname(I)) = TransformN(tot_gsamt(I), 12, m_IDecpos, False, "")
            End If
            ntotal1 = ntotal1 + tot_gsamt(I)
            ntotal1 = ntotal1 + tot_blamt(I)
            tot_gsamt(I) = 0
            tot_blamt(I) = 0
            If gst_cgstam(I) <> 0 Then
                Tbl_details.Rows(Slno - 1).Item(gst_cgstname(I)) = TransformN(tcgamt(I), 12, m_IDecpos, False, "")
            End If
            ntotal1 = ntotal1 + tcgamt(I)
            tcgamt(I) = 0
            If gst_igstam(I) <> 0 Then
                Tbl_details.Rows(Slno - 1).Item(gstsname(I)) = TransformN(tsgamt(I), 12, m_IDecpos, False, "")
                Tbl_details.Rows(Slno - 1).Item(gstigname(I)) = TransformN(tigamt(I), 12, m_IDecpos, False, "")


            End If
            ntotal1 = ntotal1 + tigamt(I)
            ntotal1 = ntotal1 + tsgamt(I)
            tsgamt(I) = 0
            tigamt(I) = 0
        Next
        Tbl_details.Rows(Slno - 1).Item("Net") = TransformN(ntotal1, 12, m_IDecpos, False, "")
        ' The "*" in the hidden s_flg column is what Calc_Total and the Excel export use to
        ' recognise the total row.
        Tbl_details.Rows(Slno - 1).Item("s_flg") = "*"
        Tbl_details.AcceptChanges() : Tadd += sprate : Tless += sdrate : Tcoi += srcoi
        RptView.DataSource = Tbl_details
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        RptView.Columns("s_flg").Visible = False
        RptView.Columns("Slno").Width = 50
        RptView.Columns("Date").Width = 80
        RptView.Columns("GST").Width = 115
        With RptView.Columns
            ' Starts at column 5 (GST) and right-aligns every column after it. The numeric format
            ' uses m_IDecpos decimals.
            For I = 5 To Totcols - 1
                .Item(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item(I).DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
                .Item(I).Width = 90
            Next
        End With
        ' Colours the total row, which is at index Slno - 1 after the increment above.
        For k = 1 To 1
            For S = 0 To Totcols - 1
                RptView.Rows(Slno - 1).Cells(S).Style.BackColor = Color.SteelBlue
                RptView.Rows(Slno - 1).Cells(S).Style.ForeColor = Color.White
                RptView.Rows(Slno - 1).Cells(S).Style.Font = New Font(RptView.Font, FontStyle.Bold)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Re-applies the total-row styling to any row whose s_flg is "*". Its loop bound comes from
    ''' the Totcols set by the last Load_Details.
    ''' </summary>
    Private Sub Calc_Total()
        For Each row As DataGridViewRow In RptView.Rows
            If RnullS(RptView.Rows(row.Index).Cells("s_flg").Value) = "*" Then
                For S = 0 To Totcols - 1
                    RptView.Rows(row.Index).Cells(S).Style.BackColor = Color.SteelBlue
                    RptView.Rows(row.Index).Cells(S).Style.ForeColor = Color.White
                    RptView.Rows(row.Index).Cells(S).Style.Font = New Font(RptView.Font, FontStyle.Bold)
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Prepares the period's data, reads it with GetRptGstsales and loads the .rpt file chosen in
    ''' CmbRpt from the Reports folder. The Firm parameter is the first 50 characters of the firm
    ''' text, and Hdg is the date-range heading. This path ignores CmbTyp and does not use the grid.
    ''' </summary>
    Sub View_SalesManWise()
        Dim customerView As New Rpt_Viewer
        Dim dt, dt_pr As DataTable

        Dim rptDocFil As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        dt = New DataTable
        dt_pr = New DataTable
        Csrdatafn.CreateGstSale(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        Csrdatafn.GetRptGstsales(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), dt_pr)
        rptDocFil.Load(Application.StartupPath & "/Reports/" & CmbRpt.Text)
        rptDocFil.SetDataSource(dt_pr)
        rptDocFil.SetParameterValue("Firm", Trim(Mid(CmbFirm.Text, 1, 50)))
        rptDocFil.SetParameterValue("Hdg", Trim("Sales Register from " & DtpFr.Text & " to " & DtpTo.Text))
        customerView.CrptV.ReportSource = rptDocFil
        customerView.Show()
    End Sub

    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        BtnGenerate.Enabled = False
        Call Load_Details()
        BtnGenerate.Enabled = True
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub

    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Copies the grid into a new visible workbook. Rows 1 to 3 hold the firm name, the firm
    ''' address and the title, row 4 holds the column headers, and grid rows start at row 5. Column
    ''' Totcols - 1, which is s_flg, is left out.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim xlapp As New excel.Application
        Try
            Dim i, j As Integer

            Dim clmno As Short
            Dim M As Short
            Dim xlbk As excel.Workbook
            Dim xlsht As excel.Worksheet
            xlbk = xlapp.Workbooks.Add
            xlsht = xlbk.Worksheets(1)
            xlapp.Visible = True
            M = RptView.RowCount - 1
            clmno = Totcols - 1

            With xlsht
                .Cells.Select() : .Cells.Delete()
                .Cells(1, 1).value = Mid(CmbFirm.Text, 1, 50)
                .Cells(2, 1).value = m_sFirmAdd
                .Cells(3, 1).value = "Taxwise Sales Register From " & Format(DtpFr.Value, "dd-MM-yyyy") & " To " & Format(DtpTo.Value, "dd-MM-yyyy")

                For j = 0 To clmno
                    If j <> Totcols - 1 Then
                        .Cells(4, j + 1).Value = RptView.Columns(j).HeaderText
                    End If
                Next
                For i = 0 To M
                    For j = 0 To clmno
                        If j <> Totcols - 1 Then
                            ' Column 3 (Code) is written with a leading apostrophe so Excel keeps
                            ' it as text instead of turning it into a number.
                            .Cells(i + 5, j + 1).value = IIf(j = 3, "'" & Trim(RnullS(RptView.Rows(i).Cells(j).Value)), Trim(RnullS(RptView.Rows(i).Cells(j).Value)))
                        End If
                    Next
                    ' A "*" in s_flg marks the total row, which is then made bold in the sheet.
                    If RnullS(RptView.Rows(i).Cells(Totcols - 1).Value) = "*" Then
                        .Rows(i + 5).Font.FontStyle = "Bold"
                    End If
                Next

                ' These lines set the title and header rows to bold, size 10.
                .Rows("1:1").Font.FontStyle = "Bold" : .Rows("1:1").Font.Size = 10
                .Rows("2:1").Font.FontStyle = "Bold" : .Rows("2:1").Font.Size = 10
                .Rows("3:1").Font.FontStyle = "Bold" : .Rows("3:1").Font.Size = 10
                .Rows("4:1").Font.FontStyle = "Bold" : .Rows("4:1").Font.Size = 10
                .Cells.Columns.AutoFit()
                .Cells.Select()
                .Cells.EntireColumn.AutoFit()
                .Cells(1, 1).Select()

            End With
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            xlapp = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Starts the search from the first row.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Search(0)
    End Sub

    ''' <summary>
    ''' Continues from the row after the current one, so later cells in the current row are skipped.
    ''' With no current row, it searches from the top.
    ''' </summary>
    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click
        If RptView.CurrentRow Is Nothing Then
            Search(0)
        Else
            Search(RptView.CurrentRow.Index + 1)
        End If
    End Sub

    Private Sub SalesCashReg_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
    End Sub

End Class
