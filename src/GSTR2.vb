' Reads tax data from a file whose path is in txtloc and sends it on as DataTable XML. The save
' button takes a spreadsheet path: ConvertXL reads it through Excel interop into a twelve-column
' string table and passes the XML to fsUpdategstr2b. convertion takes a JSON path instead: it
' deserializes it into RootObject, flattens the b2b entries into dt and the cdn entries into dt1,
' and hands each non-empty table to clsobjgstr2. The fields dt and dt1 carry state between
' colunmfix and convertion, so colunmfix must run before any rows are built.
Imports System.IO
Imports Microsoft.Office.Interop
Imports Newtonsoft.Json
Public Class GSTR2
    ''' <summary>
    ''' dt gets one row per b2b invoice item and dt1 one row per cdn note item; colunmfix replaces
    ''' both with fresh, empty tables.
    ''' </summary>
    Dim dt, dt1 As DataTable
    Dim clsobjgstr2 As New ClassGSTR2
    ''' <summary>
    ''' ConvertXL declares its own local Srv, so this field is not the instance used for the
    ''' spreadsheet upload.
    ''' </summary>
    Dim Srv As ClassServer

    Private Sub GSTR2_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    ''' <summary>
    ''' A blank txtloc sets the "select" error on it and skips the import; a later click with a path
    ''' clears that error by setting an empty message.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If txtloc.Text <> "" Then
            ErrorProvider1.SetError(txtloc, "")
            Call convertxl()
        Else
            ErrorProvider1.SetError(txtloc, "select")
        End If
    End Sub
    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

#Region "download"


    ''' <summary>
    ''' fsUpdategstr2b receives m_Constring and the XML text, and its return value decides the
    ''' message: "1" shows "Over" and any other string is shown as returned.
    ''' </summary>
    Private Sub ConvertXL()
        Dim str1 As String
        Dim TestDt As New DataTable
        Me.Cursor = Cursors.WaitCursor
        Dim sw As New System.IO.StringWriter
        str1 = ""
        Dim ICNT As Integer
        Dim Srv As New ClassServer
        ICNT = 0
        TestDt.Clear()
        TestDt.Columns.Add(New DataColumn("G2B_GSTN", GetType(String)))
        TestDt.Columns.Add(New DataColumn("G2B_BILLNO", GetType(String)))
        TestDt.Columns.Add(New DataColumn("G2B_BDT", GetType(String)))
        TestDt.Columns.Add(New DataColumn("G2B_FDT", GetType(String)))
        TestDt.Columns.Add(New DataColumn("G2B_NET", GetType(String)))
        TestDt.Columns.Add(New DataColumn("G2B_STPER", GetType(String)))
        TestDt.Columns.Add(New DataColumn("G2B_TXBLE", GetType(String)))
        TestDt.Columns.Add(New DataColumn("G2B_IGST", GetType(String)))
        TestDt.Columns.Add(New DataColumn("G2B_CGST", GetType(String)))
        TestDt.Columns.Add(New DataColumn("G2B_SGST", GetType(String)))
        TestDt.Columns.Add(New DataColumn("G2B_CESS", GetType(String)))
        TestDt.Columns.Add(New DataColumn("G2B_SUPPLIER", GetType(String)))

        Dim TXTPATH As String
        ' Finally quits Excel even when opening or reading throws; the exception then propagates,
        ' and no upload happens.
        Dim ExcelObj As Excel.Application = New Excel.ApplicationClass
        Try
        Dim BooK As Excel.Workbook = ExcelObj.Workbooks.Open(txtloc.Text)

        ' Val turns the sheet box into a position index, so "2" picks the second worksheet in the
        ' workbook.
        Dim STR_SHEET As Excel.Worksheet = BooK.Worksheets(Val(TxtSheet.Text))
        Dim i As Integer
        Dim ROWSHE As Integer = Val(Txtrow.Text)
        ' Rows run from the start row in Txtrow up to the used range's row count, inclusive; a
        ' start of 3 with a ten-row used range reads rows 3 to 10, eight rows. Blank Txtrow text
        ' gives Val 0.
        For i = ROWSHE To STR_SHEET.UsedRange.Rows.Count()
            ' Cells 1, 3, 5, 16, 6, 9 to 14 and 2 fill the twelve columns in order. The two dates
            ' are rebuilt from fixed character positions, so cell text "AB/CD/EFGH" becomes
            ' "EFGH/CD/AB".
            TestDt.Rows.Add(RnullS(STR_SHEET.Cells(i, 1).value), RnullS(STR_SHEET.Cells(i, 3).value), Mid(RnullS(STR_SHEET.Cells(i, 5).value), 7, 4) & "/" & Mid(RnullS(STR_SHEET.Cells(i, 5).value), 4, 2) & "/" & Mid(RnullS(STR_SHEET.Cells(i, 5).value), 1, 2), Mid(RnullS(STR_SHEET.Cells(i, 16).value), 7, 4) & "/" & Mid(RnullS(STR_SHEET.Cells(i, 16).value), 4, 2) & "/" & Mid(RnullS(STR_SHEET.Cells(i, 16).value), 1, 2), rnull(STR_SHEET.Cells(i, 6).value), rnull(STR_SHEET.Cells(i, 9).value), rnull(STR_SHEET.Cells(i, 10).value), rnull(STR_SHEET.Cells(i, 11).value), rnull(STR_SHEET.Cells(i, 12).value), rnull(STR_SHEET.Cells(i, 13).value), rnull(STR_SHEET.Cells(i, 14).value), RnullS(STR_SHEET.Cells(i, 2).value))
        Next
        ExcelObj.Workbooks.Close()
        Finally
            ExcelObj.Quit()
        End Try
        ' DataTable.WriteXml needs a table name, and "Table" also becomes the element name of each
        ' row in the XML.
        TestDt.TableName = "Table"
        TestDt.WriteXml(sw)
        TXTPATH = (sw.ToString)
        str1 = Srv.fsUpdategstr2b(m_Constring, TXTPATH)
        Me.Cursor = Cursors.Arrow
        If str1 <> "1" Then
            MsgBox(str1)
        Else
            MsgBox("Over")
        End If
    End Sub
    ''' <summary>
    ''' Opens a file picker limited to *.xl* names and copies the chosen path into txtloc for
    ''' cmdSave.
    ''' </summary>
    Private Sub CmdDbrowse_Click(sender As System.Object, e As System.EventArgs) Handles CmdDbrowse.Click
        Dim dbopen As New System.Windows.Forms.OpenFileDialog
        dbopen.Filter = "All Files |*.xl*"
        dbopen.FilterIndex = 2
        dbopen.RestoreDirectory = True
        If dbopen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Dir returns an empty string when no file exists at the path, which triggers the
            ' warning.
            If Dir(dbopen.FileName) = "" Then
                MsgBox("File Not Found", MsgBoxStyle.Critical)
            End If
        End If
        ' The assignment runs on every path, including after a cancelled dialog or the "File Not
        ' Found" message.
        txtloc.Text = dbopen.FileName
    End Sub
    ''' <summary>
    ''' Reads the whole JSON file at txtloc, flattens its nested lists into dt and dt1, and submits
    ''' each table that has rows, showing the returned messages.
    ''' </summary>
    Public Sub convertion()
        ' Rebuilding the schemas first gives dt and dt1 their typed columns and drops rows from
        ' any earlier run.
        colunmfix()
        Dim dtrow As DataRow = Nothing
        Dim dtrow1 As DataRow = Nothing
        Dim filePath As String = txtloc.Text
        Dim reader As StreamReader = File.OpenText(filePath)
        Dim json As String = reader.ReadToEnd()
        reader.Close()
        Dim root As RootObject = JsonConvert.DeserializeObject(Of RootObject)(json)
        Dim tot_igst As Double = 0
        Dim tot_cgst As Double = 0
        Dim tot_sgst As Double = 0
        Dim b2ba As List(Of Object) = root.b2ba
        Dim b2bList As List(Of B2b) = root.b2b
        Dim cdna As List(Of Object) = root.cdna
        Dim fp As String = root.fp
        Dim cdnList As List(Of Cdn) = root.cdn
        Dim gstin As String = root.gstin
        ' If() swaps a missing b2b list for an empty one, so a file without b2b entries adds no
        ' invoice rows; cdn is guarded separately below.
        For Each ic As B2b In If(b2bList, New List(Of B2b))
            dtrow = dt.NewRow()
            dtrow("fp") = RnullS(fp)
            dtrow("gstin") = RnullS(gstin)
            dtrow("cfs") = RnullS(ic.cfs)
            dtrow("ctin") = RnullS(ic.ctin)

            Dim invList As List(Of Inv) = ic.inv
            ' Only rows built in the innermost item loop reach dt.Rows. Two invoices with three
            ' items and one item give four rows, each repeating fp, gstin, supplier and invoice
            ' fields, and an invoice with no items adds nothing.
            For Each it As Inv In invList
                dtrow = dt.NewRow()
                dtrow("fp") = RnullS(fp)
                dtrow("gstin") = RnullS(gstin)
                dtrow("cfs") = RnullS(ic.cfs)
                dtrow("ctin") = RnullS(ic.ctin)
                dtrow("chksum") = RnullS(it.chksum)
                dtrow("idt") = RnullS(it.idt)
                dtrow("inum") = RnullS(it.inum)
                dtrow("inv_typ") = RnullS(it.inv_typ)
                dtrow("pos") = RnullS(it.pos)
                dtrow("rchrg") = RnullS(it.rchrg)
                dtrow("updby") = it.updby
                dtrow("val") = rnull(it.val)
                Dim itms As List(Of Itm) = it.itms
                Dim cnt As Integer = 0
                cnt = itms.Count
                For Each item As Itm In itms
                    dtrow = dt.NewRow()
                    dtrow("fp") = RnullS(fp)
                    dtrow("gstin") = RnullS(gstin)
                    dtrow("cfs") = RnullS(ic.cfs)
                    dtrow("ctin") = RnullS(ic.ctin)
                    ' num goes through rnullsi because the column is Integer.
                    dtrow("num") = rnullsi(item.num)
                    dtrow("chksum") = RnullS(it.chksum)
                    dtrow("idt") = RnullS(it.idt)
                    dtrow("inum") = RnullS(it.inum)
                    dtrow("inv_typ") = RnullS(it.inv_typ)
                    dtrow("pos") = RnullS(it.pos)
                    dtrow("rchrg") = RnullS(it.rchrg)
                    dtrow("updby") = RnullS(it.updby)
                    dtrow("val") = rnull(it.val)
                    Dim itm_det As ItmDet = item.itm_det
                    ' rt goes through rnullsi because its dt column is Integer.
                    dtrow("samt") = rnull(itm_det.samt)
                    dtrow("csamt") = rnull(itm_det.csamt)
                    dtrow("rt") = rnullsi(itm_det.rt)
                    dtrow("txval") = rnull(itm_det.txval)
                    dtrow("camt") = rnull(itm_det.camt)
                    dtrow("iamt") = rnull(itm_det.iamt)
                    dt.Rows.Add(dtrow)
                Next
            Next
        Next
        If Not cdnList Is Nothing Then
            For Each it2 As Cdn In cdnList
                ' Notes flatten the same way: each Itm2 gives one dt1 row carrying its supplier's
                ' cfs and ctin and its note's fields, while rows started at the supplier and note
                ' levels are replaced before any add.
                dtrow1 = dt1.NewRow()
                dtrow1("cfs") = RnullS(it2.cfs)
                dtrow1("ctin") = RnullS(it2.ctin)
                Dim ntList As List(Of Nt) = it2.nt
                For Each nte As Nt In ntList
                    dtrow1 = dt1.NewRow()
                    dtrow1("val") = rnull(nte.val)
                    dtrow1("idt") = RnullS(nte.idt)
                    dtrow1("ntty") = RnullS(nte.ntty)
                    dtrow1("nt_num") = RnullS(nte.nt_num)
                    dtrow1("rsn") = RnullS(nte.rsn)
                    dtrow1("inum") = RnullS(nte.inum)
                    dtrow1("nt_dt") = RnullS(nte.nt_dt)
                    dtrow1("chksum") = RnullS(nte.chksum)
                    dtrow1("p_gst") = RnullS(nte.p_gst)

                    Dim itms As List(Of Itm2) = nte.itms
                    For Each item As Itm2 In itms
                        dtrow1 = dt1.NewRow()
                        dtrow1("cfs") = RnullS(it2.cfs)
                        dtrow1("ctin") = RnullS(it2.ctin)
                        dtrow1("val") = rnull(nte.val)
                        dtrow1("idt") = RnullS(nte.idt)
                        dtrow1("ntty") = RnullS(nte.ntty)
                        dtrow1("nt_num") = RnullS(nte.nt_num)
                        dtrow1("rsn") = RnullS(nte.rsn)
                        dtrow1("inum") = RnullS(nte.inum)
                        dtrow1("nt_dt") = RnullS(nte.nt_dt)
                        dtrow1("chksum") = RnullS(nte.chksum)
                        dtrow1("p_gst") = RnullS(nte.p_gst)
                        dtrow1("num") = rnullsi(item.num)
                        Dim itm_det As ItmDet2 = item.itm_det
                        dtrow1("samt") = rnull(itm_det.samt)
                        dtrow1("csamt") = rnull(itm_det.csamt)
                        dtrow1("rt") = rnullsi(itm_det.rt)
                        ' txval is a Double column in dt1, as in dt.
                        dtrow1("txval") = rnull(itm_det.txval)
                        dtrow1("camt") = rnull(itm_det.camt)
                        dt1.Rows.Add(dtrow1)
                    Next
                Next
            Next
        End If
        Dim msg As String = ""
        If dt.Rows.Count > 0 Then
            Dim sw As New System.IO.StringWriter
            Dim tes As New DataTable
            ' tes refers to the same object as dt, so the table made by New is dropped and the
            ' name is set on dt itself.
            tes = dt
            tes.TableName = "Table"
            tes.WriteXml(sw)
            msg = clsobjgstr2.AddGSTR2_details(sw.ToString)
        Else
            ' With no dt rows, msg is still the empty string when shown here.
            MessageBox.Show(msg)
        End If

        ' msg holds the invoice result. When credit-note rows exist it is shown first and then
        ' replaced by the credit-note result. Otherwise the invoice result is shown here.
        If dt1.Rows.Count > 0 Then
            Dim sw As New System.IO.StringWriter
            Dim tes As New DataTable
            tes = dt1
            tes.TableName = "Table"
            tes.WriteXml(sw)
            If msg <> "" Then MessageBox.Show(msg)
            msg = clsobjgstr2.AddGSTR2_salereturn(sw.ToString)
            MessageBox.Show(msg)
        Else
            MessageBox.Show(msg)
        End If
    End Sub

    ''' <summary>
    ''' Column types match between the two tables. csamt and txval are Double in both.
    ''' </summary>
    Public Sub colunmfix()
        ' Each call makes new tables, so references held to earlier dt or dt1 objects keep their
        ' old rows.
        dt = New DataTable
        dt.Columns.Add("fp", GetType(String))
        dt.Columns.Add("gstin", GetType(String))
        dt.Columns.Add("cfs", GetType(String))
        dt.Columns.Add("ctin", GetType(String))
        dt.Columns.Add("val", GetType(Double))
        dt.Columns.Add("inv_typ", GetType(String))
        dt.Columns.Add("pos", GetType(String))
        dt.Columns.Add("idt", GetType(String))
        dt.Columns.Add("rchrg", GetType(String))
        dt.Columns.Add("inum", GetType(String))
        dt.Columns.Add("chksum", GetType(String))
        dt.Columns.Add("updby", GetType(String))
        dt.Columns.Add("num", GetType(Integer))
        dt.Columns.Add("samt", GetType(Double))
        dt.Columns.Add("csamt", GetType(Double))
        dt.Columns.Add("rt", GetType(Integer))
        dt.Columns.Add("txval", GetType(Double))
        dt.Columns.Add("camt", GetType(Double))
        dt.Columns.Add("iamt", GetType(Double))

        dt1 = New DataTable
        dt1.Columns.Add("cfs", GetType(String))
        dt1.Columns.Add("ctin", GetType(String))
        dt1.Columns.Add("val", GetType(Double))
        dt1.Columns.Add("idt", GetType(String))
        dt1.Columns.Add("ntty", GetType(String))
        dt1.Columns.Add("nt_num", GetType(String))
        dt1.Columns.Add("rsn", GetType(String))
        dt1.Columns.Add("inum", GetType(String))
        dt1.Columns.Add("nt_dt", GetType(String))
        dt1.Columns.Add("chksum", GetType(String))
        dt1.Columns.Add("p_gst", GetType(String))
        dt1.Columns.Add("num", GetType(Integer))
        dt1.Columns.Add("samt", GetType(Double))
        dt1.Columns.Add("csamt", GetType(Double))
        dt1.Columns.Add("rt", GetType(Integer))
        dt1.Columns.Add("txval", GetType(Double))
        dt1.Columns.Add("camt", GetType(Double))

    End Sub
    ''' <summary>
    ''' Converts a JSON or cell value to Integer for the num and rt columns, giving 0 for DBNull.
    ''' </summary>
    Public Function rnullsi(ByVal RData As Object) As Integer
        If IsDBNull(RData) Then
            rnullsi = 0
        Else
            ' Val reads leading numeric text, and the Double result is rounded to the Integer
            ' return value with round-half-to-even: "18" gives 18, "12abc" gives 12, "7.5" gives 8
            ' and "2.5" gives 2.
            rnullsi = Val(RData)
        End If
        Return rnullsi
    End Function
#End Region
End Class
