' Builds a tax-rate-wise sales register for the chosen date range and shows it in a grid, copies
' that grid to a new Excel workbook, or prints it through a Crystal report. Load_Details first
' reads the distinct tax rates to create the columns, then groups consecutive register rows by
' date into one grid row each, and ends with a total row marked "*" in the hidden s_flg column.
' The Excel export relies on Totcols and s_flg from the last Load_Details run, so Generate must
' run before export. Printing runs its own query and does not use the grid.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel


Public Class VatSalesReg

    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    ''' <summary>
    ''' Rebuilt from scratch on each Load_Details and bound to RptView, so grid row indexes match
    ''' its row order.
    ''' </summary>
    Private m_Dt As New DataTable
    Private Tadd As Double
    Private Tless As Double
    Private Slno As Double
    Private Tadj As Double
    ''' <summary>
    ''' Total column count of m_Dt, so index Totcols-1 is always s_flg and Totcols-2 is Net.
    ''' </summary>
    Private Totcols As Integer
    Private Tcoi As Double

    ''' <summary>
    ''' Resets both date pickers to today; called when the form loads.
    ''' </summary>
    Public Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub
   
    Private Sub SalesJournal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Clearall()
    End Sub
    ''' <summary>
    ''' Rates 0 and 5 give Slno, Date, BillNo_From, BillNo_To, Sale_0, Sale_5, Gst_5, Net, s_flg,
    ''' and Totcols = 3 + 6 = 9.
    ''' </summary>
    Public Sub Load_Details()
        Dim Dt1 As New DataTable
        Dim Colname As String
        Dim Sett, sett1, Paycode, fullname As String
        Totcols = 0
        Sett = ""
        m_Dt = New DataTable
        m_Dt.Clear()


        Dim SNI As Integer = 0

        Csrdatafn.GetGstSalehead(Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), "", Dt1)
        If Dt1.Rows.Count < 1 Then
            MsgBox("No records found")
            Exit Sub
        End If
        ' Sized one past the rate count because slots are filled from index 1 and index 0 is never
        ' used.
        Dim perlist(Dt1.Rows.Count) As Double
        Dim collistpay(Dt1.Rows.Count) As String
        Dim ColListden(Dt1.Rows.Count) As String

        m_Dt.Columns.Add(New DataColumn("Slno", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("Date", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("BillNo_From", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("BillNo_To", GetType(String)))

        For Each row As DataRow In Dt1.Rows

            Colname = "Sale_" & Trim(rnull(row("sd_txper")))
            m_Dt.Columns.Add(New DataColumn(Colname, GetType(String)))
            Totcols = Totcols + 1
            SNI = SNI + 1
            collistpay(SNI) = Colname
            perlist(SNI) = rnull(row("sd_txper"))
            ' A zero rate gets only a sale column, so ColListden stays empty for it and every
            ' later write checks perlist first.
            If rnull(row("sd_txper")) <> 0 Then
                Colname = "Gst_" & Trim(rnull(row("sd_txper")))
                Totcols = Totcols + 1
                ColListden(SNI) = Colname
                m_Dt.Columns.Add(New DataColumn(Colname, GetType(String)))
            End If

        Next


        Dim taxamt(SNI), taxper(SNI), taxcamt(SNI), taxcper(SNI) As Double
        For idx As Integer = 1 To SNI
            taxamt(SNI) = 0
            taxcamt(SNI) = 0
            taxcper(SNI) = 0
            taxper(SNI) = 0
        Next


        m_Dt.Columns.Add(New DataColumn("Net", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("s_flg", GetType(String)))
        ' Adds the four leading columns plus Net and s_flg to the per-rate count.
        Totcols = Totcols + 6


        Dim totamt As Double = 0
        Dim addamt, lessamt As Double
        Tadd = 0 : Tless = 0 : Slno = 0 : Tcoi = 0
        Tadj = 0

        ' Newrow starts False, so the first register row never triggers a flush whatever this
        ' placeholder date is.
        Dim pdate As Date = "01/01/2000"
        Dim mfname, mtname As String
        Dim Newrow As Boolean = False

        mfname = "" : mtname = ""

        Csrdatafn.GetvatSalesreg(Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), Dt1)

        For Each rowh As DataRow In Dt1.Rows
            ' A date change flushes the previous date's figures into a new grid row before the
            ' current row is read.
            If pdate <> rowh.Item("sh_DT") And Newrow = True Then
                Slno = Slno + 1
                m_Dt.Rows.Add(Slno, Sett, mfname, mtname)
                Dim newres As String = ""
                Dim netamt As Double = 0

                For co = 1 To SNI
                    ' Slno-1 is the index of the row just added, since Slno counts rows from 1.
                    m_Dt.Rows.Item(Slno - 1)(collistpay(co)) = TransformN(taxamt(co), 12, m_IDecpos, False, "")
                    If perlist(co) <> 0 Then
                        m_Dt.Rows.Item(Slno - 1)(ColListden(co)) = TransformN(taxper(co), 12, m_IDecpos, False, "")
                    End If
                    ' Net is the sum of sale amount and tax over all rates for the date.
                    netamt = netamt + taxper(co)
                    netamt = netamt + taxamt(co)

                    ' Carries each rate's figures into the running totals used for the final Total
                    ' row, then clears the per-date slots.
                    taxcper(co) = taxcper(co) + taxper(co)
                    taxcamt(co) = taxcamt(co) + taxamt(co)


                    taxper(co) = 0
                    taxamt(co) = 0

                Next

                m_Dt.Rows.Item(Slno - 1)("Net") = TransformN(netamt, 12, m_IDecpos, False, "")
                m_Dt.AcceptChanges()
                Tadd = Tadd + addamt
                Tless = Tless + lessamt
                Tcoi = Tcoi + totamt
                ' Clearing these lets the next date's first bill set its own lowest and highest
                ' number.
                mfname = ""
                mtname = ""
            End If
            pdate = CDate(rowh.Item("sh_DT"))
            Newrow = True

            Sett = Format(rNullD(rowh.Item("sh_dt")), "dd/MM/yyyy")
            ' Left-pads with ten spaces and keeps the last ten characters, right-aligning bill
            ' numbers so string comparison follows numeric order: "95" becomes "        95", which
            ' sorts before "       102". Numbers longer than ten characters keep only their last
            ' ten.
            Paycode = "          " & Trim(RnullS(rowh.Item("sh_from")))
            fullname = Mid(Paycode, Len(Paycode) - 10 + 1, 10)
            sett1 = "          " & Trim(RnullS(rowh.Item("sh_to")))
            sett1 = Mid(sett1, Len(sett1) - 10 + 1, 10)
            ' Tracks the lowest From and highest To bill number seen within the current date.
            If fullname < mfname Or mfname = "" Then
                mfname = fullname
            End If
            If sett1 > mtname Or mtname = "" Then
                mtname = sett1
            End If
            For kk = 1 To SNI
                ' Each matching row overwrites the slot for its rate, so within one date only the
                ' last row for a rate is kept.
                If perlist(kk) = rnull(rowh.Item("sd_txper")) Then
                    taxamt(kk) = rnull(rowh.Item("sd_amt"))
                    taxper(kk) = rnull(rowh.Item("sd_tax"))
                End If
            Next


            totamt = rnull(rowh.Item("sh_coi"))

        Next

        ' Flushes the last date group, which the loop never reaches; if the register query
        ' returned no rows this still adds one row with zero amounts.
        Slno = Slno + 1
        m_Dt.Rows.Add(Slno, Sett, mfname, mtname)
        Dim newres1 As String = ""
        Dim netamt1 As Double = 0

        For co = 1 To SNI

            m_Dt.Rows.Item(Slno - 1)(collistpay(co)) = TransformN(taxamt(co), 12, m_IDecpos, False, "")
            If perlist(co) <> 0 Then
                m_Dt.Rows.Item(Slno - 1)(ColListden(co)) = TransformN(taxper(co), 12, m_IDecpos, False, "")
            End If
            netamt1 = netamt1 + taxper(co)
            netamt1 = netamt1 + taxamt(co)

            taxcper(co) = taxcper(co) + taxper(co)
            taxcamt(co) = taxcamt(co) + taxamt(co)
            taxper(co) = 0
            taxamt(co) = 0
        Next

        m_Dt.Rows.Item(Slno - 1)("Net") = TransformN(netamt1, 12, m_IDecpos, False, "")
        m_Dt.AcceptChanges()
        Tadd = Tadd + addamt
        Tless = Tless + lessamt
        Tcoi = Tcoi + totamt

        ' Added before Slno is incremented, so the next line makes Slno-1 point at this Total row.
        m_Dt.Rows.Add("", "Total", "", "")

        Slno = Slno + 1
        netamt1 = 0

        For co = 1 To SNI

            m_Dt.Rows.Item(Slno - 1)(collistpay(co)) = TransformN(taxcamt(co), 12, m_IDecpos, False, "")
            If perlist(co) <> 0 Then
                m_Dt.Rows.Item(Slno - 1)(ColListden(co)) = TransformN(taxcper(co), 12, m_IDecpos, False, "")
            End If
            netamt1 = netamt1 + taxcper(co)
            netamt1 = netamt1 + taxcamt(co)
            taxcper(co) = 0
            taxcamt(co) = 0
        Next

        m_Dt.Rows.Item(Slno - 1)("Net") = TransformN(netamt1, 12, m_IDecpos, False, "")
        ' The "*" marker lets the Excel export bold this row after the flag column is hidden.
        m_Dt.Rows.Item(Slno - 1)("s_flg") = "*"
        m_Dt.AcceptChanges()
        Tadd = Tadd + addamt
        Tless = Tless + lessamt
        Tcoi = Tcoi + totamt

        '''''Report view properties
        RptView.DataSource = m_Dt
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        ' Hidden in the grid but still read by the export through its cell values.
        RptView.Columns("s_flg").Visible = False

        For k = 1 To 1
            ' Styles cells 1 through Totcols-2, which covers Date through Net and leaves the Slno
            ' cell unstyled.
            For j As Integer = 1 To Totcols - 2
                RptView.Rows(Slno - 1).Cells(j).Style.BackColor = Color.SteelBlue
                RptView.Rows(Slno - 1).Cells(j).Style.ForeColor = Color.White
                RptView.Rows(Slno - 1).Cells(j).Style.Font = New Font(RptView.Font, FontStyle.Bold)
            Next
        Next

    End Sub
    ''' <summary>
    ''' The button is disabled while the grid is built, and Finally re-enables it even if
    ''' Load_Details throws.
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
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Clearall()
    End Sub

    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim j As Int16
        Dim i As Integer
        Dim objapp As New Excel.Application 'creates ecel application
        Try
            Dim objbook As Excel.Workbook 'creates work book for excel(page)
            Dim objsheet As Excel.Worksheet
            objbook = objapp.Workbooks.Add
            objsheet = objbook.Worksheets(1)
            objapp.Visible = True ''makes excel visible to user

            Dim totrows As Int16
            ' The last grid row index, so the loop below covers every row including Total.
            totrows = RptView.RowCount - 1

            j = Totcols - 1
            With objsheet
                .Cells.Select()
                .Cells.Delete()
                ' Rows 1 to 3 hold firm name, address and title, row 4 holds headers, and grid
                ' rows start at row 5.
                .Cells(1, 1).value = m_sFirm
                .Cells(2, 1).value = m_sFirmAdd
                .Cells(3, 1).value = "Taxwise Sales Register From " & Format(DtpFr.Value, "dd-MM-yyyy") & " To " & Format(DtpTo.Value, "dd-MM-yyyy")
                For kj As Integer = 0 To j
                    ' Skips the s_flg column so the hidden marker never reaches the sheet.
                    If kj <> Totcols - 1 Then
                        .Cells(4, kj + 1).Value = RptView.Columns(kj).HeaderText
                    End If
                Next
                For i = 0 To totrows
                    For jc As Integer = 0 To Totcols - 1
                        If jc <> Totcols - 1 Then
                            .Cells(i + 5, jc + 1).value = RptView.Rows(i).Cells(jc).Value
                        End If
                    Next

                    ' Bolds the sheet row for any grid row carrying the "*" marker, which is the
                    ' Total row.
                    If RnullS(RptView.Rows(i).Cells(Totcols - 1).Value) = "*" Then
                        .Rows(i + 5).Font.FontStyle = "Bold"
                    End If


                Next

                ' Each range starts at row 1, so together they make rows 1 through 4 bold at size
                ' 10.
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
            ' Only drops this reference; the workbook stays open and visible for the user.
            objapp = Nothing

        End Try
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim Cserver As New ClassServer
        Dim rpt As New Rpt_Viewer
        Dim dt As DataTable
        Dim ds As New DataSet
        Dim rptdoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        dt = New DataTable
        ' Reads the data again for the same dates and the current branch, separately from the
        ' grid.
        ds = Cserver.fvGetVatSaleregCry(m_Constring, Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), m_BranchCode)
        dt = ds.Tables(0)
        ' The report file must sit in a Reports folder under the application's startup path.
        rptdoc.Load(Application.StartupPath & "/Reports/VATSALESREG.rpt")
        rptdoc.SetDataSource(dt)
        rptdoc.SetParameterValue("firm", Trim(m_sFirm))
        ' Uses the pickers' displayed text, so the heading follows their display format rather
        ' than the query's yyyy-MM-dd form.
        rptdoc.SetParameterValue("Hdg", "Gst sales Register from " & Trim(DtpFr.Text) & " To " & Trim(DtpTo.Text))

        rpt.CrptV.ReportSource = rptdoc
        rpt.Show()

    End Sub
End Class
