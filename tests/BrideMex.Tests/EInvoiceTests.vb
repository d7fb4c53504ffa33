Imports Newtonsoft.Json

''' <summary>
''' The e-invoice screens from Mainform, against the GST e-invoice service stand-in (stubs/EInvoice) at
''' m_Eurl: uploads store the IRN and signed QR the service gives, cancels mark them cancelled, and the
''' prints and the e-way bill work. Each test makes its own bills with unique numbers.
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

    ' The seller of the documents the screens post: the firm's GSTIN (FM_ST), which Firm Details writes.
    Private Shared Sub SellerGstin()
        Sql("UPDATE FIRM SET FM_ST='32AABCB1234C1Z5' WHERE ISNULL(FM_ST,'')=''")
    End Sub

    ' Ticks the grid line of No (in column Col) and no other; False when No is not listed.
    Private Shared Function Tick(G As DataGridView, Col As String, No As String) As Boolean
        For Each R As DataGridViewRow In G.Rows
            R.Cells("Select").Value = (Trim(CStr(R.Cells(Col).Value)) = No)
            If Trim(CStr(R.Cells(Col).Value)) = No Then Tick = True
        Next
    End Function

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
        F.BtnPrint.PerformClick()
        Assert.Equal(&H89, CType(Sql("SELECT EW_IMAGE FROM EWAYBILL WHERE EW_BILLNO='" & No & "'"), Byte())(0))
        Assert.Contains("BUYER " & No, Application.OpenForms.OfType(Of Rpt_Viewer)().Last().CrptV.ReportSource.ToString())
    End Sub

    ' Upload: a B2B bill of today is listed under "Current Month" and "Today"; the ticked one is posted
    ' and the IRN and signed QR the service gives are stored.
    <Fact>
    Public Sub EInvoiceUploadStoresTheIrn()
        Dim Main As Mainform = Login()
        SellerGstin()
        Dim No As String = NewBill("SALHEAD", "SALDET", "32AAACD5678E1Z2")
        Main.EInvoiceUploadToolStripMenuItem.PerformClick()
        Dim F As EINVUpload = Main.MdiChildren.OfType(Of EINVUpload)().Last()
        F.CmbMth.SelectedIndex = 1
        F.BtnRefresh.PerformClick()
        Assert.True(Tick(F.DgBarcode, "s_no", No))
        F.CmbMth.SelectedIndex = 0
        F.BtnRefresh.PerformClick()
        Assert.True(Tick(F.DgBarcode, "s_no", No))
        F.BtnPrint.PerformClick()
        Assert.Equal(64, CStr(Sql("SELECT QR_IRN FROM EINVQRC WHERE QR_BILLNO='" & No & "'")).Length)
        Assert.StartsWith("ey", CStr(Sql("SELECT QR_QRCOD FROM EINVQRC WHERE QR_BILLNO='" & No & "'")))
    End Sub

    ' Cancel: an uploaded e-invoice is listed, cancelled at the service and marked cancelled (FLG 9).
    <Fact>
    Public Sub EInvoiceCancelMarksItCancelled()
        Dim Main As Mainform = Login()
        Dim No As String = NewBill("SALHEAD", "SALDET", "32AAACD5678E1Z2")
        Dim No2 As String = NewBill("SALHEAD", "SALDET", "32AAACD5678E1Z2")
        Assert.Equal("Uploaded", New EINVUpload().UploadEinvoice(Doc("INV", No), m_Eurl & "/e2e_gsp_generate", No, Format(Today, "yyyy-MM-dd")))
        Assert.Equal("Uploaded", New EINVUpload().UploadEinvoice(Doc("INV", No2), m_Eurl & "/e2e_gsp_generate", No2, Format(Today, "yyyy-MM-dd")))
        Main.EInvoiceCancelToolStripMenuItem.PerformClick()
        Dim F As EINVCancel = Main.MdiChildren.OfType(Of EINVCancel)().Last()
        F.BtnRefresh.PerformClick()
        ' Search goes to the bill whose number is typed.
        For Each N As String In {No, No2}
            F.Txtsrch.Text = N
            F.Button1.PerformClick()
            Assert.Equal(N, Trim(CStr(F.DgBarcode.CurrentRow.Cells("CrNo").Value)))
        Next
        Assert.True(Tick(F.DgBarcode, "CrNo", No))
        F.BtnPrint.PerformClick()
        Assert.Equal(9, CInt(Sql("SELECT FLG FROM EINVQRC WHERE QR_BILLNO='" & No & "'")))
    End Sub

    <Fact>
    Public Sub CancelOfAnIrnNeverUploadedIsRefused()
        Login()
        Dim Res As String = New EINVCancel().CancelEinvoice(CancelJson(Irn("INV", "NEVER" & Format(Now, "HHmmssfff"))), m_Eurl + "/e2e_gsp_cancel", 0)
        Assert.Contains("""ErrorMessage"":""Requested IRN data is not available""", Res)
    End Sub

    ' The credit note goes the same way: a sales return of today is listed and its e-credit note stored.
    <Fact>
    Public Sub ECreditNoteUploadStoresTheIrn()
        Dim Main As Mainform = Login()
        SellerGstin()
        Dim No As String = NewBill("SRETHEAD", "SRETDET", "32AAACD5678E1Z2")
        Main.ECreditNoteToolStripMenuItem.PerformClick()
        Dim F As ECRNUpload = Main.MdiChildren.OfType(Of ECRNUpload)().Last()
        F.BtnRefresh.PerformClick()
        Assert.True(Tick(F.DgBarcode, "s_no", No))
        F.BtnPrint.PerformClick()
        Assert.Equal(64, CStr(Sql("SELECT QR_IRN FROM ECRNQRC WHERE QR_BILLNO='" & No & "'")).Length)
    End Sub

    <Fact>
    Public Sub ECreditNoteCancelMarksItCancelled()
        Dim Main As Mainform = Login()
        Dim No As String = NewBill("SRETHEAD", "SRETDET", "32AAACD5678E1Z2")
        Assert.Equal("Uploaded", New ECRNUpload().UploadEcrnote(Doc("CRN", No), m_Eurl & "/e2e_gsp_generate", No, Format(Today, "yyyy-MM-dd")))
        Main.ECreditNoteCancelToolStripMenuItem.PerformClick()
        Dim F As ECRNCancel = Main.MdiChildren.OfType(Of ECRNCancel)().Last()
        F.BtnRefresh.PerformClick()
        Assert.True(Tick(F.DgBarcode, "CrNo", No))
        F.BtnPrint.PerformClick()
        Assert.Equal(9, CInt(Sql("SELECT FLG FROM ECRNQRC WHERE QR_BILLNO='" & No & "'")))
    End Sub
End Class
