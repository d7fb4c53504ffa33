Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Prints e-credit notes, the counterpart of EINV: lists the notes with an IRN (GET_ECRNFORPRINT),
''' stores each ticked note's QR image (ADD_CRNQRIMG), prints it on creditnote.rpt and marks it
''' printed (UPD_ECRNFLG).
''' </summary>
Public Class ECRNOTE
    Dim BarcodedataFn As New ClassBarcodeFn
    Dim BilldataFn As New ClassBillingFn
    Dim Dt As New DataTable

    Private Sub ECRNOTE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both dates start at today, so the first refresh lists the current day's credit notes.
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub
    Private Sub ECRNOTE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' DefaultButton2 makes No the default, so pressing Enter on the prompt keeps the form
            ' open.
            If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then Me.Close()
        End If
    End Sub
    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        lblMsg.Text = ""
        ' A new table is built on each refresh, so the grid never keeps rows or columns from an
        ' earlier query.
        Dt = New DataTable
        ' With Optup checked the query gets "U", otherwise "P". Both dates are passed as
        ' yyyy-MM-dd text.
        BarcodedataFn.GetECRNOTEdet(IIf(Optup.Checked, "U", "P"), Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), Dt)
        Dim Sel As New DataColumn("Select", GetType(Boolean))
        ' Notes not yet printed start ticked, printed ones unticked, as in EINV.
        Sel.DefaultValue = Optup.Checked
        ' Adding the column with a DefaultValue fills the rows already loaded, so every row holds
        ' a Boolean that CBool can read later.
        Dt.Columns.Add(Sel)
        DgBarcode.DataSource = Dt
        DgBarcode.EnableHeadersVisualStyles = False
        DgBarcode.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgBarcode.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' Each QR column is hidden only if the query returned it, so a missing column raises no
        ' error.
        For Each c As String In New String() {"qr_id", "qr_irn", "qr_qrcod"}
            If Dt.Columns.Contains(c) Then DgBarcode.Columns(c).Visible = False
        Next
    End Sub
    Private Sub ChkSel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSel.CheckedChanged
        For Each r As DataRow In Dt.Rows
            r("Select") = ChkSel.Checked
        Next
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim Za As New ClassServer
        ' EndEdit commits a tick still being edited, so the last checkbox clicked reaches Dt
        ' before the loop reads it.
        DgBarcode.EndEdit()
        For Each r As DataRow In Dt.Rows
            If Not CBool(r("Select")) Then Continue For
            Dim Billno As String = Trim(RnullS(r("qr_billno")))
            ' The text in qr_qrcod is encoded at error-correction level L and drawn as a PNG at 10
            ' pixels per module.
            Dim Qr As New QRCoder.PngByteQRCode(New QRCoder.QRCodeGenerator().CreateQrCode(RnullS(r("qr_qrcod")), QRCoder.QRCodeGenerator.ECCLevel.L))
            Za.ADDCRNQRIMAGE(m_Constring, Qr.GetGraphic(10), RnullS(r("qr_irn")), Billno)
            lblMsg.Text = "Printing Credit Note No. " & Billno
            ' Refresh repaints the label at once, because the loop holds the UI thread until every
            ' note is done.
            lblMsg.Refresh()
            Dim Rpt As New ReportDocument
            Rpt.Load(Application.StartupPath & "/Reports/creditnote.rpt")
            Rpt.SetDataSource(BilldataFn.RPT_SALESRETURN(Billno, m_BranchCode, 1))
            ' The unprinted listing prints with a blank copy caption, and the printed listing
            ' marks each page DUPLICATE COPY.
            Rpt.SetParameterValue("cpy", IIf(Optup.Checked, "", "DUPLICATE COPY"))
            Rpt.SetParameterValue("HD", "")
            If ChkPrint.Checked Then
                ' One copy, uncollated, pages 1 to 999.
                Rpt.PrintToPrinter(1, False, 1, 999)
                ' The flag is set only on direct printing. A note opened in the viewer stays
                ' unprinted and reappears in the "U" listing.
                Za.fsUpdateCRNPRINTFLAG(m_Constring, rnull(r("qr_id")), 1)
                Rpt.Close()
                Rpt.Dispose()
            Else
                ' The document is not closed on this path, because the viewer still uses it as its
                ' ReportSource.
                Dim F As New Rpt_Viewer
                F.CrptV.ReportSource = Rpt
                F.Show()
            End If
        Next
        ' Reloading drops newly flagged notes from the unprinted listing.
        Call BtnRefresh_Click(Me, Nothing)
    End Sub
    Private Sub BtnBarclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBarclose.Click
        Me.Close()
    End Sub
End Class
