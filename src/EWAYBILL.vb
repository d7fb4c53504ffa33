Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Records the e-way bill of a sales bill (ADD_EWAYBILL) and prints it (rpt_Ewaybillnew) with a QR
''' code of the e-way bill number (ADD_EWAYQRIMG).
''' </summary>
Public Class EWAYBILL
    ''' <summary>
    ''' Filled by GetTransport; Courexits tells whether the code was found.
    ''' </summary>
    Dim Trdata As New ClassLogistic
    Dim TrdataFn As New ClassLogiisticFn

    Private Sub EWAYBILL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim B As New ClassServer
        DtpBdt.Value = Date.Today
        DtpLrdt.Value = Date.Today
        GetFirm(CmbFirm)
        CmbFirm.SelectedIndex = 0
        ' The sales tables to print from, as in EINVCancel: today's, the current month's or a month
        ' table in m_mthbase.
        CmbMth.Items.Clear()
        CmbMth.Items.Add("Today")
        CmbMth.Items.Add("Current Month")
        ' The same month list as EINVUpload, built from Get_months after the two fixed entries.
        Dim Months As DataSet = B.Get_months("service_user", "YOUR_SERVICE_PASSWORD", m_Constring)
        If Months IsNot Nothing Then
            For Each r As DataRow In Months.Tables(0).Rows
                CmbMth.Items.Add(RnullS(r!m_nm))
            Next
        End If
        CmbMth.SelectedIndex = 0
    End Sub
    Private Sub EWAYBILL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on a button still clicks it; anywhere else it moves on like Tab.
            If TypeOf Me.ActiveControl Is Button Then Exit Sub
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub EWAYBILL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Replacing the key with Chr(0) drops every typed semicolon.
        If e.KeyChar = ";" Then e.KeyChar = Chr(0)
    End Sub
    Private Sub txtTrans_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTrans.KeyDown
        ' F3 opens the transport search, which writes its choice into txtTrans.
        If e.KeyCode = Keys.F3 Then m_srchtranssport(txtTrans)
    End Sub
    Private Sub txtTrans_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTrans.Validating
        ' A blank code skips the lookup, and an unknown code leaves txtGstn as it was.
        If Len(Trim(txtTrans.Text)) = 0 Then Exit Sub
        TrdataFn.GetTransport(Trim(txtTrans.Text), Trdata)
        If Trdata.Courexits Then txtGstn.Text = RnullS(Trdata.Cgstn)
    End Sub
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        Dim K As New ClassServer
        Dim Res As String
        If Len(Trim(txtBillno.Text)) = 0 Or Len(Trim(txtEwno.Text)) = 0 Then
            MessageBox.Show("Bill No. and E-Way Bill No. must be entered")
            Exit Sub
        End If
        ' Val turns the firm character at position 52 into a number here, while the report call
        ' below passes it as text.
        Res = K.Add_EWAYBILL(Val(Mid(CmbFirm.Text, 52, 1)), Trim(txtEwno.Text), Trim(txtEwdt.Text), Trim(txtValid.Text), Trim(txtRemark.Text), Trim(txtBillno.Text), Format(DtpBdt.Value, "yyyy-MM-dd"), Trim(txtTrans.Text), Trim(txtGstn.Text), Trim(txtLrno.Text), Format(DtpLrdt.Value, "yyyy-MM-dd"), Trim(txtVehno.Text), m_Constring)
        ' Add_EWAYBILL returns "1" on success; any other text is shown as the error.
        If Res <> "1" Then MessageBox.Show(Res) Else MsgBox("Saved")
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim K As New ClassServer
        Dim Sfil As String, Ifil As String
        ' Today's bills are in the current month's file (SALESMON) too; nothing writes SAL.
        If CmbMth.SelectedIndex <= 1 Then
            Sfil = "SALESMON" : Ifil = "invdat"
        Else
            Sfil = m_mthbase & ".DBO.SAL" & CmbMth.Text : Ifil = m_mthbase & ".DBO.INV" & CmbMth.Text
        End If
        ' Encodes the trimmed e-way bill number at error correction level L, and GetGraphic(10)
        ' draws 10 pixels per module.
        Dim Qr As New QRCoder.PngByteQRCode(New QRCoder.QRCodeGenerator().CreateQrCode(Trim(txtEwno.Text), QRCoder.QRCodeGenerator.ECCLevel.L))
        ' The image is stored against the bill number before the report is loaded, so its data
        ' source can include it.
        K.ADDEWAYQRIMAGE(m_Constring, Qr.GetGraphic(10), Trim(txtBillno.Text))
        Dim Rpt As New ReportDocument
        ' The report file is looked up under Reports in the program's start folder.
        Rpt.Load(Application.StartupPath & "/Reports/EWAYBILL.rpt")
        Rpt.SetDataSource(K.fvGetRptEwaybill(m_Constring, Trim(txtBillno.Text), Sfil, Ifil, Mid(CmbFirm.Text, 52, 1)).Tables(0))
        Dim F As New Rpt_Viewer
        F.CrptV.ReportSource = Rpt
        ' Show opens the viewer without blocking this form.
        F.Show()
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
End Class
