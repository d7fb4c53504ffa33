' GST e-invoice service stand-in (not the real service). It listens on 127.0.0.1 at the settings' Port
' and answers the posts the program makes to m_Eurl, from the request:
'   /e2e_gsp_generate  an EinvoiceRootModel: IRN = SHA-256 hex of seller GSTIN, financial year, document
'                      type and number (as the IRN is defined); AckNo and AckDt; SignedInvoice and
'                      SignedQRCode, JWT-shaped (base64url header.payload.signature)
'   /e2e_gsp_cancel    a CancelEinvoiceModel: cancels an IRN it issued, refuses any other
' Replies are {"Status":"1","Data":"<json>"} or {"Status":"0","ErrorDetails":[{ErrorCode,ErrorMessage}]}.
' What it issued is kept in memory while it runs.
'   dotnet EInvoice.dll [--settings <path>]   (default: einvoice.settings beside the project)
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.Json
Imports System.Text.Json.Nodes

Module Program
    ' IRN -> "ACT" or "CNL"
    ReadOnly Issued As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    ReadOnly Key As Byte() = Encoding.ASCII.GetBytes("einvoice stand-in key")
    ReadOnly Opts As New JsonSerializerOptions With {.Encoder = Encodings.Web.JavaScriptEncoder.UnsafeRelaxedJsonEscaping}

    Sub Main(args As String())
        Dim settingsFile = If(args.Length > 1 AndAlso args(0) = "--settings", args(1), Path.Combine(AppContext.BaseDirectory, "einvoice.settings"))
        If Not File.Exists(settingsFile) Then settingsFile = "einvoice.settings"
        Dim port = File.ReadAllLines(settingsFile).First(Function(l) l.StartsWith("Port=")).Substring(5).Trim()
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("e-invoice stand-in on 127.0.0.1:" & port)
        While True
            Dim ctx = listener.GetContext()
            Dim reply As String, status = 200
            Try
                Dim body = New StreamReader(ctx.Request.InputStream).ReadToEnd()
                Select Case ctx.Request.Url.AbsolutePath.ToLowerInvariant()
                    Case "/e2e_gsp_generate" : reply = Generate(JsonNode.Parse(body))
                    Case "/e2e_gsp_cancel" : reply = Cancel(JsonNode.Parse(body))
                    Case Else : status = 404 : reply = Fail("404", "No such endpoint")
                End Select
            Catch ex As JsonException
                reply = Fail("5001", "Invalid JSON: " & ex.Message)
            End Try
            Console.WriteLine(ctx.Request.Url.AbsolutePath & " -> " & reply)
            Dim bytes = Encoding.UTF8.GetBytes(reply)
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = "application/json"
            ctx.Response.KeepAlive = False
            ctx.Response.ContentLength64 = bytes.Length
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        End While
    End Sub

    Function Generate(req As JsonNode) As String
        Dim doc = req?("docs")
        Dim seller = Str(doc?("SellerDtls")?("Gstin"))
        Dim typ = Str(doc?("DocDtls")?("Typ")), no = Str(doc?("DocDtls")?("No")), dt = Str(doc?("DocDtls")?("Dt"))
        Dim docDate As Date
        If seller = "" OrElse typ = "" OrElse no = "" OrElse Not Date.TryParseExact(dt, "dd/MM/yyyy", Nothing, Globalization.DateTimeStyles.None, docDate) Then
            Return Fail("5002", "Seller GSTIN, document type, number and date (dd/MM/yyyy) are required")
        End If
        Dim fy = If(docDate.Month >= 4, docDate.Year, docDate.Year - 1)
        Dim irn = Convert.ToHexString(SHA256.HashData(Encoding.UTF8.GetBytes(seller & fy & "-" & ((fy + 1) Mod 100).ToString("00") & typ & no))).ToLowerInvariant()
        ' A cancelled IRN may be issued again here, as only ACT counts as a duplicate; the real
        ' service does not let a cancelled document number be reported again.
        If Issued.ContainsKey(irn) AndAlso Issued(irn) = "ACT" Then Return Fail("2150", "Duplicate IRN")
        Issued(irn) = "ACT"
        Dim ackNo = (Convert.ToUInt64(irn.Substring(0, 15), 16) Mod 1000000000000000UL).ToString("000000000000000")
        Dim ackDt = Now.ToString("yyyy-MM-dd HH:mm:ss")
        Dim items = TryCast(doc("ItemList"), JsonArray)
        Dim qr As New JsonObject From {
            {"SellerGstin", seller}, {"BuyerGstin", Str(doc("BuyerDtls")?("Gstin"))}, {"DocNo", no}, {"DocTyp", typ}, {"DocDt", dt},
            {"TotInvVal", doc("ValDtls")?("TotInvVal")?.DeepClone()}, {"ItemCnt", If(items Is Nothing, 0, items.Count)},
            {"MainHsnCode", If(items Is Nothing OrElse items.Count = 0, "", Str(items(0)("HsnCd")))}, {"Irn", irn}, {"IrnDt", ackDt}}
        ' The e-way bill fields are always null here; the real service fills them when the request
        ' also asks for an e-way bill.
        Dim data As New JsonObject From {
            {"AckNo", ackNo}, {"AckDt", ackDt}, {"Irn", irn}, {"SignedInvoice", Jwt(doc.ToJsonString(Opts))},
            {"SignedQRCode", Jwt(qr.ToJsonString(Opts))}, {"Status", "ACT"}, {"EwbNo", Nothing}, {"EwbDt", Nothing}, {"EwbValidTill", Nothing}}
        Return New JsonObject From {{"Status", "1"}, {"Data", data.ToJsonString(Opts)}}.ToJsonString(Opts)
    End Function

    Function Cancel(req As JsonNode) As String
        Dim irn = Str(req?("docs")?("Irn")), reason = Str(req?("docs")?("Reason_Code"))
        If Not {"1", "2", "3", "4"}.Contains(reason) Then Return Fail("2267", "Invalid cancellation reason")
        If Not Issued.ContainsKey(irn) Then Return Fail("2148", "Requested IRN data is not available")
        If Issued(irn) <> "ACT" Then Return Fail("9999", "Invoice is not active")
        ' No time limit applies here; the real service refuses to cancel more than 24 hours after
        ' the IRN was generated.
        Issued(irn) = "CNL"
        Dim data As New JsonObject From {{"Irn", irn}, {"CancelDate", Now.ToString("yyyy-MM-dd HH:mm:ss")}}
        Return New JsonObject From {{"Status", "1"}, {"Data", data.ToJsonString(Opts)}}.ToJsonString(Opts)
    End Function

    Function Fail(code As String, message As String) As String
        Dim err As New JsonObject From {{"ErrorCode", code}, {"ErrorMessage", message}}
        Return New JsonObject From {{"Status", "0"}, {"ErrorDetails", New JsonArray(err)}, {"Data", Nothing}}.ToJsonString(Opts)
    End Function

    ' A JWT-shaped text: base64url(header).base64url({"data":payload,"iss":...}).base64url(HMAC-SHA256)
    Function Jwt(payload As String) As String
        Dim head = B64(Encoding.UTF8.GetBytes("{""alg"":""HS256"",""typ"":""JWT""}"))
        Dim body = B64(Encoding.UTF8.GetBytes(New JsonObject From {{"data", payload}, {"iss", "NIC stand-in"}}.ToJsonString(Opts)))
        ' The real service signs with RS256 under its own RSA key, not with HMAC under a fixed
        ' key.
        Return head & "." & body & "." & B64(HMACSHA256.HashData(Key, Encoding.ASCII.GetBytes(head & "." & body)))
    End Function

    Function B64(b As Byte()) As String
        Return Convert.ToBase64String(b).TrimEnd("="c).Replace("+"c, "-"c).Replace("/"c, "_"c)
    End Function

    Function Str(n As JsonNode) As String
        Return If(n Is Nothing, "", n.ToString().Trim())
    End Function
End Module
