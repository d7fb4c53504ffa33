Imports System.ComponentModel
Imports System.Data.SqlClient

''' <summary>
''' The accounts screens from Mainform (Accounts and Accounts Reports are hidden: their items are
''' clicked with PerformClick). Each test works in a branch of its own, so the books it reads hold
''' only its vouchers. Voucher lines are typed into the grid's cells, in its blank last line.
''' </summary>
Public Class AccountsTests
    Private Shared Seq As Integer

    Private Shared Function Sql(Text As String, Optional Cons As String = Nothing) As Object
        Using Cn As New SqlConnection(If(Cons, m_AcConstring))
            Cn.Open()
            Return New SqlCommand(Text, Cn).ExecuteScalar()
        End Using
    End Function

    Private Shared Function Unique() As String
        Seq += 1
        Return Format(Now, "HHmmss") & Seq
    End Function

    ' A branch of the accounts database for one test (codes are 3 characters).
    Private Shared Function NewBranch() As String
        Dim Code As String
        Do
            Code = Chr(65 + Int(Rnd() * 26)) & Chr(65 + Int(Rnd() * 26)) & Chr(65 + Int(Rnd() * 26))
        Loop Until CInt(Sql("SELECT COUNT(*) FROM BRMAS WHERE BR_COD='" & Code & "'")) = 0
        Sql("INSERT INTO BRMAS(BR_COD,BR_NM) VALUES('" & Code & "','BRANCH " & Code & "')")
        Return Code
    End Function

    Private Shared Function Open(Of T As Form)(Item As ToolStripItem) As T
        Item.PerformClick()
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ' An account made on the Account Master: code, name, group and type (list index).
    Private Shared Function NewAccount(Main As Mainform, Name As String, Group As String, TypeIndex As Integer) As String
        Dim Code As String = "A" & Unique()
        Dim F As AccountMaster = Open(Of AccountMaster)(Main.Account_Master)
        F.ActiveControl = F.txtname
        F.txtcode.Text = Code
        Raise(F.txtcode, "Validating", New CancelEventArgs)
        F.txtname.Text = Name
        F.txtgroup.Text = Group
        F.cmbtype.SelectedIndex = TypeIndex
        F.CmdSave.PerformClick()
        F.Close()
        Return Code
    End Function

    ' Enters the voucher box as the user does: the next number comes up, leaving the box loads
    ' it (a saved voucher when Number is given).
    Private Shared Sub LoadVoucher(F As Form, Box As TextBox, Optional Number As Double = 0)
        F.ActiveControl = Box
        If Number <> 0 Then Box.Text = Number.ToString()
        Raise(Box, "Validating", New CancelEventArgs)
    End Sub

    Private Shared Function Lines(Grid As DataGridView) As DataTable
        Return CType(Grid.DataSource, DataTable)
    End Function

    ' One line typed into a voucher grid's blank last line: the account in its code cell, then the
    ' other cells by column name.
    Private Shared Sub AddLine(Grid As DataGridView, Code As String, ParamArray Cells As Object())
        Dim Row As Integer = Grid.Rows.Count - 1
        TypeCell(Grid, 1, Row, Code)
        For I As Integer = 0 To Cells.Length - 1 Step 2
            TypeCell(Grid, Grid.Columns(CStr(Cells(I))).Index, Row, CStr(Cells(I + 1)))
        Next
    End Sub

    ' A receipt of the lines given as account, amount.
    Private Shared Function SaveReceipt(Main As Mainform, Br As String, ParamArray Accounts As Object()) As Double
        Dim F As RctVou = Open(Of RctVou)(Main.Receipt_Voucher)
        LoadVoucher(F, F.TxtVou)
        Dim No As Double = Val(F.TxtVou.Text)
        F.txtBc.Text = Br
        For I As Integer = 0 To Accounts.Length - 1 Step 2
            AddLine(F.DgvVehicle, Accounts(I), "le_amt", Accounts(I + 1).ToString())
        Next
        F.TxtNar.Text = "RECEIPT " & Br
        F.CmdSave.PerformClick()
        F.Close()
        Return No
    End Function

    Private Shared Function SavePayment(Main As Mainform, Br As String, ParamArray Accounts As Object()) As Double
        Dim F As PayVou = Open(Of PayVou)(Main.Payment_Voucher)
        LoadVoucher(F, F.TxtVou)
        Dim No As Double = Val(F.TxtVou.Text)
        F.txtBc.Text = Br
        For I As Integer = 0 To Accounts.Length - 1 Step 2
            AddLine(F.DgvVehicle, Accounts(I), "le_amt", Accounts(I + 1).ToString())
        Next
        F.CmdSave.PerformClick()
        F.Close()
        Return No
    End Function

    Private Shared Function SaveJournal(F As JV, Br As String, DrCode As String, DrAmt As Double, CrCode As String, CrAmt As Double) As Double
        LoadVoucher(F, F.TxtVou)
        Dim No As Double = Val(F.TxtVou.Text)
        F.txtBc.Text = Br
        AddLine(F.DgvVehicle, DrCode, "le_dramt", DrAmt.ToString())
        AddLine(F.DgvVehicle, CrCode, "le_cramt", CrAmt.ToString())
        F.TxtNar.Text = "JOURNAL " & Br
        F.CmdSave.PerformClick()
        Return No
    End Function

    ' The signed total of a voucher's lines on one account (debit above 0).
    Private Shared Function Posted(Vtyp As String, No As Double, Code As String) As Double
        Return CDbl(Sql("SELECT ISNULL(SUM(LE_AMT),0) FROM LEDGER WHERE LE_VTYP='" & Vtyp & "' AND LE_VN=" & No & " AND LE_COD='" & Code & "'"))
    End Function

    <Fact>
    Public Sub ReceiptPaymentAndJournalAreSavedEditedAndDeleted()
        Dim Main As Mainform = Login()
        Dim Br As String = NewBranch()
        Dim Cust As String = NewAccount(Main, "CUSTOMER " & Br, "005", 0)
        Dim Rent As String = NewAccount(Main, "RENT " & Br, "009", 2)
        Assert.Equal("SD", Sql("SELECT AC_UNTYP FROM ACMAS WHERE AC_COD='" & Cust & "'"))
        Assert.Equal("3", Sql("SELECT AC_TYP FROM ACMAS WHERE AC_COD='" & Rent & "' AND AC_GC='009'"))

        Dim Rv As Double = SaveReceipt(Main, Br, Cust, 1000, Rent, 40)
        Assert.Equal(1040.0, Posted("01", Rv, "CASH"))
        Assert.Equal(-1000.0, Posted("01", Rv, Cust))
        Assert.Equal(-40.0, Posted("01", Rv, Rent))
        Dim Pv As Double = SavePayment(Main, Br, Rent, 300, Cust, 25)
        Assert.Equal(-325.0, Posted("03", Pv, "CASH"))
        Assert.Equal(300.0, Posted("03", Pv, Rent))
        Assert.Equal(25.0, Posted("03", Pv, Cust))
        Dim J As JV = Open(Of JV)(Main.Journal_Voucher)
        Dim Jv As Double = SaveJournal(J, Br, Rent, 50, Cust, 50)
        Assert.Equal(50.0, Posted("05", Jv, Rent))
        Assert.Equal("JOURNAL " & Br, Sql("SELECT NA_NAR FROM NARRATION WHERE NA_VTYP='05' AND NA_VN=" & Jv))

        ' The receipt loaded again by its number, its amount changed and saved over.
        Dim F As RctVou = Open(Of RctVou)(Main.Receipt_Voucher)
        LoadVoucher(F, F.TxtVou, Rv)
        Assert.Equal(Cust, F.DgvVehicle.Rows(0).Cells("le_cod").Value)
        Assert.Equal("RECEIPT " & Br, F.TxtNar.Text)
        TypeCell(F.DgvVehicle, 4, 0, "1200")
        F.CmdSave.PerformClick()
        Assert.Equal(1240.0, Posted("01", Rv, "CASH"))
        Assert.Equal(-1200.0, Posted("01", Rv, Cust))
        Assert.Equal(3, CInt(Sql("SELECT COUNT(*) FROM LEDGER WHERE LE_VTYP='01' AND LE_VN=" & Rv)))
        F.Close()

        ' The journal loaded and deleted.
        LoadVoucher(J, J.TxtVou, Jv)
        J.cmdDelete.PerformClick()
        Assert.Contains("Delete this voucher ?", Messages)
        Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM LEDGER WHERE LE_VTYP='05' AND LE_VN=" & Jv)))
        Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM NARRATION WHERE NA_VTYP='05' AND NA_VN=" & Jv)))
        J.Close()
    End Sub

    ' The signed total of a branch's vouchers of one type on one account.
    Private Shared Function BranchPosted(Vtyp As String, Br As String, Code As String) As Double
        Return CDbl(Sql("SELECT ISNULL(SUM(LE_AMT),0) FROM LEDGER WHERE LE_VTYP='" & Vtyp & "' AND LE_BC='" & Br & "' AND LE_COD='" & Code & "'"))
    End Function

    <Fact>
    Public Sub SalesVoucherLinesAreSaved()
        Dim Main As Mainform = Login()
        Dim Br As String = NewBranch()
        Dim Cust As String = NewAccount(Main, "CUSTOMER " & Br, "005", 0)
        Dim Comm As String = NewAccount(Main, "COMMISSION " & Br, "008", 2)
        Dim F As SV = Open(Of SV)(Main.Sales_Voucher)
        LoadVoucher(F, F.TxtVou)
        F.txtBc.Text = Br
        AddLine(F.DgvVehicle, Cust, "le_dramt", "600")
        AddLine(F.DgvVehicle, Comm, "le_cramt", "600")
        F.CmdSave.PerformClick()
        Assert.Equal(600.0, BranchPosted("02", Br, Cust))
        Assert.Equal(-600.0, BranchPosted("02", Br, Comm))
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM LEDGER WHERE LE_VTYP='02' AND LE_BC='" & Br & "'")))
        F.Close()
    End Sub

    ''' <summary>
    ''' A purchase voucher of two lines typed in; then one posted as GRct posts its purchases
    ''' (get_puvou and add_ledger, which dates the bill with the time of day) loads on the screen and is deleted.
    ''' </summary>
    <Fact>
    Public Sub PurchaseVoucherIsSavedAndAGrctPostingLoads()
        Dim Main As Mainform = Login()
        Dim Br As String = NewBranch()
        Dim Sup As String = NewAccount(Main, "SUPPLIER " & Br, "005", 0)
        Dim Rent As String = NewAccount(Main, "RENT " & Br, "009", 2)
        Dim F As PuVou = Open(Of PuVou)(Main.Purchase_Voucher)
        LoadVoucher(F, F.TxtVou)
        F.txtBc.Text = Br
        F.txtcode.Text = Sup
        AddLine(F.DgvVehicle, Rent, "le_amt", "90")
        AddLine(F.DgvVehicle, "PUR", "le_amt", "9.5")
        F.CmdSave.PerformClick()
        Assert.Equal(-99.5, BranchPosted("04", Br, Sup))
        Assert.Equal(90.0, BranchPosted("04", Br, Rent))
        Assert.Equal(3, CInt(Sql("SELECT COUNT(*) FROM LEDGER WHERE LE_VTYP='04' AND LE_BC='" & Br & "'")))
        F.Close()

        Dim Vn As Double = CDbl(Sql("DECLARE @VN FLOAT,@D VARCHAR(10) SET @D=CONVERT(VARCHAR(10),GETDATE(),120) EXEC get_puvou @VN OUTPUT " &
            "EXEC add_ledger '04',@VN,0,@D,'" & Br & "','2','" & Sup & "',-52,'GRN No. 1','G" & Br & "' " &
            "EXEC add_ledger '04',@VN,1,@D,'" & Br & "','1','PUR',52,'GRN No. 1','G" & Br & "' SELECT @VN"))
        F = Open(Of PuVou)(Main.Purchase_Voucher)
        LoadVoucher(F, F.TxtVou, Vn)
        Assert.Equal(Sup, F.txtcode.Text)
        Assert.Equal(Date.Today, F.DtpBdt.Value.Date)
        Assert.Equal("PUR", F.DgvVehicle.Rows(0).Cells("le_cod").Value)
        Assert.Equal(52.0, Val(F.LblTotal.Text))
        F.cmdDelete.PerformClick()
        Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM LEDGER WHERE LE_VTYP='04' AND LE_VN=" & Vn)))
        Assert.DoesNotContain("Not Saved", Messages)
        F.Close()
    End Sub

    ' The rows of a book's grid whose column Col holds Text.
    Private Shared Function Row(Grid As DataGridView, Col As String, Text As String) As DataGridViewRow
        Return Grid.Rows.Cast(Of DataGridViewRow)().First(Function(R) Trim(RnullS(R.Cells(Col).Value)) = Text)
    End Function

    ''' <summary>
    ''' A sale of 1500 on credit (journal: customer Dr, commission income Cr), 1000 received from
    ''' the customer and 300 of rent paid: cash 700 and the customer's 500 against income 1500 and
    ''' rent 300, so a net profit of 1200 that the balance sheet sets against the 1200 of assets.
    ''' </summary>
    <Fact>
    Public Sub BooksShowTheVouchers()
        Dim Main As Mainform = Login()
        Dim Br As String = NewBranch()
        Dim Cust As String = NewAccount(Main, "CUSTOMER " & Br, "005", 0)
        Dim Comm As String = NewAccount(Main, "COMMISSION " & Br, "008", 2)
        Dim Rent As String = NewAccount(Main, "RENT " & Br, "009", 2)
        Dim J As JV = Open(Of JV)(Main.Journal_Voucher)
        Dim Jv As Double = SaveJournal(J, Br, Cust, 1500, Comm, 1500)
        J.Close()
        Dim Rv As Double = SaveReceipt(Main, Br, Cust, 1000)
        Dim Pv As Double = SavePayment(Main, Br, Rent, 300)

        Dim D As DayBook = Open(Of DayBook)(Main.Day_Book)
        D.txtBc.Text = Br
        D.CmdDown.PerformClick()
        Assert.Equal(1000.0, Val(Row(D.RptView, "s_no", "Rv " & Rv).Cells("s_rct").Value))
        Assert.Equal(300.0, Val(Row(D.RptView, "s_no", "Pv " & Pv).Cells("s_pay").Value))
        Assert.Equal(1500.0, Val(Row(D.RptView, "s_no", "Jv " & Jv).Cells("s_dr").Value))
        Assert.Equal(700.0, Val(Row(D.RptView, "s_des", "Closing Balance").Cells("s_pay").Value))
        D.Close()

        Dim L As Ledger = Open(Of Ledger)(Main.Ledger)
        L.txtBc.Text = Br
        L.TxtCode.Text = Cust
        L.CmdDown.PerformClick()
        Dim Last As DataGridViewRow = L.RptView.Rows(L.RptView.Rows.Count - 1)
        Assert.Equal("Closing Balance", Last.Cells("Particulars").Value)
        Assert.Equal("500.00 Dr", Last.Cells("balance").Value)
        Assert.Equal("COMMISSION " & Br, Row(L.RptView, "vouno", "Jv " & Jv).Cells("Particulars").Value)
        L.Close()

        Dim T As Tb = Open(Of Tb)(Main.Trial_Balance)
        T.txtBc.Text = Br
        T.CmdDown.PerformClick()
        Assert.Equal(700.0, Val(Row(T.RptView, "Code", "CASH").Cells("Debit").Value))
        Assert.Equal(1500.0, Val(Row(T.RptView, "Code", Comm).Cells("Credit").Value))
        Assert.Equal(1500.0, Val(Row(T.RptView, "Code", "Total").Cells("Debit").Value))
        Assert.Equal(1500.0, Val(Row(T.RptView, "Code", "Total").Cells("Credit").Value))
        ' Exported as shown: the workbook the Excel stand-in writes when the program goes idle.
        Dim Folders As String() = {IO.Path.GetFullPath("Excel"), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Excel")}
        Dim Files = Function() Folders.Where(AddressOf IO.Directory.Exists).SelectMany(Function(Dir) IO.Directory.GetFiles(Dir, "*.xlsx")).Distinct().ToList()
        Dim Before = Files()
        T.CmdExcel.PerformClick()
        Application.RaiseIdle(EventArgs.Empty)
        Dim Ws = New Microsoft.Office.Interop.Excel.Application().Workbooks.Open(Files().Except(Before).Single()).Worksheets(1)
        Dim I As Integer = 5
        While Trim(RnullS(Ws.Cells(I, 1).Value)) <> "Total"
            I += 1
        End While
        Assert.Equal(1500.0, Val(Ws.Cells(I, 3).Value))
        Assert.Equal(1500.0, Val(Ws.Cells(I, 4).Value))
        T.Close()

        Dim P As Pnl = Open(Of Pnl)(Main.PNL)
        P.txtBc.Text = Br
        P.CmdDown.PerformClick()
        Assert.Equal(300.0, Val(Row(P.RptView, "E_Code", Rent).Cells("Debit").Value))
        Assert.Equal(1500.0, Val(Row(P.RptView, "I_Code", Comm).Cells("Credit").Value))
        Assert.Equal(1200.0, Val(Row(P.RptView, "Expenditure", "Net Profit").Cells("Debit").Value))
        P.Close()

        Dim B As Bsheet = Open(Of Bsheet)(Main.Balance_Sheet)
        B.txtBc.Text = Br
        B.CmdDown.PerformClick()
        Assert.Equal(1200.0, Val(Row(B.RptView, "ldes", "Net Profit").Cells("lamt").Value))
        Assert.Equal(700.0, Val(Row(B.RptView, "aCode", "CASH").Cells("aamt").Value))
        Assert.Equal(500.0, Val(Row(B.RptView, "aCode", Cust).Cells("aamt").Value))
        Assert.Equal(1200.0, Val(Row(B.RptView, "ldes", "Total").Cells("lamt").Value))
        Assert.Equal(1200.0, Val(Row(B.RptView, "ldes", "Total").Cells("aamt").Value))
        ' Enter on the customer's line opens its ledger.
        B.RptView.CurrentCell = Row(B.RptView, "aCode", Cust).Cells("ades")
        Raise(B.RptView, "KeyDown", New KeyEventArgs(Keys.Enter))
        L = Application.OpenForms.OfType(Of Ledger)().Last()
        Assert.Equal(Cust, L.TxtCode.Text)
        Assert.Equal("500.00 Dr", L.RptView.Rows(L.RptView.Rows.Count - 1).Cells("balance").Value)
        L.Close()
        B.Close()
    End Sub

    ''' <summary>
    ''' A ledger opened from the trial balance; meanwhile a payment above it goes, so the rebuilt
    ''' report is shorter. The next key comes back to the account that was opened.
    ''' </summary>
    <Fact>
    Public Sub TrialBalanceComesBackToTheAccountOpened()
        Dim Main As Mainform = Login()
        Dim Br As String = NewBranch()
        Dim Rent As String = NewAccount(Main, "RENT " & Br, "009", 2)
        Dim Tel As String = NewAccount(Main, "TELEPHONE " & Br, "009", 2)
        Dim Pv As Double = SavePayment(Main, Br, Rent, 300)
        SavePayment(Main, Br, Tel, 50)
        Dim T As Tb = Open(Of Tb)(Main.Trial_Balance)
        T.txtBc.Text = Br
        T.CmdDown.PerformClick()
        T.RptView.CurrentCell = Row(T.RptView, "Code", Tel).Cells("ac_head")
        Raise(T.RptView, "KeyDown", New KeyEventArgs(Keys.Enter))
        Application.OpenForms.OfType(Of Ledger)().Last().Close()
        Sql("DELETE FROM LEDGER WHERE LE_VTYP='03' AND LE_VN=" & Pv)
        Raise(T, "KeyDown", New KeyEventArgs(Keys.Down))
        Assert.Equal(Tel, Trim(RnullS(T.RptView.CurrentRow.Cells("Code").Value)))
        T.Close()
    End Sub

    ''' <summary>Purchase return: two lines typed into the grid's cells reach the voucher; the blank line does not; loaded again, it is deleted.</summary>
    <Fact>
    Public Sub PurchaseReturnLinesAreTypedIntoTheGridAndDeleted()
        Dim Main As Mainform = Login()
        Dim Br As String = NewBranch()
        Dim Sup As String = NewAccount(Main, "SUPPLIER " & Br, "005", 0)
        Dim F As PRVou = Open(Of PRVou)(Main.Purchase_Return_Voucher)
        LoadVoucher(F, F.TxtVou)
        Dim No As Double = Val(F.TxtVou.Text)
        F.txtBc.Text = Br
        F.txtcode.Text = Sup
        AddLine(F.DgvVehicle, "PUR", "le_amt", "100")
        AddLine(F.DgvVehicle, "CASH", "le_amt", "50")
        Assert.Equal(150.0, Val(F.LblTotal.Text))
        F.CmdSave.PerformClick()
        Assert.Equal(150.0, Posted("06", No, Sup))
        Assert.Equal(-100.0, Posted("06", No, "PUR"))
        Assert.Equal(-50.0, Posted("06", No, "CASH"))
        Assert.Equal(3, CInt(Sql("SELECT COUNT(*) FROM LEDGER WHERE LE_VTYP='06' AND LE_VN=" & No)))
        LoadVoucher(F, F.TxtVou, No)
        F.cmdDelete.PerformClick()
        Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM LEDGER WHERE LE_VTYP='06' AND LE_VN=" & No)))
        Assert.DoesNotContain("Not Saved", Messages)
        F.Close()
    End Sub

    ''' <summary>
    ''' Sales return: a debit and a credit line typed into the grid's cells reach the voucher once
    ''' they tally; a Ref.No. left empty takes the Cr.No. box.
    ''' </summary>
    <Fact>
    Public Sub SalesReturnLinesAreTypedIntoTheGrid()
        Dim Main As Mainform = Login()
        Dim Br As String = NewBranch()
        Dim F As Srv = Open(Of Srv)(Main.Sales_Return_Voucher)
        LoadVoucher(F, F.TxtVou)
        Dim No As Double = Val(F.TxtVou.Text)
        F.txtBc.Text = Br
        F.TxtBillno.Text = "CR" & Br
        AddLine(F.DgvVehicle, "SAL", "le_rn", "", "le_dramt", "80")
        Assert.Equal("CR" & Br, RnullS(F.DgvVehicle(3, 0).Value))
        AddLine(F.DgvVehicle, "CASH", "le_cramt", "70")
        F.CmdSave.PerformClick()
        Assert.Contains("Debit/Credit Not tallied ! Cannot Save", Messages)
        Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM LEDGER WHERE LE_VTYP='07' AND LE_VN=" & No)))
        TypeCell(F.DgvVehicle, F.DgvVehicle.Columns("le_cramt").Index, 1, "80")
        F.DgvVehicle.CurrentCell = F.DgvVehicle(1, 2)
        F.CmdSave.PerformClick()
        Assert.Equal(80.0, Posted("07", No, "SAL"))
        Assert.Equal(-80.0, Posted("07", No, "CASH"))
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM LEDGER WHERE LE_VTYP='07' AND LE_VN=" & No)))
        Assert.Equal("CR" & Br, RnullS(Sql("SELECT LE_RN FROM LEDGER WHERE LE_VTYP='07' AND LE_VN=" & No & " AND LE_COD='SAL'")).Trim())
        F.Close()
    End Sub

    ''' <summary>Payment: a voucher with no clearing date loads, and saved over takes its voucher date as the clearing date.</summary>
    <Fact>
    Public Sub PaymentWithoutAClearingDateLoadsAndIsSavedOver()
        Dim Main As Mainform = Login()
        Dim Br As String = NewBranch()
        Dim Pv As Double = SavePayment(Main, Br, "SAL", 300)
        Sql("UPDATE LEDGER SET LE_CDT=NULL WHERE LE_VTYP='03' AND LE_VN=" & Pv)
        Dim F As PayVou = Open(Of PayVou)(Main.Payment_Voucher)
        LoadVoucher(F, F.TxtVou, Pv)
        TypeCell(F.DgvVehicle, F.DgvVehicle.Columns("le_amt").Index, 0, "350")
        F.CmdSave.PerformClick()
        Assert.Equal(350.0, Posted("03", Pv, "SAL"))
        Assert.Equal(-350.0, Posted("03", Pv, "CASH"))
        Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM LEDGER WHERE LE_VTYP='03' AND LE_VN=" & Pv & " AND (LE_CDT IS NULL OR LE_CDT<>LE_DT)")))
        F.Close()
    End Sub

    ''' <summary>Opening balances: two lines typed into the grid's cells reach the voucher.</summary>
    <Fact>
    Public Sub OpeningBalanceLinesAreTypedIntoTheGrid()
        Dim Main As Mainform = Login()
        Dim Br As String = NewBranch()
        Dim F As OpVou = Open(Of OpVou)(Main.Opening_Balance_Entry)
        LoadVoucher(F, F.TxtVou)
        Dim No As Double = Val(F.TxtVou.Text)
        F.txtBc.Text = Br
        AddLine(F.DgvVehicle, "CASH", "le_dramt", "500")
        AddLine(F.DgvVehicle, "SAL", "le_cramt", "500")
        F.CmdSave.PerformClick()
        Assert.Equal(500.0, Posted("Op", No, "CASH"))
        Assert.Equal(-500.0, Posted("Op", No, "SAL"))
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM LEDGER WHERE LE_VTYP='Op' AND LE_VN=" & No)))
        F.Close()
    End Sub

    ''' <summary>Closing stock: two lines typed into the grid's cells reach the voucher.</summary>
    <Fact>
    Public Sub ClosingStockLinesAreTypedIntoTheGrid()
        Dim Main As Mainform = Login()
        Dim Br As String = NewBranch()
        Dim Stock1 As String = NewAccount(Main, "STOCK A " & Br, "007", 3)
        Dim Stock2 As String = NewAccount(Main, "STOCK B " & Br, "007", 3)
        Dim F As CLVou = Open(Of CLVou)(Main.Closing_Stock_Entry)
        LoadVoucher(F, F.TxtVou)
        Dim No As Double = Val(F.TxtVou.Text)
        F.txtBc.Text = Br
        AddLine(F.DgvVehicle, Stock1, "le_amt", "700")
        AddLine(F.DgvVehicle, Stock2, "le_amt", "40")
        F.CmdSave.PerformClick()
        Assert.Equal(700.0, Posted("CL", No, Stock1))
        Assert.Equal(40.0, Posted("CL", No, Stock2))
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM LEDGER WHERE LE_VTYP='CL' AND LE_VN=" & No)))
        F.Close()
    End Sub

    ''' <summary>
    ''' An opening voucher dated the day before the year start (CASH Dr 5000, a supplier Cr 5000,
    ''' its ledger lines written here) comes into the trial balance and the balance sheet.
    ''' </summary>
    <Fact>
    Public Sub OpeningBalancesComeIntoTrialBalanceAndBalanceSheet()
        Dim Main As Mainform = Login()
        Dim Br As String = NewBranch()
        Dim Supp As String = NewAccount(Main, "SUPPLIER " & Br, "002", 0)
        Dim Dt As String = Format(DateAdd("d", -1, m_Sysc.AcStartDate), "yyyy-MM-dd")
        Sql("INSERT INTO LEDGER(LE_VTYP,LE_VN,LE_SN,LE_DT,LE_BC,LE_TC,LE_COD,LE_AMT) VALUES('Op',0,1,'" & Dt & "','" & Br & "','1','CASH',5000),('Op',0,2,'" & Dt & "','" & Br & "','2','" & Supp & "',-5000)")
        Dim T As Tb = Open(Of Tb)(Main.Trial_Balance)
        T.txtBc.Text = Br
        T.CmdDown.PerformClick()
        Assert.Equal(5000.0, Val(Row(T.RptView, "Code", "CASH").Cells("Debit").Value))
        Assert.Equal(5000.0, Val(Row(T.RptView, "Code", Supp).Cells("Credit").Value))
        T.Close()
        Dim B As Bsheet = Open(Of Bsheet)(Main.Balance_Sheet)
        B.txtBc.Text = Br
        B.CmdDown.PerformClick()
        Assert.Equal(5000.0, Val(Row(B.RptView, "aCode", "CASH").Cells("aamt").Value))
        Assert.Equal(5000.0, Val(Row(B.RptView, "lCode", Supp).Cells("lamt").Value))
        B.Close()
    End Sub

    ''' <summary>
    ''' A cash bill of the trading database posted by A/c Posting as a sales voucher, once only;
    ''' a second bill posted by Mainform's timer. Its Close button closes only the window.
    ''' </summary>
    <Fact>
    Public Sub AcPostingPostsTheBills()
        Dim Main As Mainform = Login()
        Dim No1 As String = "P" & Unique(), No2 As String = "P" & Unique()
        Sql("INSERT INTO SALHEAD(SH_NO,SH_TYP,SH_BRCOD,SH_DT,SH_NET,SH_FLG) VALUES('" & No1 & "','1','001',CONVERT(VARCHAR(10),GETDATE(),120),250,'')", m_Constring)
        Dim F As AcPost = Open(Of AcPost)(Main.Ac_Posting)
        F.DtpFr.Value = Date.Today
        F.DtpTo.Value = Date.Today
        F.CmdAdd.PerformClick()
        F.CmdAdd.PerformClick()
        Assert.Contains("OVER", Messages)
        Assert.Equal(250.0, CDbl(Sql("SELECT SUM(LE_AMT) FROM LEDGER WHERE LE_VTYP='02' AND LE_RN='" & No1 & "' AND LE_COD='CASH'")))
        Assert.Equal(-250.0, CDbl(Sql("SELECT SUM(LE_AMT) FROM LEDGER WHERE LE_VTYP='02' AND LE_RN='" & No1 & "' AND LE_COD='SAL'")))
        F.cmdExit.PerformClick()
        Assert.True(F.IsDisposed AndAlso Application.OpenForms.OfType(Of Mainform)().Contains(Main))
        Sql("INSERT INTO SALHEAD(SH_NO,SH_TYP,SH_BRCOD,SH_DT,SH_NET,SH_FLG) VALUES('" & No2 & "','1','001',CONVERT(VARCHAR(10),GETDATE(),120),80,'')", m_Constring)
        Raise(Main.Timer1, "Tick", EventArgs.Empty)
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM LEDGER WHERE LE_VTYP='02' AND LE_RN='" & No2 & "' AND ABS(LE_AMT)=80")))
    End Sub

    ''' <summary>
    ''' Bill-wise: a bill of 800 on the customer (a journal line with its number), a receipt of 500
    ''' adjusted against it in the bill panel, closed with Escape; Outstanding shows the 300 still due.
    ''' </summary>
    <Fact>
    Public Sub ReceiptIsAdjustedAgainstABill()
        Dim Main As Mainform = Login()
        m_Sysc.Boutstanding = True
        Try
            Dim Br As String = NewBranch()
            Dim Cust As String = NewAccount(Main, "DEBTOR " & Br, "005", 0)
            Dim Bill As String = "B" & Unique()
            Dim J As JV = Open(Of JV)(Main.Journal_Voucher)
            LoadVoucher(J, J.TxtVou)
            J.txtBc.Text = Br
            AddLine(J.DgvVehicle, Cust, "le_dramt", "800", "le_rn", Bill)
            AddLine(J.DgvVehicle, "SAL", "le_cramt", "800")
            J.CmdSave.PerformClick()
            J.Close()

            Dim F As RctVou = Open(Of RctVou)(Main.Receipt_Voucher)
            LoadVoucher(F, F.TxtVou)
            Dim Rv As Double = Val(F.TxtVou.Text)
            F.txtBc.Text = Br
            AddLine(F.DgvVehicle, Cust, "le_amt", "500")
            Assert.True(F.FraCol.Visible)
            Assert.Equal(800.0, CDbl(Lines(F.ColGrid).Rows(0)("Billamt")))
            TypeCell(F.ColGrid, 3, 0, "500")
            Assert.True(F.FraCol.Visible)
            Raise(F.ColGrid, "KeyDown", New KeyEventArgs(Keys.Escape))
            Assert.False(F.FraCol.Visible)
            ' Opened again by F12, the bill shows its own 800 with the line's 500 on it, not the two added.
            F.DgvVehicle.CurrentCell = F.DgvVehicle(4, 0)
            Raise(F.DgvVehicle, "KeyDown", New KeyEventArgs(Keys.F12))
            Assert.Equal(800.0, CDbl(Lines(F.ColGrid).Rows(0)("Billamt")))
            Assert.Equal(500.0, CDbl(Lines(F.ColGrid).Rows(0)("Adjamt")))
            Raise(F.ColGrid, "KeyDown", New KeyEventArgs(Keys.Escape))
            F.CmdSave.PerformClick()
            Assert.Equal(500.0, CDbl(Sql("SELECT CO_AMT FROM COLLECTION WHERE CO_VTYP='01' AND CO_VN=" & Rv & " AND CO_COD='" & Cust & "' AND CO_BNO='" & Bill & "' AND CO_TC='1'")))
            F.Close()

            Dim O As OUT = Open(Of OUT)(Main.Outstanding)
            O.txtBc.Text = Br
            O.TxtCode.Text = Cust
            O.CmdDown.PerformClick()
            Assert.Equal(800.0, Val(Row(O.RptView, "Billno", Bill).Cells("Amount").Value))
            Assert.Equal(300.0, Val(Row(O.RptView, "Billno", Bill).Cells("Balance").Value))
            O.Close()
        Finally
            m_Sysc.Boutstanding = False
        End Try
    End Sub

    <Fact>
    Public Sub UntalliedJournalIsRefused()
        Dim Main As Mainform = Login()
        Dim Br As String = NewBranch()
        Dim J As JV = Open(Of JV)(Main.Journal_Voucher)
        Dim No As Double = SaveJournal(J, Br, "CASH", 100, "SAL", 90)
        Assert.Contains("Debit/Credit Not tallied ! Cannot Save", Messages)
        Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM LEDGER WHERE LE_VTYP='05' AND LE_VN=" & No)))
        J.Close()
    End Sub
End Class
