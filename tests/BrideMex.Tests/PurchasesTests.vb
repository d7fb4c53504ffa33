Imports System.ComponentModel
Imports System.Data.SqlClient

''' <summary>
''' The purchase and store screens from Mainform (Transaction and Store are hidden: their items are
''' clicked with PerformClick). Grid lines are entered as a user does: the code typed in the code
''' cell (its CellValidating fills the product), then the quantity and rates, leaving the cell
''' (CellEndEdit). Each test makes its own supplier and products and reads what the procedures wrote.
''' </summary>
Public Class PurchasesTests
    Private Shared Seq As Integer

    Private Shared Function Sql(Text As String) As Object
        Using Cn As New SqlConnection(m_Constring)
            Cn.Open()
            Return New SqlCommand(Text, Cn).ExecuteScalar()
        End Using
    End Function

    Private Shared Function NewCode(Prefix As String) As String
        Seq += 1
        Return Prefix & Format(Now, "HHmmssfff") & Seq
    End Function

    Private Shared Function NewProduct(Rate As Double) As String
        Dim Code As String = NewCode("P")
        Sql("INSERT INTO PROMAS(PM_COD,PM_NM,PM_UN,PM_PRT,PM_SRT,PM_CRT,PM_WRT,PM_MRP,PM_NRT,PM_PTAX,PM_TPS,PM_INV) VALUES('" & Code & "','ITEM " & Code & "',1," & Rate & "," & Rate * 1.5 & "," & Rate & "," & Rate & "," & Rate * 2 & "," & Rate & ",5,5,0)")
        Return Code
    End Function

    Private Shared Function NewSupplier() As String
        Dim Code As String = NewCode("S")
        Sql("INSERT INTO SUPMAS(SU_COD,SU_NM,SU_AC,SU_FTYP) VALUES('" & Code & "','SUPPLIER " & Code & "','" & Code & "','0')")
        Return Code
    End Function

    ' A batch of Qty of the product, bought from the supplier.
    Private Shared Function NewBatch(Code As String, Sup As String, Qty As Double) As Double
        Sql("INSERT INTO STOMAS(ST_COD,ST_BRCOD,ST_TC,ST_DT,ST_SUP,ST_QTY,ST_PRT,ST_NRT,ST_SRT,ST_MRP) VALUES('" & Code & "','001','25',GETDATE(),'" & Sup & "'," & Qty & ",10,10,15,20)")
        Return CDbl(Sql("SELECT MAX(ST_ID) FROM STOMAS WHERE ST_COD='" & Code & "'"))
    End Function

    Private Shared Function Stock(Code As String) As Double
        Return CDbl(Sql("SELECT ISNULL(SUM(ST_QTY),0) FROM STOMAS WHERE ST_COD='" & Code & "'"))
    End Function

    ' Raises a control's event as Windows does (OnValidating, OnCellEndEdit...).
    Private Shared Sub Raise(Ctl As Object, EventName As String, Arg As EventArgs)
        Ctl.GetType().GetMethod("On" & EventName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {Arg.GetType()}, Nothing).Invoke(Ctl, {Arg})
    End Sub

    ' Types Text into a grid cell: the cell's validation, its value, then leaving it.
    Private Shared Sub Type(G As DataGridView, Col As Integer, Row As Integer, Text As Object)
        Dim Arg = CType(Activator.CreateInstance(GetType(DataGridViewCellValidatingEventArgs), Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public, Nothing, {Col, Row, Text}, Nothing), DataGridViewCellValidatingEventArgs)
        Raise(G, "CellValidating", Arg)
        If Col <> 1 Then G(Col, Row).Value = Text
        Raise(G, "CellEndEdit", New DataGridViewCellEventArgs(Col, Row))
    End Sub

    Private Shared Function Open(Of T As Form)(Item As ToolStripMenuItem) As T
        Item.PerformClick()
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ' A new grid line. Under Mono a bound grid that offers its own new row shows a line added to its
    ' table as that blank new row, so the grid is kept to the table's lines.
    Private Shared Function NewLine(G As DataGridView) As Integer
        G.AllowUserToAddRows = False
        CType(G.DataSource, DataTable).Rows.Add()
        Return G.Rows.Count - 1
    End Function

    ' The purchase header and one grid line per product: quantity, buying and selling rate.
    Private Shared Sub EnterPurchase(F As GRct, Sup As String, Bill As String, Codes As String(), Qty As Double())
        F.txtBillNo.Text = Bill
        F.txtSupCode.Text = Sup
        Raise(F.txtSupCode, "Validating", New CancelEventArgs)
        For i As Integer = 0 To Codes.Length - 1
            NewLine(F.DgvItem)
            Type(F.DgvItem, 1, i, Codes(i))
            Type(F.DgvItem, 3, i, Qty(i))
            Type(F.DgvItem, 9, i, 40 + i)
        Next
    End Sub

    ' Update: the posting lines shown get their accounts, and OK posts the purchase.
    Private Shared Sub PostPurchase(F As GRct)
        F.BtnUpdate.PerformClick()
        Assert.True(F.FraAcpost.Visible)
        For Each R As DataGridViewRow In F.DgvAcpost.Rows
            If Not R.IsNewRow Then R.Cells("ac_cod").Value = "PURCHASE"
        Next
        Raise(F.DgvAcpost, "RowValidating", New DataGridViewCellCancelEventArgs(0, 0))
        F.CmdOk.PerformClick()
    End Sub

    <Fact>
    Public Sub PurchaseOfThreeItemsIsPostedToStockRatesAndAccounts()
        Dim Main As Mainform = Login()
        Dim Sup As String = NewSupplier(), Bill As String = NewCode("B")
        Dim Codes As String() = {NewProduct(10), NewProduct(20), NewProduct(30)}
        Dim F As GRct = Open(Of GRct)(Main.Purchase)
        EnterPurchase(F, Sup, Bill, Codes, {5, 6, 7})
        Assert.Equal(399.0, Val(F.LblNet.Text))
        PostPurchase(F)
        Assert.Contains(Messages, Function(M) M.StartsWith("Updation Over.  Grn No is "))
        Dim Grn As Double = CDbl(Sql("SELECT RH_GRN FROM RCTHEAD WHERE RH_TC='25' AND RH_SUP='" & Sup & "' AND RH_RN='" & Bill & "'"))
        For i As Integer = 0 To 2
            Assert.Equal(5.0 + i, Stock(Codes(i)))
            Assert.Equal(Grn, CDbl(Sql("SELECT ST_VN FROM STOMAS WHERE ST_COD='" & Codes(i) & "' AND ST_TC='25'")))
            Assert.Equal(40.0 + i, CDbl(Sql("SELECT PM_SRT FROM PROMAS WHERE PM_COD='" & Codes(i) & "'")))
        Next
        Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM TRCTHEAD WHERE TRH_RN='" & Bill & "'")))
        Assert.Equal(-399.0, CDbl(Sql("SELECT SUM(LE_AMT) FROM BRIDEMEXAC.dbo.LEDGER WHERE LE_VTYP='04' AND LE_COD='" & Sup & "' AND LE_RN='" & Bill & "'")))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub SavedPurchaseIsLoadedEditedAndSaved()
        Dim Main As Mainform = Login()
        Dim Sup As String = NewSupplier(), Bill As String = NewCode("B")
        Dim Codes As String() = {NewProduct(10), NewProduct(20)}
        Dim F As GRct = Open(Of GRct)(Main.Purchase)
        EnterPurchase(F, Sup, Bill, Codes, {5, 6})
        F.Btnsave.PerformClick()
        Dim Vn As Double = CDbl(Sql("SELECT TRH_VN FROM TRCTHEAD WHERE TRH_RN='" & Bill & "'"))
        F.txtVouNo.Text = Vn.ToString()
        Raise(F.txtVouNo, "Validating", New CancelEventArgs)
        Assert.Equal(Sup, F.txtSupCode.Text)
        Assert.Equal(Codes(1), F.DgvItem(1, 1).Value)
        Type(F.DgvItem, 3, 1, 9)
        F.Btnsave.PerformClick()
        Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM TRCTHEAD WHERE TRH_RN='" & Bill & "'")))
        Assert.Equal(9.0, CDbl(Sql("SELECT TRD_QTY FROM TRCTDET WHERE TRD_VN=" & Vn & " AND TRD_PC='" & Codes(1) & "'")))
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
        Messages.Clear()
        EnterPurchase(F, Sup, Bill, Codes, {5})
        F.BtnUpdate.PerformClick()
        Assert.Contains(Messages, Function(M) M.StartsWith("This bill is already updated in Grn No."))
        Assert.False(F.FraAcpost.Visible)
        Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM RCTHEAD WHERE RH_SUP='" & Sup & "' AND RH_RN='" & Bill & "'")))
        Assert.Equal(5.0, Stock(Codes(0)))
        F.Dispose()
    End Sub
End Class
