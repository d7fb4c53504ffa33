Imports System.Data.SqlClient
Imports System.Reflection

''' <summary>
''' The master screens, each opened from its Mainform menu item: two records typed and saved, found
''' again by code and through Search_Frm, one edited, one deleted where the screen deletes, and the
''' mistake the screen's code refuses. Rows are read back from the databases.
''' </summary>
Public Class MastersTests
    Implements IDisposable
    ''' <summary>
    ''' A single Random serves every instance of the class and feeds both U and NewCode.
    ''' </summary>
    Private Shared ReadOnly Rnd As New Random()
    ''' <summary>
    ''' Suffix that keeps the names and codes of one test apart from earlier runs. Rnd.Next(10, 99)
    ''' gives 10 to 98, so the suffix is always eight characters: at 14:05:09 with 42 drawn, U is
    ''' "14050942".
    ''' </summary>
    Private U As String = Format(Now, "HHmmss") & Rnd.Next(10, 99)
    Private M As Mainform

    ''' <summary>
    ''' xUnit builds a fresh instance for each test, so every test gets its own login, its own U and
    ''' Answer set to OK before it runs.
    ''' </summary>
    Public Sub New()
        M = Login()
        Answer = DialogResult.OK
    End Sub

    ''' <summary>
    ''' xUnit disposes the instance after each test, so tests of other classes that run later find
    ''' Answer at Yes rather than the OK this class sets.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Answer = DialogResult.Yes
    End Sub

    ' A code of N letters that is new to this run.
    Private Function NewCode(N As Integer) As String
        ' Each character is "A" plus 0 to 25, so every code is upper-case letters only. For N = 3
        ' there are 17576 possible codes, for example "QFB".
        Dim S As String = ""
        For I As Integer = 1 To N
            S &= ChrW(AscW("A"c) + Rnd.Next(26))
        Next
        Return S
    End Function

    ''' <summary>
    ''' Takes the last of M's MDI children as the screen the item has just opened.
    ''' </summary>
    Private Function Open(Item As ToolStripItem) As Form
        Item.PerformClick()
        Return M.MdiChildren.Last()
    End Function

    ' Typing into a box: it takes the focus (the box left is validated), then the text.
    Private Sub Type(C As Control, Txt As String)
        ' The text is set after the focus moves, so this box's own Validating runs only when
        ' something else takes the focus. The tests rely on that with a later Focus call or Press.
        C.Focus()
        C.Text = Txt
    End Sub

    ''' <summary>
    ''' Controls.Find with True also searches nested containers. First throws when no control has
    ''' that name, so a renamed control fails the test here.
    ''' </summary>
    Private Function Ctl(F As Form, Name As String) As Control
        Return F.Controls.Find(Name, True).First()
    End Function

    ' A click: the button takes the focus, then clicks.
    Private Sub Press(B As Button)
        ' Taking the focus first makes the box typed last validate before the button's handler
        ' reads the screen.
        B.Focus()
        B.PerformClick()
    End Sub

    ''' <summary>
    ''' DirectCast throws if the named control is not a Button.
    ''' </summary>
    Private Sub Click(F As Form, Name As String)
        Press(DirectCast(Ctl(F, Name), Button))
    End Sub

    ' Raises the box's Validating as leaving it does; False when the screen refused to let it go.
    Private Function Valid(C As Control) As Boolean
        ' OnValidating is Protected, so it is reached by reflection. Cancel starts False and stays
        ' so unless a handler refuses the value. An exception in a handler arrives wrapped in a
        ' TargetInvocationException.
        Dim E As New ComponentModel.CancelEventArgs
        GetType(Control).GetMethod("OnValidating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, {E})
        Return Not E.Cancel
    End Function

    Private Sub Key(C As Control, K As Keys)
        ' Calls the protected OnKeyDown directly, so only handlers on C's own KeyDown see the key,
        ' for example F3 in a code box. The form's key preview is not involved.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, {New KeyEventArgs(K)})
    End Sub

    ' Runs Act, which opens Search_Frm; the dialog is filtered with Txt, shown to Seen, and its first
    ' row chosen.
    Private Sub Search(Txt As String, Act As Action, Optional Seen As Action(Of Search_Frm) = Nothing)
        ' A Windows Forms timer ticks on the UI thread through the message loop. It therefore
        ' fires while Act is inside the modal loop of the search dialog, and the dialog can be
        ' driven from there.
        Dim Tm As New Timer With {.Interval = 100}
        AddHandler Tm.Tick, Sub()
                                ' ToList takes a snapshot, because ReturnRow can close the dialog
                                ' and change Application.OpenForms during the loop.
                                For Each S As Search_Frm In Application.OpenForms.OfType(Of Search_Frm)().ToList()
                                    ' Stopped as soon as a dialog is found, so later ticks cannot
                                    ' act on a second dialog.
                                    Tm.Stop()
                                    S.TxtSearch.Text = Txt
                                    If Seen IsNot Nothing Then Seen(S)
                                    ' ReturnRow is private to Search_Frm, so it is invoked by
                                    ' reflection. Seen runs before it, while the dialog and its
                                    ' grid are still open.
                                    GetType(Search_Frm).GetMethod("ReturnRow", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(S, Nothing)
                                Next
                            End Sub
        Tm.Start()
        Act()
        ' Stopped again in case Act returned without ever opening a dialog.
        Tm.Stop()
    End Sub

    Private Function Db(Sql As String, Optional Ac As Boolean = False) As String
        ' Each call opens its own connection and disposes it on return. Ac picks m_AcConstring,
        ' which the tests use for ACMAS, GROUPMAS, PROFIT and one BRMAS.
        Using Cn As New SqlConnection(If(Ac, m_AcConstring, m_Constring))
            Cn.Open()
            ' ExecuteScalar returns the first column of the first row. Convert.ToString turns both
            ' no row and NULL into "", which the assertions use for "deleted" or "never saved".
            ' The invariant culture keeps numbers written with a dot.
            Return Convert.ToString(New SqlCommand(Sql, Cn).ExecuteScalar(), Globalization.CultureInfo.InvariantCulture)
        End Using
    End Function

    ''' <summary>
    ''' The job of a screen with txtcode, txtname, BtnSearch and Btnsave: Codes gives the two codes,
    ''' or Nothing for the codes the screen hands out.
    ''' </summary>
    Private Sub CodeNameJob(Item As ToolStripItem, Tbl As String, Cod As String, Nm As String, Codes As String(), CanDelete As Boolean)
        ' Order matters: two saves, read back, reload by code, search by name, edit, optional
        ' delete, then the blank-name refusal. Each step uses the codes kept in Saved.
        Dim F As Form = Open(Item)
        Dim Code = Ctl(F, "txtcode"), Name = Ctl(F, "txtname")
        Dim Saved As New List(Of String)
        For I As Integer = 0 To 1
            ' With Codes Nothing the code box's current text is typed back, which accepts the code
            ' the screen hands out. The assert below then shows that the second save got another
            ' code.
            Type(Code, If(Codes Is Nothing, Code.Text, Codes(I)))
            Saved.Add(Code.Text)
            Type(Name, "NM" & I & U)
            Click(F, "Btnsave")
        Next
        Assert.NotEqual(Saved(0), Saved(1))
        ' For the sales man screen this reads "SELECT RM_NM FROM REPMAS WHERE RM_COD='", and the
        ' code and closing quote are appended per query.
        Dim NameQuery = "SELECT " & Nm & " FROM " & Tbl & " WHERE " & Cod & "='"
        Assert.Equal("NM0" & U, Db(NameQuery & Saved(0) & "'"))
        ' Moving the focus to Name validates the code box, and the screen loads that record's name
        ' into Name.
        Type(Code, Saved(0)) : Name.Focus()
        Assert.Equal("NM0" & U, Name.Text)
        Search("NM1" & U, Sub() Click(F, "BtnSearch"))
        Assert.Equal(Saved(1), Code.Text)
        Name.Focus()
        Assert.Equal("NM1" & U, Name.Text)
        ' Name already has the focus from the line above, so the text is set directly.
        Name.Text = "ED" & U
        Click(F, "Btnsave")
        Assert.Equal("ED" & U, Db(NameQuery & Saved(1) & "'"))
        If CanDelete Then
            Type(Code, Saved(0)) : Name.Focus()
            Click(F, "btndelete")
            ' "" here means the row is gone, since Db gives "" when no row matches.
            Assert.Equal("", Db(NameQuery & Saved(0) & "'"))
        End If
        ' A code never saved with a blank name: the save must be refused, the code box must keep
        ' what was typed, and no row may exist for it.
        Type(Code, Saved(0) & "X")
        Type(Name, "")
        Click(F, "Btnsave")
        Assert.Contains("Name Cannot be blank", Messages)
        Assert.Equal(Saved(0) & "X", Code.Text)
        Assert.Equal("", Db(NameQuery & Saved(0) & "X'"))
    End Sub

    <Fact>
    Public Sub CompanyMaster_Job()
        CodeNameJob(M.Company_Details, "COMMAS", "CM_COD", "CM_NM", Nothing, True)
    End Sub

    <Fact>
    Public Sub GenericMaster_Job()
        ' Other tests' products name groups GENMAS lacks; those codes are taken first, so that the
        ' codes the screen hands out belong to no product and the first can be deleted.
        Db("INSERT INTO GENMAS(GE_COD,GE_NM) SELECT DISTINCT PM_IG,'IN USE' FROM PROMAS WHERE PM_IG IS NOT NULL AND PM_IG NOT IN (SELECT GE_COD FROM GENMAS)")
        CodeNameJob(M.Group_Master, "GENMAS", "GE_COD", "GE_NM", Nothing, True)
    End Sub

    <Fact>
    Public Sub ProductCategory_Job()
        CodeNameJob(M.Product_Sub_Group, "SGROUP", "SG_COD", "SG_NM", Nothing, True)
    End Sub

    <Fact>
    Public Sub CustomerMaster_Job()
        CodeNameJob(M.Customer_Master, "CUSMAS", "CU_CODE", "CU_NAME", Nothing, True)
    End Sub

    <Fact>
    Public Sub SalesManMaster_Job()
        ' With U "14050942" the codes are "R114050942" and "R214050942", and the names
        ' "NM014050942" and "NM114050942".
        CodeNameJob(M.Sales_Man_Master, "REPMAS", "RM_COD", "RM_NM", {"R1" & U, "R2" & U}, True)
    End Sub

    <Fact>
    Public Sub ScrapMaster_Job()
        ' False skips the delete step, because this screen has no Delete button.
        CodeNameJob(M.Scrap_Master, "SCRAPMAS", "SM_COD", "SM_NM", {"X1" & U, "X2" & U}, False)
    End Sub

    ' The screen has no Delete button: ClassScrapFn.DeleteData removes the scrap, not a sales man of that code.
    <Fact>
    Public Sub ScrapDeleteDataDeletesTheScrapOnly()
        ' Both statements run as one batch in a single ExecuteScalar, giving the scrap and a sales
        ' man the same code.
        Db("INSERT INTO SCRAPMAS(SM_COD,SM_NM) VALUES('XD" & U & "','XD');INSERT INTO REPMAS(RM_COD,RM_NM) VALUES('XD" & U & "','XD')")
        Assert.False(New ClassScrapFn().DeleteData("XD" & U))
        ' The row counts, not the returned value, show what DeleteData removed.
        Assert.Equal("0", Db("SELECT COUNT(*) FROM SCRAPMAS WHERE SM_COD='XD" & U & "'"))
        Assert.Equal("1", Db("SELECT COUNT(*) FROM REPMAS WHERE RM_COD='XD" & U & "'"))
    End Sub

    <Fact>
    Public Sub PtaxMaster_Job()
        ' The division is floating, so Per is 50.01 to 53.99 with two decimals. Next giving 237
        ' makes 52.37, and the second entry uses 53.37. TXMAS is later looked up by that rate.
        Dim C1 = NewCode(2), C2 = NewCode(2), Per = 50 + Rnd.Next(1, 400) / 100
        Dim F As PtaxMaster = Open(M.Tax_File)
        Type(F.txtcode, C1) : Type(F.txtname, "TX" & U) : Type(F.txtper, CStr(Per)) : Type(F.TxtSac, "SA" & U)
        Press(F.Btnsave)
        Type(F.txtcode, C2) : Type(F.txtname, "TY" & U) : Type(F.txtper, CStr(Per + 1))
        Press(F.Btnsave)
        ' The SAC typed on the first save is found in TXMAS by its rate. The names, however, are
        ' checked in PTXMAS.
        Assert.Equal("SA" & U, Db("SELECT TX_SAC FROM TXMAS WHERE TX_PER=" & Per))
        ' Reloading C1 must bring back both the name and the SAC.
        Type(F.txtcode, C1) : F.txtname.Focus()
        Assert.Equal("TX" & U, F.txtname.Text)
        Assert.Equal("SA" & U, F.TxtSac.Text)
        Search("TY" & U, Sub() Press(F.BtnSearch))
        Assert.Equal(C2, F.txtcode.Text)
        Type(F.txtname, "TZ" & U)
        Press(F.Btnsave)
        Assert.Equal("TZ" & U, Db("SELECT PT_DES FROM PTXMAS WHERE PT_COD='" & C2 & "'"))
        Type(F.txtcode, C1) : F.txtname.Focus()
        Press(F.btndelete)
        Assert.Equal("0", Db("SELECT COUNT(*) FROM PTXMAS WHERE PT_COD='" & C1 & "'"))
        ' C1 was deleted just before, so this is a save of a free code with a blank name.
        Type(F.txtcode, C1) : Type(F.txtname, "")
        Press(F.Btnsave)
        Assert.Contains("Name Cannot be blank", Messages)
    End Sub

    <Fact>
    Public Sub ProductMaster_Job()
        ' The company code carries U. The group "PG" and category "PS" are typed into the product
        ' boxes below.
        Db("INSERT INTO COMMAS(CM_COD,CM_NM) VALUES('PC" & U & "','PCO" & U & "');INSERT INTO GENMAS(GE_COD,GE_NM) VALUES('PG','PG');INSERT INTO SGROUP(SG_COD,SG_NM) VALUES('PS','PS')")
        Dim F As ProductMaster = Open(M.Product_Details)
        Dim Codes As New List(Of String)
        For I As Integer = 0 To 1
            ' As in CodeNameJob, the handed-out code is accepted by typing it back.
            Type(F.txtcode, F.txtcode.Text)
            Codes.Add(F.txtcode.Text)
            Type(F.txtname, "PR" & I & U) : Type(F.txtcompany, "PC" & U) : Type(F.txtgeneric, "PG") : Type(F.txtcategory, "PS")
            Type(F.TxtSrt, "12.50") : Type(F.txtmrp, "15")
            Press(F.Btnsave)
        Next
        ' Both products carry this run's company code and the rate 12.50 typed as text.
        Assert.Equal("2", Db("SELECT COUNT(*) FROM PROMAS WHERE PM_CC='PC" & U & "' AND PM_SRT=12.5"))
        Type(F.txtcode, Codes(0)) : F.txtname.Focus()
        Assert.Equal("PR0" & U, F.txtname.Text)
        ' The company name is looked up from the COMMAS row inserted above and shown beside the
        ' code.
        Assert.Equal("PCO" & U, F.lblcompany.Text)
        Search("PR1" & U, Sub() Press(F.BtnSearch))
        Assert.Equal(Codes(1), F.txtcode.Text)
        F.txtname.Focus()
        Assert.Equal("PR1" & U, F.txtname.Text)
        Type(F.TxtSrt, "13")
        Press(F.Btnsave)
        Assert.Equal("13", Db("SELECT PM_SRT FROM PROMAS WHERE PM_COD='" & Codes(1) & "'"))
        Type(F.txtcode, Codes(0)) : F.txtname.Focus()
        Press(F.btndelete)
        Assert.Equal("0", Db("SELECT COUNT(*) FROM PROMAS WHERE PM_COD='" & Codes(0) & "'"))
        ' The deleted code is saved again with only a name. The screen must refuse with its group
        ' message, matched here with the double space as the screen writes it.
        Type(F.txtcode, Codes(0)) : Type(F.txtname, "PR3" & U)
        Press(F.Btnsave)
        Assert.Contains("Invalid Group  Code", Messages)
        Assert.Equal("0", Db("SELECT COUNT(*) FROM PROMAS WHERE PM_NM='PR3" & U & "'"))
    End Sub

    <Fact>
    Public Sub ProductMaster_RefusesToDeleteProductWithStock()
        ' A STOMAS row with quantity 4 makes the product count as having transactions.
        Db("INSERT INTO PROMAS(PM_COD,PM_NM) VALUES('SK" & U & "','SK');INSERT INTO STOMAS(ST_COD,ST_QTY) VALUES('SK" & U & "',4)")
        Dim F As ProductMaster = Open(M.Product_Details)
        Type(F.txtcode, "SK" & U) : F.txtname.Focus()
        Press(F.btndelete)
        Assert.Contains("Transaction Exists ! Cannot Delete", Messages)
        Assert.Equal("1", Db("SELECT COUNT(*) FROM PROMAS WHERE PM_COD='SK" & U & "'"))
    End Sub

    <Fact>
    Public Sub ProductMaster_LetsAnotherScreenOpenFromItsCodeBox()
        Dim F As ProductMaster = Open(M.Product_Details)
        ' An empty code box keeps the focus, and the next line checks that the supplier screen can
        ' still open and become active.
        Type(F.txtcode, "")
        Dim S As Form = Open(M.Supplier_Details)
        Assert.Same(S, M.ActiveMdiChild)
    End Sub

    <Fact>
    Public Sub SupplierMaster_Job()
        ' One INSERT with two VALUES lists makes both companies.
        Db("INSERT INTO COMMAS(CM_COD,CM_NM) VALUES('SC" & U & "','SCO'),('SD" & U & "','SDO')")
        Dim F As SupplierMaster = Open(M.Supplier_Details)
        Dim Codes As New List(Of String)
        For I As Integer = 0 To 1
            Type(F.txtcode, F.txtcode.Text)
            Codes.Add(F.txtcode.Text)
            Type(F.txtname, "SU" & I & U) : Type(F.txtplace, "PL") : Type(F.TxtGst, "GS" & I & U)
            ' TypeCell is called with the grid, column, row and text, as its use on DgvItem below
            ' also shows. Each supplier is linked to both companies in column 0.
            TypeCell(F.dgvcompany, 0, 0, "SC" & U) : TypeCell(F.dgvcompany, 0, 1, "SD" & U)
            Press(F.Btnsave)
        Next
        Assert.Equal("SU0" & U, Db("SELECT SU_NM FROM SUPMAS WHERE SU_COD='" & Codes(0) & "'"))
        ' The two counts check both sides of that link: each company has both suppliers, and each
        ' supplier has both companies.
        Assert.Equal("2", Db("SELECT COUNT(*) FROM COMSUP WHERE CS_CCOD='SC" & U & "'"))
        Assert.Equal("2", Db("SELECT COUNT(*) FROM COMSUP WHERE CS_SCOD='" & Codes(1) & "'"))
        ' Saving a supplier also writes a ledger account in the accounts database, with AC_UNTYP
        ' "SC".
        Assert.Equal("SC", Db("SELECT AC_UNTYP FROM ACMAS WHERE AC_COD='" & Codes(1) & "'", True))
        Type(F.txtcode, Codes(0)) : F.txtname.Focus()
        Assert.Equal("SU0" & U, F.txtname.Text)
        Assert.Equal("GS0" & U, F.TxtGst.Text)
        ' The link grid is bound to a DataTable, so its first linked company is read from the
        ' table rather than the cells.
        Assert.Equal("SC" & U, CStr(DirectCast(F.dgvcompany.DataSource, DataTable).Rows(0)("cs_ccod")))
        Search("SU1" & U, Sub() Press(F.BtnSearch))
        Assert.Equal(Codes(1), F.txtcode.Text)
        Type(F.txtname, "SE" & U)
        Press(F.Btnsave)
        Assert.Equal("SE" & U, Db("SELECT SU_NM FROM SUPMAS WHERE SU_COD='" & Codes(1) & "'"))
        Type(F.txtcode, Codes(0)) : F.txtname.Focus()
        Press(F.btndelete)
        Assert.Equal("0", Db("SELECT COUNT(*) FROM SUPMAS WHERE SU_COD='" & Codes(0) & "'"))
        Type(F.txtcode, Codes(0)) : Type(F.txtname, "")
        Press(F.Btnsave)
        Assert.Contains("Name Cannot be blank", Messages)
    End Sub

    ' A supplier deleted and its code saved again for another: the ledger account takes the new name.
    <Fact>
    Public Sub SupplierMaster_NewSupplierOnAFreedCodeNamesItsAccount()
        Dim F As SupplierMaster = Open(M.Supplier_Details)
        Dim Code As String = "S" & U
        Type(F.txtcode, Code) : Type(F.txtname, "OLD" & U) : Type(F.txtplace, "PL")
        Press(F.Btnsave)
        Type(F.txtcode, Code) : F.txtname.Focus()
        Press(F.btndelete)
        ' The freed code is saved for a different name. Both SUPMAS and the ACMAS account must
        ' carry the new name afterwards.
        Type(F.txtcode, Code) : Type(F.txtname, "NEW" & U) : Type(F.txtplace, "PL")
        Press(F.Btnsave)
        Assert.Equal("NEW" & U, Db("SELECT SU_NM FROM SUPMAS WHERE SU_COD='" & Code & "'"))
        Assert.Equal("NEW" & U, Db("SELECT AC_NM FROM ACMAS WHERE AC_COD='" & Code & "'", True))
    End Sub

    <Fact>
    Public Sub UserMas_Job()
        Dim F As UserMas = Open(M.User_Admin)
        For I As Integer = 0 To 1
            Type(F.txtName, "U" & I & U) : Type(F.txtPswd, "P" & I) : Type(F.txtRetypePswd, "P" & I)
            ' Ticking only the first right gives the one USERRIGHTS row counted below.
            F.lstRights.SetItemChecked(0, True)
            Press(F.cmdSave)
        Next
        Assert.Equal("P0", Db("SELECT usr_sPassword FROM TBLUSER WHERE usr_sUsername='U0" & U & "'"))
        ' One rights row per saved user with one ticked right.
        Assert.Equal("1", Db("SELECT COUNT(*) FROM USERRIGHTS WHERE UR_NM='U1" & U & "'"))
        Type(F.txtName, "U0" & U) : F.txtPswd.Focus()
        Assert.Equal("P0", F.txtPswd.Text)
        ' A partial name in the box, then F3 opens the search, and the full name chosen there
        ' replaces it.
        Type(F.txtName, "U1")
        Search("U1" & U, Sub() Key(F.txtName, Keys.F3))
        Assert.Equal("U1" & U, F.txtName.Text)
        Type(F.txtPswd, "Q1") : Type(F.txtRetypePswd, "Q1")
        Press(F.cmdSave)
        Assert.Equal("Q1", Db("SELECT usr_sPassword FROM TBLUSER WHERE usr_sUsername='U1" & U & "'"))
        ' Saving an existing user again must leave one rights row, not add a second.
        Assert.Equal("1", Db("SELECT COUNT(*) FROM USERRIGHTS WHERE UR_NM='U1" & U & "'"))
        Type(F.txtName, "U0" & U) : F.txtPswd.Focus()
        Press(F.cmdDelete)
        Assert.Equal("0", Db("SELECT COUNT(*) FROM TBLUSER WHERE usr_sUsername='U0" & U & "'"))
        Assert.DoesNotContain("Cannot Delete", Messages)
        ' Mismatched passwords: the typed password stays in its box and no user row is written.
        Type(F.txtName, "U2" & U) : Type(F.txtPswd, "A") : Type(F.txtRetypePswd, "B")
        Press(F.cmdSave)
        Assert.Contains("Password Mismatch", Messages)
        Assert.Equal("A", F.txtPswd.Text)
        Assert.Equal("0", Db("SELECT COUNT(*) FROM TBLUSER WHERE usr_sUsername='U2" & U & "'"))
    End Sub

    <Fact>
    Public Sub ChangePswd_Job()
        ' The user is inserted straight into TBLUSER with the known old password "OLD".
        Db("INSERT INTO TBLUSER(usr_sUsername,usr_sPassword,usr_typ) VALUES('CP" & U & "','OLD',0)")
        ' The screen changes the password of m_LogedinUser, so it is pointed at the inserted user.
        m_LogedinUser = "CP" & U
        Dim F As ChangePswd = Open(M.Change_Password)
        Type(F.txtOld, "BAD") : Type(F.txtNew, "NEW") : Type(F.txtRetype, "NEW")
        Press(F.Btnsave)
        Assert.Contains("Invalid Password", Messages)
        Type(F.txtOld, "OLD")
        Press(F.Btnsave)
        Assert.Equal("NEW", Db("SELECT usr_sPassword FROM TBLUSER WHERE usr_sUsername='CP" & U & "'"))
        ' Set to ADMIN again once the change has been checked.
        m_LogedinUser = "ADMIN"
    End Sub

    <Fact>
    Public Sub TRANSPORT_Job()
        ' Transporters have no code box; the name is the key both for saving and for reading back.
        Dim F As TRANSPORT = Open(M.TransporterMasterToolStripMenuItem)
        For Each C In {"1", "2"}
            Type(F.txtname, "TR" & C & U) : Type(F.txtgstn, "G" & C & U)
            Press(F.Btnsave)
        Next
        Assert.Equal("G1" & U, Db("SELECT TR_GSTN FROM TRANSPORT WHERE TR_NM='TR1" & U & "'"))
        Type(F.txtname, "TR2" & U)
        ' Leaving the name box of an existing transporter loads its GSTIN.
        Assert.True(Valid(F.txtname))
        Assert.Equal("G2" & U, F.txtgstn.Text)
        Type(F.txtname, "")
        Press(F.Btnsave)
        Assert.Contains("Name Cannot be blank", Messages)
    End Sub

    <Fact>
    Public Sub Firmmas_Job()
        Dim F As Firmmas = Open(M.Firm_Details)
        ' The screen opens on firm code 1.
        Assert.Equal("1", F.txtcode.Text)
        For Each C In {"8", "9"}
            Type(F.txtcode, C) : Type(F.txtname, "FM" & C & U) : Type(F.txtstn, "S" & C & U)
            Press(F.Btnsave)
        Next
        ' The code box still holds 9 from the loop, so this save renames firm 9, as checked below.
        Type(F.txtname, "FE" & U)
        Press(F.Btnsave)
        Assert.Equal("FM8" & U, Db("SELECT FM_NM FROM FIRM WHERE FM_COD='8'"))
        Assert.Equal("S8" & U, Db("SELECT FM_ST FROM FIRM WHERE FM_COD='8'"))
        Assert.Equal("FE" & U, Db("SELECT FM_NM FROM FIRM WHERE FM_COD='9'"))
        Type(F.txtname, "")
        Press(F.Btnsave)
        Assert.Contains("Name Cannot be blank", Messages)
        ' Firms 8 and 9 are deleted, so FIRM keeps only the rows it had before the test.
        Db("DELETE FROM FIRM WHERE FM_COD IN ('8','9')")
    End Sub

    <Fact>
    Public Sub Combopack_Job()
        ' The products "K2" and "K3" cost 10 and 20. They are the parts of both combos built
        ' below.
        Db("INSERT INTO PROMAS(PM_COD,PM_NM,PM_SRT) VALUES('K0" & U & "','KP0" & U & "',10),('K1" & U & "','KP1" & U & "',10),('K2" & U & "','KP2',10),('K3" & U & "','KP3',20)")
        Dim F As Combopack = Open(M.Combo_Pack)
        For Each P In {"K0", "K1"}
            Type(F.TxtFrom, P & U) : Type(F.TxtSrt, "25")
            ' Column 1 takes the part's code and column 6 its quantity, on rows 0 and 1.
            TypeCell(F.DgvItem, 1, 0, "K2" & U) : TypeCell(F.DgvItem, 6, 0, "3")
            TypeCell(F.DgvItem, 1, 1, "K3" & U) : TypeCell(F.DgvItem, 6, 1, "2")
            Press(F.Btnsave)
        Next
        Assert.Equal("2", Db("SELECT COUNT(*) FROM COMBODET WHERE CD_PMCOD='K2" & U & "'"))
        Assert.Equal("2", Db("SELECT COUNT(*) FROM COMBODET WHERE CD_COPMCOD='K0" & U & "'"))
        ' For combo K0: 10 × 3 + 20 × 2 = 70.
        Assert.Equal("70", Db("SELECT SUM(CD_SRT*CD_QTY) FROM COMBODET WHERE CD_COPMCOD='K0" & U & "'"))
        Type(F.TxtFrom, "K0" & U) : F.TxtSrt.Focus()
        Assert.Equal("KP0" & U, F.Lblfrom.Text)
        Assert.Equal("K2" & U, DirectCast(F.DgvItem.DataSource, DataTable).Rows(0)("CD_PMCOD"))
        ' "KP" alone matches no product code exactly; F3 opens the search, which fills in K1's
        ' code.
        Type(F.TxtFrom, "KP")
        Search("KP1" & U, Sub() Key(F.TxtFrom, Keys.F3))
        Assert.Equal("K1" & U, F.TxtFrom.Text)
        Type(F.TxtSrt, "27")
        Press(F.Btnsave)
        Assert.Equal("27", Db("SELECT CO_SRT FROM COMBOHEAD WHERE CO_PMCOD='K1" & U & "'"))
        ' A code with no product is refused when the box is left.
        Type(F.TxtFrom, "NO" & U)
        Assert.False(Valid(F.TxtFrom))
    End Sub

    <Fact>
    Public Sub Productlist_OpensProductMasterOnARow()
        Db("INSERT INTO COMMAS(CM_COD,CM_NM) VALUES('LC" & U & "','LCO" & U & "');INSERT INTO PROMAS(PM_COD,PM_NM,PM_CC) VALUES('L1" & U & "','LA','LC" & U & "'),('L2" & U & "','LB','LC" & U & "')")
        Dim F As Productlist = Open(M.Item_List)
        ' The company's tick cell clicked with the mouse, in Mono's order (the click before MouseUp).
        Dim G As DataGridView = F.DgOrd
        ' GetCellDisplayRectangle gives an empty rectangle for a row that is not displayed, so the
        ' company's row is scrolled to the top first.
        G.FirstDisplayedScrollingRowIndex = G.Rows.Cast(Of DataGridViewRow)().First(Function(X) CStr(X.Cells("code").Value) = "LC" & U).Index
        ' The mouse point is the centre of that row's Sel cell, found by integer halves of its
        ' display rectangle.
        Dim Rc = G.GetCellDisplayRectangle(G.Columns("Sel").Index, G.FirstDisplayedScrollingRowIndex, False)
        Dim A As New MouseEventArgs(MouseButtons.Left, 1, Rc.X + Rc.Width \ 2, Rc.Y + Rc.Height \ 2, 0)
        G.Focus()
        For Each E As String In {"MouseDown", "MouseClick", "MouseUp"}
            Raise(G, E, A)
        Next
        Press(F.BtnGenerate)
        ' Both products of the ticked company, and only those, make up the report.
        Assert.Equal(2, DirectCast(F.RptView.DataSource, DataTable).Rows.Count)
        F.RptView.CurrentCell = F.RptView.Rows(1).Cells(1)
        ' Enter on row 1 of the report must open ProductMaster on that row's product, and exactly
        ' one ProductMaster may be open.
        Key(F.RptView, Keys.Enter)
        Assert.Equal("L2" & U, Application.OpenForms.OfType(Of ProductMaster)().Single().txtcode.Text)
    End Sub

    <Fact>
    Public Sub AccountMaster_Job()
        Dim G = NewCode(3)
        ' The group is its own parent (GR_UND = GR_COD), so it needs no other group in GROUPMAS.
        Db("INSERT INTO GROUPMAS(GR_COD,GR_NM,GR_UND) VALUES('" & G & "','GRP','" & G & "')", True)
        Dim F As AccountMaster = Open(M.Account_Master)
        For I As Integer = 0 To 1
            Type(F.txtcode, "AC" & I & U) : Type(F.txtname, "AN" & I & U) : Type(F.txtgroup, G)
            Press(F.CmdSave)
        Next
        Assert.Equal(G, Db("SELECT AC_GC FROM ACMAS WHERE AC_COD='AC1" & U & "'", True))
        Type(F.txtcode, "AC0" & U) : F.txtname.Focus()
        Assert.Equal("AN0" & U, F.txtname.Text)
        ' A partial name in the code box; the search by full name then puts AC1's code back.
        Type(F.txtcode, "AN")
        Search("AN1" & U, Sub() Key(F.txtcode, Keys.F3))
        Assert.Equal("AC1" & U, F.txtcode.Text)
        Type(F.txtname, "AE" & U)
        Press(F.CmdSave)
        Assert.Equal("AE" & U, Db("SELECT AC_NM FROM ACMAS WHERE AC_COD='AC1" & U & "'", True))
        ' This screen's message is "Name cannot be blank" with a lower-case c, unlike the other
        ' screens.
        Type(F.txtcode, "AC2" & U) : Type(F.txtname, "") : Type(F.txtgroup, G)
        Press(F.CmdSave)
        Assert.Contains("Name cannot be blank", Messages)
    End Sub

    ' The screen's delete button calls ClassGrmasFn.DeleteGrmas, which deletes nothing.
    <Fact>
    Public Sub Groupmaster_Job()
        Dim C1 = NewCode(3), C2 = NewCode(3)
        Dim F As Groupmaster = Open(M.Account_Groups)
        For Each C In {C1, C2}
            ' Both groups are placed under C1, including C1 itself, so the first save links C1 to
            ' its own code.
            Type(F.txtCode, C) : Type(F.txtName, "GN" & C & U) : Type(F.Txtunder, C1)
            Press(F.CmdSave)
        Next
        Assert.Equal(C1, Db("SELECT GR_UND FROM GROUPMAS WHERE GR_COD='" & C2 & "'", True))
        Type(F.txtCode, C1) : F.txtName.Focus()
        Assert.Equal("GN" & C1 & U, F.txtName.Text)
        Type(F.txtCode, "GN")
        Search("GN" & C2 & U, Sub() Key(F.txtCode, Keys.F3))
        Assert.Equal(C2, F.txtCode.Text)
        Type(F.txtName, "GE" & U)
        Press(F.CmdSave)
        Assert.Equal("GE" & U, Db("SELECT GR_NM FROM GROUPMAS WHERE GR_COD='" & C2 & "'", True))
        ' "##" cannot be a code from NewCode, which gives letters only, so leaving the box must be
        ' refused.
        Type(F.Txtunder, "##")
        Assert.False(Valid(F.Txtunder))
    End Sub

    <Fact>
    Public Sub ProfitCentre_Job()
        Dim C1 = NewCode(3), C2 = NewCode(3)
        Dim F As ProfitCentre = Open(M.Profit_Centre)
        For Each C In {C1, C2}
            Type(F.Txtcod, C) : Type(F.txtName, "PN" & C & U)
            Press(F.CmdSave)
        Next
        Type(F.Txtcod, C1) : F.txtName.Focus()
        Assert.Equal("PN" & C1 & U, F.txtName.Text)
        Type(F.Txtcod, "PN")
        Search("PN" & C2 & U, Sub() Key(F.Txtcod, Keys.F3))
        Assert.Equal(C2, F.Txtcod.Text)
        Type(F.txtName, "PE" & U)
        Press(F.CmdSave)
        Assert.Equal("PE" & U, Db("SELECT PR_NM FROM PROFIT WHERE PR_COD='" & C2 & "'", True))
        Type(F.Txtcod, C1) : F.txtName.Focus()
        Press(F.cmdDelete)
        Assert.Equal("0", Db("SELECT COUNT(*) FROM PROFIT WHERE PR_COD='" & C1 & "'", True))
        ' An empty code is refused when the box is left.
        Type(F.Txtcod, "")
        Assert.False(Valid(F.Txtcod))
    End Sub

    <Fact>
    Public Sub BranchMaster_Job()
        Dim C1 = NewCode(3), C2 = NewCode(3)
        Dim F As BranchMaster = Open(M.Branch_Master)
        For Each C In {C1, C2}
            Type(F.txtCode, C) : Type(F.txtName, "BN" & C & U) : Type(F.txtAdd3, "PL")
            Press(F.CmdSave)
        Next
        Type(F.txtCode, C1) : F.txtName.Focus()
        Assert.Equal("BN" & C1 & U, F.txtName.Text)
        Type(F.txtCode, "BN")
        Search("BN" & C2 & U, Sub() Key(F.txtCode, Keys.F3))
        Assert.Equal(C2, F.txtCode.Text)
        Type(F.txtName, "BE" & U)
        Press(F.CmdSave)
        ' This screen writes BRMAS in the accounts database.
        Assert.Equal("BE" & U, Db("SELECT BR_NM FROM BRMAS WHERE BR_COD='" & C2 & "'", True))
        Type(F.txtCode, C1) : F.txtName.Focus()
        Press(F.cmdDelete)
        Assert.Equal("0", Db("SELECT COUNT(*) FROM BRMAS WHERE BR_COD='" & C1 & "'", True))
        Type(F.txtCode, "")
        Assert.False(Valid(F.txtCode))
    End Sub

    ' Nothing in Mainform opens Brmas, so the test opens it.
    <Fact>
    Public Sub Brmas_Job()
        Dim C1 = NewCode(3), C2 = NewCode(3)
        ' Shown as an MDI child of M, so it behaves like the screens Open brings up.
        Dim F As New Brmas With {.MdiParent = M}
        F.Show()
        For Each C In {C1, C2}
            Type(F.txtcode, C) : Type(F.txtname, "BM" & C & U) : Type(F.txtprefix, "B")
            Press(F.Btnsave)
        Next
        Type(F.txtcode, C1) : F.txtname.Focus()
        Assert.Equal("BM" & C1 & U, F.txtname.Text)
        Search("BM" & C2 & U, Sub() Press(F.BtnSearch))
        Assert.Equal(C2, F.txtcode.Text)
        Type(F.txtname, "BX" & U)
        Press(F.Btnsave)
        ' Unlike BranchMaster, this screen writes BRMAS in the main database.
        Assert.Equal("BX" & U, Db("SELECT BR_NM FROM BRMAS WHERE BR_COD='" & C2 & "'"))
        Type(F.txtcode, C1 & "X") : Type(F.txtname, "")
        Press(F.Btnsave)
        Assert.Contains("Name Cannot be blank", Messages)
    End Sub

    <Fact>
    Public Sub CustomerMaster_RefusesToDeleteCustomerOnABill()
        ' A SALHEAD row pointing at the customer is enough to make delete refuse it.
        Db("INSERT INTO CUSMAS(CU_CODE,CU_NAME) VALUES('CB" & U & "','CB');INSERT INTO SALHEAD(SH_NO,SH_CUCOD) VALUES('1','CB" & U & "')")
        Dim F As CustomerMaster = Open(M.Customer_Master)
        Type(F.txtcode, "CB" & U) : F.txtname.Focus()
        Press(F.btndelete)
        Assert.Contains("Transaction Exists ! Cannot Delete", Messages)
        Assert.Equal("1", Db("SELECT COUNT(*) FROM CUSMAS WHERE CU_CODE='CB" & U & "'"))
    End Sub

    <Fact>
    Public Sub CompanyCodeSavedTwiceAsNewIsRefused()
        Dim Fn As New ClassCompanyFn
        ' The new code is taken once, and both inserts below use it.
        Dim Cd = Fn.GETNEWCODE()
        Fn.Insertdata(New ClassCompany With {.CCM_COD = Cd, .CCM_NM = "ONE", .CCM_EDIT = 0})
        ' The second insert of the same code is refused, and the first row keeps "ONE".
        Fn.Insertdata(New ClassCompany With {.CCM_COD = Cd, .CCM_NM = "TWO", .CCM_EDIT = 0})
        Assert.Contains("not added", Messages)
        Assert.Equal("ONE", Db("SELECT CM_NM FROM COMMAS WHERE CM_COD='" & Cd & "'"))
    End Sub

    <Fact>
    Public Sub DrugCodeSearchShowsThePackagePriceWhole()
        ' The price is stored with one decimal, as 125.5.
        Db("INSERT INTO DDCMAS(DDC_CODE,DDC_TRADENAME,DDC_PACKAGEPRICE) VALUES('D" & U & "','DRUG " & U & "',125.5)")
        Dim Price As String = ""
        ' A new TextBox not placed on any form is enough for m_srchDxbCode to open the search.
        ' Seen reads the Price cell of the first row before that row is returned.
        Search("DRUG " & U, Sub() m_srchDxbCode(New TextBox), Sub(S) Price = Trim(RnullS(S.DgvSearch.Rows(0).Cells("Price").Value)))
        Assert.Equal("125.50", Price)
    End Sub
End Class
