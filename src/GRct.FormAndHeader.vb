' Records goods receipts, with a header (voucher number, branch, supplier, bill number and date)
' and a grid of item lines. Loading the form adds detail columns to trctdet, rewrites the
' GET_TRCTDET and Add_TRct procedures, then clears the screen. Leaving the voucher box loads that
' receipt through RctdataFn.GetTRct and sets Editing, or starts a new one; Ac_Scatter and Scatter
' then run in both cases. Grid validation turns a typed code or barcode into a product and fills
' its tax, rate, HSN and barcode columns. Column 17 keeps the code last filled in, so a line is
' refilled only when its code changes.
Imports System.Data.SqlClient
Imports System.Data
Partial Public Class GRct
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles validation for three kinds of grid column: the product code in column 1, the tax
    ''' percentages in columns 5 and 6, and the amount in column 16. Cancelling keeps the editor on
    ''' the cell. Because of On Error Resume Next, a failing step does not stop the handler; the
    ''' next line runs instead.
    ''' </summary>
    Private Sub DgvItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvItem.CellValidating
        On Error Resume Next
        If e.ColumnIndex = 1 Then
            ' A lone "." ends item entry and moves to the save button, and the cell is not
            ' rejected. A blank cell is accepted as it is.
            If Trim(e.FormattedValue) = "." Then
                Btnsave.Focus()
                Exit Sub
            End If
            If Len(Trim(e.FormattedValue)) = 0 Then
                Exit Sub
            End If
            Dim Bartyp As String = ""
            ' GetBarcode maps the typed text to a product code. Bartyp is examined after this
            ' call: when it is "M", the typed text itself is kept as the line's barcode instead of
            ' the product's own barcode.
            TxtPc.Text = ProDataFn.GetBarcode(Trim(RnullS(e.FormattedValue)), Stid, Bartyp)
            ProDataFn.GetProMas(TxtPc.Text, ProData)
            If ProData.CPM_EXIST = False Then
                If Len(Trim(e.FormattedValue)) <> 0 Then
                    ' If the user answers Yes, NewProd is set and the handler returns without
                    ' cancelling, so the unknown code stays in the cell. While NewProd stays true,
                    ' later unknown codes skip the prompt and the search and are simply rejected.
                    If NewProd = False Then
                        If MsgBox("Do You Want to Add Product", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                            NewProd = True
                            Exit Sub
                        End If
                        ' LblError carries the search text in and the chosen code out. Txtstid is
                        ' cleared so that only a stock entry picked in this search can steer the
                        ' rate lookup further down.
                        Me.LblError.Text = e.FormattedValue
                        Me.Txtstid.Text = ""
                        If ChkSearch.Checked Then m_srchpromasstomas(LblError, Txtstid) Else m_srchpromas(LblError)
                        DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                        DgvItem.RefreshEdit()
                        ' Enter is sent only when the search returned a code, so the cell is
                        ' committed again and this handler reruns with the chosen code.
                        If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                        LblError.Text = ""
                    End If
                    ' Rejecting an unknown code keeps the editor open on the cell.
                    e.Cancel = True
                End If
            Else
                ' The resolved code replaces the typed text, so a scanned barcode ends up as the
                ' product code.
                DgvItem(1, e.RowIndex).Value = TxtPc.Text
                DgvItem.RefreshEdit()
                DgvItem(2, e.RowIndex).Value = ProData.CPM_NM
                If Bartyp = "M" Then
                    DgvItem.Rows(e.RowIndex).Cells("TRD_MBARCODE").Value = Trim(RnullS(e.FormattedValue))
                End If
                Dim rs As New DataTable
                ' Column 17 holds the code last filled in for this row. The comparison uses the
                ' typed text, not the resolved code. Retyping code A100 on a row already holding
                ' A100 skips the refill and keeps any edited tax or rates. A typed barcode never
                ' equals the stored code, so it refills every time.
                If Trim(RnullS(DgvItem(17, e.RowIndex).Value)) <> Trim(RnullS(e.FormattedValue)) Then
                    ' Tax goes into columns 5 and 6 and cess into columns 25 and 26; column 26
                    ' uses m_IDecpos decimal places, the rest use two.
                    DgvItem(5, e.RowIndex).Value = TransformN(rnull(ProData.Cpm_Ptax), 6, 2, False, "")
                    DgvItem(6, e.RowIndex).Value = TransformN(rnull(ProData.Cpm_Tps), 6, 2, False, "")
                    DgvItem(25, e.RowIndex).Value = TransformN(rnull(ProData.Cess), 6, 2, False, "")
                    DgvItem(26, e.RowIndex).Value = TransformN(rnull(ProData.Cess2), 9, m_IDecpos, False, "")

                    DgvItem.Rows(e.RowIndex).Cells("TRD_HSN").Value = ProData.Cpm_Hsn

                    ' The product's own barcode is stored unless an "M" barcode was typed.
                    ' Otherwise an empty master barcode clears the cell.
                    If Len(Trim(ProData.CPM_BARCODE)) <> 0 And Bartyp <> "M" Then
                        DgvItem.Rows(e.RowIndex).Cells("TRD_MBARCODE").Value = ProData.CPM_BARCODE
                    ElseIf Bartyp <> "M" Then
                        DgvItem.Rows(e.RowIndex).Cells("TRD_MBARCODE").Value = ""
                    End If
                    ' A non-zero Txtstid means the search picked a stock entry. Purchase rate, MRP
                    ' and selling rate (columns 7, 8 and 9) then come from the first stock row,
                    ' falling back to the product master when no stock row comes back.
                    If Val(Txtstid.Text) <> 0 Then
                        BilldataFn.GetStockshow(ProData.CPM_COD, 1, rs, Val(Txtstid.Text))
                        If rs.Rows.Count > 0 Then
                            DgvItem(7, e.RowIndex).Value = TransformN(rnull(rs.Rows(0)("st_prt")), 9, m_IDecpos, False, "")
                            DgvItem(9, e.RowIndex).Value = TransformN(rnull(rs.Rows(0)("st_srt")), 9, m_IDecpos, False, "")
                            DgvItem(8, e.RowIndex).Value = TransformN(rnull(rs.Rows(0)("st_mrp")), 9, m_IDecpos, False, "")
                        Else
                            DgvItem(7, e.RowIndex).Value = TransformN(rnull(ProData.CPM_PRT), 9, m_IDecpos, False, "")
                            DgvItem(9, e.RowIndex).Value = TransformN(rnull(ProData.CPM_SRT), 9, m_IDecpos, False, "")
                            DgvItem(8, e.RowIndex).Value = TransformN(rnull(ProData.CPM_MRP), 9, m_IDecpos, False, "")
                        End If
                    Else
                        DgvItem(7, e.RowIndex).Value = TransformN(rnull(ProData.CPM_PRT), 9, m_IDecpos, False, "")
                        DgvItem(9, e.RowIndex).Value = TransformN(rnull(ProData.CPM_SRT), 9, m_IDecpos, False, "")
                        DgvItem(8, e.RowIndex).Value = TransformN(rnull(ProData.CPM_MRP), 9, m_IDecpos, False, "")
                    End If
                    ' Cleared so the next line does not reuse this stock entry.
                    Txtstid.Text = ""
                    Mar_Disp(e.RowIndex)
                End If
                ' Recorded for the change check above. Rows whose code was accepted through the
                ' add-product path never reach this line.
                DgvItem(17, e.RowIndex).Value = Trim(DgvItem(1, e.RowIndex).Value)
            End If
        ElseIf e.ColumnIndex = 5 Or e.ColumnIndex = 6 Then
            ' A tax percentage must be one that TxdataFn.Gettaxper finds; any other value is
            ' rejected and the cell stays in edit.
            TxdataFn.Gettaxper(Val(e.FormattedValue), Txdata)
            If Txdata.CExist = False Then
                e.Cancel = True
            End If
        ElseIf e.ColumnIndex = 16 And Val(e.FormattedValue) <> rnull(DgvItem(16, e.RowIndex).Value) Then
            ' A new amount typed over a worked-out line is the whole amount entered, so the
            ' taxable value whose tax Calc_Total adds back to the amount is cleared.
            DgvItem.Rows(e.RowIndex).Cells("TRD_TXBLE").Value = 0
        End If
    End Sub
    ''' <summary>
    ''' Every time the voucher box gets focus, the header and item lines on screen are cleared.
    ''' Lines not yet saved are lost when the user returns here. A blank or zero number becomes 1.
    ''' </summary>
    Private Sub txtVouNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVouNo.GotFocus
        On Error Resume Next
        ClearAll()
        ClearItems()
        If Val(txtVouNo.Text) = 0 Then
            txtVouNo.Text = 1
        End If
    End Sub

    ''' <summary>
    ''' A blank number blocks leaving the box. An existing voucher sets Editing, and is refused when
    ''' a default branch is set and the voucher's branch differs. Example: a default branch of 01
    ''' and a voucher saved under 02 show the message and keep the focus.
    ''' </summary>
    Private Sub txtVouNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtVouNo.Validating
        On Error Resume Next
        If Len(Trim(txtVouNo.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        If Val(txtVouNo.Text) = 0 Then
            txtVouNo.Text = "1"
        End If
        RctdataFn.GetTRct(Val(txtVouNo.Text), RctData, Dt)
        If RctData.TrhExists = False Then
            Editing = False
        Else
            Editing = True
            If Len(Trim(m_BranchCode)) <> 0 Then
                If Trim(m_BranchCode) <> Trim(RctData.Trhbc) Then
                    MessageBox.Show("This voucher does not belongs to Default Branch")
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
        Call Ac_Scatter()
        Call Scatter()
    End Sub

    Private Sub SpRct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' Validation is turned off first so that Validating handlers that cancel, such as a blank
        ' bill number, cannot hold the form open while it closes.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub

    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error Resume Next
        ' On a confirmed Escape, the receipt is saved only when the grid holds more than one row,
        ' then the form closes.
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                If DgvItem.Rows.Count > 1 Then SaveData()
                Call Me.Close()
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' In other controls Enter acts as Tab; buttons and the grid keep their own Enter
            ' handling.
            If TypeOf ActiveControl Is Button Or TypeOf ActiveControl Is DataGridView Then
            Else : SendKeys.Send("{tab}")
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 turns a discount amount into a percentage of LblTot. For example, 50 on a total
            ' of 2000 gives 2.5. A zero total divides by 1. A blank or non-numeric entry leaves the
            ' percentage as it was.
            Dim DiscText As String = InputBox("Enter Discount Amount", , "")
            ' A non-numeric entry, including Cancel in the input box, ends the handler before CDbl
            ' could fail.
            If Not IsNumeric(DiscText) Then Exit Sub
            Dim Disamt As Double = CDbl(DiscText)
            Txtdisper.Text = (Disamt / IIf(Val(LblTot.Text) = 0, 1, Val(LblTot.Text))) * 100
            Call Calc_Total()
        End If
    End Sub

    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        On Error Resume Next
        ' Typed semicolons are blanked out here.
        If e.KeyChar = ";" Then e.KeyChar = ""
    End Sub

    Private Sub SpRct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rs As New ClassServer, sqlstr As String
        On Error Resume Next
        Akdumfirst = True
        ' Without branch accounting, the default branch code is used and the branch fields are
        ' hidden.
        If m_BranchAccounting = False Then
            txtBranch.Text = m_BranchCode
            txtBranch.Visible = False
            LblBranch.Visible = False
            LblBranchCap.Visible = False
        End If
        ' Users whose type is above 1 do not get the update button.
        If m_UserTyp > 1 Then BtnUpdate.Visible = False
        ' A default branch that exists fills in its name and locks the branch box against editing.
        If Len(Trim(m_BranchCode)) <> 0 Then
            txtBranch.Text = m_BranchCode
            BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
            If Brdata.Cbrexist = True Then
                LblBranch.Text = Brdata.Cbrname
                txtBranch.TabStop = False : txtBranch.ReadOnly = True
            End If
        End If
        ' Each ALTER adds one detail column. Once the column exists the statement fails, and the
        ' load carries on to the next statement either way.
        sqlstr = "alter table trctdet add TRD_ADDDISAMT FLOAT"
        Call rs.Exec(m_Constring, sqlstr)

        sqlstr = "alter table trctdet add TRD_CESS FLOAT"
        Call rs.Exec(m_Constring, sqlstr)

        sqlstr = "alter table trctdet add TRD_CESS2 FLOAT"
        Call rs.Exec(m_Constring, sqlstr)

        sqlstr = "alter table trctdet add TRD_HSN VARCHAR(25)"
        Call rs.Exec(m_Constring, sqlstr)

        sqlstr = "alter table trctdet add TRD_CESSAMT FLOAT"
        Call rs.Exec(m_Constring, sqlstr)
        sqlstr = "alter table trctdet add TRD_CESSAMT2 FLOAT"
        Call rs.Exec(m_Constring, sqlstr)

        sqlstr = "alter table trctdet add TRD_SGSTAMT FLOAT"
        Call rs.Exec(m_Constring, sqlstr)

        sqlstr = "alter table trctdet add TRD_CGSTAMT FLOAT"
        Call rs.Exec(m_Constring, sqlstr)

        sqlstr = "alter table trctdet add TRD_IGSTAMT FLOAT"
        Call rs.Exec(m_Constring, sqlstr)

        sqlstr = "alter table trctdet add TRD_TXBLE FLOAT"
        Call rs.Exec(m_Constring, sqlstr)

        ' Redefines the detail read on every load. Lines come back in serial order, joined to
        ' PROMAS for the product name. TRD_PC is returned twice, the second time as TRD_OCOD, and
        ' null cess percentages read as 0.
        sqlstr = "ALTER PROCEDURE GET_TRCTDET @Vouno float as" & vbCrLf
        sqlstr = sqlstr & "SELECT TRD_SNO, TRD_PC,PM_NM,TRD_PTAX,TRD_TPS,TRD_PRT,TRD_MRP,TRD_SRT,TRD_QTY,TRD_GOD,TRD_FRQ,TRD_REPL,TRD_DIS,TRD_DIS2,TRD_SHO,TRD_TOT,TRD_PC TRD_OCOD,TRD_DISAMT ,TRD_TAXAMT,TRD_BATCH,TRD_MBARCODE,TRD_ADDDISAMT,ISNULL(TRD_CESS,0) TRD_CESS,ISNULL(TRD_CESS2,0) TRD_CESS2,TRD_HSN,TRD_CESSAMT,TRD_CESSAMT2" & vbCrLf
        sqlstr = sqlstr & "FROM TRCTDET WITH (NOLOCK),PROMAS WITH (NOLOCK) WHERE TRD_VN=@VOUNO AND TRD_PC=PM_COD ORDER BY TRD_SNO" & vbCrLf
        Call rs.Exec(m_Constring, sqlstr)

        ' Add_TRct saves a whole receipt in one transaction. With @editflag 0 a new number is
        ' taken; otherwise @vn is kept. Head, detail and adjustment rows for that number are
        ' deleted and rebuilt from the two XML parameters. The number used goes back in @nvn, and
        ' the header date is the server's GETDATE().
        sqlstr = "ALTER Procedure Add_TRct" & vbCrLf
        sqlstr = sqlstr & "@vn float,@billno char(25),@billdt datetime,@sucod varchar(15),@typ smallint,@bc varchar(3),@Addamt float,@Lessamt float," & vbCrLf
        sqlstr = sqlstr & "@billtot float,@Disamt float,@Fri float,@Taxamt float,@editflag int,@nvn float output,@Ordno varchar(10),@crp int,@RctXML XML,@EXPENCE FLOAT,@coi float,@ODISPER FLOAT,@adjxml xml As" & vbCrLf
        sqlstr = sqlstr & "set xact_abort on" & vbCrLf
        sqlstr = sqlstr & "set @nvn=@vn" & vbCrLf
        sqlstr = sqlstr & "begin tran " & vbCrLf
        sqlstr = sqlstr & "Begin" & vbCrLf
        sqlstr = sqlstr & "if @editflag=0" & vbCrLf
        sqlstr = sqlstr & "begin" & vbCrLf
        sqlstr = sqlstr & " set @nvn=1" & vbCrLf
        ' The lock hints hold the head table until commit, so two saves running at once do not get
        ' the same number. Example: with a highest number of 41 the new voucher is 42; with an
        ' empty table it is 1.
        sqlstr = sqlstr & " if (select count(*) from trcthead with (updlock, holdlock)) >0" & vbCrLf
        sqlstr = sqlstr & "    select @nvn = max(isnull(TRH_vn,0))+1 from Trcthead with (updlock, holdlock)" & vbCrLf
        sqlstr = sqlstr & "End" & vbCrLf
        sqlstr = sqlstr & vbTab & "DECLARE @handle INT" & vbCrLf
        sqlstr = sqlstr & "if exists (select * from dbo.sysobjects where id = object_id(N'dbo.#TempSpRct') and OBJECTPROPERTY(id, N'IsUserTable') = 1)" & vbCrLf
        sqlstr = sqlstr & "DROP TABLE dbo.#TempSpRct" & vbCrLf
        ' OPENXML with flag 2 maps each DocumentElement/Table element's child elements to the
        ' listed columns by name. PM_NM is read but not inserted.
        sqlstr = sqlstr & "EXEC sp_xml_preparedocument @handle OUTPUT, @RctXML" & vbCrLf
        sqlstr = sqlstr & "SELECT * Into #TempSpRct FROM OPENXML (@handle, 'DocumentElement/Table', 2) WITH " & vbCrLf
        sqlstr = sqlstr & "(" & vbTab & "TRD_SNO int,TRD_PC varchar(15),PM_NM varchar(100),TRD_PTAX FLOAT,TRD_TPS FLOAT,TRD_PRT float,TRD_MRP float,TRD_SRT float,TRD_TXBLE FLOAT," & vbCrLf
        sqlstr = sqlstr & "TRD_QTY float, TRD_GOD VARCHAR(2)," & vbTab & "TRD_FRQ float,TRD_REPL FLOAT,TRD_DIS FLOAT,TRD_DIS2 FLOAT,TRD_SHO float,TRD_TOT float,TRD_SGSTAMT FLOAT,TRD_CGSTAMT FLOAT,TRD_IGSTAMT FLOAT," & vbCrLf
        sqlstr = sqlstr & "TRD_TAXAMT float,TRD_DISAMT FLOAT,TRD_BATCH VARCHAR(15),TRD_MBARCODE VARCHAR(25),TRD_ADDDISAMT FLOAT,TRD_CESS FLOAT,TRD_CESS2 FLOAT,TRD_HSN VARCHAR(25),TRD_CESSAMT FLOAT,TRD_CESSAMT2 FLOAT)" & vbCrLf
        sqlstr = sqlstr & "EXEC sp_xml_removedocument @handle" & vbCrLf
        ' Deleting and then inserting makes an edit replace every line of the voucher rather than
        ' merge with the stored lines.
        sqlstr = sqlstr & "Delete From Trctdet Where TRD_vn = @nvn " & vbCrLf
        sqlstr = sqlstr & "Delete From Trcthead Where TRH_vn = @nvn " & vbCrLf
        sqlstr = sqlstr & "Insert into Trcthead (TRH_vn,TRH_dt,TRH_RN,TRH_BDT,TRH_SUP,TRH_TYP,TRH_BRCOD,TRH_ADD,TRH_LESS,TRH_TOT,TRH_ORDNO,TRH_CRP,TRH_DISAMT,TRH_FRI,TRH_TAXAMT,TRH_EXP,TRH_ODIS,TRH_COI)" & vbCrLf
        sqlstr = sqlstr & "values(@nvn,GETDATE(),@billno,@billdt,@sucod,@typ,@bc,@Addamt,@Lessamt,@billtot,@ORDNO,@CRP,@DISAMT,@FRI,@TAXAMT,@EXPENCE,@ODISPER,@COI)" & vbCrLf
        sqlstr = sqlstr & "Insert into TRCTDET (TRD_vn,TRD_PC,TRD_PTAX,TRD_TPS,TRD_PRT,TRD_SRT,TRD_MRP,TRD_QTY,TRD_SHO,TRD_FRQ,TRD_REPL,TRD_sno,TRD_dis,TRD_DIS2," & vbCrLf
        sqlstr = sqlstr & "TRD_TOT,TRD_TAXAMT,TRD_DISAMT,TRD_GOD,TRD_BATCH,TRD_MBARCODE,TRD_ADDDISAMT,TRD_CESS,TRD_CESS2,TRD_HSN,TRD_CESSAMT,TRD_CESSAMT2,TRD_SGSTAMT,TRD_CGSTAMT,TRD_IGSTAMT,TRD_TXBLE)" & vbCrLf
        sqlstr = sqlstr & "Select " & vbTab & "@nvn ,TRD_PC,TRD_PTAX,TRD_TPS,TRD_PRT,TRD_SRT,TRD_MRP,TRD_QTY,TRD_SHO,TRD_FRQ,TRD_REPL,TRD_SNO,TRD_DIS,TRD_DIS2," & vbCrLf
        sqlstr = sqlstr & "TRD_TOT,TRD_TAXAMT,TRD_DISAMT,TRD_GOD,TRD_BATCH,TRD_MBARCODE,TRD_ADDDISAMT,TRD_CESS,TRD_CESS2,TRD_HSN,TRD_CESSAMT,TRD_CESSAMT2,TRD_SGSTAMT,TRD_CGSTAMT,TRD_IGSTAMT,TRD_TXBLE from #TempSpRct " & vbTab & vbCrLf
        sqlstr = sqlstr & "Drop Table #TempSpRct" & vbCrLf
        'Adjustment

        sqlstr = sqlstr & "if exists (select * from dbo.sysobjects where id = object_id(N'dbo.#Tempadj') and OBJECTPROPERTY(id, N'IsUserTable') = 1)" & vbCrLf
        sqlstr = sqlstr & "DROP TABLE dbo.#Tempadj" & vbCrLf
        sqlstr = sqlstr & "EXEC sp_xml_preparedocument @handle OUTPUT, @adjXML" & vbCrLf
        sqlstr = sqlstr & "SELECT * Into #Tempadj FROM OPENXML (@handle, 'DocumentElement/Table', 2) WITH " & vbCrLf
        sqlstr = sqlstr & "(ac_cod varchar(15),ac_amt FLOAT,ac_rem  varchar(25))" & vbCrLf
        sqlstr = sqlstr & "EXEC sp_xml_removedocument @handle" & vbCrLf
        sqlstr = sqlstr & "Delete From Trctadj Where ra_vn = @nvn " & vbCrLf
        sqlstr = sqlstr & "insert into TRCTADJ(RA_VN,RA_ACCOD,RA_AMT,RA_REM) select @nvn,ac_cod,ac_amt,ac_rem from #tempadj" & vbCrLf
        sqlstr = sqlstr & "DROP TABLE dbo.#Tempadj" & vbCrLf
        sqlstr = sqlstr & "End" & vbCrLf
        ' With xact_abort on, a runtime error in any step rolls back the whole save.
        sqlstr = sqlstr & "commit tran" & vbCrLf
        Call rs.Exec(m_Constring, sqlstr)

        ' TxtAmt stays disabled and barcode entry starts checked before the grid and header are
        ' cleared.
        TxtAmt.Enabled = False
        syscFn.GetSysc(Sysc)
        ChkBarcode.Checked = True
        Clearflex()
        ClearAll()

    End Sub

    Private Sub DgvItem_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.RowEnter
        On Error Resume Next
        ' Serial numbers are 1-based and written only when a row is entered. After a deletion, the
        ' rows below keep their old numbers until they are visited.
        DgvItem(0, e.RowIndex).Value = e.RowIndex + 1
    End Sub

    Private Sub DtpBdt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DtpBdt.Validating
        On Error Resume Next
        Dim tdt, c1 As String
        tdt = Format(m_Date, "yyyy-MM-dd").ToString
        c1 = Format(DtpBdt.Value, "yyyy-MM-dd").ToString
    End Sub

    Private Sub txtBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranch.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.F3 Then
            ' F3 opens the branch search, which fills txtBranch.
            Call m_srchBrMas(txtBranch)
        End If
    End Sub

    Private Sub txtBranch_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBranch.Validating
        On Error Resume Next
        BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
        ' An unknown branch blocks leaving the box.
        If Brdata.Cbrexist = False Then e.Cancel = True : Exit Sub
        LblBranch.Text = Brdata.Cbrname
    End Sub

    Private Sub txtSupCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupCode.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.F3 Then
            Call m_srchSupMas(txtSupCode)
        End If
    End Sub

    Private Sub txtSupCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSupCode.Validating
        On Error Resume Next
        ' The duplicate check needs the bill number and date. While either of those fields takes
        ' the focus, or the box stays the active control (Mono validates it again when the screen
        ' is reactivated), both the supplier lookup and the duplicate check are skipped.
        If Me.ActiveControl Is txtBillNo Or Me.ActiveControl Is DtpBdt Or Me.ActiveControl Is txtSupCode Then
            Exit Sub
        End If
        ' An unknown supplier blocks leaving the box. A known one fills in the name, credit period
        ' and GST number.
        SupdataFn.GetSupMas(txtSupCode.Text, Supdata)
        If Supdata.CSUEXIST = False Then e.Cancel = True : Exit Sub
        lblSuplier.Text = RnullS(Supdata.CSU_NM)
        TxtCrp.Text = rnull(Supdata.CSU_CRP)
        LblTin.Text = Supdata.Csugst
        ' The same supplier, bill number and bill date (as yyyy-MM-dd) are looked up among saved
        ' receipts. A non-zero result is the receipt already holding that bill. Example: 15 shows
        ' "already updated in Grn No. 15" and keeps the focus here.
        RctData.OldGrn = RctdataFn.CheckDuplicate(Trim(txtSupCode.Text), Trim(txtBillNo.Text), Format(DtpBdt.Value, "yyyy-MM-dd"))
        If RctData.OldGrn <> 0 Then
            MsgBox("This bill is already updated in Grn No. " & RctData.OldGrn)
            e.Cancel = True
        End If
    End Sub

    Private Sub txtBillNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillNo.GotFocus
        On Error Resume Next
        SelectAll(txtBillNo)
    End Sub

    Private Sub txtBillNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBillNo.Validating
        On Error Resume Next
        ' A blank bill number sets the error marker and blocks leaving; any other value clears
        ' every marker on ErrMsg.
        If Len(Trim(txtBillNo.Text)) = 0 Then
            ErrMsg.SetError(txtBillNo, "Bill No. cannot be blank")
            e.Cancel = True
        Else
            ErrMsg.Clear()
        End If
    End Sub

    Private Sub DgvItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvItem.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Left Then txtBillNo.Tag = "Y"
        ' A confirmed Delete removes the current line and recalculates the totals.
        If e.KeyCode = Keys.Delete Then
            If MsgBox("Delete Row", MsgBoxStyle.OkCancel + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
                DgvItem.Rows.Remove(DgvItem.CurrentRow)
                Calc_Total()
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            ' F3 works only in the code column. The search starts from the cell's text, and Enter
            ' is sent to commit a chosen code so cell validation fills the line.
            If DgvItem.CurrentCell.ColumnIndex = 1 Then
                Me.LblError.Text = RnullS(DgvItem(1, DgvItem.CurrentRow.Index).Value)
                Me.Txtstid.Text = ""
                If ChkSearch.Checked Then m_srchpromasstomas(LblError, Txtstid) Else m_srchpromas(LblError)
                DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                LblError.Text = ""
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' The queued Right and Up keys run after the grid's own Enter step down, so the cursor
            ' moves one cell right instead. On the last row no Up is sent. From column 21, Home
            ' and Down go to the first column of the next row.
            SendKeys.Send("{RIGHT}")
            If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then SendKeys.Send("{UP}")
            If DgvItem.CurrentCell.ColumnIndex = 21 Then
                SendKeys.Send("{HOME}")
                SendKeys.Send("{DOWN}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' On F3 with search flag "I", the product search opens with the editor text, and the code
    ''' chosen goes into the code column. The flag is cleared on every F3.
    ''' </summary>
    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        On Error Resume Next
        If e.KeyCode = Keys.F3 Then
            If sSrchFlg = "I" Then
                LblError.Text = sender.text
                m_srchpromas(LblError)
                DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                ' The editor text is updated as well so that committing the edit does not put the
                ' old typed text back over the chosen code.
                sender.text = LblError.Text
                LblError.Text = ""
            End If
            sSrchFlg = ""
        End If
    End Sub
    Private Sub CellKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        On Error Resume Next


    End Sub

End Class
