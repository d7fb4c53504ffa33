Imports System.Reflection

''' <summary>
''' The Tools menu and Mainform itself: the Windows menu, Backup, the GSTR2 import with GSTR2
''' Matching, the marketplace Task import, Mail_Frm through the SMTP stand-in, and the server timer.
''' Workbooks are made here with NPOI, as a user would save them; rows are read back from the database.
''' </summary>
Public Class ToolsTests
    ''' <summary>
    ''' A stamp of the time to the second plus two random digits, e.g. 14:05:09 with 42 gives
    ''' "14050942"; supplier codes, bill numbers, product codes and file names carry it so rows left
    ''' by earlier runs do not clash.
    ''' </summary>
    Private U As String = Format(Now, "HHmmss") & New Random().Next(10, 99)
    Private M As Mainform

    Public Sub New()
        ' Each test gets its own instance, so each starts from a fresh Login, which closes every
        ' open form and clears Messages; Answer is set back to Yes for the message boxes.
        M = Login()
        Answer = DialogResult.Yes
    End Sub

    ' A workbook of Sheets sheets whose last one holds Rows from row First down (row 1 a heading).
    Private Function Book(Sheets As Integer, First As Integer, ParamArray Rows As Object()()) As String
        ' Builds a workbook with NPOI, whose sheet and row indexes start at 0 while First is the
        ' row number the user sees. Book(4, 7, ...) puts the heading on Sheet4's index 0 and the
        ' data from index 6, which is row 7.
        Dim Wb As New NPOI.XSSF.UserModel.XSSFWorkbook
        For I As Integer = 1 To Sheets
            Wb.CreateSheet("Sheet" & I)
        Next
        Dim Sh = Wb.GetSheetAt(Sheets - 1)
        Sh.CreateRow(0).CreateCell(0).SetCellValue("Heading")
        For R As Integer = 0 To Rows.Length - 1
            Dim Rw = Sh.CreateRow(First - 1 + R)
            For C As Integer = 0 To Rows(R).Length - 1
                ' Strings become text cells and everything else becomes a number, so dates such as
                ' "05/07/2022" stay text and amounts stay numeric.
                If TypeOf Rows(R)(C) Is String Then Rw.CreateCell(C).SetCellValue(CStr(Rows(R)(C))) Else Rw.CreateCell(C).SetCellValue(CDbl(Rows(R)(C)))
            Next
        Next
        ' The name has only U and the sheet count, so two books with the same count share a path,
        ' and FileMode.Create makes the second overwrite the first.
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "tools" & U & "_" & Sheets & ".xlsx")
        Using Fs As New IO.FileStream(Path, IO.FileMode.Create)
            Wb.Write(Fs)
        End Using
        Return Path
    End Function

    <Fact>
    Public Sub WindowsMenuArrangesTheChildrenAndClosesThemAll()
        M.NewWindowToolStripMenuItem.PerformClick()
        M.AremasToolStripButton.PerformClick()
        ' Login closed every other form, so the two windows just opened are the only MDI children.
        Dim A = M.MdiChildren(0), B = M.MdiChildren(1)
        Assert.True(TypeOf A Is DumGRct AndAlso TypeOf B Is DumGRct)
        ' Tiled vertically, the windows sit side by side with the same top; cascaded, both top and
        ' left differ.
        M.TileVerticalToolStripMenuItem.PerformClick()
        Assert.Equal(A.Top, B.Top)
        Assert.NotEqual(A.Left, B.Left)
        M.CascadeToolStripMenuItem.PerformClick()
        Assert.True(A.Top <> B.Top AndAlso A.Left <> B.Left)
        M.CloseAllToolStripMenuItem.PerformClick()
        Assert.Empty(M.MdiChildren)
    End Sub

    <Fact>
    Public Sub BackupWritesTheDatabaseToTheChosenFolder()
        M.Backup.PerformClick()
        Dim F = M.MdiChildren.OfType(Of Backup)().Last()
        Dim Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "backup" & U)).FullName
        F.txtdbLoc.Text = Folder
        F.cmdSave.PerformClick()
        Assert.Contains("Backup Completed Successfully", Messages)
        ' The backup is named after m_sDatabase plus "B.BAK" and is read as text, so it has to be
        ' a script holding CREATE TABLE statements.
        Dim Dump As String = IO.File.ReadAllText(IO.Path.Combine(Folder, m_sDatabase & "B.BAK"))
        Assert.Contains("CREATE TABLE bridemex.promas", Dump, StringComparison.OrdinalIgnoreCase)
        Assert.Contains("CREATE TABLE bridemex.gstr2b", Dump, StringComparison.OrdinalIgnoreCase)
    End Sub

    <Fact>
    Public Sub Gstr2WorkbookIsImportedAndMatchingFindsTheInvoiceWeLack()
        ' A GSTIN made unique by the first six characters of U, the time to the second.
        Dim Gst As String = "29AAB" & U.Substring(0, 6) & "Z"
        ' Receipts A (1000 taxable, 50 tax) and B (2000, 360) exist for this supplier. The detail
        ' row picks rate 5 when tax is 50 and 18 otherwise, and the sheet's C has no receipt.
        For Each S As String In {
            "INSERT INTO SUPMAS(SU_COD,SU_NM,SU_GST,SU_FTYP) VALUES('T" & U & "','TOOLS SUPPLIER','" & Gst & "','0')",
            "INSERT INTO RCTHEAD(RH_GRN,RH_TC,RH_BRCOD,RH_DT,RH_RN,RH_SUP,RH_BDT,RH_TOT,RH_DISAMT,RH_TAX,RH_COI,RH_FLG) VALUES(8801,'25','001','2022-07-05','A" & U & "','T" & U & "','2022-07-05',1000,0,50,0,'')",
            "INSERT INTO RCTHEAD(RH_GRN,RH_TC,RH_BRCOD,RH_DT,RH_RN,RH_SUP,RH_BDT,RH_TOT,RH_DISAMT,RH_TAX,RH_COI,RH_FLG) VALUES(8802,'25','001','2022-07-08','B" & U & "','T" & U & "','2022-07-08',2000,0,360,0,'')",
            "INSERT INTO RCTDET(RD_RHID,RD_TC,RD_BRCOD,RD_GRN,RD_SNO,RD_PC,RD_QTY,RD_PRT,RD_NRT,RD_AMT,RD_DISAMT,RD_PTAX,RD_TAXAMT) SELECT RH_ID,'25','001',RH_GRN,1,'X',10,100,105,RH_TOT,0,CASE WHEN RH_TAX=50 THEN 5 ELSE 18 END,RH_TAX FROM RCTHEAD WHERE RH_SUP='T" & U & "'"}
            Sql(S)
        Next
        ' The portal's B2B sheet (the fourth): GSTIN, supplier, bill no, type, date, value, place,
        ' reverse charge, rate, taxable, IGST, CGST, SGST, cess, period, filing date; data from row 7.
        Dim Path = Book(4, 7,
            {Gst, "TOOLS SUPPLIER", "A" & U, "R", "05/07/2022", 1050, "29", "N", 5, 1000, 0, 25, 25, 0, "Jul", "11/08/2022"},
            {Gst, "TOOLS SUPPLIER", "B" & U, "R", "08/07/2022", 2360, "29", "N", 18, 2000, 0, 180, 180, 0, "Jul", "11/08/2022"},
            {Gst, "TOOLS SUPPLIER", "C" & U, "R", "20/07/2022", 590, "29", "N", 18, 500, 0, 45, 45, 0, "Jul", "11/08/2022"})
        M.GSTR2ToolStripMenuItem.PerformClick()
        Dim F = M.MdiChildren.OfType(Of GSTR2)().Last()
        F.txtloc.Text = Path
        ' Saving twice checks that a second import adds nothing; each save reports "Over".
        F.cmdSave.PerformClick()
        F.cmdSave.PerformClick()
        Assert.Equal({"Over", "Over"}, Messages.ToArray())
        ' Imported twice, each invoice is there once.
        Assert.Equal(3, CInt(Sql("SELECT COUNT(*) FROM GSTR2B WHERE G2B_GSTN='" & Gst & "'")))
        ' The sheet's dd/MM/yyyy texts must come back as dates: bill 2022-07-20, filing
        ' 2022-08-11.
        Assert.Equal(590, CDbl(Sql("SELECT G2B_NET FROM GSTR2B WHERE G2B_BILLNO='C" & U & "' AND G2B_BDT='2022-07-20' AND G2B_FDT='2022-08-11'")))

        M.GSTR2_Matching.PerformClick()
        Dim G = M.MdiChildren.OfType(Of GSTR2MATCHNEW)().Last()
        ' July covers all three bill dates.
        G.DtpFr.Value = New Date(2022, 7, 1)
        G.DtpTo.Value = New Date(2022, 7, 31)
        G.Optmismatched.Checked = True
        G.BtnMissingours.PerformClick()
        ' Only rows not deleted and with this GSTIN are kept, since the table can hold other
        ' suppliers' rows.
        Dim Ours = CType(G.RptView.DataSource, DataTable).Rows.Cast(Of DataRow)().Where(Function(R) R.RowState <> DataRowState.Deleted AndAlso CStr(R("Gstin")) = Gst).ToList()
        Assert.Equal("C" & U, CStr(Ours.Single()("BillNo")))
        ' C has no invoice on our side, so its invoice amount is 0.
        Assert.Equal(0, CDbl(Ours.Single()("SInvAmt")))
    End Sub

    <Fact>
    Public Sub TaskWorkbookAddsTheMarketplaceProducts()
        ' A Tools item named Task is added and clicked, and the test then expects a DownloadFlip
        ' child.
        Dim Item = M.ToolsMenu.DropDownItems.Add("Task")
        Item.Name = "Task"
        Item.PerformClick()
        Dim F = M.MdiChildren.OfType(Of DownloadFlip)().Last()
        ' Columns: code, name, group, unit, blank, barcode, sale rate, purchase rate, with data
        ' from row 2.
        F.TxtFilename.Text = Book(1, 2,
            {"K1" & U, "KURTA RED", "APPAREL", "NOS", "", "890" & U, 499, 300},
            {"K2" & U, "KURTA BLUE", "APPAREL", "NOS", "", "891" & U, 549, 320})
        F.cmdAp.PerformClick()
        Assert.Contains("Over", Messages)
        Assert.Equal("KURTA BLUE|891" & U & "|549|320", CStr(Sql("SELECT PM_NM+'|'+PM_BARCODE+'|'+CONVERT(VARCHAR,PM_SRT)+'|'+CONVERT(VARCHAR,PM_PRT) FROM PROMAS WHERE PM_COD='K2" & U & "'")))
        ' A code already there takes the new sheet's rates; nothing is added twice.
        F.TxtFilename.Text = Book(1, 2, {"K2" & U, "KURTA BLUE", "APPAREL", "NOS", "", "891" & U, 599, 330})
        F.cmdAp.PerformClick()
        Assert.Equal(599, CDbl(Sql("SELECT PM_SRT FROM PROMAS WHERE PM_COD='K2" & U & "'")))
        ' LIKE 'K_' plus U matches K1 and K2 of this run, so the count stays 2 after the second
        ' import.
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM PROMAS WHERE PM_COD LIKE 'K_" & U & "'")))
    End Sub

    <Fact>
    Public Sub MailWithAnAttachmentArrivesAtTheSmtpStandIn()
        Dim Dir As New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not IO.File.Exists(IO.Path.Combine(Dir.FullName, "stubs/Smtp/smtp.settings"))
            Dir = Dir.Parent
        End While
        ' Substring(7) drops the seven characters of "Folder=".
        Dim Folder = IO.File.ReadAllLines(IO.Path.Combine(Dir.FullName, "stubs/Smtp/smtp.settings")).Single(Function(L) L.StartsWith("Folder=")).Substring(7)
        Dim Att As String = IO.Path.Combine(IO.Path.GetTempPath(), "bill" & U & ".txt")
        IO.File.WriteAllText(Att, "BILL " & U)
        Dim F As New Mail_Frm
        F.Show()
        F.TxtTo.Text = "buyer@localhost"
        F.TxtSub.Text = "Bill " & U
        F.TxtBody.Text = "Please find the bill."
        ' The attachment's path travels in TxtBody.Tag.
        F.TxtBody.Tag = Att
        F.CmdSend.PerformClick()
        Assert.Equal({"Mail Sent"}, Messages.ToArray())
        Dim Mail = IO.Directory.GetFiles(Folder, "*.eml").Select(AddressOf IO.File.ReadAllText).Single(Function(T) T.Contains("Bill " & U))
        Assert.Contains("bill" & U & ".txt", Mail)
        ' The attachment is Base64-encoded in the message, so its encoded form is what is searched
        ' for.
        Assert.Contains(Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("BILL " & U)), Mail)
        F.Close()
    End Sub

    <Fact>
    Public Sub ServerTimerPostsWithoutError()
        ' OpenServer is private, so it is called by reflection, and it is what enables Timer1; the
        ' tick is then run directly instead of waiting for it.
        GetType(Mainform).GetMethod("OpenServer", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(M, Nothing)
        Assert.True(M.Timer1.Enabled)
        GetType(Mainform).GetMethod("Timer1_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(M, {M.Timer1, EventArgs.Empty})
        ' The timer is stopped so it does not fire during later tests, and an empty Messages means
        ' the posting raised no message box.
        M.Timer1.Enabled = False
        Assert.Empty(Messages)
    End Sub
End Class
