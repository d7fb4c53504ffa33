Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The Sales Report menu. February 2021 holds the tests' own rows, entered once: bill SR901 to
''' ALPHA TRADERS (GSTIN 29AABCA1234A1Z5): 10 rice x 100 at 5% and 2 phones x 500 at 18%, net 2230;
''' SR902 to a consumer: 4 rice x 50 at 5% with 1% cess, net 212; SR903 to a consumer in Maharashtra
''' (27): 2 phones x 150000 at 18% IGST, net 354000. Returns: SRR1 from ALPHA TRADERS, 1 phone x 500,
''' net 590; SRR2 from the consumer in Maharashtra, 1 phone x 150000 IGST, net 177000. A purchase
''' INV-1 from SIGMA FOODS (29AAAAS1234B1Z1): 100 rice, 5000 at 5%, net 5250, and a GSTR-2B upload
''' with INV-1 and INV-2 (1000 at 18%, net 1180). Each test runs its screens the program's way for
''' that month and checks the figures worked out by hand in the grid, its workbook or the report.
''' Bill SR904 of 1 March 2021, 3 milk x 100 at 0%, makes a day of zero-rate sales only.
''' </summary>
Public Class SalesReportsTests
    ''' <summary>
    ''' Set on the first Seed so the fixed codes and bills are inserted once per run; inserting them
    ''' again would count them twice in every report.
    ''' </summary>
    Private Shared Seeded As Boolean
    ''' <summary>
    ''' February 2021, the month Range puts on each screen unless a test gives other dates.
    ''' </summary>
    Private Shared ReadOnly Fr As New Date(2021, 2, 1), Tt As New Date(2021, 2, 28)

    Private Shared Sub Seed()
        If Seeded Then Exit Sub
        Seeded = True
        ' Column list for a sale line; the values appended to it start at SD_SNO, since SH_ID,
        ' SH_NO and SH_DT come from the header row the SELECT finds by bill number.
        Dim Det As String = "INSERT INTO SALDET(SD_SHID,SD_NO,SD_DT,SD_SNO,SD_PC,SD_DES,SD_DEPT,SD_QTY,SD_SRT,SD_NRT,SD_DISAMT,SD_STPER,SD_TAXAMT,SD_AMT,SD_TOT,SD_CESS,SD_SGSTAMT,SD_CGSTAMT,SD_IGSTAMT) SELECT SH_ID,SH_NO,SH_DT,"
        ' Return lines use the same list with SD_NRT and SD_CESS taken out, so their values are
        ' two fewer.
        Dim Ret As String = Det.Replace("SALDET", "SRETDET").Replace("SD_NRT,", "").Replace("SD_CESS,", "")
        Dim Head As String = "INSERT INTO SALHEAD(SH_NO,SH_TYP,SH_BRCOD,SH_DT,SH_CUCOD,SH_NAME,SH_PLACE,SH_AMT,SH_DISAMT,SH_TAX,SH_CESS,SH_NET,SH_CASHRCVD,SH_COI,SH_RC,SH_FTYP,SH_USR,SH_FLG) VALUES("
        Dim RHead As String = "INSERT INTO SRETHEAD(SH_NO,SH_TYP,SH_BRCOD,SH_DT,SH_CUCOD,SH_NAME,SH_PLACE,SH_AMT,SH_DISAMT,SH_TAX,SH_NET,SH_COI,SH_REF,SH_REFDT,SH_USR,SH_FLG) VALUES("
        ' Every GSTR-2B row carries the same supplier GSTIN; the appended values start at the bill
        ' number.
        Dim G2B As String = "INSERT INTO GSTR2B(G2B_GSTN,G2B_BILLNO,G2B_BDT,G2B_FDT,G2B_NET,G2B_STPER,G2B_TXBLE,G2B_IGST,G2B_CGST,G2B_SGST,G2B_CESS,G2B_SUPPLIER) VALUES('29AAAAS1234B1Z1',"
        ' Runs each statement in order on its own connection; each header is inserted before the
        ' lines that select its id.
        Using Cn As New SqlConnection(m_Constring)
            Cn.Open()
            For Each S As String In {
                "INSERT INTO CUSMAS(CU_CODE,CU_NAME,CU_TIN) VALUES('SRB2B','ALPHA TRADERS','29AABCA1234A1Z5')",
                "INSERT INTO PROMAS(PM_COD,PM_NM,PM_HSN,PM_UOM) VALUES('SRP5','RICE 5','1006','KGS')",
                "INSERT INTO PROMAS(PM_COD,PM_NM,PM_HSN,PM_UOM) VALUES('SRP18','PHONE 18','8517','NOS')",
                "INSERT INTO REPMAS(RM_COD,RM_NM) VALUES('SRREP','RAMU')",
                Head & "'SR901','1','001','2021-02-03','SRB2B','ALPHA TRADERS','',2000,0,230,0,2230,2230,0,'SRREP',0,'ADMIN','')",
                Det & "1,'SRP5','RICE 5','GROCERY',10,100,80,0,5,50,1000,1050,0,25,25,0 FROM SALHEAD WHERE SH_NO='SR901'",
                Det & "2,'SRP18','PHONE 18','MOBILE',2,500,400,0,18,180,1000,1180,0,90,90,0 FROM SALHEAD WHERE SH_NO='SR901'",
                Head & "'SR902','1','001','2021-02-10','','CASH','',200,0,10,2,212,212,0,'',0,'ADMIN','')",
                Det & "1,'SRP5','RICE 5','GROCERY',4,50,40,0,5,10,200,210,1,5,5,0 FROM SALHEAD WHERE SH_NO='SR902'",
                Head & "'SR903','1','001','2021-02-15','','RAVI','27-MAHARASHTRA',300000,0,54000,0,354000,354000,0,'',1,'ADMIN','')",
                Det & "1,'SRP18','PHONE 18','MOBILE',2,150000,120000,0,18,54000,300000,354000,0,0,0,54000 FROM SALHEAD WHERE SH_NO='SR903'",
                Head & "'SR904','1','001','2021-03-01','','CASH','',300,0,0,0,300,300,0,'',0,'ADMIN','')",
                Det & "1,'SRP0','MILK 0','DAIRY',3,100,80,0,0,0,300,300,0,0,0,0 FROM SALHEAD WHERE SH_NO='SR904'",
                Head & "'99','1','001','2021-03-02','','CASH','',100,0,0,0,100,100,0,'',0,'ADMIN','')",
                Head & "'100','1','001','2021-03-02','','CASH','',100,0,0,0,100,100,0,'',0,'ADMIN','')",
                Det & "1,'SRP0','MILK 0','DAIRY',1,100,80,0,0,0,100,100,0,0,0,0 FROM SALHEAD WHERE SH_DT='2021-03-02'",
                RHead & "'SRR1','1','001','2021-02-20','SRB2B','ALPHA TRADERS','',500,0,90,590,0,'SR901','2021-02-03','ADMIN','')",
                Ret & "1,'SRP18','PHONE 18','MOBILE',1,500,0,18,90,500,590,45,45,0 FROM SRETHEAD WHERE SH_NO='SRR1'",
                RHead & "'SRR2','1','001','2021-02-25','','RAVI','27-MAHARASHTRA',150000,0,27000,177000,0,'SR903','2021-02-15','ADMIN','')",
                Ret & "1,'SRP18','PHONE 18','MOBILE',1,150000,0,18,27000,150000,177000,0,0,27000 FROM SRETHEAD WHERE SH_NO='SRR2'",
                "INSERT INTO SUPMAS(SU_COD,SU_NM,SU_PL,SU_GST,SU_FTYP) VALUES('SRSUP','SIGMA FOODS','HUBLI','29AAAAS1234B1Z1','0')",
                "INSERT INTO RCTHEAD(RH_GRN,RH_TC,RH_BRCOD,RH_DT,RH_RN,RH_SUP,RH_BDT,RH_TOT,RH_DISAMT,RH_TAX,RH_COI,RH_FLG) VALUES(9001,'50','001','2021-02-05','INV-1','SRSUP','2021-02-05',5000,0,250,0,'')",
                "INSERT INTO RCTDET(RD_RHID,RD_TC,RD_BRCOD,RD_GRN,RD_SNO,RD_PC,RD_QTY,RD_PRT,RD_NRT,RD_AMT,RD_DISAMT,RD_PTAX,RD_TAXAMT) SELECT RH_ID,'50','001',9001,1,'SRP5',100,50,52.5,5000,0,5,250 FROM RCTHEAD WHERE RH_RN='INV-1' AND RH_SUP='SRSUP'",
                G2B & "'INV-1','2021-02-05','2021-03-11',5250,5,5000,0,125,125,0,'SIGMA FOODS')",
                G2B & "'INV-2','2021-02-12','2021-03-11',1180,18,1000,0,90,90,0,'SIGMA FOODS')"}
                ' Call is needed because a VB statement cannot begin with New.
                Call New SqlCommand(S, Cn).ExecuteNonQuery()
            Next
        End Using
    End Sub

    ' Signs in, enters the month once, and runs the Sales Report menu item Name (an item the rights
    ' build under that name when the designer has none); gives the screen it opened.
    Private Shared Function Run(Of T As Form)(Name As String) As T
        Dim Main As Mainform = Login()
        Seed()
        ' With searchAllChildren False only the Sales Report menu's own items are searched.
        Dim Items = Main.SalRptMenu.DropDownItems.Find(Name, False)
        ' Without a match a new item is added, its text made from the name, e.g. "Sales_Register"
        ' shown as "Sales Register".
        Dim Item As ToolStripItem = If(Items.Length > 0, Items(0), Main.SalRptMenu.DropDownItems.Add(Name.Replace("_", " ")))
        ' Naming the added item lets a later Run find it instead of adding another.
        Item.Name = Name
        Item.PerformClick()
        ' The newest open form of type T is given the February range.
        Return Range(Application.OpenForms.OfType(Of T)().Last())
    End Function

    ' A screen nothing opens, opened as the menu would.
    Private Shared Function Open(Of T As {Form, New})() As T
        Dim Main As Mainform = Login()
        Seed()
        ' The New constraint lets the screen be built directly; with Main as MDI parent and shown,
        ' it sits where the menu would open it.
        Dim F As New T With {.MdiParent = Main}
        F.Show()
        Return Range(F)
    End Function

    Private Shared Function Range(Of T As Form)(F As T, Optional A As Date = Nothing, Optional B As Date = Nothing) As T
        ' An omitted date is Nothing, i.e. 1 January 0001, and falls back to Fr or Tt, so that
        ' date itself can't be passed.
        Ctl(Of DateTimePicker)(F, "DtpFr").Value = If(A = Nothing, Fr, A)
        Ctl(Of DateTimePicker)(F, "DtpTo").Value = If(B = Nothing, Tt, B)
        Return F
    End Function

    Private Shared Function Ctl(Of T As Control)(F As Form, Name As String) As T
        ' Searches the whole control tree by the name as given, then by its upper-case form; First
        ' takes the first match of type T and throws if there is none.
        Return F.Controls.Find(Name, True).OfType(Of T)().Concat(F.Controls.Find(Name.ToUpper(), True).OfType(Of T)()).First()
    End Function

    Private Shared Sub Click(F As Form, Name As String)
        Ctl(Of Button)(F, Name).PerformClick()
    End Sub

    ' The table the report grid shows after Generate.
    Private Shared Function Grid(F As Form, Optional Name As String = "RptView") As DataTable
        Return CType(Ctl(Of DataGridView)(F, Name).DataSource, DataTable)
    End Function

    ' Rows of table D whose column Col holds Value.
    Private Shared Function Rows(D As DataTable, Col As String, Value As String) As DataRow()
        ' Deleted rows are skipped since their values can't be read; values are trimmed before
        ' comparing, so padded codes still match.
        Return D.Rows.Cast(Of DataRow)().Where(Function(R) R.RowState <> DataRowState.Deleted AndAlso Trim(RnullS(R(Col))) = Value).ToArray()
    End Function

    ' The workbook CmdExcel writes (the stand-in saves it when the program goes idle).
    Private Shared Function Excel(F As Form) As Microsoft.Office.Interop.Excel.Worksheet
        ' The workbook may land in an Excel folder under the working directory or under the
        ' program's base directory, so both are watched.
        Dim Folders As String() = {IO.Path.GetFullPath("Excel"), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Excel")}
        ' Lists the .xlsx files afresh on each call, so the list taken before the click can be
        ' compared with the one after.
        Dim Files = Function() Folders.Where(AddressOf IO.Directory.Exists).SelectMany(Function(D) IO.Directory.GetFiles(D, "*.xlsx")).ToList()
        Dim Before = Files()
        Click(F, "CmdExcel")
        ' Idle is raised so the workbook is written before the folders are read again.
        Application.RaiseIdle(EventArgs.Empty)
        ' Single demands exactly one new workbook; it is opened in Excel and its first sheet
        ' returned.
        Return New Microsoft.Office.Interop.Excel.Application().Workbooks.Open(Files().Except(Before).Single()).Worksheets(1)
    End Function

    Private Shared Function Cell(Ws As Microsoft.Office.Interop.Excel.Worksheet, R As Integer, C As Integer) As String
        Dim V As String = Trim(RnullS(Ws.Cells(R, C).Value))
        ' Numbers go through CDbl, so "1000.00" compares as "1000".
        Return If(IsNumeric(V), CStr(CDbl(V)), V)
    End Function

    ' The report the last Rpt_Viewer shows.
    Private Shared Function Report() As ReportDocument
        Return CType(Application.OpenForms.OfType(Of Rpt_Viewer)().Last().CrptV.ReportSource, ReportDocument)
    End Function

    Private Shared Function Total(D As Object, Col As String) As Double
        ' Adds up the column over every row, each value passed through rnull.
        Return CType(D, DataTable).Rows.Cast(Of DataRow)().Sum(Function(R) rnull(R(Col)))
    End Function

    <Fact>
    Public Sub SalesRegisterShowsEachBillByRateAndExports()
        Dim F = Run(Of SalesCashReg)("Sales_Register")
        Click(F, "BtnGenerate")
        Dim D = Grid(F)
        Assert.Equal({"Slno", "Date", "BillNo", "Code", "Party", "GST", "Sale_5", "Sgst_2.5", "Cgst_2.5", "Sale_18", "Sgst_9", "Cgst_9", "IGSTSale_18", "Igst_18", "Net", "s_flg"}, D.Columns.Cast(Of DataColumn).Select(Function(Col) Col.ColumnName).ToArray())
        ' Three February bills plus the total row; SR904 and the March bills fall outside the
        ' range.
        Assert.Equal(4, D.Rows.Count)
        Dim A = Rows(D, "BillNo", "SR901").Single()
        ' SR901's 5% part is 1000 with 25 each CGST and SGST; its 18% part 1000 with 90 each.
        Assert.Equal({"ALPHA TRADERS", "29AABCA1234A1Z5", "1000", "25", "1000", "90", "2230"}, {A("Party"), A("GST"), Val(A("Sale_5")), Val(A("Cgst_2.5")), Val(A("Sale_18")), Val(A("Sgst_9")), Val(A("Net"))}.Select(Function(V) CStr(V)).ToArray())
        Dim C = Rows(D, "BillNo", "SR903").Single()
        Assert.Equal({300000.0, 54000, 354000}, {Val(C("IGSTSale_18")), Val(C("Igst_18")), Val(C("Net"))})
        Dim Tot = D.Rows(3)
        Assert.Equal("*", Tot("s_flg"))
        ' Sale_5 is 1000 + 200 = 1200 and its SGST 25 + 5 = 30; Net 356440 is the lines' SD_TOT
        ' summed, 1050 + 1180 + 210 + 354000, so SR902's cess of 2 is not in it.
        Assert.Equal({1200.0, 30, 1000, 90, 300000, 54000, 356440}, {Val(Tot("Sale_5")), Val(Tot("Sgst_2.5")), Val(Tot("Sale_18")), Val(Tot("Cgst_9")), Val(Tot("IGSTSale_18")), Val(Tot("Igst_18")), Val(Tot("Net"))})
        Dim Ws = Excel(F)
        ' Header in row 4, the first bill in row 5, the total net in row 8, column 15.
        Assert.Equal({"BillNo", "SR901", "1000", "356440"}, {Cell(Ws, 4, 3), Cell(Ws, 5, 3), Cell(Ws, 5, 7), Cell(Ws, 8, 15)})
    End Sub

    <Fact>
    Public Sub SalesReturnRegisterShowsEachReturnExportsAndPrints()
        Dim F = Run(Of GstSretReg)("Sales_Return_Register")
        Click(F, "BtnGenerate")
        Dim D = Grid(F)
        ' Two returns plus a total row, whose net is 590 + 177000 = 177590.
        Assert.Equal(3, D.Rows.Count)
        Dim R1 = Rows(D, "No", "SRR1").Single()
        Assert.Equal({500.0, 45, 45, 590}, {Val(R1("Sale_18")), Val(R1("Sgst_9")), Val(R1("Cgst_9")), Val(R1("Net"))})
        Assert.Equal({27000.0, 177000}, {Val(Rows(D, "No", "SRR2").Single()("Igst_18")), Val(Rows(D, "No", "SRR2").Single()("Net"))})
        Assert.Equal(177590, Val(D.Rows(2)("Net")))
        Dim Ws = Excel(F)
        Assert.Equal({"SRR1", "590"}, {Cell(Ws, 5, 3), Cell(Ws, 5, D.Columns.IndexOf("Net") + 1)})
        Click(F, "BtnPrint")
        ' The printed lines' amounts: 500 + 150000.
        Assert.Equal(150500, Total(Report().DataSource, "sd_amt"))
    End Sub

    <Fact>
    Public Sub GstSummarySalesSummaryAndReturnSummaryReportTheMonth()
        Click(Run(Of GstSummary)("Gst_Summary"), "BtnPrint")
        Dim Rpt = Report()
        ' All February sale amounts: 1000 + 1000 + 200 + 300000 = 302200, with SR903's 54000 the
        ' only IGST.
        Assert.Equal(302200, Total(Rpt.DataSource, "sd_amt"))
        Assert.Equal(54000, Total(Rpt.DataSource, "sd_igstamt"))
        ' Subreport 2 holds the returns (500 + 150000), subreport 1 the purchase INV-1 (5000), and
        ' subreport 0 has no rows this month.
        Assert.Equal(150500, Total(Rpt.Subreports(2).DataSource, "sd_amt"))
        Assert.Equal(5000, Total(Rpt.Subreports(1).DataSource, "sd_amt"))
        Assert.Equal(0, CType(Rpt.Subreports(0).DataSource, DataTable).Rows.Count)
        Click(Run(Of GstSalesSum)("Sales_Summary"), "BtnPrint")
        ' SGST and CGST are each 25 + 90 + 5 = 120; SR903 adds only IGST.
        Assert.Equal({302200.0, 120, 120}, {Total(Report().DataSource, "sd_amt"), Total(Report().DataSource, "sd_sgstamt"), Total(Report().DataSource, "sd_cgstamt")})
        Click(Run(Of GstSretSum)("Sales_Return_Summary"), "BtnPrint")
        Assert.Equal({150500.0, 27000}, {Total(Report().DataSource, "sd_amt"), Total(Report().DataSource, "sd_igstamt")})
    End Sub

    <Fact>
    Public Sub Gstr1B2bB2csAndB2clSplitTheBillsByBuyer()
        Dim F = Run(Of GSTR1B2B)("GSTR1_B2B")
        Click(F, "BtnGenerate")
        Dim D = Grid(F)
        ' Only SR901, one row per tax rate; the other bills have no GSTIN.
        Assert.Equal(2, D.Rows.Count)
        ' SR901's empty place is reported as 29-KARNATAKA.
        Assert.Equal({"29AABCA1234A1Z5", "SR901", "2230", "29-KARNATAKA", "Regular", "5", "1000"}, {D.Rows(0)("GSTIN"), D.Rows(0)("BILLNO"), Val(D.Rows(0)("NET")), D.Rows(0)("PLACE"), D.Rows(0)("TYP"), D.Rows(0)("RATE"), Val(D.Rows(0)("TXBLE"))}.Select(Function(V) CStr(V)).ToArray())
        Assert.Equal({"18", "1000"}, {CStr(D.Rows(1)("RATE")), CStr(Val(D.Rows(1)("TXBLE")))})
        Dim Ws = Excel(F)
        ' Row 3 holds the summary: 1 invoice, net 2230, taxable 1000 + 1000 = 2000.
        Assert.Equal({"1", "2230", "2000", "SR901", "1000"}, {Cell(Ws, 3, 2), Cell(Ws, 3, 4), Cell(Ws, 3, 10), Cell(Ws, 5, 3), Cell(Ws, 6, 11)})
        Click(F, "BtnCsv")
        Dim Csv = IO.File.ReadAllLines(IO.Path.Combine(Application.StartupPath, "CSV", "GSTR1B2B.csv"))
        ' A header line plus the two rate rows.
        Assert.Equal(3, Csv.Length)
        Assert.StartsWith("""29AABCA1234A1Z5"",""ALPHA TRADERS"",""SR901""", Csv(1))

        Dim S = Run(Of GSTR1B2CS)("GSTR1_B2CS")
        Click(S, "BtnGenerate")
        ' Only SR902 falls here; its cess of 2 is the 1% on its 200 taxable.
        Dim R = Grid(S).Rows.Cast(Of DataRow).Single()
        Assert.Equal({"OE", "29-KARNATAKA", "5", "200", "2"}, {CStr(R("TYP")), CStr(R("PLACE")), CStr(R("RATE")), CStr(Val(R("TXBLE"))), CStr(Val(R("CESS")))})
        Assert.Equal("29-KARNATAKA", Cell(Excel(S), 5, 2))

        Dim L = Run(Of GSTR1B2CL)("GSTR1_B2CL")
        Click(L, "BtnGenerate")
        ' Only SR903, the consumer bill to state 27 with net 354000.
        R = Grid(L).Rows.Cast(Of DataRow).Single()
        Assert.Equal({"SR903", "354000", "27-MAHARASHTRA", "18", "300000"}, {CStr(R("BILLNO")), CStr(Val(R("NET"))), CStr(R("PLACE")), CStr(R("RATE")), CStr(Val(R("TXBLE")))})
        Assert.Equal("SR903", Cell(Excel(L), 5, 1))
    End Sub

    <Fact>
    Public Sub Gstr1CreditNotesGoToCdnrOrCdnur()
        Dim F = Run(Of GSTR1CDNR)("GSTR1_CDNR")
        Click(F, "BtnGenerate")
        ' Only SRR1, the return from the buyer with a GSTIN, typed "C".
        Dim R = Grid(F).Rows.Cast(Of DataRow).Single()
        Assert.Equal({"29AABCA1234A1Z5", "SRR1", "C", "29-KARNATAKA", "590", "18", "500"}, {CStr(R("GSTIN")), CStr(R("BILLNO")), CStr(R("TYP")), CStr(R("PLACE")), CStr(Val(R("NET"))), CStr(R("RATE")), CStr(Val(R("TXBLE")))})
        Assert.Equal("SRR1", Cell(Excel(F), 5, 3))
        Dim U = Run(Of GSTR1CDNUR)("GSTR1_CDNUR")
        Click(U, "BtnGenerate")
        ' Only SRR2, the return from the consumer in state 27, with "B2CL" in the GSTIN column.
        R = Grid(U).Rows.Cast(Of DataRow).Single()
        Assert.Equal({"B2CL", "SRR2", "27-MAHARASHTRA", "177000", "18", "150000"}, {CStr(R("GSTIN")), CStr(R("BILLNO")), CStr(R("PLACE")), CStr(Val(R("NET"))), CStr(R("RATE")), CStr(Val(R("TXBLE")))})
        Assert.Equal("SRR2", Cell(Excel(U), 5, 2))
    End Sub

    <Fact>
    Public Sub HsnSummariesOfSalesReturnsAndNetWithCsv()
        Dim F = Run(Of GSTR1HSNNEW)("GSTR1_HSN")
        F.Optsale.Checked = True
        Click(F, "BtnGenerate")
        Dim D = Grid(F)
        ' HSN 1006: quantity 10 + 4 = 14, total 1050 + 210 plus cess 2 = 1262, taxable 1200, CGST
        ' and SGST each 25 + 5 = 30.
        Assert.Equal({"1006", "KGS", "14", "1262", "1200", "30", "30", "2"}, {D.Rows(0)("HSN"), D.Rows(0)("UQC"), Val(D.Rows(0)("QTY")), Val(D.Rows(0)("TOTAL")), Val(D.Rows(0)("TXBLE")), Val(D.Rows(0)("CGST")), Val(D.Rows(0)("SGST")), Val(D.Rows(0)("CESS"))}.Select(Function(V) CStr(V)).ToArray())
        ' HSN 8517: total 1180 + 354000 = 355180, taxable 1000 + 300000 = 301000.
        Assert.Equal({"8517", "355180", "301000", "54000"}, {CStr(D.Rows(1)("HSN")), CStr(Val(D.Rows(1)("TOTAL"))), CStr(Val(D.Rows(1)("TXBLE"))), CStr(Val(D.Rows(1)("IGST")))})
        Dim Ws = Excel(F)
        ' Row 3 sums the two HSNs: total 1262 + 355180 = 356442, taxable 302200, IGST 54000.
        Assert.Equal({"2", "356442", "302200", "54000"}, {Cell(Ws, 3, 1), Cell(Ws, 3, 5), Cell(Ws, 3, 7), Cell(Ws, 3, 8)})
        Click(F, "BtnCsv")
        Dim Csv = IO.File.ReadAllLines(IO.Path.Combine(Application.StartupPath, "CSV", "GSTR1HSNNEW.csv"))
        Assert.Equal(3, Csv.Length)
        ' Eleven header fields, each in quotes.
        Assert.Equal(11, Csv(0).Split(","c).Length)
        Assert.StartsWith("""HSN"",""Description"",""UQC""", Csv(0))
        ' The 8517 line's second field, the description, is empty.
        Assert.StartsWith("""8517"",""""", Csv(2))
        ' The last message tells where the file was saved.
        Assert.Contains("Saved to", Messages.Last())

        Dim Y = Run(Of GSTR1HSNyly)("HSN_YEARLY")
        Click(Y, "BtnGenerate")
        D = Grid(Y)
        Assert.Equal({"1200", "150500", "27000"}, {CStr(Val(D.Rows(0)("TXBLE"))), CStr(Val(D.Rows(1)("TXBLE"))), CStr(Val(D.Rows(1)("IGST")))})
        ' A leading apostrophe, if present, is trimmed before comparing.
        Assert.Equal("8517", Cell(Excel(Y), 6, 1).Trim("'"c))

        Dim O = Open(Of GSTR1HSN)()
        O.optsret.Checked = True
        Click(O, "BtnGenerate")
        Dim R = Grid(O).Rows.Cast(Of DataRow).Single()
        ' Both returns are HSN 8517: quantity 2, net 590 + 177000, taxable 500 + 150000, CGST 45
        ' from SRR1 alone.
        Assert.Equal({"8517", "2", "177590", "150500", "45"}, {CStr(R("HSN")), CStr(Val(R("QTY"))), CStr(Val(R("NET"))), CStr(Val(R("TXBLE"))), CStr(Val(R("CGST")))})
        Assert.Equal("8517", Cell(Excel(O), 5, 1).Trim("'"c))
    End Sub

    <Fact>
    Public Sub HsnValidateAndProductwiseSalesListTheProductsSold()
        Dim F = Run(Of HSNValidate)("HSN_Validate")
        Click(F, "BtnGenerate")
        Dim D = Grid(F)
        ' Products sold in February, the 5% item first; tax is shown with two decimals.
        Assert.Equal({"SRP5", "1006", "5.00", "SRP18", "8517", "18.00"}, {D.Rows(0)("CODE"), D.Rows(0)("HSN"), Trim(D.Rows(0)("TAX")), D.Rows(1)("CODE"), D.Rows(1)("HSN"), Trim(D.Rows(1)("TAX"))}.Select(Function(V) CStr(V)).ToArray())
        Assert.Equal("SRP18", Cell(Excel(F), 6, 1))
        Dim P = Run(Of GSTProdSale)("Prodsale")
        Click(P, "BtnGenerate")
        D = Grid(P)
        ' Four sale lines plus a total row.
        Assert.Equal(5, D.Rows.Count)
        Assert.Equal({"SR903", "PHONE 18", "300000", "18.00", "54000", "354000"}, {D.Rows(3)("InvoiceNo"), D.Rows(3)("ItemName"), Val(D.Rows(3)("Amount")), Trim(D.Rows(3)("IGSTPER")), Val(D.Rows(3)("IGST")), Val(D.Rows(3)("Total"))}.Select(Function(V) CStr(V)).ToArray())
        ' Totals: quantity 10 + 2 + 4 + 2 = 18, amount 302200, SGST 120, total 356440 as in the
        ' register.
        Assert.Equal({"18", "302200", "120", "54000", "356440"}, {Val(D.Rows(4)("QTY")), Val(D.Rows(4)("Amount")), Val(D.Rows(4)("SGST")), Val(D.Rows(4)("IGST")), Val(D.Rows(4)("Total"))}.Select(Function(V) CStr(V)).ToArray())
        Dim Ws = Excel(P)
        ' The total must appear in column 20 within the first 30 rows; First throws if it does
        ' not.
        Assert.Equal("356440", Enumerable.Range(1, 30).Select(Function(N) Cell(Ws, N, 20)).First(Function(V) V = "356440"))
    End Sub

    <Fact>
    Public Sub EinvoiceRegisterAndAnnexureOneShowTheB2bAndB2cSupplies()
        Dim F = Run(Of EinvReg)("EINVREG")
        Click(F, "BtnGenerate")
        Dim D = Grid(F)
        ' SR901 alone, plus the total row.
        Assert.Equal(2, D.Rows.Count)
        ' AM1 and TX1 hold the 5% part (1000, tax 25 + 25 = 50), AM3 and TX3 the 18% part (1000,
        ' 90 + 90 = 180).
        Assert.Equal({"SR901", "1000", "50", "1000", "180", "2230"}, {D.Rows(0)("BILLNO"), Val(D.Rows(0)("AM1")), Val(D.Rows(0)("TX1")), Val(D.Rows(0)("AM3")), Val(D.Rows(0)("TX3")), Val(D.Rows(0)("NET"))}.Select(Function(V) CStr(V)).ToArray())
        Assert.Equal("Total", CStr(D.Rows(1)("BDATE")))
        Dim Ws = Excel(F)
        Assert.Equal("SR901", Enumerable.Range(1, 6).Select(Function(N) Cell(Ws, N, 2)).First(Function(V) V = "SR901"))

        Dim A = Run(Of ANX1B2B)("ANNEXURE1B2BToolStripMenuItem")
        Click(A, "BtnGenerate")
        D = Grid(A)
        ' SR901's two lines and the credit note SRR1.
        Assert.Equal(3, D.Rows.Count)
        Assert.Equal({"Invoice", "SR901", "1006", "1000", "25"}, {D.Rows(0)("DTYPE"), D.Rows(0)("BILLNO"), D.Rows(0)("HSN"), Val(D.Rows(0)("TXBLE")), Val(D.Rows(0)("CGST"))}.Select(Function(V) CStr(V)).ToArray())
        Assert.Equal({"Credit Note", "SRR1", "8517", "500", "45"}, {D.Rows(2)("DTYPE"), D.Rows(2)("BILLNO"), D.Rows(2)("HSN"), Val(D.Rows(2)("TXBLE")), Val(D.Rows(2)("SGST"))}.Select(Function(V) CStr(V)).ToArray())
        Assert.Equal("SRR1", Cell(Excel(A), 7, 4))

        Dim C = Run(Of ANX1B2CS)("ANNEXUREIB2CToolStripMenuItem")
        Click(C, "BtnGenerate")
        D = Grid(C)
        Assert.Equal(2, D.Rows.Count)
        ' State 27 nets SR903 against SRR2: 300000 − 150000 = 150000 taxable, IGST 54000 − 27000 =
        ' 27000; state 29 holds SR902's 200 with cess 2.
        Assert.Equal({"27-MAHARASHTRA", "Yes", "150000", "27000", "29-KARNATAKA", "No", "200", "2"}, {D.Rows(0)("PLACE"), D.Rows(0)("IACT"), Val(D.Rows(0)("TXBLE")), Val(D.Rows(0)("IGST")), D.Rows(1)("PLACE"), D.Rows(1)("IACT"), Val(D.Rows(1)("TXBLE")), Val(D.Rows(1)("CESS"))}.Select(Function(V) CStr(V)).ToArray())
        Assert.Equal("29-KARNATAKA", Cell(Excel(C), 6, 1))
    End Sub

    <Fact>
    Public Sub Trans2DocumentsAndCessReportsGetTheMonth()
        Dim F = Run(Of Trans2)("TRANS2")
        Click(F, "BtnPrint")
        Dim D = CType(Report().DataSource, DataTable)
        ' By HSN: 1006 with 14 units and 1200; 8517 with 1000 + 300000 and IGST 54000.
        Assert.Equal({"1006", "14", "1200", "8517", "301000", "54000"}, {D.Rows(0)("PM_HSN"), D.Rows(0)("SD_QTY"), D.Rows(0)("SD_AMT"), D.Rows(1)("PM_HSN"), D.Rows(1)("SD_AMT"), D.Rows(1)("SD_IGSTAMT")}.Select(Function(V) CStr(V)).ToArray())
        Click(Run(Of Gstdocuments)("Documents"), "BtnPrint")
        D = CType(Report().DataSource, DataTable)
        ' Row 0 runs over the bills SR901 to SR903 (3), row 1 over the returns SRR1 to SRR2 (2).
        Assert.Equal({"SR901", "SR903", "3", "SRR1", "SRR2", "2"}, {D.Rows(0)("SRFROM"), D.Rows(0)("SRTO"), D.Rows(0)("TOTNUM"), D.Rows(1)("SRFROM"), D.Rows(1)("SRTO"), D.Rows(1)("TOTNUM")}.Select(Function(V) CStr(V)).ToArray())
        Click(Run(Of Cessreport)("KFCToolStripMenuItem"), "BtnPrint")
        ' Only SR902 carries cess; the report gives its amount 2.
        Dim R = CType(Report().DataSource, DataTable).Rows.Cast(Of DataRow).Single()
        Assert.Equal({"SR902", "200", "2"}, {CStr(R("sh_no")), CStr(R("sd_amt")), CStr(R("sd_cess"))})
    End Sub

    <Fact>
    Public Sub Gstr2MatchingAndHsnInwardCompareThePurchases()
        Dim F = Run(Of GSTR2MATCHNEW)("GSTR2_Matching")
        Click(F, "BtnMissingours")
        Dim D = Grid(F)
        Dim Inv1 = Rows(D, "BillNo", "INV-1").Single(), Inv2 = Rows(D, "BillNo", "INV-2").Single()
        ' INV-1 is both uploaded and purchased: 5250 net, 5000 taxable and CGST 125 on both sides.
        Assert.Equal({5250.0, 5000, 125, 5250, 5000, 125}, {rnull(Inv1("InvAmt")), rnull(Inv1("Taxable")), rnull(Inv1("CGST")), rnull(Inv1("SInvAmt")), rnull(Inv1("STaxable")), rnull(Inv1("SCGST"))})
        ' INV-2 was uploaded but never purchased, so its S amount is 0.
        Assert.Equal({1180.0, 0}, {rnull(Inv2("InvAmt")), rnull(Inv2("SInvAmt"))})
        Dim Ws = Excel(F)
        Assert.Equal("INV-1", Enumerable.Range(5, 20).Select(Function(N) Cell(Ws, N, 3)).First(Function(V) V = "INV-1"))
        ' With mismatches only, INV-1 agrees and drops out while INV-2 stays.
        F.Optmismatched.Checked = True
        Click(F, "BtnMissingours")
        Assert.Empty(Rows(Grid(F), "BillNo", "INV-1"))
        Assert.Single(Rows(Grid(F), "BillNo", "INV-2"))
        F.OptAll.Checked = True
        Click(F, "BtnMissingTheirs")
        ' The other direction finds INV-1's own purchase net, 5000 + 250 = 5250.
        Assert.Equal(5250, rnull(Rows(Grid(F), "BillNo", "INV-1").Single()("OInvAmt")))

        Dim O = Open(Of GSTR2MATCH)()
        Click(O, "BtnGenerate")
        ' Generate must come first; the missing list then holds INV-2 (1180) but not the matched
        ' INV-1.
        Click(O, "BtnMissingours")
        Assert.Equal(1180, Val(Rows(Grid(O), "BillNo", "INV-2").Single()("Amount")))
        Assert.Empty(Rows(Grid(O), "BillNo", "INV-1"))

        Dim H = Run(Of HSNInward)("HSNInwardToolStripMenuItem")
        Click(H, "BtnGenerate")
        Dim R = Rows(Grid(H), "HSN", "1006").Single()
        ' The inward 1006 line from INV-1: 100 units, 5000 taxable, its 250 tax split 125 and 125.
        Assert.Equal({"100", "5000", "125", "125"}, {CStr(Val(R("QTY"))), CStr(Val(R("TXBLE"))), CStr(Val(R("CGST"))), CStr(Val(R("SGST")))})
        Assert.Equal("1006", Cell(Excel(H), 5, 1).Trim("'"c))
    End Sub

    <Fact>
    Public Sub TaxwiseRegistersByDayByBillAndOfReturns()
        Dim F = Open(Of VatSalesReg)()
        Click(F, "BtnGenerate")
        Dim D = Grid(F)
        ' Three February bill days plus a total row.
        Assert.Equal(4, D.Rows.Count)
        Assert.Equal({"1000", "50", "1000", "180", "2230"}, {Val(D.Rows(0)("Sale_5")), Val(D.Rows(0)("Gst_5")), Val(D.Rows(0)("Sale_18")), Val(D.Rows(0)("Gst_18")), Val(D.Rows(0)("Net"))}.Select(Function(V) CStr(V)).ToArray())
        ' Gst_5 is 50 + 10 = 60 and Gst_18 is 180 + 54000 = 54180.
        Assert.Equal({"1200", "60", "301000", "54180", "356440"}, {Val(D.Rows(3)("Sale_5")), Val(D.Rows(3)("Gst_5")), Val(D.Rows(3)("Sale_18")), Val(D.Rows(3)("Gst_18")), Val(D.Rows(3)("Net"))}.Select(Function(V) CStr(V)).ToArray())
        Assert.Equal("356440", Cell(Excel(F), 8, 9))
        Click(F, "BtnPrint")
        Assert.Equal(302200, Total(Report().DataSource, "sd_amt"))

        Dim B = Run(Of VatSalesRegBillwise)("Sales_Register_Billwise")
        Click(B, "BtnGenerate")
        D = Grid(B)
        Dim B2 = Rows(D, "BillNo", "SR902").Single()
        ' SR902, named CASH: 200 plus 10 tax gives 210.
        Assert.Equal({"CASH", "200", "10", "210"}, {B2("Party"), Val(B2("Sale_5")), Val(B2("Gst_5")), Val(B2("Net"))}.Select(Function(V) CStr(V)).ToArray())
        Assert.Equal("356440", CStr(Val(D.Rows(3)("Net"))))
        Dim Ws = Excel(B)
        Assert.Equal("SR902", Enumerable.Range(5, 4).Select(Function(N) Cell(Ws, N, 3)).First(Function(V) V = "SR902"))
        Click(B, "BtnPrint")
        Assert.Equal(4, CType(Report().DataSource, DataTable).Rows.Count)

        ' A day of zero-rate sales only: the total row is styled up to Net.
        Dim ZeroRate = Sub(Z As Form)
                           ' 1 March 2021 holds only SR904 at 0%, so row 1 is the total row.
                           Click(Range(Z, New Date(2021, 3, 1), New Date(2021, 3, 1)), "BtnGenerate")
                           Assert.Equal(Drawing.Color.SteelBlue, Ctl(Of DataGridView)(Z, "RptView").Rows(1).Cells("Net").Style.BackColor)
                       End Sub
        ZeroRate(Open(Of VatSalesReg)())
        ZeroRate(Run(Of VatSalesRegBillwise)("Sales_Register_Billwise"))
        ' Bills 99 and 100 of one day: the day runs from 99 to 100.
        Dim Day = Range(Open(Of VatSalesReg)(), New Date(2021, 3, 2), New Date(2021, 3, 2))
        Click(Day, "BtnGenerate")
        ' The range runs from 99 to 100, so the bill numbers are ordered as numbers; as text "100"
        ' would come before "99".
        Assert.Equal({"99", "100"}, {Trim(Grid(Day).Rows(0)("BillNo_From")), Trim(Grid(Day).Rows(0)("BillNo_To"))})

        Dim R2 = Open(Of SalesRetReg)()
        Click(R2, "BtnGenerate")
        D = Grid(R2)
        ' SRR1, SRR2, then the total 177590.
        Assert.Equal({"590", "177000", "177590"}, {Val(D.Rows(0)("Net")), Val(D.Rows(1)("Net")), Val(D.Rows(2)("Net"))}.Select(Function(V) CStr(V)).ToArray())
        Assert.Equal("SRR2", Cell(Excel(R2), 6, 3))
        Click(R2, "BtnPrint")
        Assert.Equal(150500, Total(Report().DataSource, "sd_amt"))
    End Sub

    <Fact>
    Public Sub JournalDepartmentsCommissionAndGrossProfit()
        Dim P = Open(Of DeptSales)()
        Click(P, "BtnGenerate")
        Dim D = Grid(P, "DgvSalesMan")
        ' GROCERY is 1050 + 210 = 1260 and MOBILE 1180 + 354000 = 355180.
        Assert.Equal({"GROCERY", "1260", "MOBILE", "355180"}, {D.Rows(0)("department"), D.Rows(0)("sales"), D.Rows(1)("department"), D.Rows(1)("sales")}.Select(Function(V) CStr(V)).ToArray())
        ' The GROCERY row is made current before its items are loaded.
        Ctl(Of DataGridView)(P, "DgvSalesMan").CurrentCell = Ctl(Of DataGridView)(P, "DgvSalesMan").Rows(0).Cells(0)
        P.Load_ItemDetails()
        Assert.Equal({"RICE 5", "1260"}, {CStr(Grid(P, "DgvItem").Rows(0)("s_pmnm")), CStr(Val(Grid(P, "DgvItem").Rows(0)("s_amt")))})
        Click(P, "BtnPrint")
        ' 1260 + 355180 = 356440.
        Assert.Equal(356440, Total(Report().DataSource, "sales"))

        Click(Run(Of RepCommission)("Commission_Report"), "BtnPrint")
        ' Only SR901 carries a rep code.
        Dim R = CType(Report().DataSource, DataTable).Rows.Cast(Of DataRow).Single()
        Assert.Equal({"SRREP", "RAMU", "SR901", "2230"}, {CStr(R("SH_RC")), CStr(R("RM_NM")), CStr(R("SH_NO")), CStr(R("SH_NET"))})

        Dim G = Run(Of GpBil)("Billwise_GP")
        Click(G, "BtnGenerate")
        D = Grid(G, "DgvRpt")
        ' SR901: sales 2000, cost from the lines' SD_NRT, 10 × 80 + 2 × 400 = 1600, GP 400.
        Assert.Equal({"2000", "1600", "400"}, {D.Rows(0)("SALES"), D.Rows(0)("COST"), D.Rows(0)("GP")}.Select(Function(V) CStr(V)).ToArray())
        ' SR902 gives 200 − 4 × 40 = 40 and SR903 300000 − 2 × 120000 = 60000; 400 + 40 + 60000 =
        ' 60440.
        Assert.Equal(60440, Total(D, "GP"))
        Assert.Equal("60000", Cell(Excel(G), 6, 6))
        Click(G, "BtnView")
        Assert.Equal(3, CType(Report().DataSource, DataTable).Rows.Count)
        Dim Printed = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Print")
        ' Existing GPBILL_ files are noted first so Single finds the one BtnPrint writes; with no
        ' folder yet the list is empty.
        Dim Before = If(IO.Directory.Exists(Printed), IO.Directory.GetFiles(Printed, "GPBILL_*"), {})
        Click(G, "BtnPrint")
        Assert.Contains("SR903", IO.File.ReadAllText(IO.Directory.GetFiles(Printed, "GPBILL_*").Except(Before).Single()))

        Dim J = Open(Of SalesJournal)()
        Click(J, "BtnGenerate")
        D = Grid(J, "DgvSalesJournal")
        ' The three February bills, in bill order.
        Assert.Equal({"SR901", "SR902", "SR903"}, D.Rows.Cast(Of DataRow).Select(Function(Rw) CStr(Rw("sh_no"))).ToArray())
        ' 2230 + 212 + 354000 = 356442, cess included.
        Assert.Equal(356442, Total(D, "Sh_Net"))
        Click(J, "BtnPrint")
        Assert.Equal(3, CType(Report().DataSource, DataTable).Rows.Count)
    End Sub

    <Fact>
    Public Sub AMonthWithoutBillsGivesEmptyReports()
        Dim Jun As New Date(2020, 6, 1), Jun30 As New Date(2020, 6, 30)
        Dim B = Range(Run(Of GSTR1B2B)("GSTR1_B2B"), Jun, Jun30)
        Click(B, "BtnGenerate")
        ' June 2020 holds none of the seeded bills.
        Assert.Equal(0, Grid(B).Rows.Count)
        ' Next search on an empty result must run without error.
        Click(B, "BtnNextSrch")
        Dim H = Range(Run(Of GSTR1HSNNEW)("GSTR1_HSN"), Jun, Jun30)
        Click(H, "BtnGenerate")
        Assert.Equal(0, Grid(H).Rows.Count)
        Dim S = Range(Run(Of SalesCashReg)("Sales_Register"), Jun, Jun30)
        Click(S, "BtnGenerate")
        Assert.Contains("No records found", Messages)
        Click(Range(Run(Of GstSalesSum)("Sales_Summary"), Jun, Jun30), "BtnPrint")
        Assert.Equal(0, CType(Report().DataSource, DataTable).Rows.Count)
        Dim E = Range(Run(Of EinvReg)("EINVREG"), Jun, Jun30)
        Click(E, "BtnGenerate")
        ' With no bills the e-invoice register still gives its Total row, with NET 0.
        Assert.Equal("Total", CStr(Grid(E).Rows.Cast(Of DataRow).Single()("BDATE")))
        Assert.Equal(0, Val(Grid(E).Rows(0)("NET")))
        Assert.Empty(Messages)
    End Sub
End Class
