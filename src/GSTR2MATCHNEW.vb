' Compares the firm's own purchase bills with supplier-side records and shows the result in the
' RptView grid, with an Excel export and a printed register. Three buttons each mark one mode as
' "Y" in their Tag and clear the other two, then load data: Load_Details binds the "missing on our
' side" or "missing on their side" table held in Vdt, formats its columns and hands off to
' Calc_Total, which filters rows by the All/Matched/Mismatched options and colours differing
' column pairs. MismatchedValues instead builds a separate string table of bills whose amount or
' tax differ by more than 5. Those Tags stay set after loading, and CmdExcel reads them later to
' pick the sheet title and how many columns to export. The print and generate buttons rebuild the
' purchase data for the chosen dates and firm before reporting.
Imports Microsoft.Office.Interop
Public Class GSTR2MATCHNEW
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn
    Dim Tadd, Tless As Double
    Dim Slno As Double
    Dim Tadj As Double
    Dim Totcols As Integer
    Dim Tcoi As Double
    ''' <summary>
    ''' Table from the last data fetch; Load_Details binds it straight to the grid, so rows
    ''' Calc_Total deletes through the grid are marked deleted in this table as well.
    ''' </summary>
    Dim Vdt As New DataTable
    ''' <summary>
    ''' Puts both main date pickers back to today; the alternate range pickers used with ChkFdt are
    ''' left as they were.
    ''' </summary>
    Public Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub
    ''' <summary>
    ''' Fills a combo with the names of the files in the Reports folder under the startup path that
    ''' match the wildcard Fl, without the folder part.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        ' GetFiles returns each path starting with the exact folder string passed here, which is
        ' what the length-based cut below relies on.
        Dim Ar As String() = IO.Directory.GetFiles(Application.StartupPath & "/Reports", Fl)
        Dim Fnm As String
        Ctl.Items.Clear()
        For Each Fnm In Ar
            If IO.File.Exists(Fnm) Then
                Dim Nk As Integer = Len(Fnm)
                Dim Lk As Integer = Len(Application.StartupPath & "/Reports/")
                ' Skips the folder prefix by length: with a startup path "C:\App" the prefix
                ' "C:\App/Reports/" is 15 characters, so a 38-character path
                ' "C:\App/Reports/GSTPURCHASEREGBILL1.RPT" gives Mid(path, 16, 23) =
                ' "GSTPURCHASEREGBILL1.RPT".
                Ctl.Items.Add(Mid(Fnm, Lk + 1, Nk - Lk))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Runs each time the form gets focus, so the window goes back to maximised even after the user
    ''' restores it.
    ''' </summary>
    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Sizes the form to the screen working area and lays out the panels and grid from that size
    ''' before filling the firm and report lists.
    ''' </summary>
    Private Sub Salesmanwise_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Size = Screen.PrimaryScreen.WorkingArea.Size
        PanelMain.Width = Me.Width - 35
        PanelMain.Height = Me.Height - 150
        PanelMain.Top = ((Me.Height - PanelMain.Height) / 2) - 15
        PanelMain.Left = (Me.Width - PanelMain.Width) / 2
        ' The bottom panel is placed from PanelMain.Bottom, so this line must come after
        ' PanelMain's height and top are set.
        PanelBottom.Top = PanelMain.Bottom - (PanelBottom.Height + 65)
        RptView.Height = PanelMain.Height - PanelBottom.Height - 15
        RptView.Width = PanelMain.Width - 15
        PanelBottom.Width = PanelMain.Width - 15
        Call GetFirm(CmbFirm)
        ' Picks the first firm; later code reads the firm name and firm code out of this combo's
        ' text by fixed positions.
        CmbFirm.SelectedIndex = 0
        Call Clearall()
        Call Get_Rpt(Me.CmbRpt, "GSTPURCHASEREGBILL*.RPT")
        ' When no report file matches the pattern the list is empty and setting index 0 throws;
        ' the exception is swallowed and the combo stays blank.
        Try
            CmbRpt.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The button is disabled while the report is built so a second click cannot start another one;
    ''' any error is shown as a message and the button is enabled again either way.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPrint.Click
        BtnPrint.Enabled = False
        Try
            Call View_SalesManWise()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        BtnPrint.Enabled = True
    End Sub

    ''' <summary>
    ''' Loads one of the two "missing" views into the grid, chosen by which button's Tag holds "Y",
    ''' then formats the numeric columns and runs Calc_Total.
    ''' </summary>
    Public Sub Load_Details()
        Dim DtAdj As New DataTable
        ' Rebuilds the purchase data for the date range first; the firm code passed is the single
        ' character at position 52 of the firm combo text, while the firm name is the first 50
        ' characters (see View_SalesManWise).
        Csrdatafn.CreateGstPurchase(DtpFr.Text.Trim, DtpTo.Text.Trim, Mid(CmbFirm.Text, 52, 1), m_mthbase, "")
        ' Nineteen columns, indices 0 to 18, which is the layout Calc_Total reads by position.
        Totcols = 19
        Dim counter As Integer = 0
        Dim Matchs As String = ""
        Dim idx As String = ""
        Dim mychk As String = ""
        DtAdj = New DataTable
        DtAdj.Clear()

        Vdt = New DataTable
        Vdt.Clear()
        ' If neither Tag is "Y", no fetch happens, Vdt stays empty and the "No records found"
        ' branch below is taken.
        If BtnMissingours.Tag = "Y" Then
            Csrdatafn.GetGstr2MatchingOurs(Vdt)
        ElseIf BtnMissingTheirs.Tag = "Y" Then
            ' With ChkFdt ticked the alternate range Dtpfdtf–DtpFdtt is passed with flag "F";
            ' otherwise the main range goes with flag "B". Both are sent as yyyy-MM-dd strings.
            If ChkFdt.Checked = True Then
                Csrdatafn.GetGstr2MatchingOthers(Format(Dtpfdtf.Value, "yyyy-MM-dd"), Format(DtpFdtt.Value, "yyyy-MM-dd"), "F", Vdt)
            Else
                Csrdatafn.GetGstr2MatchingOthers(Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), "B", Vdt)
            End If

        End If


        ' Leaving before the DataSource line keeps whatever the grid showed before.
        If Vdt.Rows.Count < 1 Then MsgBox("No records found") : Exit Sub

        RptView.ReadOnly = True
        ' Binding the table itself, not a copy, is what lets Calc_Total delete rows through each
        ' row's DataBoundItem.
        RptView.DataSource = Vdt


        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' Each column name used from here on must exist in the table returned for the chosen mode:
        ' S-prefixed partner columns in our-side mode, O-prefixed ones otherwise.
        RptView.Columns("InvAmt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("InvAmt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        ' Str(2) gives " 2" with a leading space, hence the Trim; with m_IDecpos = 2 the format
        ' becomes "N2", so 1234.5 shows with two decimals and group separators.
        RptView.Columns("InvAmt").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
        If BtnMissingours.Tag = "Y" Then
            RptView.Columns("SInvAmt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("SInvAmt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("SInvAmt").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

        Else
            RptView.Columns("OInvAmt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("OInvAmt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("OInvAmt").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

        End If
        RptView.Columns("Rate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("Rate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        ' Rates are shown as whole numbers with "N0" whatever m_IDecpos is.
        RptView.Columns("Rate").DefaultCellStyle.Format = "N0"
        If BtnMissingours.Tag = "Y" Then
            RptView.Columns("SRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("SRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("SRate").DefaultCellStyle.Format = "N0"
        Else
            RptView.Columns("ORate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("ORate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("ORate").DefaultCellStyle.Format = "N0"
        End If


        RptView.Columns("Taxable").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("Taxable").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("Taxable").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
        If BtnMissingours.Tag = "Y" Then
            RptView.Columns("STaxable").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("STaxable").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("STaxable").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

        Else
            RptView.Columns("OTaxable").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("OTaxable").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("OTaxable").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

        End If

        RptView.Columns("IGST").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("IGST").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("IGST").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
        If BtnMissingours.Tag = "Y" Then
            RptView.Columns("SIGST").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("SIGST").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("SIGST").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
        Else
            RptView.Columns("OIGST").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("OIGST").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("OIGST").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
        End If


        RptView.Columns("CGST").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("CGST").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("CGST").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
        If BtnMissingours.Tag = "Y" Then
            RptView.Columns("SCGST").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("SCGST").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("SCGST").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
        Else
            RptView.Columns("OCGST").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("OCGST").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("OCGST").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

        End If

        RptView.Columns("SGST").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("SGST").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("SGST").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
        If BtnMissingours.Tag = "Y" Then
            RptView.Columns("SSGST").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("SSGST").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("SSGST").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

        Else
            RptView.Columns("OSGST").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("OSGST").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("OSGST").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

        End If
        If BtnMissingours.Tag = "Y" Then
            RptView.Columns("SCESS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("SCESS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("SCESS").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
        Else
            RptView.Columns("OCESS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("OCESS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            RptView.Columns("OCESS").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))


        End If

        RptView.Columns("CESS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("CESS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("CESS").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

        ' Has to run after the grid is bound and formatted, because it reads and colours cells by
        ' column index.
        Calc_Total()

    End Sub
    ''' <summary>
    ''' Lists bills whose bill amount or tax value differ from the matching s_ value by more than 5,
    ''' in a new all-string table built only for display.
    ''' </summary>
    Private Sub MismatchedValues()
        Dim DtAdj As New DataTable
        Totcols = 0

        DtAdj = New DataTable
        DtAdj.Clear()

        Vdt = New DataTable
        Vdt.Clear()
        ' Vdt is replaced here, so an earlier Load_Details table is no longer the one the grid or
        ' Calc_Total works on.
        Csrdatafn.GetGstr2Unmatched(Vdt)


        If Vdt.Rows.Count < 1 Then MsgBox("No records found") : Exit Sub

        ' Eleven columns, indices 0 to 10; CmdExcel exports exactly these in unmatched mode. Every
        ' column is String because the values are already formatted by TransformN.
        DtAdj.Columns.Add(New DataColumn("Slno", GetType(String)))
        DtAdj.Columns.Add(New DataColumn("Date", GetType(String)))
        DtAdj.Columns.Add(New DataColumn("BillNo", GetType(String)))
        DtAdj.Columns.Add(New DataColumn("GSTIN", GetType(String)))
        DtAdj.Columns.Add(New DataColumn("Supplier", GetType(String)))
        DtAdj.Columns.Add(New DataColumn("Amount(Sup)", GetType(String)))
        DtAdj.Columns.Add(New DataColumn("Amount(Ours)", GetType(String)))
        DtAdj.Columns.Add(New DataColumn("Taxable (Sup)", GetType(String)))
        DtAdj.Columns.Add(New DataColumn("Taxable (Ours)", GetType(String)))
        DtAdj.Columns.Add(New DataColumn("GST (Sup)", GetType(String)))
        DtAdj.Columns.Add(New DataColumn("GST (Ours)", GetType(String)))
        ' Both tests are run before the row is added, so a bill that differs in both amount and
        ' tax still appears only once.
        Dim Mismatch As Boolean
        Slno = 0
        Dim dr As DataRow
        For Each dr In Vdt.Rows
            Mismatch = False
            ' The tolerance is 5 in either direction: billamt 1000 against s_net 1004 is not
            ' listed, against 1006 it is.
            If Math.Abs(rnull(dr.Item("billamt")) - rnull(dr.Item("s_net"))) > 5 Then
                Mismatch = True
            End If
            If Math.Abs(rnull(dr.Item("tx1")) - rnull(dr.Item("s_tx1"))) > 5 Then
                Mismatch = True
            End If
            If Mismatch = True Then
                ' Counts only the rows actually added, so the serials run 1, 2, 3 with no gaps for
                ' skipped bills.
                Slno = Slno + 1


                ' The "(Sup)" columns take billamt, AM1 and TX1 and the "(Ours)" columns take the
                ' s_ fields; bill amount is formatted to width 12, the others to width 10.
                DtAdj.Rows.Add(Slno, RnullS(dr.Item("billdate")), RnullS(dr.Item("billno")), RnullS(dr.Item("sutin")) _
                               , RnullS(dr.Item("su_nm")), TransformN(rnull(dr.Item("billamt")), 12, m_IDecpos, False, "") _
                               , TransformN(rnull(dr.Item("s_net")), 10, m_IDecpos, False, "") _
                               , TransformN(rnull(dr.Item("AM1")), 10, m_IDecpos, False, "") _
                               , TransformN(rnull(dr.Item("s_AM1")), 10, m_IDecpos, False, "") _
                               , TransformN(rnull(dr.Item("TX1")), 10, m_IDecpos, False, "") _
                               , TransformN(rnull(dr.Item("s_TX1")), 10, m_IDecpos, False, ""))

            End If

        Next

        ' This table is bound without calling Calc_Total, so the option filters and cell colours
        ' do not apply in this mode.
        RptView.DataSource = DtAdj


        RptView.EnableHeadersVisualStyles = False

        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' Setting widths by name works because these column names are the ones created just above.
        RptView.Columns("Slno").Width = 50
        RptView.Columns("Date").Width = 80
        RptView.Columns("GSTIN").Width = 115
        RptView.Columns("Supplier").Width = 215


    End Sub
    ''' <summary>
    ''' Works on grid positions, comparing each column 5 to 11 with the column seven places later
    ''' (12 to 18); column 6 against 13 is never compared. When OptAll is not checked it first
    ''' removes rows, then colours every differing pair in the rows left.
    ''' </summary>
    Private Sub Calc_Total()

        If OptAll.Checked = False Then
            Dim row As System.Windows.Forms.DataGridViewRow
' After any delete, GoTo cont restarts the For Each from the first row, because the deletion
' changes the row collection being walked; rows already checked are tested again on each restart.
cont:
            For Each row In RptView.Rows
                ' Matched view: a row is dropped as soon as any one pair is out of tolerance.
                If OptMatched.Checked = True Then

                    ' For the first pair the row goes only when the difference exceeds 1 and the
                    ' two values also differ once formatted with no decimals; a row failing just
                    ' one of these tests is kept.
                    If Math.Abs(rnull(RptView.Item(5, row.Index).Value) - rnull(RptView.Item(12, row.Index).Value)) > 1 Then
                        If TransformN(rnull(RptView.Item(5, row.Index).Value), 13, 0, False, "") <> _
                            TransformN(rnull(RptView.Item(12, row.Index).Value), 13, 0, False, "") Then
                            Try
                                ' Delete marks the bound DataRow deleted and the grid drops the
                                ' row; if it throws, the error is ignored and checking carries on
                                ' with the next pair of the same row.
                                CType(row.DataBoundItem, DataRowView).Delete()
                                GoTo cont
                            Catch ex As Exception

                            End Try
                        End If
                    End If

                    ' Columns 7 and 14 allow a difference of 1; the next three pairs are rounded
                    ' to 2 decimals and allow 0.02, and the last pair allows 0.02 without
                    ' rounding.
                    If Math.Abs(rnull(RptView.Item(7, row.Index).Value) - rnull(RptView.Item(14, row.Index).Value)) > 1 Then
                        Try
                            CType(row.DataBoundItem, DataRowView).Delete()
                            GoTo cont
                        Catch ex As Exception

                        End Try
                    End If
                    ' Rounding first keeps float noise from counting: 10.005 against 10.03 differ
                    ' by 0.025, which rounds to 0.02 (or 0.03) and is judged after that.
                    If Math.Abs(Math.Round(rnull(RptView.Item(8, row.Index).Value) - rnull(RptView.Item(15, row.Index).Value), 2)) > 0.02 Then
                        Try
                            CType(row.DataBoundItem, DataRowView).Delete()
                            GoTo cont
                        Catch ex As Exception

                        End Try
                    End If

                    If Math.Abs(Math.Round(rnull(RptView.Item(9, row.Index).Value) - rnull(RptView.Item(16, row.Index).Value), 2)) > 0.02 Then
                        Try
                            CType(row.DataBoundItem, DataRowView).Delete()
                            GoTo cont
                        Catch ex As Exception

                        End Try
                    End If
                    If Math.Abs(Math.Round(rnull(RptView.Item(10, row.Index).Value) - rnull(RptView.Item(17, row.Index).Value), 2)) > 0.02 Then
                        Try
                            CType(row.DataBoundItem, DataRowView).Delete()
                            GoTo cont
                        Catch ex As Exception

                        End Try
                    End If

                    If Math.Abs(rnull(RptView.Item(11, row.Index).Value) - rnull(RptView.Item(18, row.Index).Value)) > 0.02 Then
                        Try
                            CType(row.DataBoundItem, DataRowView).Delete()
                            GoTo cont
                        Catch ex As Exception

                        End Try
                    End If
                End If

                ' Mismatched view: a row is dropped only when every pair is within tolerance. The
                ' first pair uses only the numeric test here, so a row that differs by more than 1
                ' yet formats the same is kept by both the matched and mismatched filters.
                If Optmismatched.Checked = True Then
                    If Math.Abs(rnull(RptView.Item(5, row.Index).Value) - rnull(RptView.Item(12, row.Index).Value)) <= 1 Then
                        If Math.Abs(rnull(RptView.Item(7, row.Index).Value) - rnull(RptView.Item(14, row.Index).Value)) <= 1 Then
                            If Math.Abs(Math.Round(rnull(RptView.Item(8, row.Index).Value) - rnull(RptView.Item(15, row.Index).Value), 2)) <= 0.02 Then
                                If Math.Abs(Math.Round(rnull(RptView.Item(9, row.Index).Value) - rnull(RptView.Item(16, row.Index).Value), 2)) <= 0.02 Then
                                    If Math.Abs(Math.Round(rnull(RptView.Item(10, row.Index).Value) - rnull(RptView.Item(17, row.Index).Value), 2)) <= 0.02 Then
                                        If Math.Abs(rnull(RptView.Item(11, row.Index).Value) - rnull(RptView.Item(18, row.Index).Value)) <= 0.02 Then
                                            Try
                                                CType(row.DataBoundItem, DataRowView).Delete()
                                                GoTo cont
                                            Catch ex As Exception

                                            End Try
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                End If

            Next
        End If
        ' Colouring uses the same tolerances as the filters, minus the formatted check on the
        ' first pair; pairs 5/12 red, 7/14 yellow with red text, 8/15 green, 9/16 blue, 10/17
        ' magenta and 11/18 violet.
        For x As Integer = 0 To RptView.Rows.Count - 1
            If (Math.Abs(rnull(RptView.Item(5, x).Value) - rnull(RptView.Item(12, x).Value)) > 1) Then
                RptView.Rows(x).Cells(5).Style.BackColor = Color.Red
                RptView.Rows(x).Cells(5).Style.ForeColor = Color.White
                RptView.Rows(x).Cells(12).Style.BackColor = Color.Red
                RptView.Rows(x).Cells(12).Style.ForeColor = Color.White
            End If
            If (Math.Abs(rnull(RptView.Item(7, x).Value) - rnull(RptView.Item(14, x).Value)) > 1) Then
                RptView.Rows(x).Cells(7).Style.BackColor = Color.Yellow
                RptView.Rows(x).Cells(7).Style.ForeColor = Color.Red
                RptView.Rows(x).Cells(14).Style.BackColor = Color.Yellow
                RptView.Rows(x).Cells(14).Style.ForeColor = Color.Red
            End If
            If (Math.Abs(Math.Round(rnull(RptView.Item(8, x).Value) - rnull(RptView.Item(15, x).Value), 2)) > 0.02) Then
                RptView.Rows(x).Cells(8).Style.BackColor = Color.Green
                RptView.Rows(x).Cells(8).Style.ForeColor = Color.White
                RptView.Rows(x).Cells(15).Style.BackColor = Color.Green
                RptView.Rows(x).Cells(15).Style.ForeColor = Color.White
            End If
            If (Math.Abs(Math.Round(rnull(RptView.Item(9, x).Value) - rnull(RptView.Item(16, x).Value), 2)) > 0.02) Then
                RptView.Rows(x).Cells(9).Style.BackColor = Color.Blue
                RptView.Rows(x).Cells(9).Style.ForeColor = Color.White
                RptView.Rows(x).Cells(16).Style.BackColor = Color.Blue
                RptView.Rows(x).Cells(16).Style.ForeColor = Color.White
            End If
            If (Math.Abs(Math.Round(rnull(RptView.Item(10, x).Value) - rnull(RptView.Item(17, x).Value), 2)) > 0.02) Then
                RptView.Rows(x).Cells(10).Style.BackColor = Color.Magenta
                RptView.Rows(x).Cells(10).Style.ForeColor = Color.White
                RptView.Rows(x).Cells(17).Style.BackColor = Color.Magenta
                RptView.Rows(x).Cells(17).Style.ForeColor = Color.White
            End If
            If (Math.Abs(rnull(RptView.Item(11, x).Value) - rnull(RptView.Item(18, x).Value)) > 0.02) Then
                RptView.Rows(x).Cells(11).Style.BackColor = Color.Violet
                RptView.Rows(x).Cells(11).Style.ForeColor = Color.White
                RptView.Rows(x).Cells(18).Style.BackColor = Color.Violet
                RptView.Rows(x).Cells(18).Style.ForeColor = Color.White
            End If
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds purchase data, fetches it into Dt1 and shows it in a new viewer window through the
    ''' report file chosen in CmbRpt.
    ''' </summary>
    Public Sub View_SalesManWise()
        Dim Rptvvr As Rpt_Viewer = New Rpt_Viewer
        Dim Rptd As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim Dt As New DataTable
        Dim Dt1 As New DataTable

        Csrdatafn.CreateGstPurchase(DtpFr.Text.Trim, DtpTo.Text.Trim, Mid(CmbFirm.Text, 52, 1), m_mthbase, "")

        Csrdatafn.GetRptGstpurchase(DtpFr.Text.Trim, DtpTo.Text.Trim, Mid(CmbFirm.Text, 52, 1), Dt1, "")


        ' The report file must be loaded before its data source and parameters are set, and it
        ' must define parameters named "Firm" and "Hdg".
        Rptd.Load(Application.StartupPath & "/Reports/" & CmbRpt.Text)
        Rptd.SetDataSource(Dt1)

        ' The firm name is the first 50 characters of the combo text, trimmed; the heading is
        ' built from the pickers' display text.
        Rptd.SetParameterValue("Firm", Trim(Mid(CmbFirm.Text, 1, 50)))
        Rptd.SetParameterValue("Hdg", Trim("Purchase Register from " & DtpFr.Text & " to " & DtpTo.Text))

        Rptvvr.CrptV.ReportSource = Rptd
        Rptvvr.Show()
    End Sub
    ''' <summary>
    ''' Rebuilds purchase data for the range and firm, then runs GetGstr2head for the same firm
    ''' code, with the button disabled until both calls return.
    ''' </summary>
    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        BtnGenerate.Enabled = False
        Csrdatafn.CreateGstPurchase(DtpFr.Text.Trim, DtpTo.Text.Trim, Mid(CmbFirm.Text, 52, 1), m_mthbase, "")
        Csrdatafn.GetGstr2head(Mid(CmbFirm.Text, 52, 1))
        MsgBox("Created")
        BtnGenerate.Enabled = True
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Dispose closes the form and frees its controls, so the same instance cannot be shown
        ' again.
        Dispose()
    End Sub
    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Copies the grid into a new Excel workbook via COM: firm name, firm address and a mode title
    ''' in rows 1 to 3, column headers in row 4, data from row 5.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim ExcelApp As Excel.Application = New Excel.ApplicationClass
        Dim ExcWb As Excel.Workbook
        Dim ws As Excel.Worksheet
        Dim col As Integer
        Dim row As Integer
        Dim coly As Integer
        Dim colx As Int16
        Dim rowy As Int16

        Try
            ExcWb = ExcelApp.Workbooks.Add
            ws = ExcWb.Worksheets(1)
            ' Excel is shown before the cells are filled, so the user watches the sheet fill and
            ' keeps the window open after the method ends.
            ExcelApp.Visible = True
            ' With 3 grid rows rowy is 2, and the data lands in sheet rows 5 to 7.
            rowy = RptView.RowCount - 1
            ' colx is the last exported column index: 5 means the first six columns, raised to 10
            ' in unmatched mode to take all eleven columns of that table.
            colx = 5

            'Newly Added for Unmatched
            If BtnUnmatched.Tag = "Y" Then
                colx = 10
            End If
            With ws
                .Cells.Select()
                .Cells.Delete()
                .Cells(1, 1).value = Mid(CmbFirm.Text, 1, 50)
                .Cells(2, 1).value = m_sFirmAdd
                If BtnMissingours.Tag = "Y" Then
                    .Cells(3, 1).value = "Missing From Our side From " & Format(DtpFr.Value, "dd-MM-yyyy") & " To " & Format(DtpTo.Value, "dd-MM-yyyy")
                ElseIf BtnMissingTheirs.Tag = "Y" Then
                    If ChkFdt.Checked = True Then
                        .Cells(3, 1).value = "Missing From Their side From " & Format(Dtpfdtf.Value, "dd-MM-yyyy") & " To " & Format(DtpFdtt.Value, "dd-MM-yyyy")
                    Else
                        .Cells(3, 1).value = "Missing From Their side From " & Format(DtpFr.Value, "dd-MM-yyyy") & " To " & Format(DtpTo.Value, "dd-MM-yyyy")
                    End If
                ElseIf BtnUnmatched.Tag = "Y" Then
                    ' If no Tag is "Y" none of these branches runs and row 3 stays empty.
                    .Cells(3, 1).value = "Values Mismatch From " & Format(DtpFr.Value, "dd-MM-yyyy") & " To " & Format(DtpTo.Value, "dd-MM-yyyy")
                End If
                For col = 0 To colx
                    .Cells(4, col + 1).Value = RptView.Columns(col).HeaderText
                Next

                For row = 0 To rowy
                    For coly = 0 To colx
                        .Cells(row + 5, coly + 1).value = RptView.Rows(row).Cells(coly).Value
                    Next
                Next


                ' Excel accepts reversed row ranges, so "2:1", "3:1" and "4:1" cover rows 1 to 2,
                ' 1 to 3 and 1 to 4; in effect rows 1 to 4 end up bold at size 10.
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
            ' Errors are shown from Err.Description; the Finally block only drops this reference
            ' and leaves the Excel window open.
            MsgBox(Err.Description)
        Finally
            'Clean up 
            ExcelApp = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Looks for Txtsrch text, ignoring case, in columns 0 to 6 of each visible cell, starting at
    ''' row R, and makes the first hit the current cell.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Try
            ' b marks that a match was found so the outer row loop can stop too.
            Dim b As Integer = 0
            For RoW As Integer = R To RptView.Rows.Count - 1
                For Col As Integer = 0 To 6
                    'If Statement Clause is True then GoTO RptView Cell that Contained searched for char.
                    If RnullS(RptView(Col, RoW).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) And RptView(Col, RoW).Visible = True Then

                        RptView.Rows(RoW).Cells(Col).Selected = True 'GoTo Cell that Match the Search
                        ' Lets the grid repaint the selection before the current cell moves to it.
                        Application.DoEvents()         'Repaint the DataGrid
                        RptView.CurrentCell = RptView.Rows(RoW).Cells(Col)
                        b = 1                        'Set Sentinel
                        ' Leaves only the column loop; the check on b below ends the row loop.
                        Exit For
                    End If
                Next
                If b = 1 Then Exit For

            Next

        Catch ex As Exception

        End Try

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Search(0)

    End Sub

    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click
        If RptView.CurrentRow Is Nothing Then Exit Sub
        ' Searching resumes on the row after the current one, so a second match later in the same
        ' row is skipped.
        Search(RptView.CurrentRow.Index + 1)
    End Sub
    ''' <summary>
    ''' Exactly one Tag is set to "Y" before loading, because Load_Details and CmdExcel both branch
    ''' on these Tags.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMissingours.Click
        BtnMissingours.Tag = "Y"
        BtnMissingTheirs.Tag = ""
        BtnUnmatched.Tag = ""
        Call Load_Details()
    End Sub

    Private Sub BtnMissingTheirs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMissingTheirs.Click
        BtnMissingours.Tag = ""
        BtnMissingTheirs.Tag = "Y"
        BtnUnmatched.Tag = ""
        Call Load_Details()
    End Sub


    ''' <summary>
    ''' Unmatched mode loads through MismatchedValues, not Load_Details, so the option filters and
    ''' colouring do not run.
    ''' </summary>
    Private Sub BtnUnmatched_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUnmatched.Click
        BtnMissingours.Tag = ""
        BtnMissingTheirs.Tag = ""
        BtnUnmatched.Tag = "Y"
        Call MismatchedValues()
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub
End Class
