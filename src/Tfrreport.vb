''' <summary>
''' Shows or prints transfer lines for a date range and a user ID. Generate fills the grid and sets
''' its column headers, widths and amount format. Print builds a report from the cussales.rpt file
''' in the Reports folder under the startup path and opens it in a viewer. Both paths fetch rows
''' through Csrdatafn.GetTfrSummary with the trimmed date-picker texts and user ID. Each button is
''' disabled while its work runs.
''' </summary>
Public Class Tfrreport

    Private Csrdata As New ClassSalesReport
    Private Csrdatafn As New ClassSalesReportfn

	Private Sub AlteaPanel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AlteaPanel1.Paint
	End Sub

    ''' <summary>
    ''' Both pickers start at today, so an untouched form asks for a single day's transfers.
    ''' </summary>
    Sub Clearall()
        DtpFr.Value = DateTime.Today
        DtpTo.Value = DateTime.Today
    End Sub

	Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Clearall()
    End Sub


	Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
		BtnPrint.Enabled = False
		Call View_SalesManWise()
		BtnPrint.Enabled = True
	End Sub

    Sub Load_Details()

        Dim T_Table As New DataTable

        ' The dates go in as the pickers' display text, so their format follows each picker's
        ' format setting.
        Csrdatafn.GetTfrSummary(Trim(DtpFr.Text), Trim(DtpTo.Text), Trim(txtUserID.Text), T_Table)
        DgvSalesMan.DataSource = T_Table

        DgvSalesMan.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvSalesMan.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        ' The transfers' lines, as the print lists them; every column named below must be in the
        ' table just filled, a missing name fails here.
        With DgvSalesMan.Columns
            .Item("TRH_VN").HeaderText = "No."
            .Item("TRH_DT").HeaderText = "Date"
            .Item("TRH_CUCOD").Visible = False
            .Item("CU_NAME").Width = 200
            .Item("CU_NAME").HeaderText = "Customer"
            .Item("TD_SNO").Visible = False
            .Item("TD_PC").HeaderText = "Code"
            .Item("PM_NM").Width = 200
            .Item("PM_NM").HeaderText = "Product"
            .Item("TD_QTY").HeaderText = "Qty"
            .Item("TD_RATE").HeaderText = "Rate"
            .Item("TD_AMT").HeaderText = "Amount"

            .Item("TD_AMT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            ' The format string is built from m_IDecpos: with 2, Str gives " 2", LTrim makes "2",
            ' and the format becomes "N2", showing two decimals with group separators.
            .Item("TD_AMT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
        End With
        Call Calc_Total()
    End Sub
    Private Sub Calc_Total()
        Dim orow As DataGridViewRow
        Dim T_Qty As Double = 0
        Dim T_amt As Double = 0


        For Each orow In DgvSalesMan.Rows
            ' A cell whose value trims to empty text is skipped before it is added.
            If Len(Trim(RnullS(orow.Cells("TD_AMT").Value))) <> 0 Then
                T_Qty = rnull(T_Qty) + rnull(orow.Cells("TD_AMT").Value)
            End If
           
        Next
    End Sub

    Sub View_SalesManWise()
        Dim RView As New Rpt_Viewer
        Dim slist As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim frt As New DataTable
        Dim lst As New DataTable
        ' Print fetches its own table instead of reusing the grid's, so it works without Generate
        ' and uses the current picker values.
        Csrdatafn.GetTfrSummary(Trim(DtpFr.Text), Trim(DtpTo.Text), Trim(txtUserID.Text), lst)
        Dim rpath As String = System.Configuration.ConfigurationManager.AppSettings("Reportfolder")
        slist.Load(Application.StartupPath & "/Reports/cussales.rpt")
        slist.SetDataSource(lst)
        ' These parameter names must match the ones defined in the loaded report file.
        slist.SetParameterValue("firmnm", Trim(m_sFirm))
        slist.SetParameterValue("firmadd", Trim(m_sFirmAdd))
        slist.SetParameterValue("hdg", "Transfer Statement from " & Format(DtpFr.Value, "dd-MM-yyyy") & " To " & Format(DtpTo.Value, "dd-MM-yyyy"))
        RView.CrptV.ReportSource = slist
        RView.Show()
    End Sub

    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        BtnGenerate.Enabled = False
        Call Load_Details()
        BtnGenerate.Enabled = True

    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Dispose closes the form and releases its controls.
        Me.Dispose()
    End Sub
End Class
