Imports CrystalDecisions.CrystalReports.Engine
Public Class RepCommission
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Private Sub AlteaPanel1_Paint(sender As Object, e As PaintEventArgs) Handles AlteaPanel1.Paint

    End Sub
    ''' <summary>
    ''' Clearall puts both date pickers back to today, so a freshly loaded form covers a single day.
    ''' </summary>
    Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub
    Private Sub Salesmanwise_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Clearall()
    End Sub
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        ' The button stays disabled while the report is built so a second click cannot start
        ' another build; it comes back once the viewer form has been shown, not when it closes.
        BtnPrint.Enabled = False
        Call View_SalesManWise()
        BtnPrint.Enabled = True
    End Sub

    Sub View_SalesManWise()
        Dim cryRpt As New ReportDocument
        Dim Dt As New DataTable
        Dim Criptpath As String
        Dim Rptfolder As String
        Dim Dt1 As New DataTable
        Dim objPdf As Rpt_Viewer = New Rpt_Viewer()
        ' Dt1 goes to Getcommission with the trimmed date texts and user ID, and is then given to
        ' the report as its data source.
        Csrdatafn.Getcommission(Trim(DtpFr.Text), Trim(DtpTo.Text), Trim(txtUserID.Text), Dt1)
        Rptfolder = System.Configuration.ConfigurationManager.AppSettings("Reportfolder")
        cryRpt.Load(Application.StartupPath & "/Reports/" & "COMMISSION.rpt")
        cryRpt.SetDataSource(Dt1)
        cryRpt.SetParameterValue("Firmnm", Trim(m_sFirm))
        cryRpt.SetParameterValue("Firmadd", Trim(m_sFirmAdd))
        cryRpt.SetParameterValue("Hdg", Trim("Commission statement from " & Format(DtpFr.Value, "dd-MM-yyyy") & " to " & Format(DtpTo.Value, "dd-MM-yyyy")))
        ' An empty user ID sets no selection formula, so every row in Dt1 is shown.
        If Len(Trim(txtUserID.Text)) <> 0 Then
            ' Single quotes are doubled so an ID such as O'Neil cannot close the formula's string
            ' literal early.
            cryRpt.RecordSelectionFormula = "{RPT_PURREG;1.SH_RC}='" & Replace(Trim(txtUserID.Text), "'", "''") & "'"
        End If
        ' The viewer is shown without waiting, so this method returns while the report is still
        ' open.
        objPdf.CrptV.ReportSource = cryRpt
        objPdf.Show()
    End Sub


    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Me.Dispose()
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub
End Class
