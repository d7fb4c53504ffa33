Imports System.ComponentModel

''' <summary>
''' The purchase and store screens from Mainform (Transaction and Store are hidden: their items are
''' clicked with PerformClick). Grid lines are entered as a user does: the code typed in the code
''' cell (its CellValidating fills the product), then the quantity and rates, leaving the cell
''' (CellEndEdit). Each test makes its own supplier and products and reads what the procedures wrote.
''' </summary>
Public Class PurchasesTests
    ''' <summary>
    ''' Running counter shared by every test in the class; NewCode raises it on each call, so two
    ''' codes made in the same millisecond still differ.
    ''' </summary>
    Private Shared Seq As Integer

    ''' <summary>
    ''' Builds a master code from the prefix, the time of day to the millisecond and the counter,
    ''' e.g. "P" &amp; "142530123" &amp; 7 gives "P1425301237". Each test seeds its own rows with
    ''' these codes, so repeated runs against one database do not collide on codes already there.
    ''' </summary>
    Private Shared Function NewCode(Prefix As String) As String
        Seq += 1
        Return Prefix & Format(Now, "HHmmssfff") & Seq
    End Function

    ''' <summary>
    ''' Inserts a product and returns its code. PM_SRT is 1.5 times the rate and PM_MRP twice it,
    ''' the other rates equal it, and PM_PTAX is 5: a rate of 10 gives selling 15 and MRP 20. The
    ''' totals and rates the tests assert are worked out from these.
    ''' </summary>
    Private Shared Function NewProduct(Rate As Double, Optional Company As String = "1") As String
        Dim Code As String = NewCode("P")
        Sql("INSERT INTO PROMAS(PM_COD,PM_NM,PM_UN,PM_PRT,PM_SRT,PM_CRT,PM_WRT,PM_MRP,PM_NRT,PM_PTAX,PM_TPS,PM_INV,PM_IG,PM_SG,PM_CC) VALUES('" & Code & "','ITEM " & Code & "',1," & Rate & "," & Rate * 1.5 & "," & Rate & "," & Rate & "," & Rate * 2 & "," & Rate & ",5,5,0,'1','1','" & Company & "')")
        Return Code
    End Function

    ''' <summary>
    ''' The supplier's account code is its own code, which is why the ledger check can find its
    ''' lines by LE_COD = supplier code.
    ''' </summary>
    Private Shared Function NewSupplier() As String
        Dim Code As String = NewCode("S")
        Sql("INSERT INTO SUPMAS(SU_COD,SU_NM,SU_AC,SU_FTYP) VALUES('" & Code & "','SUPPLIER " & Code & "','" & Code & "','0')")
        Return Code
    End Function

    ''' <summary>
    ''' The transfer and order screens take this customer in their box named txtSupCode.
    ''' </summary>
    Private Shared Function NewCustomer() As String
        Dim Code As String = NewCode("C")
        Sql("INSERT INTO CUSMAS(CU_CODE,CU_NAME,CU_BTYP,CU_FTYP) VALUES('" & Code & "','CUSTOMER " & Code & "','1','0')")
        Return Code
    End Function

    ' A batch of Qty of the product, bought from the supplier.
    Private Shared Function NewBatch(Code As String, Sup As String, Qty As Double) As Double
        ' Every batch gets the same rates (purchase 10, selling 15, MRP 20) in branch '001',
        ' whatever the product's own rates; the purchase return total is worked from this purchase
        ' rate of 10.
        Sql("INSERT INTO STOMAS(ST_COD,ST_BRCOD,ST_TC,ST_DT,ST_SUP,ST_QTY,ST_PRT,ST_NRT,ST_SRT,ST_MRP) VALUES('" & Code & "','001','25',GETDATE(),'" & Sup & "'," & Qty & ",10,10,15,20)")
        ' The highest ST_ID for the product is taken as the batch just inserted, and the test
        ' later reads that row back by id.
        Return CDbl(Sql("SELECT MAX(ST_ID) FROM STOMAS WHERE ST_COD='" & Code & "'"))
    End Function

    Private Shared Function Stock(Code As String) As Double
        ' Sums every batch of the product; ISNULL makes a product with no batches read 0 rather
        ' than NULL.
        Return CDbl(Sql("SELECT ISNULL(SUM(ST_QTY),0) FROM STOMAS WHERE ST_COD='" & Code & "'"))
    End Function

    ' Types Text into a box and leaves it.
    Private Shared Sub Enter(Ctl As Control, Text As String)
        ' The box becomes the form's active control before its text is set and Validating raised,
        ' so handlers that look at the focused control see this box being left.
        Ctl.FindForm().ActiveControl = Ctl
        Ctl.Text = Text
        Raise(Ctl, "Validating", New CancelEventArgs)
    End Sub

    ' Opens the menu item's screen and leaves its voucher number box, which lays out its grid.
    Private Shared Function Open(Of T As Form)(Item As ToolStripMenuItem) As T
        ' Last() takes the newest open form of type T, in case more than one is open.
        Item.PerformClick()
        Dim F As T = Application.OpenForms.OfType(Of T)().Last()
        ' The voucher number box is looked up as a non-public instance property by reflection; a
        ' screen without one gives Nothing and the Validating step is skipped.
        Dim Vou = F.GetType().GetProperty("txtVouNo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If Vou IsNot Nothing Then Raise(Vou.GetValue(F), "Validating", New CancelEventArgs)
        Return F
    End Function

    ' The text of the report last shown in the viewer.
    Private Shared Function Report() As String
        ' Only the viewer's Text is read; callers just check that a product code appears in it.
        Return Application.OpenForms.OfType(Of Rpt_Viewer)().Last().CrptV.Text
    End Function

    ' The purchase header and one grid line per product, typed into the grid's cells: code,
    ' quantity, selling rate.
    Private Shared Sub EnterPurchase(F As GRct, Sup As String, Bill As String, Codes As String(), Qty As Double())
        ' The bill number is entered before the supplier code, so leaving the supplier box can
        ' check the supplier and bill pair, as the refused-bill test relies on.
        Enter(F.txtBillNo, Bill)
        Enter(F.txtSupCode, Sup)
        For i As Integer = 0 To Codes.Length - 1
            AddItem(F.DgvItem, Codes(i), Qty(i))
            ' Column 9 takes the selling rate, 40 plus the line index (40, 41, 42), which posting
            ' later writes into PM_SRT.
            TypeCell(F.DgvItem, 9, i, 40 + i)
        Next
    End Sub

    ' Update: the posting lines shown get their account typed in (PUR, the purchase account), and
    ' OK posts the purchase.
    Private Shared Sub PostPurchase(F As GRct)
        ' Update only shows the posting frame; nothing is posted until OK is clicked.
        F.BtnUpdate.PerformClick()
        Assert.True(F.FraAcpost.Visible)
        ' The loop stops one short of the last row, so that row is left without an account.
        For i As Integer = 0 To F.DgvAcpost.Rows.Count - 2
            TypeCell(F.DgvAcpost, F.DgvAcpost.Columns("ac_cod").Index, i, "PUR")
        Next
        F.CmdOk.PerformClick()
    End Sub

    <Fact>
    Public Sub PurchaseOfThreeItemsIsPostedToStockRatesAndAccounts()
        Dim Main As Mainform = Login()
        Dim Sup As String = NewSupplier(), Bill As String = NewCode("B")
        Dim Codes As String() = {NewProduct(10), NewProduct(20), NewProduct(30)}
        Dim F As GRct = Open(Of GRct)(Main.Purchase)
        EnterPurchase(F, Sup, Bill, Codes, {5, 6, 7})
        ' 399 is 5 × 10 + 6 × 20 + 7 × 30 = 380 plus 5% tax (PM_PTAX) of 19.
        Assert.Equal(399.0, Val(F.LblNet.Text))
        PostPurchase(F)
        Assert.Contains(Messages, Function(M) M.StartsWith("Updation Over.  Grn No is "))
        ' The GRN the posting assigned is read back by its code, supplier and bill, so each stock
        ' row can be tied to it.
        Dim Grn As Double = CDbl(Sql("SELECT RH_GRN FROM RCTHEAD WHERE RH_TC='25' AND RH_SUP='" & Sup & "' AND RH_RN='" & Bill & "'"))
        For i As Integer = 0 To 2
            ' The products had no stock before, so each total is just the quantity bought: 5, 6,
            ' 7.
            Assert.Equal(5.0 + i, Stock(Codes(i)))
            Assert.Equal(Grn, CDbl(Sql("SELECT ST_VN FROM STOMAS WHERE ST_COD='" & Codes(i) & "' AND ST_TC='25'")))
            ' Posting replaces the 1.5 × rate the product was made with by the selling rate typed
            ' in the grid.
            Assert.Equal(40.0 + i, CDbl(Sql("SELECT PM_SRT FROM PROMAS WHERE PM_COD='" & Codes(i) & "'")))
        Next
        ' Btnsave writes its vouchers to TRCTHEAD; a posted purchase leaves no row there for the
        ' bill.
        Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM TRCTHEAD WHERE TRH_RN='" & Bill & "'")))
        ' The supplier's ledger lines for the bill sum to the full net of 399 with a minus sign.
        Assert.Equal(-399.0, CDbl(Sql("SELECT SUM(LE_AMT) FROM BRIDEMEXAC.dbo.LEDGER WHERE LE_VTYP='04' AND LE_COD='" & Sup & "' AND LE_RN='" & Bill & "'")))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub SavedPurchaseIsLoadedEditedAndSaved()
        Dim Main As Mainform = Login()
        Dim Sup As String = NewSupplier(), Bill As String = NewCode("B")
        Dim Codes As String() = {NewProduct(10), NewProduct(20), NewProduct(30)}
        Dim F As GRct = Open(Of GRct)(Main.Purchase)
        EnterPurchase(F, Sup, Bill, Codes, {5, 6, 7})
        F.Btnsave.PerformClick()
        ' The saved voucher's number is found through the bill number, which is unique to this
        ' test.
        Dim Vn As Double = CDbl(Sql("SELECT TRH_VN FROM TRCTHEAD WHERE TRH_RN='" & Bill & "'"))
        ' Typing the number into the voucher box loads the saved voucher back into the screen.
        Enter(F.txtVouNo, Vn.ToString())
        Assert.Equal(Sup, F.txtSupCode.Text)
        ' All three lines show, then one blank line, and they are in the totals.
        Assert.Equal(Codes.Concat({""}), From R As DataGridViewRow In F.DgvItem.Rows Select Convert.ToString(R.Cells(1).Value))
        Assert.Equal(399.0, Val(F.LblNet.Text))
        TypeCell(F.DgvItem, 3, 1, 9)
        Assert.Equal(462.0, Val(F.LblNet.Text))
        F.Btnsave.PerformClick()
        Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM TRCTHEAD WHERE TRH_RN='" & Bill & "'")))
        Assert.Equal(3, CInt(Sql("SELECT COUNT(*) FROM TRCTDET WHERE TRD_VN=" & Vn)))
        Assert.Equal(9.0, CDbl(Sql("SELECT TRD_QTY FROM TRCTDET WHERE TRD_VN=" & Vn & " AND TRD_PC='" & Codes(1) & "'")))
        F.Dispose()
    End Sub

    ' By amount with inclusive tax, a line of 210 at 5% is 200 and 10 tax, and working the totals out
    ' again, as leaving Disc% does, leaves the amount, rate and totals as they were; a new amount
    ' typed over the line is taken whole: 420 is 400 and 20 tax.
    Private Shared Sub InclusiveAmountStays(Grid As DataGridView, Code As String, Disper As Control, Tot As Control, Tax As Control, Net As Control)
        ' Quantity 2, so rate column 7 later reads 210 / 2 = 105, the price per unit with tax.
        AddItem(Grid, Code, 2)
        ' Column 16 is the line amount; typed with tax included at the product's 5%, 210 is split
        ' into 200 and 10 tax.
        TypeCell(Grid, 16, 0, "210")
        ' Two passes: a recalculation that took the stored 200 as tax-inclusive again would cut it
        ' to about 190.48 on the second pass, so equal figures after each pass show it is not
        ' split twice.
        For Pass As Integer = 1 To 2
            Raise(Disper, "LostFocus", EventArgs.Empty)
            Assert.Equal({200.0, 105.0, 200.0, 10.0, 210.0}, {Val(Grid(16, 0).Value), Val(Grid(7, 0).Value), Val(Tot.Text), Val(Tax.Text), Val(Net.Text)})
        Next
        ' The new figure replaces the stored amount and is split afresh: 420 / 1.05 = 400, tax 20.
        TypeCell(Grid, 16, 0, "420")
        Raise(Disper, "LostFocus", EventArgs.Empty)
        Assert.Equal({400.0, 20.0}, {Val(Grid(16, 0).Value), Val(Tax.Text)})
    End Sub

    ' Purchase by amount with inclusive tax, as InclusiveAmountStays checks.
    <Fact>
    Public Sub PurchaseInclusiveAmountStaysOnRecalculation()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(10)
        Dim F As GRct = Open(Of GRct)(Main.Purchase)
        ' LostFocus is raised after choosing index 1 so the screen reacts to the rate type as if
        ' the user had left the combo.
        F.CmbRtyp.SelectedIndex = 1
        Raise(F.CmbRtyp, "LostFocus", EventArgs.Empty)
        F.ChkIncl.Checked = True
        InclusiveAmountStays(F.DgvItem, A, F.Txtdisper, F.LblTot, F.LblTax, F.LblNet)
        F.Dispose()
    End Sub

    ' A line of no quantity is left out of the selling-rate list; a rate typed there goes to the
    ' line it was listed for.
    <Fact>
    Public Sub SellingRateListSkipsALineOfNoQuantity()
        Dim Main As Mainform = Login()
        Dim Codes As String() = {NewProduct(10), NewProduct(20), NewProduct(30)}
        Dim F As GRct = Open(Of GRct)(Main.Purchase)
        ' The first product gets quantity 0, the other two 6 and 7.
        EnterPurchase(F, NewSupplier(), NewCode("B"), Codes, {0, 6, 7})
        F.BtnSeRate.PerformClick()
        ' Row 0 of the rate list holds the second product, so the line of quantity 0 was left out.
        Assert.Equal(Codes(1), Trim(Convert.ToString(F.DgBarcode(1, 0).Value)))
        ' Column 7 of the list takes the selling rate; BtnPrint carries it back to the purchase
        ' grid.
        F.DgBarcode(7, 0).Value = "77"
        F.BtnPrint.PerformClick()
        Assert.Equal(40.0, Val(F.DgvItem(9, 0).Value))
        Assert.Equal(77.0, Val(F.DgvItem(9, 1).Value))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub SameSupplierBillIsRefusedTheSecondTime()
        Dim Main As Mainform = Login()
        Dim Sup As String = NewSupplier(), Bill As String = NewCode("B")
        Dim Codes As String() = {NewProduct(10)}
        Dim F As GRct = Open(Of GRct)(Main.Purchase)
        EnterPurchase(F, Sup, Bill, Codes, {5})
        PostPurchase(F)
        ' Cleared so the checks below see only the messages of the second attempt.
        Messages.Clear()
        EnterPurchase(F, Sup, Bill, Codes, {5})
        F.BtnUpdate.PerformClick()
        Assert.Contains(Messages, Function(M) M.StartsWith("This bill is already updated in Grn No."))
        ' The refusal stops Update before the posting frame shows, so nothing more is written:
        ' still one header and stock 5.
        Assert.False(F.FraAcpost.Visible)
        Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM RCTHEAD WHERE RH_SUP='" & Sup & "' AND RH_RN='" & Bill & "'")))
        Assert.Equal(5.0, Stock(Codes(0)))
        ' Tab out of the supplier box: the refusal is shown once, though closing it reactivates the
        ' screen, and the focus stays in the box; the bill number is then corrected and the receipt goes through.
        Enter(F.txtBillNo, Bill)
        Enter(F.txtSupCode, Sup)
        Messages.Clear()
        ' Tabbing forward out of the supplier box runs its validation, which shows the refusal.
        F.SelectNextControl(F.txtSupCode, True, True, True, True)
        ' Each closed message box gives the main window back its activation (WM_ACTIVATE).
        For i As Integer = 1 To 3
            ' Form.WndProc is called on the main window through reflection, with wParam 1 (active)
            ' and a zero lParam, then pending messages are pumped.
            GetType(Form).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, {Message.Create(Main.Handle, &H6, New IntPtr(1), IntPtr.Zero)})
            Application.DoEvents()
        Next
        ' After three activations the focus is still in the supplier box rather than having moved
        ' on.
        Assert.Same(F.txtSupCode, F.ActiveControl)
        ' A new bill number with quantity 3, so the supplier and bill check passes this time.
        EnterPurchase(F, Sup, NewCode("B"), Codes, {3})
        PostPurchase(F)
        ' Over the whole sequence the refusal appeared once, despite the three activations.
        Assert.Equal(1, Messages.Where(Function(M) M.StartsWith("This bill is already updated in Grn No.")).Count())
        ' Two GRNs for the supplier: the first bill and the corrected one.
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM RCTHEAD WHERE RH_SUP='" & Sup & "'")))
        F.Dispose()
    End Sub

    ' Each line's batch is chosen in the picker (Enter on the first batch listed); A has a newer
    ' batch from another supplier, which must stay.
    <Fact>
    Public Sub PurchaseReturnOfTwoItemsLowersTheChosenBatches()
        Dim Main As Mainform = Login()
        Dim Sup As String = NewSupplier(), A As String = NewProduct(10), B As String = NewProduct(20)
        ' StA and StB are the ids of the batches that must lose the returned quantities.
        Dim StA As Double = NewBatch(A, Sup, 20), StB As Double = NewBatch(B, Sup, 10)
        NewBatch(A, NewSupplier(), 5)
        Dim F As PurchaseReturn = Open(Of PurchaseReturn)(Main.Purchase_Return)
        Enter(F.txtSupCode, Sup)
        AddItem(F.DgvItem, A, 4)
        Raise(F.DgStock, "KeyDown", New KeyEventArgs(Keys.Enter))
        AddItem(F.DgvItem, B, 3)
        Raise(F.DgStock, "KeyDown", New KeyEventArgs(Keys.Enter))
        ' 70 is (4 + 3) × 10, the batches' purchase rate, not the products' own 10 and 20.
        Assert.Equal(70.0, Val(F.LblTot.Text))
        F.BtnUpdate.PerformClick()
        Assert.Contains(Messages, Function(M) M.StartsWith("Updation Over. DN No. "))
        ' 20 − 4 = 16 on A's chosen batch and 10 − 3 = 7 on B's.
        Assert.Equal(16.0, CDbl(Sql("SELECT ST_QTY FROM STOMAS WHERE ST_ID=" & StA)))
        Assert.Equal(7.0, CDbl(Sql("SELECT ST_QTY FROM STOMAS WHERE ST_ID=" & StB)))
        ' Two detail lines under this supplier's return.
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM PRETDET,PRETHEAD WHERE RD_RHID=RH_ID AND RH_SUP='" & Sup & "'")))
        Assert.Contains(A, Report())
        F.Dispose()
    End Sub

    <Fact>
    Public Sub RepackTakesTheBatchAndStocksThePacks()
        Dim Main As Mainform = Login()
        Dim Bulk As String = NewProduct(100), A As String = NewProduct(30), B As String = NewProduct(60)
        NewBatch(Bulk, NewSupplier(), 10)
        Dim F As Repack = Open(Of Repack)(Main.Repack)
        Enter(F.TxtFrom, Bulk)
        ' The qty is corrected once, which fills the batch picker again; Enter picks its first batch.
        Enter(F.Txtqty, "3")
        ' Stock(Bulk) later reads 10 − 4 = 6, so only the corrected quantity is taken off the
        ' batch.
        Enter(F.Txtqty, "4")
        Raise(F.DgStock, "KeyDown", New KeyEventArgs(Keys.Enter))
        AddItem(F.DgvItem, A, 0.25)
        ' Column 5 takes the packs made; they become new stock rows with ST_TC '26': 16 of A and 4
        ' of B.
        TypeCell(F.DgvItem, 5, 0, "16")
        AddItem(F.DgvItem, B, 0.5)
        TypeCell(F.DgvItem, 5, 1, "4")
        Assert.Equal(6.0, Val(F.LblNet.Text))
        F.BtnUpdate.PerformClick()
        Assert.Contains(Messages, Function(M) M.StartsWith("Updation Over.  Repack No is "))
        ' The bulk batch of 10 lost the 4 repacked.
        Assert.Equal(6.0, Stock(Bulk))
        Assert.Equal(16.0, CDbl(Sql("SELECT ST_QTY FROM STOMAS WHERE ST_COD='" & A & "' AND ST_TC='26'")))
        Assert.Equal(4.0, CDbl(Sql("SELECT ST_QTY FROM STOMAS WHERE ST_COD='" & B & "' AND ST_TC='26'")))
        F.Dispose()
    End Sub

    ' Each line: the code, its batch (double click on Select Batch, Enter on the batch listed), Add and Less.
    <Fact>
    Public Sub StockAdjustmentAddsAndTakesOffTheBatch()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(10), B As String = NewProduct(20)
        NewBatch(A, NewSupplier(), 10)
        NewBatch(B, NewSupplier(), 10)
        Dim F As SPAdj = Open(Of SPAdj)(Main.Stock_Adjustment)
        ' Each record is one grid line: row, product, quantity added and taken; B's Add is empty,
        ' so that cell is left untyped.
        For Each L In {New With {.Row = 0, .Code = A, .Add = "5", .Less = "2"}, New With {.Row = 1, .Code = B, .Add = "", .Less = "3"}}
            TypeCell(F.DgvVehicle, 1, L.Row, L.Code)
            ' Column 10 is the Select Batch cell.
            Raise(F.DgvVehicle, "CellDoubleClick", New DataGridViewCellEventArgs(10, L.Row))
            Raise(F.DgStock, "KeyDown", New KeyEventArgs(Keys.Enter))
            If L.Add <> "" Then TypeCell(F.DgvVehicle, 4, L.Row, L.Add)
            TypeCell(F.DgvVehicle, 6, L.Row, L.Less)
        Next
        F.CmdUpdate.PerformClick()
        ' A: 10 + 5 − 2 = 13; B: 10 − 3 = 7.
        Assert.Equal(13.0, Stock(A))
        Assert.Equal(7.0, Stock(B))
        ' The adjustment number is read from A's line, then both lines must share it, so they were
        ' saved as one voucher.
        Dim No As Object = Sql("SELECT SA_NO FROM SPADJ WHERE SA_COD='" & A & "' AND SA_AQTY=5 AND SA_MQTY=2")
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM SPADJ WHERE SA_BRCOD='001' AND SA_NO=" & No)))
        Assert.Contains(A, Report())
        F.Dispose()
    End Sub

    <Fact>
    Public Sub StockAdjustmentBeyondTheBatchIsRefused()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(10)
        NewBatch(A, NewSupplier(), 3)
        Dim F As SPAdj = Open(Of SPAdj)(Main.Stock_Adjustment)
        TypeCell(F.DgvVehicle, 1, 0, A)
        Raise(F.DgvVehicle, "CellDoubleClick", New DataGridViewCellEventArgs(10, 0))
        Raise(F.DgStock, "KeyDown", New KeyEventArgs(Keys.Enter))
        ' Column 6 is Less: 5 against a batch of 3.
        TypeCell(F.DgvVehicle, 6, 0, "5")
        F.CmdUpdate.PerformClick()
        Assert.Contains(Messages, Function(M) M.StartsWith("Insufficient Stock for item"))
        ' The refusal leaves the batch at 3.
        Assert.Equal(3.0, Stock(A))
        F.Dispose()
    End Sub

    ' Two lines taking 2 each from one batch of 3 take more than it holds.
    <Fact>
    Public Sub StockAdjustmentOfTwoLinesOnOneBatchIsRefused()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(10)
        NewBatch(A, NewSupplier(), 3)
        Dim F As SPAdj = Open(Of SPAdj)(Main.Stock_Adjustment)
        For Row As Integer = 0 To 1
            TypeCell(F.DgvVehicle, 1, Row, A)
            Raise(F.DgvVehicle, "CellDoubleClick", New DataGridViewCellEventArgs(10, Row))
            Raise(F.DgStock, "KeyDown", New KeyEventArgs(Keys.Enter))
            ' Each line alone fits the batch (2 ≤ 3), but together they take 4, so the refusal
            ' shows lines on one batch are added up.
            TypeCell(F.DgvVehicle, 6, Row, "2")
        Next
        F.CmdUpdate.PerformClick()
        Assert.Contains(Messages, Function(M) M.StartsWith("Insufficient Stock for item"))
        Assert.Equal(3.0, Stock(A))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub RateUpdateSetsTheSellingRateFromTheMrp()
        Dim Main As Mainform = Login()
        ' A company code of its own, so Get lists exactly the two products made here.
        Dim Company As String = NewCode("M")
        Dim A As String = NewProduct(10, Company), B As String = NewProduct(20, Company)
        Dim F As RateUpd = Open(Of RateUpd)(Main.Update_Rate)
        F.txtcompany.Text = Company
        F.CmdGet.PerformClick()
        ' The grid's DataSource is the DataTable Get filled; ticking its Select column marks A
        ' alone.
        Dim Dt As DataTable = F.DgOrd.DataSource
        Assert.Equal(2, Dt.Rows.Count)
        Dt.Select("pm_cod='" & A & "'")(0)("Select") = True
        F.TxtMrpper.Text = "10"
        F.CmdAdd.PerformClick()
        ' A's MRP of 20 less 10% gives 18; B, not ticked, keeps 1.5 × 20 = 30.
        Assert.Equal(18.0, CDbl(Sql("SELECT PM_SRT FROM PROMAS WHERE PM_COD='" & A & "'")))
        Assert.Equal(30.0, CDbl(Sql("SELECT PM_SRT FROM PROMAS WHERE PM_COD='" & B & "'")))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub StorePurchaseIsPostedToStock()
        Dim Main As Mainform = Login()
        Dim Sup As String = NewSupplier(), A As String = NewProduct(10), B As String = NewProduct(20), Bill As String = NewCode("V")
        Dim F As VegGRct = Open(Of VegGRct)(Main.Purchase_Entry)
        Enter(F.txtBillNo, Bill)
        Enter(F.txtSupCode, Sup)
        AddItem(F.DgvItem, A, 12)
        ' Column 4 takes the purchase rate: 12 × 11 = 132; B keeps its rate, 2 × 20 = 40; total
        ' 172.
        TypeCell(F.DgvItem, 4, 0, 11)
        AddItem(F.DgvItem, B, 2)
        Assert.Equal(172.0, Val(F.LblTot.Text))
        F.BtnUpdate.PerformClick()
        Assert.Equal(12.0, Stock(A))
        Assert.Equal(2.0, Stock(B))
        Assert.Equal(132.0, CDbl(Sql("SELECT RD_AMT FROM RCTDET WHERE RD_TC='27' AND RD_PC='" & A & "'")))
        Assert.Equal(40.0, CDbl(Sql("SELECT RD_AMT FROM RCTDET WHERE RD_TC='27' AND RD_PC='" & B & "'")))
        Assert.Equal(172.0, CDbl(Sql("SELECT RH_TOT FROM RCTHEAD WHERE RH_TC='27' AND RH_RN='" & Bill & "'")))
        ' The typed rate 11 is written to A's PM_PRT.
        Assert.Equal(11.0, CDbl(Sql("SELECT PM_PRT FROM PROMAS WHERE PM_COD='" & A & "'")))
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM RCTDET,RCTHEAD WHERE RD_RHID=RH_ID AND RH_RN='" & Bill & "'")))
        F.Dispose()
    End Sub

    ' One line typed and the screen left with Escape: the line is kept in the store purchase voucher.
    <Fact>
    Public Sub StorePurchaseOfOneLineIsKeptOnEscape()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(10)
        Dim F As VegGRct = Open(Of VegGRct)(Main.Purchase_Entry)
        AddItem(F.DgvItem, A, 6)
        ' Escape is raised on the form itself; the exit question lands in Messages.
        Raise(F, "KeyDown", New KeyEventArgs(Keys.Escape))
        Assert.Contains("Do You Want to Exit", Messages)
        Assert.Equal(6.0, CDbl(Sql("SELECT TRD_QTY FROM TVEGRCTDET WHERE TRD_PC='" & A & "'")))
    End Sub

    <Fact>
    Public Sub TransferIsSavedAndListedInTheTransferReport()
        Dim Main As Mainform = Login()
        Dim Cus As String = NewCustomer(), A As String = NewProduct(10), B As String = NewProduct(4)
        Dim F As Transfer = Open(Of Transfer)(Main.Transfer)
        ' The customer code goes into the box named txtSupCode.
        Enter(F.txtSupCode, Cus)
        AddItem(F.DgvItem, A, 7)
        AddItem(F.DgvItem, B, 2)
        F.Btnsave.PerformClick()
        ' Amounts are quantity × product rate: 7 × 10 = 70 and 2 × 4 = 8.
        Assert.Equal(70.0, CDbl(Sql("SELECT TD_AMT FROM TTFRDET,TTFRHEAD WHERE TD_VN=TRH_VN AND TRH_CUCOD='" & Cus & "' AND TD_PC='" & A & "'")))
        Assert.Equal(8.0, CDbl(Sql("SELECT TD_AMT FROM TTFRDET,TTFRHEAD WHERE TD_VN=TRH_VN AND TRH_CUCOD='" & Cus & "' AND TD_PC='" & B & "'")))
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM TTFRDET,TTFRHEAD WHERE TD_VN=TRH_VN AND TRH_CUCOD='" & Cus & "'")))
        Dim R As Tfrreport = Open(Of Tfrreport)(Main.Transfer_Report)
        ' The report is narrowed to this customer through txtUserID.
        R.txtUserID.Text = Cus
        R.BtnPrint.PerformClick()
        Assert.Contains(A, Report())
        R.BtnGenerate.PerformClick()
        ' Generate fills the grid; Single needs exactly one line for A.
        Assert.Equal(70.0, CDbl(R.DgvSalesMan.Rows.Cast(Of DataGridViewRow).Single(Function(X) RnullS(X.Cells("TD_PC").Value) = A).Cells("TD_AMT").Value))
        F.Dispose()
        R.Dispose()
    End Sub

    <Fact>
    Public Sub OrderIsSavedAndOnTheOrderForm()
        Dim Main As Mainform = Login()
        Dim Cus As String = NewCustomer(), A As String = NewProduct(10), B As String = NewProduct(20)
        Dim F As Reord = Open(Of Reord)(Main.Order_Entry)
        Enter(F.txtSupCode, Cus)
        AddItem(F.DgvItem, A, 9)
        AddItem(F.DgvItem, B, 4)
        ' Leaving the line totals the items; the net follows that total and the addition typed.
        Raise(F.DgvItem, "RowValidating", New DataGridViewCellCancelEventArgs(1, 1))
        F.TxtAdd.Text = "5"
        ' 9 × 10 + 4 × 20 = 170, plus the 5 typed, gives 175.
        Assert.Equal(175.0, Val(F.LblNet.Text))
        F.Btnsave.PerformClick()
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM ORDDET,ORDHEAD WHERE OD_VN=OH_VN AND OH_CUCOD='" & Cus & "'")))
        Assert.Equal(9.0, CDbl(Sql("SELECT OD_QTY FROM ORDDET,ORDHEAD WHERE OD_VN=OH_VN AND OH_CUCOD='" & Cus & "' AND OD_PC='" & A & "'")))
        ' The saved lines hold only the items' 170; the 5 added is not in ORDDET.
        Assert.Equal(170.0, CDbl(Sql("SELECT SUM(OD_QTY*OD_PRT) FROM ORDDET,ORDHEAD WHERE OD_VN=OH_VN AND OH_CUCOD='" & Cus & "'")))
        Dim O As VegOrderform = Open(Of VegOrderform)(Main.Order_Form)
        O.BtnPrint.PerformClick()
        Assert.Contains(A, Report())
        F.Dispose()
        O.Dispose()
    End Sub

    <Fact>
    Public Sub OpeningEntryStocksTheItemsAtTheirRates()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(10), B As String = NewProduct(20)
        Dim F As OpEntry = Open(Of OpEntry)(Main.Opening_Entry)
        AddItem(F.DgvItem, A, 25)
        TypeCell(F.DgvItem, 6, 0, "17")
        AddItem(F.DgvItem, B, 8)
        F.BtnUpdate.PerformClick()
        ' B's row and the count are checked against A's voucher number, so both lines form one
        ' opening voucher.
        Dim Vn As Object = Sql("SELECT ST_VN FROM STOMAS WHERE ST_COD='" & A & "' AND ST_TC='OP'")
        Assert.Equal(25.0, CDbl(Sql("SELECT ST_QTY FROM STOMAS WHERE ST_COD='" & A & "' AND ST_TC='OP'")))
        Assert.Equal(8.0, CDbl(Sql("SELECT ST_QTY FROM STOMAS WHERE ST_COD='" & B & "' AND ST_TC='OP' AND ST_VN=" & Vn)))
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM STOMAS WHERE ST_TC='OP' AND ST_VN=" & Vn)))
        ' Column 6 typed 17 becomes A's PM_SRT.
        Assert.Equal(17.0, CDbl(Sql("SELECT PM_SRT FROM PROMAS WHERE PM_COD='" & A & "'")))
        F.Dispose()
    End Sub

    ' One line typed and the screen left with Escape: the line is kept in the opening voucher.
    <Fact>
    Public Sub OpeningEntryOfOneLineIsKeptOnEscape()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(10)
        Dim F As OpEntry = Open(Of OpEntry)(Main.Opening_Entry)
        AddItem(F.DgvItem, A, 6)
        Raise(F, "KeyDown", New KeyEventArgs(Keys.Escape))
        Assert.Contains("Do You Want to Exit", Messages)
        Assert.Equal(6.0, CDbl(Sql("SELECT TRD_QTY FROM TOPDET WHERE TRD_PC='" & A & "'")))
    End Sub

    ' STOREGRct, which nothing opens, posts its GRN without the account posting grid.
    <Fact>
    Public Sub StoreGrnIsPostedToStock()
        Dim Main As Mainform = Login()
        Dim Sup As String = NewSupplier(), A As String = NewProduct(10), B As String = NewProduct(20), Bill As String = NewCode("G")
        ' The screen is made directly with Main as MDI parent, shown, and its voucher box
        ' validated by hand as Open would do.
        Dim F As New STOREGRct With {.MdiParent = Main}
        F.Show()
        Raise(F.txtVouNo, "Validating", New CancelEventArgs)
        Enter(F.txtBillNo, Bill)
        Enter(F.txtSupCode, Sup)
        AddItem(F.DgvItem, A, 8)
        AddItem(F.DgvItem, B, 4)
        F.BtnUpdate.PerformClick()
        Assert.Contains(Messages, Function(M) M.StartsWith("Updation Over.  Grn No is "))
        Assert.Equal(8.0, Stock(A))
        Assert.Equal(4.0, Stock(B))
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM RCTDET,RCTHEAD WHERE RD_RHID=RH_ID AND RH_RN='" & Bill & "'")))
        F.Dispose()
    End Sub

    ' STOREGRct by amount with inclusive tax, as InclusiveAmountStays checks.
    <Fact>
    Public Sub StoreGrnInclusiveAmountStaysOnRecalculation()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(10)
        Dim F As New STOREGRct With {.MdiParent = Main}
        F.Show()
        F.CmbRtyp.SelectedIndex = 1
        F.ChkIncl.Checked = True
        ' Rate type and inclusive are set before the voucher box is validated here, where the
        ' purchase test raises LostFocus on the combo instead.
        Raise(F.txtVouNo, "Validating", New CancelEventArgs)
        InclusiveAmountStays(F.DgvItem, A, F.Txtdisper, F.LblTot, F.LblTax, F.LblNet)
        F.Dispose()
    End Sub

    ' DumGRct, which only Mainform2 opens, posts the receipt without stock (upd_dumpurchase).
    <Fact>
    Public Sub DummyPurchaseIsPostedAsAReceipt()
        Dim Main As Mainform = Login()
        Dim Sup As String = NewSupplier(), A As String = NewProduct(10), B As String = NewProduct(20), Bill As String = NewCode("D")
        Dim F As New DumGRct With {.MdiParent = Main}
        F.Show()
        Raise(F.txtVouNo, "Validating", New CancelEventArgs)
        Enter(F.txtBillNo, Bill)
        Enter(F.txtSupCode, Sup)
        AddItem(F.DgvItem, A, 3)
        AddItem(F.DgvItem, B, 4)
        ' 3 × 10 + 4 × 20 = 110.
        Assert.Equal(110.0, Val(F.LblTot.Text))
        ' Serial 2 loads the second line into the entry boxes.
        Enter(F.TxtSlno, "2")
        ' B's line: quantity 4, purchase rate 20 and MRP 40, twice the rate.
        Assert.Equal({4.0, 20.0, 40.0}, {Val(F.TxtEqty.Text), Val(F.TxtPrt.Text), Val(F.TxtMrp.Text)})
        F.BtnUpdate.PerformClick()
        Assert.Contains(Messages, Function(M) M.StartsWith("Updation Over.  Grn No is "))
        Assert.Equal(3.0, CDbl(Sql("SELECT RD_QTY FROM RCTDET,RCTHEAD WHERE RD_RHID=RH_ID AND RH_RN='" & Bill & "' AND RD_PC='" & A & "'")))
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM RCTDET,RCTHEAD WHERE RD_RHID=RH_ID AND RH_RN='" & Bill & "'")))
        Assert.Equal(110.0, CDbl(Sql("SELECT RH_TOT FROM RCTHEAD WHERE RH_RN='" & Bill & "'")))
        ' No row in TRCTHEAD for the bill after the receipt is posted.
        Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM TRCTHEAD WHERE TRH_RN='" & Bill & "'")))
        F.Dispose()
    End Sub

    ' DumGRct by amount with inclusive tax, as InclusiveAmountStays checks.
    <Fact>
    Public Sub DummyPurchaseInclusiveAmountStaysOnRecalculation()
        Dim Main As Mainform = Login()
        Dim A As String = NewProduct(10)
        Dim F As New DumGRct With {.MdiParent = Main}
        F.Show()
        F.CmbRtyp.SelectedIndex = 1
        F.ChkIncl.Checked = True
        Raise(F.txtVouNo, "Validating", New CancelEventArgs)
        InclusiveAmountStays(F.DgvItem, A, F.Txtdisper, F.LblTot, F.LblTax, F.LblNet)
        F.Dispose()
    End Sub
End Class
