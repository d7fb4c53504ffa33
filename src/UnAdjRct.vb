' Builds a report from the rows that DbService1.fvGetUNADJRCT returns for a date range, a branch
' and an account code, and shows it in RptView with a closing total row. It can also copy the grid
' into a new Excel workbook. Create_Ledger rebuilds m_Dt, DisplayOrder binds and lays out the
' grid, and Calc_Total colours the total row, always in that order. Pressing Enter on a row puts
' its voucher number in the global M_Gvouno and its row index in Zflg, then opens the voucher form
' that matches its type. The next key press on this form reloads the report and reselects that
' row. Dtf, Dtt and Tpay hold values from the last load, and the Excel title is built from Dtf and
' Dtt.
Imports System.Data
Imports Microsoft.VisualBasic
Imports System
Imports Microsoft.Office.Interop
Imports System.ComponentModel
Public Class UnAdjRct
    Private DbService1 As New ClassServer

    Private m_Dt As New DataTable, ProdDt As New DataTable
    Private Acdata As New ClassAcmas, AcdataFn As New ClassAcmasFn
    Private Brdata As New ClassBrmas, BrdataFn As New ClassBrmasFn
    ''' <summary>
    ''' Dtf and Dtt keep the range of the last Create_Ledger run, so an export made after the
    ''' pickers change still shows the loaded range; Tpay sums co_amt for the total row.
    ''' </summary>
    Private Dtf, Dtt As Date, Opb, Trct, Tpay As Double
    ''' <summary>
    ''' Zflg is -1 when no voucher was opened from the grid, and otherwise holds the grid row index
    ''' to reselect after the reload.
    ''' </summary>
    Private Pdat As Date, Clb, Zflg As Double
    Dim m_Datatable As New DataTable()
    Dim m_ColSelected As Integer : Dim rowToSelect As DataGridViewRow
    Dim m_SetHeading As Boolean
    Dim M_Query As String
    Dim m_filterFld As String
    Dim m_sortFld As String
    Dim m_ColDetails As Array
    Dim m_Heading As String
    Dim m_Qry As String
    Private m_RtnControl As Object
    Private m_RtnCol As Short

    Public Property RtnControl() As Object
        Get
            Return m_RtnControl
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

    ''' <summary>
    ''' Turning off AutoValidate stops focus changes from running the Validating handlers below,
    ''' which set e.Cancel when a code is not found.
    ''' </summary>
    Private Sub SpRct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()

    End Sub
    ''' <summary>
    ''' KeyPreview is on, so this runs before the focused control sees the key. A Zflg of zero or more
    ''' means a voucher was opened from the grid. The next key press reloads the report and puts the
    ''' cursor back on that row.
    ''' </summary>
    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If Zflg >= 0 Then
            ' Worked example: with Zflg 3, if the reload returns five rows, cell 1 of row 3
            ' becomes current; if it returns only three rows, the selection is left alone.
            CmdDown_Click(Me, e)
            ' An adjusted receipt leaves the rebuilt report, so the row may be gone.
            If Zflg < RptView.Rows.Count Then RptView.CurrentCell = RptView.Rows(Zflg).Cells(1)
            Zflg = -1
        End If
        ' Escape empties the grid and the account code but keeps the dates and the branch.
        If e.KeyCode = Keys.Escape Then
            Application.DoEvents()
            RptView.DataSource = Nothing
            RptView.Refresh()
            TxtCode.Text = ""
            TxtCode.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Colours only the last grid row, which is the Total row that Create_Ledger always appends,
    ''' across columns 0 to 6 (s_dt to s_vtyp); it needs that row to exist.
    ''' </summary>
    Private Sub Calc_Total()
        For J As Integer = 0 To 6
            RptView.Rows(RptView.Rows.Count - 1).Cells(J).Style.BackColor = Color.SteelBlue
            RptView.Rows(RptView.Rows.Count - 1).Cells(J).Style.ForeColor = Color.White
        Next J
    End Sub
    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Because KeyPreview routes keys here first, a ';' typed anywhere on the form is replaced
        ' before the focused control gets it.
        If e.KeyChar = ";" Then
            e.KeyChar = ""
        End If
    End Sub
    ''' <summary>
    ''' DoubleBuffered is protected on Control, so it is set by reflection through non-public
    ''' instance binding.
    ''' </summary>
    Public Shared Sub SetDoubleBuffered(ByVal control As Control)
        GetType(Control).InvokeMember("DoubleBuffered", System.Reflection.BindingFlags.SetProperty Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic, Nothing, control, New Object() {True})
    End Sub
    ''' <summary>
    ''' Zflg starts at -1 so the first key press does not reload. txtBc gets the default branch even
    ''' when branch accounting is off and its fields stay hidden, because its text is always passed
    ''' to the query.
    ''' </summary>
    Private Sub SpRct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblBc.Text = ""
        Zflg = -1
        txtBc.Text = m_Sysc.DefaultBranch
        If m_Sysc.BranchAccounting Then
            LblBc.Visible = True : txtBc.Visible = True : lblbr.Visible = True
            BrdataFn.GetBrmas(txtBc.Text, Brdata, DbService1)
            If Brdata.BrExists Then LblBc.Text = Brdata.Brnm
        End If

        ' By default the range runs from the account start date to today.
        MskDtf.Text = m_Sysc.AcStartDate
        MskDtt.Text = Date.Today
    End Sub
    ''' <summary>
    ''' Looks up columns by name, so it throws unless m_Dt has the eight columns Create_Ledger adds.
    ''' </summary>
    Private Sub DisplayOrder()
        RptView.EnableHeadersVisualStyles = False
        RptView.DataSource = m_Dt
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        RptView.ReadOnly = True

        With RptView.Columns
            .Item("s_dt").Width = 100
            .Item("s_dt").HeaderText = "Date"
            .Item("s_dt").DisplayIndex = 0

            .Item("s_vn").Width = 120
            .Item("s_vn").HeaderText = "Vou.No."
            .Item("s_vn").DisplayIndex = 1
            .Item("s_no").Width = 100
            .Item("s_no").HeaderText = "Ref.No."
            .Item("s_no").DisplayIndex = 2
            .Item("s_des").Width = 400
            .Item("s_des").HeaderText = "Party"
            .Item("s_des").DisplayIndex = 3
            .Item("s_des").ReadOnly = True

            .Item("s_dr").Width = 130
            .Item("s_dr").HeaderText = "Amount"
            .Item("s_dr").DisplayIndex = 4
            .Item("s_dr").ReadOnly = True
            .Item("s_dr").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("s_dr").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("s_dr").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            ' These three columns stay hidden but are still used: s_flg marks the total row with
            ' "*" for the Excel export, and s_vtyp and s_vou drive RptView_KeyDown.
            .Item("s_flg").DisplayIndex = 5
            .Item("s_flg").Visible = False
            .Item("s_vtyp").DisplayIndex = 6
            .Item("s_vtyp").Visible = False

            .Item("s_vou").DisplayIndex = 7
            .Item("s_vou").Visible = False
        End With

        Call Calc_Total()


    End Sub
    ''' <summary>
    ''' Each call builds a new m_Dt. The query gets the dates as yyyy-MM-dd text, the trimmed branch
    ''' and the account code as typed. If any step throws, a message box shows the error and the
    ''' grid keeps its earlier data source.
    ''' </summary>
    Public Sub Create_Ledger()
        Dim dTbl As DataTable
        Dim dsFin As DataSet
        Dim ACCD, acname As String

        Dim TmpTbl As New DataTable
        Dim TmpDs As New DataSet
        dsFin = New DataSet
        dTbl = New DataTable
        acname = ""
        Dim crac As String = ""
        Dim VchType As String = ""
        ACCD = ""
        Dtf = MskDtf.Value
        Dim StrFrom As String = Format(Dtf, "yyyy-MM-dd").ToString
        Dtt = MskDtt.Value
        Dim StrTo As String = Format(Dtt, "yyyy-MM-dd").ToString
        Pdat = Dtf
        Tpay = 0 : Trct = 0
        m_Dt.Clear()

        Try
            m_Dt = New DataTable
            m_Dt.Columns.Add(New DataColumn("s_dt", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_vn", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_no", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_des", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_dr", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_flg", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_vtyp", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_vou", GetType(String)))
            ' Only the first table of the returned set is read, and it must have co_amt, co_vtyp,
            ' co_dt, co_vn, le_rn, ac_nm and ac_pl.
            dsFin = DbService1.fvGetUNADJRCT(m_AcConstring, StrFrom, StrTo, Trim(txtBc.Text), TxtCode.Text)
            dTbl = dsFin.Tables(0)
            For Each Datr As DataRow In dTbl.Rows
                Tpay = Tpay + (rnull(Datr("co_amt")))
                VchType = RnullS(Datr("co_vtyp"))
                ' Codes 01 to 07 become a two-letter prefix for the voucher column. Any other code
                ' is used as its own prefix. Example: co_vtyp "05" with co_vn 17 shows as "Jv 17".
                Select Case RnullS(Datr("co_vtyp"))
                    Case "01"
                        VchType = "Rv"
                    Case "02"
                        VchType = "Sv"
                    Case "03"
                        VchType = "Pv"
                    Case "04"
                        VchType = "Pu"
                    Case "05"
                        VchType = "Jv"
                    Case "06"
                        VchType = "Pr"
                    Case "07"
                        VchType = "Sr"
                End Select
                acname = Trim(RnullS(Datr("ac_nm"))) & " " & Trim(RnullS(Datr("ac_pl")))
                ' The raw type code goes into s_vtyp and the bare voucher number into s_vou,
                ' because the Enter handler matches on the raw code, not on the prefixed text.
                m_Dt.Rows.Add(Format(Datr("co_dt"), "dd/MM/yyyy"), VchType & " " & RnullS(Datr("co_vn")), RnullS(Datr("le_rn")), Proper(acname), TransformN(rnull(Datr("co_amt")), 13, m_IDecpos), "", RnullS(Datr("co_vtyp")), RnullS(Datr("co_vn")))
            Next

            ' The total row has "*" in s_flg and no s_vtyp, so the Enter handler's Select reaches
            ' Case Else and opens nothing for it. It is added even when no rows come back, which
            ' gives a single Total row of zero.
            m_Dt.Rows.Add("Total", "", "", "", TransformN(Tpay, 13, m_IDecpos), "*")
            Call DisplayOrder()
            RptView.Focus()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Public because SpRct_KeyDown calls it directly to reload after a voucher form was opened.
    ''' </summary>
    Public Sub CmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDown.Click


        Create_Ledger()

    End Sub

    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub
    Private Sub CmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Opens a visible Excel instance. Rows 1 to 3 get the firm name, the firm address and a title
    ''' with the last loaded dates, and row 4 gets the headers. Grid rows go from sheet row 5 on,
    ''' using grid columns 0 to 4, while column 5 (s_flg) is only checked to bold the total. NoOfCol
    ''' holds the last grid row index. Example: three receipts plus the total give rows 5 to 8, and
    ''' row 8 is bold.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim ToCol As Short
        Dim rowctr, ctr As Integer
        Dim NoOfCol As Short
        Dim ExApp As New Microsoft.Office.Interop.Excel.Application
        Try
            Dim ExBk As Microsoft.Office.Interop.Excel.Workbook
            Dim ExSh1 As Microsoft.Office.Interop.Excel.Worksheet


            ExBk = ExApp.Workbooks.Add
            ExSh1 = ExBk.Worksheets(1)
            ExApp.Visible = True
            NoOfCol = RptView.RowCount - 1
            ToCol = 5


            With ExSh1
                .Cells.Select()
                .Cells.Delete()
                .Cells(1, 1).value = m_sFirm
                .Cells(2, 1).value = m_sFirmAdd
                .Cells(3, 1).value = "Un Adjusted Receipt From " + Format(Dtf, "dd-MM-yyyy") + " To " + Format(Dtt, "dd-MM-yyyy")

                For idb As Integer = 0 To ToCol
                    If idb <> 5 Then .Cells(4, idb + 1).Value = RptView.Columns(idb).HeaderText
                Next
                For rowctr = 0 To NoOfCol
                    For ctr = 0 To ToCol
                        If ctr <> 5 Then
                            .Cells(rowctr + 5, ctr + 1).value = RptView.Rows(rowctr).Cells(ctr).Value
                        End If
                    Next
                    If RnullS(RptView.Rows(rowctr).Cells(5).Value) = "*" Then
                        .Rows(rowctr + 5, Type.Missing).Font.FontStyle = "Bold"
                    End If
                Next

                ' Makes the four heading rows bold at size 10 before the columns are auto-fitted.
                .Rows("1:1", Type.Missing).Font.FontStyle = "Bold"
                .Rows("1:1", Type.Missing).Font.Size = 10
                .Rows("2:1", Type.Missing).Font.FontStyle = "Bold"
                .Rows("2:1", Type.Missing).Font.Size = 10
                .Rows("3:1", Type.Missing).Font.FontStyle = "Bold"
                .Rows("3:1", Type.Missing).Font.Size = 10
                .Rows("4:1", Type.Missing).Font.FontStyle = "Bold"
                .Rows("4:1", Type.Missing).Font.Size = 10
                .Cells.Columns.AutoFit()
                .Cells.Select()
                .Cells.EntireColumn.AutoFit()

                .Cells(1, 1).Select()
            End With

        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            ' Only the local reference is dropped; the visible workbook stays open for the user.
            ExApp = Nothing
        End Try
    End Sub
    Private Sub TxtCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCode.GotFocus

    End Sub
    ''' <summary>
    ''' The key is compared as a character code against Keys values that equal the ASCII codes.
    ''' Escape closes the form and Backspace passes through, as do Enter, ', [ and #. Any other key
    ''' is swallowed and starts m_ACSrch with that character in LblError, and the result is copied
    ''' into TxtCode. SendKeys then sends Tab and Enter to move on.
    ''' </summary>
    Private Sub TxtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCode.KeyPress
        Dim MyKeyAsc1 As Integer
        Try
            MyKeyAsc1 = Asc(e.KeyChar.ToString)
            If MyKeyAsc1 = Keys.Escape Then
                Me.Close()
                Exit Sub
            ElseIf MyKeyAsc1 = Keys.Back Then
                Exit Sub
            ElseIf MyKeyAsc1 <> Keys.Enter And MyKeyAsc1 <> 39 And MyKeyAsc1 <> 91 And MyKeyAsc1 <> 35 Then
                LblError.Text = e.KeyChar.ToString
                e.Handled = True
                m_ACSrch(LblError, "")
                TxtCode.Text = LblError.Text
                sender.text = LblError.Text
                Application.DoEvents()
                Me.Refresh()
                System.Windows.Forms.SendKeys.Send("{Tab}")
                System.Windows.Forms.SendKeys.Send("{ENTER}")
                LblError.Text = ""
            End If
        Catch lnv_Exception As Exception
            MessageBox.Show(Err.Description)
        End Try
    End Sub
    Private Sub TxtCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TxtCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCode.Validating
        ' When focus is going to a date or branch field, the check is skipped, so the user can
        ' edit those first. An empty code is accepted and passed as is to the query. An unknown
        ' code cancels and keeps focus in TxtCode.
        If Me.ActiveControl.Name = "MskDtf" Or Me.ActiveControl.Name = "MskDtt" Or Me.ActiveControl.Name = "txtBc" Then Exit Sub

        If Len(Trim(TxtCode.Text)) = 0 Then Exit Sub
        AcdataFn.GetAcmas(TxtCode.Text, Acdata)
        If Not Acdata.Acexists Then e.Cancel = True : Exit Sub
        LblAcnm.Text = Acdata.Acnm + " " + Acdata.Acpl
    End Sub

    Private Sub TxtCode_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCode.TextChanged

    End Sub
    ''' <summary>
    ''' Enter on a row with a nonzero s_vou opens the form for its s_vtyp. RD, PD, JD and SD open
    ''' the same forms as 01, 03, 05 and 07. Before the form opens, each case sets M_Gvouno to the
    ''' voucher number and Zflg to the row index, and SpRct_KeyDown uses Zflg for the reload.
    ''' </summary>
    Private Sub RptView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RptView.KeyDown
        If e.KeyCode = Keys.Enter AndAlso RptView.CurrentRow IsNot Nothing Then
            If rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value) = 0 Then Exit Sub

            Select Case RnullS(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vtyp").Value)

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
                    PrVou.Show()

                Case "07"
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = RptView.CurrentRow.Index
                    Srv.Show()

                Case "SD"
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = RptView.CurrentRow.Index
                    Srv.Show()

                Case Else

            End Select


        Else
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Every key down in txtBc is passed to m_SrchBranch, navigation keys included.
    ''' </summary>
    Private Sub txtBc_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBc.KeyDown
        m_SrchBranch(txtBc)
    End Sub

    ''' <summary>
    ''' Follows the same pattern as TxtCode_Validating: an empty branch passes, an unknown branch
    ''' cancels, and a found branch shows its name in LblBc.
    ''' </summary>
    Private Sub txtBc_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBc.Validating
        If Len(Trim(txtBc.Text)) = 0 Then Exit Sub
        BrdataFn.GetBrmas(txtBc.Text, Brdata, DbService1)
        If Not Brdata.BrExists Then e.Cancel = True : Exit Sub
        LblBc.Text = Brdata.Brnm
    End Sub
End Class
