Imports System.Data.OleDb
Imports System.IO
Public Class HSNInward
    ''' <summary>
    ''' Only Csrdatafn is called in this class; it both builds the purchase GST data and returns the
    ''' HSN rows that Load_Details lists.
    ''' </summary>
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn
    ''' <summary>
    ''' Running totals filled by Load_Details and written to Excel rows 2 and 3 by CmdExcel_Click:
    ''' Tadd sums sd_tot, Tadj sums sd_amt, Tless sums sd_cess, and the three tax fields sum their
    ''' GST amounts. Slno counts HSN groups. Before the first Generate they are all zero.
    ''' </summary>
    Dim Tadd, Tless, Slno, Tadj, Tsgst, Tigst, Tcgst As Double
    ''' <summary>
    ''' Number of columns in the grid's table, set to 14 by Load_Details; the Excel and CSV exports
    ''' use it to bound the columns they copy.
    ''' </summary>
    Dim Totcols As Integer
    Dim Tcoi As Double

    Public Sub New()
        InitializeComponent()
        ' BtnCsv_Click has no Handles clause, so this line is the only thing that wires it to the
        ' button.
        AddHandler BtnCsv.Click, AddressOf BtnCsv_Click
    End Sub

    Public Sub Clearall()

        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today

    End Sub

    ''' <summary>
    ''' Searches row by row from row R, checking columns 0 to 6 of each row for a case-insensitive
    ''' substring match with Txtsrch. It selects the first visible matching cell, makes it current
    ''' and stops. If nothing matches, the selection is left as it was. An empty search text matches
    ''' the first visible cell of row R.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Try
            Dim fnd As Integer = 0
            For i As Integer = R To RptView.Rows.Count - 1
                For j As Integer = 0 To 6
                    If RnullS(RptView.Item(j, i).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) And RptView.Item(j, i).Visible = True Then
                        RptView.Rows(i).Cells(j).Selected = True
                        Application.DoEvents()
                        RptView.CurrentCell = RptView.Rows(i).Cells(j)
                        fnd = 1
                        Exit For
                    End If
                Next
                ' The inner Exit For only leaves the column loop, so this flag is what stops the
                ' row loop after the first hit.
                If fnd = 1 Then Exit For

            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills Ctl with the names of the files in StartupPath/Reports that match the pattern Fl. Each
    ''' name is the full path with the folder prefix cut off by its length. For example, with a
    ''' 20-character prefix and a 30-character path, Mid takes 10 characters starting at position
    ''' 21.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        Dim ff As String = System.Windows.Forms.Application.StartupPath & "/Reports"
        Dim MyFile() As String
        MyFile = Directory.GetFiles(ff, Fl)

        Dim Part As String
        Dim Length1, Length2 As Integer
        Dim Filename As String
        Ctl.Items.Clear()
        For Each Filename In MyFile
            If File.Exists(Filename) = True Then
                Length1 = Len(Filename)
                ' The prefix is counted with a trailing separator, so the cut starts at the first
                ' character of the file name.
                Length2 = Len(System.Windows.Forms.Application.StartupPath & "/Reports/")
                Part = Mid(Filename, Length2 + 1, Length1 - Length2)
                Ctl.Items.Add(Part)
            End If

        Next
    End Sub
    ''' <summary>
    ''' Runs on every activation, so the form is maximized again each time it regains focus.
    ''' </summary>
    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Maximized

    End Sub
    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The panel and grid sizes below are all derived from the form size set here, so this line
        ' must come first.
        Me.Size = Screen.PrimaryScreen.WorkingArea.Size

        PanelMain.Width = Me.Width - 35
        PanelMain.Height = Me.Height - 150
        PanelMain.Top = (Me.Height - PanelMain.Height) / 2 - 15
        PanelMain.Left = (Me.Width - PanelMain.Width) / 2
        PanelBottom.Top = PanelMain.Bottom - (PanelBottom.Height + 65)
        RptView.Height = PanelMain.Height - PanelBottom.Height - 15
        RptView.Width = PanelMain.Width - 15

        PanelBottom.Width = PanelMain.Width - 15


        GetFirm(CmbFirm)

        ' Assumes GetFirm put at least one entry in CmbFirm; the firm code used by Load_Details is
        ' read from this text.
        CmbFirm.SelectedIndex = 0
        Clearall()
    End Sub

    ''' <summary>
    ''' Rebuilds the report. It prepares the purchase GST data, reads the HSN rows, formats each one
    ''' into a string row of Tbl1 while adding up the totals, and then binds Tbl1 to RptView and
    ''' styles its columns.
    ''' </summary>
    Public Sub Load_Details()
        Dim Tbl As New DataTable
        Dim Tbl1 As New DataTable
        Totcols = 0
        Dim qty As Integer = 0
        Dim itm, frt As String
        Dim GOI As Boolean


        Dim oldval, Rctid As String

        Tbl1 = New DataTable


        Tbl1.Clear()
        Tbl = New DataTable
        Tbl.Clear()

        ' Must run before GetRptGstR1HSNPUR, which reads the data built here. The firm code is the
        ' single character at position 52 of the combo text, and the last argument is "B" when
        ' ChkBdt is checked, otherwise "I".
        Csrdatafn.CreateGstPurchase(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase, IIf(ChkBdt.Checked = True, "B", "I"))

        ' All 14 columns are strings, so the numbers are placed in the table already formatted by
        ' TransformN. The column names are what the grid setup below looks them up by.
        Tbl1.Columns.Add(New DataColumn("HSN", GetType(System.String)))
        Tbl1.Columns.Add(New DataColumn("DES", GetType(System.String)))
        Tbl1.Columns.Add(New DataColumn("UQC", GetType(System.String)))
        Tbl1.Columns.Add(New DataColumn("QTY", GetType(System.String)))
        Tbl1.Columns.Add(New DataColumn("TXBLE", GetType(System.String)))
        Tbl1.Columns.Add(New DataColumn("ISTXBLE", GetType(System.String)))
        Tbl1.Columns.Add(New DataColumn("TAXPER", GetType(System.String)))
        Tbl1.Columns.Add(New DataColumn("IGST", GetType(System.String)))
        Tbl1.Columns.Add(New DataColumn("CGST", GetType(System.String)))
        Tbl1.Columns.Add(New DataColumn("SGST", GetType(System.String)))
        Tbl1.Columns.Add(New DataColumn("CESS", GetType(System.String)))
        Tbl1.Columns.Add(New DataColumn("ACTION", GetType(System.String)))
        Tbl1.Columns.Add(New DataColumn("VALID", GetType(System.String)))
        Tbl1.Columns.Add(New DataColumn("PVALID", GetType(System.String)))
        Totcols = 14

        'total the columns
        Tadd = 0 : Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0
        Rctid = CStr(0)
        oldval = "" : frt = ""
        Tsgst = 0 : Tcgst = 0 : Tigst = 0
        GOI = False
        Tbl = New DataTable
        Tbl.Clear()

        ' Clears the previous binding before the new table is built; the grid is bound again only
        ' after all rows are added.
        RptView.DataSource = Nothing

        Csrdatafn.GetRptGstR1HSNPUR(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), Tbl)
        For Each row As DataRow In Tbl.Rows
            ' Slno grows only when the HSN differs from the previous row's. For the sequence A, A,
            ' B, A it ends at 3, so it counts distinct codes only when the rows arrive grouped by
            ' HSN.
            If oldval <> Trim(RnullS(row("PM_HSN"))) Then Slno += 1
            Tadd += rnull(row("sd_tot"))
            ' Description is filled only for rows with a blank HSN. Quantity and the central tax
            ' use m_IDecpos decimals, taxable value and integrated tax use 2, and state tax and
            ' cess are rounded to m_IDecpos before formatting. ISTXBLE, ACTION, VALID and PVALID
            ' are left empty.
            Tbl1.Rows.Add(RnullS(row("PM_HSN")), IIf(Len(Trim(RnullS(row("PM_HSN")))) = 0, RnullS(row("PM_NM")), ""), RnullS(row("PM_UOM")), TransformN(rnull(row("sd_qty")), 12, m_IDecpos, False, ""), TransformN(rnull(row("sd_amt")), 12, 2, False, ""), "", TransformN(rnull(row("sd_TaXPER")), 6, 2, False, ""), TransformN(rnull(row("sd_igstamt")), 12, 2, False, ""), TransformN(rnull(row("sd_cgstamt")), 12, m_IDecpos, False, ""), TransformN(Math.Round(rnull(row("sd_sgstamt")), m_IDecpos), 12, m_IDecpos, False, ""), TransformN(Math.Round(rnull(row("sd_cess")), m_IDecpos), 12, m_IDecpos, False, ""), "", "", "")


            Tless += rnull(row("sd_cess"))
            Tadj += rnull(row("sd_amt"))
            Tsgst += rnull(row("sd_sgstamt"))
            Tcgst += rnull(row("sd_cgstamt"))
            Tigst += rnull(row("sd_igstamt"))

            oldval = Trim(RnullS(row("pm_hsn")))

        Next


        ' Binding creates one grid column per Tbl1 column under the same name, which the
        ' Columns("...") lookups below depend on.
        RptView.DataSource = Tbl1

        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        RptView.Columns("HSN").Width = 110
        RptView.Columns("HSN").HeaderText = "HSN"

        RptView.Columns("DES").Width = 110
        RptView.Columns("DES").HeaderText = "Description"

        RptView.Columns("UQC").Width = 110
        RptView.Columns("UQC").HeaderText = "UQC"


        RptView.Columns("QTY").Width = 110
        RptView.Columns("QTY").HeaderText = "Total Quantity"

        RptView.Columns("TXBLE").Width = 110
        RptView.Columns("TXBLE").HeaderText = "Taxable Value"

        RptView.Columns("TXBLE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TXBLE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TXBLE").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))


        RptView.Columns("TAXPER").Width = 110
        RptView.Columns("TAXPER").HeaderText = "Rate of Tax (%)*"
        RptView.Columns("TAXPER").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TAXPER").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("TAXPER").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))


        RptView.Columns("ISTXBLE").HeaderText = "Is supply applicable for concessional rate of tax*"


        RptView.Columns("ACTION").HeaderText = "Action*"

        RptView.Columns("VALID").HeaderText = "Sheet Validation errors"

        RptView.Columns("PVALID").HeaderText = "GST portal Validation Errors"

        RptView.Columns("IGST").Width = 110
        RptView.Columns("IGST").HeaderText = "Integrated Tax Amount"


        RptView.Columns("CGST").Width = 110
        RptView.Columns("CGST").HeaderText = "Central Tax Amount"


        RptView.Columns("SGST").Width = 110
        RptView.Columns("SGST").HeaderText = "State/UT Tax Amount"

        RptView.Columns("CESS").Width = 110
        RptView.Columns("CESS").HeaderText = "Cess Amount"
        RptView.Columns("CESS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("CESS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        RptView.Columns("CESS").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

    End Sub
    ''' <summary>
    ''' The button stays disabled while the report loads, and Finally enables it again even if
    ''' Load_Details throws.
    ''' </summary>
    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        BtnGenerate.Enabled = False
        Try
            Load_Details()
        Finally
            BtnGenerate.Enabled = True
        End Try

    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Disposing the form closes it.
        Me.Dispose()

    End Sub

    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens a visible Excel workbook holding a summary sheet. Row 1 is the title, row 2 the total
    ''' labels and row 3 the totals from the last Load_Details. Row 4 holds the grid headers and the
    ''' grid rows start at row 5. Any error is shown in a message box.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim excel As New Microsoft.Office.Interop.Excel.ApplicationClass
        Try
            Dim ObjWorkbook As Microsoft.Office.Interop.Excel.Workbook
            Dim ObjWorksheet As Microsoft.Office.Interop.Excel.Worksheet
            Dim RowCount, ColCount As Short
            Dim i, j As Integer
            ObjWorkbook = excel.Workbooks.Add
            ObjWorksheet = ObjWorkbook.Worksheets(1)
            excel.Visible = True
            ' This is the last row index, so the loop below covers every grid row from 0 to it.
            RowCount = RptView.RowCount - 1
            ColCount = CShort(Totcols)
            With ObjWorksheet
                .Cells.Select()
                .Cells.Delete()
                .Cells(1, 1).value = "Summary for HSN(12)"
                .Cells(2, 1).value = "No. of HSN"

                .Cells(2, 5).value = "Total Value"
                .Cells(2, 6).value = "Total Taxable Value"
                .Cells(2, 7).value = "Total Integrated Tax"
                .Cells(2, 8).value = "Total Central Tax"
                .Cells(2, 9).value = "Total State/UT Tax"
                .Cells(2, 10).value = "Total Cess"

                .Cells(3, 1).Value = Slno
                .Cells(3, 5).Value = Tadd
                .Cells(3, 6).Value = Tadj
                .Cells(3, 7).Value = Tigst
                .Cells(3, 8).Value = Tcgst
                .Cells(3, 9).Value = Tsgst
                .Cells(3, 10).Value = Tless

                ' The loops run j from 0 to Totcols and skip j = Totcols, so grid columns 0 to 13
                ' fill Excel columns 1 to 14.
                For j = 0 To ColCount
                    If j <> Totcols Then
                        .Cells(4, j + 1).Value = RptView.Columns(j).HeaderText
                    End If
                Next
                For i = 0 To RowCount
                    For j = 0 To ColCount
                        If j <> Totcols Then
                            ' The leading apostrophe makes Excel store the HSN as text, so codes
                            ' keep their exact characters, such as leading zeros.
                            .Cells(i + 5, j + 1).value = IIf(j = 0, "'" & Trim(RptView.Rows(i).Cells(j).Value), Trim(RptView.Rows(i).Cells(j).Value))

                        End If

                    Next

                    ' Column Totcols - 1 is PVALID; a row is bolded only when that cell holds "*".
                    If RnullS(RptView.Rows(i).Cells(Totcols - 1).Value) = "*" Then
                        .Rows(i + 5, ).Font.FontStyle = "Bold"

                    End If


                Next
                .Rows("1:1", System.Reflection.Missing.Value).Font.FontStyle = "Bold"
                .Rows("1:1", System.Reflection.Missing.Value).Font.Size = 10
                .Rows("2:1", System.Reflection.Missing.Value).Font.FontStyle = "Bold"
                .Rows("2:1", System.Reflection.Missing.Value).Font.Size = 10

                .Rows("3:1", System.Reflection.Missing.Value).Font.FontStyle = "Bold"
                .Rows("3:1", System.Reflection.Missing.Value).Font.Size = 10
                .Rows("4:1", System.Reflection.Missing.Value).Font.FontStyle = "Bold"
                .Rows("4:1", System.Reflection.Missing.Value).Font.Size = 10


                .Cells.Columns.AutoFit()


                .Cells.Select()
                .Cells.EntireColumn.AutoFit()
                .Cells(1, 1).Select()

            End With
        Catch ex As Exception

            MsgBox(Err.Description)
        Finally
            ' Only the reference is dropped; the visible Excel window stays open for the user.
            excel = Nothing
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Search(0)
    End Sub

    Private Sub BtnNextSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextSrch.Click
        ' Starts one row past the current row, so repeated clicks move through later matches.
        ' Nothing happens when there is no current row.
        If RptView.CurrentRow IsNot Nothing Then Search(RptView.CurrentRow.Index + 1)
    End Sub


    ' CSV of the grid with the Excel export's columns (0 to Totcols - 1), written to
    ' StartupPath/CSV/<form class>.csv.
    Private Sub BtnCsv_Click(ByVal sender As Object, ByVal e As EventArgs)
        WriteGridCsv(RptView, Totcols, Me.GetType().Name)
    End Sub
End Class
