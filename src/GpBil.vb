Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Office.Interop

Public Class GpBil
    Dim Csrdatafn As New ClassSalesReportfn
    Dim RptDt As New DataTable

    Private Sub GpBil_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
        CmbTyp.SelectedIndex = 0
    End Sub
    Private Sub GpBil_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then Me.Close()
        End If
    End Sub
    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        ' Billwise reads RPT_GPBILL, Productwise RPT_GPPROD.
        RptDt = New DataTable
        ' Index 0 is billwise; any other index goes to the productwise query.
        If CmbTyp.SelectedIndex = 0 Then
            Csrdatafn.GetBillGp(DtpFr.Value, DtpTo.Value, RptDt)
        Else
            Csrdatafn.GetProGp(DtpFr.Value, DtpTo.Value, RptDt, 0)
        End If
        DgvRpt.DataSource = RptDt
        DgvRpt.EnableHeadersVisualStyles = False
        DgvRpt.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvRpt.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
    End Sub
    Private Function Get_Report() As ReportDocument
        Dim Rpt As New ReportDocument
        ' A table with no columns means Generate has not run yet, so it runs here first.
        If RptDt.Columns.Count = 0 Then BtnGenerate_Click(Me, Nothing)
        ' The .rpt file is chosen by the same CmbTyp index test, from the Reports folder under the
        ' startup path.
        Rpt.Load(Application.StartupPath & "/Reports/" & IIf(CmbTyp.SelectedIndex = 0, "GPBILL.rpt", "GPPROD.rpt"))
        Rpt.SetDataSource(RptDt)
        Rpt.SetParameterValue("Firmnm", Trim(m_sFirm))
        Rpt.SetParameterValue("Firmadd", Trim(m_sFirmAdd))
        Rpt.SetParameterValue("Hdg", "Gross Profit " & CmbTyp.Text & " from " & Format(DtpFr.Value, "dd/MM/yyyy") & " to " & Format(DtpTo.Value, "dd/MM/yyyy"))
        Return Rpt
    End Function
    Private Sub BtnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnView.Click
        Dim F As New Rpt_Viewer
        F.CrptV.ReportSource = Get_Report()
        F.Show()
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' Prints one uncollated copy of pages 1 to 999.
        Get_Report().PrintToPrinter(1, False, 1, 999)
    End Sub
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        ' The Excel heading uses dashes in its dates, while the report heading uses slashes.
        Call ExportGrid(DgvRpt, "Gross Profit " & CmbTyp.Text & " from " & Format(DtpFr.Value, "dd-MM-yyyy") & " to " & Format(DtpTo.Value, "dd-MM-yyyy"))
    End Sub
    ' Writes the firm, a heading, the column headers and every grid row to a new workbook.
    Public Shared Sub ExportGrid(ByVal Dgv As DataGridView, ByVal Hdg As String)
        Dim xlApp As New Excel.Application
        Try
            Dim xlBook As Excel.Workbook = xlApp.Workbooks.Add
            Dim xlHsheet As Excel.Worksheet = xlBook.Worksheets.Item(1)
            ' Excel is made visible before filling, so the cells appear as they are written.
            xlApp.Visible = True
            xlHsheet.Cells(1, 1).value = m_sFirm
            xlHsheet.Cells(2, 1).value = Hdg
            ' Sheet layout: row 1 firm, row 2 heading, row 3 headers, data from row 4. For
            ' example, grid row 0 lands on sheet row 4.
            For J As Integer = 0 To Dgv.ColumnCount - 1
                xlHsheet.Cells(3, J + 1).value = Dgv.Columns(J).HeaderText
                For I As Integer = 0 To Dgv.RowCount - 1
                    xlHsheet.Cells(I + 4, J + 1).value = Dgv.Rows(I).Cells(J).Value
                Next
            Next
        Catch ex As Exception
            ' The workbook stays open with whatever was written before the failure.
            MsgBox(Err.Description)
        Finally
            ' Quit is not called, so Excel and the new workbook remain open for the user.
            xlApp = Nothing
        End Try
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
End Class
