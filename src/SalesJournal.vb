' Shows a sales journal for a date range picked with two date pickers, both of which start at
' today. Generate asks Csrdatafn.GetSalesJournal for the rows in that range and binds them to the
' grid. It then relabels, orders and sizes the grid's columns, and Calc_Total walks the rows.
' Print runs the same query again into a new table and passes it to a Crystal Reports document,
' which opens in a new Rpt_Viewer window. Both paths read the pickers' text when the button is
' clicked.
Imports Excel = Microsoft.Office.Interop.Excel

Public Class SalesJournal
    Dim Csrdata As New ClassSalesReport
    ''' <summary>
    ''' Csrdatafn supplies the journal rows for both the grid and the printed report.
    ''' </summary>
    Dim Csrdatafn As New ClassSalesReportfn

    Private Sub txtcode_TextChanged(sender As System.Object, e As System.EventArgs)

    End Sub


    Private Sub DtTo_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DtpTo.ValueChanged

    End Sub
    Sub Clearall()
        ' With both pickers set to today, the default range covers a single day.
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today

    End Sub

    Private Sub SalesJournal_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Clearall()
    End Sub
    Sub Load_Details()

        Dim Dt As New Data.DataTable


        ' The pickers' displayed text is turned back into dates with CDate, so parsing follows the
        ' current culture's date format. The table is filled through the last argument.
        Csrdatafn.GetSalesJournal(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), "", Dt)

        DgvSalesJournal.DataSource = Dt
        DgvSalesJournal.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvSalesJournal.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        ' Every column name below must exist in the returned table, or Item throws and the layout
        ' stops part way. DisplayIndex 0 to 7 fixes the on-screen order whatever order the query
        ' returns.
        With DgvSalesJournal.Columns
            .Item("Sh_dt").Width = 100
            .Item("Sh_dt").HeaderText = "Date"
            .Item("Sh_dt").DisplayIndex = 0
            .Item("Sh_dt").ReadOnly = True
            .Item("sh_no").Width = 100
            .Item("sh_no").HeaderText = "Bill No"
            .Item("sh_no").DisplayIndex = 1
            .Item("sh_no").ReadOnly = True

            .Item("sh_amt").HeaderText = "Total"
            .Item("sh_amt").Width = 100
            .Item("sh_amt").DisplayIndex = 2
            .Item("sh_amt").ReadOnly = True

            .Item("sh_disamt").HeaderText = "Discount"
            .Item("sh_disamt").Width = 100
            .Item("sh_disamt").DisplayIndex = 3
            .Item("sh_disamt").Visible = True


            .Item("Sh_Net").HeaderText = "Net"
            .Item("Sh_Net").Width = 100
            .Item("Sh_Net").DisplayIndex = 4
            .Item("Sh_Net").Visible = True


            .Item("sh_cashrcvd").HeaderText = "Cash Received"
            .Item("sh_cashrcvd").Width = 100
            .Item("sh_cashrcvd").DisplayIndex = 5
            .Item("sh_cashrcvd").ReadOnly = True
            .Item("rm_nm").HeaderText = "SalesMan"
            .Item("rm_nm").Width = 200
            .Item("rm_nm").DisplayIndex = 6
            .Item("rm_nm").ReadOnly = True
            .Item("sh_usr").HeaderText = "User"
            .Item("sh_usr").Width = 200
            .Item("sh_usr").DisplayIndex = 7
            .Item("sh_usr").ReadOnly = True

        End With

        Calc_Total()
    End Sub
    Private Sub Calc_Total()
        Dim STot As Double = 0
        Dim SDisc As Double = 0
        Dim SNet As Double = 0


        Dim dgvRow As DataGridViewRow

        ' Each amount is added only when the cell's trimmed text is not empty. For example, sh_amt
        ' cells of 100, blank and 50 give STot 150.
        For Each dgvRow In DgvSalesJournal.Rows
            If Len(Trim(RnullS(dgvRow.Cells("sh_amt").Value))) <> 0 Then
                STot = rnull(STot) + rnull(dgvRow.Cells("sh_amt").Value)
            End If
            If Len(Trim(RnullS(dgvRow.Cells("sh_disamt").Value))) <> 0 Then
                SDisc = rnull(SDisc) + rnull(dgvRow.Cells("sh_disamt").Value)
            End If
            If Len(Trim(RnullS(dgvRow.Cells("Sh_Net").Value))) <> 0 Then
                SNet = rnull(SNet) + rnull(dgvRow.Cells("Sh_Net").Value)
            End If

        Next

    End Sub
    Private Sub BtnGenerate_Click(sender As System.Object, e As System.EventArgs) Handles BtnGenerate.Click
        ' The button stays disabled while the query and the grid layout run.
        BtnGenerate.Enabled = False
        Load_Details()
        BtnGenerate.Enabled = True
    End Sub

    Private Sub btnexit_Click(sender As Object, e As System.EventArgs) Handles btnexit.Click
        ' Disposing the form closes its window.
        Me.Dispose()
    End Sub

    Private Sub BtnCancel_Click(sender As System.Object, e As System.EventArgs)
        Call Clearall()
    End Sub

    Private Sub BtnPrint_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrint.Click
        BtnPrint.Enabled = False
        Call View_SalesJournal()
        BtnPrint.Enabled = True
    End Sub
    Sub View_SalesJournal()

        Dim frm As New Rpt_Viewer
        Dim rptdocument As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim DtPrnt As New Data.DataTable
        Dim Dtrprt As New Data.DataTable

        ' The query runs again instead of reusing the grid's table, so the report matches the
        ' pickers at print time.
        Csrdatafn.GetSalesJournal(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), "", Dtrprt)

        Dim reportPath As String
        reportPath = System.Configuration.ConfigurationManager.AppSettings("Reportfolder")

        ' The report file path is the Reportfolder app setting plus a fixed relative path. If the
        ' setting or the file is missing, Load fails.
        rptdocument.Load(System.Configuration.ConfigurationManager.AppSettings("Reportfolder") & "/Reports/SalesJournal.rpt")

        rptdocument.SetDataSource(Dtrprt)

        ' These parameter names must match the ones defined in SalesJournal.rpt. The dates are
        ' passed as the pickers' text, not as Date values.
        rptdocument.SetParameterValue("DateFrom", Trim(DtpFr.Text))
        rptdocument.SetParameterValue("Dateto", Trim(DtpTo.Text))
        rptdocument.SetParameterValue("Btype", Trim("1"))
        frm.CrptV.ReportSource = rptdocument
        ' Each print opens its own viewer window.
        frm.Show()
    End Sub
End Class
