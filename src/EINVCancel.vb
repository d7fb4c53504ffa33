' Lists e-invoices for a chosen date and sales period, lets the user tick some, and asks an
' e-invoice gateway to cancel each ticked invoice by its IRN. The refresh button picks a sales
' table from the period combo, GeteinvheadforCancel fills the form-level Dt, and Print_Barcode
' copies it into a display table with a Select column bound to the grid. BtnPrint_Click builds one
' cancel request per ticked row, serialises it to JSON and posts it through CancelEinvoice, which
' records a success in the database. It then reloads the list. The gateway credentials come from
' the firm chosen in CmbFirm and fall back to global values when that firm gave none.
Imports System.Data.SqlClient
Imports System.IO
Imports Newtonsoft.Json
Imports System.Text
Imports System.Net

Public Class EINVCancel
  Dim Barcodedata As New ClassBarcode
  Dim BarcodedataFn As New ClassBarcodeFn
  Dim Prodata As New ClassProduct
  Dim ProdataFn As New ClassProductFn
  ''' <summary>
  ''' Filled by GeteinvheadforCancel during a refresh and read by Print_Barcode, which has to reach
  ''' it as Me.Dt because its own local Dt hides this field.
  ''' </summary>
  Dim Dt As DataTable
  Dim oWrite As StreamWriter
  Dim dvar() As Object = New Object(200) {}
  Dim Tout As Double = 0
  Dim Days As Integer = 0
  Dim Nob As Integer = 0
  Dim Dept As Integer
  Dim Nocopy As Integer
  ''' <summary>
  ''' Set by CmbFirm_Validating. An empty value makes BtnPrint_Click use the matching global
  ''' m_clientId, m_ClientHash or m_Gstin instead.
  ''' </summary>
  Dim ClientId As String
  Dim ClientHash As String
  Dim ClientGstn As String
  Private Sub Barcode_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    Me.WindowState = FormWindowState.Maximized
  End Sub

  Private Sub Barcode_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Me.AutoValidate = Windows.Forms.AutoValidate.Disable
    Me.Dispose()
  End Sub
  Private Sub Barcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    If e.KeyCode = Keys.Escape Then
      If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
        Me.Close()
      Else
        Exit Sub
      End If

    ElseIf e.KeyCode = Keys.Enter Then
      ' Enter acts as Tab for ordinary fields, but on a button or the grid it is left to do its
      ' usual job.
      If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Then Exit Sub
      SendKeys.Send("{tab}")
    End If
  End Sub
  Private Sub Barcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    ' Replacing the character with Chr(0) swallows any semicolon typed while the form handles the
    ' key.
    If e.KeyChar = ";" Then e.KeyChar = Chr(0)
  End Sub
  Private Sub Barcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Mainform.ToolStripStatusLabel2.Text = ""
    Me.Size = Screen.PrimaryScreen.WorkingArea.Size
    FraBarcode.Width = Me.Width - 20
    FraBarcode.Height = Me.Height - 125
    DgBarcode.Width = Me.Width - 20
    DgBarcode.Height = Me.Height - 200
    Dim dts As New DataSet, B As ClassServer = New ClassServer
    GetFirm(CmbFirm)
    ' Setting index 0 requires GetFirm to have added at least one firm, otherwise the assignment
    ' throws.
    CmbFirm.SelectedIndex = 0
    dts = B.Get_months("service_user", "YOUR_SERVICE_PASSWORD", m_Constring)
    CmbMth.Items.Clear()
    ' Indexes 0 and 1 are fixed, and later entries are month names. Both Button1_Click and
    ' BtnPrint_Click branch on these positions.
    CmbMth.Items.Add("Today")
    CmbMth.Items.Add("Current Month")
    For Each r As DataRow In dts.Tables(0).Rows
      CmbMth.Items.Add(RnullS(r!m_nm))
    Next
    CmbMth.SelectedIndex = 0
  End Sub

  Private Sub AlteaPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

  End Sub

  Private Sub txtcode_TextChanged(sender As System.Object, e As System.EventArgs)
    
  End Sub
  Private Sub Print_Barcode()
    FraBarcode.Visible = True
    Dim Q As String = "", constring As String
    Dim K As New ClassServer
    Dim Dt As New DataTable, ProdQ As String = ""
    Dim cnt As SqlConnection = New SqlConnection
    Dim adpt As SqlDataAdapter = New SqlDataAdapter
    Dim ds As New DataSet
    Dim MK As String = ""
    Dim SR As String = ""
    Dim MdhCode As String = ""
    Dim ItemCode As String = ""
    DgBarcode.Refresh()
    Dt = New DataTable
    Dt.Columns.Add(New DataColumn("CrNo", GetType(String)))
    Dt.Columns.Add(New DataColumn("CrDate", GetType(String)))
    Dt.Columns.Add(New DataColumn("Party", GetType(String)))
    Dt.Columns.Add(New DataColumn("Amount", GetType(String)))
    Dt.Columns.Add(New DataColumn("Qrid", GetType(String)))
    Dt.Columns.Add(New DataColumn("irn", GetType(String)))
    ' Rows are copied as strings: the number, the date as yyyy-MM-dd, the party, the net amount
    ' formatted by TransformN, the id and the IRN.
    For Each r1 As DataRow In Me.Dt.Rows
      Dt.Rows.Add(RnullS(r1!s_no), Format(r1!s_dt, "yyyy-MM-dd"), RnullS(r1!s_nm), TransformN(rnull(r1!s_net), 10, 2, True, ""), rnull(r1!qr_id), RnullS(r1!qr_Irn))
    Next
    DgBarcode.EnableHeadersVisualStyles = False
    DgBarcode.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
    DgBarcode.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
    Dim newColumn As DataColumn = New DataColumn("Select")
    newColumn.DataType = System.Type.GetType("System.Boolean")
    newColumn.DefaultValue = False
    ' The rows already in the table take its DefaultValue, so every invoice starts unticked. It is
    ' added before binding: Mono's grid shows no column added to a table already bound.
    Dt.Columns.Add(newColumn)
    DgBarcode.DataSource = Dt
    With DgBarcode.Columns
      ' These hidden columns still hold the id and IRN that BtnPrint_Click sends to the gateway.
      .Item("Qrid").Visible = False
      .Item("irn").Visible = False
      .Item("Party").Width = 250
    End With
  End Sub

  Private Sub FraBarcode_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FraBarcode.Enter
    
  End Sub
  ''' <summary>
  ''' Starts at row R and moves to the first row whose trimmed CrNo equals the trimmed search text,
  ''' then selects and focuses its Party cell. For example, Search(0) with "105" lands on the first
  ''' row whose number trims to "105". Any exception is swallowed, so a failed search changes
  ''' nothing.
  ''' </summary>
  Private Sub Search(ByVal R As Integer)
    Try
      Dim I, A As Integer
      For I = R To DgBarcode.Rows.Count - 1
        If Trim(RnullS(DgBarcode.Rows(I).Cells("CrNo").Value)) = Trim(Txtsrch.Text) Then
          DgBarcode.Rows(I).Cells(2).Selected = True
          System.Windows.Forms.Application.DoEvents()
          DgBarcode.CurrentCell = DgBarcode.Rows(I).Cells(2)
          A = 1
          Exit For
        End If
      Next
    Catch ex As Exception
    End Try
  End Sub
  Private Sub View_Bill(ByVal Billno As String, ByVal Bdt As String, ByVal Typ As String, ByVal Opt As String, ByVal Hd As String, ByVal Un As String,
                 ByVal Id As Double, ByVal Irn As String, ByVal Qrcode As String)
  End Sub
  Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
    Dim ds As New DataSet, K As New ClassServer
    Dim ordinal As Integer = 0, MaxRow As Integer = 0, I As Integer = 0, H As Integer = 0, A As Integer = 0
    Dim EinvoiceRoot As EinvoiceRootModel = New EinvoiceRootModel()
    Dim EinvoiceRoot1 As EinvoiceRoot1Model = New EinvoiceRoot1Model()
    Dim EinvoiceItemList As List(Of ItemListModel) = New List(Of ItemListModel)()
    Dim dt As New DataTable
    Dim Tbl As String, Fld As String
    If CmbMth.SelectedIndex = 0 Then
      Tbl = "SAL"
      Fld = "inv"
    ElseIf CmbMth.SelectedIndex = 1 Then
      Tbl = "SALESMON"
      Fld = "invdat"
    Else
      Tbl = m_MthBase + ".DBO.SAL" + CmbMth.Text
      Fld = m_MthBase + ".DBO.INV" + CmbMth.Text
    End If
    For I = 0 To DgBarcode.Rows.Count - 1
      ' Rows with a blank CrDate cell are passed over.
      If Len(Trim(RnullS(DgBarcode.Item(1, I).Value))) <> 0 Then
        ' Only rows whose Select cell reads as true are cancelled.
        If RnullS(DgBarcode.Rows(I).Cells("Select").Value) Then


          Dim Cancel As CancelEinvoiceModel = New CancelEinvoiceModel()
          ' Firm-specific credentials win when validation found them.
          Cancel.client_id = IIf(ClientId <> "", ClientId, m_clientId)
          Cancel.client_hash = IIf(ClientHash <> "", ClientHash, m_ClientHash)
          Cancel.gstin = IIf(ClientGstn <> "", ClientGstn, m_Gstin)
          Cancel.sup_gstin = ""
          Cancel.ip_addr = "192.168.1.1"
          Cancel.environment = m_Stage
          Dim CancelD As CancelRoot1Model = New CancelRoot1Model()
          CancelD.Reason_Code = "1"
          CancelD.Irn = RnullS(DgBarcode.Rows(I).Cells("irn").Value)
          Cancel.docs = CancelD
          Dim resultJson As String = JsonConvert.SerializeObject(Cancel)
          ' The hidden Qrid value goes along as the id that CancelEinvoice marks in the database
          ' once the gateway accepts.
          Dim ress As String = CancelEinvoice(resultJson, m_Eurl + "/e2e_gsp_cancel", (rnull(DgBarcode.Rows(I).Cells("Qrid").Value)))
          ' A success shows nothing, and each failure shows its own message box, so several ticked
          ' rows can raise several boxes.
          If ress <> "Cancelled" Then MessageBox.Show(ress)
        End If
      End If
    Next
    ' Reloads the list through the refresh handler, so invoices just cancelled show their new
    ' state.
    Button1_Click(Me, Nothing)
  End Sub
  ''' <summary>
  ''' Returns "Cancelled" when the gateway reports Status 1; BtnPrint_Click tests for that exact
  ''' string. Otherwise it returns the response body with backslashes removed, or a "Some error
  ''' occured" text for a web failure.
  ''' </summary>
  Public Function CancelEinvoice(jsonData As String, apiurl As String, Id As Double) As String
    Dim ss As String, s As String = ""
    Dim K As New ClassServer
    s = ""
    Dim httpResponse As HttpWebResponse = Nothing
    ' This sets the protocol for the whole process, not just this request.
    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

    Try
      Dim httpWebRequest As HttpWebRequest = WebRequest.Create(apiurl)
      httpWebRequest.Accept = "application/json"
      httpWebRequest.Method = "POST"
      Dim data As Byte() = Encoding.ASCII.GetBytes(jsonData)
      httpWebRequest.ContentType = "application/json"
      ' ContentLength must equal the byte count written below, so it is taken from the encoded
      ' array rather than the string.
      httpWebRequest.ContentLength = data.Length

      Using requestStream = httpWebRequest.GetRequestStream()
        requestStream.Write(data, 0, data.Length)
      End Using

      httpResponse = httpWebRequest.GetResponse()

      Dim responseDetail As String
      Using reader As New StreamReader(httpResponse.GetResponseStream())
        responseDetail = reader.ReadToEnd()
      End Using
      httpResponse.Close() ' Mono frees the connection only on Close
      Dim responseList As EinvoiceResultModel = JsonConvert.DeserializeObject(Of EinvoiceResultModel)(responseDetail)

      ' Only Status 1 counts as accepted. The local record for Id is then updated with the value
      ' 9, and the result of that call is not checked.
      If Convert.ToInt32(responseList.Status) = 1 Then

        s = "Cancelled"
        ss = K.CANCELEINVOICE(m_Constring, Id, 9, "SERVICE_USER", "SERVICE_PASSWORD")

      Else
        ' Removing backslashes makes JSON-escaped quotes in the gateway's reply readable in the
        ' message box.
        Dim result As String = responseDetail.Replace("\", "")

        s = result
      End If


    Catch ex As WebException
      ' ProtocolError means the server answered with an HTTP error, so the message carries that
      ' code, for example "Some error occured: BadRequest". Timeouts and connection failures carry
      ' the WebExceptionStatus name instead.
      If ex.Status = WebExceptionStatus.ProtocolError Then
        httpResponse = DirectCast(ex.Response, HttpWebResponse)
        s = "Some error occured: " & httpResponse.StatusCode.ToString()
      Else

        s = "Some error occured: " & ex.Status.ToString()



      End If
    Finally
      ' Runs on every path, so a response taken from the exception is closed as well.
      If httpResponse IsNot Nothing Then httpResponse.Close()
    End Try
    Return s
  End Function
  Private Sub BtnBarclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBarclose.Click
    Me.Close()
  End Sub
  Private Sub ChkSel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSel.CheckedChanged
    Dim gridRow As DataGridViewRow
    ' Ticks or unticks every row to match the checkbox.
    For Each gridRow In DgBarcode.Rows
      If ChkSel.Checked = True Then
        gridRow.Cells("Select").Value = True
      Else
        gridRow.Cells("Select").Value = False
      End If
    Next
  End Sub
  Private Sub DgBarcode_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DgBarcode.MouseClick
    If DgBarcode.CurrentRow Is Nothing Then Exit Sub
    ' Any click on the grid flips the Select value of the current row.
    If DgBarcode.Rows(DgBarcode.CurrentRow.Index).Cells("Select").Value = True Then
      DgBarcode.Rows(DgBarcode.CurrentRow.Index).Cells("Select").Value = False
    Else
      DgBarcode.Rows(DgBarcode.CurrentRow.Index).Cells("Select").Value = True
    End If
  End Sub
  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
    Dim Mth As String
    lblMsg.Text = ""
    lblMsg.Refresh()
    If CmbMth.SelectedIndex = 0 Then
      Mth = "SAL"
    ElseIf CmbMth.SelectedIndex = 1 Then
      Mth = "SALESMON"
    Else
      ' A past month names a table in the month database. A month entry "APR" gives m_MthBase +
      ' ".DBO.SALAPR".
      Mth = m_MthBase + ".DBO.SAL" + CmbMth.Text
    End If
    ' Print_Barcode then reads the form-level Dt passed here, so the two calls must stay in this
    ' order.
    BarcodedataFn.GeteinvheadforCancel(Format(DtpFr.Value, "yyyy-MM-dd"), Mth, Dt)
    Print_Barcode()
  End Sub

  Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs)
  End Sub
  Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles Button1.Click
    Search(0)
  End Sub
  Private Sub CmbFirm_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CmbFirm.Validating
    Dim adpt As SqlDataAdapter
    Dim dts As New DataSet
    Dim Constring As String = m_Constring
    Dim Cnt As SqlConnection = New SqlConnection(Constring)
    adpt = New SqlDataAdapter("select FM_CLIENTID,FM_CLIENTHASH,FM_ST FROM FIRM with (nolock) where FM_COD=@cod", Cnt)
    ' The single character at position 52 of the firm text is used as the firm code.
    adpt.SelectCommand.Parameters.AddWithValue("@cod", Mid(CmbFirm.Text, 52, 1))
    If Not IsNothing(adpt) Then
      dts = New DataSet
      adpt.Fill(dts) : adpt.Dispose()
    End If
    ' Clearing first means a firm with no row leaves no stale credentials from an earlier choice.
    ClientId = "" : ClientHash = "" : ClientGstn = ""
    If dts.Tables(0).Rows.Count > 0 Then
      ClientId = RnullS(dts.Tables(0).Rows(0).Item("fm_clientid"))
      ClientHash = RnullS(dts.Tables(0).Rows(0).Item("fm_clienthash"))
      ClientGstn = RnullS(dts.Tables(0).Rows(0).Item("fm_st"))
    Else
      ' Cancelling validation keeps focus on the firm combo until a firm with a matching row is
      ' chosen.
      e.Cancel = True
    End If
  End Sub
End Class
