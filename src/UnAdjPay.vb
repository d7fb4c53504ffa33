' Builds an unadjusted-payment report for a date range, branch and account code, and lets the user
' open the voucher behind any row. Create_Ledger fetches rows through DbService1.fvGetUNADJPAY,
' turns voucher type codes into short labels, adds a total row and calls DisplayOrder to bind and
' format the grid. Pressing Enter on a row sets M_Gvouno, opens the matching voucher screen and
' stores the row in Zflg, so the next key press on the form reloads the report. CmdExcel_Click
' copies the loaded grid into a new Excel sheet, using the Dtf and Dtt range set by the last
' Create_Ledger run.
Imports Microsoft.Office.Interop

Public Class UnAdjPay

#Region "GLOBAL DECLARATIONS"
    Private DbService1 As New ClassServer
    Private m_Dt As New DataTable
    Dim ProdDt As New DataTable
    Dim Acdata As New ClassAcmas
    Dim AcdataFn As New ClassAcmasFn
    Dim Brdata As New ClassBrmas
    Dim BrdataFn As New ClassBrmasFn
    ''' <summary>
    ''' Set only by Create_Ledger from the date pickers, and reused by the Excel title, so the title
    ''' shows the range of the last load, not the range currently in the pickers.
    ''' </summary>
    Dim Dtf As Date
    Dim Dtt As Date
    ''' <summary>
    ''' Create_Ledger resets Tpay to zero and adds each row's co_amt to it, then prints it in the
    ''' total row.
    ''' </summary>
    Dim Opb, Trct, Tpay As Double
    Dim Pdat As Date
    ''' <summary>
    ''' Zflg is -1 when no voucher screen is pending, otherwise the grid row index that
    ''' RptView_KeyDown opened.
    ''' </summary>
    Dim Clb, Zflg As Double
#End Region

#Region "PUBLIC"

    Dim m_Datatable As New DataTable
    Private m_ColSelected As Integer
    Private rowToSelect As DataGridViewRow
    Private m_SetHeading As Boolean
    Private M_Query As String
    Private m_filterFld As String
    Private m_sortFld As String
    Private m_ColDetails As Array
    Private m_Heading As String
    Private m_Qry As String
#End Region

