' Moves a voucher between the `RctData` record and the form, and handles item-grid editing.
' `Scatter` copies header fields from `RctData` into the controls when `Editing` is set, then
' rebuilds `SpDt`, the table behind `DgvItem`, from `Dt`. `SaveData` runs `Calc_Total` so the
' total labels are current, then `Setdata` reads the controls and both grids (as XML) back into
' `RctData` before `RctdataFn.Insertdata` runs. `ClearAll` resets the screen and fetches a fresh
' voucher number. The cell handlers recompute rates from margins and move the cursor with
' `SendKeys`, sharing the `NewProd`, `Nogroup` and `Proediting` flags with the rest of the class.
Imports System.IO
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class GRct
    Inherits System.Windows.Forms.Form

#Region "Variable Declaration"

    Private Sub Scatter()
        Try
            With RctData
                If Editing Then
                    ' A `cmbType.Tag` of "Y" keeps the type the user has already picked instead of
                    ' taking it from the record.
                    If cmbType.Tag <> "Y" Then Me.cmbType.SelectedIndex = .Trhtyp
                    Me.DtpBdt.Text = .Trhbilldt
                    Me.Txtdisper.Text = TransformN(RctData.Odisper, 6, 2)
                    ' `GetSupMas` reads `txtSupCode.Text`, so the code must be assigned first for
                    ' `Supdata` to match the loaded supplier.
                    Me.txtSupCode.Text = .Trhsucod : SupdataFn.GetSupMas(txtSupCode.Text, Supdata) : 
                    Me.txtBranch.Text = .Trhbc
                    Me.txtBillNo.Text = .Trhbillno
                    Me.TxtCrp.Text = rnull(.TrhCrp)
                    Me.TxtAdd.Text = TransformN(rnull(.TrhAdd), 12, m_IDecpos)
                    Me.TxtLess.Text = TransformN(rnull(.Trhless), 12, m_IDecpos)
                    LblBranch.Text = RctData.TrhBrnm
                    lblSuplier.Text = RctData.TrhSupnm
                    TxtExp.Text = TransformN(rnull(.TrhExp), 12, m_IDecpos)

                End If

            End With
            ' `SpDt` is emptied first so that scattering twice does not duplicate rows.
            SpDt.Clear()
            If Akdumfirst Then
                Akdumfirst = False
                Clearflex()
            End If
            ' With the placeholder row off, `Rows.Count` counts only loaded rows, so 4 loaded rows
            ' give a next serial of 5.
            DgvItem.AllowUserToAddRows = False
            For Each R As DataRow In Dt.Rows
                ' The value order fixes the grid column indexes that `GetDetails` and
                ' `CellEndEdit` read: 0 serial, 1 product code, 3 quantity, 7 purchase rate, 8
                ' MRP, 9 selling rate, 18 discount amount, 19 tax amount. Index 21 is the line
                ' net, TOT + TAXAMT − DISAMT, so 100 + 12 − 5 = 107. Indexes 22 and 23 start at 0.
                SpDt.Rows.Add(New Object() {rnull(R("TRD_SNO")), RnullS(R("TRD_PC")), RnullS(R("PM_NM")), rnull(R("TRD_QTY")), RnullS(R("TRD_BATCH")), TransformN(rnull(R("TRD_PTAX")), 6, 2), TransformN(rnull(R("TRD_TPS")), 6, 2), _
                                            TransformN(rnull(R("TRD_PRT")), 9, m_IDecpos), TransformN(rnull(R("TRD_MRP")), 9, m_IDecpos), TransformN(rnull(R("TRD_SRT")), 9, m_IDecpos), RnullS(R("TRD_GOD")), rnull(R("TRD_FRQ")), rnull(R("TRD_REPL")), TransformN(rnull(R("TRD_DIS")), 6, 2), TransformN(rnull(R("TRD_DIS2")), 6 + 4, 2), rnull(R("TRD_SHO")), _
                                            TransformN(rnull(R("TRD_TOT")), 6 + 6, m_IDecpos), RnullS(R("TRD_OCOD")), rnull(R("TRD_DISAMT")), TransformN(rnull(R("TRD_TAXAMT")), 12, m_IDecpos), RnullS(R("TRD_MBARCODE")), TransformN(rnull(R("TRD_TOT")) + rnull(R("TRD_TAXAMT")) - rnull(R("TRD_DISAMT")), 12, m_IDecpos), 0, 0, TransformN(rnull(R("TRD_ADDDISAMT")), 12, m_IDecpos), rnull(R("TRD_CESS")), rnull(R("TRD_CESS2")), RnullS(R("TRD_HSN"))})
            Next

            Me.TxtSlno.Text = DgvItem.Rows.Count + 1
            ' Totals are recalculated after every row is in the table and before each row's
            ' margins are shown.
            Calc_Total()
            For Int As Integer = 0 To DgvItem.Rows.Count - 1
                Mar_Disp(Int)
            Next
            KeepNewLine(DgvItem)
            DgvItem.Tag = ""
            ' The queued PgDn/Up keys and `DoEvents` let the grid settle before the cursor is put
            ' on column 1 of the last row.
            If Editing Then
                SendKeys.Send("{PGDN}")
                SendKeys.Send("{UP}")
                DgvItem.Focus()
                Application.DoEvents()
                DgvItem.CurrentCell = DgvItem.Rows(DgvItem.Rows.Count - 1).Cells(1)
            Else : TxtSlno.Text = 1
            End If

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Resets only the item entry boxes, not the header, and proposes the next serial as row count
    ''' + 1.
    ''' </summary>
    Private Sub ClearItems()
        On Error Resume Next
        Me.TxtSlno.Text = DgvItem.Rows.Count + 1
        NewProd = False
        Me.TxtPc.Text = ""
        Me.lblpc.Text = ""
        Me.TxtPtax.Text = ""
        Me.TxtTps.Text = ""
        Me.TxtSrt.Text = ""
        Me.TxtPrt.Text = ""
        Me.TxtEqty.Text = ""
        Me.TxtFrq.Text = ""
        Me.TxtRepl.Text = ""
        Me.TxtMrp.Text = ""
        Me.TxtDis.Text = ""
        Me.TxtAmt.Text = ""
        Me.TxtDis2.Text = ""
        Me.TxtSho.Text = ""
    End Sub
    ''' <summary>
    ''' `Calc_Total` must run before `Setdata`, because `Setdata` reads the totals from `LblDis`,
    ''' `LblTax`, `LblTot` and `LblCoin`.
    ''' </summary>
    Private Sub SaveData()
        On Error Resume Next
        ' The grid's tag stays "Y" after saving, and `Scatter` sets it back to "".
        DgvItem.Tag = "Y"
        Calc_Total()
        ' Setdata returns False when a step fails, and nothing is inserted.
        If Setdata() Then RctdataFn.Insertdata(RctData)
        ' The voucher saved is the one on screen from here on, so a second save (Update) replaces it.
        txtVouNo.Text = RctData.Trhvn : RctData.TrhExists = (RctData.Trhvn <> 0)
    End Sub
    ''' <summary>
    ''' Serializes the filled item lines and the `AcGrid` table to XML strings, then copies the
    ''' header controls into `RctData`. Any runtime error jumps to `SetdataErr` and returns False,
    ''' for example `CDate` on an unparsable date or `CDbl` on an empty voucher number. `RctData` is
    ''' left partly filled in that case.
    ''' </summary>
    Private Function Setdata() As Boolean
        On Error GoTo SetdataErr
        Dim M_spWRDt, M_adjWDt As StringWriter
        M_spWRDt = New StringWriter
        M_adjWDt = New StringWriter
        M_SpRDt = FilledLines(CType(DgvItem.DataSource, DataTable))
        ' WriteXml needs a table name. Both grids are written as "Table" so their XML has the same
        ' shape.
        M_SpRDt.TableName = "Table"
        M_SpRDt.WriteXml(M_spWRDt)
        M_SpRDt = CType(AcGrid.DataSource, DataTable)
        M_SpRDt.TableName = "Table"
        M_SpRDt.WriteXml(M_adjWDt)
        With RctData
            ' `Val` reads only the leading number and gives 0 for text that is not numeric, so
            ' "12.5x" becomes 12.5 and "" becomes 0.
            .Odisper = Val(Txtdisper.Text)
            .Trhtyp = cmbType.SelectedIndex
            .Trhbilldt = CDate(DtpBdt.Text)
            .Trhsucod = txtSupCode.Text
            .Trhbc = txtBranch.Text
            .Trhbillno = txtBillNo.Text
            .Trhvn = CDbl(txtVouNo.Text)
            .Tdet = M_spWRDt.ToString
            .Adjdet = M_adjWDt.ToString
            .TrhAdd = (Val(TxtAdd.Text))
            .Trhless = (Val(TxtLess.Text))
            .TrhDisamt = (Val(LblDis.Text))
            .TrhTaxamt = (Val(LblTax.Text))
            ' The freight field is always stored as 0 here.
            .TrhFri = 0
            .TrhTot = (Val(LblTot.Text))
            .TrhOrdNo = Trim(TxtOrdno.Text)
            .TrhCrp = (Val(TxtCrp.Text))
            .TrhExp = (Val(TxtExp.Text))
            .Coi = (Val(LblCoin.Text))
        End With
        Return True
