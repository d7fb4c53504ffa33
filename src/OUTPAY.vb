' A Windows Forms report of outstanding payable bills as on a chosen date, grouped by account,
' with subtotal rows, an optional grand total, and an export of the grid to Excel. Create_Ledger
' fetches rows through DbService1.fvGetAcpay, filters them by age and the unadjusted option, and
' fills m_Dt. It then calls DisplayOrder, which binds and lays out the grid and calls Calc_Total
' to colour the total rows. The running sums Tamt/Tout and Gamt/Gout are form fields shared by
' Create_Ledger and Code_Total, so Code_Total must run before the per-account sums are reset.
' Total rows carry "*" in the hidden s_flg column, which both the grid colouring and the Excel
' bolding test.
Option Explicit On

Imports Microsoft.Office.Interop
Imports System.Reflection
Imports System.Math
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Security.Cryptography

Public Class OUTPAY

    Private DbService1 As New ClassServer
    Private m_Dt As New DataTable
    Private ProdDt As New DataTable
    Private Acdata As New ClassAcmas
    Private AcdataFn As New ClassAcmasFn
    Private Brdata As New ClassBrmas
    Private BrdataFn As New ClassBrmasFn
    Private Dtf, Dtt As Date


    Private Pcod As String
    ''' <summary>
    ''' Tamt and Tout sum the current account's bill amount and outstanding balance. Gamt and Gout
    ''' sum the same two values over every row that passes the filters.
    ''' </summary>
    Private Opb, Tout, Tamt, Gout, Gamt As Double
    Private Pdat As Date
    ''' <summary>
    ''' When Zflg is not zero, the next form KeyDown reruns the report and puts the current cell on
    ''' row Zflg before clearing the flag.
    ''' </summary>
    Private Clb, Zflg As Double
    Dim m_Datatable As New DataTable
    Dim m_ColSelected As Integer
    Dim rowToSelect As DataGridViewRow
    Dim m_SetHeading As Boolean
    Dim M_Query As String
    Dim m_filterFld As String
    Dim m_sortFld As String
    Dim m_ColDetails As System.Array
    Dim m_Heading As String
    Dim m_Qry As String
    Dim m_RtnControl As Object
    Dim m_RtnCol As Short
    Public Property RtnControl() As Object
        Get
            RtnControl = m_RtnControl
        End Get
        Set(ByVal value As Object)
            m_RtnControl = value
        End Set
    End Property
    Private Property RtnColumn() As Short
        Get
            Return m_RtnCol
        End Get
        Set(ByVal value As Short)
            m_RtnCol = value
        End Set
    End Property

    Private Sub SpRct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Turning off auto-validation first stops the Validating handlers of TxtCode and txtBc
        ' from cancelling focus changes while the form closes and disposes, even if they hold an
        ' unknown code.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub

    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If Zflg <> CDbl(0) Then
            CmdDown_Click(Me, e)
            RptView.CurrentCell = RptView.Rows(CInt(Zflg)).Cells(1)
            Zflg = 0
        End If
        ' Escape unbinds the grid and empties the account code so a new one can be entered.
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            Application.DoEvents()
            RptView.DataSource = Nothing
            RptView.Refresh()
            TxtCode.Text = ""
            TxtCode.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, no totals are computed here. Rows whose hidden s_flg is "*" are painted
    ''' white on steel blue, for column indexes 0 to 8 of the ten bound columns.
    ''' </summary>
    Private Sub Calc_Total()
        Dim I, J As Integer
        For I = 0 To Me.RptView.Rows.Count - 1

            If RnullS(RptView.Rows(I).Cells("s_flg").Value) = "*" Then
                For J = 0 To 8
                    RptView.Rows(I).Cells(J).Style.BackColor = Color.SteelBlue
                    RptView.Rows(I).Cells(J).Style.ForeColor = Color.White
                Next J
            End If
        Next I
    End Sub
    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' A semicolon reaching this handler is replaced with Chr(0), so it is never entered.
        If CType(e.KeyChar, String) = ";" Then e.KeyChar = Chr(0)
    End Sub

    ''' <summary>
    ''' DoubleBuffered is protected on Control, so it is set through reflection with the NonPublic
    ''' and Instance binding flags.
    ''' </summary>
    Public Shared Sub SetDoubleBuffered(ByVal control As System.Windows.Forms.Control)
        GetType(System.Windows.Forms.Control).InvokeMember("DoubleBuffered", _
        Reflection.BindingFlags.SetProperty Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic, _
        Nothing, control, New Object() {True})
    End Sub

    Private Sub SpRct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblBc.Text = ""

        Zflg = 0
        ' The branch starts at the system default, and its name is looked up only when branch
        ' accounting is on. The to-date defaults to today.
        txtBc.Text = m_Sysc.DefaultBranch
        If m_Sysc.BranchAccounting = True Then
            LblBc.Visible = True
            txtBc.Visible = True
            lblbr.Visible = True

            BrdataFn.GetBrmas(txtBc.Text, Brdata, DbService1)
            If Brdata.BrExists Then LblBc.Text = Brdata.Brnm
        End If
        MskDtt.Text = Date.Today
    End Sub
    Private Sub DisplayOrder()
        RptView.EnableHeadersVisualStyles = False
        ' Amount and Balance are right-aligned in header and cells. s_flg, s_vtyp and s_vou stay
        ' bound but hidden, so Calc_Total and the Excel export can still read them.
        RptView.DataSource = m_Dt
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        RptView.ReadOnly = True
        With RptView.Columns
            .Item("Code").Width = 100
            .Item("Code").HeaderText = "Code"
            .Item("Code").DisplayIndex = 0

            .Item("Party").Width = 400
            .Item("Party").HeaderText = "Party"
            .Item("Party").DisplayIndex = 1

            .Item("Billno").Width = 100
            .Item("Billno").HeaderText = "Billno"
            .Item("Billno").DisplayIndex = 2

            .Item("Date").Width = 100
            .Item("Date").HeaderText = "Date"
            .Item("Date").DisplayIndex = 3
            .Item("Date").ReadOnly = True

            .Item("Amount").Width = 130
            .Item("Amount").HeaderText = "Amount"
            .Item("Amount").DisplayIndex = 4
            .Item("Amount").ReadOnly = True
            .Item("Amount").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("Amount").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("Amount").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            .Item("Balance").Width = 130
            .Item("Balance").HeaderText = "Balance"
            .Item("Balance").DisplayIndex = 5
            .Item("Balance").ReadOnly = True
            .Item("Balance").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("Balance").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("Balance").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            .Item("s_flg").DisplayIndex = 6
            .Item("s_flg").Visible = False
            .Item("s_vtyp").DisplayIndex = 7
            .Item("s_vtyp").Visible = False
            .Item("s_vou").DisplayIndex = 8
            .Item("s_vou").Visible = False
        End With
        Calc_Total()
    End Sub
    ''' <summary>
    ''' Rebuilds m_Dt from scratch on every run. Pcod holds the previous row's account code, and the
    ''' report groups consecutive rows with the same code. If an account reappears after another
    ''' account, it starts a new group with its own header and total.
    ''' </summary>
    Public Sub Create_Ledger()
        Dim dt As DataTable = New DataTable()
        Dim ds As DataSet
        Dim itm As String
        Dim dtLedger As DataTable
        Dim rcnt As Double
        Dim dss As DataSet

        Dim Acnm As String

        ds = New DataSet
        dss = New DataSet
        dtLedger = New DataTable

        Acnm = ""
        Pcod = ""
        itm = ""
        Dtt = MskDtt.Value
        Dim sDtt As String = Format(Dtt, "yyyy-MM-dd").ToString
        Pdat = Dtf
        Gamt = 0
        Gout = 0
        Tout = 0
        Tamt = 0
        m_Dt.Clear()
        Try
            m_Dt = New DataTable
            m_Dt.Columns.Add(New DataColumn("Code", GetType(System.String)))
            m_Dt.Columns.Add(New DataColumn("Party", GetType(System.String)))
            m_Dt.Columns.Add(New DataColumn("Billno", GetType(System.String)))
            m_Dt.Columns.Add(New DataColumn("Date", GetType(System.String)))
            m_Dt.Columns.Add(New DataColumn("Amount", GetType(System.String)))
            m_Dt.Columns.Add(New DataColumn("Balance", GetType(System.String)))
            m_Dt.Columns.Add(New DataColumn("Days", GetType(System.String)))
            m_Dt.Columns.Add(New DataColumn("s_flg", GetType(System.String)))
            m_Dt.Columns.Add(New DataColumn("s_vtyp", GetType(System.String)))
            m_Dt.Columns.Add(New DataColumn("s_vou", GetType(System.String)))

            ' The last argument is "O" when OptBill is checked, otherwise "L". The as-on date is
            ' passed as yyyy-MM-dd, and the branch is trimmed.
            ds = DbService1.fvGetAcpay((m_AcConstring), (sDtt), Trim(txtBc.Text), (TxtCode.Text), IIf(OptBill.Checked, "O", "L"))
            dtLedger = ds.Tables(0)

            For Each dbrow As DataRow In dtLedger.Rows

                ' With ChkUnadj unchecked, rows whose tc is "2" are skipped entirely and add
                ' nothing to any total.
                If ChkUnadj.Checked = False Then
                    If Trim(RnullS(dbrow("tc"))) = "2" Then GoTo Getnext
                End If
                ' rcnt is the bill's age in days at the as-on date. For example, a bill of 1 Mar
                ' on an as-on date of 31 Mar gives 30, and with Txtnod "45" it is skipped. An
                ' empty Txtnod gives Val 0, which keeps every bill not dated after the as-on date.
                rcnt = DateDiff(DateInterval.Day, CDate(dbrow("bdate")), MskDtt.Value)
                If rcnt < Val(Txtnod.Text) Then GoTo Getnext

                ' Pcod starts empty, so the first row always opens a group. The previous account's
                ' subtotal is written only when its outstanding Tout is non-zero. Only a group's
                ' first row shows the code and name; later rows leave both blank.
                If Pcod <> Trim(RnullS(dbrow("ac_cod"))) Then

                    If Tout <> CDbl(0) Then
                        Code_Total()
                    End If
                    Tout = 0
                    Tamt = 0
                    itm = Trim(RnullS(dbrow("ac_nm"))) & " " & Trim(RnullS(dbrow("ac_pl")))
                    Acnm = Trim(RnullS(dbrow("ac_cod")))
                Else
                    itm = ""
                    Acnm = ""
                End If

                m_Dt.Rows.Add(Acnm, itm, RnullS(dbrow("billno")), Format((dbrow("bdate")), "dd/MM/yyyy"), TransformN(rnull(dbrow("le_amt")), 13, m_IDecpos, False, ""), TransformN(rnull(dbrow("amount")), 13, m_IDecpos, False, ""), rcnt, "", "", "")

                Pcod = Trim(RnullS(dbrow("ac_cod")))
                Tamt = Tamt + rnull(dbrow("le_amt"))
                Tout = Tout + rnull(dbrow("amount"))
                Gamt = Gamt + rnull(dbrow("le_amt"))
                Gout = Gout + rnull(dbrow("amount"))
Getnext:
            Next
            ' The last group's subtotal is added unconditionally, so an empty result still shows
            ' one Total row of zeros.
            Code_Total()

            ' The grand total appears only when earlier groups contributed outstanding amounts.
            ' For example, accounts with 100 and 50 outstanding give Tout 50 and Gout 150, so the
            ' row is added. With a single account Tout equals Gout, and the row is left out.
            If Tout <> Gout Then
                m_Dt.Rows.Add("G.Total", "", "", "", TransformN(Gamt, 13, m_IDecpos, False, ""), TransformN(Gout, 13, m_IDecpos, False, ""), "", "*")
            End If
            DisplayOrder()
            RptView.Focus()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Appends a subtotal from the current Tamt and Tout, marked "*" in s_flg. Days is left blank.
    ''' </summary>
    Private Sub Code_Total()
        m_Dt.Rows.Add("Total", "", "", "", TransformN(Tamt, 13, m_IDecpos, False, ""), TransformN(Tout, 13, m_IDecpos, False, ""), "", "*")
    End Sub
    Public Sub CmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDown.Click
        Call Create_Ledger()
    End Sub
    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub
    Private Sub CmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The export writes firm name, address and title in rows 1 to 3, headers in row 4, and grid
    ''' rows from row 5. Column indexes 0 to 7 are walked, but index 7 (s_flg) is skipped. This
    ''' exports Code through Days in data-table order, not display order.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim i, j As Integer, R, CL As Short
        Dim exlapp As New Excel.Application
        Try
            Dim objbook As Excel.Workbook = exlapp.Workbooks.Add
            Dim exlsheet As Excel.Worksheet = objbook.Worksheets(1)
            exlapp.Visible = True
            R = RptView.RowCount - 1
            CL = 7

            With exlsheet
                .Cells.Select()
                .Cells.Delete()
                .Cells(1, 1).value = m_sFirm
                .Cells(2, 1).value = m_sFirmAdd
                .Cells(3, 1).value = "Accounts Payable as on " & Format(Dtt, "dd-MM-yyyy")
                For j = 0 To CL
                    If j <> 7 Then
                        .Cells(4, j + 1).Value = RptView.Columns(j).HeaderText
                    End If
                Next
                For j = 0 To R
                    For i = 0 To CL
                        If i <> 7 Then
                            .Cells(j + 5, i + 1).value = RptView.Rows(j).Cells(i).Value
                        End If
                    Next i
                    ' A "*" in s_flg bolds the exported subtotal or grand-total row.
                    If RnullS(RptView.Rows(j).Cells(7).Value) = "*" Then
                        .Rows(j + 5).Font.FontStyle = "Bold"
                    End If
                Next j
                .Rows("1:1").Font.FontStyle = "Bold"
                .Rows("1:1").Font.Size = 10
                ' A range such as "2:1" spans rows 1 through 2. Together these lines set rows 1 to
                ' 4 bold at size 10.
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
            MsgBox(Err.Description, MsgBoxStyle.OkOnly)
        Finally
            ' Excel is left open and visible with the new workbook; only this reference is
            ' dropped.
            exlapp = Nothing
        End Try
    End Sub

    Private Sub TxtCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCode.GotFocus

    End Sub
    ''' <summary>
    ''' Escape closes the form, and backspace passes through. Enter, apostrophe, "[" and "#" are
    ''' also let through. Any other character is handed to m_ACSrch in LblError, and whatever
    ''' LblError then holds becomes the code. Tab and Enter are then sent to move on from the box.
    ''' </summary>
    Private Sub TxtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCode.KeyPress
        Try
            Dim iKeyAscii As Integer
            iKeyAscii = Asc(e.KeyChar.ToString)
            If iKeyAscii = System.Windows.Forms.Keys.Escape Then
                Me.Close()
                Exit Sub
            End If
            If iKeyAscii = 8 Then Exit Sub
            If Not iKeyAscii = 13 And Not iKeyAscii = 39 And Not iKeyAscii = 91 And Not iKeyAscii = 35 Then
                LblError.Text = e.KeyChar.ToString
                e.Handled = True
                Call m_ACSrch(LblError, "")
                TxtCode.Text = LblError.Text
                sender.text = LblError.Text
                Application.DoEvents()
                Me.Refresh()
                SendKeys.Send("{Tab}")
                SendKeys.Send("{ENTER}")
                LblError.Text = ""
            End If
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub
    Private Sub TxtCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TxtCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCode.Validating
        ' Moving to the date or branch fields skips the check, so the user can leave the code box
        ' even while it holds an unknown code.
        If Me.ActiveControl.Name = "MskDtf" Or Me.ActiveControl.Name = "MskDtt" Or Me.ActiveControl.Name = "txtBc" Then
            Exit Sub
        End If

        If Len(Trim(TxtCode.Text)) = 0 Then Exit Sub
        ' An empty code is accepted. A code not found by GetAcmas cancels the focus change, which
        ' keeps the user in the box.
        AcdataFn.GetAcmas(TxtCode.Text, Acdata)
        If Acdata.Acexists = False Then
            e.Cancel = True
            Exit Sub
        End If
        LblAcnm.Text = Acdata.Acnm & " " & Acdata.Acpl
    End Sub

    Private Sub TxtCode_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCode.TextChanged

    End Sub

    Private Sub RptView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RptView.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub txtBc_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBc.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F3 Then
            ' F3 hands the branch box to m_SrchBranch.
            Call m_SrchBranch(txtBc)
        End If
    End Sub

    Private Sub txtBc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBc.Validating
        If Len(Trim(txtBc.Text)) = 0 Then Exit Sub
        ' Same rule as the account code: blank passes, an unknown branch cancels the focus change,
        ' and a known one shows its name.
        BrdataFn.GetBrmas(txtBc.Text, Brdata, DbService1)
        If Brdata.BrExists = False Then e.Cancel = True : Exit Sub
        LblBc.Text = Brdata.Brnm
    End Sub
End Class