#Region "PROPERTIES"
    Private m_RtnControl As Object
    Private m_RtnCol As Int16
    Public Property RtnControl() As Object
        Get
            Return m_RtnControl
        End Get
        Set(ByVal Value As Object)
            m_RtnControl = Value
        End Set
    End Property
    Private Property RtnColumn() As Int16
        Get
            Return m_RtnCol
        End Get
        Set(ByVal Value As Int16)
            m_RtnCol = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' AutoValidate is turned off first so that the Validating handlers of TxtCode and txtBc, which
    ''' cancel on an unknown code, cannot stop the form from closing.
    ''' </summary>
    Private Sub SpRct_FormClosing(sender As Object, e As Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub

    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Zflg is zero or more only after a voucher screen was opened from that row. The next key
        ' press rebuilds the report and puts the cursor back on that row, if it is still there.
        If Zflg >= 0 Then
            Call CmdDown_Click(Me, e)
            If Zflg < RptView.Rows.Count Then RptView.CurrentCell = RptView.Rows(Zflg).Cells(1)
            Zflg = -1
        End If
        ' Escape unbinds the grid and clears the account code, returning focus to TxtCode for a
        ' new query.
        If e.KeyCode = Keys.Escape Then
            Application.DoEvents()
            RptView.DataSource = Nothing
            RptView.Refresh()
            TxtCode.Text = ""
            TxtCode.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only colours the last grid row, which Create_Ledger always adds as the total row. It styles
    ''' cells 0 to 6 by collection index, not display order, so the grid needs at least seven
    ''' columns.
    ''' </summary>
    Private Sub Calc_Total()
        For i = 0 To 6
            Me.RptView.Rows(Me.RptView.Rows.Count - 1).Cells(i).Style.BackColor = Color.SteelBlue
            Me.RptView.Rows(Me.RptView.Rows.Count - 1).Cells(i).Style.ForeColor = Color.White
        Next
    End Sub

    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Semicolons typed on the form are swallowed by replacing the key character.
        If e.KeyChar = ";" Then
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' DoubleBuffered is a protected member of Control, so it is set through reflection with the
    ''' NonPublic and Instance flags.
    ''' </summary>
    Shared Sub SetDoubleBuffered(control As Control)
        GetType(Control).InvokeMember("DoubleBuffered", Reflection.BindingFlags.SetProperty Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, control, New Object() {True})
    End Sub

    ''' <summary>
    ''' The branch box and its name label are shown only when branch accounting is on; the default
    ''' range runs from the accounting start date to today.
    ''' </summary>
    Private Sub SpRct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LblBc.Text = ""
        Zflg = -1
        txtBc.Text = m_Sysc.DefaultBranch
        If m_Sysc.BranchAccounting Then
            LblBc.Visible = True
            txtBc.Visible = True
            lblbr.Visible = True
            BrdataFn.GetBrmas(txtBc.Text, Brdata, DbService1)
            If Brdata.BrExists Then LblBc.Text = Brdata.Brnm
        End If
        MskDtf.Text = m_Sysc.AcStartDate
        MskDtt.Text = Date.Today
    End Sub

    ''' <summary>
    ''' Binds m_Dt and lays out its columns by name, so every name here must match a column created
    ''' in Create_Ledger.
    ''' </summary>
    Private Sub DisplayOrder()
        RptView.EnableHeadersVisualStyles = False
        RptView.DataSource = m_Dt
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        RptView.ReadOnly = True

        Me.RptView.Columns("s_dt").Width = 100
        Me.RptView.Columns("s_dt").HeaderText = "Date"
        RptView.Columns("s_dt").DisplayIndex = 0

        Me.RptView.Columns("s_vn").Width = 120
        Me.RptView.Columns("s_vn").HeaderText = "Vou.No."
        RptView.Columns("s_vn").DisplayIndex = 1

        Me.RptView.Columns("s_no").Width = 100
        Me.RptView.Columns("s_no").HeaderText = "Ref.No."
        RptView.Columns("s_no").DisplayIndex = 2

        Me.RptView.Columns("s_des").Width = 400
        Me.RptView.Columns("s_des").HeaderText = "Party"
        RptView.Columns("s_des").DisplayIndex = 3
        RptView.Columns("s_des").ReadOnly = True

        Me.RptView.Columns("s_dr").Width = 130
        Me.RptView.Columns("s_dr").HeaderText = "Amount"
        RptView.Columns("s_dr").DisplayIndex = 4
        RptView.Columns("s_dr").ReadOnly = True
        RptView.Columns("s_dr").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        RptView.Columns("s_dr").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Str puts a leading space before a positive number and LTrim removes it, so a m_IDecpos
        ' of 2 gives the format "N2".
        RptView.Columns("s_dr").DefaultCellStyle.Format = "N" + (LTrim(Str(m_IDecpos)))

        ' These three columns stay hidden: s_flg holds "*" on the total row for the Excel export,
        ' and s_vtyp and s_vou carry the raw type code and voucher number that RptView_KeyDown
        ' uses.
        Me.RptView.Columns("s_flg").DisplayIndex = 5
        Me.RptView.Columns("s_flg").Visible = False

        Me.RptView.Columns("s_vtyp").DisplayIndex = 6
        Me.RptView.Columns("s_vtyp").Visible = False

        Me.RptView.Columns("s_vou").DisplayIndex = 7
        Me.RptView.Columns("s_vou").Visible = False

        Call Calc_Total()
    End Sub

    ''' <summary>
    ''' ToDt holds the start date and FmDt the end date, and they are passed to fvGetUNADJPAY in
    ''' that order.
    ''' </summary>
    Sub Create_Ledger()
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim FDT As New DataSet
        Dim TempData As New DataTable
        Dim StrParty As String = ""
        Dim ToDt As String
        Dim FmDt As String
        Dim Vn As String = ""
        Dim FirmName As String = ""
        Dim VouNo As String = ""
        Dtf = MskDtf.Value
        ToDt = Format(Dtf, "yyyy-MM-dd").ToString()
        Dtt = MskDtt.Value
        FmDt = Format(Dtt, "yyyy-MM-dd").ToString()
        Pdat = Dtf
        Tpay = 0
        Trct = 0
        m_Dt.Clear()
        Try
            ' A fresh table is built on each run, so adding the columns again never duplicates
            ' them.
            m_Dt = New DataTable
            m_Dt.Columns.Add(New DataColumn("s_dt", GetType(System.String)))
            m_Dt.Columns.Add(New DataColumn("s_vn", GetType(System.String)))
            m_Dt.Columns.Add(New DataColumn("s_no", GetType(System.String)))
            m_Dt.Columns.Add(New DataColumn("s_des", GetType(System.String)))
            m_Dt.Columns.Add(New DataColumn("s_dr", GetType(System.String)))
            m_Dt.Columns.Add(New DataColumn("s_flg", GetType(System.String)))
            m_Dt.Columns.Add(New DataColumn("s_vtyp", GetType(System.String)))
            m_Dt.Columns.Add(New DataColumn("s_vou", GetType(System.String)))

            ds = DbService1.fvGetUNADJPAY(m_AcConstring, ToDt, FmDt, Trim(txtBc.Text), TxtCode.Text)
            dt = ds.Tables(0)
            ' Each fetched row adds its co_amt to Tpay. Vn starts as the raw co_vtyp, so a code
            ' not listed below, such as "RD", is shown unchanged, while "03" becomes "Pv".
            For Each R As DataRow In dt.Rows
                Tpay += rnull(R("co_amt"))
                Vn = RnullS(R("co_vtyp"))
                Select Case RnullS(R("co_vtyp"))
                    Case "01"
                        Vn = "Rv"
                    Case "02"
                        Vn = "Sv"
                    Case "03"
                        Vn = "Pv"
                    Case "04"
                        Vn = "Pu"
                    Case "05"
                        Vn = "Jv"
                    Case "06"
                        Vn = "Pr"
                    Case "07"
                        Vn = "Sr"
                End Select
                StrParty = Trim(RnullS(R("ac_nm"))) + " " + Trim(RnullS(R("ac_pl")))
                ' For a row with co_vtyp "03" and co_vn 125, the voucher column shows "Pv 125",
                ' s_vtyp keeps "03" and s_vou keeps "125" for reopening the voucher.
                m_Dt.Rows.Add(Format(R("co_dt"), "dd/MM/yyyy"), Vn & " " & RnullS(R("co_vn")), RnullS(R("le_rn")), Proper(StrParty), TransformN(rnull(R("co_amt")), 13, m_IDecpos, False, ""), "", RnullS(R("co_vtyp")), RnullS(R("co_vn")))
            Next
            ' The total row carries "*" in s_flg and leaves s_vtyp and s_vou unset, so it has no
            ' voucher code to open.
            m_Dt.Rows.Add("Total", "", "", "", TransformN(Tpay, 13, m_IDecpos, False, ""), "*")
            Call DisplayOrder()
            RptView.Focus()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Also called straight from the form's KeyDown to reload the report after a voucher screen was
    ''' used.
    ''' </summary>
    Sub CmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDown.Click
        Call Create_Ledger()
    End Sub

    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub

    Private Sub CmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Opens a new visible Excel workbook and writes the firm name, address and a title with the
    ''' report range into rows 1 to 3.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim xlApp As Excel.Application = New Excel.ApplicationClass
        Try
            Dim xlWB As Excel.Workbook
            Dim xlWs As Excel.Worksheet
            xlWB = xlApp.Workbooks.Add()
            xlWs = xlWB.Worksheets(1)
            xlApp.Visible = True
            ' Despite their names, colcount is the last grid row index and rowcount is the last
            ' grid column index copied, which is 5.
            Dim colcount As Int16 = RptView.RowCount - 1
            Dim rowcount As Int16 = 5
            With xlWs
                .Cells.Select()
                .Cells.Delete()
                .Cells(1, 1).value = m_sFirm
                .Cells(2, 1).value = m_sFirmAdd
                .Cells(3, 1).value = "Un Adjusted Payment From " & Format(Dtf, "dd-MM-yyyy") & " To " & Format(Dtt, "dd-MM-yyyy")
                ' Headers go to sheet row 4; column index 5 (s_flg) is skipped, so the sheet
                ' receives grid columns 0 to 4 only.
                For c = 0 To rowcount
                    If c <> 5 Then
                        .Cells(4, c + 1).Value = Me.RptView.Columns(c).HeaderText
                    End If
                Next
                For rc = 0 To colcount
                    For cc = 0 To rowcount
                        If cc <> 5 Then
                            .Cells(rc + 5, cc + 1).value = Me.RptView.Rows(rc).Cells(cc).Value
                        End If
                    Next
                    ' Rows marked "*" in s_flg, which is the total row, are made bold in the
                    ' sheet.
                    If RnullS(RptView.Rows(rc).Cells(5).Value) = "*" Then
                        .Rows(rc + 5).Font.FontStyle = "Bold"
                    End If
                Next
                .Rows("1:1").Font.FontStyle = "Bold"
                .Rows("1:1").Font.Size = 10
                ' A range such as "2:1" spans rows 1 through 2, so together these lines leave rows
                ' 1 to 4 bold at size 10.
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
        Finally
            ' Only the local reference is cleared; the workbook stays open for the user.
            xlApp = Nothing
        End Try
    End Sub

    Private Sub TxtCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCode.GotFocus
    End Sub

    Private Sub TxtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCode.KeyPress
        Try
            ' Escape closes the form; backspace, Enter, apostrophe, "[" and "#" pass through
            ' untouched. Any other key starts an account search instead of being typed.
            Select Case Asc(e.KeyChar.ToString)
                Case 27
                    Me.Close()
                    Exit Try
                Case 8 'backspace
                    Exit Try
                Case 13, 39, 91, 35 'enter, apostrophe, [, #
                    Exit Try
                Case Else
                    ' The typed character is placed in LblError and handed to m_ACSrch, and
                    ' whatever text LblError holds afterwards becomes the account code.
                    Me.LblError.Text = e.KeyChar.ToString()
                    ' Marked handled because the box text is set directly, so the key itself must
                    ' not be added to it.
                    e.Handled = True
                    m_ACSrch(LblError, "")
                    Me.TxtCode.Text = LblError.Text
                    sender.text = LblError.Text
                    Application.DoEvents()
                    Me.Refresh()
                    ' Tab moves focus on, which fires TxtCode_Validating for the chosen code, and
                    ' Enter follows it.
                    System.Windows.Forms.SendKeys.Send("{Tab}")
                    System.Windows.Forms.SendKeys.Send("{ENTER}")
                    LblError.Text = ""
                    Exit Sub
            End Select
        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    Private Sub TxtCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub TxtCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCode.Validating
        ' Validation is skipped when focus moves to the date or branch fields, so those can be
        ' edited while the code is still unknown.
        If Me.ActiveControl.Name = "MskDtf" Or Me.ActiveControl.Name = "MskDtt" Or Me.ActiveControl.Name = "txtBc" Then
            Exit Sub
        End If
        ' An empty code is accepted, which lets the report run without an account filter.
        If Len(Trim(TxtCode.Text)) = 0 Then
            Exit Sub
        End If
        AcdataFn.GetAcmas(TxtCode.Text, Acdata)
        ' An unknown code cancels the focus change and keeps the cursor in TxtCode.
        If Not Acdata.Acexists Then
            e.Cancel = True
            Exit Sub
        End If
        LblAcnm.Text = Acdata.Acnm + " " + Acdata.Acpl
    End Sub

    Private Sub TxtCode_TextChanged_1(sender As Object, e As EventArgs) Handles TxtCode.TextChanged
    End Sub

    Private Sub RptView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RptView.KeyDown
        ' Acts only on Enter, and only when the row's hidden s_vou is non-zero.
        If e.KeyCode = 13 Then
            If RptView.CurrentRow IsNot Nothing AndAlso rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value) <> 0 Then
                Dim Vtyp As String = RnullS(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vtyp").Value)
                ' Each code sets the shared M_Gvouno and stores the row in Zflg before showing its
                ' screen: "01"/"RD" open RctVou, "02" SV, "03"/"PD" PayVou, "04" PuVou, "05"/"JD"
                ' JV, "06" PRVou and "07"/"SD" Srv. Any other code opens nothing and leaves Zflg
                ' unchanged.
                Select Case Vtyp
                    Case "01"
                        M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                        Zflg = RptView.CurrentRow.Index
                        RctVou.Show()
                    Case "RD"
                        M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                        Zflg = RptView.CurrentRow.Index
                        RctVou.Show()
                    Case "02"
                        M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                        Zflg = RptView.CurrentRow.Index
                        SV.Show()
                    Case "03"
                        M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                        Zflg = RptView.CurrentRow.Index
                        PayVou.Show()
                    Case "PD"
                        M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                        Zflg = RptView.CurrentRow.Index
                        PayVou.Show()
                    Case "04"
                        M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                        Zflg = RptView.CurrentRow.Index
                        PuVou.Show()
                    Case "05"
                        M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                        Zflg = RptView.CurrentRow.Index
                        JV.Show()
                    Case "JD"
                        M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                        Zflg = RptView.CurrentRow.Index
                        JV.Show()
                    Case "06"
                        M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                        Zflg = RptView.CurrentRow.Index
                        PRVou.Show()
                    Case "07"
                        M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                        Zflg = RptView.CurrentRow.Index
                        Srv.Show()
                    Case "SD"
                        M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                        Zflg = RptView.CurrentRow.Index
                        Srv.Show()
                    Case Else
                        Exit Sub
                End Select
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Every key down in the branch box calls m_SrchBranch with that box.
    ''' </summary>
    Private Sub txtBc_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBc.KeyDown
        m_SrchBranch(txtBc)
    End Sub

    Private Sub txtBc_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtBc.Validating
        ' An empty branch is accepted; an unknown one cancels the focus change, and a known one
        ' shows its name in LblBc.
        If Len(Trim(txtBc.Text)) = 0 Then
            Exit Sub
        End If
        BrdataFn.GetBrmas(txtBc.Text, Brdata, DbService1)
        If Not Brdata.BrExists Then
            e.Cancel = True
            Exit Sub
        End If
        LblBc.Text = Brdata.Brnm
    End Sub

End Class
