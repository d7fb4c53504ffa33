' Imports spreadsheet exports row by row through Excel interop and turns them into billing data.
' Each import has two handlers: a browse button puts the chosen file path in a text box, and its
' OK button opens that workbook, walks the first worksheet from row 2 down, and filters rows by a
' status text or a key column. Some imports copy the accepted rows into the shared SpDt table and
' serialize it as XML into Billdata.Orddet, and the product import also hands that XML to
' BilldataFn.ADDtask. The others look up each row's bill number with BilldataFn.GetBillHead and
' copy cells onto the shared Billdata record, so whatever one handler leaves on Billdata is seen
' by the next.
Imports System.Data
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Drawing2D
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Public Class DownloadFlip
    Dim Tstock, TUstock As Double
    Dim Multirate As Boolean
    Dim Nogroup As Boolean
    Dim Comdata As New ClassCompany
    Dim ComdataFn As New ClassCompanyFn
    Dim ProcatData As New ClassProcat
    Dim ProcatDataFn As New ClassProcatFn
    Dim Gendata As New ClassGeneric
    Dim GendataFn As New ClassGenericFn
    Dim Txdata As New ClassTaxfile
    Dim TxdataFn As New ClassTaxFileDataFn
    Dim NewProdText As String
    Dim NewProdRow As Integer
    ''' <summary>
    ''' Passed to ProDataFn.GetBarcode in the PACKED import, together with the column 9 text of each
    ''' row.
    ''' </summary>
    Dim Stid As Double
    Dim sSrchFlg As String
    Dim Editing As Boolean
    ''' <summary>
    ''' One billing record shared by every import handler. Lookups and cell copies overwrite its
    ''' fields in place, and the cancellation import reads BillExists from it without doing a lookup
    ''' of its own, so its contents depend on which handler ran before.
    ''' </summary>
    Dim Billdata As New ClassBilling
    Dim Cusdata As New ClassCustomer
    Dim Acdata As New ClassAcmas
    Dim AcdataFn As New ClassAcmasFn
    Dim CusDataFn As New ClassCustomerFn
    Dim M_SpRDt As New DataTable
    Dim M_SpRAcpostDt As New DataTable
    Dim BilldataFn As New ClassBillingFn
    ''' <summary>
    ''' Rebuilt from scratch by each import that produces XML. Its columns differ per import, and
    ''' its rows become the XML text stored in Billdata.Orddet.
    ''' </summary>
    Dim SpDt As New DataTable
    Dim AcDt As New DataTable
    Dim Brdata As New ClassBranch
    Dim Proediting As Boolean
    Dim BrdataFn As New ClassBranchFn
    Dim ProData As New ClassProduct
    Dim ProDataFn As New ClassProductFn
    Dim StockData As New ClassStock
    Dim StockDataFn As New ClassStockFn
    Dim Barcodedata As New ClassBarcode
    Dim BarcodedataFn As New ClassBarcodeFn
    Dim LastCol As Integer
    Dim Sysc As New ClassSettings
    Dim syscFn As New ClassSettingFn
    Dim Dt As New DataTable
    Dim Qtyvalidate As Boolean
    Dim Codevalidate As Boolean
    Dim NewProd As Boolean
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    Sub Patch()
        Dim FPath As String
        Exit Sub
    End Sub
    ''' <summary>
    ''' Reads the product sheet. Every row from 2 on whose column 1 is not blank becomes one SpDt
    ''' row of eight text columns, with columns 1 to 6 trimmed and columns 7 and 8 passed through
    ''' rnull. The table is serialized to XML, kept on Billdata.Orddet and handed to
    ''' BilldataFn.ADDtask. An empty path returns before Excel is started.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAp.Click
        Dim Dt As New DataTable
        Dim Ddip As Double
        Dim cHandover, SqtyS, Sname As String
        Dim MPRate As Double
        Dim sortdate As String
        Sname = ""
        If Len(Trim(TxtFilename.Text)) = 0 Then
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim RCount As Integer
        Dim Rowndx As Integer
        ' Opens the workbook at the path in the text box, normally filled by CmdBrowse; only the
        ' first worksheet is read.
        oBook = oExcel.Workbooks.Open(TxtFilename.Text)
        oSheet = oBook.Worksheets(1)
        ' A new table is made instead of reusing the previous one, because adding the same column
        ' names to a table that already has them would throw; Clear then leaves it without rows.
        SpDt = New DataTable
        SpDt.Clear()
        SpDt.Columns.Add(New DataColumn("code", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("name", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("dept", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("uom", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("cnm", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("barcode", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("srt", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("prt", GetType(System.String)))
        ' Row 1 is treated as the header row. The upper bound is the row count of the sheet's used
        ' range, so rows beyond it are never visited.
        For Rowndx = 2 To oSheet.UsedRange.Rows.Count
            ' Rows whose first cell is blank after trimming are skipped, so gaps in the sheet do
            ' not produce empty table rows.
            If Len(Trim(RnullS(oSheet.Cells(Rowndx, 1).value))) <> 0 Then
                ' Rows.Add fills columns by position, so these eight values must stay in the same
                ' order as the eight columns added above.
                SpDt.Rows.Add(Trim(RnullS(oSheet.Cells(Rowndx, 1).value)), Trim(RnullS(oSheet.Cells(Rowndx, 2).value)), Trim(RnullS(oSheet.Cells(Rowndx, 3).value)), Trim(RnullS(oSheet.Cells(Rowndx, 4).value)), Trim(RnullS(oSheet.Cells(Rowndx, 5).value)), Trim(RnullS(oSheet.Cells(Rowndx, 6).value)), rnull(oSheet.Cells(Rowndx, 7).value), rnull(oSheet.Cells(Rowndx, 8).value))
                ' Shows the last accepted sheet row number on the button caption as progress; the
                ' caption keeps that number after the run ends.
                cmdAp.Text = Rowndx
            End If
        Next
        ' Closes the workbooks of this Excel instance; by now every needed cell has already been
        ' copied into SpDt.
        oExcel.Workbooks.Close()
        Dim ObjStream As New StringWriter
        ' DataTable.WriteXml needs a table name, and that name also becomes the element wrapping
        ' each row in the written XML.
        SpDt.TableName = "Table"
        SpDt.WriteXml(ObjStream)
        Billdata.Orddet = ObjStream.ToString
        ' The same XML text stays on the shared record, so later readers of Orddet see it until
        ' another import overwrites it.
        BilldataFn.ADDtask(Billdata.Orddet)
        Cursor = Cursors.Arrow
        MsgBox("Over")


    End Sub

    ''' <summary>
    ''' Uses the main form's icon for this window.
    ''' </summary>
    Private Sub Patch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Mainform.Icon
    End Sub
   

    ''' <summary>
    ''' The browse handlers all share OpenFileDialog1. A cancelled dialog leaves the text box
    ''' unchanged. The full path goes to Text for the matching OK button to open, and the bare file
    ''' name goes to Tag.
    ''' </summary>
    Private Sub CmdBrowse_Click(sender As Object, e As EventArgs) Handles CmdBrowse.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        TxtFilename.Text = OpenFileDialog1.FileName
        TxtFilename.Tag = OpenFileDialog1.SafeFileName
    End Sub

    Private Sub BtnBrowseBill_Click(sender As Object, e As EventArgs) Handles BtnBrowseBill.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        TxtBillfilename.Text = OpenFileDialog1.FileName
        TxtBillfilename.Tag = OpenFileDialog1.SafeFileName
    End Sub

    ''' <summary>
    ''' Creates bill headers from rows whose column 10 reads PACKED in any case and whose column 9
    ''' is not blank. Each row's bill number comes from column 17, and rows whose bill already
    ''' exists are skipped. For the rest, header fields are copied from fixed sheet columns onto the
    ''' shared Billdata. Unlike the other imports, this one shows no message at the end.
    ''' </summary>
    Private Sub BtnBIllok_Click(sender As Object, e As EventArgs) Handles BtnBIllok.Click
        Dim Dt As New DataTable
        Dim Ddip As Double
        Dim cHandover, SqtyS, Sname, Sbarcode, Supc As String
        Dim MPRate As Double
        Dim sortdate As String
        Sname = ""
        If Len(Trim(TxtBillfilename.Text)) = 0 Then
            Exit Sub
        End If
        Dim Rat, Sqty As Double
        Cursor = Cursors.WaitCursor
        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim RCount As Integer
        Dim Rowndx As Integer
        oBook = oExcel.Workbooks.Open(TxtBillfilename.Text)
        oSheet = oBook.Worksheets(1)
        For Rowndx = 2 To oSheet.UsedRange.Rows.Count
            ' The status text is trimmed and upper-cased before comparing, so packed or Packed
            ' also match.
            If UCase(Trim(RnullS(oSheet.Cells(Rowndx, 10).value))) <> "PACKED" Then
                Continue For
            End If
            ' Column 9 must be non-blank; it is also the value whose barcode is looked up below.
            If Len(Trim(RnullS(oSheet.Cells(Rowndx, 9).value))) <> 0 Then
                ' Bill type 1 is set before GetBillHead, so the lookup is made for this bill
                ' number with type 1. The branch then depends on BillExists as that call leaves
                ' it.
                Billdata.Billno = Trim(RnullS(oSheet.Cells(Rowndx, 17).value))
                Billdata.Billtype = 1
                BilldataFn.GetBillHead(Billdata)
                ' Only bills not yet found go on to be filled in; existing ones are left as they
                ' are.
                If Billdata.BillExists = True Then
                    Continue For
                End If
                ' The barcode for the column 9 value, the rate from column 15 and the quantity
                ' from column 11 are held in locals.
                Sbarcode = ProDataFn.GetBarcode(Trim(RnullS(oSheet.Cells(Rowndx, 9).value)), Stid, "")
                Rat = rnull(oSheet.Cells(Rowndx, 15).value)
                Sqty = rnull(oSheet.Cells(Rowndx, 11).value)
                ' Discounts are zeroed and the branch code comes from m_BranchCode. The other
                ' fields come from sheet columns 22, 20, 18, 12, 19, 34, 7, 8, 29 and 32.
                With Billdata
                    .Cdisper = 0.0
                    .Crcode = ""
                    .Brcod = m_BranchCode
                    .Cdisamt = 0.0
                    .Taxamt = 0.0
                    .Cuname = Trim(RnullS(oSheet.Cells(Rowndx, 22).value))
                    ' Taxamt was zeroed two lines up and is set here from column 20, so the column
                    ' value is what remains.
                    .Taxamt = rnull(oSheet.Cells(Rowndx, 20).value)
                    .Tot = rnull(oSheet.Cells(Rowndx, 18).value)
                    .CashPaid = rnull(oSheet.Cells(Rowndx, 12).value)
                    .BillDate = rNullD(oSheet.Cells(Rowndx, 19).value)
                    .Asopno = Trim(RnullS(oSheet.Cells(Rowndx, 34).value))
                    ' Apostrophes are removed from the column 7 text; the SHIPPED and DELIVERED
                    ' imports clean this field the same way.
                    .Abatchno = Replace(Trim(RnullS(oSheet.Cells(Rowndx, 7).value)), "'", "")
                    .Aref = Trim(RnullS(oSheet.Cells(Rowndx, 8).value))
                    .PresDays = rnull(oSheet.Cells(Rowndx, 29).value)
                    .Cardname = Trim(RnullS(oSheet.Cells(Rowndx, 32).value))

                End With

            End If
        Next
        oExcel.Workbooks.Close()
        ' After the loop the shared record is set to branch m_BranchCode, bill type 0 and no
        ' discount percentage, so later users of Billdata see type 0 rather than the type 1 set
        ' for lookups in the loop.
        Billdata.Brcod = m_BranchCode
        Billdata.Billtype = 0
        Billdata.Cdisper = 0.0
        Cursor = Cursors.Arrow
    End Sub

   
    Private Sub Btnreadytodisp_Click(sender As Object, e As EventArgs) Handles Btnreadytodisp.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        TxtRedaydispfilename.Text = OpenFileDialog1.FileName
        TxtRedaydispfilename.Tag = OpenFileDialog1.SafeFileName
    End Sub

    ''' <summary>
    ''' Updates bills already known from rows whose column 10 reads READY TO SHIP. Column 9 must be
    ''' non-blank, the bill number comes from column 17, and rows whose bill is not found are
    ''' skipped. Found bills get CashPaid from column 12 and Asopno from column 33.
    ''' </summary>
    Private Sub Btnreadytodispok_Click(sender As Object, e As EventArgs) Handles Btnreadytodispok.Click
        Dim Dt As New DataTable
        If Len(Trim(TxtRedaydispfilename.Text)) = 0 Then
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim RCount As Integer
        Dim Rowndx As Integer
        oBook = oExcel.Workbooks.Open(TxtRedaydispfilename.Text)
        oSheet = oBook.Worksheets(1)
        For Rowndx = 2 To oSheet.UsedRange.Rows.Count
            If UCase(Trim(RnullS(oSheet.Cells(Rowndx, 10).value))) <> "READY TO SHIP" Then
                Continue For
            End If
            If Len(Trim(RnullS(oSheet.Cells(Rowndx, 9).value))) <> 0 Then
                Billdata.Billno = Trim(RnullS(oSheet.Cells(Rowndx, 17).value))
                Billdata.Billtype = 1
                BilldataFn.GetBillHead(Billdata)
                ' This is the opposite test from the PACKED import: here only bills that already
                ' exist are touched, so rows for bills never imported are ignored.
                If Billdata.BillExists = False Then
                    Continue For
                End If

                ' Only payment and the column 33 reference are overwritten; the other fields keep
                ' whatever the lookup left on Billdata.
                With Billdata
                    .CashPaid = rnull(oSheet.Cells(Rowndx, 12).value)
                    .Asopno = Trim(RnullS(oSheet.Cells(Rowndx, 33).value))
                End With

            End If
        Next
        oExcel.Workbooks.Close()
        Cursor = Cursors.Arrow
        MsgBox("Over")
    End Sub

    Private Sub BtnBrowseTransit_Click(sender As Object, e As EventArgs) Handles BtnBrowseTransit.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        TxtTransitfilename.Text = OpenFileDialog1.FileName
        TxtTransitfilename.Tag = OpenFileDialog1.SafeFileName
    End Sub

    Private Sub TxtRedaydispfilename_TextChanged(sender As Object, e As EventArgs) Handles TxtRedaydispfilename.TextChanged

    End Sub

    ''' <summary>
    ''' Handles rows with status SHIPPED. The guard tests column 17, which is the bill number
    ''' itself, so a row without one is skipped before any lookup. Found bills get Abatchno from
    ''' column 7 with apostrophes removed and Asopno from column 33.
    ''' </summary>
    Private Sub BtnTransitok_Click(sender As Object, e As EventArgs) Handles BtnTransitok.Click
        Dim Dt As New DataTable
        If Len(Trim(TxtTransitfilename.Text)) = 0 Then
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim RCount As Integer
        Dim Rowndx As Integer
        oBook = oExcel.Workbooks.Open(TxtTransitfilename.Text)
        oSheet = oBook.Worksheets(1)
        For Rowndx = 2 To oSheet.UsedRange.Rows.Count
            If UCase(Trim(RnullS(oSheet.Cells(Rowndx, 10).value))) <> "SHIPPED" Then
                Continue For
            End If
            If Len(Trim(RnullS(oSheet.Cells(Rowndx, 17).value))) <> 0 Then
                Billdata.Billno = Trim(RnullS(oSheet.Cells(Rowndx, 17).value))
                Billdata.Billtype = 1
                BilldataFn.GetBillHead(Billdata)
                If Billdata.BillExists = False Then
                    Continue For
                End If
                Billdata.Abatchno = Replace(Trim(RnullS(oSheet.Cells(Rowndx, 7).value)), "'", "")
                Billdata.Asopno = Trim(RnullS(oSheet.Cells(Rowndx, 33).value))
            End If
        Next
        oExcel.Workbooks.Close()
        Cursor = Cursors.Arrow
        MsgBox("Over")
    End Sub

    Private Sub BtnBrowDelivered_Click(sender As Object, e As EventArgs) Handles BtnBrowDelivered.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Txtdeliveredfilename.Text = OpenFileDialog1.FileName
        Txtdeliveredfilename.Tag = OpenFileDialog1.SafeFileName
    End Sub

    ''' <summary>
    ''' Follows the same flow as the SHIPPED import for rows marked DELIVERED, and also copies
    ''' CashPaid from column 12 onto the found bill.
    ''' </summary>
    Private Sub Btndeliveredok_Click(sender As Object, e As EventArgs) Handles Btndeliveredok.Click
        Dim Dt As New DataTable
        If Len(Trim(Txtdeliveredfilename.Text)) = 0 Then
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim RCount As Integer
        Dim Rowndx As Integer
        oBook = oExcel.Workbooks.Open(Txtdeliveredfilename.Text)
        oSheet = oBook.Worksheets(1)
        For Rowndx = 2 To oSheet.UsedRange.Rows.Count
            If UCase(Trim(RnullS(oSheet.Cells(Rowndx, 10).value))) <> "DELIVERED" Then
                Continue For
            End If
            If Len(Trim(RnullS(oSheet.Cells(Rowndx, 17).value))) <> 0 Then
                Billdata.Billno = Trim(RnullS(oSheet.Cells(Rowndx, 17).value))
                Billdata.Billtype = 1
                BilldataFn.GetBillHead(Billdata)
                If Billdata.BillExists = False Then
                    Continue For
                End If
                Billdata.CashPaid = rnull(oSheet.Cells(Rowndx, 12).value)
                Billdata.Abatchno = Replace(Trim(RnullS(oSheet.Cells(Rowndx, 7).value)), "'", "")
                Billdata.Asopno = Trim(RnullS(oSheet.Cells(Rowndx, 33).value))
            End If
        Next
        oExcel.Workbooks.Close()
        Cursor = Cursors.Arrow
        MsgBox("Over")
    End Sub

    Private Sub Btncancel_Click(sender As Object, e As EventArgs) Handles Btncancel.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        TxtCancelfilename.Text = OpenFileDialog1.FileName
        TxtCancelfilename.Tag = OpenFileDialog1.SafeFileName
    End Sub

    ''' <summary>
    ''' Builds an eleven-column cancellation table from rows whose column 3 is not blank and
    ''' serializes it into Billdata.Orddet. The loop does no bill lookup of its own. Rows are added
    ''' only while Billdata.BillExists is True as left by whichever handler ran before, and the bill
    ''' fields on each row come from that same shared record.
    ''' </summary>
    Private Sub BtnCancelok_Click(sender As Object, e As EventArgs) Handles BtnCancelok.Click
        Dim Dt As New DataTable
        Dim Ddip As Double
        Dim cHandover, SqtyS, Sname As String
        Dim MPRate As Double
        Dim sortdate As String
        Dim Adate As String
        Dim Adel As String
        Dim sReson As String
        Sname = ""
        If Len(Trim(TxtCancelfilename.Text)) = 0 Then
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim RCount As Integer
        Dim Rowndx As Integer
        oBook = oExcel.Workbooks.Open(TxtCancelfilename.Text)
        oSheet = oBook.Worksheets(1)
        ' A fresh table with the cancellation columns replaces whatever columns an earlier import
        ' left on SpDt.
        SpDt = New DataTable
        SpDt.Clear()
        SpDt.Columns.Add(New DataColumn("C_DT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("C_ORDNO", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("C_ORDDT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("C_ORDITEMID", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("C_ORDTYP", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("C_REASON", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("C_SKU", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("C_SHID", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("C_BILLNO", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("C_BDT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("C_TRACKID", GetType(System.String)))
        For Rowndx = 2 To oSheet.UsedRange.Rows.Count
            If Len(Trim(RnullS(oSheet.Cells(Rowndx, 3).value))) <> 0 Then
                ' No lookup comes before this test in the loop, so the same BillExists value holds
                ' for every row of the file.
                If Billdata.BillExists = True Then
                    Adate = Trim(RnullS(oSheet.Cells(Rowndx, 2).value))
                    ' Reorders text laid out as DD-MM-YYYY into YYYY-MM-DD: characters 7 to 10
                    ' give YYYY, characters 3 to 6 give -MM- with both separators, and characters
                    ' 1 and 2 give DD. Text in any other layout is cut the same way without a
                    ' check.
                    Adate = Mid(Adate, 7, 4) & Mid(Adate, 3, 4) & Mid(Adate, 1, 2)
                    Adel = Trim(RnullS(oSheet.Cells(Rowndx, 1).value))
                    Adel = Mid(Adel, 7, 4) & Mid(Adel, 3, 4) & Mid(Adel, 1, 2)
                    ' Drops the first character of column 4 and keeps up to 50 after it, so ABCDE
                    ' becomes BCDE.
                    sReson = Trim(Mid(Trim(RnullS(oSheet.Cells(Rowndx, 4).value)), 2, 50))
                    ' Values land by position: the reason text fills C_ORDITEMID, column 5 fills
                    ' C_ORDTYP, column 8 fills C_REASON and column 11 fills C_SKU. The last four
                    ' come from the shared Billdata, with BillDate written as yyyy-MM-dd.
                    SpDt.Rows.Add(Adel, Trim(RnullS(oSheet.Cells(Rowndx, 3).value)), Adate, sReson, Trim(RnullS(oSheet.Cells(Rowndx, 5).value)), Trim(RnullS(oSheet.Cells(Rowndx, 8).value)), Trim(RnullS(oSheet.Cells(Rowndx, 11).value)), Billdata.Salid, Billdata.Billno, Format(Billdata.BillDate, "yyyy-MM-dd"), Billdata.Asopno)
                    If UCase(Trim(RnullS(oSheet.Cells(Rowndx, 5).value))) = "NO" Then
                    End If
                End If
            End If
        Next
        oExcel.Workbooks.Close()
        ' Here the XML is only stored on Billdata.Orddet; it is not passed to ADDtask.
        Dim ObjStream As New StringWriter
        SpDt.TableName = "Table"
        SpDt.WriteXml(ObjStream)
        Billdata.Orddet = ObjStream.ToString
        Cursor = Cursors.Arrow
        MsgBox("Over")
    End Sub

    Private Sub BtnReturn_Click(sender As Object, e As EventArgs) Handles BtnReturn.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        TxtReturnfilename.Text = OpenFileDialog1.FileName
        TxtReturnfilename.Tag = OpenFileDialog1.SafeFileName
    End Sub

    ''' <summary>
    ''' Walks rows whose column 10 is exactly Completed. This comparison is not upper-cased as in
    ''' the other imports, so the case must match.
    ''' </summary>
    Private Sub BtnReturnok_Click(sender As Object, e As EventArgs) Handles BtnReturnok.Click
        Dim Dt As New DataTable
        Dim Ddip As Double
        Dim cHandover, SqtyS, Sname As String
        Dim MPRate As Double
        Dim sortdate As String
        Sname = ""
        If Len(Trim(TxtReturnfilename.Text)) = 0 Then
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim RCount As Integer
        Dim Rowndx As Integer
        oBook = oExcel.Workbooks.Open(TxtReturnfilename.Text)
        oSheet = oBook.Worksheets(1)
        For Rowndx = 2 To oSheet.UsedRange.Rows.Count
            If Trim(RnullS(oSheet.Cells(Rowndx, 10).value)) = "Completed" Then
                If Billdata.BillExists Then
                End If
            End If
        Next
        oExcel.Workbooks.Close()
        Cursor = Cursors.Arrow
        MsgBox("Over")
    End Sub

    Private Sub BtnUnset_Click(sender As Object, e As EventArgs) Handles BtnUnset.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        TxtUnsetfilename.Text = OpenFileDialog1.FileName
        TxtUnsetfilename.Tag = OpenFileDialog1.SafeFileName
    End Sub

    ''' <summary>
    ''' Builds a 32-column settlement table from rows whose column 5 is not blank and serializes it
    ''' into Billdata.Orddet. Four date columns are reordered to year-first text, and sheet columns
    ''' 15 to 40 are copied across, most of them through rnull.
    ''' </summary>
    Private Sub BtnUnsetOk_Click(sender As Object, e As EventArgs) Handles BtnUnsetOk.Click
        Dim Dt As New DataTable
        Dim Ddip As Double
        Dim cHandover, SqtyS, Sname, SDispatchDate, SDelDate, SpayDat As String
        Dim MPRate As Double
        Dim sortdate As String
        Sname = ""
        If Len(Trim(TxtUnsetfilename.Text)) = 0 Then
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim RCount As Integer
        Dim Rowndx As Integer
        oBook = oExcel.Workbooks.Open(TxtUnsetfilename.Text)
        oSheet = oBook.Worksheets(1)
        SpDt = New DataTable
        SpDt.Clear()
        SpDt.Columns.Add(New DataColumn("US_ORDID", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_ORDDT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_DISDT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_DDT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_ORDITEMID", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_TAMT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_DISCOUNT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_PROTECTION", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_REFUND", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_MARKETFEE", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_SERVICETAX", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_CESS", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_SETAMT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_COMMRATE", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_COMAMT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_PAYRATE", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_PAYFEE", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_FEEDIS", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_CANCFEE", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_FIXEDFEE", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_EMIFEE", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_WTSLAB", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_WTTYPE", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_SHIPFEE", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_REVSHIPFEE", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_SHIPZONE", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_TOKAPPO", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_PICKNPACKFEE", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_STORAGEFEE", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_REMOVALFEE", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_BILLNO", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("US_BDT", GetType(System.String)))

        For Rowndx = 2 To oSheet.UsedRange.Rows.Count
            If Len(Trim(RnullS(oSheet.Cells(Rowndx, 5).value))) <> 0 Then
                SDispatchDate = Trim(RnullS(oSheet.Cells(Rowndx, 7).value))
                ' Applies the same DD-MM-YYYY to YYYY-MM-DD rearrangement as the cancellation
                ' import to columns 7, 8, 11 and 41.
                SDispatchDate = Mid(SDispatchDate, 7, 4) + Mid(SDispatchDate, 3, 4) + Mid(SDispatchDate, 1, 2)
                SDelDate = Trim(RnullS(oSheet.Cells(Rowndx, 8).value))
                SDelDate = Mid(SDelDate, 7, 4) + Mid(SDelDate, 3, 4) + Mid(SDelDate, 1, 2)
                SpayDat = Trim(RnullS(oSheet.Cells(Rowndx, 11).value))
                SpayDat = Mid(SpayDat, 7, 4) + Mid(SpayDat, 3, 4) + Mid(SpayDat, 1, 2)
                cHandover = Trim(RnullS(oSheet.Cells(Rowndx, 41).value))
                ' Drops the first three characters of column 6 and keeps up to 50 after them, so
                ' ABC123 becomes 123.
                Sname = Trim(Mid(Trim(RnullS(oSheet.Cells(Rowndx, 6).value)), 4, 50))
                cHandover = Mid(cHandover, 7, 4) + Mid(cHandover, 3, 4) + Mid(cHandover, 1, 2)
                ' Fills all 32 columns by position. Columns 18 and 17 are passed in that order, so
                ' US_PROTECTION receives column 18 and US_REFUND receives column 17. Columns 31,
                ' 32, 35 and 40 stay as trimmed text and land in US_WTSLAB, US_WTTYPE, US_SHIPZONE
                ' and US_BILLNO. The reordered column 41 date fills US_BDT.
                SpDt.Rows.Add(Trim(RnullS(oSheet.Cells(Rowndx, 5).value)), SDispatchDate, SDelDate, SpayDat, Sname, rnull(oSheet.Cells(Rowndx, 15).value), rnull(oSheet.Cells(Rowndx, 16).value), rnull(oSheet.Cells(Rowndx, 18).value), rnull(oSheet.Cells(Rowndx, 17).value), rnull(oSheet.Cells(Rowndx, 19).value), rnull(oSheet.Cells(Rowndx, 20).value), rnull(oSheet.Cells(Rowndx, 21).value), rnull(oSheet.Cells(Rowndx, 22).value), rnull(oSheet.Cells(Rowndx, 23).value), rnull(oSheet.Cells(Rowndx, 24).value), rnull(oSheet.Cells(Rowndx, 25).value), rnull(oSheet.Cells(Rowndx, 26).value), rnull(oSheet.Cells(Rowndx, 27).value), rnull(oSheet.Cells(Rowndx, 28).value), rnull(oSheet.Cells(Rowndx, 29).value), rnull(oSheet.Cells(Rowndx, 30).value), Trim(RnullS(oSheet.Cells(Rowndx, 31).value)), Trim(RnullS(oSheet.Cells(Rowndx, 32).value)), rnull(oSheet.Cells(Rowndx, 33).value), rnull(oSheet.Cells(Rowndx, 34).value), Trim(RnullS(oSheet.Cells(Rowndx, 35).value)), rnull(oSheet.Cells(Rowndx, 36).value), rnull(oSheet.Cells(Rowndx, 37).value), rnull(oSheet.Cells(Rowndx, 38).value), rnull(oSheet.Cells(Rowndx, 39).value), Trim(RnullS(oSheet.Cells(Rowndx, 40).value)), cHandover)
            End If
        Next
        oExcel.Workbooks.Close()
        Dim ObjStream As New StringWriter
        SpDt.TableName = "Table"
        SpDt.WriteXml(ObjStream)
        Billdata.Orddet = ObjStream.ToString
        Cursor = Cursors.Arrow
        MsgBox("Over")

    End Sub

   
    Private Sub BtnSettled_Click(sender As Object, e As EventArgs) Handles BtnSettled.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        TxtSettledfilename.Text = OpenFileDialog1.FileName
        TxtSettledfilename.Tag = OpenFileDialog1.SafeFileName
    End Sub

    ''' <summary>
    ''' Builds a twelve-column settled-payment table and serializes it into Billdata.Orddet. A row
    ''' is kept when its column 23 amount is non-zero and its column 1 does not read SETTLEMENT IN
    ''' PROGRESS.
    ''' </summary>
    Private Sub BtnSettledOk_Click(sender As Object, e As EventArgs) Handles BtnSettledOk.Click
        Dim Dt As New DataTable
        Dim Ddip As Double
        Dim cHandover, SqtyS, Sname, SDispatchDate, SDelDate, SpayDat As String
        Dim MPRate As Double
        Dim sortdate As String
        Sname = ""
        If Len(Trim(TxtSettledfilename.Text)) = 0 Then
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim RCount As Integer
        Dim Rowndx As Integer
        oBook = oExcel.Workbooks.Open(TxtSettledfilename.Text)
        oSheet = oBook.Worksheets(1)
        SpDt = New DataTable
        SpDt.Clear()
        SpDt.Columns.Add(New DataColumn("S_REFNO", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("S_DT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("S_ORDID", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("S_ORDDT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("S_ORDITEMID", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("S_TAMT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("S_MARKETFEE", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("S_SERVICETAX", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("S_CESS", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("S_SETAMT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("S_BILLNO", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("S_BDT", GetType(System.String)))
        For Rowndx = 2 To oSheet.UsedRange.Rows.Count
            ' The And operator in VB evaluates both sides, so column 1 is read even when column 23
            ' is zero; a row needs both a non-zero amount and another status.
            If rnull(oSheet.Cells(Rowndx, 23).value) <> 0 And UCase(Trim(RnullS(oSheet.Cells(Rowndx, 1).value))) <> "SETTLEMENT IN PROGRESS" Then
                SDelDate = Trim(RnullS(oSheet.Cells(Rowndx, 8).value))
                SDelDate = Mid(SDelDate, 7, 4) + Mid(SDelDate, 3, 4) + Mid(SDelDate, 1, 2)
                cHandover = Trim(RnullS(oSheet.Cells(Rowndx, 12).value))
                ' Column 12 becomes S_DT and column 8 becomes S_ORDDT, both reordered from
                ' DD-MM-YYYY layout to year-first text; column 42 gets the same treatment for
                ' S_BDT.
                cHandover = Mid(cHandover, 7, 4) + Mid(cHandover, 3, 4) + Mid(cHandover, 1, 2)
                SpayDat = Trim(RnullS(oSheet.Cells(Rowndx, 42).value))
                Sname = Trim(Mid(Trim(RnullS(oSheet.Cells(Rowndx, 7).value)), 4, 50))
                SpayDat = Mid(SpayDat, 7, 4) + Mid(SpayDat, 3, 4) + Mid(SpayDat, 1, 2)
                ' Fills columns by position: S_ORDID from column 6, S_ORDITEMID from column 7
                ' minus its first three characters, the five amounts from columns 16, 20, 21, 22
                ' and 23, and S_BILLNO from column 41.
                SpDt.Rows.Add(Trim(RnullS(oSheet.Cells(Rowndx, 1).value)), cHandover, Trim(RnullS(oSheet.Cells(Rowndx, 6).value)), SDelDate, Sname, rnull(oSheet.Cells(Rowndx, 16).value), rnull(oSheet.Cells(Rowndx, 20).value), rnull(oSheet.Cells(Rowndx, 21).value), rnull(oSheet.Cells(Rowndx, 22).value), rnull(oSheet.Cells(Rowndx, 23).value), Trim(RnullS(oSheet.Cells(Rowndx, 41).value)), SpayDat)
            End If
        Next
        oExcel.Workbooks.Close()
        Dim ObjStream As New StringWriter
        SpDt.TableName = "Table"
        SpDt.WriteXml(ObjStream)
        Billdata.Orddet = ObjStream.ToString
        Cursor = Cursors.Arrow
        MsgBox("Over")
    End Sub
End Class