SetdataErr:
        Return False
    End Function
    ''' <summary>
    ''' Resets every header control and both grids. The cleared `SpDt` and `AcDt` are rebound so
    ''' both grids show empty tables, and a new voucher number comes from `RctdataFn.GetVouno`.
    ''' </summary>
    Private Sub ClearAll()
        On Error Resume Next
        Me.LblTax.Text = ""
        Me.LblCoin.Text = ""
        Me.Txtdisper.Text = ""
        Me.LblActot.Text = ""
        Me.LblTin.Text = ""
        Me.TxtExp.Text = ""
        Me.TxtExpPer.Text = ""
        Me.Nogroup = False
        Me.NewProd = False
        Me.cmbType.SelectedIndex = 0
        Me.CmbRtyp.SelectedIndex = 0
        Me.cmbType.Tag = ""
        Me.DtpBdt.Text = Now
        Me.TxtOrdno.Text = ""
        Me.txtSupCode.Text = ""
        Me.txtBillNo.Text = ""
        Me.lblSuplier.Text = ""
        Me.TxtAdd.Text = ""
        Me.TxtLess.Text = ""
        Me.LblDis.Text = ""
        Me.LblNet.Text = ""
        Me.LblTot.Text = ""
        Me.LblQty.Text = ""
        Me.txtVouNo.Text = RctdataFn.GetVouno()
        SpDt.Clear()
        DgvItem.DataSource = SpDt
        KeepNewLine(DgvItem)
        AcDt.Clear()
        AcGrid.DataSource = AcDt
    End Sub
    ''' <summary>
    ''' Loads grid row `Slno` into the entry boxes, using the column positions set in `Scatter`.
    ''' `TxtEqty.Tag` keeps the unformatted quantity. `TxtDis.Tag` and `TxtPtax.Tag` hold the row's
    ''' discount and tax amounts. `TxtPc.Tag` "Y" and `Proediting` mark that an existing line is
    ''' being edited.
    ''' </summary>
    Private Sub GetDetails(ByVal Slno As Integer)
        On Error Resume Next
        Me.TxtSlno.Text = rnull(Me.DgvItem.Item(0, Slno).Value)
        Me.TxtPc.Text = Trim(RnullS(Me.DgvItem.Item(1, Slno).Value))
        Me.TxtPtax.Text = TransformN(rnull(Me.DgvItem.Item(5, Slno).Value), 5, 0)
        Me.TxtTps.Text = TransformN(rnull(Me.DgvItem.Item(6, Slno).Value), 9, m_IDecpos)
        Me.TxtSrt.Text = TransformN(rnull(Me.DgvItem.Item(9, Slno).Value), 9, m_IDecpos)
        Me.TxtMrp.Text = TransformN(rnull(Me.DgvItem.Item(8, Slno).Value), 9, m_IDecpos)
        Me.TxtPrt.Text = TransformN(rnull(Me.DgvItem.Item(7, Slno).Value), 9, m_IDecpos)
        Me.TxtEqty.Text = TransformN(rnull(Me.DgvItem.Item(3, Slno).Value), 6, 0)
        Me.TxtEqty.Tag = Trim(rnull(Me.DgvItem.Item(3, Slno).Value))
        Me.TxtFrq.Text = TransformN(rnull(Me.DgvItem.Item(11, Slno).Value), 6, 0)
        Me.TxtRepl.Text = Trim(RnullS(Me.DgvItem.Item(12, Slno).Value))
        Me.TxtSho.Text = Trim(RnullS(Me.DgvItem.Item(15, Slno).Value))
        Me.TxtDis.Text = TransformN(rnull(Me.DgvItem.Item(13, Slno).Value), 6, 2)
        Me.TxtDis2.Text = TransformN(rnull(Me.DgvItem.Item(14, Slno).Value), 6, 2)
        Me.TxtAmt.Text = TransformN(rnull(Me.DgvItem.Item(16, Slno).Value), 12, m_IDecpos)
        Me.TxtDis.Tag = TransformN(rnull(Me.DgvItem.Item(18, Slno).Value), 12, m_IDecpos)
        Me.TxtPtax.Tag = TransformN(rnull(Me.DgvItem.Item(19, Slno).Value), 12, m_IDecpos)
        Me.TxtPc.Tag = "Y"
        ProDataFn.GetProMas(TxtPc.Text, ProData)
        Proediting = True
        ' Product details are filled in only when the master lookup found the code.
        If ProData.CPM_EXIST = True Then ScatterItemdetails()
    End Sub
    ''' <summary>
    ''' Compares the entered margin, measured on the selling rate, with the product master's margin.
    ''' With a selling rate of 120 and a purchase rate of 90 the margin is 25; a master of 100/80
    ''' gives 20, so the warning appears. A selling rate of 0 is divided by 1 instead, and no
    ''' warning appears when the master margin is 0 or below.
    ''' </summary>
    Private Sub MarCheck()
        On Error Resume Next
        Calc_Iamt()
        Dim Purrte As Double = Val(Me.TxtPrt.Text)
        Dim actcal As Double = (Val(Me.TxtSrt.Text) - Purrte) / IIf(Val(Me.TxtSrt.Text) = 0, 1, Val(Me.TxtSrt.Text)) * 100
        Dim savecal As Double = (rnull(ProData.CPM_SRT) - rnull(ProData.CPM_PRT)) / IIf(rnull(ProData.CPM_SRT) > 0, rnull(ProData.CPM_SRT), 1) * 100
        If savecal <> actcal And savecal > 0 Then
            MessageBox.Show("Check Margin Changed ")
        End If
    End Sub
    ''' <summary>
    ''' When `NewProd` or `Nogroup` is set, the typed code is stashed in `NewProdText` and cleared
    ''' from the cell. The row goes into `NewProdRow`, and the lost-focus handler takes over without
    ''' any recalculation.
    ''' </summary>
    Private Sub DgvItem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEndEdit
        On Error Resume Next
        If NewProd = True Then
            SendKeys.Send("{UP}")
            NewProdText = Me.DgvItem.Item(1, e.RowIndex).Value
            Me.DgvItem.Item(1, e.RowIndex).Value = ""
            NewProdRow = e.RowIndex
            DgvItem_LostFocus(Me, e)
            Exit Sub
        End If
        If Nogroup = True Then
            SendKeys.Send("{UP}")
            NewProdText = Me.TxtPc.Text
            Me.DgvItem.Item(1, e.RowIndex).Value = ""
            NewProdRow = e.RowIndex
            DgvItem_LostFocus(Me, e)
            Exit Sub
        End If
        ' Here the margin is measured on the purchase rate. A rate of 80 with a margin of 25 gives
        ' an MRP of 100. `Math.Round` rounds halves to even, so 12.5 becomes 12.
        If e.ColumnIndex = 22 Then
            Me.DgvItem.Rows(e.RowIndex).Cells("TRD_MRP").Value = Round(rnull(Me.DgvItem.Rows(e.RowIndex).Cells("TRD_PRT").Value) + rnull(Me.DgvItem.Rows(e.RowIndex).Cells("TRD_PRT").Value) * (rnull(Me.DgvItem.Rows(e.RowIndex).Cells("TRD_MRPMAR").Value)) / 100, 0)
        End If
        ' The reverse of column 22: an MRP of 100 on a purchase rate of 80 gives a margin of
        ' 25.00.
        If e.ColumnIndex = 8 Then
            Me.DgvItem.Rows(e.RowIndex).Cells("TRD_MRPMAR").Value = Round((rnull(Me.DgvItem.Rows(e.RowIndex).Cells("TRD_MRP").Value) - rnull(Me.DgvItem.Rows(e.RowIndex).Cells("TRD_PRT").Value)) / rnull(Me.DgvItem.Rows(e.RowIndex).Cells("TRD_PRT").Value) * 100, 2)
        End If
        If e.ColumnIndex = 23 Then
            Me.DgvItem.Rows(e.RowIndex).Cells("TRD_SRT").Value = Round(rnull(Me.DgvItem.Rows(e.RowIndex).Cells("TRD_PRT").Value) + rnull(Me.DgvItem.Rows(e.RowIndex).Cells("TRD_PRT").Value) * (rnull(Me.DgvItem.Rows(e.RowIndex).Cells("TRD_SRTMAR").Value)) / 100, 0)
        End If
        If e.ColumnIndex = 9 Then
            Me.DgvItem.Rows(e.RowIndex).Cells("TRD_SRTMAR").Value = Round((rnull(Me.DgvItem.Rows(e.RowIndex).Cells("TRD_SRT").Value) - rnull(Me.DgvItem.Rows(e.RowIndex).Cells("TRD_PRT").Value)) / rnull(Me.DgvItem.Rows(e.RowIndex).Cells("TRD_PRT").Value) * 100, 2)
        End If
        If e.ColumnIndex = 9 Then
            If rnull(Me.DgvItem.Rows(e.RowIndex).Cells("TRD_SRT").Value) < rnull(Me.DgvItem.Rows(e.RowIndex).Cells("TRD_PRT").Value) Then
                MsgBox("Selling Rate is Less thatn Buying Rate")
            End If
        End If
        ' Columns from 2 up to, but not including, `LastCol` step right. `LastCol` returns to the
        ' first column, and column 1 goes up then right.
        If e.ColumnIndex >= 2 And e.ColumnIndex < LastCol Then
            SendKeys.Send("{RIGHT}")
            SendKeys.Send("{UP}")
        ElseIf e.ColumnIndex = LastCol Then
            SendKeys.Send("{home}")
        Else
            If e.ColumnIndex = 1 Then
                SendKeys.Send("{Up}")
                SendKeys.Send("{RIGHT}")
            End If
        End If
        ' Only edits right of column 2 change amounts, so only they recalculate totals.
        If e.ColumnIndex > 2 Then Calc_Total()
    End Sub
    ''' <summary>
    ''' Clears `txtBillNo.Tag` on every cell entry, so a "Y" set elsewhere lasts only until the next
    ''' cell is entered.
    ''' </summary>
    Private Sub DgvItem_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEnter
        On Error Resume Next
        If DgvItem.CurrentCell.ReadOnly = True Then
            If txtBillNo.Tag <> "Y" And e.ColumnIndex = 0 Then

            End If
        End If
        txtBillNo.Tag = ""
    End Sub
#End Region


End Class
