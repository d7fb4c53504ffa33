' Runs a Windows Forms screen for stock adjustment vouchers, where each grid line names a product,
' the batch it draws on and the quantities to add or take away. Validating the voucher number
' loads the header into SpBilldata and the lines into M_SpDt through SpBilldataFn. Scatter then
' copies those lines into SpDt, the table bound to DgvVehicle. A batch is picked in a second grid
' that Showstock fills for the row held in Currow, and Enter there writes the batch id into that
' row's ad_stid. Save turns the grid into XML through Setdata and inserts it, while Update does
' the same and then runs Check_stock before UpdateSpAdj and the printed report.
Imports System.Data.SqlClient
Imports System.IO
Public Class SPAdj
    ''' <summary>
    ''' Header of the voucher being edited. GetSpAdjDet fills it on load, and Setdata fills it for
    ''' insert and update. BtnAdok also puts ad-hoc batch fields on it before Addbatch.
    ''' </summary>
    Dim SpBilldata As New ClassSpAdj
    Dim SpBilldataFn As New ClassSpAdjFn
    ''' <summary>
    ''' Holds "I" while the code column's text box is the active editor. CellKeyDown runs the
    ''' product search only in that state and clears it after any F3 or F4.
    ''' </summary>
    Dim sSrchFlg As String
    ''' <summary>
    ''' True when the loaded voucher already exists. Setdata passes it on as SbhExists, and SaveData
    ''' sets it after an insert, so later calls of Setdata report the voucher as existing.
    ''' </summary>
    Dim Editing As Boolean
    ''' <summary>
    ''' Voucher lines as read by GetSpAdjDet. Setdata replaces them with the grid's filled lines
    ''' before writing XML.
    ''' </summary>
    Dim M_SpDt As New DataTable
    ''' <summary>
    ''' Table bound to DgvVehicle. Scatter builds a new one with ten string columns each time a
    ''' voucher is loaded.
    ''' </summary>
    Dim SpDt As New DataTable
    Dim SpMasData As New ClassProduct
    Dim SpMasDataFn As New ClassProductFn
    Dim Sysc As New ClassSettings
    Dim SyscFn As New ClassSettingFn
    ''' <summary>
    ''' Column index that the Enter and end-edit navigation treats as the row's end. Scatter sets it
    ''' to 10, the index the Select Batch button column gets when it is added after the ten bound
    ''' columns (0 to 9).
    ''' </summary>
    Dim Lastcol As Integer
    ''' <summary>
    ''' Batch id handed to GetBarcode while a code is validated. When it is non-zero after the call
    ''' it becomes the row's ad_stid, so the batch is filled without the stock panel.
    ''' </summary>
    Dim Stid As Double
    ''' <summary>
    ''' Holds "Y" while the stock panel was opened by a double-click on the button column.
    ''' DgStock_KeyDown clears it once a batch is chosen.
    ''' </summary>
    Dim Dflg As String
    ''' <summary>
    ''' Grid row that the stock panel and the ad-hoc batch panel work on. The double-click and Enter
    ''' handlers set it before Showstock runs.
    ''' </summary>
    Dim Currow As Integer


    ''' <summary>
    ''' Rebuilds the line grid from M_SpDt and lays out its columns. On Error Resume Next lets any
    ''' failing step be skipped, for example removing ad_select on the first call, before that
    ''' column has ever been added.
    ''' </summary>
    Private Sub Scatter()
        On Error Resume Next

        Dim R As DataRow
        Dim Dc As DataGridViewButtonColumn
        ' Only an existing voucher brings its own date; a new one keeps the date that ClearAll
        ' set.
        If Editing = True Then
            With SpBilldata
                MskDate.Value = .Sbdt
            End With
        End If

        ' A fresh table with every column typed as String is built for each load, so old rows and
        ' columns never carry over from the previous voucher.
        SpDt = Nothing
        DgvVehicle.DataSource = Nothing
        SpDt = New DataTable
        SpDt.Clear()
        SpDt.Columns.Add(New DataColumn("ad_slno", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("ad_spcod", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("sp_nm", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("ad_rate", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("ad_aqty", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("ad_alqty", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("ad_mqty", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("ad_mlqty", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("ad_stid", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("ad_ocod", GetType(System.String)))


        ' Each loaded row fills both ad_spcod and ad_ocod from ad_cod, so the grid keeps the code
        ' the line was read with beside the editable code. The product name comes from PM_NM.
        For Each R In M_SpDt.Rows
            SpDt.Rows.Add(rnull(R("ad_slno")), RnullS(R("ad_cod")), RnullS(R("PM_NM")), rnull(R("ad_rate")), RnullS(R("ad_aqty")), TransformN(rnull(R("ad_alqty")), 6, 0), TransformN(rnull(R("ad_mqty")), 6, 0), TransformN(rnull(R("ad_mlqty")), 6, 0), rnull(R("ad_stid")), RnullS(R("ad_cod")))
        Next
        ' The button column is taken off before rebinding and added back at the end. This keeps it
        ' after the ten bound columns at index 10, the index the double-click and Enter handlers
        ' test.
        DgvVehicle.Columns.Remove("ad_select")
        DgvVehicle.DataSource = SpDt
        KeepNewLine(DgvVehicle)
        DgvVehicle.EnableHeadersVisualStyles = False
        DgvVehicle.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvVehicle.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        With DgvVehicle.Columns
            .Item("ad_slno").Width = 30
            .Item("ad_slno").HeaderText = "Sn"
            .Item("ad_slno").DisplayIndex = 0
            .Item("ad_slno").ReadOnly = True

            ' Codes are limited to 15 characters while typing.
            CType(DgvVehicle.Columns("ad_spcod"), DataGridViewTextBoxColumn).MaxInputLength = 15
            .Item("ad_spcod").Width = 100
            .Item("ad_spcod").HeaderText = "Code"
            .Item("ad_spcod").DisplayIndex = 1

            .Item("sp_nm").Width = 200
            .Item("sp_nm").HeaderText = "Description"
            .Item("sp_nm").ReadOnly = True
            .Item("sp_nm").DisplayIndex = 2

            .Item("ad_rate").Width = 70
            .Item("ad_rate").HeaderText = "Rate"
            .Item("ad_rate").DisplayIndex = 3
            .Item("ad_rate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ad_rate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            ' Decimal places for the rate follow m_IDecpos. With 2, Str gives " 2", LTrim drops
            ' the space, and the format becomes "N2".
            .Item("ad_rate").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            ' The rate and both loose columns are hidden. That leaves Sn, Code, Description, Add,
            ' Less and the batch button on screen.
            .Item("ad_rate").Visible = False


            .Item("ad_aqty").Width = 100
            .Item("ad_aqty").HeaderText = "Add"
            .Item("ad_aqty").DisplayIndex = 4
            .Item("ad_aqty").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ad_aqty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("ad_aqty").DefaultCellStyle.Format = "N0"

            .Item("ad_alqty").Width = 100
            .Item("ad_alqty").HeaderText = "Add(Loose)"
            .Item("ad_alqty").DisplayIndex = 5
            .Item("ad_alqty").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ad_alqty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ad_alqty").DefaultCellStyle.Format = "N0"
            .Item("ad_alqty").Visible = False

            .Item("ad_mqty").Width = 100
            .Item("ad_mqty").HeaderText = "Less"
            .Item("ad_mqty").DisplayIndex = 6
            .Item("ad_mqty").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ad_mqty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ad_mqty").DefaultCellStyle.Format = "N0"

            .Item("ad_mlqty").Width = 100
            .Item("ad_mlqty").HeaderText = "Less(Loose)"
            .Item("ad_mlqty").DisplayIndex = 7
            .Item("ad_mlqty").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ad_mlqty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ad_mlqty").DefaultCellStyle.Format = "N0"
            .Item("ad_mlqty").Visible = False


            Lastcol = 10

            .Item("ad_stid").Visible = False
            .Item("ad_ocod").Visible = False

            Dc = New DataGridViewButtonColumn()
            Me.DgvVehicle.Columns.Add(Dc)
            Dc.Name = "ad_select"
            Dc.HeaderText = "Select Batch"
            Dc.ToolTipText = "Double Click for Reselect"
            Dc.Width = 125
        End With
        Calc_Total()
        DgvVehicle.Tag = ""
    End Sub

    ''' <summary>
    ''' Fills DgStock with the batches held for the product in row Currow at m_BranchCode, totals
    ''' their quantities in LblStock, and shows FraStock. Currow must point at a row with a code
    ''' before the call. Any exception is reported in a message box.
    ''' </summary>
    Private Sub Showstock()
        Try
            Dim dt1 As New DataTable
            Dim Dt As New DataTable
            Dim sqty As Double
            Dim R As DataRow
            DgStock.Refresh()
            Dt = New DataTable

            sqty = 0
            ' Get_Spstock fills dt1 with batch rows. Their ST_EXP value is shown in the ST_BDT
            ' column under the heading Ex.Dt.
            SpBilldataFn.Get_Spstock(Trim(RnullS(DgvVehicle.Rows(Currow).Cells("ad_spcod").Value)), Trim(m_BranchCode), dt1)

            Dt.Columns.Add(New DataColumn("ST_BN", GetType(System.String)))
            Dt.Columns.Add(New DataColumn("ST_BDT", GetType(System.String)))
            Dt.Columns.Add(New DataColumn("ST_PRT", GetType(System.String)))
            Dt.Columns.Add(New DataColumn("ST_SRT", GetType(System.String)))
            Dt.Columns.Add(New DataColumn("ST_QTY", GetType(System.String)))
            Dt.Columns.Add(New DataColumn("ST_BQTY", GetType(System.String)))
            Dt.Columns.Add(New DataColumn("ST_NRT", GetType(System.String)))
            Dt.Columns.Add(New DataColumn("ST_ID", GetType(System.String)))
            Dt.Columns.Add(New DataColumn("ST_BARCODE", GetType(System.String)))


            ' The table is bound while still empty; rows added to it afterwards appear through the
            ' binding.
            DgStock.DataSource = Dt

            For Each R In dt1.Rows
                ' The total sums the raw ST_QTY values, not the formatted strings placed in the
                ' grid; batches of 12 and 30 give 42.
                sqty = sqty + rnull(R("ST_QTY"))
                Dt.Rows.Add(RnullS(R("ST_BN")), RnullS(R("ST_EXP")), TransformN(rnull(R("ST_PRT")), 9, m_IDecpos), TransformN(rnull(R("ST_SRT")), 9, m_IDecpos), TransformN(rnull(R("ST_QTY")), 10, 0), Trim(TransformN(rnull(R("ST_BQTY")), 6, 0)), TransformN(rnull(R("ST_NRT")), 9, m_IDecpos), rnull(R("ST_ID")), RnullS(R("ST_BARCODE")))
            Next
            LblStock.Text = TransformN(sqty, 15, 3)
            ' Tag keeps the numeric total and replaces the "Y" that the double-click stored there.
            LblStock.Tag = sqty

            DgStock.EnableHeadersVisualStyles = False
            DgStock.ColumnHeadersDefaultCellStyle.BackColor = Color.DodgerBlue
            DgStock.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            DgStock.ReadOnly = True
            With DgStock.Columns
                .Item("ST_BN").Width = 90
                .Item("ST_BN").HeaderText = "Batch No."
                .Item("ST_BN").DisplayIndex = 0
                .Item("ST_BN").ReadOnly = True

                .Item("ST_BDT").Width = 90
                .Item("ST_BDT").HeaderText = "Ex.Dt"
                .Item("ST_BDT").DisplayIndex = 1
                .Item("ST_BDT").ReadOnly = True

                .Item("ST_PRT").Width = 70
                .Item("ST_PRT").HeaderText = "By.Rate"
                .Item("ST_PRT").DisplayIndex = 2

                .Item("ST_PRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("ST_PRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("ST_PRT").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

                .Item("ST_SRT").Width = 70
                .Item("ST_SRT").HeaderText = "M.R.P"
                .Item("ST_SRT").DisplayIndex = 3
                .Item("ST_SRT").ReadOnly = True

                .Item("ST_SRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("ST_SRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("ST_SRT").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

                .Item("ST_QTY").Width = 70
                .Item("ST_QTY").HeaderText = "QTY"
                .Item("ST_QTY").DisplayIndex = 4
                .Item("ST_QTY").ReadOnly = True

                .Item("ST_QTY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("ST_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("ST_QTY").DefaultCellStyle.Format = "N0"

                .Item("ST_BQTY").Width = 80
                .Item("ST_BQTY").HeaderText = "STD.PACK"
                .Item("ST_BQTY").DisplayIndex = 5
                .Item("ST_BQTY").Visible = False

                .Item("ST_NRT").Width = 100
                .Item("ST_NRT").HeaderText = "Cost"
                .Item("ST_NRT").DisplayIndex = 6
                .Item("ST_NRT").ReadOnly = True
                .Item("ST_NRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("ST_NRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("ST_NRT").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
                .Item("ST_ID").Width = 100
                .Item("ST_ID").HeaderText = "ID"
                .Item("ST_ID").DisplayIndex = 7
                .Item("ST_ID").ReadOnly = True
                .Item("ST_ID").Visible = False


                .Item("ST_BARCODE").Width = 70
                .Item("ST_BARCODE").HeaderText = "Barcode"
                .Item("ST_BARCODE").DisplayIndex = 8
                .Item("ST_BARCODE").Visible = False

            End With
            ' FraStock stays visible until Enter in DgStock picks a batch.
            FraStock.Visible = True
            ' Mono gives rows added after binding no current cell, so the first batch is made current.
            If DgStock.Rows.Count > 0 Then DgStock.CurrentCell = DgStock(0, 0)
            DgStock.Focus()

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Lists earlier adjustments of the branch from Get_SPAdjcopy in DgvCopy, laying out only its
    ''' in_no and in_dt columns. The returned table must hold both columns, or the layout step
    ''' throws. A double-click on that grid prints the chosen adjustment.
    ''' </summary>
    Private Sub ScatterCopy()
        Dim dt As New DataTable

        dt.Clear()
        dt = SpBilldataFn.Get_SPAdjcopy(m_BranchCode)
        DgvCopy.DataSource = dt
        DgvCopy.EnableHeadersVisualStyles = False
        DgvCopy.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvCopy.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        With DgvCopy.Columns
            .Item("in_no").Width = 100
            .Item("in_no").HeaderText = "No."
            .Item("in_no").DisplayIndex = 0
            .Item("in_no").ReadOnly = True

            .Item("in_dt").Width = 100
            .Item("in_dt").HeaderText = "Date"
            .Item("in_dt").DisplayIndex = 1
            .Item("in_dt").ReadOnly = True

        End With

    End Sub

    ''' <summary>
    ''' Prints one adjustment. RPT_SPAdj supplies the rows, the Crystal report spADJ.rpt in the
    ''' Reports folder under the startup path lays them out, and m_sFirm goes in as parameter
    ''' Firmnm. The viewer opens without its export button and is not waited on.
    ''' </summary>
    Private Sub View_Spbill(ByVal Billno As String, ByVal Brcod As String)
        Dim RptView As New Rpt_Viewer
        Dim Cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim Dt As New DataTable

        Dt = SpBilldataFn.RPT_SPAdj(Billno, Brcod)
        Cr.Load(Application.StartupPath & "/Reports/spADJ.rpt")
        RptView.CrptV.ShowExportButton = False
        Cr.SetDataSource(Dt)
        Cr.SetParameterValue("Firmnm", m_sFirm)
        RptView.CrptV.ReportSource = Cr
        RptView.Show()
    End Sub
    ''' <summary>
    ''' Only clears DgvVehicle.Tag. SaveData sets the Tag to "Y" again once its insert step is done,
    ''' so the grid is left marked "Y" after a save.
    ''' </summary>
    Private Sub Calc_Total()
        DgvVehicle.Tag = ""
    End Sub

    ''' <summary>
    ''' Returns True when every grid line with a code has a batch, a known product and enough stock
    ''' in that batch for its Less quantities. The first failing line shows a message and returns
    ''' False. Lines with a blank code, such as the new-row line, are skipped, and any exception
    ''' also yields False.
    ''' </summary>
    Private Function Check_stock() As Boolean

        Check_stock = True
        Try
            Dim R As DataGridViewRow
            Dim bqty, totbqty As Double
            Dim usedqty As New Dictionary(Of Double, Double)
            totbqty = 0
            For Each R In DgvVehicle.Rows

                If Len(Trim(RnullS(R.Cells("ad_spcod").Value))) <> 0 Then

                    ' A batch id of 0 means none was picked, either through the stock panel or
                    ' through the code lookup.
                    If rnull(R.Cells("ad_stid").Value) = 0 Then
                        MsgBox("No Batch Selected for item " & RnullS(R.Cells("sp_nm").Value))
                        Check_stock = False
                        Exit Function
                    End If

                    ' GetProMas loads the product into SpMasData, whose CPM_UN is used just below.
                    SpMasDataFn.GetProMas(Trim(RnullS(R.Cells("ad_spcod").Value)), SpMasData)
                    If SpMasData.CPM_EXIST = 0 Then
                        Check_stock = False
                        MsgBox("Invalid product")
                        Exit Function
                    End If

                    ' The amount taken out is counted in loose units: 2 in Less with CPM_UN 10 and
                    ' 3 in Less(Loose) gives 2 × 10 + 3 = 23. Add quantities are not checked.
                    totbqty = rnull(R.Cells("ad_mqty").Value) * rnull(SpMasData.CPM_UN)
                    totbqty = totbqty + rnull(R.Cells("ad_mlqty").Value)

                    ' Stock is checked against the chosen batch only. Quantities of rows drawing
                    ' on the same batch are summed before comparing.
                    If usedqty.ContainsKey(rnull(R.Cells("ad_stid").Value)) Then totbqty = totbqty + usedqty(rnull(R.Cells("ad_stid").Value))
                    ' For example, two lines on batch 7 that each take 23 make the second line
                    ' compare 46 against that batch.
                    usedqty(rnull(R.Cells("ad_stid").Value)) = totbqty
                    ' Get_stockid gives what batch ad_stid holds for this product at the branch.
                    bqty = SpBilldataFn.Get_stockid(SpMasData.CPM_COD, m_BranchCode, rnull(R.Cells("ad_stid").Value))
                    If bqty < totbqty Then
                        MsgBox("Insufficient Stock for item " & RnullS(R.Cells("sp_nm").Value))
                        Check_stock = False
                        Exit Function
                    End If

                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
            Check_stock = False
        End Try

    End Function
    ''' <summary>
    ''' Marks the grid and inserts the voucher built by Setdata. As shown, Setdata only returns
    ''' True, so Insertdata always runs, and Editing becomes True afterwards.
    ''' </summary>
    Private Sub SaveData()

        DgvVehicle.Tag = "Y"
        Calc_Total()
        If Setdata() Then
            SpBilldataFn.Insertdata(SpBilldata)
            Editing = True
        End If
        DgvVehicle.Tag = "Y"
    End Sub


    ''' <summary>
    ''' Copies the screen into SpBilldata: the date, the branch, the voucher number, and the lines
    ''' as XML in Spdet. The table is named "Table" before WriteXml, so each line is written under
    ''' that element name, and no schema is written with it.
    ''' </summary>
    Private Function Setdata() As Boolean
        Dim Sw As New StringWriter
        ' M_SpDt holds the lines of the table the grid is bound to, so rows deleted in the grid are
        ' not written, nor the blank line kept at its end.
        M_SpDt = FilledLines(DgvVehicle.DataSource)
        M_SpDt.TableName = "Table"
        M_SpDt.WriteXml(Sw)

        If Sysc.Autodate = 0 Then
        End If

        With SpBilldata
            .Sbhvn = Val(txtVouNo.Text)
            .Sbdt = MskDate.Value
            .Sbhbc = m_BranchCode
            .Sbhvn = Val(txtVouNo.Text)
            .Spdet = Sw.ToString()
            ' SbhExists tells the data class whether the voucher is already stored.
            If Editing Then
                .SbhExists = True
            Else : .SbhExists = False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Starts a blank voucher, taking the date from m_Date and the next number from GetVouno, with
    ''' no lines. Clearing SpDt keeps its columns, so the grid layout from the last Scatter stays in
    ''' place.
    ''' </summary>
    Private Sub ClearAll()
        MskDate.Value = m_Date
        txtVouNo.Text = SpBilldataFn.GetVouno()
        SpDt.Clear()
        KeepNewLine(DgvVehicle)
    End Sub


    ''' <summary>
    ''' Every time the number box gets focus, the screen is cleared and a fresh number is fetched,
    ''' so returning to the box drops unsaved lines. A returned 0 becomes 1.
    ''' </summary>
    Private Sub txtVouNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVouNo.GotFocus
        ClearAll()
        If Val(txtVouNo.Text) = 0 Then
            txtVouNo.Text = 1
        End If
    End Sub

    ''' <summary>
    ''' Loads the voucher typed in txtVouNo. A blank box cancels, so focus stays in it, and a number
    ''' of 0 becomes 1. When a default branch is set, an existing voucher of another branch is
    ''' refused and Scatter is skipped.
    ''' </summary>
    Private Sub txtVouNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtVouNo.Validating
        If Len(Trim(txtVouNo.Text)) = 0 Then
            e.Cancel = True
        Else
            ' Save turns cmdSave off after use, and it is turned back on only here.
            cmdSave.Enabled = True
            CmdUpdate.Enabled = True
            If Val(txtVouNo.Text) = 0 Then
                txtVouNo.Text = "1"
            Else
            End If
            ' GetSpAdjDet fills SpBilldata and M_SpDt; SbhExists on the result tells whether the
            ' voucher was found.
            SpBilldataFn.GetSpAdjDet(Val(txtVouNo.Text), SpBilldata, M_SpDt)

            If SpBilldata.SbhExists = False Then
                Editing = False
            Else
                Editing = True
                If Len(Trim(m_BranchCode)) <> 0 Then
                    If Trim(m_BranchCode) <> Trim(SpBilldata.Sbhbc) Then
                        MessageBox.Show("This voucher does not belongs to Default Branch")
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
            Scatter()
        End If
    End Sub

    Private Sub SPAdj_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub SPBill_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Validation is switched off first, so the number box's Validating handler, which can
        ' cancel, does not hold up closing.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Escape asks before closing, but only while the grid's edit mode is EditOnEnter. Enter in any
    ''' control other than a button or grid is turned into Tab, so data entry moves from field to
    ''' field.
    ''' </summary>
    Private Sub SPBill_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then 'escape = 27
            If DgvVehicle.EditMode = DataGridViewEditMode.EditOnEnter Then
                If MsgBox("Do you want exit  ", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then  'enter = 13
                    Me.Close()
                Else
                End If
            Else

            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Then
                Exit Sub
            End If
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub SPBill_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ";" Then
            e.KeyChar = ""
        End If
    End Sub

    Private Sub SPBill_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ClearAll()
    End Sub
    ''' <summary>
    ''' Saves the lines without the stock check that Update runs. A grid whose first line has no
    ''' code counts as empty.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        If DgvVehicle.RowCount = 0 Or Len(Trim(RnullS(DgvVehicle(1, 0).Value))) = 0 Then
            System.Windows.Forms.MessageBox.Show("No Record entered")
            Exit Sub
        End If
        cmdSave.Enabled = False
        SaveData()
        ClearAll()
        txtVouNo.Focus()

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub CellKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)

    End Sub
    ''' <summary>
    ''' F3 and F4 act alike. The editor's text goes into LblError, m_srchpromas works on that label,
    ''' and whatever it leaves there becomes the code in column 1 and in the editor. After the
    ''' search, sSrchFlg is cleared, so a further F3 or F4 searches only after the editor is shown
    ''' again for column 1.
    ''' </summary>
    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

        If e.KeyCode = Keys.F3 Then
            If sSrchFlg = "I" Then
                LblError.Text = RnullS(sender.text)

                m_srchpromas(LblError)
                DgvVehicle(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                sender.text = LblError.Text
                LblError.Text = ""
            End If
            sSrchFlg = ""


        End If
        If e.KeyCode = Keys.F4 Then
            If sSrchFlg = "I" Then
                LblError.Text = RnullS(sender.text)

                m_srchpromas(LblError)
                DgvVehicle(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                sender.text = LblError.Text
                LblError.Text = ""
            End If
            sSrchFlg = ""


        End If
    End Sub
    ''' <summary>
    ''' Moves to column 3 of the next row.
    ''' </summary>
    Private Sub SkipSlno(ByVal sender As Object, ByVal e As System.EventArgs)
        DgvVehicle.CurrentCell = DgvVehicle.Rows(DgvVehicle.CurrentRow.Index + 1).Cells(3)
    End Sub

    ''' <summary>
    ''' Column 10 is the Select Batch button column; a double-click there opens the stock panel for
    ''' that row. Errors are ignored.
    ''' </summary>
    Private Sub DgvVehicle_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellDoubleClick
        Try
            If e.ColumnIndex = 10 Then
                Dflg = "Y"
                LblStock.Tag = "Y"
                Currow = e.RowIndex
                Showstock()
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Moves the cursor with keystrokes after an edit ends. Columns 2 up to Lastcol-1 get Tab then
    ''' Up: Enter has already moved the grid down a row, so Up brings it back and Tab steps right.
    ''' After the code column, Up then Right lands on Description, which CellEnter skips because it
    ''' is read-only.
    ''' </summary>
    Private Sub DgvVehicle_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellEndEdit
        On Error Resume Next
        If e.ColumnIndex >= 2 And e.ColumnIndex < Lastcol Then
            SendKeys.Send("{TAB}")
            SendKeys.Send("{UP}")
        ElseIf e.ColumnIndex = Lastcol Then
            SendKeys.Send("{home}")
        ElseIf e.ColumnIndex = 1 Then
            SendKeys.Send("{Up}")
            SendKeys.Send("{RIGHT}")
        End If
    End Sub

    ''' <summary>
    ''' Read-only cells pass focus on with Tab, except right after a Left arrow, which sets
    ''' txtVouNo.Tag to "Y" so that moving left is not bounced back. The tag is cleared on each cell
    ''' entered, and the current row's button cell gets its caption here.
    ''' </summary>
    Private Sub DgvVehicle_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellEnter
        On Error Resume Next
        If DgvVehicle.CurrentCell.ReadOnly = True Then
            If txtVouNo.Tag <> "Y" Then
                SendKeys.Send("{Tab}")
            End If
        End If
        DgvVehicle.Rows(DgvVehicle.CurrentRow.Index).Cells("ad_select").Value = "Doub.Click/Reselect"

        txtVouNo.Tag = ""
    End Sub
    Private Sub DgvVehicle_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellLeave
        Try
            ' Clears any message left on LblError when the cursor leaves a cell.
            ErrMsg.SetError(LblError, "") : LblError.Text = ""
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Checks a code typed in column 1; a blank code is accepted as it is. GetBarcode turns the
    ''' code into a product code and may give a batch id. A known product fills the code, the
    ''' description and ad_ocod. An unknown one opens the product search with the typed text and
    ''' writes the choice back. It then sends Enter when something was chosen, so the new code is
    ''' validated in turn, and cancels so the cell keeps focus.
    ''' </summary>
    Private Sub DgvVehicle_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvVehicle.CellValidating

        On Error Resume Next

        Dim sval As String
        If e.ColumnIndex = 1 Then
            If Len(Trim(e.FormattedValue)) = 0 Then
                Exit Sub
            End If
            Stid = 0
            sval = SpMasDataFn.GetBarcode(Trim(RnullS(e.FormattedValue)), Stid, "")
            If Stid <> 0 Then
                DgvVehicle.CurrentRow.Cells("ad_stid").Value = Stid
            End If

            SpMasDataFn.GetProMas(sval, SpMasData)
            If SpMasData.CPM_EXIST = 0 Then
                LblError.Text = e.FormattedValue
                m_srchpromas(LblError)
                DgvVehicle(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                DgvVehicle.RefreshEdit()

                If Len(Trim(LblError.Text)) <> 0 Then
                    SendKeys.Send("{Enter}")
                End If
                LblError.Text = ""
                e.Cancel = True
            Else
                DgvVehicle(1, e.RowIndex).Value = sval
                DgvVehicle.RefreshEdit()
                DgvVehicle(2, e.RowIndex).Value = SpMasData.CPM_NM
                DgvVehicle.CurrentRow.Cells("ad_ocod").Value = Trim(RnullS(DgvVehicle.CurrentRow.Cells("ad_spcod").Value))
            End If
        Else
        End If
    End Sub

    Private Sub DgvVehicle_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellValueChanged
    End Sub

    ''' <summary>
    ''' A value the grid cannot accept puts "Invalid Data Entered" on LblError and its error marker
    ''' and cancels the failing step.
    ''' </summary>
    Private Sub DgvVehicle_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DgvVehicle.DataError
        Try
            ErrMsg.SetError(LblError, "") : LblError.Text = ""

            ErrMsg.SetError(LblError, "Invalid Data Entered") : LblError.Text = "Invalid Data Entered"
            e.Cancel = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The grid reuses one TextBox editor across cells, so handlers are removed before being added.
    ''' Otherwise each visit to column 1 would attach another copy, and one key would run the search
    ''' several times. Only the code column's text editor gets them, and sSrchFlg is armed at the
    ''' same time.
    ''' </summary>
    Private Sub DgvVehicle_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvVehicle.EditingControlShowing
        On Error Resume Next
        Dim ikpt As Integer
        If DgvVehicle.CurrentCell.ColumnIndex = 1 AndAlso TypeOf e.Control Is TextBox Then
            ikpt = 1
        Else
            ikpt = 0
        End If
        If ikpt = 1 Then
            sSrchFlg = "I"

            RemoveHandler DirectCast(e.Control, TextBox).KeyPress, New System.Windows.Forms.KeyPressEventHandler(AddressOf CellKeyPress)

            AddHandler DirectCast(e.Control, TextBox).KeyPress, New System.Windows.Forms.KeyPressEventHandler(AddressOf CellKeyPress)
            RemoveHandler DirectCast(e.Control, TextBox).KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf CellKeyDown)
            AddHandler DirectCast(e.Control, TextBox).KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf CellKeyDown)
        End If

    End Sub

    ''' <summary>
    ''' Handles keys on the grid itself rather than in a cell editor. Left marks txtVouNo.Tag for
    ''' CellEnter, and Delete asks before removing the current row. F3 in the code column searches
    ''' from the cell's value. Enter opens the stock panel on column 10 and otherwise moves right or
    ''' to the row start. On the last row there is no row below for Enter to move to, so Up is not
    ''' sent there.
    ''' </summary>
    Private Sub DgvVehicle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvVehicle.KeyDown

        On Error Resume Next
        If e.KeyCode = Keys.Left Then
            txtVouNo.Tag = "Y"
        End If

        If e.KeyCode = Keys.Delete Then
            If MsgBox("Delete Row", MsgBoxStyle.Information Or MsgBoxStyle.OkCancel Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
                DgvVehicle.Rows.Remove(DgvVehicle.CurrentRow)
                Calc_Total()
            End If

        End If
        If e.KeyCode = Keys.F3 Then

            If DgvVehicle.CurrentCell.ColumnIndex = 1 Then
                LblError.Text = RnullS(DgvVehicle(1, DgvVehicle.CurrentRow.Index).Value)
                m_srchpromas(LblError)
                DgvVehicle(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                If Len(Trim(LblError.Text)) <> 0 Then
                    SendKeys.Send("{Enter}")
                End If
                LblError.Text = ""
            End If

        ElseIf e.KeyCode = Keys.Enter Then

            If DgvVehicle.CurrentCell.ColumnIndex = 10 Then
                Currow = DgvVehicle.CurrentRow.Index
                Showstock()

            ElseIf DgvVehicle.CurrentCell.ColumnIndex > 2 And DgvVehicle.CurrentCell.ColumnIndex < Lastcol Then
                SendKeys.Send("{TAB}")
                If DgvVehicle.CurrentRow.Index + 1 < DgvVehicle.Rows.Count Then
                    SendKeys.Send("{UP}")
                End If

            ElseIf DgvVehicle.CurrentCell.ColumnIndex = Lastcol Then
                SendKeys.Send("{HOME}")
            ElseIf DgvVehicle.CurrentCell.ColumnIndex = 1 Then
                If DgvVehicle.CurrentRow.Index + 1 < DgvVehicle.Rows.Count Then
                    SendKeys.Send("{UP}")
                End If
                SendKeys.Send("{RIGHT}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Numbers the row being entered from its index, so row 0 shows 1. Only the entered row is
    ''' renumbered, so after a delete the rows below keep their old numbers until each is entered.
    ''' </summary>
    Private Sub DgvVehicle_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.RowEnter
        On Error Resume Next
        DgvVehicle(0, e.RowIndex).Value = e.RowIndex + 1
    End Sub

    Private Sub DgvVehicle_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DgvVehicle.RowsAdded
    End Sub

    Private Sub DgvVehicle_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvVehicle.RowValidating
        Calc_Total()
    End Sub


    ''' <summary>
    ''' Writes the voucher and then applies it. SaveData runs before Check_stock, so the insert
    ''' happens even when the stock check then stops the update; only UpdateSpAdj and the report
    ''' depend on the check. When SpBilldata.Billno is not blank after the call, that bill is
    ''' printed.
    ''' </summary>
    Private Sub CmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdUpdate.Click
        If (DgvVehicle.RowCount = 0 Or Len(Trim(RnullS(DgvVehicle(1, 0).Value))) = 0) Then
            System.Windows.Forms.MessageBox.Show("No Record entered")
            Exit Sub
        End If

        SaveData()


        If Check_stock() = False Then
            Exit Sub
        End If
        ' The button stays off during the update and is turned back on at the end.
        CmdUpdate.Enabled = False
        SpBilldataFn.UpdateSpAdj(SpBilldata.Sbhvn, SpBilldata.Sbhbc, m_Constring, m_LogedinUser, SpBilldata, Sysc.Autodate)
        If Len(Trim(SpBilldata.Billno)) <> 0 Then
            View_Spbill(Trim(SpBilldata.Billno), m_BranchCode)
        End If
        ClearAll()
        txtVouNo.Focus()
        CmdUpdate.Enabled = True
    End Sub

    ''' <summary>
    ''' Prints the adjustment whose number is in the first column of the chosen copy row.
    ''' </summary>
    Private Sub DgvCopy_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvCopy.DoubleClick
        View_Spbill(Trim(RnullS(DgvCopy(0, DgvCopy.CurrentRow.Index).Value)), m_BranchCode)
    End Sub

    ''' <summary>
    ''' Enter picks the current batch: its ST_ID goes into ad_stid of row Currow whatever Dflg
    ''' holds. The panel then closes, and focus returns to the grid at the row start.
    ''' </summary>
    Private Sub DgStock_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgStock.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then

            If Dflg = "Y" Then
                DgvVehicle.Rows(Currow).Cells("ad_stid").Value = rnull(DgStock.Rows(DgStock.CurrentRow.Index).Cells("ST_ID").Value)
            Else
                DgvVehicle.Rows(Currow).Cells("ad_stid").Value = rnull(DgStock.Rows(DgStock.CurrentRow.Index).Cells("ST_ID").Value)
            End If
            Dflg = ""
            FraStock.Visible = False

            DgvVehicle.Focus()

            SendKeys.Send("{home}")

        End If

    End Sub

    Private Sub BtnAdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdclose.Click
        FraAdhoc.Visible = False
        DgvVehicle.Focus()
    End Sub

    ''' <summary>
    ''' Creates a batch from the ad-hoc panel for the product in row Currow at the branch, then
    ''' reloads the stock panel so the new batch can be picked there. Empty number boxes give 0
    ''' through Val.
    ''' </summary>
    Private Sub BtnAdok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdok.Click
        SpBilldata.Batch = Trim(TxtAdBn.Text)
        SpBilldata.ExpDt = Trim(TxtAexp.Text)
        SpBilldata.Mrp = Val(TxtAmrp.Text)
        SpBilldata.Cost = Val(Txtcost.Text)
        SpBilldata.Pmcod = Trim(RnullS(DgvVehicle.Rows(Currow).Cells("ad_spcod").Value))
        SpBilldata.Un = Val(TxtAun.Text)
        SpBilldata.Refno = Trim(TxtAref.Text)
        SpBilldata.Brcod = m_BranchCode
        SpBilldataFn.Addbatch(SpBilldata)
        FraAdhoc.Visible = False
        Showstock()
        DgStock.Focus()
    End Sub

    ''' <summary>
    ''' Opens the ad-hoc batch panel with blank batch, expiry and reference fields. MRP, cost and
    ''' unit come from SpMasData, which holds the product GetProMas loaded last, not necessarily the
    ''' one in row Currow.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FraAdhoc.Visible = True
        TxtAdBn.Text = ""
        TxtAexp.Text = ""
        TxtAref.Text = ""
        TxtAmrp.Text = SpMasData.CPM_MRP
        Txtcost.Text = SpMasData.CPM_NRT
        TxtAun.Text = SpMasData.CPM_UN
        TxtAdBn.Focus()
    End Sub
End Class
