' Edits one voucher at a time. A voucher number entered in TxtVou is loaded through
' RctDataFn.GetPRVou into RctData (header) and SpDt (lines), and scatter then copies the lines
' into a string-typed table bound to DgvVehicle. In the grid, each line's account and
' profit-centre code is looked up as the cell is validated, and Calc_Total keeps the serial
' numbers and LblTotal current. CmdAdjust opens the FraCol panel, where the voucher total is
' spread over the account's bills in ColGrid. Closing that panel writes the adjustments back
' through DelHashcol and AddHashcol. Save sends the grid lines as XML with the header through
' AddPRVou; RctData, LastCol and the grid Tag flags are shared by most handlers.
Imports System.ComponentModel
Imports System.IO

Public Class PRVou
    ''' <summary>
    ''' Passed to the branch, profit-centre and voucher data calls; the account lookups through
    ''' AcdataFn are called without it.
    ''' </summary>
    Dim DbService1 As New ClassServer
    ''' <summary>
    ''' Grid index of the last editable visible column of DgvVehicle: 3 (amount) without profit
    ''' centres, 6 (PC) with them. Navigation jumps to Home after this column.
    ''' </summary>
    Dim LastCol As Integer
    Dim Billrow As Integer
    Dim Crow As Integer
    Dim Ccol As Integer
    ''' <summary>
    ''' Set when Escape is pressed in ColGrid and read by ColGrid_LostFocus to decide whether to
    ''' write the adjustments back. Get_Bills resets it, and so does CheckColtotal when the balance
    ''' is negative.
    ''' </summary>
    Dim Esc As Boolean
    ''' <summary>
    ''' "A" while the column-1 editor is showing, "P" for column 6, empty otherwise; it tells
    ''' CellKeyDown which search F3 opens.
    ''' </summary>
    Dim sSrchFlg As String
    ''' <summary>
    ''' True when the last voucher number validated exists; scatter copies the header fields to the
    ''' screen only in that case.
    ''' </summary>
    Dim Editing As Boolean
    Dim Acdata As New ClassAcmas
    Dim Brdata As New ClassBrmas
    Dim BrdataFn As New ClassBrmasFn
    Dim AcdataFn As New ClassAcmasFn
    ''' <summary>
    ''' One object reused for every voucher. GetPRVou refills it, and its VouExists decides between
    ''' insert and update on save. For an existing voucher, LeCldt, Leflg and Rc keep whatever
    ''' GetPRVou loaded, because the save sets them only for new vouchers.
    ''' </summary>
    Dim RctData As New ClassPRVou
    Dim RctDataFn As New ClassPRVouFn
    Dim Profitdata As New ClassPrmas
    Dim ProfitDataFn As New ClassPrmasFn
    ''' <summary>
    ''' Lines returned by GetPRVou. scatter copies them into Acdt, and ClearAll empties it and binds
    ''' it directly.
    ''' </summary>
    Dim SpDt As New DataTable
    Dim ColDt As New DataTable
    ''' <summary>
    ''' Reused by Get_Bills for two queries in a row: first the saved adjustments, then the
    ''' outstanding bills.
    ''' </summary>
    Dim Pbilldt As New DataTable
    ''' <summary>
    ''' Its columns are created once, by ClearColgrid at load. Later Clear calls remove only rows,
    ''' so the columns stay.
    ''' </summary>
    Dim RtcColDt As New DataTable
    ''' <summary>
    ''' Rebuilt from SpDt on every scatter, with every column typed as String so the grid takes
    ''' typed text as entered.
    ''' </summary>
    Dim Acdt As New DataTable
    ''' <summary>
    ''' Highest voucher number TxtVou_Validating accepts. It is set on each GotFocus from the next
    ''' free number, or from m_Gvouno when that is passed in.
    ''' </summary>
    Dim LastVou As Double
    Dim M_VehRDt As New DataTable
    Private m_EditingRow As Integer
    Private m_EditCol As Integer
    Public Shared i As Integer = New Integer

    Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        Try
            ' The search is limited to ac_typ='1', the same type txtcode_Validating requires, so a
            ' picked code passes validation.
            If e.KeyCode = Keys.F3 Then ModuleSrch.m_ACSrch((txtcode), "ac_typ='1'")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RctVou_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Validation is switched off before disposing, so Validating handlers that cancel on
            ' blank or unknown input are not raised while the form goes away.
            AutoValidate = Windows.Forms.AutoValidate.Disable
            Dispose()
        Catch
        End Try
    End Sub

    Private Sub RctVou_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Enter acts as Tab on ordinary controls. Buttons and grids keep Enter, and the
            ' vehicle grid gives it its own meaning in DgvVehicle_KeyDown.
            If e.KeyCode = Keys.Enter Then
                If TypeOf ActiveControl Is Button Or TypeOf ActiveControl Is DataGridView Or TypeOf ActiveControl Is DataGrid Then Exit Sub
                SendKeys.Send("{tab}")
            End If
        Catch
        End Try
    End Sub

    Private Sub RctVou_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' A typed semicolon is replaced with Nothing, so no semicolon reaches the controls.
        If e.KeyChar = ";" Then
            e.KeyChar = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The header account must be non-blank, must exist and must have Actyp "1". Any failure,
    ''' including an exception in the lookup, cancels and keeps focus in the box. On success its
    ''' name is shown in LblCabank.
    ''' </summary>
    Private Sub txtcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcode.Validating
        Try
            If Len(Trim(txtcode.Text)) = 0 Then
                e.Cancel = True
                Exit Sub
            End If
            AcdataFn.GetAcmas(Trim(txtcode.Text), Acdata)
            If Not Acdata.Acexists Then
                e.Cancel = True
                Exit Sub
            End If
            If Acdata.Actyp <> "1" Then
                e.Cancel = True
                Exit Sub
            Else
                LblCabank.Text = Acdata.Acnm
            End If
        Catch
            e.Cancel = True
        End Try
    End Sub

    Private Sub txtgroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBc.KeyDown
        Try
            If e.KeyCode = Keys.F3 Then ModuleSrch.m_SrchBranch((txtBc))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A blank or unknown branch cancels. Unlike txtcode, an exception during the lookup does not
    ''' cancel. A known branch shows its name in LblBc.
    ''' </summary>
    Private Sub txtBc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBc.Validating
        Try
            If Len(Trim(txtBc.Text)) = 0 Then
                e.Cancel = True
                Exit Sub
            End If
            BrdataFn.GetBrmas(Trim(txtBc.Text), Brdata, DbService1)
            If Not Brdata.BrExists Then
                e.Cancel = True
                Exit Sub
            End If
            LblBc.Text = Brdata.Brnm
        Catch
        End Try
    End Sub

    Private Sub CmdSave_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click

     ' The XML of the grid lines is built before the blank-field checks. An early Exit Sub
     ' therefore discards it, and nothing is stored.
     Try
            Dim str1 As New StringWriter
            Dim str2 As New StringWriter


            ' The grid table's lines, less the blank one, are written to XML under the name
            ' "Table" and stored as RctData.Det.
            M_VehRDt = FilledLines(DgvVehicle.DataSource)
            M_VehRDt.TableName = "Table"
            M_VehRDt.WriteXml(str1)

            If Len(Trim(txtcode.Text)) = 0 Then MessageBox.Show("Code Blank ! Cannot Save") : Exit Sub
            If Len(Trim(txtBc.Text)) = 0 Then MessageBox.Show("Branch  Blank ! Cannot Save") : Exit Sub
            ' Recomputes LblTotal from the grid so the amount saved in LeAmt matches the lines now
            ' shown, not the last stored total.
            Calc_Total()
            RctData.Accod = Trim(txtcode.Text)
            RctData.LeAmt = Val(LblTotal.Text)
            RctData.Bdt = Format(DtpBdt.Value, "yyyy/MM/dd")
            ' VouExists comes from the last GetPRVou. editdata 1 updates an existing voucher; 0
            ' inserts a new one, and only then are the closing date, flag and Rc initialised.
            If RctData.VouExists Then
                RctData.editdata = 1
            Else
                RctData.editdata = 0
                RctData.LeCldt = Dtpdt.Value
                RctData.Leflg = ""
                RctData.Rc = ""
            End If

            RctData.Brcod = Trim(txtBc.Text)
            RctData.Nar = Trim(TxtNar.Text)
            RctData.Ledt = Dtpdt.Value
            RctData.Lern = Trim(txtRem.Text)
            ' Leopc takes the column-1 code of the first grid line.
            RctData.Leopc = Trim(RnullS(DgvVehicle.Item(1, 0).Value))
            RctData.Vouno = Val(TxtVou.Text)
            RctData.Det = str1.ToString
            ' The line XML goes both in RctData.Det and as a separate argument.
            RctDataFn.AddPRVou(RctData, RctData.Det, DbService1)
            ' ClearAll fetches the next free voucher number, so the form is ready for a new entry
            ' after every save.
            Call ClearAll()
            TxtVou.Focus()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Public Sub scatter()
        Try                          'scatters data to object
            ' For a new voucher the header boxes keep what was already on screen; only the line
            ' grid below is rebuilt.
            If Editing = True Then

                txtBc.Text = RctData.Brcod
                LblBc.Text = RctData.Brnm
                TxtNar.Text = Trim(RnullS(RctData.Nar))
                txtRem.Text = Trim(RnullS(RctData.Lern))
                txtcode.Text = Trim(RnullS(RctData.Accod))
                DtpBdt.Text = RctData.Bdt
                LblCabank.Text = Trim(RnullS(RctData.Acnm))
                ' Branch controls are made visible again when branch accounting is on, as at load.
                If m_Sysc.BranchAccounting Then LblBc.Visible = True : txtBc.Visible = True
                Dtpdt.Value = RctData.Ledt
            End If
            Acdt = New DataTable
            Acdt.Clear()
            Acdt.Columns.Add(New DataColumn("le_sn", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_cod", GetType(String)))
            Acdt.Columns.Add(New DataColumn("ac_nm", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_amt", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_cdt", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_flg", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_pc", GetType(String)))
            Acdt.Columns.Add(New DataColumn("pr_nm", GetType(String)))
            Acdt.Columns.Add(New DataColumn("ac_untyp", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_rc", GetType(String)))
            For Each rowsel As DataRow In SpDt.Rows
                ' Values are passed in the column order above. Amounts go through TransformN with
                ' m_IDecpos; le_cdt is copied unchanged.
                Acdt.Rows.Add(rnull(rowsel("le_sn")), RnullS(rowsel("le_cod")), RnullS(rowsel("ac_nm")), TransformN(rnull(rowsel("le_amt")), 12, m_IDecpos, False, ""), rowsel("le_cdt"), RnullS(rowsel("le_flg")), RnullS(rowsel("le_pc")), RnullS(rowsel("pr_nm")), RnullS(rowsel("ac_untyp")), RnullS(rowsel("le_rc")))
            Next
            DgvVehicle.DataSource = Acdt
            KeepNewLine(DgvVehicle)
            DgvVehicle.EnableHeadersVisualStyles = False
            DgvVehicle.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
            DgvVehicle.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            ' DisplayIndex keeps the visual order equal to the column order, so the numeric
            ' indices used by the grid handlers mean: 1 code, 2 name, 3 amount, 6 PC, 7 PC name, 8
            ' untyp.
            With DgvVehicle.Columns
                .Item("le_sn").Width = 30
                .Item("le_sn").HeaderText = "Sn"
                .Item("le_sn").DisplayIndex = 0
                .Item("le_sn").ReadOnly = True
                .Item("le_sn").SortMode = DataGridViewColumnSortMode.NotSortable
                CType(.Item("le_cod"), DataGridViewTextBoxColumn).MaxInputLength = 15
                .Item("le_cod").Width = 100
                .Item("le_cod").HeaderText = "Code"
                .Item("le_cod").DisplayIndex = 1
                .Item("le_cod").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("ac_nm").Width = 200
                .Item("ac_nm").HeaderText = "Description"
                .Item("ac_nm").ReadOnly = True
                .Item("ac_nm").DisplayIndex = 2
                .Item("ac_nm").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("le_amt").Width = 100
                .Item("le_amt").HeaderText = "Cr.Amount"
                .Item("le_amt").DisplayIndex = 3
                .Item("le_amt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Item("le_amt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Str gives a leading space, which LTrim removes; with m_IDecpos 2 the format
                ' string is "N2".
                .Item("le_amt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                .Item("le_amt").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("le_cdt").Width = 70
                .Item("le_cdt").HeaderText = "Cl.Date"
                .Item("le_cdt").DisplayIndex = 4
                .Item("le_cdt").Visible = False
                .Item("le_flg").Width = 10
                .Item("le_flg").HeaderText = "Flg"
                .Item("le_flg").DisplayIndex = 5
                .Item("le_flg").Visible = False
                .Item("le_pc").Width = 40
                .Item("le_pc").HeaderText = "PC"
                .Item("le_pc").DisplayIndex = 6
                CType(.Item("le_pc"), DataGridViewTextBoxColumn).MaxInputLength = 3
                ' Without profit centres the PC column is hidden, the description widens, and
                ' LastCol stops navigation at the amount column.
                If Not m_Sysc.Profitcentre Then
                    .Item("le_pc").Visible = False
                    .Item("ac_nm").Width = 350
                    LastCol = 3
                Else
                    LblTotal.Left = 345
                    lblseqno.Left = 280
                    ' Enter and CellEndEdit stop at the PC column, then wrap to Home.
                    LastCol = 6


                End If
                .Item("le_pc").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("pr_nm").Width = 125
                .Item("pr_nm").HeaderText = "Profit Centre"
                .Item("pr_nm").DisplayIndex = 7
                .Item("pr_nm").ReadOnly = True
                If Not m_Sysc.Profitcentre Then .Item("pr_nm").Visible = False
                .Item("pr_nm").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("ac_untyp").Width = 40
                .Item("ac_untyp").HeaderText = "Untyp"
                .Item("ac_untyp").DisplayIndex = 8
                .Item("ac_untyp").Visible = False
                .Item("le_rc").DisplayIndex = 9
                .Item("le_rc").Visible = False
            End With
            Calc_Total()
            DgvVehicle.Tag = ""
        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    Private Sub Calc_Total()
        Try
            ' Only lines with a code count toward the total, but every non-new row gets a serial.
            ' Example: row 1 code A amount 100, row 2 no code amount 50, then the new row. tot is
            ' 100, le_sn becomes 1 and 2, and the new row stays unnumbered.
            Dim amt As Double, tot As Double
            Dim RowCnt As Integer = 0
            tot = 0
            For Each sRow As DataGridViewRow In DgvVehicle.Rows
                RowCnt = RowCnt + 1
                If Len(Trim(RnullS(sRow.Cells("le_cod").Value))) <> 0 Then
                    amt = rnull(sRow.Cells("le_amt").Value)
                    tot = tot + amt
                End If

                If Not sRow.IsNewRow Then sRow.Cells("le_sn").Value = RowCnt
            Next
            LblTotal.Text = TransformN(tot, 12, m_IDecpos, False, "")
            DgvVehicle.Tag = ""
        Catch
        End Try
    End Sub
    Public Sub ClearAll()
        Try
            TxtNar.Text = ""
            txtRem.Text = ""
            ' The box shows the next free number from Get_Vou; TxtVou_GotFocus uses it as the
            ' upper limit.
            TxtVou.Text = RctDataFn.Get_Vou(DbService1)
            SpDt.Clear()
            ' The grid is bound to the cleared SpDt itself, so it shows SpDt's own columns until
            ' scatter binds a rebuilt Acdt.
            DgvVehicle.DataSource = SpDt
        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Called once from Load. Later callers use RtcColDt.Clear, which keeps these five columns.
    ''' </summary>
    Private Sub ClearColgrid()
        Try
            RtcColDt.Clear()
            RtcColDt.Columns.Add(New DataColumn("Billno", GetType(String)))
            RtcColDt.Columns.Add(New DataColumn("Billdt", GetType(String)))
            RtcColDt.Columns.Add(New DataColumn("Billamt", GetType(Double)))
            RtcColDt.Columns.Add(New DataColumn("Adjamt", GetType(Double)))
            RtcColDt.Columns.Add(New DataColumn("Disamt", GetType(Double)))

        Catch
        End Try
    End Sub

    Private Sub Get_Bills(ByVal Slno As Integer, ByVal Code As String, ByVal Bc As String)
        Dim ds As New DataTable
        Dim Balance As Double
        Try
            ' Resets the panel state: Esc off and ColGrid.Tag empty, so the ColGrid handlers run
            ' while the user edits.
            Esc = False
            ColGrid.Tag = ""
            ' Lblslno keeps the line number in Text and the account code in Tag; ColGrid_LostFocus
            ' passes them to Fill_BillBack.
            Lblslno.Text = Slno
            Lblslno.Tag = Code
            RtcColDt.Clear()
            ' The first pass loads adjustments already saved for this voucher and line under "06".
            ' Each one becomes a row with Billamt and Adjamt both set to the saved amount.
            RctDataFn.GetHashcolgrid(Val(TxtVou.Text), Slno, "06", Pbilldt, DbService1)
            For Each rowsel1 As DataRow In Pbilldt.Rows
                ' OAC rows are skipped because Fill_BillBack rebuilds the on-account balance from
                ' LblBal each time the panel closes.
                If Trim(RnullS(rowsel1("hc_bno"))) <> "OAC" Then
                    RtcColDt.Rows.Add(RnullS(rowsel1("hc_bno")), Format(rowsel1("hc_bdt"), "dd/MM/yyyy"), rnull(rowsel1("hc_amt")), rnull(rowsel1("hc_amt")), rnull(rowsel1("hc_dis")))
                End If
            Next
            ColGrid.DataSource = RtcColDt
            ' The second pass loads the account's outstanding bills for the branch into the same
            ' Pbilldt.
            RctDataFn.GetPbillshow(Val(TxtVou.Text), Code, Bc, "06", Pbilldt, DbService1)

            For Each rowsel As DataRow In Pbilldt.Rows
                ' Bills with an outstanding AMOUNT above 0.001 are merged in. A bill already
                ' listed with the same number and date has its Billamt raised by the outstanding
                ' amount. Example: B1 saved at 300 with 200 still outstanding shows Billamt 500
                ' and Adjamt 300.
                If rnull(rowsel("AMOUNT")) > 0.001 Then
                    Balance = rnull(rowsel("AMOUNT"))
                    If Balance > 0.001 Then
                        ' ColGrid was bound to RtcColDt above, so its rows reflect the table and a
                        ' cell change updates the table row.
                        For Each Row As DataGridViewRow In ColGrid.Rows
                            If Trim(RnullS((Row.Cells("Billno").Value))) = Trim(RnullS(rowsel("billno"))) And Trim(RnullS((Row.Cells("Billdt").Value))) = Format(rowsel("bdate"), "dd/MM/yyyy") Then
                                Row.Cells("Billamt").Value = rnull(Row.Cells("Billamt").Value) + Balance
                                ' A matching row was found; the jump skips the add and moves on to
                                ' the next bill.
                                GoTo Br1
                            End If
                        Next
                        ' A new bill starts with Adjamt 0. Disamt is not passed and takes its
                        ' default.
                        RtcColDt.Rows.Add(RnullS(rowsel("billno")), Format(rowsel("bdate"), "dd/MM/yyyy"), Balance, 0)
                    End If
                End If
