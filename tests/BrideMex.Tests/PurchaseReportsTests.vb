Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The Purchase Reports menu, the Stock Reports menu and the registers nothing opens. November 2017
''' holds the tests' own vouchers, posted once through the purchase and billing procedures: receipt
''' A-101 from ACME AGENCIES (GSTIN 32AAACA1414A1Z5) on the 5th: 10 soap x 100 at 5% (tax 50) and 5
''' oil x 200 at 12% (tax 120), net 2170; B-201 from BETA STORES (no GSTIN) on the 12th: 20 soap x 50
''' at 5% (tax 50), net 1050; a return to ACME on the 20th: 2 oil x 200 at 12% (tax 48), net 448; a
''' bill on the 25th: 3 soap of the first batch. Stock left: soap 7 at a landed cost of 105 and 20
''' at 52.5 (27, value 1785), oil 3 at 224 (672); total 2457.
''' </summary>
Public Class PurchaseReportsTests
    ''' <summary>
    ''' Set before the database is checked, so Seed runs its body at most once per test process,
    ''' even when the month's vouchers already exist.
    ''' </summary>
    Private Shared Seeded As Boolean
    ''' <summary>
    ''' Fr and Tt bound the seeded month, and Range applies them by default. Empty is a day in June
    ''' 2017, before any seeded voucher, so a range on that single day finds nothing.
    ''' </summary>
    Private Shared ReadOnly Fr As New Date(2017, 11, 1), Tt As New Date(2017, 11, 30), Empty As New Date(2017, 6, 1)

    ''' <summary>
    ''' Posts the month's masters and vouchers in one pass over a list of statements. Each receipt
    ''' or return is inserted as head and detail rows and then posted by its procedure, so the stock
    ''' rows that later statements look up exist by then.
    ''' </summary>
    Private Shared Sub Seed()
        If Seeded Then Exit Sub
        Seeded = True
        ' The branch code goes into every voucher head and procedure call, so the reports opened
        ' under the signed-in branch see these vouchers.
        Dim Br As String = m_BranchCode
        ' Shared start of a receipt detail insert; each use appends voucher number, serial,
        ' product, quantity, free quantity, purchase rate, selling rate, MRP, line total,
        ' discount, tax amount, the two tax percents and a batch.
        Dim Rct As String = "INSERT INTO TRCTDET(TRD_VN,TRD_SNO,TRD_PC,TRD_QTY,TRD_FRQ,TRD_PRT,TRD_SRT,TRD_MRP,TRD_TOT,TRD_DISAMT,TRD_TAXAMT,TRD_PTAX,TRD_TPS,TRD_BATCH) VALUES("
        ' Column list shared by the receipt head and the purchase-return head, so both tables must
        ' keep these columns in this order.
        Dim Head As String = "(TRH_VN,TRH_DT,TRH_RN,TRH_BDT,TRH_SUP,TRH_TYP,TRH_BRCOD,TRH_ADD,TRH_LESS,TRH_TOT,TRH_DISAMT,TRH_TAXAMT,TRH_FRI,TRH_EXP,TRH_COI) VALUES("
        Using Cn As New SqlConnection(m_Constring)
            Cn.Open()
            ' A database that already holds supplier PRPTA is taken as seeded and gets no second
            ' copy of the vouchers, which would double every figure the tests assert.
            If New SqlCommand("SELECT COUNT(*) FROM SUPMAS WHERE SU_COD='PRPTA'", Cn).ExecuteScalar() > 0 Then Exit Sub
            ' Head totals match the lines: A-101 is 1000 + 1000 taxable with 50 + 120 tax; B-201
            ' is 1000 with 50; the return is 2 x 200 = 400 with 48. The return detail takes
            ' TRD_STID instead of a batch and points at the newest oil stock row, the B2 batch
            ' upd_purchase just made. The bill takes the lowest soap stock row, batch B1, and
            ' passes its line as XML: 3 x 120 = 360, tax 18, net 378.
            For Each S As String In {
                "INSERT INTO GENMAS(GE_COD,GE_NM) VALUES('PRPTG','PRPT GROUP')",
                "INSERT INTO SGROUP(SG_COD,SG_NM) VALUES('PRPTT','PRPT SUBGROUP')",
                "INSERT INTO COMMAS(CM_COD,CM_NM) VALUES('PRPTC','PRPT COMPANY')",
                "INSERT INTO SUPMAS(SU_COD,SU_NM,SU_PL,SU_GST,SU_FTYP) VALUES('PRPTA','ACME AGENCIES','KOCHI','32AAACA1414A1Z5','0')",
                "INSERT INTO SUPMAS(SU_COD,SU_NM,SU_PL,SU_GST,SU_FTYP) VALUES('PRPTB','BETA STORES','KOCHI','','0')",
                "INSERT INTO PROMAS(PM_COD,PM_NM,PM_CC,PM_IG,PM_SG,PM_HSN,PM_UOM,PM_UN,PM_PTAX) VALUES('PRPTP1','PRPT SOAP','PRPTC','PRPTG','PRPTT','3401','NOS',1,5)",
                "INSERT INTO PROMAS(PM_COD,PM_NM,PM_CC,PM_IG,PM_SG,PM_HSN,PM_UOM,PM_UN,PM_PTAX) VALUES('PRPTP2','PRPT OIL','PRPTC','PRPTG','PRPTT','1512','LTR',1,12)",
                "INSERT INTO TRCTHEAD" & Head & "901401,'2017-11-05','A-101','2017-11-04','PRPTA',0,'" & Br & "',0,0,2000,0,170,0,0,0)",
                Rct & "901401,1,'PRPTP1',10,0,100,120,130,1000,0,50,5,5,'B1')",
                Rct & "901401,2,'PRPTP2',5,0,200,250,260,1000,0,120,12,12,'B2')",
                "DECLARE @E VARCHAR(1000) EXEC upd_purchase 901401,'" & Br & "','ADMIN',2,'2017-11-05',NULL,'','',@E OUTPUT",
                "INSERT INTO TRCTHEAD" & Head & "901402,'2017-11-12','B-201','2017-11-12','PRPTB',0,'" & Br & "',0,0,1000,0,50,0,0,0)",
                Rct & "901402,1,'PRPTP1',20,0,50,120,130,1000,0,50,5,5,'B3')",
                "DECLARE @E VARCHAR(1000) EXEC upd_purchase 901402,'" & Br & "','ADMIN',2,'2017-11-12',NULL,'','',@E OUTPUT",
                "INSERT INTO TPRETHEAD" & Head & "901403,'2017-11-20','A-101','2017-11-04','PRPTA',0,'" & Br & "',0,0,400,0,48,0,0,0)",
                Rct.Replace("TRCTDET", "TPRETDET").Replace("TRD_BATCH)", "TRD_STID)") & "901403,1,'PRPTP2',2,0,200,250,260,400,0,48,12,12,(SELECT MAX(ST_ID) FROM STOMAS WHERE ST_COD='PRPTP2'))",
                "DECLARE @E VARCHAR(1000) EXEC upd_purchasereturn 901403,'" & Br & "','ADMIN',2,'2017-11-20',@E OUTPUT",
                "DECLARE @S FLOAT,@B VARCHAR(25),@E VARCHAR(1000) SELECT @S=MIN(ST_ID) FROM STOMAS WHERE ST_COD='PRPTP1' " &
                "DECLARE @X VARCHAR(1000) SET @X='<DocumentElement><Table><TRD_SNO>1</TRD_SNO><TRD_PC>PRPTP1</TRD_PC><TRD_QTY>3</TRD_QTY><TRD_SRT>120</TRD_SRT><TRD_TAX>5</TRD_TAX><TRD_TOT>360</TRD_TOT><TRD_UN>1</TRD_UN><TRD_STID>'+LTRIM(STR(@S))+'</TRD_STID><TRD_INV>0</TRD_INV><TRD_DISAMT>0</TRD_DISAMT><TRD_TAXAMT>18</TRD_TAXAMT></Table></DocumentElement>' " &
                "EXEC UPD_BILLING '2017-11-25','" & Br & "',0,0,18,378,360,378,0,0,'','',0,'',0,'CASH',@X,2,0,'<DocumentElement/>','ADMIN','','','','','','','',0,0,0,@B OUTPUT,@E OUTPUT"}
                ' Each statement runs on its own on the open connection with no transaction, so a
                ' failure part way leaves the earlier vouchers posted.
                Call New SqlCommand(S, Cn).ExecuteNonQuery()
            Next
        End Using
    End Sub

    ' Signs in, posts the month once, clicks the menu item and gives the screen it opened, set to the month.
    Private Shared Function Run(Of T As Form)(Item As ToolStripItem) As T
        ' Seeding comes before the click so the screen's first query already finds the month.
        Seed()
        Item.PerformClick()
        ' The screen the click opened is taken as the last open form of type T.
        Return Range(Application.OpenForms.OfType(Of T)().Last())
    End Function

    Private Shared Function Main() As Mainform
        ' Login comes first and Seed second; every test that starts from Main gets the signed-in
        ' main form with the month posted.
        Dim M As Mainform = Login()
        Seed()
        Return M
    End Function

    ' A screen nothing opens, opened as the menus open theirs.
    Private Shared Function Open(Of T As {Form, New})(Optional M As Mainform = Nothing) As T
        ' With no main form given, a fresh sign-in supplies one. Passing M lets one test open
        ' several screens under the same main form.
        Dim F As New T With {.MdiParent = If(M, Main())}
        F.Show()
        Return Range(F)
    End Function

    ''' <summary>
    ''' An omitted date arrives as the Date default, which the comparison with Nothing catches, so A
    ''' and B fall back to Fr and Tt.
    ''' </summary>
    Private Shared Function Range(Of T As Form)(F As T, Optional A As Date = Nothing, Optional B As Date = Nothing) As T
        For Each P In {"DtpFr", "DtpTo"}
            ' The search descends into child containers, and a screen without one of the pickers
            ' is left as it is.
            If F.Controls.Find(P, True).Any() Then Ctl(Of DateTimePicker)(F, P).Value = If(P = "DtpFr", If(A = Nothing, Fr, A), If(B = Nothing, Tt, B))
        Next
        Return F
    End Function

    Private Shared Function Ctl(Of T As Control)(F As Form, Name As String) As T
        ' First throws when no control of that name and type exists, so a renamed control fails
        ' the test here rather than later.
        Return F.Controls.Find(Name, True).OfType(Of T)().First()
    End Function

    Private Shared Sub Click(F As Form, Name As String)
        Ctl(Of Button)(F, Name).PerformClick()
    End Sub

    Private Shared Function Grid(F As Form, Optional Name As String = "RptView") As DataTable
        ' Reads the grid's bound table, not its cells, so hidden columns such as s_flg can be
        ' checked too.
        Return CType(Ctl(Of DataGridView)(F, Name).DataSource, DataTable)
    End Function

    Private Shared Function Row(D As DataTable, Col As String, Value As String) As DataRow
        ' Single fails on zero or on two matches. That is why tests pick rows by index where a
        ' bill number repeats, as in the per-rate rows of the registered-supplier screen.
        Return D.Rows.Cast(Of DataRow)().Single(Function(R) Trim(RnullS(R(Col))) = Value)
    End Function

    ' Figures of a row as numbers (a grid holds formatted text).
    Private Shared Function Nums(R As DataRow, ParamArray Cols() As String) As Double()
        ' Commas are stripped before Val, so "1,785.00" gives 1785. Val stops at the first
        ' character it cannot read, and an empty cell gives 0.
        Return Cols.Select(Function(C) Val(Replace(RnullS(R(C)), ",", ""))).ToArray()
    End Function

    ' The workbook CmdExcel writes (the stand-in saves it when the program goes idle).
    Private Shared Function Excel(F As Form) As Microsoft.Office.Interop.Excel.Worksheet
        ' The workbook may land under the working folder or under the test assembly's folder, so
        ' both are searched.
        Dim Folders As String() = {IO.Path.GetFullPath("Excel"), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Excel")}
        Dim Files = Function() Folders.Where(AddressOf IO.Directory.Exists).SelectMany(Function(D) IO.Directory.GetFiles(D, "*.xlsx")).ToList()
        ' Files already present are noted before the click, so only the workbook this export
        ' writes is picked.
        Dim Before = Files()
        Click(F, "CmdExcel")
        ' Raising the idle event runs the save now, on the test thread, before the folders are
        ' searched again.
        Application.RaiseIdle(EventArgs.Empty)
        ' Single fails unless the export produced exactly one new workbook. Only the first
        ' worksheet is returned.
        Return New Microsoft.Office.Interop.Excel.Application().Workbooks.Open(Files().Except(Before).Single()).Worksheets(1)
    End Function

    Private Shared Function Cell(Ws As Microsoft.Office.Interop.Excel.Worksheet, R As Integer, C As Integer) As String
        ' Commas are dropped and numbers are normalised through Double, so a cell showing
        ' "1,000.00" compares equal to "1000".
        Dim V As String = Replace(Trim(RnullS(Ws.Cells(R, C).Value)), ",", "")
        Return If(IsNumeric(V), CStr(CDbl(V)), V)
    End Function

    Private Shared Function Csv(F As Form) As String()
        Click(F, "BtnCsv")
        ' The file is looked up under the startup folder's CSV folder by the screen's class name.
        Return IO.File.ReadAllLines(IO.Path.Combine(Application.StartupPath, "CSV", F.GetType().Name & ".csv"))
    End Function

    ' The report the last Rpt_Viewer shows.
    Private Shared Function Report() As ReportDocument
        ' Each print opens a new viewer, so the last one is the report the preceding click
        ' produced.
        Return CType(Application.OpenForms.OfType(Of Rpt_Viewer)().Last().CrptV.ReportSource, ReportDocument)
    End Function

    Private Shared Function Total(D As Object, Col As String) As Double
        ' Sums through rnull, so empty cells count as zero.
        Return CType(D, DataTable).Rows.Cast(Of DataRow)().Sum(Function(R) rnull(R(Col)))
    End Function

    <Fact>
    Public Sub GstPurchaseRegisterShowsEachBillByRateExportsAndPrints()
        Dim F = Run(Of PurchaseGstReg)(Main().Purchase_Register)
        Click(F, "BtnGenerate")
        Dim D = Grid(F)
        ' Each tax rate gets a taxable column and SGST and CGST halves: 5% splits 2.5 + 2.5 and
        ' 12% splits 6 + 6.
        Assert.Equal({"Slno", "Date", "BillNo", "Code", "Party", "GST", "Purch_5", "Sgst_2.5", "Cgst_2.5", "Purch_12", "Sgst_6", "Cgst_6", "Net", "s_flg"}, D.Columns.Cast(Of DataColumn).Select(Function(C) C.ColumnName).ToArray())
        ' Two bills plus a total row; the return does not appear here.
        Assert.Equal(3, D.Rows.Count)
        Dim A = Row(D, "BillNo", "A-101")
        Assert.Equal({"ACME AGENCIES", "32AAACA1414A1Z5", "05/11/2017"}, {CStr(A("Party")), CStr(A("GST")), CStr(A("Date"))})
        ' A-101: soap 1000 at 5% gives 25 + 25, oil 1000 at 12% gives 60 + 60, and net 2000 + 170
        ' = 2170.
        Assert.Equal({1000.0, 25, 25, 1000, 60, 60, 2170}, Nums(A, "Purch_5", "Sgst_2.5", "Cgst_2.5", "Purch_12", "Sgst_6", "Cgst_6", "Net"))
        Assert.Equal({1000.0, 25, 0, 1050}, Nums(Row(D, "BillNo", "B-201"), "Purch_5", "Cgst_2.5", "Purch_12", "Net"))
        ' The total row sums both bills: 5% taxable 1000 + 1000, net 2170 + 1050 = 3220.
        Assert.Equal({2000.0, 50, 50, 1000, 60, 60, 3220}, Nums(D.Rows(2), "Purch_5", "Sgst_2.5", "Cgst_2.5", "Purch_12", "Sgst_6", "Cgst_6", "Net"))
        Dim Ws = Excel(F)
        ' Row 4 holds the headings, and the bills start at row 5. The total sits two rows lower,
        ' in column 13, the Net column.
        Assert.Equal({"BillNo", "A-101", "1000", "3220"}, {Cell(Ws, 4, 3), Cell(Ws, 5, 3), Cell(Ws, 5, 7), Cell(Ws, 7, 13)})
        Click(F, "BtnPrint")
        ' The printed data keeps one row per bill and rate: 1000 + 1000 + 1000 taxable and SGST 25
        ' + 60 + 25 = 110.
        Assert.Equal({3000.0, 110, 110}, {Total(Report().DataSource, "sd_amt"), Total(Report().DataSource, "sd_sgstamt"), Total(Report().DataSource, "sd_cgstamt")})
        Assert.Equal("Purchase Register from " & F.DtpFr.Text & " to " & F.DtpTo.Text, Report().ParameterValues("Hdg"))
    End Sub

    <Fact>
    Public Sub PurchaseSummaryAndPurchaseReturnSummaryPrintTheMonth()
        Dim M = Main()
        Click(Run(Of GstPurchaseSum)(M.Purchase_Summary), "BtnPrint")
        Dim D = CType(Report().DataSource, DataTable)
        Assert.Equal(3, D.Rows.Count)
        ' No IGST, since every seeded voucher is split into SGST and CGST.
        Assert.Equal({3000.0, 110, 110, 0}, {Total(D, "sd_amt"), Total(D, "sd_sgstamt"), Total(D, "sd_cgstamt"), Total(D, "sd_igstamt")})
        Click(Run(Of GstPretSum)(M.Purchase_Return_Summary), "BtnPrint")
        Dim R = CType(Report().DataSource, DataTable).Rows.Cast(Of DataRow).Single()
        ' The single return line: 400 taxable at 12%, with 48 tax split 24 + 24.
        Assert.Equal({"A-101", "12", "400", "24", "24"}, {CStr(R("sh_no")), CStr(R("sd_txper")), CStr(R("sd_amt")), CStr(R("sd_sgstamt")), CStr(R("sd_cgstamt"))})
    End Sub

    <Fact>
    Public Sub PurchaseReturnRegisterShowsTheReturnExportsAndPrints()
        Dim F = Run(Of PretGstReg)(Main().Purchase_Return_Register)
        Click(F, "BtnGenerate")
        Dim D = Grid(F)
        Assert.Equal(2, D.Rows.Count)
        ' The return keeps the bill number A-101 it was raised against.
        Dim A = Row(D, "No", "A-101")
        Assert.Equal("ACME AGENCIES", CStr(A("Party")))
        Assert.Equal({400.0, 24, 24, 448}, Nums(A, "Taxable_12", "Sgst_6", "Cgst_6", "Net"))
        ' The second row is the total row and repeats the lone return's 448.
        Assert.Equal(448, Nums(D.Rows(1), "Net")(0))
        Dim Ws = Excel(F)
        ' The net column is found through the grid's column order, shifted by one because
        ' worksheet columns start at 1.
        Assert.Equal({"A-101", "Net", "448"}, {Cell(Ws, 5, 3), Cell(Ws, 4, D.Columns.IndexOf("Net") + 1), Cell(Ws, 5, D.Columns.IndexOf("Net") + 1)})
        Click(F, "BtnPrint")
        Assert.Equal({400.0, 2}, {Total(Report().DataSource, "sd_amt"), Total(Report().DataSource, "sd_qty")})
    End Sub

    <Fact>
    Public Sub AnnexureTwoListsEachInvoiceWithItsTaxesAndExports()
        Dim F = Run(Of PurchaseGstRega2)(Main().Purchase_Register_Annexure_II)
        Click(F, "BtnGenerate")
        Dim D = Grid(F)
        ' One row per invoice and no total row, unlike the register.
        Assert.Equal(2, D.Rows.Count)
        Dim A = Row(D, "BillNo", "A-101")
        Assert.Equal({"32AAACA1414A1Z5", "ACME AGENCIES", "05/11/2017"}, {CStr(A("GSTIN")), CStr(A("Name")), CStr(A("Date"))})
        ' All of A-101's tax, 50 + 120 = 170, is split into equal CGST and SGST halves of 85 each,
        ' with no IGST.
        Assert.Equal({2000.0, 170, 0, 85, 85}, Nums(A, "Taxable", "Tax", "igst", "cgst", "sgst"))
        Assert.Equal({1000.0, 50}, Nums(Row(D, "BillNo", "B-201"), "Taxable", "Tax"))
        Dim Ws = Excel(F)
        ' In this sheet the invoices start at row 5, so B-201 is row 6. Bill number is column 5
        ' and taxable value column 7.
        Assert.Equal({"B-201", "1000"}, {Cell(Ws, 6, 5), Cell(Ws, 6, 7)})
    End Sub

    <Fact>
    Public Sub PurchasesFromRegisteredSuppliersListOnlyTheGstinBillWithCsv()
        Dim F = Run(Of PURCHASEB2B)(Main().PurchaseFromRegisterdSuppliersToolStripMenuItem)
        Click(F, "BtnGenerate")
        Dim D = Grid(F)
        ' Only A-101 carries a GSTIN, so B-201 is left out, and A-101 appears once per rate.
        Assert.Equal(2, D.Rows.Count)
        Assert.Equal({"32AAACA1414A1Z5", "A-101", "32-KERALA", "5"}, {CStr(D.Rows(0)("GSTIN")), CStr(D.Rows(0)("BILLNO")), CStr(D.Rows(0)("PLACE")), CStr(D.Rows(0)("RATE"))})
        ' NET repeats the whole bill's 2170 on each rate row, while TXBLE is that rate's 1000
        ' alone.
        Assert.Equal({2170.0, 1000}, Nums(D.Rows(0), "NET", "TXBLE"))
        Assert.Equal({2170.0, 12, 1000}, Nums(D.Rows(1), "NET", "RATE", "TXBLE"))
        Dim Ws = Excel(F)
        Assert.Equal({"A-101", "12"}, {Cell(Ws, 4, 2), Cell(Ws, 4, 8)})
        Dim Lines = Csv(F)
        Assert.Equal(3, Lines.Length)
        ' Fields are quoted, and the first data line follows the header line.
        Assert.StartsWith("""32AAACA1414A1Z5"",""A-101""", Lines(1))
    End Sub

    <Fact>
    Public Sub ProductwisePurchaseListsEveryLineWithTotalsAndCsv()
        Dim F = Run(Of GSTProdPurchase)(Main().ProductwisePurchaseToolStripMenuItem)
        Click(F, "BtnGenerate")
        Dim D = Grid(F)
        ' Three receipt lines plus a total row; the return is not listed.
        Assert.Equal(4, D.Rows.Count)
        Dim B = Row(D, "InvoiceNo", "B-201")
        Assert.Equal({"BETA STORES", "PRPT SOAP", "3401", "2.50"}, {CStr(B("Supplier")), CStr(B("ItemName")), CStr(B("HSN")), Trim(B("SGSTPER"))})
        ' B-201: 20 soap x 50 = 1000 at 5%, 25 + 25 tax, total 1050.
        Assert.Equal({20.0, 1000, 25, 25, 1050}, Nums(B, "QTY", "Amount", "SGST", "CGST", "Total"))
        Assert.Equal("KERALA", CStr(D.Rows(0)("State")))
        ' Quantities 10 + 5 + 20 = 35, and tax 25 + 60 + 25 = 110 per half.
        Assert.Equal({35.0, 3000, 110, 110, 3220}, Nums(D.Rows(3), "QTY", "Amount", "SGST", "CGST", "Total"))
        Dim Ws = Excel(F)
        Assert.Equal({"InvoiceNo", "3220"}, {Cell(Ws, 4, 3), Cell(Ws, 8, 21)})
        ' One line more than the grid's four rows.
        Assert.Equal(5, Csv(F).Length)
    End Sub

    ' A product whose batches net to no stock adds nothing to the next product's value or the total.
    <Fact>
    Public Sub StockStatementLeavesOutAProductWithNoStockLeft()
        ' The group code is stamped from the clock, so each run inserts products no earlier run
        ' left behind.
        Dim M = Main(), G As String = "ZG" & Format(Now, "HHmmssfff")
        ' Product A gets +5 at 10 and -5 at 12, netting to zero. Product B gets 2 at 10, worth 20.
        Sql("INSERT INTO PROMAS(PM_COD,PM_NM,PM_IG) VALUES('" & G & "A','ZA','" & G & "'),('" & G & "B','ZB','" & G & "');" &
            "INSERT INTO STOMAS(ST_COD,ST_BRCOD,ST_QTY,ST_NRT,ST_DT) VALUES('" & G & "A','001',5,10,'2017-11-05'),('" & G & "A','001',-5,12,'2017-11-05'),('" & G & "B','001',2,10,'2017-11-05')")
        Dim F = Run(Of SpStksta)(M.Stock_Statement)
        F.DtpDtf.Value = Tt
        F.OptGrp.Checked = True
        F.TxtLoc.Text = G
        Click(F, "cmdSave")
        ' B's value stays 20 and the total also stays 20, so nothing from A carries into B or into
        ' the total.
        Assert.Equal({20.0, 20}, {Nums(Row(Grid(F), "s_pc", G & "B"), "s_amt")(0), Nums(Row(Grid(F), "s_pc", "Total"), "s_amt")(0)})
    End Sub

    <Fact>
    Public Sub StockStatementShowsTheStockLeftAndWritesItsPdf()
        Dim F = Run(Of SpStksta)(Main().Stock_Statement)
        F.DtpDtf.Value = Tt
        F.OptGrp.Checked = True
        F.TxtLoc.Text = "PRPTG"
        Click(F, "cmdSave")
        Dim D = Grid(F)
        ' The first row is the group heading, marked with an asterisk in s_flg.
        Assert.Equal({"*", "PRPTG", "PRPT GROUP"}, {CStr(D.Rows(0)("s_flg")), CStr(D.Rows(0)("s_pc")), CStr(D.Rows(0)("s_nm"))})
        ' Soap left: 7 of the first batch at 100 + 5% = 105 makes 735, and 20 at 50 + 5% = 52.5
        ' makes 1050, giving 27 worth 1785.
        Assert.Equal({27.0, 1785}, Nums(Row(D, "s_pc", "PRPTP1"), "s_qty", "s_amt"))
        ' Oil: 5 received less 2 returned leaves 3, at 200 + 12% = 224, worth 672.
        Assert.Equal({3.0, 672}, Nums(Row(D, "s_pc", "PRPTP2"), "s_qty", "s_amt"))
        Assert.Equal(2457, Nums(Row(D, "s_pc", "Total"), "s_amt")(0))
        Dim Ws = Excel(F)
        Assert.Equal({"PRPTP1", "27", "1785"}, {Cell(Ws, 3, 2), Cell(Ws, 3, 4), Cell(Ws, 3, 5)})
        Dim Pdf As String = IO.Path.Combine(Application.StartupPath, "PDF", "spstk.pdf")
        ' The old file is removed first, so the text read below can only come from this print.
        IO.File.Delete(Pdf)
        Click(F, "CmdPrint")
        ' The page is turned to text with its layout kept, so the regular expressions can match a
        ' code, name, quantity and value in one line.
        Dim P As New Diagnostics.Process With {.StartInfo = New Diagnostics.ProcessStartInfo("pdftotext", "-layout """ & Pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}}
        P.Start()
        Dim Text As String = P.StandardOutput.ReadToEnd()
        P.WaitForExit()
        Assert.Contains("Stock Statement as on 30-11-2017", Text)
        Assert.Matches("PRPTP1\s+PRPT SOAP\s+27\.000\s+1,785\.00", Text)
        Assert.Matches("PRPTP2\s+PRPT OIL\s+3\.000\s+672\.00", Text)
        Assert.Matches("Total\s+2,457\.00", Text)
    End Sub

    ' A mouse click on the tick cell of the list row of Code, in Mono's order (the click before MouseUp).
    Private Shared Sub Tick(G As DataGridView, Code As String)
        ' Scrolling the row into view first matters, because a cell off screen has an empty
        ' display rectangle.
        Dim R As Integer = G.Rows.Cast(Of DataGridViewRow)().First(Function(X) RnullS(X.Cells("code").Value) = Code).Index
        G.FirstDisplayedScrollingRowIndex = R
        Dim Rc = G.GetCellDisplayRectangle(G.Columns("Sel").Index, R, False)
        ' The mouse position is the centre of the tick cell, in the grid's own coordinates.
        Dim A As New MouseEventArgs(MouseButtons.Left, 1, Rc.X + Rc.Width \ 2, Rc.Y + Rc.Height \ 2, 0)
        G.Focus()
        For Each E As String In {"MouseDown", "MouseClick", "MouseUp"}
            ' Events are raised in the order given, with the click before MouseUp.
            Raise(G, E, A)
        Next
    End Sub

    <Fact>
    Public Sub StockSummaryValuesTheTickedCompanyAtBuyingAndSellingRates()
        Dim F = Run(Of StockSum)(Main().Stock_Summary)
        F.DtpFr.Value = Tt
        Tick(F.DgOrd, "PRPTC")
        F.BtnGenerate.Focus()
        Click(F, "BtnGenerate")
        Dim D = Grid(F, "DgvRpt")
        Assert.Equal(2, D.Rows.Count)
        Assert.Equal("PRPT COMPANY", CStr(D.Rows(0)("Description")))
        ' At buying rates: soap 7 x 100 + 20 x 50 = 1700, plus oil 3 x 200 = 600, makes 2300.
        Assert.Equal(2300, Nums(D.Rows(0), "Amount")(0))
        F.CmbVal.SelectedIndex = 1
        Click(F, "BtnGenerate")
        ' At selling rates: soap 27 x 120 = 3240 plus oil 3 x 250 = 750 makes 3990, read here from
        ' the second row.
        Assert.Equal(3990, Nums(Grid(F, "DgvRpt").Rows(1), "Amount")(0))
        Click(F, "BtnPrint")
        Dim R = CType(Report().DataSource, DataTable).Rows.Cast(Of DataRow).Single()
        Assert.Equal({"PRPTC", "2300", "3990"}, {CStr(R("code")), CStr(R("stprtval")), CStr(R("pmsrtval"))})
        Assert.Equal("Stock Summary as on 30/11/2017", Report().ParameterValues("Hdg"))
    End Sub

    <Fact>
    Public Sub StockAndSalesStatementShowsOpeningPurchasesSalesAndClosing()
        Dim F = Run(Of StockStatement)(Main().Stock_And_Sales_Statement)
        F.DtpDt.Value = Fr
        F.ChkSel.Checked = False
        Tick(F.DgOrd, "PRPTC")
        Click(F, "BtnGenerate")
        Dim R = Grid(F, "DgvRpt").Rows.Cast(Of DataRow).Single()
        ' From the 1st: purchases 35 less 2 returned is 33, worth 3000 - 400 = 2600; sales are 3 x
        ' 120 = 360; closing is 30 units worth 2457.
        Assert.Equal({0.0, 33, 2600, 3, 360, 30, 2457}, Nums(R, "op_qty", "pur_qty", "pur_val", "sal_qty", "sal_val", "cl_qty", "cl_val"))
        F.DtpDt.Value = New Date(2017, 11, 21)
        Click(F, "BtnGenerate")
        ' From the 21st the receipts and the return all lie before the start, so they become the
        ' opening: 10 x 105 + 20 x 52.5 + 3 x 224 = 2772.
        Assert.Equal({33.0, 2772}, Nums(Grid(F, "DgvRpt").Rows(0), "op_qty", "op_val"))
        Click(F, "BtnView")
        Assert.Equal(30, Total(Report().DataSource, "cl_qty"))
        Click(F, "BtnPrint")
        ' The newest STOCKSTATEMENT_ file from either folder, judged by last write time, is taken
        ' as the print just made.
        Dim Printed = {IO.Path.GetFullPath("Print"), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Print")}.Where(AddressOf IO.Directory.Exists).SelectMany(Function(D) IO.Directory.GetFiles(D, "STOCKSTATEMENT_*")).OrderBy(AddressOf IO.File.GetLastWriteTime).Last()
        Assert.Contains("PRPTC | PRPT COMPANY | 33 | 2772", IO.File.ReadAllText(Printed))
        Dim Ws = Excel(F)
        ' Only rows 1 to 6 of column 2 are searched for the company name; First fails if none of
        ' them holds it.
        Assert.Equal("PRPT COMPANY", Enumerable.Range(1, 6).Select(Function(N) Cell(Ws, N, 2)).First(Function(V) V = "PRPT COMPANY"))
    End Sub

    <Fact>
    Public Sub TaxwisePurchaseRegisterShowsEachBillByRateExportsAndPrintsBillwise()
        Dim F = Open(Of VatPurchaseReg)()
        Click(F, "BtnGenerate")
        Dim D = Grid(F)
        Assert.Equal(3, D.Rows.Count)
        Dim A = Row(D, "BillNo", "A-101")
        ' BillDate is the supplier's bill date, the 4th, not the receipt date, the 5th.
        Assert.Equal({"04/11/2017", "ACME AGENCIES", "32AAACA1414A1Z5"}, {CStr(A("BillDate")), CStr(A("Supplier")), CStr(A("TIN"))})
        Assert.Equal({1000.0, 50, 1000, 120, 2170}, Nums(A, "Pu_5", "Gst_5", "Pu_12", "Gst_12", "Net"))
        ' Here tax is shown whole per rate, not halved: the 5% total is 50 + 50 = 100.
        Assert.Equal({2000.0, 100, 1000, 120, 3220}, Nums(D.Rows(2), "Pu_5", "Gst_5", "Pu_12", "Gst_12", "Net"))
        ' Enter on B-201 shows that receipt's one line.
        F.RptView.CurrentCell = F.RptView.Rows(D.Rows.IndexOf(Row(D, "BillNo", "B-201"))).Cells("Date")
        ' The grid's protected key handler is called through reflection to deliver an Enter to the
        ' current cell.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.RptView, {New KeyEventArgs(Keys.Enter)})
        Assert.True(F.DgvItem.Visible)
        Dim I = Grid(F, "DgvItem").Rows.Cast(Of DataRow).Single()
        Assert.Equal("PRPTP1", CStr(I("s_code")))
        ' B-201's one line: 20 soap x 50 = 1000, tax 50.
        Assert.Equal({20.0, 50, 1000, 50}, Nums(I, "s_qty", "s_prt", "s_amt", "s_tax"))
        Dim Ws = Excel(F)
        Assert.Equal({"A-101", "3220"}, {Cell(Ws, 5, 4), Cell(Ws, 7, D.Columns.IndexOf("Net") + 1)})
        Click(F, "Button1")
        ' Printed line amounts come to 1000 + 1000 + 1000 = 3000.
        Assert.Equal(3000, Total(Report().DataSource, "rd_amt"))
    End Sub

    <Fact>
    Public Sub PurchaseRegisterShowsEachReceiptItsLinesAndPrints()
        Dim F = Open(Of PurchaseReg)()
        Click(F, "BtnGenerate")
        Dim D = Grid(F)
        Assert.Equal(3, D.Rows.Count)
        Dim A = Row(D, "s_no", "A-101")
        Assert.Equal({"05/11/2017", "ACME AGENCIES"}, {CStr(A("s_dt")), CStr(A("s_sunm"))})
        Assert.Equal({2000.0, 170, 2170}, Nums(A, "s_amt", "s_tax", "s_net"))
        Assert.Equal({3000.0, 220, 3220}, Nums(D.Rows(2), "s_amt", "s_tax", "s_net"))
        ' Row 0 is A-101, the earlier receipt, so its lines are loaded.
        F.RptView.CurrentCell = F.RptView.Rows(0).Cells("s_dt")
        F.Load_ItemDetails()
        Dim I = Grid(F, "DgvItem")
        Assert.Equal({"PRPTP1", "PRPT SOAP", "PRPTP2"}, {CStr(I.Rows(0)("s_code")), CStr(I.Rows(0)("s_pmnm")), CStr(I.Rows(1)("s_code"))})
        ' s_nrt is the landed cost: 100 + 5% = 105.
        Assert.Equal({10.0, 1000, 50, 105}, Nums(I.Rows(0), "s_qty", "s_amt", "s_tax", "s_nrt"))
        Click(F, "BtnPrint")
        ' Printed in receipt order, with no total row among the report data.
        Assert.Equal({"A-101", "B-201"}, CType(Report().DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(R) CStr(R("rh_rn"))).ToArray())
    End Sub

    <Fact>
    Public Sub PurchaseReturnRegisterShowsTheDebitNoteItsLinesAndPrints()
        Dim F = Open(Of PurchaseRetReg)()
        Click(F, "BtnGenerate")
        Dim D = Grid(F)
        Assert.Equal(2, D.Rows.Count)
        Assert.Equal({"20/11/2017", "ACME AGENCIES"}, {CStr(D.Rows(0)("s_dt")), CStr(D.Rows(0)("s_sunm"))})
        Assert.Equal({400.0, 48, 448}, Nums(D.Rows(0), "s_amt", "s_tax", "s_net"))
        ' Enter on the total row opens no item lines.
        F.RptView.CurrentCell = F.RptView.Rows(1).Cells("s_dt")
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.RptView, {New KeyEventArgs(Keys.Enter)})
        Assert.False(F.DgvItem.Visible)
        F.RptView.CurrentCell = F.RptView.Rows(0).Cells("s_dt")
        F.Load_ItemDetails()
        Assert.Equal({2.0, 400, 48}, Nums(Grid(F, "DgvItem").Rows(0), "s_qty", "s_amt", "s_tax"))
        Click(F, "BtnPrint")
        ' The header total excludes tax, and 400 + 48 gives the net 448.
        Assert.Equal(448, Total(Report().DataSource, "rh_tot") + Total(Report().DataSource, "rh_tax"))
    End Sub

    <Fact>
    Public Sub BatchStockSavesTheEditedBatchNumberExpiryMrpAndTaxes()
        Main()
        Dim Id As Double
        Using Cn As New SqlConnection(m_Constring)
            Cn.Open()
            ' The latest oil stock row is the one the edits below are saved to.
            Id = New SqlCommand("SELECT MAX(ST_ID) FROM STOMAS WHERE ST_COD='PRPTP2'", Cn).ExecuteScalar()
        End Using
        ' The stock screen reads its rows from this shared table, filled here with the batch's
        ' current values.
        m_stock = New DataTable
        For Each C In "st_id st_bn st_un st_exp st_qty st_sup st_mar st_prt st_srt st_cst st_ptax st_tps st_repl st_fq st_rn st_bdt st_dt st_rqty st_hsrt st_incl st_Dis su_nm".Split(" "c)
            m_stock.Columns.Add(C)
        Next
        ' Only the first twelve columns get values, up to st_tps; the rest stay empty.
        m_stock.Rows.Add(Id, "B2", 1, "", 3, "PRPTA", 0, 200, 260, 0, 12, 12)
        Dim F As New Stock With {.MdiParent = Login()}
        F.Show()
        F.dgvstock.Rows(0).Cells("st_bn").Value = "OIL-7"
        F.dgvstock.Rows(0).Cells("st_exp").Value = "12/19"
        F.dgvstock.Rows(0).Cells("st_srt").Value = 275
        F.dgvstock.Rows(0).Cells("st_tps").Value = 18
        ' An expiry the database refuses is told once, and the screen stays with the edits.
        F.Btnsave.PerformClick()
        ' Exactly one message, the failure, is shown for the refused expiry.
        Assert.Equal({"Stock update failed."}, Messages.ToArray())
        Assert.True(F.Visible)
        F.dgvstock.Rows(0).Cells("st_exp").Value = "1219"
        F.Btnsave.PerformClick()
        Using Cn As New SqlConnection(m_Constring)
            Cn.Open()
            Dim Rd = New SqlCommand("SELECT ST_BN,ST_EXP,ST_MRP,ST_TPS,ST_PTAX,ST_QTY FROM STOMAS WHERE ST_ID=" & Id, Cn).ExecuteReader()
            Rd.Read()
            ' The values saved are OIL-7, 1219, 275 as MRP and 18, while the purchase tax of 12
            ' and the quantity of 3 stay unchanged.
            Assert.Equal({"OIL-7", "1219", "275", "18", "12", "3"}, Enumerable.Range(0, 6).Select(Function(N) CStr(Rd(N))).ToArray())
        End Using
        Assert.Contains("Update Successfully...", Messages)
    End Sub

    <Fact>
    Public Sub AnEmptyRangeGivesEmptyReports()
        Dim M = Main()
        ' Both ends are set to the empty day, overriding the month Run set.
        Dim G = Range(Run(Of PurchaseGstReg)(M.Purchase_Register), Empty, Empty)
        Click(G, "BtnGenerate")
        Assert.Contains("No records found", Messages)
        Click(G, "BtnPrint")
        Assert.Equal(0, CType(Report().DataSource, DataTable).Rows.Count)
        Dim B = Range(Run(Of PURCHASEB2B)(M.PurchaseFromRegisterdSuppliersToolStripMenuItem), Empty, Empty)
        Click(B, "BtnGenerate")
        Click(B, "BtnNextSrch")
        ' Moving to the next page of an empty result still binds an empty table.
        Assert.Equal(0, Grid(B).Rows.Count)
        Dim A2 = Range(Run(Of PurchaseGstRega2)(M.Purchase_Register_Annexure_II), Empty, Empty)
        Click(A2, "BtnGenerate")
        Assert.Equal(0, Grid(A2).Rows.Count)
        Dim R = Range(Open(Of PurchaseReg)(M), Empty, Empty)
        Click(R, "BtnGenerate")
        ' An empty range still gives the register its total row, with a net of 0.
        Assert.Equal({"Total", "0"}, {CStr(Grid(R).Rows.Cast(Of DataRow).Single()("s_dt")), CStr(Nums(Grid(R).Rows(0), "s_net")(0))})
        Dim S = Run(Of SpStksta)(M.Stock_Statement)
        ' The 4th is before any receipt, so the group has no stock and only the total row remains.
        S.DtpDtf.Value = New Date(2017, 11, 4)
        S.OptGrp.Checked = True
        S.TxtLoc.Text = "PRPTG"
        Click(S, "cmdSave")
        Assert.Equal("Total", CStr(Grid(S).Rows.Cast(Of DataRow).Single()("s_pc")))
    End Sub
End Class
