''' <summary>
''' Members Billing calls that stood only in its siblings (SalesReturn, StoreBilling), shaped to
''' this form.
''' </summary>
Partial Public Class Billing

    ' Home-delivery payment receipt, printed straight to the printer (as in SalesReturn).
    Private Sub View_HD(ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer, ByVal Opt As String)
        Dim rptDoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim Itm As DataTable = BilldataFn.RPT_BILL(Billno, Brcod, Typ)
        Dim Pay As DataTable = BilldataFn.RPT_BILLPAY(Billno, Brcod, Typ)
        rptDoc.Load(System.Windows.Forms.Application.StartupPath + "/Reports/HDRCT.rpt")
        rptDoc.SetDataSource(Itm)
        rptDoc.Subreports(0).SetDataSource(Pay)
        rptDoc.SetParameterValue("cpy", Trim(Opt))
        rptDoc.PrintToPrinter(1, False, 1, 999)
    End Sub

    ' Today's sales summary of the logged-in user.
    Private Sub View_sales()
        Dim rptView As New Rpt_Viewer
        Dim rptDoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim Summa As New DataTable
        Dim Fn As New ClassSalesReportfn
        Fn.GetSalesSummary(Format(Date.Today, "yyyy-MM-dd"), Trim(Format(Date.Today, "yyyy-MM-dd")), m_LogedinUser, Summa)
        rptDoc.Load(System.Windows.Forms.Application.StartupPath + "/Reports/SalesManWise.rpt")
        rptDoc.SetDataSource(Summa)
        rptDoc.SetParameterValue("DateFrom", Trim(Date.Today))
        rptDoc.SetParameterValue("Dateto", Trim(Date.Today))
        rptView.CrptV.ReportSource = rptDoc
        rptView.Show()
    End Sub

    ' Shows the stock (Inv 0) or reads the combo pack (Inv 2), then adds the line with quantity
    ' Iqty as row R.
    Private Function QtyEdit(ByVal Id As Double, ByVal Iqty As Double, ByVal Inv As Integer, ByVal R As Integer) As Boolean
        Dim Dt As New DataTable
        Stid = Id
        If Inv = 0 Then
            Showstock(1, Id)
        ElseIf Inv = 2 Then
            CombodataFn.Getcombopack(Trim(TxtPc.Text), Combodata, Dt)
        End If
        Qty = Iqty
        AddtoGrid(R)
        QtyEdit = True
    End Function

    ' Reads one weight from the scale on COM<m_WsPort>; a failed read shows the error and gives 0.
    Public Function Get_Weight() As Double
        Dim I As Integer
        Dim Tmp As String
        Try
L1:
            If Mscomm1.IsOpen Then Mscomm1.Close()
            Mscomm1.PortName = "COM" & m_WsPort
            Mscomm1.Open()
            Mscomm1.BaudRate = 2400
            Mscomm1.Parity = System.IO.Ports.Parity.None
            Mscomm1.DataBits = 8
            Mscomm1.ReceivedBytesThreshold = 1
            Mscomm1.RtsEnable = True
            Mscomm1.DtrEnable = True
            Mscomm1.BreakState = True
            Mscomm1.DiscardInBuffer()
            Mscomm1.DiscardNull = False
            Mscomm1.DiscardOutBuffer()
            Tmp = Replace(Replace(Mscomm1.ReadLine(), Chr(10), ""), "/", "")
            For I = 1 To 11
                Tmp = Replace(Tmp, Chr(I), "")
            Next
            For I = 14 To 45
                Tmp = Replace(Tmp, Chr(I), "")
            Next
            For I = 58 To 255
                Tmp = Replace(Tmp, Chr(I), "")
            Next
            If InStr(1, Tmp, vbCr) = 0 Then GoTo L1
            If Len(Tmp) < 7 Then GoTo L1
            Tmp = Mid(Tmp, Len(Tmp) - 6, 6)
            If Val(Tmp) = 0 Then Tmp = "1"
            Get_Weight = Val(TransformN(Val(Tmp), 10, 3))
            Mscomm1.Dispose()
            Mscomm1.Close()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function

    ' Lists the bill layouts Reports/BILL*.RPT in the combo.
    Private Sub Get_Rpt(ByRef Ctl As ComboBox)
        Ctl.Items.Clear()
        For Each fname As String In System.IO.Directory.GetFiles(Application.StartupPath & "/Reports", "BILL*.RPT")
            Ctl.Items.Add(System.IO.Path.GetFileName(fname))
        Next
    End Sub

    ' The handlers below are called from the keys (F2, F4, F6, F9, F10, Alt+Y). Saving and printing
    ' the bill (BtnCashOk) and holding it (Btnsave) are written with the counter-billing work.
    Private Sub BtnCashOk_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub Btnsave_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ' Recall: lists the held bills of StartupPath/HOLD; ListHold_KeyDown loads the one chosen.
    Private Sub BtnUpdate_Click(ByVal sender As Object, ByVal e As EventArgs)
        On Error Resume Next
        If DgvItem.Rows.Count > 2 Then
            MsgBox("Product Exis in Grid", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        ListHold.Visible = True
        ListHold.Items.Clear()
        For Each fname As String In System.IO.Directory.GetFiles(Application.StartupPath & "/HOLD")
            ListHold.Items.Add(System.IO.Path.GetFileName(fname))
        Next
        ListHold.Focus()
    End Sub

    Private Sub CmdCust_Click(ByVal sender As Object, ByVal e As EventArgs)
        FraCredit.Visible = True
        TxtMob.Focus()
    End Sub

    Private Sub CmdSr_Click(ByVal sender As Object, ByVal e As EventArgs)
        FraSr.Visible = True
    End Sub

    Private Sub BtnCopy_Click(ByVal sender As Object, ByVal e As EventArgs)
        GrpCopy.Visible = True
        TxtCno.Text = Billdata.Billno
        CmbCtyp.SelectedIndex = 0
        CmbCtype.SelectedIndex = 0
        LblCopyAmt.Text = ""
        LblCopydate.Text = ""
        Billdata.BillExists = False
        TxtCno.Focus()
    End Sub
End Class