Br1:
            Next
            ColGrid.DataSource = RtcColDt
            ColGrid.EnableHeadersVisualStyles = False
            ColGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.DodgerBlue
            ColGrid.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            With ColGrid.Columns
                .Item("Billno").Width = 100
                .Item("Billno").HeaderText = "Bill No."
                .Item("Billno").DisplayIndex = 0
                .Item("Billno").ReadOnly = True
                .Item("Billdt").Width = 100
                .Item("Billdt").HeaderText = "Date"
                .Item("Billdt").DisplayIndex = 1
                .Item("Billdt").ReadOnly = True
                .Item("Billamt").Width = 110
                .Item("Billamt").HeaderText = "Amount"
                .Item("Billamt").DisplayIndex = 2
                .Item("Billamt").ReadOnly = True
                .Item("Billamt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("Billamt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("Billamt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                .Item("Adjamt").Width = 110
                .Item("Adjamt").HeaderText = "Adj.Amount"
                .Item("Adjamt").DisplayIndex = 3
                .Item("Adjamt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("Adjamt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("Adjamt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                .Item("Disamt").Width = 110
                .Item("Disamt").HeaderText = "Discount"
                .Item("Disamt").DisplayIndex = 4
                .Item("Disamt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("Disamt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("Disamt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            End With
            ' The panel stays modal-like: the main and save frames are disabled until
            ' ColGrid_KeyDown (Escape) or ColGrid_LostFocus closes it.
            FraCol.Visible = True
            Framain.Enabled = False
            FraSave.Enabled = False
            Calc_Coltotal()
            ColGrid.Focus()
            ' Starting from the first cell, the three Tabs step past Bill No., Date and Amount,
            ' which are read-only, to Adj.Amount.
            SendKeys.Send("{Tab}")
            SendKeys.Send("{Tab}")
            SendKeys.Send("{Tab}")
        Catch
        End Try
    End Sub

    Private Sub Calc_Coltotal()
        Try
            Dim amt As Double, tot As Double
            Dim RowCnt As Integer = 0
            tot = 0
            ' Sums the Adj.Amount column only; discounts are not part of the total. Example:
            ' LblCol 1000 with adjustments 600 and 300 gives LblAdj 900 and LblBal 100.
            For Each sRow As DataGridViewRow In ColGrid.Rows
                RowCnt = RowCnt + 1
                If rnull(sRow.Cells("adjamt").Value) <> 0.0 Then
                    amt = rnull(sRow.Cells("adjamt").Value)
                    tot = tot + amt

                End If

            Next
            LblAdj.Text = TransformN(tot, 13, m_IDecpos, False, "")
            ' The balance is read back from the label texts with Val, not from tot.
            LblBal.Text = TransformN(Val(LblCol.Text) - Val(LblAdj.Text), 12, m_IDecpos, False, "")
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the voucher on screen: its save is sent with editdata 2, which removes the voucher.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Acts only when the last number validated loaded an existing voucher, and only after a
        ' Yes.
        If Not RctData.VouExists Then Exit Sub
        If MsgBox("Delete this voucher ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        RctData.Vouno = Val(TxtVou.Text)
        ' The number and Bdt are refreshed from the screen; no line XML is sent.
        RctData.Bdt = Format(DtpBdt.Value, "yyyy/MM/dd")
        RctData.editdata = 2
        RctDataFn.AddPRVou(RctData, "", DbService1)
        Call ClearAll()
        TxtVou.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub RctVou_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Save is enabled only when m_PrRight is set; Delete is not gated here.
            CmdSave.Enabled = m_PrRight
            LblBc.Text = ""
            txtcode.Text = ""
            ' Starts with the default branch so txtBc validates without typing when branch
            ' accounting is off and the box stays hidden.
            txtBc.Text = m_Sysc.DefaultBranch
            LblCabank.Text = ""
            If m_Sysc.BranchAccounting Then LblBc.Visible = True : txtBc.Visible = True : lblbr.Visible = True
            Dtpdt.Value = Date.Today
            ' Creates the ColGrid table's columns once for the life of the form.
            ClearColgrid()
        Catch
        End Try
    End Sub

    Private Sub TxtVou_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVou.GotFocus
        Try
            ' Each time focus enters the voucher box the screen is reset and the next free number
            ' is shown.
            Call ClearAll()
            If Val(TxtVou.Text) = 0 Then TxtVou.Text = 1
            ' LastVou caps what may be entered. Example: Get_Vou returns 25, so 30 is refused
            ' while 12 loads voucher 12 and 25 starts a new one.
            LastVou = Val(TxtVou.Text)
            ' A voucher number passed in through m_Gvouno is used once, cleared, and followed by a
            ' Tab so validation loads it at once.
            If m_Gvouno > 0 Then LastVou = m_Gvouno : m_Gvouno = 0 : TxtVou.Text = LastVou : SendKeys.Send("{TAB}")
        Catch
        End Try
    End Sub

    Private Sub TxtVou_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVou.Validating
        Try
            ' Leaving for the Exit button skips validation so the form can close with a blank or
            ' out-of-range number.
            If Me.ActiveControl.Name = "cmdExit" Then Exit Sub
            If Len(Trim(TxtVou.Text)) = 0 Then
                e.Cancel = True
                Exit Sub
            ElseIf Val(TxtVou.Text) > LastVou Then
                e.Cancel = True
                Exit Sub
            End If
            If Val(TxtVou.Text) = 0 Then TxtVou.Text = "1"
            ' Fills RctData and SpDt for the number; VouExists then decides whether scatter also
            ' fills the header.
            RctDataFn.GetPRVou(Val(TxtVou.Text), RctData, SpDt, DbService1)
            If Not RctData.VouExists Then Editing = False Else Editing = True
            Call scatter()
        Catch
            e.Cancel = True
        End Try
    End Sub

    Private Sub Dtpdt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Dtpdt.Validating
        Try
            ' The voucher date must lie within the accounting year's start and end dates,
            ' inclusive.
            If Dtpdt.Value < m_Sysc.AcStartDate Or Dtpdt.Value > m_Sysc.AcEndDate Then e.Cancel = True : Exit Sub
        Catch
        End Try
    End Sub

    Private Sub DgvVehicle_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellEndEdit


        ' Each step that fails is skipped and the next one still runs.
        On Error Resume Next
        ' Mono raises no RowValidating, so the totals are kept here as each cell is left.
        Calc_Total()
        ' The amount in column 3 is rewritten in the same TransformN form scatter uses.
        If DgvVehicle.CurrentCell.ColumnIndex = 3 Then DgvVehicle.Item(3, e.RowIndex).Value = TransformN(rnull(DgvVehicle.Item(3, e.RowIndex).Value), 12, m_IDecpos, False, "")
        ' Enter after an edit moves down a row. For middle columns, Tab then Up stays on the same
        ' row one column right; after the last column, Home returns to the first; after the code,
        ' Up then Right goes to the next column.
        If e.ColumnIndex >= 2 And e.ColumnIndex < LastCol Then
            SendKeys.Send("{TAB}")
            SendKeys.Send("{UP}")
        ElseIf e.ColumnIndex = LastCol Then
            SendKeys.Send("{home}")
        ElseIf e.ColumnIndex = 1 Then
            SendKeys.Send("{Up}")
            SendKeys.Send("{RIGHT}")
        End If

    End Sub

    Private Sub DgvVehicle_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellEnter
        Try
            ' Read-only cells (serial, names) are skipped by tabbing on. The exception is when
            ' Left was just pressed, which sets TxtVou.Tag to "Y" so moving left can land on them;
            ' the flag is reset on each cell entered.
            If DgvVehicle.CurrentCell.ReadOnly Then If TxtVou.Tag <> "Y" Then SendKeys.Send("{Tab}")
            TxtVou.Tag = ""
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DgvVehicle_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellLeave
        Try
            ' Clears the grid error shown by DataError or CellValidating once the user moves to
            ' another cell.
            ErrMsg.SetError(LblError, "")
            LblError.Text = ""
        Catch
        End Try
    End Sub

    Private Sub DgvVehicle_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvVehicle.CellValidating

        Try
            LblError.Text = ""
            ' A non-zero amount needs a code in column 1 of the same line; a zero amount is
            ' allowed on a blank line.
            If e.ColumnIndex = 3 Then
                If Len(Trim(RnullS(DgvVehicle.Item(1, e.RowIndex).Value))) = 0 And rnull(e.FormattedValue) <> 0 Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            If e.ColumnIndex = 6 Then
                ' A blank profit centre is allowed and leaves the PC name unchanged.
                If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub
                ProfitDataFn.Get_Profit(Trim(RnullS(e.FormattedValue)), Profitdata, DbService1)
                If Not Profitdata.PrExists Then
                    ' An unknown code opens the profit-centre search with the typed text in
                    ' LblError, which carries the value to and from the search. The picked code is
                    ' put back in the cell and Enter re-commits it. The edit is cancelled in every
                    ' case, so validation runs again on the new value.
                    If Len(Trim(e.FormattedValue)) <> 0 Then
                        LblError.Text = e.FormattedValue
                        ModuleSrch.m_SrchPROFIT((LblError))
                        DgvVehicle.Item(6, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                        DgvVehicle.RefreshEdit()
                        If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                        LblError.Text = ""
                    End If
                    e.Cancel = True
                    Exit Sub
                Else
                    ErrMsg.Clear()
                    ' A known profit centre shows its name in column 7.
                    DgvVehicle.Item(7, e.RowIndex).Value = Profitdata.Prnm
                End If
            ElseIf e.ColumnIndex = 1 Then
                ' A "." typed as a code ends line entry and moves to the narration box.
                If Trim(e.FormattedValue) = "." Then TxtNar.Focus() : Exit Sub
                If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub
                ' A line may not use the header account code.
                If Trim(e.FormattedValue) = Trim(txtcode.Text) Then LblError.Text = "Duplicate Code" : e.Cancel = True : Exit Sub
                AcdataFn.GetAcmas(RnullS(e.FormattedValue), Acdata)
                ' An unknown account is handled like an unknown profit centre: search, write back,
                ' re-commit and cancel.
                If Not Acdata.Acexists Then
                    If Len(Trim(e.FormattedValue)) <> 0 Then
                        LblError.Text = e.FormattedValue
                        ModuleSrch.m_ACSrch((LblError), "")
                        DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                        DgvVehicle.RefreshEdit()
                        If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                        LblError.Text = ""
                    End If
                    e.Cancel = True
                    Exit Sub
                Else
                    ErrMsg.Clear()
                    ' A known account fills the name in column 2 and the untyp value in column 8.
                    DgvVehicle.Item(1, e.RowIndex).Value = e.FormattedValue
                    DgvVehicle.Item(2, e.RowIndex).Value = Acdata.Acnm
                    DgvVehicle.Item(8, e.RowIndex).Value = Acdata.Acuntyp
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub DgvVehicle_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DgvVehicle.DataError
        Try
            ErrMsg.SetError(LblError, "")
            LblError.Text = ""
            ' The error is cleared and then set again. Cancel stops the grid's own exception
            ' dialog and keeps the bad cell for correction.
            ErrMsg.SetError(LblError, "Invalid Data Entered")
            LblError.Text = "Invalid Data Entered"
            e.Cancel = True
        Catch
        End Try
    End Sub

    Private Sub DgvVehicle_RowValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvVehicle.RowValidating
        ' Totals are refreshed whenever a row is left; CellEndEdit does the same per cell.
        Calc_Total()
    End Sub

    Private Sub DgvVehicle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvVehicle.KeyDown
        If e.KeyCode = Keys.Escape Then Exit Sub
        Try
            If DgvVehicle.CurrentCell.ColumnIndex = 1 Then
                If e.KeyCode = Keys.Escape Then Exit Sub
            End If
            ' Marks a move to the left so CellEnter does not tab past read-only cells.
            If e.KeyCode = Keys.Left Then TxtVou.Tag = "Y"
            ' F3 on a cell that is not being edited opens the search for its current value. While
            ' the cell is being edited, the editor's KeyDown goes to CellKeyDown instead.
            If e.KeyCode = Keys.F3 Then
                If DgvVehicle.CurrentCell.ColumnIndex = 1 Then
                    LblError.Text = RnullS(DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value)
                    ModuleSrch.m_ACSrch((LblError), "")
                    DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                    LblError.Text = ""
                    Exit Sub
                ElseIf DgvVehicle.CurrentCell.ColumnIndex = 6 Then
                    LblError.Text = RnullS(DgvVehicle.Item(6, DgvVehicle.CurrentRow.Index).Value)
                    ModuleSrch.m_SrchPROFIT((LblError))
                    DgvVehicle.Item(6, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                    LblError.Text = ""
                    Exit Sub
                End If
            ElseIf e.KeyCode = Keys.Return Then
                If DgvVehicle.CurrentCell.ColumnIndex = 1 Or DgvVehicle.CurrentCell.ColumnIndex = 6 Then
                    ' Rows.Count includes the new row, so Up is sent only when a row exists below.
                    ' Example: 3 rows including the new one, current index 2: 3 < 3 is false, so
                    ' no Up is sent.
                    If DgvVehicle.CurrentRow.Index + 1 < DgvVehicle.Rows.Count Then SendKeys.Send("{UP}")
                    SendKeys.Send("{RIGHT}")
                    Exit Sub
                ElseIf DgvVehicle.CurrentCell.ColumnIndex > 2 And DgvVehicle.CurrentCell.ColumnIndex < LastCol Then
                    SendKeys.Send("{TAB}")
                    If DgvVehicle.CurrentRow.Index + 1 < DgvVehicle.Rows.Count Then
                        SendKeys.Send("{UP}")
                    End If
                ElseIf DgvVehicle.CurrentCell.ColumnIndex = LastCol Then
                    SendKeys.Send("{HOME}")
                End If
            End If

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Attached to the editing TextBox, so sender is that TextBox. sSrchFlg picks the account or
    ''' the profit-centre search.
    ''' </summary>
    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then Exit Sub
        Try
            If e.KeyCode = Keys.F3 Then
                If sSrchFlg = "A" Then
                    LblError.Text = sender.text
                    ModuleSrch.m_ACSrch((LblError), "")
                    ' The result goes into both the cell and the live editor text, so committing
                    ' the edit keeps the picked code.
                    DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    sender.text = LblError.Text
                    SendKeys.Send("{Tab}")
                    LblError.Text = ""
                ElseIf sSrchFlg = "P" Then
                    LblError.Text = sender.text
                    ModuleSrch.m_SrchPROFIT((LblError))
                    DgvVehicle.Item(6, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    sender.text = LblError.Text
                    SendKeys.Send("{Tab}")
                    LblError.Text = ""
                End If
                ' Cleared after one search; a second F3 in the same editor does nothing until
                ' EditingControlShowing sets the flag again.
                sSrchFlg = ""
            End If
        Catch

        End Try
    End Sub

    Private Sub CellKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    Private Sub DgvVehicle_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvVehicle.EditingControlShowing
        Try
            m_EditingRow = DgvVehicle.CurrentRow.Index
            m_EditCol = DgvVehicle.CurrentCell.ColumnIndex
            sSrchFlg = ""
            ' The grid reuses editing controls, so each handler is removed before it is added; a
            ' control shown many times then carries each handler only once.
            If DgvVehicle.CurrentCell.ColumnIndex = 1 AndAlso TypeOf e.Control Is TextBox Then
                sSrchFlg = "A"
                RemoveHandler DirectCast(e.Control, TextBox).KeyPress, New System.Windows.Forms.KeyPressEventHandler(AddressOf CellKeyPress)
                AddHandler DirectCast(e.Control, TextBox).KeyPress, New System.Windows.Forms.KeyPressEventHandler(AddressOf CellKeyPress)
                RemoveHandler DirectCast(e.Control, TextBox).KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf CellKeyDown)
                AddHandler DirectCast(e.Control, TextBox).KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf CellKeyDown)
            End If
            If DgvVehicle.CurrentCell.ColumnIndex = 0 AndAlso TypeOf e.Control Is TextBox Then
                RemoveHandler DirectCast(e.Control, TextBox).GotFocus, New System.EventHandler(AddressOf SkipSlno)
                AddHandler DirectCast(e.Control, TextBox).GotFocus, New System.EventHandler(AddressOf SkipSlno)
            End If
            If DgvVehicle.CurrentCell.ColumnIndex = 6 AndAlso TypeOf e.Control Is TextBox Then
                sSrchFlg = "P"
                RemoveHandler DirectCast(e.Control, TextBox).KeyPress, New System.Windows.Forms.KeyPressEventHandler(AddressOf CellKeyPress)
                AddHandler DirectCast(e.Control, TextBox).KeyPress, New System.Windows.Forms.KeyPressEventHandler(AddressOf CellKeyPress)
                RemoveHandler DirectCast(e.Control, TextBox).KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf CellKeyDown)
                AddHandler DirectCast(e.Control, TextBox).KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf CellKeyDown)
            End If
        Catch
        End Try
    End Sub

    Private Sub SkipSlno(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DgvVehicle_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DgvVehicle.RowsAdded
        Try

        Catch ex As Exception

        End Try
    End Sub

    Private Sub DgvVehicle_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.RowEnter
        Try
            ' The serial cell shows the row's position; the third row shows 3.
            DgvVehicle.Item(0, e.RowIndex).Value = e.RowIndex + 1
        Catch ex As Exception

        End Try
    End Sub



    Private Sub Framain_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Framain.Enter

    End Sub

    Private Sub lblaccountmaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblaccountmaster.Click

    End Sub


    Private Sub TxtVou_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtVou.TextChanged

    End Sub

    Private Sub txtcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcode.TextChanged

    End Sub

    Private Sub CmdAdjust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdjust.Click
        ' Bill adjustment is available only when BPayment is set. The voucher total becomes
        ' LblCol, the amount to spread, and the line number passed is always 1.
        If m_Sysc.BPayment = True Then
            LblCol.Text = TransformN(Val(LblTotal.Text), 13, m_IDecpos, False, "")
            Call Get_Bills(1, Trim(txtcode.Text), Trim(txtBc.Text))
        Else
        End If

    End Sub

    Private Sub ColGrid_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ColGrid.CellEndEdit
        Call Calc_Coltotal()
    End Sub

    Private Sub ColGrid_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles ColGrid.CellValidating
        Try
            ' Tag "Y" means Fill_BillBack is writing the rows to the database, so grid events are
            ' ignored during that pass.
            If ColGrid.Tag = "Y" Then Exit Sub
            LblError.Text = ""
            If e.ColumnIndex = 3 Then
                ' Adjusted plus discount may not exceed the bill amount. Example: Billamt 500 with
                ' discount 50 rejects an adjustment of 460 (510) and accepts 450.
                If rnull(ColGrid.Item(2, e.RowIndex).Value) < rnull(e.FormattedValue) + rnull(ColGrid.Item(4, e.RowIndex).Value) Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            If e.ColumnIndex = 4 Then
                If rnull(ColGrid.Item(2, e.RowIndex).Value) < rnull(e.FormattedValue) + rnull(ColGrid.Item(3, e.RowIndex).Value) Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Catch

        End Try


    End Sub

    Private Sub ColGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ColGrid.KeyDown
        Try
            If ColGrid.Tag = "Y" Then Exit Sub
            If e.KeyCode = Keys.F12 Then
                If ColGrid.CurrentCell.ColumnIndex = 3 Then
                    ' F12 in Adj.Amount adjusts the whole bill amount in one key.
                    ColGrid.Item(3, ColGrid.CurrentRow.Index).Value = ColGrid.Item(2, ColGrid.CurrentRow.Index).Value
                    Call Calc_Coltotal()
                End If
                Exit Sub
            ElseIf e.KeyCode = Keys.Escape Then
                ' Escape closes the panel only if the balance is not negative. Focus then moves to
                ' TxtNar, and the resulting LostFocus, seeing Esc, writes the adjustments back.
                Esc = True
                If CheckColtotal() Then
                    Framain.Enabled = True
                    FraSave.Enabled = True
                    FraCol.Visible = False
                    TxtNar.Focus()
                Else
                    ColGrid.Focus()
                End If
            End If
        Catch
        End Try

    End Sub
    Private Function CheckColtotal() As Boolean
        Try
            ' A negative balance means more was adjusted than received. Esc is cleared so the
            ' following LostFocus does not close the panel.
            If Val(LblBal.Text) < 0 Then
                MessageBox.Show("Adjusted Amount is more than the Receipt amount")
                Esc = False
                CheckColtotal = False
                Exit Function
            Else
                CheckColtotal = True
                Exit Function
            End If
        Catch
        End Try
    End Function
    Private Sub ColGrid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColGrid.LostFocus
        Try
            If ColGrid.Tag = "Y" Then Exit Sub
            ' Mono takes the focus from the grid to its own editing control when an edit begins;
            ' that does not leave the panel.
            If ColGrid.IsCurrentCellInEditMode Then Exit Sub
            ' The panel is written back and closed when Escape was pressed or focus has gone to
            ' another control. A negative balance sends focus back to the grid instead.
            If Esc Or Me.ActiveControl.Name <> "ColGrid" Then
                If CheckColtotal() Then
                    Call Fill_BillBack(Val(Lblslno.Text), Trim(Lblslno.Tag))
                    FraCol.Visible = False
                    Framain.Enabled = True
                    FraSave.Enabled = True
                Else
                    ColGrid.Focus()
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub ColGrid_RowValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles ColGrid.RowValidating
        ' Skipped during write-back, like the other ColGrid handlers.
        If ColGrid.Tag = "Y" Then Exit Sub
        Call Calc_Coltotal()
    End Sub

    Private Sub Fill_BillBack(ByVal slno As Integer, ByVal Code As String)

        Try
            ' Tag "Y" silences the ColGrid handlers while the rows are read for saving.
            ColGrid.Tag = "Y"
            ' Stored adjustments for this voucher and line are deleted first, so the write fully
            ' replaces them.
            RctDataFn.DelHashcol("06", Val(TxtVou.Text), slno, DbService1)
            For Each rowsel1 As DataGridViewRow In ColGrid.Rows
                ' Only bills with a non-zero adjustment or discount are stored. A failing row
                ' shows its error and the loop goes on with the next bill.
                If rnull(rowsel1.Cells("adjamt").Value) + rnull(rowsel1.Cells("disamt").Value) <> 0.0 Then
                    Try
                        RctDataFn.AddHashcol("06", Val(TxtVou.Text), ComputerName(), slno, RnullS(rowsel1.Cells("billno").Value), CDate(rowsel1.Cells("billdt").Value), rnull(rowsel1.Cells("adjamt").Value), rnull(rowsel1.Cells("disamt").Value), 0.0, 0.0, Code, DbService1)
                    Catch
                        MessageBox.Show(Err.Description)
                    End Try
                End If
            Next
            ' A remaining balance above 0.001 is stored as an "OAC" entry dated with the voucher
            ' date; Get_Bills leaves it out when the panel is reopened.
            If Val(LblBal.Text) > 0.001 Then
                RctDataFn.AddHashcol("06", Val(TxtVou.Text), ComputerName(), slno, "OAC", Dtpdt.Value, Val(LblBal.Text), 0.0, 0.0, 0.0, Code, DbService1)
            End If
            ColGrid.Tag = ""
        Catch ex As Exception
            ' The Tag is reset on the error path too, so the ColGrid handlers work again
            ' afterwards.
            ColGrid.Tag = ""
            MessageBox.Show(ex.Message)
        End Try
    End Sub


End Class
