' Builds a bill-wise GST sales register for the chosen date range in a grid, then lets the user
' export that grid to Excel or print a Crystal report. Load_Details first reads the tax rates for
' the range and creates one taxable column per rate, plus a tax column for each non-zero rate. It
' then walks the detail rows grouped by bill id, writing one grid row per bill and a final total
' row marked with "*". The Excel export reads back the grid and Totcols, so Generate must run
' before exporting. Printing runs its own server query and does not use the grid.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Public Class VatSalesRegBillwise
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Dim m_Dt As New DataTable
    Dim Tadd As Double
    Dim Tless As Double
    Dim Slno As Double
    Dim Tadj As Double
    ''' <summary>
    ''' Column count of m_Dt after Load_Details: the rate columns plus seven fixed ones, so index
    ''' Totcols-1 is s_flg and Totcols-2 is Net.
    ''' </summary>
    Dim Totcols As Int32
    Dim Tcoi As Double
    Public Sub Clearall()

        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today

    End Sub
    Private Sub SalesJournal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Clearall()

    End Sub
    Public Sub Load_Details()

        Dim dtVat As New DataTable
        Dim Tcess As Double
        Dim Troundoff As Double
        Dim Tcol As Int32
        Dim Tstr As String
        Dim billdt As String
        Dim billno As String
        Dim Tbilldt As String
        Dim Gstnno As String
        Dim Trno As Int32
        Dim VatArr() As String
        Dim GstArr() As String
        Dim FirstRowFlg As Boolean
        Dim Colhdg As String
        Dim Tgross As Double
        Dim Masterid As Double
        Dim Tbillamt As Double
        Dim VatVal() As Double
        Dim Trunval As String
        Dim tottaxable() As Double
        Dim tottax() As Double
        Dim ttottaxable() As Double
        Dim ttottax() As Double
        Dim Ccol As Int32
        Dim Trow As Int32
        Totcols = 0
        billdt = ""
        Gstnno = ""
        Trunval = ""
        ' A fresh table on each run keeps rate columns from an earlier date range from carrying
        ' over.
        m_Dt = New DataTable
        m_Dt.Clear()
        ' Dates go to the query as yyyy-MM-dd, and each returned row supplies one tax rate in
        ' sd_txper.
        Csrdatafn.GetGstSalehead(Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), "", dtVat)
        If dtVat.Rows.Count < 1 Then
            MsgBox("No records found")
            Exit Sub
        End If

        ' The arrays are sized one past the row count because Trno is incremented before use, so
        ' slots run from 1 to Trno and slot 0 stays unused.
        ReDim VatVal(dtVat.Rows.Count)
        ReDim VatArr(dtVat.Rows.Count)
        ReDim GstArr(dtVat.Rows.Count)
        m_Dt.Columns.Add(New DataColumn("Slno", GetType(System.String)))
        m_Dt.Columns.Add(New DataColumn("Date", GetType(System.String)))
        m_Dt.Columns.Add(New DataColumn("BillNo", GetType(System.String)))
        m_Dt.Columns.Add(New DataColumn("Party", GetType(System.String)))
        m_Dt.Columns.Add(New DataColumn("TIN", GetType(System.String)))
        For Each r As DataRow In dtVat.Rows
            ' For example, rate 5 yields Sale_5 and Gst_5, while rate 0 yields only Sale_0 and
            ' leaves its GstArr slot empty. That is why the later loops check VatVal before
            ' writing a Gst column.
            Colhdg = "Sale_" & Trim(Rnull(r("sd_txper")))
            m_Dt.Columns.Add(New DataColumn(Colhdg, GetType(System.String)))
            Totcols = Totcols + 1
            Trno += 1
            VatArr(Trno) = Colhdg
            VatVal(Trno) = Rnull(r("sd_txper"))
            If Rnull(r("sd_txper")) <> 0 Then
                Colhdg = "Gst_" & Trim(Rnull(r("sd_txper")))
                Totcols = Totcols + 1
                GstArr(Trno) = Colhdg
                m_Dt.Columns.Add(New DataColumn(Colhdg, GetType(System.String)))
            End If
        Next
        ReDim tottaxable(Trno)
        ReDim tottax(Trno)
        ReDim ttottaxable(Trno)
        ReDim ttottax(Trno)
        For Tcol = 1 To Trno
            tottaxable(Trno) = 0
            ttottaxable(Trno) = 0
            ttottax(Trno) = 0
            tottax(Trno) = 0
        Next
        m_Dt.Columns.Add(New DataColumn("Net", GetType(System.String)))
        m_Dt.Columns.Add(New DataColumn("s_flg", GetType(System.String)))
        ' Adds the five leading columns plus Net and s_flg; with rates 0 and 5 there are three
        ' rate columns, so Totcols becomes 10.
        Totcols = Totcols + 7
        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0
        Masterid = 0
        billno = ""
        Tbilldt = ""
        FirstRowFlg = False
        ' Reuses dtVat for the detail lines. Grouping relies on rows with the same sh_id arriving
        ' next to each other; otherwise one bill would appear as several rows.
        Csrdatafn.GetvatSalesregDet(Format(CDate(DtpFr.Value), "yyyy-MM-dd"), Format(CDate(DtpTo.Value), "yyyy-MM-dd"), dtVat)

        For Each r As DataRow In dtVat.Rows
            ' A change of sh_id means the previous bill is complete. FirstRowFlg stops a flush
            ' before any bill has been read.
            If Masterid <> Rnull(r("sh_id")) And FirstRowFlg = True Then
                Slno = Slno + 1
                ' The argument order places sh_name under Party and cu_tin under TIN.
                m_Dt.Rows.Add(Slno, billdt, billno, Gstnno, Trunval)
                Tstr = ""
                Tgross = 0
                For Tcol = 1 To Trno
                    ' Slno counts the rows added so far, so Slno - 1 is the zero-based index of
                    ' the row just added.
                    m_Dt.Rows(Slno - 1)(VatArr(Tcol)) = TransformN(tottaxable(Tcol), 12, m_IDecpos)
                    If VatVal(Tcol) <> 0 Then
                        m_Dt.Rows(Slno - 1)(GstArr(Tcol)) = TransformN(tottax(Tcol), 12, m_IDecpos)
                    End If
                    ' Net for a bill is taxable plus tax summed over all rates. The per-bill
                    ' values are added to the grand totals and then cleared for the next bill.
                    Tgross += tottax(Tcol)
                    Tgross += tottaxable(Tcol)
                    ttottax(Tcol) += tottax(Tcol)
                    ttottaxable(Tcol) += tottaxable(Tcol)
                    tottax(Tcol) = 0
                    tottaxable(Tcol) = 0
                Next

                m_Dt.Rows(Slno - 1)("Net") = TransformN(Tgross, 12, m_IDecpos)
                m_Dt.AcceptChanges()

                Tadd = Tadd + Tbillamt
                Tless = Tless + Troundoff
                Tcoi = Tcoi + Tcess
                billno = ""
                Tbilldt = ""
            End If
            ' Header fields are held here until the next bill starts or the loop ends, when they
            ' are written out.
            Masterid = Rnull(r("sh_id"))
            FirstRowFlg = True
            billdt = Format(rNullD(r("sh_dt")), "dd/MM/yyyy")
            billno = Trim(RnullS(r("sh_no")))
            Trunval = Trim(RnullS(r("cu_tin")))
            Gstnno = Trim(RnullS(r("sh_name")))
            For Tcol = 1 To Trno
                ' Each detail line fills the slot whose rate matches its sd_txper. It is an
                ' assignment, so a later line of the same bill at the same rate replaces the
                ' earlier value.
                If VatVal(Tcol) = Rnull(r("sd_txper")) Then
                    tottaxable(Tcol) = Rnull(r("sd_amt"))
                    tottax(Tcol) = Rnull(r("sd_tax"))
                End If
            Next
            Tcess = Rnull(r("sh_coi"))

        Next

        ' The loop only writes a bill when the next one begins, so the last bill is written here.
        ' If there were no detail rows, this still adds one row with blank text and zero amounts.
        Slno = Slno + 1
        m_Dt.Rows.Add(Slno, billdt, billno, Gstnno, Trunval)
        Tstr = ""
        Tgross = 0
        For Tcol = 1 To Trno

            m_Dt.Rows(Slno - 1)(VatArr(Tcol)) = TransformN(tottaxable(Tcol), 12, m_IDecpos)
            If VatVal(Tcol) <> 0 Then
                m_Dt.Rows(Slno - 1)(GstArr(Tcol)) = TransformN(tottax(Tcol), 12, m_IDecpos)
            End If
            Tgross += tottax(Tcol)
            Tgross += tottaxable(Tcol)
            ttottax(Tcol) += tottax(Tcol)
            ttottaxable(Tcol) += tottaxable(Tcol)
            tottax(Tcol) = 0
            tottaxable(Tcol) = 0
        Next

        m_Dt.Rows(Slno - 1)("Net") = TransformN(Tgross, 12, m_IDecpos)
        m_Dt.AcceptChanges()

        Tadd = Tadd + Tbillamt
        Tless = Tless + Troundoff
        Tcoi = Tcoi + Tcess
        ' The total row is added before Slno is incremented, so Slno - 1 then points at it.
        m_Dt.Rows.Add("", "Total", "", "", "")
        Slno = Slno + 1
        Tgross = 0

        For Tcol = 1 To Trno
            m_Dt.Rows(Slno - 1)(VatArr(Tcol)) = TransformN(ttottaxable(Tcol), 12, m_IDecpos)
            If VatVal(Tcol) <> 0 Then
                m_Dt.Rows(Slno - 1)(GstArr(Tcol)) = TransformN(ttottax(Tcol), 12, m_IDecpos)
            End If
            Tgross += ttottax(Tcol)
            Tgross += ttottaxable(Tcol)
            ttottax(Tcol) = 0

            ttottaxable(Tcol) = 0
        Next
        m_Dt.Rows(Slno - 1)("Net") = TransformN(Tgross, 12, m_IDecpos)
        ' The marker lets the Excel export find the total row and make it bold.
        m_Dt.Rows(Slno - 1)("s_flg") = "*"
        m_Dt.AcceptChanges()
        Tadd = Tadd + Tbillamt
        Tless = Tless + Troundoff
        Tcoi = Tcoi + Tcess
        RptView.DataSource = m_Dt
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' s_flg is only a marker, so it is hidden from the user.
        RptView.Columns("s_flg").Visible = False
        With RptView.Columns
            ' The loop stops at Totcols - 2, the Net column, so s_flg gets no number format.
            For Ccol = (Totcols - 7) To Totcols - 2
                .Item(Ccol).HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item(Ccol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item(Ccol).DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
            Next
        End With

        ' The outer loop runs once; it colours and bolds the total row from column 1 through Net.
        For Trow = 1 To 1
            For Tcol = 1 To Totcols - 2
                RptView.Rows(Slno - 1).Cells(Tcol).Style.BackColor = Color.SteelBlue
                RptView.Rows(Slno - 1).Cells(Tcol).Style.ForeColor = Color.White
                RptView.Rows(Slno - 1).Cells(Tcol).Style.Font = New Font(RptView.Font, FontStyle.Bold)
            Next
        Next

    End Sub
    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        ' Disabling the button stops a second run while one is in progress; Finally re-enables it
        ' even if Load_Details throws.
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

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Clearall()

    End Sub
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click

        ' Excel is made visible and never quit, so the workbook stays open for the user.
        Dim XlA As Excel.Application = New Excel.Application
        Dim xlwbk As Excel.Workbook
        Dim xlwks As Excel.Worksheet
        Dim i As Integer
        Dim R As Integer
        Dim n As Short
        Dim m As Short

        Try
            xlwbk = XlA.Workbooks.Add
            xlwks = xlwbk.Worksheets(1)
            XlA.Visible = True

            ' n is the last grid row index and m is the last column index, which is the hidden
            ' s_flg column.
            n = RptView.RowCount - 1
            m = Totcols - 1
            With xlwks
                .Cells.Select()
                .Cells.Delete()
                .Cells(1, 1).value = m_sFirm
                .Cells(2, 1).value = m_sFirmAdd
                .Cells(3, 1).value = "Taxwise Sales Register From " & Format(DtpFr.Value, "dd-MM-yyyy") & " " & "To" & " " & Format(DtpTo.Value, "dd-MM-yyyy")
            End With

            For i = 0 To m
                ' Skips the s_flg column so the marker does not appear in the sheet.
                If i <> Totcols - 1 Then
                    xlwks.Cells(4, i + 1).Value = RptView.Columns(i).HeaderText
                End If
            Next
            ' Grid row R goes to sheet row R + 5, below the firm name, address, title and header
            ' rows.
            For R = 0 To n
                For i = 0 To m
                    If i <> Totcols - 1 Then
                        xlwks.Cells(R + (5), i + 1).value = RptView.Rows(R).Cells(i).Value
                    End If
                Next
                ' Rows carrying the "*" marker, that is the total row, are bolded in the sheet.
                If RnullS(RptView.Rows(R).Cells(Totcols - 1).Value) = "*" Then
                    xlwks.Rows(R + (5)).Font.FontStyle = "Bold"
                End If
            Next
            xlwks.Rows("1:1").Font.FontStyle = "Bold"
            xlwks.Rows("1:1").Font.Size = 10
            xlwks.Rows("2:1").Font.FontStyle = "Bold"
            xlwks.Rows("2:1").Font.Size = 10
            xlwks.Rows("3:1").Font.FontStyle = "Bold"
            xlwks.Rows("3:1").Font.Size = 10
            xlwks.Rows("4:1").Font.FontStyle = "Bold"
            xlwks.Rows("4:1").Font.Size = 10
            xlwks.Cells.Columns.AutoFit()
            xlwks.Cells.Select()
            xlwks.Cells.EntireColumn.AutoFit()
            xlwks.Cells(1, 1).Select()
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            ' Only the reference is dropped; the Excel instance stays open with the data.
            XlA = Nothing
        End Try
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim Cserver As New ClassServer
        Dim DrpView As New Rpt_Viewer
        Dim Dtprd As New DataSet
        Dim Rptdoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim Tptdt As New DataTable
        ' Fetches its own data using the connection string, dates and branch code, so the printout
        ' does not depend on Generate having been run.
        Dtprd = Cserver.fvGetVatSaleregDetCRY(m_Constring, Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), m_BranchCode)
        Tptdt = Dtprd.Tables(0)
        ' The report file is loaded from the Reports folder under the application startup path.
        Rptdoc.Load(Application.StartupPath & "/Reports/VATSALESREGBILL.rpt")
        Rptdoc.SetDataSource(Tptdt)
        Rptdoc.SetParameterValue("firm", Trim(m_sFirm))
        Rptdoc.SetParameterValue("Hdg", "Gst sales Register from" & " " & Trim(DtpFr.Text) & " " & "To" & " " & Trim(DtpTo.Text))
        DrpView.CrptV.ReportSource = Rptdoc
        DrpView.Show()

    End Sub
End Class
