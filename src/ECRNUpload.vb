Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json

''' <summary>
''' Uploads the ticked credit notes to the GST e-invoice service at m_Eurl (as EINVCancel cancels
''' them) and stores the IRN, acknowledgement and signed QR code it returns.
''' </summary>
Public Class ECRNUpload
    Dim BarcodedataFn As New ClassBarcodeFn
    Dim Dt As New DataTable
    ''' <summary>
    ''' The three client fields are filled by CmbFirm_Validating. While empty, BtnPrint_Click falls
    ''' back to m_clientId, m_ClientHash and m_Gstin.
    ''' </summary>
    Dim ClientId As String = ""
    Dim ClientHash As String = ""
    Dim ClientGstn As String = ""

    Private Sub ECRNUpload_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim B As New ClassServer
        DtpFr.Value = Date.Today
        GetFirm(CmbFirm)
        ' Picking the first firm here does not fill the client fields. That happens only when the
        ' combo is validated.
        CmbFirm.SelectedIndex = 0
        ' Index 0 is today's sales table, 1 the current month's, any later entry a month table in
        ' m_mthbase, as in EINVCancel.
        CmbMth.Items.Clear()
        CmbMth.Items.Add("Today")
        CmbMth.Items.Add("Current Month")
        ' If Get_months returns Nothing, the list holds only Today and Current Month.
        Dim Months As DataSet = B.Get_months("service_user", "YOUR_SERVICE_PASSWORD", m_Constring)
        If Months IsNot Nothing Then
            For Each r As DataRow In Months.Tables(0).Rows
                CmbMth.Items.Add(RnullS(r!m_nm))
            Next
        End If
        CmbMth.SelectedIndex = 0
    End Sub
    Private Sub ECRNUpload_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then Me.Close()
        End If
    End Sub
    Private Sub ECRNUpload_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Disabling AutoValidate stops CmbFirm_Validating from cancelling the close when the firm
        ' text has no match.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub
    Private Function SaleTable() As String
        If CmbMth.SelectedIndex = 0 Then Return "SAL"
        If CmbMth.SelectedIndex = 1 Then Return "SALESMON"
        ' The month entry's text is the table suffix, so an entry T gives m_mthbase & ".DBO.SAL" &
        ' T. InvTable builds its INV name the same way.
        Return m_mthbase & ".DBO.SAL" & CmbMth.Text
    End Function
    Private Function InvTable() As String
        If CmbMth.SelectedIndex = 0 Then Return "inv"
        If CmbMth.SelectedIndex = 1 Then Return "invdat"
        Return m_mthbase & ".DBO.INV" & CmbMth.Text
    End Function
    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        lblMsg.Text = ""
        Dt = New DataTable
        BarcodedataFn.Getecrnheadforupload(Format(DtpFr.Value, "yyyy-MM-dd"), SaleTable(), Dt)
        Dim Sel As New DataColumn("Select", GetType(Boolean))
        ' Notes start unticked, so each one must be chosen before it is uploaded.
        Sel.DefaultValue = False
        Dt.Columns.Add(Sel)
        DgBarcode.DataSource = Dt
        DgBarcode.EnableHeadersVisualStyles = False
        DgBarcode.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgBarcode.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' Only the number, date, party, amount and the tick are shown.
        For Each c As DataGridViewColumn In DgBarcode.Columns
            ' Commas around the list and the name make only whole names match, ignoring case. For
            ' example, "s_n" is not found in ",s_no,", so a column named s_n stays hidden.
            c.Visible = InStr(",s_no,s_dt,s_nm,s_net,Select,", "," & c.Name & ",", CompareMethod.Text) > 0
        Next
    End Sub
    Private Sub ChkSel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSel.CheckedChanged
        For Each r As DataRow In Dt.Rows
            r("Select") = ChkSel.Checked
        Next
    End Sub
    ''' <summary>
    ''' Builds the e-invoice JSON of each ticked row from its header row (seller columns sl_*,
    ''' buyer columns by_*, totals named as in ValDtlsModel) and its item lines (columns named as in
    ''' ItemListModel), posts it, and lists any rejection.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim K As New ClassServer
        DgBarcode.EndEdit()
        For Each h As DataRow In Dt.Rows
            If Not CBool(h("Select")) Then Continue For
            ' The database calls get the date as yyyy-MM-dd, while the document date in DocDtls
            ' uses dd/MM/yyyy.
            Dim Bdt As String = Format(h("s_dt"), "yyyy-MM-dd")
            ' The item lines come from the first table of the returned set, read from the invoice
            ' and sale tables chosen by CmbMth.
            Dim Items As DataTable = K.GET_INVDETFORECRNOTE(m_Constring, RnullS(h("s_no")), Bdt, RnullS(h("s_typ")), InvTable(), SaleTable(), "service_user", "YOUR_SERVICE_PASSWORD").Tables(0)
            Dim Doc As New EinvoiceRoot1Model
            Doc.Version = "1.1"
            ' These are fixed for every note: GST scheme, B2B supply, no reverse charge and IGST
            ' not charged on an intra-state supply.
            Doc.TranDtls = New TranDtlsModel With {.TaxSch = "GST", .SupTyp = "B2B", .RegRev = "N", .IgstOnIntra = "N"}
            Doc.DocDtls = New DocDtlsModel With {.Typ = "CRN", .No = Trim(RnullS(h("s_no"))), .Dt = Format(h("s_dt"), "dd/MM/yyyy")}
            Doc.SellerDtls = New SellerDtlsModel With {.Gstin = RnullS(h("sl_gstin")), .LglNm = RnullS(h("sl_lglnm")), .Addr1 = RnullS(h("sl_addr1")), .Addr2 = RnullS(h("sl_addr2")), .Loc = RnullS(h("sl_loc")), .Pin = rnull(h("sl_pin")), .Stcd = RnullS(h("sl_stcd"))}
            Doc.BuyerDtls = New BuyerDtlsModel With {.Gstin = RnullS(h("by_gstin")), .LglNm = RnullS(h("by_lglnm")), .Pos = RnullS(h("by_pos")), .Addr1 = RnullS(h("by_addr1")), .Addr2 = RnullS(h("by_addr2")), .Loc = RnullS(h("by_loc")), .Pin = rnull(h("by_pin")), .Stcd = RnullS(h("by_stcd"))}
            Doc.ValDtls = New ValDtlsModel With {.AssVal = rnull(h("AssVal")), .CgstVal = rnull(h("CgstVal")), .SgstVal = rnull(h("SgstVal")), .IgstVal = rnull(h("IgstVal")), .CesVal = rnull(h("CesVal")), .Discount = rnull(h("Discount")), .OthChrg = rnull(h("OthChrg")), .RndOffAmt = rnull(h("RndOffAmt")), .TotInvVal = rnull(h("TotInvVal"))}
            ' Serializing the DataTable gives one JSON object per row, keyed by column name.
            ' Deserializing it maps those keys onto ItemListModel properties by name, and
            ' Newtonsoft by default drops keys with no matching property.
            Doc.ItemList = JsonConvert.DeserializeObject(Of List(Of ItemListModel))(JsonConvert.SerializeObject(Items))
            Dim Root As New EinvoiceRootModel
            ' IIf evaluates both branches, and the firm's own value wins whenever validation found
            ' one.
            Root.client_id = IIf(ClientId <> "", ClientId, m_clientId)
            Root.client_hash = IIf(ClientHash <> "", ClientHash, m_ClientHash)
            Root.gstin = IIf(ClientGstn <> "", ClientGstn, m_Gstin)
            Root.ip_addr = "192.168.1.1"
            Root.environment = m_Stage
            Root.docs = Doc
            Dim Result As String = UploadEcrnote(JsonConvert.SerializeObject(Root), m_Eurl & "/e2e_gsp_generate", RnullS(h("s_no")), Bdt)
            ' A failing note shows its own message box, then the loop goes on to the next ticked
            ' row.
            If Result <> "Uploaded" Then MessageBox.Show(Result)
        Next
        Call BtnRefresh_Click(Me, Nothing)
    End Sub
    ''' <summary>
    ''' Posts one credit note. On Status 1 the Data of the reply (an EinvoiceResultData in JSON) is
    ''' stored with UPDATEECRNOTE and "Uploaded" is returned; otherwise the reply or the error.
    ''' </summary>
    Public Function UploadEcrnote(ByVal jsonData As String, ByVal apiurl As String, ByVal Billno As String, ByVal Bdt As String) As String
        Dim K As New ClassServer
        Dim s As String
        ' SecurityProtocol is a process-wide setting, so TLS 1.2 then applies to every later
        ' request in the application too.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        Try
            Dim Request As HttpWebRequest = WebRequest.Create(apiurl)
            Request.Accept = "application/json"
            Request.Method = "POST"
            Dim data As Byte() = Encoding.ASCII.GetBytes(jsonData)
            Request.ContentType = "application/json"
            ' ContentLength is the byte count of the encoded body and must be set before the
            ' request stream is opened.
            Request.ContentLength = data.Length
            Using requestStream = Request.GetRequestStream()
                requestStream.Write(data, 0, data.Length)
            End Using
            Dim Resp As WebResponse = Request.GetResponse()
            Dim Reply As String = New StreamReader(Resp.GetResponseStream()).ReadToEnd()
            Resp.Close() ' Mono frees the connection only on Close
            Dim Res As EinvoiceResultModel = JsonConvert.DeserializeObject(Of EinvoiceResultModel)(Reply)
            ' Data is itself a JSON string, so it is deserialized a second time into
            ' EinvoiceResultData.
            If Convert.ToInt32(Res.Status) = 1 Then
                Dim D As EinvoiceResultData = JsonConvert.DeserializeObject(Of EinvoiceResultData)(Res.Data)
                K.UPDATEECRNOTE(Billno, Bdt, D.Irn, D.SignedQRCode, D.AckNo, CDate(D.AckDt), D.SignedInvoice, "service_user", "YOUR_SERVICE_PASSWORD", m_Constring)
                s = "Uploaded"
            Else
                ' Removing backslashes unescapes the quoted JSON in the reply so the error text is
                ' readable in the message box.
                s = Reply.Replace("\", "")
            End If
        Catch ex As WebException
            ' ProtocolError means the server answered with a non-success HTTP status. That code's
            ' name, such as BadRequest, is reported, and its response is closed. Other failures
            ' report the WebException status name instead.
            If ex.Status = WebExceptionStatus.ProtocolError Then
                s = "Some error occured: " & DirectCast(ex.Response, HttpWebResponse).StatusCode.ToString()
                ex.Response.Close()
            Else
                s = "Some error occured: " & ex.Status.ToString()
            End If
        End Try
        Return s
    End Function
    Private Sub CmbFirm_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CmbFirm.Validating
        Dim dts As New DataSet
        Dim adpt As New SqlDataAdapter("select FM_CLIENTID,FM_CLIENTHASH,FM_ST FROM FIRM with (nolock) where FM_COD=@cod", New SqlConnection(m_Constring))
        ' The firm code is the single character at position 52 of the combo's displayed text.
        adpt.SelectCommand.Parameters.AddWithValue("@cod", Mid(CmbFirm.Text, 52, 1))
        adpt.Fill(dts)
        ' The fields are cleared first, so a firm with no row cannot reuse the previous firm's
        ' credentials.
        ClientId = "" : ClientHash = "" : ClientGstn = ""
        If dts.Tables(0).Rows.Count > 0 Then
            ClientId = RnullS(dts.Tables(0).Rows(0).Item("fm_clientid"))
            ClientHash = RnullS(dts.Tables(0).Rows(0).Item("fm_clienthash"))
            ClientGstn = RnullS(dts.Tables(0).Rows(0).Item("fm_st"))
        Else
            ' Cancelling keeps focus on the combo until a firm found in FIRM is chosen.
            e.Cancel = True
        End If
    End Sub
    Private Sub BtnBarclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBarclose.Click
        Me.Close()
    End Sub
End Class
