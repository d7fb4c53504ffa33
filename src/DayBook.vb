' Builds a day book report for a date range and branch, shows it in RptView and can copy it to
' Excel. CmdDown_Click reads the opening balance and the ledger rows through DbService1. It folds
' them into string rows in m_Dt: opening balance, entries, narrations and remarks, then a closing
' balance and totals for each date. DisplayOrder binds m_Dt and formats the grid, and Calc_Total
' highlights the summary rows flagged "*". Pressing Enter on an entry row opens that voucher's
' form and saves the row in Zflg; the next form KeyDown rebuilds the report and goes back to that
' row.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports System.Data.OleDb

Public Class DayBook
''' <summary>
''' Source of both queries in CmdDown_Click: the opening balance and the day-book rows.
''' </summary>
Dim DbService1 As New ClassServer
    ''' <summary>
    ''' CmdDown_Click replaces this table on every run, so DisplayOrder must rebind it to RptView
    ''' each time.
    ''' </summary>
    Dim m_Dt As New DataTable
    Dim ProdDt As New DataTable
    ''' <summary>
    ''' Range of the last load; the Excel title uses these, not the current picker values.
    ''' </summary>
    Dim Dtf, Dtt As Date
    ''' <summary>
    ''' Opb is the opening balance of the date being built; Trct and Tpay add up that date's cash
    ''' receipts and payments.
    ''' </summary>
    Dim Opb, Trct, Tpay As Double
    ''' <summary>
    ''' Date of the previous ledger row; a change in it marks the end of a day's block.
    ''' </summary>
    Dim Pdat As Date
    Dim Clb As Double
    Dim Brdata As New ClassBrmas
    Dim BrdataFn As New ClassBrmasFn
    ''' <summary>
    ''' Grid row index of the voucher opened from RptView_KeyDown; zero means nothing is pending, so
    ''' row 0 is never restored.
    ''' </summary>
    Dim Zflg As Double

    ''' <summary>
    ''' Turns validation off first so a control that fails validation cannot block the close, then
    ''' disposes the form.
    ''' </summary>
    Private Sub SpRct_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' A pending Zflg means a voucher form was opened from the grid. The report is rebuilt to show
    ''' any edits, and the cursor goes back to column 1 of the saved row.
    ''' </summary>
    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If Zflg <> 0 Then
            CmdDown_Click(Me, e)
            ' The saved row is restored only if the rebuilt report still has that many rows.
            If CInt(Zflg) < RptView.Rows.Count Then
                RptView.CurrentCell = RptView.Rows(CInt(Zflg)).Cells(1)
            End If
            Zflg = 0
        End If

        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do you want exit  ", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Styles the grid and does no totalling. Each row whose column index 8 (s_flg, the ninth
    ''' column added in CmdDown_Click) holds "*" gets white bold text on steel blue in its first
    ''' eight columns.
    ''' </summary>
    Private Sub Calc_Total()
        For I As Integer = 0 To RptView.Rows.Count - 1
            If RnullS(RptView.Item(8, I).Value) = "*" Then
                For J As Integer = 0 To 7 Step 1
                    RptView.Rows(I).Cells(J).Style.BackColor = Color.SteelBlue
                    RptView.Rows(I).Cells(J).Style.ForeColor = Color.White
                    RptView.Rows(I).Cells(J).Style.Font = New Font(RptView.Font, FontStyle.Bold)
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Replaces a typed semicolon, so the character is kept out of the form's input.
    ''' </summary>
    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If (e.KeyChar) = ";" Then
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Starts from the default branch. Only with branch accounting on are the branch controls shown
    ''' and the branch name looked up. Both date pickers start at today.
    ''' </summary>
    Private Sub SpRct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtBc.Text = m_Sysc.DefaultBranch
        If m_Sysc.BranchAccounting = True Then
            LblBc.Visible = True : txtBc.Visible = True : lblbr.Visible = True
            BrdataFn.GetBrmas(txtBc.Text, Brdata, DbService1)
            If (Brdata.BrExists) Then
                LblBc.Text = Brdata.Brnm
            End If
        End If
        MskDtf.Text = CStr(Date.Today)
        MskDtt.Text = CStr(Date.Today)
    End Sub

    ''' <summary>
    ''' Binds m_Dt and sets the width, caption, order and alignment of each column by name. The
    ''' names must match those added in CmdDown_Click or the lookup throws. s_flg, s_VOU and s_VTYP
    ''' stay hidden; they carry the highlight flag and the voucher keys read by Calc_Total and
    ''' RptView_KeyDown.
    ''' </summary>
    Private Sub DisplayOrder()
        RptView.DataSource = m_Dt
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        RptView.ReadOnly = True
        With RptView.Columns
            .Item("s_dt").Width = 80
            .Item("s_dt").HeaderText = "Date"
            .Item("s_dt").DisplayIndex = 0
            .Item("s_dt").ReadOnly = True
            .Item("s_no").Width = 90
            .Item("s_no").HeaderText = "Vou.No."
            .Item("s_no").DisplayIndex = 1
            .Item("s_no").ReadOnly = True
            .Item("s_ref").Width = 100
            .Item("s_ref").HeaderText = "Ref.No"
            .Item("s_ref").DisplayIndex = 2
            .Item("s_ref").ReadOnly = True
            .Item("s_des").Width = 475
            .Item("s_des").HeaderText = "Particulars"
            .Item("s_des").DisplayIndex = 3
            .Item("s_des").ReadOnly = True
            .Item("s_rct").Width = 100
            .Item("s_rct").HeaderText = "Receipt"
            .Item("s_rct").DisplayIndex = 4
            .Item("s_rct").ReadOnly = True
            .Item("s_rct").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_rct").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_rct").DefaultCellStyle.Format = "N" + LTrim(Str(m_IDecpos))
            .Item("s_pay").Width = 100
            .Item("s_pay").HeaderText = "Payment"
            .Item("s_pay").DisplayIndex = 5
            .Item("s_pay").ReadOnly = True
            .Item("s_pay").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_pay").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_pay").DefaultCellStyle.Format = "N" + LTrim(Str(m_IDecpos))
            .Item("s_dr").Width = 100
            .Item("s_dr").HeaderText = "Debit"
            .Item("s_dr").DisplayIndex = 6
            .Item("s_dr").ReadOnly = True
            .Item("s_dr").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_dr").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_dr").DefaultCellStyle.Format = "N" + LTrim(Str(m_IDecpos))
            .Item("s_cr").Width = 100
            .Item("s_cr").HeaderText = "Credit"
            .Item("s_cr").DisplayIndex = 7
            .Item("s_cr").ReadOnly = True
            .Item("s_cr").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_cr").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_cr").DefaultCellStyle.Format = "N" + LTrim(Str(m_IDecpos))
            .Item("s_flg").DisplayIndex = 8
            .Item("s_flg").Visible = False
            .Item("s_VOU").DisplayIndex = 9
            .Item("s_VOU").Visible = False
            .Item("s_VTYP").DisplayIndex = 10
            .Item("s_VTYP").Visible = False
        End With
        ' Runs after binding because styles go on grid rows, which exist only once the data source
        ' is set.
        Calc_Total()
        RptView.Focus()
    End Sub
    ''' <summary>
    ''' Walks the ledger rows in the order the query returns them and writes date blocks into m_Dt.
    ''' For each date: an opening row, then each entry row with an optional remark row. Each
    ''' voucher's narration follows its last entry. The block ends with Closing Balance and Total
    ''' rows. Only cash entries (ctyp 0) move the balance.
    ''' </summary>
    Private Sub CmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDown.Click

        Dim ds1 As New DataSet
        Dim dt As DataTable
        Dim nar1, refn2 As String
        Dim Tdr, Tcr, dr, cr As Double
        Dim Iamt, Idsm As Double
        nar1 = "" : refn2 = "" : Tdr = 0 : Tcr = 0 : dr = 0 : cr = 0
        Dtf = MskDtf.Value
        ' The dates go to the queries as yyyy-MM-dd strings; fvGetOpb gets that string converted
        ' back to a Date.
        Dim sDtf As String = Format(Dtf, "yyyy-MM-dd").ToString
        Dtt = MskDtt.Value
        Dim sDtt As String = Format(Dtt, "yyyy-MM-dd").ToString
        ' Seeding Pdat with the start date stops the first row of that date from triggering a day
        ' break.
        Pdat = Dtf
        Tpay = 0 : Trct = 0
        m_Dt.Clear()
        Try
            ' Every column is a string; the amounts are already formatted by TransformN before
            ' they are stored.
            m_Dt = New DataTable
            m_Dt.Columns.Add(New DataColumn("s_dt", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_no", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_ref", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_des", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_rct", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_pay", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_dr", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_cr", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_flg", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_VOU", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_VTYP", GetType(String)))

            ds1 = DbService1.fvGetOpb(m_AcConstring, CDate(sDtf), txtBc.Text)
            ' No opening balance row returned means the day starts at zero.
            If (ds1.Tables(0).Rows.Count > 0) Then
                Opb = rnull(ds1.Tables(0).Rows(0).Item("opb"))
            Else
                Opb = 0
            End If

            ' The ninth value "*" flags the row for highlighting; values not given leave the later
            ' columns empty.
            m_Dt.Rows.Add(Format(Dtf, "dd/MM/yyyy"), "", "", "Opening Balance", TransformN(Opb, 12, m_IDecpos, False), "", "", "", "*")
            ds1 = DbService1.fvGetDayBook4(m_AcConstring, sDtf, sDtt, txtBc.Text, m_Sysc.CashCode)

            dt = ds1.Tables(0)
            For Each dr1 As DataRow In dt.Rows
                ' Closes the previous date only if its four totals sum to something other than
                ' zero. A date whose totals sum to zero gets no closing block, and its rows run on
                ' into the next date's block.
                If (Pdat <> dr1.Item("le_dt")) And (Tpay + Trct + Tdr + Tcr <> 0) Then
                    ' Example: opening 1000, receipts 500, payments 200 give a closing of 1300.
                    ' The Total row then shows 1500 under Receipt (Trct+Opb) and 1500 under
                    ' Payment (Clb+Tpay), so both sides balance, and 1300 opens the next date.
                    Clb = Opb + Trct - Tpay

                    m_Dt.Rows.Add("", "", "", "Closing Balance", "", TransformN(Clb, 12, m_IDecpos, False), "", "", "*")
                    m_Dt.Rows.Add("", "", "", "Total", TransformN(Trct + Opb, 12, m_IDecpos, False), TransformN(Clb + Tpay, 12, m_IDecpos, False), TransformN(Tdr, 13, m_IDecpos, False), TransformN(Tcr, 13, m_IDecpos, False), "*")

                    Opb = Clb
                    Trct = 0 : Tpay = 0 : Tcr = 0 : Tdr = 0

                    m_Dt.Rows.Add(Format(dr1.Item("le_dt"), "dd/MM/yyyy"), "", "", "Opening Balance", TransformN(Opb, 12, m_IDecpos, False), "", "", "", "*")
                End If
                Pdat = dr1.Item("le_dt")
                ' Cash entries (ctyp 0) go to Receipt or Payment, with le_tc "1" as a payment.
                ' Other entries go to Debit or Credit, with "1" as a debit. Tdr and Tcr are shown
                ' in the totals but never change the balance.
                If rnull(dr1.Item("ctyp")) = 0 Then
                    If RnullS(dr1.Item("le_tc")) = "1" Then

                        Tpay = Tpay + rnull(dr1.Item("le_amt"))
                        Idsm = rnull(dr1.Item("le_amt")) : Iamt = 0
                    Else
                        Trct = Trct + rnull(dr1.Item("le_amt"))
                        Iamt = rnull(dr1.Item("le_amt")) : Idsm = 0

                    End If

                    dr = 0
                    cr = 0
                Else
                    Iamt = 0
                    Idsm = 0
                    If RnullS(dr1.Item("le_tc")) = "1" Then
                        dr = rnull(dr1.Item("le_amt"))
                        Tdr = Tdr + dr
                        cr = 0
                    Else
                        cr = rnull(dr1.Item("le_amt"))
                        dr = 0
                        Tcr = Tcr + cr
                    End If

                End If
                ' Known type codes get a two-letter prefix; any other code, such as "RD", is shown
                ' as stored.
                Dim ltype As String = RnullS(dr1.Item("le_vtyp"))

                Select Case RnullS(dr1.Item("le_vtyp"))
                    Case "01"
                        ltype = "Rv"
                    Case "02"
                        ltype = "Sv"
                    Case "03"
                        ltype = "Pv"
                    Case "04"
                        ltype = "Pu"
                    Case "05"
                        ltype = "Jv"
                    Case "06"
                        ltype = "Pr"
                    Case "07"
                        ltype = "Sr"
                End Select

                ' A narration is written once per voucher: when the type-and-number key changes,
                ' the previous voucher's narration is added before the new entry.
                If (refn2 <> Trim(RnullS(dr1.Item("le_vtyp")) & RnullS(dr1.Item("le_vn")))) And (Len(Trim(nar1)) <> 0) Then

                    m_Dt.Rows.Add("", "", "", Proper(nar1))
                End If

                ' s_flg is empty, so entry rows are not highlighted. The raw voucher number and
                ' type go to the hidden columns for drill-down.
                m_Dt.Rows.Add(Format(dr1.Item("le_dt"), "dd/MM/yyyy"), ltype & " " & RnullS(dr1.Item("le_vn")), RnullS(dr1.Item("le_rn")), Proper(RnullS(dr1.Item("ac_nm"))), TransformN(Iamt, 12, m_IDecpos, False), TransformN(Idsm, 12, m_IDecpos, False), TransformN(dr, 13, m_IDecpos, False), TransformN(cr, 13, m_IDecpos, False), "", RnullS(dr1.Item("le_vn")), RnullS(dr1.Item("le_vTyp")))

                If (Len(Trim(RnullS(dr1.Item("le_rem")))) <> 0) Then

                    m_Dt.Rows.Add("", "", "", Proper(RnullS(dr1.Item("le_rem"))))
                End If
                ' Remembers this voucher's key and narration for the key-change test on the next
                ' row.
                refn2 = Trim(RnullS(dr1.Item("le_vtyp")) & RnullS(dr1.Item("le_vn")))
                nar1 = Trim(RnullS(dr1.Item("na_nar")))
            Next

            ' The last date is closed after the loop. With no ledger rows, Clb equals Opb and one
            ' closing block is still written.
            Clb = Opb + Trct - Tpay
            If (Len(Trim(nar1)) <> 0) Then

                m_Dt.Rows.Add("", "", "", Proper(nar1))
            End If

            m_Dt.Rows.Add("", "", "", "Closing Balance", "", TransformN(Clb, 12, m_IDecpos, False), "", "", "*")

            m_Dt.Rows.Add("", "", "", "Total", TransformN(Trct + Opb, 12, m_IDecpos, False), TransformN(Clb + Tpay, 12, m_IDecpos, False), TransformN(Tdr, 13, m_IDecpos, False), TransformN(Tcr, 13, m_IDecpos, False), "*")


            DisplayOrder()

        Catch ex As Exception
            ' On any error only the message is shown; m_Dt may be half built, and it stays unbound
            ' because DisplayOrder is skipped.
            MsgBox(Err.Description())
        End Try
    End Sub
    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Has no body; clicking Print does nothing.
    ''' </summary>
    Private Sub CmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPrint.Click

    End Sub

    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        ' Starts a new Excel instance through COM interop. The sheet is written while Excel is
        ' visible, and Excel is left open for the user.
        Dim objExcel As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass()
        Try
            ' creates new workbook and selects the first worksheet
            Dim objBk As Microsoft.Office.Interop.Excel.Workbook = objExcel.Workbooks.Add
            Dim objWs As Microsoft.Office.Interop.Excel.Worksheet = objBk.Worksheets.Item(1)

            ' shows Excel to user
            objExcel.Visible = True
            ' The counts are held as Int16, so a grid with more rows than Int16 can hold raises an
            ' overflow, which the Catch reports.
            Dim IRows As Int16 = CType(RptView.RowCount - 1, Int16)
            Dim ICols As Int16 = CType(RptView.Columns.Count - 1, Int16)

            With objWs
                Dim i, j As Integer
                .Cells.Select()
                .Cells.Delete()
                ' Rows 1 to 3 hold the firm name, the address and the title, row 4 the headers,
                ' and data starts at row 5. Only grid column 8 (s_flg) is skipped. Sheet column 9
                ' stays blank, and the hidden voucher columns still go to columns 10 and 11.
                .Cells(1, 1).value = m_sFirm
                .Cells(2, 1).value = m_sFirmAdd
                .Cells(3, 1).value = "Day Book From " & Format(Dtf, "dd-MM-yyyy") & " To " & Format(Dtt, "dd-MM-yyyy")
                For i = 0 To ICols Step 1
                    If (i <> 8) Then
                        .Cells(4, i + 1).Value = RptView.Columns(i).HeaderText
                    End If
                Next
                For i = 0 To IRows Step 1
                    For j = 0 To ICols Step 1
                        If (j <> 8) Then .Cells(i + 5, j + 1).value = RptView.Rows(i).Cells(j).Value
                    Next
                    ' Rows flagged "*" in the grid are bold in the sheet too.
                    If (RnullS(RptView.Rows(i).Cells(8).Value) = "*") Then
                        .Rows(i + 5).Font.FontStyle = "Bold"
                    End If
                Next

                'Format the heading rows as bold.
                .Rows("1:1").Font.FontStyle = "Bold"
                .Rows("1:1").Font.Size = 10

                ' An address such as "2:1" covers rows 1 through 2, so these calls together leave
                ' rows 1 to 4 bold at size 10.
                .Rows("2:1").Font.FontStyle = "Bold"
                .Rows("2:1").Font.Size = 10
                .Rows("3:1").Font.FontStyle = "Bold"
                .Rows("3:1").Font.Size = 10
                .Rows("4:1").Font.FontStyle = "Bold"
                .Rows("4:1").Font.Size = 10

                .Cells.Columns.AutoFit()
                .Cells.Select()
                .Cells.EntireColumn.AutoFit()
                .Cells((1), (1)).Select()
            End With
        Catch ex As Exception
            MsgBox(Err.Description())
        Finally
            ' Only drops this reference; Excel and its workbook stay open for the user.
            objExcel = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Enter on a row with a nonzero s_vou opens the form for that voucher type. Opening, closing,
    ''' total, narration and remark rows have an empty s_vou. The voucher number goes to the shared
    ''' M_Gvouno for the opened form, and the row index goes to Zflg so SpRct_KeyDown can restore
    ''' it. The codes "RD", "PD", "JD" and "SD" open the same forms as "01", "03", "05" and "07".
    ''' Any other code does nothing.
    ''' </summary>
    Private Sub RptView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RptView.KeyDown
        Dim lcd As String
        If (e.KeyCode = Keys.Enter) AndAlso RptView.CurrentRow IsNot Nothing Then
            If rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value) <> 0 Then
                lcd = RnullS(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vtyp").Value)
                If lcd = "01" Then
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = RptView.CurrentRow.Index
                    RctVou.Show()
                ElseIf lcd = "RD" Then
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = RptView.CurrentRow.Index
                    RctVou.Show()
                ElseIf lcd = "02" Then
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = RptView.CurrentRow.Index
                    SV.Show()
                ElseIf lcd = "03" Then
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = RptView.CurrentRow.Index
                    PayVou.Show()
                ElseIf lcd = "PD" Then
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = RptView.CurrentRow.Index
                    PayVou.Show()
                ElseIf lcd = "04" Then
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = RptView.CurrentRow.Index
                    PuVou.Show()
                ElseIf lcd = "05" Then
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = RptView.CurrentRow.Index
                    JV.Show()
                ElseIf lcd = "JD" Then
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = RptView.CurrentRow.Index
                    JV.Show()
                ElseIf lcd = "06" Then
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = RptView.CurrentRow.Index
                    PRVou.Show()
                ElseIf lcd = "07" Then
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = RptView.CurrentRow.Index
                    Srv.Show()
                ElseIf lcd = "SD" Then
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = RptView.CurrentRow.Index
                    Srv.Show()


                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Has no body; clicking cell content has no effect.
    ''' </summary>
    Private Sub RptView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles RptView.CellContentClick

    End Sub
End Class
