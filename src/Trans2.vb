Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Configuration

Public Class Trans2
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
   
    Private Sub AlteaPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AlteaPanel1.Paint

    End Sub
    Public Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub

    Private Sub GstSummary_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Normal
    End Sub
    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        GetFirm(CmbFirm)
        CmbFirm.SelectedIndex = 0

        Get_Rpt(CmbRpt, "TRANS2*.RPT")
        CmbRpt.SelectedIndex = 0
        Clearall()
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' The button stays disabled while the report is built, so repeated clicks cannot start a
        ' second run; Finally turns it back on even if building the report throws.
        BtnPrint.Enabled = False
        Try
            View_SalesManWise()
        Finally
            BtnPrint.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Fills the combo with the bare names of report files in the Reports folder that match the
    ''' pattern. The folder prefix is cut off by length: if the prefix is 20 characters and a path
    ''' is 31, Mid keeps the 11 characters from position 21.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As System.Windows.Forms.ComboBox, ByVal Fl As String)
        Dim FName As String
        Dim flen, PathLen As Integer
        Dim files() As String = Directory.GetFiles(Global.System.Windows.Forms.Application.StartupPath & "/Reports", Fl)
        Ctl.Items.Clear()
        For Each FName In files
            If File.Exists(FName) Then
                flen = Len(FName)
                PathLen = Len(Global.System.Windows.Forms.Application.StartupPath & "/Reports/")
                Ctl.Items.Add(Mid(FName, PathLen + 1, flen - PathLen))
            End If
        Next FName
    End Sub
    Public Sub View_SalesManWise()

        Dim Rptds As New Rpt_Viewer()

        Dim fr As CrystalDecisions.CrystalReports.Engine.ReportDocument = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim Objtbl As New DataTable

        Dim tbl As New DataTable
        Dim rootFolder As String
        Dim Sumtbl As New DataTable
        Dim paytbl As New DataTable
        Dim SalebeTbl As New DataTable

        Csrdatafn.CreateGstSale(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)

        Csrdatafn.GetRptTRANS2(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), tbl)

        rootFolder = ConfigurationManager.AppSettings("Reportfolder")

        ' The report named in CmbRpt is loaded from the same folder that Get_Rpt scanned. The
        ' report must define the Firm and Hdg parameters.
        fr.Load(Global.System.Windows.Forms.Application.StartupPath & "/Reports/" & Trim(CmbRpt.Text))
        fr.SetDataSource(tbl)
        fr.SetParameterValue("Firm", Trim(Mid(CmbFirm.Text, 1, 50)))
        fr.SetParameterValue("Hdg", Trim("TRANS2" & " from " & DtpFr.Text & " to " & DtpTo.Text))
        Rptds.CrptV.ReportSource = fr
        Rptds.Show()

    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub
End Class
