Imports System.IO

''' <summary>
''' Store transfer to a customer. Grid columns by index: 0 Sn, 1 Code, 2 Description, 3 Qty,
''' 4 Rate, 5 Amount.
''' </summary>
Public Class Transfer
    Dim Editing As Boolean
    Dim Stid As Double
    Dim RctData As New ClassTransfer
    Dim RctdataFn As New ClassTransferFn
    Dim Cusdata As New ClassCustomer
    Dim cusdataFn As New ClassCustomerFn
    Dim Brdata As New ClassBranch
    Dim BrdataFn As New ClassBranchFn
    Dim ProData As New ClassProduct
    Dim ProDataFn As New ClassProductFn
    ''' <summary>
    ''' Dt holds the detail rows GetTRct loads. SpDt is the all-string copy that the grid edits and
    ''' Btnsave writes out as XML.
    ''' </summary>
    Dim SpDt As New DataTable
    Dim Dt As New DataTable

    Private Sub Transfer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without branch accounting, the branch is fixed to the default branch and its field is
        ' hidden, so it is never edited by hand.
        If m_BranchAccounting = False Then
            txtBranch.Text = m_BranchCode
            txtBranch.Visible = False
            LblBranch.Visible = False
            LblBranchCap.Visible = False
        End If
        ' ClearAll empties Dt before Scatter, so the form opens with an empty item grid.
        Call ClearAll()
        Call Scatter()
    End Sub
    Private Sub Transfer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question) = MsgBoxResult.Yes Then Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Then Exit Sub
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub Transfer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ";" Then e.KeyChar = Chr(0)
    End Sub
    Private Sub Transfer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub
    Private Sub ClearAll()
        DtpBdt.Value = Date.Today
        txtSupCode.Text = ""
        lblSuplier.Text = ""
        LblNet.Text = ""
        ' A fresh voucher number is offered each time the fields are cleared, and that includes
        ' every time txtVouNo gets focus.
        txtVouNo.Text = RctdataFn.GetVouno()
        Dt = New DataTable
    End Sub
    ''' <summary>
    ''' Shows the loaded voucher (when Editing) and rebuilds the item grid from Dt.
    ''' </summary>
    Private Sub Scatter()
        If Editing Then
            DtpBdt.Value = RctData.Trhbilldt
            txtBranch.Text = RnullS(RctData.Trhbc)
            txtSupCode.Text = RnullS(RctData.Trhsucod)
            lblSuplier.Text = RnullS(RctData.TrhSupnm)
        End If
        ' The grid table is rebuilt with string columns only. Quantities, rates and amounts stay
        ' formatted text, and Calc_Total reads them back with Val.
        SpDt = New DataTable
        For Each c As String In New String() {"TD_SNO", "TD_PC", "PM_NM", "TD_QTY", "TD_RATE", "TD_AMT"}
            SpDt.Columns.Add(New DataColumn(c, GetType(String)))
        Next
        For Each Rw As DataRow In Dt.Rows
            SpDt.Rows.Add(RnullS(Rw("TD_SNO")), RnullS(Rw("TD_PC")), RnullS(Rw("PM_NM")), TransformN(rnull(Rw("TD_QTY")), 12, m_IQtypos, False), TransformN(rnull(Rw("TD_RATE")), 12, m_IDecpos, False), TransformN(rnull(Rw("TD_AMT")), 12, m_IDecpos, False))
        Next
        DgvItem.DataSource = SpDt
        KeepNewLine(DgvItem)
        DgvItem.EnableHeadersVisualStyles = False
        DgvItem.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        With DgvItem.Columns
            .Item("TD_SNO").HeaderText = "Sn" : .Item("TD_SNO").Width = 30 : .Item("TD_SNO").ReadOnly = True
            .Item("TD_PC").HeaderText = "Code" : .Item("TD_PC").Width = 110
            .Item("PM_NM").HeaderText = "Description" : .Item("PM_NM").Width = 330 : .Item("PM_NM").ReadOnly = True
            .Item("TD_QTY").HeaderText = "Qty" : .Item("TD_QTY").Width = 90
            .Item("TD_RATE").HeaderText = "Rate" : .Item("TD_RATE").Width = 90
            .Item("TD_AMT").HeaderText = "Amount" : .Item("TD_AMT").Width = 110 : .Item("TD_AMT").ReadOnly = True
        End With
        Call Calc_Total()
    End Sub
    Private Sub txtVouNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVouNo.GotFocus
        ' Returning to the voucher box resets the header and Dt, but the grid keeps its old rows
        ' until Validating runs Scatter.
        Call ClearAll()
    End Sub
    Private Sub txtVouNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtVouNo.Validating
        If Len(Trim(txtVouNo.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        ' GetTRct fills RctData's header and Dt's rows for that number. Editing then follows
        ' TrhExists.
        RctdataFn.GetTRct(Val(txtVouNo.Text), RctData, Dt)
        Editing = RctData.TrhExists
        ' A voucher from another branch is refused only when a default branch is set. With a blank
        ' m_BranchCode, any voucher opens. For example, default "B1" and voucher branch "B2" keep
        ' focus here.
        If Editing And Len(Trim(m_BranchCode)) <> 0 And Trim(m_BranchCode) <> Trim(RnullS(RctData.Trhbc)) Then
            MessageBox.Show("This voucher does not belongs to Default Branch")
            e.Cancel = True
            Exit Sub
        End If
        Call Scatter()
    End Sub
    Private Sub txtBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranch.KeyDown
        If e.KeyCode = Keys.F3 Then m_srchBrMas(txtBranch)
    End Sub
    Private Sub txtBranch_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBranch.Validating
        BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
        ' An empty branch code is looked up too, so it passes only if GetBrmas finds it.
        If Brdata.Cbrexist Then LblBranch.Text = Brdata.Cbrname Else e.Cancel = True
    End Sub
    Private Sub txtSupCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupCode.KeyDown
        If e.KeyCode = Keys.F3 Then m_CusSrch(txtSupCode, "")
    End Sub
    Private Sub txtSupCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSupCode.Validating
        ' A blank customer code passes here, and Btnsave is what refuses it.
        If Len(Trim(txtSupCode.Text)) = 0 Then Exit Sub
        cusdataFn.GetCusmas(Trim(txtSupCode.Text), Cusdata)
        If Cusdata.Cuexists Then lblSuplier.Text = RnullS(Cusdata.CuNM) Else e.Cancel = True
    End Sub
    ''' <summary>
    ''' A typed code is resolved to a barcode and looked up; an unknown code opens the product
    ''' search. A known code fills the name and the buying rate, and warns when the product is
    ''' already on another transfer (get_duptfr).
    ''' </summary>
    Private Sub DgvItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvItem.CellValidating
        If e.ColumnIndex <> 1 Or Len(Trim(RnullS(e.FormattedValue))) = 0 Then Exit Sub
        ' Leaving a code unchanged on a row that already has a description skips the lookup, so
        ' the duplicate warning and the rate reset are not repeated.
        If Trim(RnullS(e.FormattedValue)) = Trim(RnullS(DgvItem(1, e.RowIndex).Value)) And Len(Trim(RnullS(DgvItem(2, e.RowIndex).Value))) <> 0 Then Exit Sub
        ' The cell ends up holding the code GetBarcode returns, not the text that was typed.
        Dim Bcod As String = ProDataFn.GetBarcode(Trim(RnullS(e.FormattedValue)), Stid, "")
        ProDataFn.GetProMas(Bcod, ProData)
        If Not ProData.CPM_EXIST Then
            ' The chosen code replaces the typed one; the cell stays open until it is confirmed.
            LblError.Text = RnullS(e.FormattedValue)
            ' LblError carries the search text in and the chosen code out of m_srchpromas.
            m_srchpromas(LblError)
            DgvItem(1, e.RowIndex).Value = LblError.Text
            DgvItem.RefreshEdit()
            e.Cancel = True
            Exit Sub
        End If
        ' A nonzero result is the other voucher that already holds this code. The row is still
        ' accepted after the warning.
        Dim Dupvn As Double = RctdataFn.checkduptfr(Val(txtVouNo.Text), Bcod)
        If Dupvn <> 0 Then MsgBox("Already transferred in Voucher No. " & Dupvn)
        DgvItem(1, e.RowIndex).Value = Bcod
        DgvItem.RefreshEdit()
        DgvItem(2, e.RowIndex).Value = ProData.CPM_NM
        ' Any rate typed before the code changed is overwritten with the product's CPM_PRT.
        DgvItem(4, e.RowIndex).Value = TransformN(ProData.CPM_PRT, 12, m_IDecpos, False)
    End Sub
    Private Sub DgvItem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEndEdit
        Call Calc_Total()
    End Sub
    Private Sub DgvItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvItem.KeyDown
        If DgvItem.CurrentRow Is Nothing Then Exit Sub
        ' The new-row line cannot be removed, so Delete on it does nothing.
        If e.KeyCode = Keys.Delete And Not DgvItem.CurrentRow.IsNewRow Then
            If MsgBox("Delete Row", MsgBoxStyle.Information + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
                DgvItem.Rows.Remove(DgvItem.CurrentRow)
                Call Calc_Total()
            End If
        ElseIf e.KeyCode = Keys.F3 And DgvItem.CurrentCell.ColumnIndex = 1 Then
            LblError.Text = RnullS(DgvItem.CurrentCell.Value)
            m_srchpromas(LblError)
            DgvItem.CurrentCell.Value = LblError.Text
        End If
    End Sub
    ''' <summary>
    ''' An empty handler keeps the grid from showing its default error dialog for bad cell values.
    ''' </summary>
    Private Sub DgvItem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DgvItem.DataError
    End Sub
    ''' <summary>
    ''' Amount = Qty x Rate on every coded row; the rows are renumbered and the total shown.
    ''' </summary>
    Private Sub Calc_Total()
        Dim Net As Double = 0
        For Each Rw As DataRow In SpDt.Rows
            ' Deleted rows are skipped because their fields cannot be read. Rows without a code
            ' are neither priced nor numbered.
            If Rw.RowState = DataRowState.Deleted Then Continue For
            If Len(Trim(RnullS(Rw("TD_PC")))) = 0 Then Continue For
            ' For example, Qty "2.500" and Rate "40.00" give 100, formatted to m_IDecpos places.
            Rw("TD_AMT") = TransformN(Val(RnullS(Rw("TD_QTY"))) * Val(RnullS(Rw("TD_RATE"))), 12, m_IDecpos, False)
            ' The serial is the row's position in SpDt plus one, and code-less rows keep their
            ' positions, so blank lines leave gaps in the numbering.
            Rw("TD_SNO") = SpDt.Rows.IndexOf(Rw) + 1
            Net = Net + Val(RnullS(Rw("TD_AMT")))
        Next
        LblNet.Text = TransformN(Net, 13, m_IDecpos, False)
    End Sub
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        If Len(Trim(txtSupCode.Text)) = 0 Then
            MessageBox.Show("Customer code not entered")
            txtSupCode.Focus()
            Exit Sub
        End If
        ' EndEdit commits the cell being typed, so the totals and the XML include it.
        DgvItem.EndEdit()
        Call Calc_Total()
        Dim swriter As New StringWriter
        ' Naming the table "Table" sets the element name each line gets in the written XML.
        SpDt.TableName = "Table"
        FilledLines(SpDt).WriteXml(swriter)
        With RctData
            .Trhtyp = 0
            .Trhbilldt = DtpBdt.Value
            .Trhsucod = Trim(txtSupCode.Text)
            .Trhbc = Trim(txtBranch.Text)
            .Trhvn = Val(txtVouNo.Text)
            ' The total is read back from the text Calc_Total has just put in LblNet.
            .TrhTot = Val(LblNet.Text)
            .TrhExists = Editing
            .Tdet = swriter.ToString
        End With
        RctdataFn.Insertdata(RctData)
        ' A voucher number of 0 after Insertdata is taken as a failed save: the entry stays on
        ' screen and no message is shown here.
        If RctData.Trhvn = 0 Then Exit Sub
        ' With Editing False, Scatter shows an empty grid beside the next voucher number.
        Call ClearAll()
        Editing = False
        Call Scatter()
        txtVouNo.Focus()
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim Rview As New Rpt_Viewer
        Dim Report As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' The report uses whatever number is in the voucher box, whether or not that voucher has
        ' been saved.
        Report.Load(Application.StartupPath & "/Reports/TRANSFER.rpt")
        Report.SetDataSource(RctdataFn.RPT_PERFORMA(Val(txtVouNo.Text)))
        Rview.CrptV.ReportSource = Report
        Rview.Show()
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
End Class
