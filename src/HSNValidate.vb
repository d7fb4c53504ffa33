' Checks product HSN codes for a chosen date range: Generate asks the sales report layer for rows,
' marks each row whose HSN is not 4 to 8 characters long or whose tax rate differs from the row
' just before it with the same HSN, and binds the result to the grid, where Calc_Total paints
' flagged rows red. The mark travels in a hidden flg column, and the Excel and CSV exports find it
' at index Totcols, which Load_Details sets to 4, so Generate has to run before exporting. A text
' search walks the visible grid cells from a given row.
Imports System
Imports System.IO
Imports System.Linq
Imports System.Data.Odbc
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Math
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Windows.Forms.Application
Imports System.Drawing


Public Class HSNValidate

    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn

    Dim Tadd As Double
    Dim Tless As Double
    Dim Slno As Double
    Dim Tadj As Double
    Dim Tsgst As Double
    Dim Tigst As Double
    Dim Tcgst As Double
    ''' <summary>
    ''' Index of the hidden flg column and the count of exported columns; it stays 0 until
    ''' Load_Details runs, and then the Excel export writes no data columns.
    ''' </summary>
    Dim Totcols As Integer
    Dim Tcoi As Double

    Public Sub New()
        InitializeComponent()
        ' BtnCsv_Click has no Handles clause, so this line is the only thing that connects the CSV
        ' button to its handler.
        AddHandler BtnCsv.Click, AddressOf BtnCsv_Click
    End Sub

    Public Sub Clearall()

        DtpFr.Value = Today.Date
        DtpTo.Value = Today.Date
    End Sub
    ''' <summary>
    ''' Scans from row R, row by row and left to right, for a case-insensitive substring match of
    ''' Txtsrch in any visible cell, then selects and focuses the first hit. An empty search box
    ''' matches the first visible cell of row R. No match leaves the selection unchanged, and any
    ''' exception is swallowed.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Try
            Dim Isfind As Integer = 0
            Dim RowIndex As Integer
            Dim ColIndex As Integer
            For RowIndex = R To RptView.Rows.Count - 1
                For ColIndex = 0 To RptView.Columns.Count - 1
                    If RnullS(RptView.Item(ColIndex, RowIndex).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) _
                    And RptView.Item(ColIndex, RowIndex).Visible = True Then
                        RptView.Rows(RowIndex).Cells(ColIndex).Selected = True
                        System.Windows.Forms.Application.DoEvents()
                        RptView.CurrentCell = RptView.Rows(RowIndex).Cells(ColIndex)
                        Isfind = 1
                        ' Exit For only leaves the column loop; Isfind then breaks the row loop.
                        Exit For
                    End If
                Next
                If Isfind = 1 Then Exit For
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills Ctl with the names of files in StartupPath/Reports that match pattern Fl, removing the
    ''' directory prefix by its length: a 30-character path under a 20-character prefix keeps its
    ''' last 10 characters.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As System.Windows.Forms.ComboBox, ByVal Fl As String)
        Dim Fles As String()
        Dim Fil As String
        Dim I As Integer, J As Integer
        Fles = System.IO.Directory.GetFiles(Application.StartupPath & "/Reports", Fl)
        Ctl.Items.Clear()
        For Each Fil In Fles
            If IO.File.Exists(Fil) = True Then
                J = Len(Fil)
                I = Len(Application.StartupPath & "/Reports/")
                Ctl.Items.Add(Mid(Fil, I + 1, J - I))
            End If
        Next
    End Sub

 
    Private Sub SalesCashReg_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        ' Runs on every activation, so the form returns to maximized whenever it regains focus.
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Salesmanwise_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Size = Screen.PrimaryScreen.WorkingArea.Size
        PanelMain.Width = Me.Width - 35
        PanelMain.Height = Me.Height - 150
        PanelMain.Top = ((Me.Height - PanelMain.Height) / 2) - 15
        PanelMain.Left = (Me.Width - PanelMain.Width) / 2
        PanelBottom.Top = PanelMain.Bottom - (PanelBottom.Height + 65)
        RptView.Height = PanelMain.Height - PanelBottom.Height - 15
        RptView.Width = PanelMain.Width - 15
        PanelBottom.Width = PanelMain.Width - 15
        GetFirm(CmbFirm)
        ' Throws if GetFirm added no items, because index 0 must exist.
        CmbFirm.SelectedIndex = 0
        Clearall()
    End Sub

    Public Sub Load_Details()
        Dim Ds1 As New DataTable
        Dim Tbl1 As New DataTable
        Dim Curdate As String


        Dim VBillNo As String
        Dim VBilltype As String
        Dim HsnNo As String


        Dim Spcol As String
        Dim Vflg As String
        Dim chkjp As Boolean

        Dim lnval As String
        Dim lnhsn As String
        Dim Lnrt As Double
        Ds1 = New DataTable
        Ds1.Clear()
        Tbl1 = New DataTable
        Tbl1.Clear()
        Spcol = ""
        Totcols = 0
        Dim cc As Integer = 0
        Vflg = ""
        VBillNo = ""
        VBilltype = ""
        ' Passes the pickers' text and the single character at position 52 of the firm entry. The
        ' firm choice reaches only this call and not the HSN query below.
        Csrdatafn.CreateGstSale(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        Tbl1.Columns.Add(New DataColumn("CODE", GetType(String)))
        Tbl1.Columns.Add(New DataColumn("DES", GetType(String)))
        Tbl1.Columns.Add(New DataColumn("HSN", GetType(String)))
        Tbl1.Columns.Add(New DataColumn("TAX", GetType(String)))
        Tbl1.Columns.Add(New DataColumn("flg", GetType(String)))

        ' Index of the flg column added just above; Calc_Total and both exports depend on it.
        Totcols = 4
        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0
        lnval = 0 : HsnNo = "" : Curdate = "" : Tsgst = 0 : Tcgst = 0 : Tigst = 0
        chkjp = False : lnhsn = "" : Lnrt = 0


        Ds1 = New DataTable
        Ds1.Clear()
        RptView.DataSource = Nothing
        Csrdatafn.GetRptHSNVALIDATE(Trim(DtpFr.Text), Trim(DtpTo.Text), Ds1)
        For Each Dr As DataRow In Ds1.Rows
            ' Compares only adjacent rows: 1006 at 5 followed by 1006 at 12 marks the second row,
            ' but the same pair separated by another HSN is not marked. The first row compares
            ' against the empty starting HSN.
            If lnhsn = Trim(RnullS(Dr("pm_hsn"))) And Lnrt <> rnull(Dr("in_stper")) Then Vflg = "*" Else Vflg = ""
            ' A length outside 4 to 8 always flags the row, for example a 3-character HSN. This
            ' check can set the mark but never clears the one above.
            If Len(Trim(RnullS(Dr("PM_HSN")))) < 4 Or Len(Trim(RnullS(Dr("PM_HSN")))) > 8 Then Vflg = "*"
            ' Remembers this row for the next comparison, so it must come after both checks.
            lnhsn = Trim(RnullS(Dr("pm_hsn")))
            Lnrt = rnull(Dr("in_stper"))
            Tbl1.Rows.Add(RnullS(Dr("PM_COD")), RnullS(Dr("PM_NM")), _
             RnullS(Dr("PM_HSN")), TransformN(rnull(Dr("in_stper")), 6, 2, True, ""), Vflg)

        Next

        RptView.DataSource = Tbl1
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        RptView.Columns("HSN").Width = 110
        RptView.Columns("HSN").HeaderText = "HSN"
        RptView.Columns("DES").Width = 110
        RptView.Columns("DES").HeaderText = "Description"


        RptView.Columns("CODE").Width = 110
        RptView.Columns("CODE").HeaderText = "CODE"

        ' Hidden, so Search skips it, but Calc_Total still reads it by index 4.
        RptView.Columns("flg").Visible = False
        Calc_Total()

    End Sub


    ''' <summary>
    ''' Colours all five cells of each row marked "*", including the hidden flg cell, red with bold
    ''' white text. It reads the flag by index 4, so it depends on the column order built in
    ''' Load_Details and must run after the grid is bound.
    ''' </summary>
    Private Sub Calc_Total()
        Dim i As Integer
        Dim j As Integer

        For i = 0 To RptView.Rows.Count - 1
            If RnullS(RptView.Item(4, i).Value) = "*" Then
                For j = 0 To 4
                    RptView.Rows(i).Cells(j).Style.BackColor = Color.Red
                    RptView.Rows(i).Cells(j).Style.ForeColor = Color.White
                    RptView.Rows(i).Cells(j).Style.Font = New Font(RptView.Font, FontStyle.Bold)

                Next
            End If

        Next

    End Sub

   

    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        ' Disabled during the load to block repeat clicks; Finally re-enables it even if the load
        ' throws.
        BtnGenerate.Enabled = False
        Try
            Load_Details()
        Finally
            BtnGenerate.Enabled = True
        End Try
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Dispose()
    End Sub

    Private Sub Label26_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub


    ''' <summary>
    ''' Opens a visible Excel workbook and copies the grid into its first sheet, with headers in row
    ''' 4, data from row 5, only the columns before Totcols, and flagged rows in bold. Any error is
    ''' shown in a message box and Excel stays open.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim x1 As New Microsoft.Office.Interop.Excel.Application
        With x1
            Dim x1WB As Microsoft.Office.Interop.Excel.Workbook
            Dim x1WS As Microsoft.Office.Interop.Excel.Worksheet
            Try
                'Opening Excel
                x1WB = .Workbooks.Add
                x1WS = x1WB.Worksheets(1)
                .Visible = True
               
                ' These counters are Short, so a grid with more than 32,768 rows overflows and
                ' ends in the Catch.
                Dim iRowCnt As Short, iColCnt As Short, SecRow As Short
                Dim x As Integer, i As Integer, j As Integer

                'Set no of rows from dt
                iRowCnt = RptView.RowCount - 1
                iColCnt = Totcols
                'Format with headers & style of the header

                With x1WS
                    .Cells.[Select]()
                    .Cells.Delete()

                    ' Runs up to Totcols inclusive but skips that index, so with Totcols at 4 only
                    ' columns 0 to 3 are written.
                    For x = 0 To iColCnt
                        If x <> Totcols Then
                            .Cells(4, x + 1).Value = RptView.Columns(x).HeaderText
                        End If
                    Next

                    'Populate with data fields
                    For j = 0 To iRowCnt
                        For i = 0 To iColCnt
                            If i <> Totcols Then
                                ' Column 2 is HSN. The leading apostrophe makes Excel keep it as
                                ' text, so a code such as 0401 keeps its leading zero.
                                .Cells(j + 5, i + 1).value = IIf(i = 2, "'" & Trim(RptView.Rows(j).Cells(i).Value), Trim(RptView.Rows(j).Cells(i).Value))
                            End If
                        Next
                        ' Reads the hidden flag at index Totcols to bold the matching sheet row.
                        If RnullS(RptView.Rows(j).Cells(Totcols).Value) = "*" Then
                            .Rows(j + 5).Font.FontStyle = "Bold"
                        End If
                    Next

                    .Rows("1:1").Font.FontStyle = "Bold"
                    .Rows("1:1").Font.Size = 10
                    ' The ranges "2:1" through "4:1" cover rows 1 to 2 up to rows 1 to 4, so rows
                    ' 1 to 4, including the header row, end up bold at size 10.
                    .Rows("2:1").Font.FontStyle = "Bold"
                    .Rows("2:1").Font.Size = 10
                    .Rows("3:1").Font.FontStyle = "Bold"
                    .Rows("3:1").Font.Size = 10
                    .Rows("4:1").Font.FontStyle = "Bold"
                    .Rows("4:1").Font.Size = 10
                    .Cells.Columns.AutoFit()

                    .Cells.Select()
                    .Cells.EntireColumn.AutoFit()
                    .Cells(1, 1).Select()

                End With

            Catch ex As Exception
                MsgBox(Err.Description)
            End Try
        End With
    End Sub

   
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Starts from the first row.
        Search(0)
    End Sub

    Private Sub BtnNextSrch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnNextSrch.Click
        ' Without a current row there is nothing to continue from. Because the search restarts at
        ' the next row, a second match in the same row is never found.
        If RptView.CurrentRow Is Nothing Then Exit Sub
        Search(RptView.CurrentRow.Index + 1)
    End Sub

    ' CSV of the grid with the Excel export's columns (0 to Totcols - 1), written to
    ' StartupPath/CSV/<form class>.csv.
    Private Sub BtnCsv_Click(ByVal sender As Object, ByVal e As EventArgs)
        WriteGridCsv(RptView, Totcols, Me.GetType().Name)
    End Sub
End Class
