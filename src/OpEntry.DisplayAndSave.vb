' Fills and formats the form's two grids and moves the entered item lines into the record that
' gets stored. Packdisplay lists the product's pack sizes with purchase and selling rates scaled
' from the unit pack. Scatter copies the loaded rows of the form's Dt into SpDt, binds that to
' DgvItem, styles its columns and recalculates totals. SaveData recalculates, then has Setdata
' write the grid's filled lines as XML into RctData and passes RctData to RctdataFn.InsertdataOp.
' ClearAll readies the form for a new voucher by fetching the next number and rebinding the
' emptied SpDt.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports System.Drawing.Color
Imports VB = Microsoft.VisualBasic
Partial Public Class OpEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one row for the base unit and up to two more for the alternate packs Q1 and Q2. On
    ''' Error Resume Next skips any step that fails, so a bad field loses only that step.
    ''' </summary>
    Private Sub Packdisplay()
        On Error Resume Next
        ' This local Dt hides the form-level Dt that Scatter reads, so filling it never touches
        ' the item lines.
        Dim Dt As DataTable = New DataTable
        Dt = New DataTable
        DgvPack.Visible = True
        Dt.Clear()
        Dt.Columns.Add(New DataColumn("p_qty", GetType(String)))
        Dt.Columns.Add(New DataColumn("p_pac", GetType(String)))
        Dt.Columns.Add(New DataColumn("P_prt", GetType(String)))
        Dt.Columns.Add(New DataColumn("p_mrp", GetType(String)))
        With Dt.Rows
            .Add(TransformN(rnull(ProData.CPM_UN), 5), RnullS(ProData.CPM_UNP), TransformN(rnull(ProData.CPM_PRT), 9, m_IDecpos), TransformN(rnull(ProData.CPM_SRT), 9, m_IDecpos))
            ' A pack row appears only when its quantity is nonzero. Its rates are scaled by pack
            ' quantity over unit quantity: with CPM_UN 10, CPM_PRT 50 and CPM_Q1 12, the rate is
            ' 50*12/10 = 60. A unit quantity of 0 is treated as 1 so the division cannot fail.
            If rnull(ProData.CPM_Q1) <> 0 Then
                .Add(TransformN(rnull(ProData.CPM_Q1), 5), RnullS(ProData.CPM_P1), TransformN((rnull(ProData.CPM_PRT) * rnull(ProData.CPM_Q1)) / IIf(rnull(ProData.CPM_UN) = 0, 1, rnull(ProData.CPM_UN)), 9, m_IDecpos), TransformN((rnull(ProData.CPM_SRT) * rnull(ProData.CPM_Q1)) / IIf(rnull(ProData.CPM_UN) = 0, 1, rnull(ProData.CPM_UN)), 9, m_IDecpos))
            End If
            If rnull(ProData.CPM_Q2) <> 0 Then
                .Add(TransformN(rnull(ProData.CPM_Q2), 5), RnullS(ProData.CPM_P2), TransformN((rnull(ProData.CPM_PRT) * rnull(ProData.CPM_Q2)) / IIf(rnull(ProData.CPM_UN) = 0, 1, rnull(ProData.CPM_UN)), 9, m_IDecpos), TransformN((rnull(ProData.CPM_SRT) * rnull(ProData.CPM_Q2)) / IIf(rnull(ProData.CPM_UN) = 0, 1, rnull(ProData.CPM_UN)), 9, m_IDecpos))
            End If
        End With
        ' Binding creates grid columns named after the DataColumns, which is why the block below
        ' can address them by those names.
        DgvPack.DataSource = Dt
        DgvPack.EnableHeadersVisualStyles = False
        DgvPack.ColumnHeadersDefaultCellStyle.BackColor = SteelBlue
        DgvPack.ColumnHeadersDefaultCellStyle.ForeColor = White
        With DgvPack.Columns
            .Item("p_qty").Width = 50
            .Item("p_qty").HeaderText = "Qty"
            .Item("p_qty").DisplayIndex = 0
            .Item("p_qty").ReadOnly = True
            .Item("p_qty").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("p_qty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("p_qty").DefaultCellStyle.Format = "N0"
            .Item("p_pac").Width = 50
            .Item("p_pac").HeaderText = "Packing"
            .Item("p_pac").DisplayIndex = 1
            .Item("p_pac").ReadOnly = True
            .Item("P_prt").Width = 85
            .Item("P_prt").HeaderText = "By.Rate"
            .Item("P_prt").ReadOnly = True
            .Item("P_prt").DisplayIndex = 2
            .Item("P_prt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("P_prt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            ' Str puts a leading space before a positive number, and LTrim removes it, so
            ' m_IDecpos 2 gives the format "N2".
            .Item("P_prt").DefaultCellStyle.Format = "N" + LTrim(Str(m_IDecpos))
            .Item("p_mrp").Width = 85
            .Item("p_mrp").HeaderText = "M.R.P"
            .Item("p_mrp").ReadOnly = True
            .Item("p_mrp").DisplayIndex = 3
            .Item("p_mrp").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("p_mrp").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("p_mrp").DefaultCellStyle.Format = "N" + LTrim(Str(m_IDecpos))
        End With
    End Sub
    ''' <summary>
    ''' Any exception is caught and dropped, so a failure partway leaves the grid as far as it got.
    ''' </summary>
    Private Sub Scatter()
        Try
            If Editing = True Then
                With RctData
                    LblBranch.Text = RctData.TrhBrnm
                End With

            End If
            Dim r As DataRow
            SpDt = New DataTable
            SpDt.Clear()
            SpDt.Columns.Add(New DataColumn("TRD_SNO", GetType(String)))
            SpDt.Columns.Add(New DataColumn("TRD_PC", GetType(String)))
            SpDt.Columns.Add(New DataColumn("PM_NM", GetType(String)))
            SpDt.Columns.Add(New DataColumn("TRD_QTY", GetType(String)))
            SpDt.Columns.Add(New DataColumn("TRD_PRT", GetType(String)))
            SpDt.Columns.Add(New DataColumn("TRD_MRP", GetType(String)))
            SpDt.Columns.Add(New DataColumn("TRD_SRT", GetType(String)))
            SpDt.Columns.Add(New DataColumn("TRD_CRT", GetType(String)))
            SpDt.Columns.Add(New DataColumn("TRD_WRT", GetType(String)))
            SpDt.Columns.Add(New DataColumn("TRD_OCOD", GetType(String)))
            ' Dt has to be filled before this runs. Each loaded line becomes one SpDt row, with
            ' rates padded through TransformN at m_IDecpos decimals.
            For Each r In Dt.Rows
                With SpDt.Rows
                    .Add(rnull(r.Item("TRD_SNO")), RnullS(r.Item("TRD_PC")), RnullS(r.Item("PM_NM")), rnull(r.Item("TRD_QTY")), TransformN(rnull(r.Item("TRD_PRT")), 9, m_IDecpos), TransformN(rnull(r.Item("TRD_MRP")), 9, m_IDecpos), TransformN(rnull(r.Item("TRD_SRT")), 9, m_IDecpos), TransformN(rnull(r.Item("TRD_CRT")), 9, m_IDecpos), TransformN(rnull(r.Item("TRD_WRT")), 9, m_IDecpos), RnullS(r.Item("TRD_OCOD")))
                End With
            Next
            DgvItem.DataSource = SpDt
            ' ClearAll makes the same call after rebinding, so both paths leave the grid in the
            ' same state.
            KeepNewLine(DgvItem)
            DgvItem.EnableHeadersVisualStyles = False
            DgvItem.ColumnHeadersDefaultCellStyle.BackColor = SteelBlue
            DgvItem.ColumnHeadersDefaultCellStyle.ForeColor = White
            ' Sorting is turned off so rows stay in the order they were added and keep matching
            ' their serial numbers.
            For Each GridCol As System.Windows.Forms.DataGridViewColumn In DgvItem.Columns
                GridCol.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            With DgvItem.Columns
                .Item("TRD_SNO").Width = 30
                .Item("TRD_SNO").HeaderText = "Sn"
                .Item("TRD_SNO").DisplayIndex = 0
                .Item("TRD_SNO").ReadOnly = True
                ' The cast works because a bound string column gets a text box column by default.
                ' The limit caps typed codes at 15 characters.
                CType(DgvItem.Columns("TRD_PC"), System.Windows.Forms.DataGridViewTextBoxColumn).MaxInputLength = 15
                .Item("TRD_PC").Width = 110
                .Item("TRD_PC").HeaderText = "Code"
                .Item("TRD_PC").DisplayIndex = 1
                .Item("PM_NM").Width = 310
                .Item("PM_NM").HeaderText = "Description"
                .Item("PM_NM").ReadOnly = True
                .Item("PM_NM").DisplayIndex = 2
                .Item("TRD_QTY").Width = 58
                .Item("TRD_QTY").HeaderText = "Qty"
                .Item("TRD_QTY").DisplayIndex = 3
                .Item("TRD_QTY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("TRD_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("TRD_QTY").DefaultCellStyle.Format = "N0"

                .Item("TRD_PRT").Width = 79
                .Item("TRD_PRT").HeaderText = "By.Rate"
                .Item("TRD_PRT").DisplayIndex = 4
                .Item("TRD_PRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("TRD_PRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("TRD_PRT").DefaultCellStyle.Format = "N" + LTrim(Str(m_IDecpos))

                .Item("TRD_MRP").Width = 79
                .Item("TRD_MRP").HeaderText = "M.R.P"
                .Item("TRD_MRP").DisplayIndex = 5
                .Item("TRD_MRP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("TRD_MRP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("TRD_MRP").DefaultCellStyle.Format = "N" + LTrim(Str(m_IDecpos))

                .Item("TRD_SRT").Width = 79
                .Item("TRD_SRT").HeaderText = "Ret.Rate"
                .Item("TRD_SRT").DisplayIndex = 6
                .Item("TRD_SRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("TRD_SRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("TRD_SRT").DefaultCellStyle.Format = "N" + LTrim(Str(m_IDecpos))

                .Item("TRD_CRT").Width = 79
                .Item("TRD_CRT").HeaderText = "Con.Rate"
                .Item("TRD_CRT").DisplayIndex = 7
                .Item("TRD_CRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("TRD_CRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("TRD_CRT").DefaultCellStyle.Format = "N" + LTrim(Str(m_IDecpos))

                .Item("TRD_WRT").Width = 79
                .Item("TRD_WRT").HeaderText = "Who.Rate"
                .Item("TRD_WRT").DisplayIndex = 8
                .Item("TRD_WRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("TRD_WRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("TRD_WRT").DefaultCellStyle.Format = "N" + LTrim(Str(m_IDecpos))
                ' LastCol records display index 8, Who.Rate, as the last visible column. The
                ' hidden TRD_OCOD sits after it.
                LastCol = 8

                ' TRD_OCOD stays in SpDt, and so in the saved XML, but takes no space on screen.
                .Item("TRD_OCOD").Width = 0
                .Item("TRD_OCOD").Visible = False
                .Item("TRD_OCOD").DisplayIndex = 9

            End With
            TxtSlno.Text = DgvItem.Rows.Count + 1
            Calc_Total()
            ' Tag is "" while lines are being edited and "Y" during SaveData, so code that reads
            ' it can tell the two states apart.
            DgvItem.Tag = ""
            If Editing = True Then
                ' In edit mode the keys move the grid to its bottom and up one row. DoEvents lets
                ' those queued keystrokes be handled before the current cell is set to the code
                ' column of the last row.
                SendKeys.Send("{PGDN}")
                SendKeys.Send("{UP}")
                DgvItem.Focus()
                Application.DoEvents()
                ' With no rows the index is -1, and the resulting exception ends up in the empty
                ' Catch.
                DgvItem.CurrentCell = DgvItem.Rows(DgvItem.Rows.Count - 1).Cells(1)
            Else
                TxtSlno.Text = 1
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Readies the entry boxes for the next line. The serial number follows the grid's row count,
    ''' and NewProd is reset.
    ''' </summary>
    Private Sub ClearItems()
        On Error Resume Next
        TxtSlno.Text = DgvItem.Rows.Count + 1
        NewProd = False
        TxtPc.Text = ""
        lblpc.Text = ""
        TxtPtax.Text = ""
        TxtTps.Text = ""
        TxtSrt.Text = ""
        TxtPrt.Text = ""
        TxtEqty.Text = ""
        TxtFrq.Text = ""
        TxtRepl.Text = ""
        TxtMrp.Text = ""
        TxtDis.Text = ""
        TxtAmt.Text = ""
        TxtDis2.Text = ""
    End Sub
    ''' <summary>
    ''' Resume Next covers only marking the grid and Calc_Total. From the GoTo onward, errors in
    ''' Setdata or the insert jump to NotSaved.
    ''' </summary>
    Private Sub SaveData()
        On Error Resume Next
        DgvItem.Tag = "Y"
        Calc_Total()
        On Error GoTo NotSaved
        ' Setdata ends in Return True on every path and skips its own errors, so the insert always
        ' follows.
        If Setdata() Then
            RctdataFn.InsertdataOp(RctData)
        End If
        Exit Sub
NotSaved:
        ' The callers skip errors, so a failed save is told here, and a voucher number of 0
        ' keeps the lines on screen.
        MsgBox(Err.Description)
        RctData.Trhvn = 0
    End Sub
    ''' <summary>
    ''' The grid's lines are written twice with identical settings, so Tdet and Adjdet receive the
    ''' same XML text.
    ''' </summary>
    Private Function Setdata() As Boolean
        On Error Resume Next
        Dim WrStr As New System.IO.StringWriter
        Dim WrStradj As New System.IO.StringWriter
        ' This relies on the grid being bound to a DataTable, which Scatter and ClearAll arrange.
        ' The grid's lines are written without the blank one kept at its end.
        M_SpRDt = FilledLines(DgvItem.DataSource)
        ' The table name becomes the element name of each row in the XML, so readers of Tdet can
        ' expect "Table".
        M_SpRDt.TableName = "Table"
        M_SpRDt.WriteXml(WrStr)
        M_SpRDt.TableName = "Table"
        M_SpRDt.WriteXml(WrStradj)
        With RctData
            .Trhbc = txtBranch.Text
            ' The text is converted implicitly to the voucher number. If the conversion fails,
            ' Resume Next skips the line and Trhvn keeps its previous value.
            .Trhvn = txtVouNo.Text
            .Tdet = WrStr.ToString
            .Adjdet = WrStradj.ToString
            .TrhFri = 0
        End With
        Return True
    End Function
    ''' <summary>
    ''' Starts a new voucher. The number comes from RctdataFn.GetOpVouno, and the item and account
    ''' tables are emptied.
    ''' </summary>
    Private Sub ClearAll()
        On Error Resume Next
        Nogroup = False
        NewProd = False
        txtVouNo.Text = RctdataFn.GetOpVouno()
        ' Clear removes the rows but keeps the columns, so the styling Scatter applied still
        ' matches after rebinding. SpDt must already exist; if it doesn't, the error is skipped
        ' like every other here.
        SpDt.Clear()
        DgvItem.DataSource = SpDt
        KeepNewLine(DgvItem)
        AcDt.Clear()
    End Sub

End Class
