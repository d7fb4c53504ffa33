' Runs a cashier's counter close for one user and one day. Clicking Ok checks the typed user ID
' and, if it exists, loads that user's sales summary for the picked date into a grid and sums its
' amounts into a total label. Saving stores that total and a typed difference. m_LoadedUser and
' m_LoadedDate record what the grid currently holds, and saving is refused unless both still match
' the inputs, so Ok must be clicked before saving. Double-clicking a summary row lists the bills
' behind it in a second grid, and View_SalesManWise shows a Crystal report for the same date.
Imports System.Configuration
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine

Public Class CounterClose
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn
    ''' <summary>
    ''' Set by Load_Details once the grid is filled. Reset to Nothing when Ok finds an invalid user,
    ''' which blocks saving.
    ''' </summary>
    Private m_LoadedUser As String = Nothing
    ''' <summary>
    ''' Date part of DtpFr at the last completed load. Only the day is kept, so changing the time
    ''' alone does not block saving.
    ''' </summary>
    Private m_LoadedDate As Date = Date.MinValue
    Private Sub AlteaPanel1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles AlteaPanel1.Paint
    End Sub
    Sub Clearall()
        DtpFr.Value = Date.Today
    End Sub
    Private Sub Salesmanwise_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Clearall()
    End Sub

    Private Sub BtnPrint_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrint.Click
        ' Example: details are loaded for user "A", then the ID is changed to "B". The grid and
        ' total still belong to "A", so saving would file A's total under B, and the user must
        ' press Ok again.
        If m_LoadedUser Is Nothing OrElse txtUserID.Text <> m_LoadedUser OrElse DtpFr.Value.Date <> m_LoadedDate Then
            MsgBox("Click Ok to load the details for this user and date before saving")
            Exit Sub
        End If
        ' The date is sent as yyyy-MM-dd text, not the picker's display text. Val turns blank or
        ' non-numeric text into 0, so an empty difference is saved as 0.
        Csrdatafn.ADDCOUNTER(txtUserID.Text, Format(DtpFr.Value, "yyyy-MM-dd"), Val(LblTotal.Text), Val(TxtDiff.Text))
        MsgBox("Saved")
    End Sub
    Sub Load_Details()

        Dim Dt1 As New DataTable

        ' The same date is passed as both range ends, so the summary covers a single day.
        Csrdatafn.GetSalesSummary(Trim(DtpFr.Text), Trim(DtpFr.Text), txtUserID.Text, Dt1)
        DgvSalesMan.DataSource = Dt1

        DgvSalesMan.EnableHeadersVisualStyles = False
        DgvSalesMan.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvSalesMan.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        With DgvSalesMan.Columns
            .Item("SH_USR").Width = 100
            .Item("SH_USR").HeaderText = "CASHIER"
            .Item("SH_USR").DisplayIndex = 0
            ' SH_USR and CR_COD stay in the grid while hidden because View_Bill reads CR_COD from
            ' the selected row.
            .Item("SH_USR").Visible = False

            .Item("CR_COD").Width = 200
            .Item("CR_COD").HeaderText = "Name"
            .Item("CR_COD").DisplayIndex = 1
            .Item("CR_COD").Visible = False

            .Item("CU_NAME").Width = 200
            .Item("CU_NAME").HeaderText = "Particulars"
            .Item("CU_NAME").DisplayIndex = 2
            .Item("CU_NAME").ReadOnly = True

            .Item("NOS").HeaderText = "Qty"
            .Item("NOS").Width = 100
            .Item("NOS").DisplayIndex = 3
            .Item("NOS").ReadOnly = True
            .Item("NOS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("NOS").DefaultCellStyle.Format = "N0"

            .Item("CR_RATE").HeaderText = "Rate"
            .Item("CR_RATE").Width = 100
            .Item("CR_RATE").DisplayIndex = 4
            .Item("CR_RATE").ReadOnly = True
            .Item("CR_RATE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            ' Builds a format such as "N2" when m_IDecpos is 2. Str puts a leading space before
            ' positive numbers, and LTrim strips it.
            .Item("CR_RATE").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            .Item("CR_AMT").HeaderText = "Amount"
            .Item("CR_AMT").Width = 100
            .Item("CR_AMT").DisplayIndex = 5
            .Item("CR_AMT").ReadOnly = True
            .Item("CR_AMT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("CR_AMT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
        End With


        ' The total is computed only after binding, so it matches the rows just shown. The markers
        ' are set last, so they record only a load that got this far.
        Calc_Total()
        m_LoadedUser = txtUserID.Text
        m_LoadedDate = DtpFr.Value.Date

    End Sub
    Private Sub Calc_Total()
        Dim irow As DataGridViewRow
        Dim m_gTotal As Double
        Dim mTotal As Double

        m_gTotal = 0
        mTotal = 0


        For Each irow In DgvSalesMan.Rows
            ' Rows whose amount trims to empty text are skipped rather than added.
            If Len(Trim(RnullS(irow.Cells("CR_AMT").Value))) <> 0 Then
                m_gTotal = rnull(m_gTotal) + rnull(irow.Cells("CR_AMT").Value)
            End If
        Next

        ' BtnPrint_Click later reads this label back with Val to get the saved total.
        LblTotal.Text = TransformN(m_gTotal, 12, m_IDecpos, False, "")
    End Sub
    
    Public Sub View_SalesManWise()

        Dim RvwSMRep As New Rpt_Viewer
        Dim rptDocSMR As New ReportDocument
        Dim Dt1, Dt2 As New DataTable
        ' Unlike Load_Details, this passes an empty user ID instead of the text box.
        Csrdatafn.GetSalesSummary(Trim(DtpFr.Text), Trim(DtpFr.Text), "", Dt2)
        Dim reportfolder As String = ConfigurationManager.AppSettings("Reportfolder")
        ' The report file is loaded from the Reports folder under the application's startup path.
        rptDocSMR.Load(Application.StartupPath & "/Reports/SalesManWise.rpt")

        rptDocSMR.SetDataSource(Dt2)
        rptDocSMR.SetParameterValue("DateFrom", Trim(DtpFr.Text))
        rptDocSMR.SetParameterValue("Dateto", Trim(DtpFr.Text))
        RvwSMRep.CrptV.ReportSource = rptDocSMR
        RvwSMRep.Show()

    End Sub
    Private Sub btnexit_Click(sender As System.Object, e As System.EventArgs) Handles btnexit.Click
        Me.Dispose()
    End Sub
    Private Sub CmdSaleok_Click(sender As System.Object, e As System.EventArgs) Handles CmdSaleok.Click
        ' Cleared on every Ok, so a difference typed for earlier details is not saved with new
        ' ones.
        TxtDiff.Text = ""
        UserdataFn.GetUser(Trim(txtUserID.Text), Userdata)
        If Userdata.UsrExists = False Then
            ' Clearing the marker makes BtnPrint_Click refuse to save until a valid user is
            ' loaded.
            m_LoadedUser = Nothing
            MessageBox.Show("Invalid User")
            txtUserID.Focus()
        Else
            Load_Details()
        End If
    End Sub

    Private Sub AlteaPanel2_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles AlteaPanel2.Paint

    End Sub

    Private Sub DgvSalesMan_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvSalesMan.CellDoubleClick
        View_Bill()
    End Sub
    Private Sub View_Bill()
        Dim Dt1 As New DataTable

        ' Nothing is fetched when the summary grid has no current row.
        If DgvSalesMan.CurrentRow Is Nothing Then Exit Sub
        ' Bills are fetched using the selected row's hidden CR_COD, the picked date and the
        ' current text of the user ID box.
        Csrdatafn.GetcounterBill(Trim(DtpFr.Text), RnullS(DgvSalesMan.Rows(DgvSalesMan.CurrentRow.Index).Cells("CR_COD").Value), txtUserID.Text, Dt1)
        BillGrid.DataSource = Dt1
        BillGrid.ReadOnly = True
        BillGrid.EnableHeadersVisualStyles = False
        BillGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        BillGrid.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        With BillGrid.Columns

            .Item("SH_NO").Width = 100
            .Item("SH_NO").HeaderText = "Bill No."
            .Item("SH_NO").DisplayIndex = 0

            .Item("SH_TIME").Width = 50
            .Item("SH_TIME").HeaderText = "Time"
            .Item("SH_TIME").DisplayIndex = 1

            .Item("SH_AMT").HeaderText = "Amount"
            .Item("SH_AMT").Width = 75
            .Item("SH_AMT").DisplayIndex = 2
            .Item("SH_AMT").ReadOnly = True

            .Item("SH_AMT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("SH_AMT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            .Item("CR_CARDNO").Width = 100
            .Item("CR_CARDNO").HeaderText = "No."
            .Item("CR_CARDNO").DisplayIndex = 3
            .Item("CR_CARDNO").ReadOnly = True
        End With

    End Sub

    Private Sub DgvSalesMan_RowEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvSalesMan.RowEnter

    End Sub
End Class
