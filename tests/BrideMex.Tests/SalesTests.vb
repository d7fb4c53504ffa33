Imports System.ComponentModel

''' <summary>
''' The sales screens from Mainform (Transaction is hidden: its items are clicked with PerformClick).
''' Items are entered as a cashier does: on Billing and Sales Return the code and the quantity typed
''' into the grid's blank line; leaving a box is its Validating event, raised here. Each test makes its own products
''' (one batch of 100 in stock) and reads what the procedures wrote.
''' </summary>
Public Class SalesTests
    Private Shared Seq As Integer

    Private Shared Function NewProduct(Rate As Double) As String
        Seq += 1
        Dim Code As String = "T" & Format(Now, "HHmmssfff") & Seq
        Sql("INSERT INTO PROMAS(PM_COD,PM_NM,PM_UN,PM_SRT,PM_CRT,PM_WRT,PM_MRP,PM_NRT,PM_TPS,PM_INV) VALUES('" & Code & "','ITEM " & Code & "',1," & Rate & "," & Rate & "," & Rate & "," & Rate & "," & Rate & ",0,0)")
        Sql("INSERT INTO STOMAS(ST_COD,ST_BRCOD,ST_DT,ST_QTY,ST_SRT,ST_MRP,ST_NRT,ST_PRT) VALUES('" & Code & "','001',GETDATE(),100," & Rate & "," & Rate & "," & Rate & "," & Rate & ")")
        Return Code
    End Function

    Private Shared Function Stock(Code As String) As Double
        Return CDbl(Sql("SELECT SUM(ST_QTY) FROM STOMAS WHERE ST_COD='" & Code & "'"))
    End Function

    Private Shared Function OpenBilling(Main As Mainform) As Billing
        Main.Billing.PerformClick()
        Dim F As Billing = Application.OpenForms.OfType(Of Billing)().Last()
        F.ChkPrint.Checked = True
        Return F
    End Function

    ' F1 Tender, the whole net in cash, F2 Print; gives the number of the bill saved with Code.
    Private Shared Function Tender(F As Billing, Code As String) As String
        F.BtnPrint.PerformClick()
        F.TxtCashPaid.Text = F.LblNet.Text
        F.BtnCashOk.PerformClick()
        Return CStr(Sql("SELECT TOP 1 SD_NO FROM SALDET WHERE SD_PC='" & Code & "' ORDER BY SD_SHID DESC"))
    End Function

    ' A report printed through the report stand-in (a text file in Print) with all of Texts.
    Private Shared Function Printed(Pattern As String, ParamArray Texts As String()) As Boolean
        Dim Folder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Print")
        Return IO.Directory.Exists(Folder) AndAlso IO.Directory.GetFiles(Folder, Pattern).Any(Function(P) Texts.All(Function(T) IO.File.ReadAllText(P).Contains(T)))
    End Function

    <Fact>
    Public Sub BillOfTwoItemsWithCashIsSavedAndPrinted()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(50), B As String = NewProduct(20)
        Sql("UPDATE PROMAS SET PM_DEPT='GROCERY' WHERE PM_COD='" & A & "'")
        Dim F As Billing = OpenBilling(Main)
        AddItem(F.DgvItem, A, 2)
        AddItem(F.DgvItem, B, 1)
        Assert.Equal(120, Val(F.LblNet.Text))
        Dim No As String = Tender(F, A)
        Dim Id As Object = Sql("SELECT SH_ID FROM SALHEAD WHERE SH_NO='" & No & "' AND SH_TYP='1' AND SH_NET=120")
        Assert.NotNull(Id)
        ' The two typed lines, without the grid's blank line.
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM SALDET WHERE SD_SHID=" & Id.ToString())))
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM SALDET WHERE SD_SHID=" & Id.ToString() & " AND SD_PC IN ('" & A & "','" & B & "')")))
        ' A typed line keeps its product's department.
        Assert.Equal("GROCERY", Sql("SELECT SD_DEPT FROM SALDET WHERE SD_PC='" & A & "'").ToString())
        Assert.Equal(120.0, CDbl(Sql("SELECT CR_AMT FROM CREDIT WHERE CR_SHID=" & Id.ToString() & " AND CR_COD='CASH'")))
        Assert.Equal(98.0, Stock(A))
        Assert.Equal(99.0, Stock(B))
        Assert.True(Printed("BILL1*", A))
        ' Its sales voucher in the accounts database: cash debited, sales credited.
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM LEDGER WHERE LE_VTYP='02' AND LE_RN='" & No & "' AND LE_BC='001' AND ABS(LE_AMT)=120", m_AcConstring)))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub DiscountedBillIsHeldRecalledAndSaved()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(100)
        Dim F As Billing = OpenBilling(Main)
        AddItem(F.DgvItem, A, 1)
        ' A 10% discount on the line, entered in the grid.
        F.DgvItem.Rows(0).Cells("TRD_DIS").Value = "10"
        Raise(F.DgvItem, "CellEndEdit", New DataGridViewCellEventArgs(F.DgvItem.Columns("TRD_DIS").Index, 0))
        Assert.Equal(90, Val(F.LblNet.Text))
        F.Btnsave.PerformClick()
        Assert.Equal(1, F.DgvItem.Rows.Count)
        Dim Held As String = New IO.DirectoryInfo(IO.Path.Combine(Application.StartupPath, "HOLD")).GetFiles().OrderBy(Function(H) H.LastWriteTime).Last().FullName
        F.BtnUpdate.PerformClick()
        F.ListHold.SelectedItem = IO.Path.GetFileName(Held)
        Raise(F.ListHold, "KeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal(90, Val(F.LblNet.Text))
        Dim No As String = Tender(F, A)
        Assert.Equal(10.0, CDbl(Sql("SELECT SH_DISAMT FROM SALHEAD WHERE SH_NO='" & No & "' AND SH_TYP='1'")))
        Assert.Equal(99.0, Stock(A))
        Assert.False(IO.File.Exists(Held))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub BillIsCancelled()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(30)
        Dim F As Billing = OpenBilling(Main)
        AddItem(F.DgvItem, A, 3)
        Dim No As String = Tender(F, A)
        Assert.Equal(97.0, Stock(A))
        F.BtnCancel.PerformClick()
        F.TxtLno.Text = No
        Raise(F.TxtLno, "Validating", New CancelEventArgs)
        Assert.Equal(90, Val(F.LblCancelAmt.Text))
        F.BtnCancelOk.PerformClick()
        Assert.Equal("C", Sql("SELECT SH_FLG FROM SALHEAD WHERE SH_NO='" & No & "' AND SH_TYP='1'"))
        Assert.Equal(100.0, Stock(A))
        Assert.Contains("Bill " & No & " Cancelled", Messages)
        Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM LEDGER WHERE LE_VTYP='02' AND LE_RN='" & No & "' AND LE_BC='001'", m_AcConstring)))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub CreditCustomersBalanceIsSavedAsACreditBill()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(50)
        Sql("INSERT INTO CUSMAS(CU_CODE,CU_NAME,CU_BTYP) VALUES('" & A & "','CUSTOMER " & A & "','0')")
        Dim F As Billing = OpenBilling(Main)
        AddItem(F.DgvItem, A, 2)
        F.TxtCrCode.Text = A
        Raise(F.TxtCrCode, "Validating", New CancelEventArgs)
        F.BtnPrint.PerformClick()
        F.TxtCashPaid.Text = "30"
        F.BtnCashOk.PerformClick()
        ' A credit bill (type 2) of the customer with the 70 left as its balance.
        Dim Id As Object = Sql("SELECT SD_SHID FROM SALDET WHERE SD_PC='" & A & "'")
        Assert.Equal(70.0, CDbl(Sql("SELECT SH_BAL FROM SALHEAD WHERE SH_ID=" & Id.ToString() & " AND SH_TYP='2' AND SH_CRCOD='" & A & "'")))
        Assert.Equal(98.0, Stock(A))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub CardPaymentIsStoredWithTheBill()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(20), Card As String = "K" & Right(A, 8)
        Sql("INSERT INTO CUSMAS(CU_CODE,CU_NAME,CU_BTYP) VALUES('" & Card & "','CARD " & Card & "','0')")
        Dim F As Billing = OpenBilling(Main)
        AddItem(F.DgvItem, A, 1)
        F.BtnPrint.PerformClick()
        ' The card's code, its amount and number on the cash panel.
        F.TxtSod.Text = Card
        Raise(F.TxtSod, "Validating", New CancelEventArgs)
        F.TxtSodrate.Text = "20"
        Raise(F.TxtSodrate, "Validating", New CancelEventArgs)
        Raise(F.TxtSodqty, "Validating", New CancelEventArgs)
        Assert.Equal(0, Val(F.LblBalancetopay.Text))
        F.BtnCashOk.PerformClick()
        Assert.Equal(20.0, CDbl(Sql("SELECT CR_AMT FROM CREDIT JOIN SALDET ON CR_SHID=SD_SHID WHERE SD_PC='" & A & "' AND CR_COD='" & Card & "'")))
        Assert.Equal(99.0, Stock(A))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub ClosingAsksOnlyWhetherToExit()
        Dim Main As Mainform = Login()
        Dim F As Billing = OpenBilling(Main)
        F.btnexit.PerformClick()
        Application.DoEvents()
        Assert.Contains("Do You Want to Exit", Messages)
        Assert.DoesNotContain("Invalid User", Messages)
        Assert.DoesNotContain("No pending", Messages)
        ' Escape asks once too.
        F = OpenBilling(Main)
        Messages.Clear()
        Raise(F, "KeyDown", New KeyEventArgs(Keys.Escape))
        Application.DoEvents()
        Assert.Equal(1, Messages.Where(Function(M) M = "Do You Want to Exit").Count())
        Assert.True(F.IsDisposed)
    End Sub

    ''' <summary>Under Mono a grid reached by Tab, or clicked below its lines, has no current cell: Enter there is
    ''' left alone, and on getting the focus the grid takes its blank line's code cell, where the item is typed.</summary>
    <Fact>
    Public Sub GridWithoutACurrentCellTakesTheCodeTypedIntoItsBlankLine()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(40)
        Dim F As Billing = OpenBilling(Main)
        F.TxtCrCode.Focus()
        F.DgvItem.CurrentCell = Nothing
        Raise(F.DgvItem, "KeyDown", New KeyEventArgs(Keys.Enter))
        F.DgvItem.Focus()
        F.DgvItem.BeginEdit(True)
        F.DgvItem.EditingControl.Text = A
        F.DgvItem.EndEdit()
        TypeCell(F.DgvItem, 3, 0, "2")
        Assert.Equal(80, Val(F.LblNet.Text))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub ReturnIsSavedAndItsCreditSlipTakenOnANewBill()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(40), B As String = NewProduct(100)
        Sql("INSERT INTO CUSMAS(CU_CODE,CU_NAME,CU_BTYP) VALUES('" & A & "','CUSTOMER " & A & "','0')")
        Dim F As Billing = OpenBilling(Main)
        AddItem(F.DgvItem, A, 2)
        Dim First As String = Tender(F, A)
        ' The return of one item against the first bill, with its credit note.
        Main.Sales_Return.PerformClick()
        Dim R As SalesReturn = Application.OpenForms.OfType(Of SalesReturn)().Last()
        R.ChkPrint.Checked = True
        AddItem(R.DgvItem, A, 1)
        Assert.Equal(98, Val(R.LblStock.Text))
        R.TxtCrCode.Text = A
        R.TxtBillno.Text = First
        R.BtnPrint.PerformClick()
        Dim Ret As String = CStr(Sql("SELECT SH_NO FROM SRETHEAD WHERE SH_REF='" & First & "' AND SH_CUCOD='" & A & "'"))
        Assert.NotNull(Ret)
        Assert.Equal(99.0, Stock(A))
        Assert.True(Printed("creditnote*", A, "0011" & Ret))
        ' Its slip (branch, type, number) taken on a new bill of 100: 60 left in cash.
        AddItem(F.DgvItem, B, 1)
        F.BtnPrint.PerformClick()
        F.CmdSr.PerformClick()
        F.TxtCrno.Text = "0011" & Ret
        Raise(F.TxtCrno, "Validating", New CancelEventArgs)
        Assert.Equal(40, Val(F.LblRtn.Text))
        F.TxtCashPaid.Text = "60"
        F.BtnCashOk.PerformClick()
        Dim Bill As Object = Sql("SELECT SH_SRNO FROM SRETHEAD WHERE SH_NO='" & Ret & "'")
        Assert.Equal(40.0, CDbl(Sql("SELECT CR_AMT FROM CREDIT JOIN SALHEAD ON CR_SHID=SH_ID WHERE CR_COD='SR' AND CR_CARDNO='" & Ret & "' AND SH_NO='" & Bill.ToString() & "'")))
        ' The same slip is not taken twice.
        AddItem(F.DgvItem, B, 1)
        F.BtnPrint.PerformClick()
        F.TxtCrno.Text = "0011" & Ret
        Raise(F.TxtCrno, "Validating", New CancelEventArgs)
        Assert.Equal(0, Val(F.LblRtn.Text))
        R.Dispose()
        F.Dispose()
    End Sub

    ''' <summary>Exchange: two old items typed into the grid's cells are saved on the exchange, dated the working date;
    ''' its slip "#n" typed into a bill's grid bills the product at the exchange rate.</summary>
    <Fact>
    Public Sub ExchangeItemsAreTypedIntoTheGridAndItsSlipIsBilled()
        Dim Main As Mainform = Login()
        Dim P As String = NewProduct(1000)
        Sql("INSERT INTO SCRAPMAS(SM_COD,SM_NM,SM_DES,SM_RATE) VALUES('S" & P & "','OLD A " & P & "','',150)")
        Sql("INSERT INTO SCRAPMAS(SM_COD,SM_NM,SM_DES,SM_RATE) VALUES('R" & P & "','OLD B " & P & "','',20)")
        Main.Exchange.PerformClick()
        Dim F As Exchange = Application.OpenForms.OfType(Of Exchange)().Last()
        F.ActiveControl = F.TxtFrom
        F.TxtFrom.Text = P
        Raise(F.TxtFrom, "Validating", New CancelEventArgs)
        AddItem(F.DgvItem, "S" & P, 2)
        AddItem(F.DgvItem, "R" & P, 5)
        F.Btnsave.PerformClick()
        Dim Id As String = Sql("SELECT EX_ID FROM EXCHANGE WHERE EX_PMCOD='" & P & "'").ToString()
        Assert.Equal(Date.Today, CDate(Sql("SELECT EX_DT FROM EXCHANGE WHERE EX_ID=" & Id)))
        Assert.Equal(600.0, CDbl(Sql("SELECT EX_RATE FROM EXCHANGE WHERE EX_ID=" & Id)))
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM EXCITEM WHERE EI_EXID=" & Id)))
        Assert.Equal(100.0, CDbl(Sql("SELECT EI_AMT FROM EXCITEM WHERE EI_EXID=" & Id & " AND EI_SMCOD='R" & P & "'")))
        F.Close()
        Dim B As Billing = OpenBilling(Main)
        ' Were the slip taken for an unknown code, its product search is closed.
        Dim T As New Timer With {.Interval = 300}
        AddHandler T.Tick, Sub() Application.OpenForms.OfType(Of Search_Frm)().ToList().ForEach(Sub(S) S.Close())
        T.Start()
        AddItem(B.DgvItem, "#" & Id, 1)
        T.Stop()
        Dim No As String = Tender(B, P)
        Assert.Equal(600.0, CDbl(Sql("SELECT SD_SRT FROM SALDET WHERE SD_NO='" & No & "' AND SD_PC='" & P & "'")))
        B.Dispose()
    End Sub

    ''' <summary>Sales entry (opened by no menu): two lines typed into the grid's cells reach the saved order.</summary>
    <Fact>
    Public Sub SalesEntryLinesAreTypedIntoTheGrid()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(10), B As String = NewProduct(20)
        Dim F As New SaleEntry With {.MdiParent = Main}
        F.Show()
        F.ActiveControl = F.txtVouNo
        Raise(F.txtVouNo, "Validating", New CancelEventArgs)
        F.txtSupCode.Text = A
        TypeCell(F.DgvItem, 1, 0, A)
        TypeCell(F.DgvItem, 3, 0, "3")
        TypeCell(F.DgvItem, 4, 0, "30")
        TypeCell(F.DgvItem, 1, 1, B)
        TypeCell(F.DgvItem, 3, 1, "2")
        TypeCell(F.DgvItem, 4, 1, "40")
        F.Btnsave.PerformClick()
        Dim Vn As String = Sql("SELECT OH_VN FROM ORDHEAD WHERE OH_CUCOD='" & A & "'").ToString()
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM TFRDET WHERE TD_VN=" & Vn)))
        Assert.Equal(2.0, CDbl(Sql("SELECT TD_QTY FROM TFRDET WHERE TD_VN=" & Vn & " AND TD_PC='" & B & "'")))
        Assert.Equal(70.0, CDbl(Sql("SELECT SUM(TD_AMT) FROM TFRDET WHERE TD_VN=" & Vn)))
        F.Close()
    End Sub

    ''' <summary>F12 on the second of two batches at different rates takes its id and rate for the line typed: that batch's stock goes down.</summary>
    <Fact>
    Public Sub F12TakesTheChosenBatchForTheTypedLine()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(60)
        Sql("INSERT INTO STOMAS(ST_COD,ST_BRCOD,ST_DT,ST_QTY,ST_SRT,ST_MRP,ST_NRT,ST_PRT) VALUES('" & A & "','001',DATEADD(day,-1,GETDATE()),100,50,55,50,50)")
        Dim Old As String = Sql("SELECT ST_ID FROM STOMAS WHERE ST_COD='" & A & "' AND ST_SRT=50").ToString()
        Dim F As Billing = OpenBilling(Main)
        TypeCell(F.DgvItem, 1, 0, A)
        ' The picker's label shows the stock of both batches.
        Assert.Equal(200, Val(F.LblStock.Text))
        F.DgStock.CurrentCell = F.DgStock(0, 1)
        Raise(F.DgStock, "KeyDown", New KeyEventArgs(Keys.F12))
        TypeCell(F.DgvItem, 3, 0, "2")
        Assert.Equal(100, Val(F.LblNet.Text))
        Dim No As String = Tender(F, A)
        Assert.Equal(50.0, CDbl(Sql("SELECT SD_SRT FROM SALDET WHERE SD_NO='" & No & "' AND SD_PC='" & A & "' AND SD_STID=" & Old)))
        Assert.Equal(55.0, CDbl(Sql("SELECT SD_MRP FROM SALDET WHERE SD_NO='" & No & "' AND SD_PC='" & A & "' AND SD_STID=" & Old)))
        Assert.Equal(98.0, CDbl(Sql("SELECT ST_QTY FROM STOMAS WHERE ST_ID=" & Old)))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub UnknownCodeIsRefused()
        Dim Main As Mainform = Login()
        Dim F As Billing = OpenBilling(Main)
        Dim Searched As Integer
        Dim T As New Timer With {.Interval = 300}
        AddHandler T.Tick, Sub()
                               For Each S As Search_Frm In Application.OpenForms.OfType(Of Search_Frm)().ToList()
                                   Searched += 1
                                   Raise(S, "KeyDown", New KeyEventArgs(Keys.Escape))
                               Next
                           End Sub
        T.Start()
        TypeCell(F.DgvItem, 1, 0, "NOSUCHCODE")
        Assert.True(F.DgvItem.IsCurrentCellInEditMode)
        ' The Enter the cell sends after the search (SendKeys reach no window on the tests' display).
        F.DgvItem.EndEdit()
        T.Stop()
        Assert.Equal(1, Searched)
        Assert.Equal(0, Val(F.LblNet.Text))
        F.Dispose()
    End Sub

    ' A store bill of Qty of Code, saved with F1 and Final as a cash bill; it is paid at the cashier.
    Private Shared Function StoreBill(Main As Mainform, Code As String, Qty As Double) As StoreBilling
        Dim F As New StoreBilling With {.MdiParent = Main}
        F.Show()
        F.TxtPc.Text = Code
        Raise(F.TxtPc, "Validating", New CancelEventArgs)
        F.TxtQty.Text = Qty.ToString()
        Raise(F.TxtQty, "Validating", New CancelEventArgs)
        F.BtnPrint.PerformClick()
        F.BtnFinal.PerformClick()
        Return F
    End Function

    <Fact>
    Public Sub StoreBillingSavesABill()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(25), B As String = NewProduct(10), C As String = NewProduct(20)
        Dim F As StoreBilling = StoreBill(Main, A, 4)
        Assert.Equal(100.0, CDbl(Sql("SELECT SH_BAL FROM SALHEAD JOIN SALDET ON SD_SHID=SH_ID WHERE SD_PC='" & A & "'")))
        Assert.Equal(96.0, Stock(A))
        ' Qty ticked: Enter leaves each code for the Close button (Mono validates the code box), which
        ' adds the item at the scale's weight (1: no scale here) and takes the focus back.
        F.ChkWeight.Checked = True
        For Each Code As String In {B, C}
            F.TxtPc.Text = Code
            F.ActiveControl = F.btnexit
        Next
        F.BtnPrint.PerformClick()
        F.BtnFinal.PerformClick()
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM SALDET WHERE SD_QTY=1 AND SD_PC IN ('" & B & "','" & C & "')")))
        Assert.Equal(99.0, Stock(B))
        Assert.Equal(99.0, Stock(C))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub StoreBillCancelGivesTheStockBack()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(25)
        Dim F As StoreBilling = StoreBill(Main, A, 4)
        Assert.Equal(96.0, Stock(A))
        F.BtnCancel.PerformClick()
        F.ActiveControl = F.TxtLno
        F.TxtLno.Text = CStr(Sql("SELECT SD_NO FROM SALDET WHERE SD_PC='" & A & "'"))
        Raise(F.TxtLno, "Validating", New CancelEventArgs)
        F.BtnCancelOk.PerformClick()
        Assert.Equal("C", Sql("SELECT SH_FLG FROM SALHEAD JOIN SALDET ON SD_SHID=SH_ID WHERE SD_PC='" & A & "'"))
        Assert.Equal(100.0, Stock(A))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub CashierCollectsAStoreBill()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(10)
        StoreBill(Main, A, 3).Dispose()
        Dim Id As Object = Sql("SELECT SD_SHID FROM SALDET WHERE SD_PC='" & A & "'")
        Main.Cashier.PerformClick()
        Dim C As Cashier = Application.OpenForms.OfType(Of Cashier)().Last()
        C.OptNot.Checked = True
        C.BtnGenerate.PerformClick()
        C.DgvSalesjournal.Refresh()
        Application.DoEvents()
        Dim R As DataGridViewRow = C.DgvSalesjournal.Rows.Cast(Of DataGridViewRow).Single(Function(X) X.Cells("Sh_id").Value.ToString() = Id.ToString())
        C.DgvSalesjournal.CurrentCell = R.Cells("NAME")
        Raise(C.DgvSalesjournal, "CellDoubleClick", New DataGridViewCellEventArgs(0, R.Index))
        C.TxtCashPaid.Text = "30"
        C.BtnCashOk.PerformClick()
        Assert.Equal(0.0, CDbl(Sql("SELECT SH_BAL FROM SALHEAD WHERE SH_ID=" & Id.ToString())))
        Assert.Equal(30.0, CDbl(Sql("SELECT CR_AMT FROM CREDIT WHERE CR_COD='CASH' AND CR_SHID=" & Id.ToString())))
        C.Dispose()
    End Sub

    ''' <summary>A bill opened with Enter is the one paid, though the list is moved to another bill before OK.</summary>
    <Fact>
    Public Sub CashierPaysTheBillOpenedWithEnter()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(10), B As String = NewProduct(20)
        StoreBill(Main, A, 3).Dispose()
        StoreBill(Main, B, 1).Dispose()
        Dim IdA As String = Sql("SELECT SD_SHID FROM SALDET WHERE SD_PC='" & A & "'").ToString()
        Dim IdB As String = Sql("SELECT SD_SHID FROM SALDET WHERE SD_PC='" & B & "'").ToString()
        Main.Cashier.PerformClick()
        Dim C As Cashier = Application.OpenForms.OfType(Of Cashier)().Last()
        C.OptNot.Checked = True
        C.BtnGenerate.PerformClick()
        Application.DoEvents()
        Dim Rs = C.DgvSalesjournal.Rows.Cast(Of DataGridViewRow)()
        C.DgvSalesjournal.CurrentCell = Rs.Single(Function(X) X.Cells("Sh_id").Value.ToString() = IdA).Cells("NAME")
        Raise(C.DgvSalesjournal, "KeyDown", New KeyEventArgs(Keys.Enter))
        C.DgvSalesjournal.CurrentCell = Rs.Single(Function(X) X.Cells("Sh_id").Value.ToString() = IdB).Cells("NAME")
        C.TxtCashPaid.Text = "30"
        C.BtnCashOk.PerformClick()
        Assert.Equal(0.0, CDbl(Sql("SELECT SH_BAL FROM SALHEAD WHERE SH_ID=" & IdA)))
        Assert.Equal(20.0, CDbl(Sql("SELECT SH_BAL FROM SALHEAD WHERE SH_ID=" & IdB)))
        C.Dispose()
    End Sub
End Class
