' A Windows Forms screen that lists credit notes holding an e-invoice IRN, lets the user tick
' rows, and asks an e-invoice gateway to cancel each ticked one. Refresh fills the form-level Dt
' through BarcodedataFn, and Print_Barcode copies it into a grid table with a Select column.
' BtnPrint_Click builds one JSON cancel request per ticked row and sends it through
' CancelEinvoice. On success, CancelEinvoice marks the record through ClassServer, and the list is
' then reloaded. Firm credentials come from CmbFirm validation; if they are empty, global values
' are used instead.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Imports Newtonsoft.Json
Public Class ECRNCancel
    Dim Barcodedata As New ClassBarcode
    Dim BarcodedataFn As New ClassBarcodeFn
    Dim Prodata As New ClassProduct
    Dim ProdataFn As New ClassProductFn
    ''' <summary>
    ''' Source rows for the grid: handed to GeteCRNheadforCancel by the refresh handler and read as
    ''' Me.Dt by Print_Barcode, whose local Dt shadows it.
    ''' </summary>
    Dim Dt As DataTable
    Dim oWrite As StreamWriter
    Dim dvar(200)
    Dim Tout As Double = 0
    Dim Days As Integer = 0
    Dim Nob As Integer = 0
    Dim Dept As Integer
    Dim Nocopy As Integer
    ''' <summary>
    ''' Filled by CmbFirm_Validating; when a value is empty, BtnPrint_Click falls back to the
    ''' matching global m_ value.
    ''' </summary>
    Dim ClientId, ClientHash, ClientGstn As String
    Private Sub Barcode_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.WindowState = FormWindowState.Maximized

    End Sub
    Private Sub Barcode_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Turning off auto-validation lets the form close even when CmbFirm_Validating would
        ' cancel for an unknown firm.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub
    Private Sub Barcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' The default button is No, so pressing Enter on the prompt keeps the form open.
            If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then Me.Close() Else Exit Sub
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter acts as Tab except on buttons and the grid, where it keeps its normal action.
            If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Then
            Else
                SendKeys.Send("{tab}")
            End If
        End If
    End Sub
    Private Sub Barcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ";" Then e.KeyChar = ""
    End Sub
    Private Sub Barcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Mainform.ToolStripStatusLabel2.Text = ""
        Me.Size = Screen.PrimaryScreen.WorkingArea.Size
        FraBarcode.Width = Me.Width - 20
        FraBarcode.Height = Me.Height - 125
        DgBarcode.Width = Me.Width - 20
        DgBarcode.Height = Me.Height - 200
        Dim objcls As ClassServer
        Dim Dt As New DataSet
        Dim dr As DataRow
        objcls = New ClassServer
        Call GetFirm(CmbFirm)
        CmbFirm.SelectedIndex = 0
        Dt = objcls.Get_months("service_user", "YOUR_SERVICE_PASSWORD", m_Constring)
        ' Index 0 is "Today" and index 1 is "Current Month", followed by month names; both the
        ' refresh and cancel handlers pick tables by these positions.
        CmbMth.Items.Clear()
        CmbMth.Items.Add("Today")
        CmbMth.Items.Add("Current Month")
        For Each dr In Dt.Tables(0).Rows
            CmbMth.Items.Add(RnullS(dr("m_nm")))
        Next
        CmbMth.SelectedIndex = 0
    End Sub
    Private Sub AlteaPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub

    Private Sub txtcode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Print_Barcode()
        FraBarcode.Visible = True
        Dim Dt As New DataTable
        Dim sTemplateBarcode As String = ""
        Dim Constring As String = ""
        Dim objcls As New ClassServer
        Dim CmpName As String = ""
        Dim CmpAdd As String = ""
        Dim cn As New SqlConnection
        Dim da As SqlDataAdapter = New SqlDataAdapter
        Dim ds As DataSet = New DataSet
        Dim Query, Query1, Query2 As String
        Query = ""
        Query1 = ""
        Dim Temp As String = ""
        DgBarcode.Refresh()
        Dt = New DataTable
        Dt.Columns.Add(New DataColumn("CrNo", GetType(String)))
        Dt.Columns.Add(New DataColumn("CrDate", GetType(String)))
        Dt.Columns.Add(New DataColumn("Party", GetType(String)))
        Dt.Columns.Add(New DataColumn("Amount", GetType(String)))
        Dt.Columns.Add(New DataColumn("Qrid", GetType(String)))
        Dt.Columns.Add(New DataColumn("irn", GetType(String)))

        Dim dr As DataRow
        For Each dr In Me.Dt.Rows
            ' Each source row becomes one grid row: the date is set to yyyy-MM-dd and the net
            ' amount goes through TransformN. The row id and the IRN ride along in columns hidden
            ' below.
            Dt.Rows.Add(RnullS(dr("s_no")), Format(dr("s_dt"), "yyyy-MM-dd"), RnullS(dr("s_nm")), TransformN(rnull(dr("s_net")), 10, 2, True, ""), rnull(dr("qr_id")), RnullS(dr("qr_Irn")))
        Next
        DgBarcode.EnableHeadersVisualStyles = False
        DgBarcode.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgBarcode.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        Dim col As DataColumn

        ' Select is added before binding (Mono's grid shows no column added to a table already
        ' bound), as the last grid column. Its default of False means a reloaded list starts with
        ' nothing ticked.
        col = New DataColumn("Select")
        col.DataType = System.Type.GetType("System.Boolean")
        col.DefaultValue = False
        Dt.Columns.Add(col)
        DgBarcode.DataSource = Dt
        ' Qrid and irn stay in the table although hidden, because BtnPrint_Click reads them by
        ' column name.
        With DgBarcode.Columns
            .Item("Qrid").Visible = False
            .Item("irn").Visible = False
            .Item("Party").Width = 250
        End With
    
    End Sub
    Private Sub FraBarcode_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FraBarcode.Enter
    End Sub
    ''' <summary>
    ''' Scans from row R for the first CrNo that equals the trimmed search text, then selects that
    ''' row's Party cell and makes it current; errors are swallowed, so a bad search does nothing.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Try
            Dim Found As Integer = 0
            For i As Integer = R To DgBarcode.Rows.Count - 1
                If Trim(RnullS(DgBarcode.Rows(i).Cells("CrNo").Value)) = Trim(Txtsrch.Text) Then
                    DgBarcode.Rows(i).Cells(2).Selected = True
                    Application.DoEvents()
                    DgBarcode.CurrentCell = DgBarcode.Rows(i).Cells(2)
                    Found = 1
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub
    Private Sub View_Bill(ByVal Billno As String, ByVal Bdt As String, ByVal Typ As String, ByVal Opt As String, ByVal Hd As String, ByVal Un As String, ByVal Id As Double, ByVal Irn As String, ByVal Qrcode As String)

    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim ds As New DataSet
        Dim Dt As DataTable
        Dim obj As New ClassServer
        Dim Irn As String
        Dim Qrcode, CDNtype, QBillno, QBilldt As String
        Dim SaleTable, InvTable As String
        Dim rowno, colno As Integer
        Dim Accode As Integer = 0
        colno = 0
        rowno = 0
        Dim val As New EinvoiceRootModel ' Sales Model Class
        Dim val1 As New EinvoiceRoot1Model     ' Items Listing Model Class
        Dim ob As New List(Of ItemListModel)
        Dt = New DataTable
        Dim jsonData, apicallurl, Result As String
        ' Month choice maps to tables: Today gives SAL/inv, Current Month gives SALESMON/invdat,
        ' and any other entry names month tables in m_mthbase. For example, an entry "APR" gives
        ' m_mthbase & ".DBO.SALAPR".
        If CmbMth.SelectedIndex = 0 Then
            SaleTable = "SAL"
            InvTable = "inv"
        ElseIf CmbMth.SelectedIndex = 1 Then
            SaleTable = "SALESMON"
            InvTable = "invdat"
        Else
            SaleTable = m_mthbase & ".DBO.SAL" & CmbMth.Text
            InvTable = m_mthbase & ".DBO.INV" & CmbMth.Text
        End If

        For i As Integer = 0 To DgBarcode.Rows.Count - 1
            ' Rows with an empty CrDate cell (column 1) are skipped; of the rest, only ticked rows
            ' are sent.
            If Len(Trim(RnullS(DgBarcode.Item(1, i).Value))) <> 0 Then
                If RnullS(DgBarcode.Rows(i).Cells("Select").Value) = True Then
                    Dim postdata = New CancelEinvoiceModel
                    ' Firm-specific credentials from CmbFirm win; otherwise the global ones are
                    ' used.
                    postdata.client_id = IIf(ClientId <> "", ClientId, m_clientId)
                    postdata.client_hash = IIf(ClientHash <> "", ClientHash, m_ClientHash)
                    postdata.gstin = IIf(ClientGstn <> "", ClientGstn, m_Gstin)
                    postdata.sup_gstin = ""
                    postdata.ip_addr = "192.168.1.1"
                    postdata.environment = m_Stage
                    Dim rootdata = New CancelRoot1Model
                    ' Every request carries reason code "1" and the IRN from the hidden irn
                    ' column.
                    rootdata.Reason_Code = "1"
                    rootdata.Irn = RnullS(DgBarcode.Rows(i).Cells("irn").Value)
                    postdata.docs = rootdata
                    jsonData = JsonConvert.SerializeObject(postdata)
                    ' The hidden Qrid value is passed so that a successful cancel updates that
                    ' record.
                    Result = CancelEinvoice(jsonData, m_Eurl & "/e2e_gsp_cancel", rnull(DgBarcode.Rows(i).Cells("Qrid").Value))
                    ' Any failure is shown for that row, and the loop goes on to the next ticked
                    ' row.
                    If Result <> "Cancelled" Then MessageBox.Show(Result)
                End If
            End If
        Next
        ' The list is rebuilt from the database once all requests have run.
        Call Button1_Click(Me, Nothing)
    End Sub
    ''' <summary>
    ''' Posts the JSON to apiurl and returns "Cancelled" when the gateway Status is 1. Otherwise it
    ''' returns the response body or a "Some error occured" text. Only WebException is caught, so
    ''' other errors, such as an unreadable response, reach the caller.
    ''' </summary>
    Public Function CancelEinvoice(ByVal jsonData As String, apiurl As String, Id As Double) As String
        Dim obj As New ClassServer
        Dim Result As String = ""
        Dim response As HttpWebResponse = Nothing
        Dim ressucc As String = ""
        ' This sets the process-wide protocol by its numeric enum value, so it also applies to
        ' every later request in the process.
        System.Net.ServicePointManager.SecurityProtocol = CType(3072, System.Net.SecurityProtocolType)
        Try
            Dim request As HttpWebRequest = DirectCast(WebRequest.Create(apiurl), HttpWebRequest)
            request.Accept = "application/json"
            request.Method = "POST"
            Dim jsonBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(jsonData)
            request.ContentType = "application/json"
            ' ContentLength must equal the number of bytes written to the stream below.
            request.ContentLength = jsonBytes.Length
            Using dataStream As Stream = request.GetRequestStream()
                dataStream.Write(jsonBytes, 0, jsonBytes.Length)
            End Using
            response = DirectCast(request.GetResponse(), HttpWebResponse)
            Dim res As String
            Using reader As New StreamReader(response.GetResponseStream())
                res = reader.ReadToEnd()
            End Using
            response.Close() ' Mono frees the connection only on Close

            Dim ju = JsonConvert.DeserializeObject(Of EinvoiceResultModel)(res)
            If (Convert.ToInt32(ju.Status) = 1) Then
                Result = "Cancelled"
                ' The outcome of the database update is kept in ressucc but does not change the
                ' returned "Cancelled".
                ressucc = obj.CANCELECRN(m_Constring, Id, 9, "SERVICE_USER", "SERVICE_PASSWORD")
            Else
                ' Backslashes are stripped so that escaped JSON reads plainly in the message box.
                Dim Res1 As String = res.Replace("\", "")
                Result = Res1
            End If
        Catch exception__1 As WebException
            ' ProtocolError means the server answered with a failing HTTP status, so that code is
            ' reported. Other statuses, such as a timeout, are reported by the WebExceptionStatus
            ' name.
            If exception__1.Status = WebExceptionStatus.ProtocolError Then
                response = DirectCast(exception__1.Response, HttpWebResponse)
                Result = "Some error occured: " + response.StatusCode.ToString()
                response.Close()
            Else
                Result = "Some error occured: " + exception__1.Status.ToString()
            End If
        End Try
        Return Result
    End Function
    Private Sub BtnBarclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBarclose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Ticks or clears Select on every grid row, following the checkbox.
    ''' </summary>
    Private Sub ChkSel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSel.CheckedChanged
        Dim row As DataGridViewRow
        For Each row In DgBarcode.Rows
            If ChkSel.Checked = True Then row.Cells("Select").Value = True Else row.Cells("Select").Value = False
        Next

    End Sub
    Private Sub DgBarcode_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DgBarcode.MouseClick
        If DgBarcode.CurrentRow Is Nothing Then Exit Sub
        ' A click anywhere in the grid flips Select for the current row.
        If DgBarcode.Rows(DgBarcode.CurrentRow.Index).Cells("Select").Value = True Then DgBarcode.Rows(DgBarcode.CurrentRow.Index).Cells("Select").Value = False Else DgBarcode.Rows(DgBarcode.CurrentRow.Index).Cells("Select").Value = True

    End Sub
    ''' <summary>
    ''' Loads credit notes from the date in DtpFr, using the same month-to-table mapping as the
    ''' cancel handler, then rebinds the grid.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        lblMsg.Text = ""
        lblMsg.Refresh()
        Dim SaleTable As String
        If CmbMth.SelectedIndex = 0 Then
            SaleTable = "SAL"
        ElseIf CmbMth.SelectedIndex = 1 Then
            SaleTable = "SALESMON"
        Else
            SaleTable = m_mthbase & ".DBO.SAL" & CmbMth.Text
        End If
        Call BarcodedataFn.GeteCRNheadforCancel(Format(DtpFr.Value, "yyyy-MM-dd"), SaleTable, Dt)
        Print_Barcode()
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call Search(0)
    End Sub

    Private Sub CmbFirm_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CmbFirm.Validating
        Dim da As SqlDataAdapter
        Dim ds As DataSet = New DataSet
        Dim cn As New SqlConnection(m_Constring)
        da = New SqlDataAdapter("select FM_CLIENTID,FM_CLIENTHASH,FM_ST FROM FIRM with (nolock) where FM_COD=@FmCod", cn)
        ' The firm code is the single character at position 52 of the combo text (Mid is 1-based).
        da.SelectCommand.Parameters.AddWithValue("@FmCod", Mid(CmbFirm.Text, 52, 1))
        If IsNothing(da) = False Then
            ds = New DataSet
            da.Fill(ds)
            da.Dispose()
        End If
        ' The credentials are cleared first, so a firm with no row never keeps the previous firm's
        ' values.
        ClientId = ""
        ClientHash = ""
        ClientGstn = ""
        If ds.Tables(0).Rows.Count > 0 Then
            ClientId = RnullS(ds.Tables(0).Rows(0).Item("fm_clientid"))
            ClientHash = RnullS(ds.Tables(0).Rows(0).Item("fm_clienthash"))
            ClientGstn = RnullS(ds.Tables(0).Rows(0).Item("fm_st"))
        Else
            ' With no matching firm, validation is cancelled and focus stays on the combo.
            e.Cancel = True
        End If

    End Sub

End Class
