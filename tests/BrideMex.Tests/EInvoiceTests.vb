Imports Newtonsoft.Json

''' <summary>
''' The e-invoice screens from Mainform, against the GST e-invoice service stand-in (stubs/EInvoice) at
''' m_Eurl. The service methods that check the fixed service credentials (Get_months, GET_INVHEAD*,
''' GET_INVDET*, UPDATEEINVOICE, UPDATEECRNOTE, CANCELEINVOICE, CANCELECRN) refuse the values the
''' screens pass, so uploads and cancels reach the service but store nothing, and the lists they fill
''' stay empty; the prints and the e-way bill work. Each test makes its own bills with unique numbers.
''' </summary>
Public Class EInvoiceTests
    Private Shared Seq As Integer

    ' A bill (Head SALHEAD) or credit note (SRETHEAD) of today of one item of 100 + 18 GST to a new
    ' customer with GSTIN Tin; gives its number.
    Private Shared Function NewBill(Head As String, Det As String, Tin As String) As String
        Seq += 1
        Dim No As String = "E" & Format(Now, "HHmmssfff") & Seq
        Sql("INSERT INTO CUSMAS(CU_CODE,CU_COD,CU_NAME,CU_TIN,CU_NOCOPY) VALUES('" & No & "','" & No & "','BUYER " & No & "','" & Tin & "',1)")
        Sql("INSERT INTO " & Head & "(SH_NO,SH_TYP,SH_BRCOD,SH_DT,SH_CUCOD,SH_NAME,SH_AMT,SH_DISAMT,SH_TAX,SH_NET,SH_FTYP) VALUES('" & No & "','1','001','" & Format(Today, "yyyy-MM-dd") & "','" & No & "','BUYER " & No & "',100,0,18,118,0)")
        Sql("INSERT INTO " & Det & "(SD_SHID,SD_NO,SD_DT,SD_SNO,SD_PC,SD_QTY,SD_SRT,SD_DISAMT,SD_STPER,SD_TAXAMT,SD_AMT,SD_TOT,SD_SGSTAMT,SD_CGSTAMT,SD_IGSTAMT) SELECT SH_ID,SH_NO,SH_DT,1,'P1',1,100,0,18,18,100,118,9,9,0 FROM " & Head & " WHERE SH_NO='" & No & "'")
        Return No
    End Function

    ' What an upload stores for a bill (EINVQRC) or credit note (ECRNQRC): its IRN and signed QR text.
    Private Shared Sub NewIrn(Tbl As String, No As String)
        Sql("INSERT INTO " & Tbl & "(QR_BILLNO,QR_BDT,QR_IRN,QR_QRCOD,QR_ACKNO,QR_ACKDT,FLG) VALUES('" & No & "','" & Format(Today, "yyyy-MM-dd") & "','IRN" & No & "','eyJhbGciOiJIUzI1NiJ9.QR" & No & ".sig','1" & No.Substring(1) & "',GETDATE(),0)")
    End Sub

    Private Shared Function Printed(Pattern As String, Text As String) As Boolean
        Dim Folder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Print")
        Return IO.Directory.Exists(Folder) AndAlso IO.Directory.GetFiles(Folder, Pattern).Any(Function(P) IO.File.ReadAllText(P).Contains(Text))
    End Function

    ' The e-invoice document EINVUpload posts for bill No (INV) or ECRNUpload for a credit note (CRN).
    Private Shared Function Doc(Typ As String, No As String) As String
        Dim Root As New EinvoiceRootModel With {.client_id = m_clientId, .client_hash = m_ClientHash, .gstin = "32AABCB1234C1Z5", .ip_addr = "192.168.1.1"}
        Root.docs = New EinvoiceRoot1Model With {.Version = "1.1", .DocDtls = New DocDtlsModel With {.Typ = Typ, .No = No, .Dt = Format(Today, "dd/MM/yyyy")},
            .SellerDtls = New SellerDtlsModel With {.Gstin = "32AABCB1234C1Z5"}, .BuyerDtls = New BuyerDtlsModel With {.Gstin = "32AAACD5678E1Z2"},
            .ValDtls = New ValDtlsModel With {.AssVal = 100, .CgstVal = 9, .SgstVal = 9, .TotInvVal = 118}}
        Return JsonConvert.SerializeObject(Root)
    End Function

    ' The IRN the service gives a document: SHA-256 of seller GSTIN, financial year, type and number.
    Private Shared Function Irn(Typ As String, No As String) As String
        Dim Fy As Integer = Today.Year - If(Today.Month < 4, 1, 0)
        Dim Hash As Byte() = Security.Cryptography.SHA256.Create().ComputeHash(Text.Encoding.UTF8.GetBytes("32AABCB1234C1Z5" & Fy & "-" & ((Fy + 1) Mod 100).ToString("00") & Typ & No))
        Return String.Concat(Hash.Select(Function(B) B.ToString("x2")))
    End Function

    Private Shared Function CancelJson(Irn As String) As String
        Return JsonConvert.SerializeObject(New CancelEinvoiceModel With {.client_id = m_clientId, .gstin = m_Gstin, .docs = New CancelRoot1Model With {.Reason_Code = "1", .Irn = Irn}})
    End Function

    <Fact>
    Public Sub EInvoiceIsPrintedWithItsQr()
        Dim Main As Mainform = Login()
        Dim No As String = NewBill("SALHEAD", "SALDET", "32AAACD5678E1Z2")
        NewIrn("EINVQRC", No)
        Main.E_INVOICE.PerformClick()
        Dim F As EINV = Main.MdiChildren.OfType(Of EINV)().Last()
        F.ChkPrint.Checked = True
        F.BtnRefresh.PerformClick()
        For Each R As DataGridViewRow In F.DgBarcode.Rows
            R.Cells("Select").Value = (CStr(R.Cells("st_billno").Value) = No)
        Next
        F.BtnPrint.PerformClick()
        Assert.Equal("IRN" & No, Sql("SELECT QR_IRN FROM QRIMAGE WHERE QR_BILLNO='" & No & "'"))
        Assert.Equal(&H89, CType(Sql("SELECT QR_IMAGE FROM QRIMAGE WHERE QR_BILLNO='" & No & "'"), Byte())(0))
        Assert.Equal(1, CInt(Sql("SELECT FLG FROM EINVQRC WHERE QR_BILLNO='" & No & "'")))
        Assert.True(Printed("INVOICE1*", "{salesmon.S_NO} ='" & No & "'"))
    End Sub

    <Fact>
    Public Sub ECreditNoteIsPrintedWithItsQr()
        Dim Main As Mainform = Login()
        Dim No As String = NewBill("SRETHEAD", "SRETDET", "32AAACD5678E1Z2")
        NewIrn("ECRNQRC", No)
        Main.E_CRNOTE.PerformClick()
        Dim F As ECRNOTE = Main.MdiChildren.OfType(Of ECRNOTE)().Last()
        F.ChkPrint.Checked = True
        F.BtnRefresh.PerformClick()
        For Each R As DataGridViewRow In F.DgBarcode.Rows
            R.Cells("Select").Value = (CStr(R.Cells("qr_billno").Value) = No)
        Next
        F.BtnPrint.PerformClick()
        Assert.Equal(&H89, CType(Sql("SELECT QR_IMAGE FROM CRNQRIMAGE WHERE QR_BILLNO='" & No & "'"), Byte())(0))
        Assert.Equal(1, CInt(Sql("SELECT FLG FROM ECRNQRC WHERE QR_BILLNO='" & No & "'")))
        Assert.True(Printed("creditnote*", No))
    End Sub

    <Fact>
    Public Sub EWayBillIsSavedAndPrinted()
        Dim Main As Mainform = Login()
        Dim No As String = NewBill("SALHEAD", "SALDET", "32AAACD5678E1Z2")
        Main.EWayBillToolStripMenuItem.PerformClick()
        Dim F As EWAYBILL = Main.MdiChildren.OfType(Of EWAYBILL)().Last()
        F.txtBillno.Text = No
        F.txtEwno.Text = "3310" & No.Substring(1)
        F.txtEwdt.Text = Format(Today, "dd/MM/yyyy")
        F.txtValid.Text = Format(Today.AddDays(1), "dd/MM/yyyy")
        F.txtVehno.Text = "KL07AB1234"
        F.Btnsave.PerformClick()
        Assert.Contains("Saved", Messages)
        Assert.Equal("KL07AB1234", Sql("SELECT EW_VEHNO FROM EWAYBILL WHERE EW_BILLNO='" & No & "' AND EW_NO='3310" & No.Substring(1) & "'"))
        F.CmbMth.SelectedIndex = 1
        F.BtnPrint.PerformClick()
        Assert.Equal(&H89, CType(Sql("SELECT EW_IMAGE FROM EWAYBILL WHERE EW_BILLNO='" & No & "'"), Byte())(0))
        Assert.Contains("BUYER " & No, Application.OpenForms.OfType(Of Rpt_Viewer)().Last().CrptV.ReportSource.ToString())
    End Sub

    ' Upload: the list of the day's bills stays empty (GET_INVHEADFOREINVOICE refuses); a bill posted
    ' gets an IRN from the service, which refuses it a second time, but UPDATEEINVOICE refuses to store it.
    <Fact>
    Public Sub EInvoiceUploadGetsAnIrnThatIsNotStored()
        Dim Main As Mainform = Login()
        Dim No As String = NewBill("SALHEAD", "SALDET", "32AAACD5678E1Z2")
        Main.EInvoiceUploadToolStripMenuItem.PerformClick()
        Dim F As EINVUpload = Main.MdiChildren.OfType(Of EINVUpload)().Last()
        F.BtnRefresh.PerformClick()
        Assert.Equal(0, F.DgBarcode.Rows.Count)
        Assert.Equal("Uploaded", F.UploadEinvoice(Doc("INV", No), m_Eurl & "/e2e_gsp_generate", No, Format(Today, "yyyy-MM-dd")))
        Assert.Contains("Duplicate IRN", F.UploadEinvoice(Doc("INV", No), m_Eurl & "/e2e_gsp_generate", No, Format(Today, "yyyy-MM-dd")))
        Assert.Null(Sql("SELECT QR_IRN FROM EINVQRC WHERE QR_BILLNO='" & No & "'"))
    End Sub

    ' Cancel: the service cancels an IRN it gave, once; CANCELEINVOICE refuses to mark it.
    <Fact>
    Public Sub EInvoiceCancelOfAnUploadedIrnIsAcceptedOnce()
        Dim Main As Mainform = Login()
        Dim No As String = NewBill("SALHEAD", "SALDET", "")
        Assert.Equal("Uploaded", New EINVUpload().UploadEinvoice(Doc("INV", No), m_Eurl & "/e2e_gsp_generate", No, Format(Today, "yyyy-MM-dd")))
        Dim F As New EINVCancel
        Assert.Equal("Cancelled", F.CancelEinvoice(CancelJson(Irn("INV", No)), m_Eurl + "/e2e_gsp_cancel", 0))
        Assert.Contains("Invoice is not active", F.CancelEinvoice(CancelJson(Irn("INV", No)), m_Eurl + "/e2e_gsp_cancel", 0))
    End Sub

    <Fact>
    Public Sub CancelOfAnIrnNeverUploadedIsRefused()
        Login()
        Dim Res As String = New EINVCancel().CancelEinvoice(CancelJson(Irn("INV", "NEVER" & Format(Now, "HHmmssfff"))), m_Eurl + "/e2e_gsp_cancel", 0)
        Assert.Contains("""ErrorMessage"":""Requested IRN data is not available""", Res)
    End Sub

    ' The credit note goes the same way: ECRNUpload's post gets an IRN, ECRNCancel's post cancels it.
    <Fact>
    Public Sub ECreditNoteUploadAndCancelReachTheService()
        Dim Main As Mainform = Login()
        Dim No As String = NewBill("SRETHEAD", "SRETDET", "32AAACD5678E1Z2")
        Main.ECreditNoteToolStripMenuItem.PerformClick()
        Dim F As ECRNUpload = Main.MdiChildren.OfType(Of ECRNUpload)().Last()
        F.BtnRefresh.PerformClick()
        Assert.Equal(0, F.DgBarcode.Rows.Count)
        Assert.Equal("Uploaded", F.UploadEcrnote(Doc("CRN", No), m_Eurl & "/e2e_gsp_generate", No, Format(Today, "yyyy-MM-dd")))
        Assert.Null(Sql("SELECT QR_IRN FROM ECRNQRC WHERE QR_BILLNO='" & No & "'"))
        Assert.Equal("Cancelled", New ECRNCancel().CancelEinvoice(CancelJson(Irn("CRN", No)), m_Eurl & "/e2e_gsp_cancel", 0))
    End Sub

    ' The credential check stays in force: with the values the screens pass, the service methods
    ' refuse (Nothing, "" or 0) and an e-invoice is not marked cancelled.
    <Fact>
    Public Sub ServiceMethodsRefuseTheScreensCredentials()
        Login()
        Dim No As String = NewBill("SALHEAD", "SALDET", "")
        NewIrn("EINVQRC", No)
        Dim Id As Double = CDbl(Sql("SELECT QR_ID FROM EINVQRC WHERE QR_BILLNO='" & No & "'"))
        Dim S As New ClassServer
        Assert.Null(S.Get_months("gst_user", "YOUR_PASSWORD", m_Constring))
        Assert.Null(S.GET_INVHEADFORECANCEL(m_Constring, Format(Today, "yyyy-MM-dd"), "SALESMON", "api_user", "<API_PASSWORD>"))
        Assert.Null(S.GET_INVDETFOREINVOICE(m_Constring, No, Format(Today, "yyyy-MM-dd"), "1", "INVDAT", "SALESMON", "api_user", "<API_PASSWORD>"))
        Assert.Equal(0, S.UPDATEEINVOICE(No, Format(Today, "yyyy-MM-dd"), "IRN", "QR", "1", Now, "", "api_user", "<API_PASSWORD>", m_Constring))
        Assert.Equal("", S.CANCELEINVOICE(m_Constring, Id, 9, "gst_user", "YOUR_PASSWORD"))
        Assert.Equal(0, CInt(Sql("SELECT FLG FROM EINVQRC WHERE QR_ID=" & Id)))
    End Sub
End Class
