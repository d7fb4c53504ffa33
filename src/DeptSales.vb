' A department sales report form for a date range picked in two date pickers. Generate fills the
' department grid from Csrdatafn.Deptsales and shows the summed sales below it. Print fetches the
' same data again and binds it to a Crystal report in a viewer window. Double-click or Enter on a
' department opens an item breakdown grid with a bold total row, and Escape hides it and returns
' focus to the department grid.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Configuration

Public Class DeptSales
  Dim Csrdata As New ClassSalesReport
  Dim Csrdatafn As New ClassSalesReportfn

  Private Sub AlteaPanel1_Paint(sender As Object, e As PaintEventArgs) Handles AlteaPanel1.Paint

  End Sub
  ''' <summary>
  ''' Sets both pickers to today, so the default range is one day.
  ''' </summary>
  Sub Clearall()
    DtpFr.Value = Date.Today
    DtpTo.Value = Date.Today
  End Sub
  Private Sub Salesmanwise_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Clearall()
  End Sub

  Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
    BtnPrint.Enabled = False
    View_SalesManWise()
    BtnPrint.Enabled = True
  End Sub
  Sub Load_Details()
    Dim dt As New DataTable
    ' The dates are parsed from the pickers' displayed text with CDate, so parsing follows the
    ' current culture's date format.
    Csrdatafn.Deptsales(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), dt)
    DgvSalesMan.DataSource = dt
    DgvSalesMan.EnableHeadersVisualStyles = False
    DgvSalesMan.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
    DgvSalesMan.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
    With DgvSalesMan.Columns
      .Item("department").Width = 400
      .Item("sales").Width = 120
      .Item("sales").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
      ' Str puts a leading space before positive numbers, and LTrim removes it. For example,
      ' m_IDecpos = 2 gives the format "N2".
      .Item("sales").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
    End With
    Calc_Total()
  End Sub
  Private Sub Calc_Total()
    Dim s_Qty As Double = 0, d_amt As Double = 0
    For Each dgrow As DataGridViewRow In DgvSalesMan.Rows
      ' Skips cells that come back blank, such as the grid's empty new-row entry, so only filled
      ' sales values are added.
      If Len(Trim(RnullS(dgrow.Cells("sales").Value))) <> 0 Then
        s_Qty = rnull(s_Qty) + rnull(dgrow.Cells("sales").Value)
      End If
    Next
    LblTotal.Text = TransformN(s_Qty, 12, m_IDecpos)
  End Sub
  Sub View_SalesManWise()
    Dim Rptv As New Rpt_Viewer
    Dim Reports As New ReportDocument

    Dim dtReprt, dtReprt1 As New DataTable
    ' Runs the same query as Load_Details. The report therefore reflects the current picker range
    ' even if Generate was not pressed.
    Csrdatafn.Deptsales(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), dtReprt1)
    Dim sPath As String = System.Configuration.ConfigurationManager.AppSettings("Reportfolder")
    Reports.Load(Application.StartupPath & "/Reports/deptsales.rpt")
    Reports.SetDataSource(dtReprt1)
    ' The report parameters receive the pickers' text rather than Date values, so they print
    ' exactly as displayed.
    Reports.SetParameterValue("DateFrom", Trim(DtpFr.Text))
    Reports.SetParameterValue("Dateto", Trim(DtpTo.Text))
    Reports.SetParameterValue("Firm", Trim(m_sFirm))
    Reports.SetParameterValue("Firmadd", Trim(m_sFirmAdd))
    Rptv.CrptV.ReportSource = Reports
    Rptv.Show()
  End Sub

  Private Sub BtnGenerate_Click(sender As Object, e As EventArgs) Handles BtnGenerate.Click
    BtnGenerate.Enabled = False
    Load_Details()
    BtnGenerate.Enabled = True
  End Sub

  Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
    Dispose()
  End Sub

  Private Sub DgvSalesMan_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvSalesMan.CellContentClick

  End Sub
  Sub Load_ItemDetails()
    Dim dt, dt1 As New DataTable
    Dim d_Total As Double = 0
    If DgvSalesMan.CurrentRow Is Nothing Then Exit Sub
    dt1 = New DataTable
    dt1.Columns.Add(New DataColumn("s_pmnm", GetType(String)))
    dt1.Columns.Add(New DataColumn("s_qty", GetType(String)))
    dt1.Columns.Add(New DataColumn("s_amt", GetType(String)))
    ' Here the dates go as yyyy-MM-dd strings taken from the picker values, and the department
    ' name comes from the selected row of the department grid.
    Csrdatafn.GetDeptsalesdet(m_BranchCode, Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), RnullS(DgvSalesMan.CurrentRow.Cells("department").Value), dt)
    ' All three columns are strings, so each quantity (three decimals) and amount is stored
    ' already formatted for display.
    For Each dtrow As DataRow In dt.Rows
      dt1.Rows.Add(RnullS(dtrow("pm_nm")), TransformN(rnull(dtrow("sd_qty")), 10, 3), TransformN(rnull(dtrow("sales")), 12, m_IDecpos))
      d_Total = d_Total + rnull(dtrow("sales"))
    Next
    ' The total adds up the unformatted sales values, so the sum never goes through the formatted
    ' strings.
    dt1.Rows.Add("Total", "", TransformN(d_Total, 12, m_IDecpos))
    Me.DgvItem.DataSource = dt1
    DgvItem.EnableHeadersVisualStyles = False
    Me.DgvItem.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
    Me.DgvItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
    With DgvItem.Columns
      .Item("s_pmnm").Width = 250
      .Item("s_pmnm").HeaderText = "Item"
      .Item("s_pmnm").DisplayIndex = 0
      .Item("s_pmnm").ReadOnly = True
      .Item("s_qty").HeaderText = "Qty"
      .Item("s_qty").Width = 100
      .Item("s_qty").DisplayIndex = 1
      .Item("s_qty").Visible = True
      .Item("s_qty").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
      .Item("s_qty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

      .Item("s_amt").HeaderText = "Amount"
      .Item("s_amt").Width = 100
      .Item("s_amt").DisplayIndex = 2
      .Item("s_amt").ReadOnly = True
      .Item("s_amt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
      .Item("s_amt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
    End With
    For i As Integer = 0 To 2
      ' Count - 2 skips the empty new-row entry that follows the bound rows and lands on the Total
      ' row added above.
      Me.DgvItem.Rows(DgvItem.Rows.Count - 2).Cells(i).Style.BackColor = Color.SteelBlue
      Me.DgvItem.Rows(DgvItem.Rows.Count - 2).Cells(i).Style.ForeColor = Color.White
      Me.DgvItem.Rows(DgvItem.Rows.Count - 2).Cells(i).Style.Font = New Font(DgvSalesMan.Font, FontStyle.Bold)
    Next
    DgvItem.Focus()
  End Sub

  Private Sub DgvSalesMan_DoubleClick(sender As Object, e As EventArgs) Handles DgvSalesMan.DoubleClick
    DgvItem.Visible = True
    Load_ItemDetails()
  End Sub

  Private Sub DgvSalesMan_KeyDown(sender As Object, e As KeyEventArgs) Handles DgvSalesMan.KeyDown
    If e.KeyCode = Keys.Enter Then
      DgvItem.Visible = True
      Load_ItemDetails()
    End If
  End Sub

  Private Sub DgvItem_KeyDown(sender As Object, e As KeyEventArgs) Handles DgvItem.KeyDown
    If e.KeyCode = Keys.Escape Then
      ' Hiding the breakdown and refocusing the department grid lets the user pick another
      ' department with Enter.
      DgvItem.Visible = False
      DgvSalesMan.Focus()
    End If
  End Sub
End Class
