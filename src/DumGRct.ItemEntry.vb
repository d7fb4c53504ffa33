' Item-entry half of a goods-receipt form: it validates product codes, fills rate and tax fields
' from the product master, computes line amounts, and keeps a DataTable bound to DgvItem in step
' with the entry boxes. Product lookup runs through ProDataFn into the shared ProData, and the
' Proediting, Codevalidate and TxtPc.Tag flags coordinate the focus and validation handlers. On
' update, SaveData stores the draft and RctdataFn.UpdateDumPurchase posts it with the chosen date.
' PATCH sends the text of a stored procedure that moves a saved draft (trcthead/trctdet/trctadj
' rows for one @vn) into the posted RCTHEAD/RCTDET/RCTADJ tables under a new GRN number.
Partial Public Class DumGRct
    Inherits System.Windows.Forms.Form

    Private Sub PATCH()
        On Error Resume Next

        Dim strsql As String


        ' Builds the whole CREATE PROCEDURE text line by line; each fragment ends in vbCrLf, so
        ' the SQL keeps its line structure when the batch is sent.
        Dim CnServer As ClassServer = New ClassServer
        strsql = "create  procedure [dbo].[upd_dumpurchase] @vn as float,@brcod varchar(3),@Usr varchar(15),@decpos integer,@Dt varchar(10),@Err varchar(1000) output with encryption as  " & vbCrLf
        strsql = strsql & "declare @Uvouno as float  " & vbCrLf
        strsql = strsql & "declare @Lmar as float" & vbCrLf
        strsql = strsql & "declare @Prefix varchar(2)" & vbCrLf
        strsql = strsql & "declare @Lcost float" & vbCrLf
        strsql = strsql & "declare @slno int" & vbCrLf
        strsql = strsql & "declare @rhadj float" & vbCrLf
        strsql = strsql & "declare @Billnet float" & vbCrLf
        strsql = strsql & "declare @Freqty float,@Replqty float" & vbCrLf
        strsql = strsql & "declare @Billgross float" & vbCrLf
        strsql = strsql & "declare @stid float,@salid float" & vbCrLf
        strsql = strsql & "declare @typ varchar(1),@BARCODE varchar(20),@barcodeno float" & vbCrLf
        strsql = strsql & "declare @disamt float" & vbCrLf
        strsql = strsql & "declare @Tdisamt float" & vbCrLf
        strsql = strsql & "declare @vlid float" & vbCrLf
        strsql = strsql & "declare @Tpv float" & vbCrLf
        strsql = strsql & "declare @Ttax float" & vbCrLf
        strsql = strsql & "declare @tastamt float" & vbCrLf
        strsql = strsql & "declare @adhocqty float,@totqty float" & vbCrLf
        strsql = strsql & "declare @vac_vn float,@vac_accod varchar(15),@vac_amt float" & vbCrLf

        strsql = strsql & "set @tastamt=0" & vbCrLf
        strsql = strsql & " set @tpv=0" & vbCrLf
        strsql = strsql & "set @ttax=0" & vbCrLf
        strsql = strsql & "set @tdisamt=0" & vbCrLf
        ' The transaction covers the number allocation, all inserts and the draft deletes, so a
        ' failure at any step rolls all of them back in the CATCH block.
        strsql = strsql & "begin tran" & vbCrLf
        strsql = strsql & "BEGIN TRY" & vbCrLf

        strsql = strsql & "     set @slno=0" & vbCrLf
        ' Increments the GRN counter and reads the new value in one UPDATE under an exclusive
        ' table lock, so two concurrent postings cannot take the same number; a null counter
        ' starts at 1.
        strsql = strsql & "update sysc set sy_grn=isnull(sy_grn,0)+1,@uvouno=isnull(sy_grn,0)+1 from sysc  with (tablockx)" & vbCrLf


        strsql = strsql & "declare @trh_coi float,@trh_exp float,@trh_rn varchar(25),@trh_sup varchar(15),@trh_crp int,@trh_bdt datetime,@trh_tot float,@trh_disamt float,@trh_taxamt float,@trh_fri float" & vbCrLf
        strsql = strsql & "declare @trh_add float,@trh_less float,@trh_typ int,@trh_ordno varchar(25),@trh_brcod varchar(3),@trh_ordt datetime" & vbCrLf
        strsql = strsql & "declare @trd_qty float,@trd_frq float,@trd_god varchar(2),@trd_sho float,@trd_prt float,@trd_srt float,@trd_mrp float,@trd_pc varchar(15)" & vbCrLf
        strsql = strsql & "declare @trd_dis float,@trd_dis2 float,@trd_ptax float,@trd_tps float,@trd_sno int,@pm_un float,@trd_repl float,@trd_tot float,@trd_disamt float,@trd_taxamt float,@trd_batch varchar(10)" & vbCrLf
        strsql = strsql & "declare @trd_mbarcode varchar(25),@pm_barcode varchar(25),@ubarcode varchar(25)" & vbCrLf
        strsql = strsql & "declare TrnCursor cursor for  select trh_rn,trh_sup,trh_crp,trh_bdt,trh_tot,trh_disamt,trh_add,trh_less,trh_typ," & vbCrLf
        strsql = strsql & "trh_ordno,trh_brcod,trh_ordt,trh_taxamt,trh_fri,trh_exp,trh_coi,trd_qty,trd_frq,trd_god,trd_sho,trd_prt,trd_srt,trd_mrp,trd_ptax,trd_tps,trd_pc,trd_dis,trd_dis2,trd_sno,pm_un,trd_repl," & vbCrLf
        strsql = strsql & "trd_tot, trd_disamt, trd_taxamt, trd_batch, trd_mbarcode, pm_barcode" & vbCrLf
        ' Joins draft header, draft lines and product master for the one draft @vn in line order,
        ' skipping lines whose quantity, free and replacement quantities sum to zero.
        strsql = strsql & "from trcthead with (nolock),trctdet with (nolock),promas with (nolock) WHERE  pm_cod=trd_pc and trh_vn=trd_vn and trh_vn=@vn and coalesce(trd_qty,0)+coalesce(trd_frq,0)+coalesce(trd_repl,0) <>0 order by trd_sno  " & vbCrLf
        strsql = strsql & "open Trncursor" & vbCrLf
        strsql = strsql & "fetch next from Trncursor into @trh_rn,@trh_sup,@trh_crp,@trh_bdt,@trh_tot,@trh_disamt,@trh_add,@trh_less,@trh_typ," & vbCrLf
        strsql = strsql & "@trh_ordno,@trh_brcod,@trh_ordt,@trh_taxamt,@trh_fri,@trh_exp,@trh_coi,@trd_qty,@trd_frq,@trd_god,@trd_sho,@trd_prt,@trd_srt,@trd_mrp,@trd_ptax,@trd_tps,@trd_pc,@trd_dis,@trd_dis2,@trd_sno,@pm_un,@trd_repl," & vbCrLf
        strsql = strsql & "@trd_tot,@trd_disamt,@trd_taxamt,@trd_batch,@trd_mbarcode,@pm_barcode" & vbCrLf

        strsql = strsql & "while (@@fetch_status=0)  " & vbCrLf
        strsql = strsql & "begin" & vbCrLf
        strsql = strsql & "set @slno=@slno+1" & vbCrLf
        ' The header is written once, on the first fetched line, because every cursor row carries
        ' the same draft header columns.
        strsql = strsql & "if @slno=1" & vbCrLf
        strsql = strsql & "begin" & vbCrLf
        strsql = strsql & "select @rhadj=sum(ra_amt) from trctadj with (nolock) where ra_vn=@vn" & vbCrLf
        strsql = strsql & "insert into RCTHEAD(RH_GRN,RH_TC,RH_BRCOD,RH_DT,RH_RN,RH_SUP,RH_CRP,RH_BDT,RH_TOT,RH_DISAMT,RH_ADD,RH_LESS,RH_TYP," & vbCrLf
        strsql = strsql & "RH_ORDNO,RH_ORDT,RH_FLG,RH_USR,RH_TAX,RH_FRI,RH_EXP,RH_COI,RH_ADJ)" & vbCrLf
        ' The posted type is the draft type plus one, and the order number is stored as the fixed
        ' text 'XXXXX' rather than @trh_ordno.
        strsql = strsql & "VALUES(@UVOUNO,'25',@BRCOD,@dt,@trh_rn,@trh_sup,@trh_crp,@trh_bdt,@trh_tot,@trh_disamt,@trh_add,@trh_less,@trh_typ+1," & vbCrLf
        strsql = strsql & "'XXXXX',@trh_ordt,'',@USR,@trh_taxamt,@trh_fri,@trh_exp,@trh_coi,@rhadj)" & vbCrLf
        ' The new header id is taken as the highest rh_id in the table and is then used as the
        ' parent key for the adjustments and every detail line.
        strsql = strsql & "select @salid=max(rh_id) from rcthead with (nolock)" & vbCrLf
        strsql = strsql & "insert into RCTADJ(RA_RHID,RA_ACCOD,RA_AMT,RA_REM) SELECT @SALID,RA_ACCOD,RA_AMT,RA_REM FROM TRCTADJ WHERE RA_VN=@VN AND ISNULL(RA_AMT,0)<>0" & vbCrLf
        strsql = strsql & "End" & vbCrLf

        ' A null or zero unit is treated as 1 before it is written to RD_UN.
        strsql = strsql & "if isnull(@pm_un,0)=0" & vbCrLf
        strsql = strsql & "set @pm_un=1" & vbCrLf

        strsql = strsql & "set @freqty=coalesce(@trd_frq,0)" & vbCrLf
        strsql = strsql & "set @Replqty=coalesce(@trd_repl,0)" & vbCrLf
        strsql = strsql & "set @totqty=@freqty+@replqty+@trd_qty" & vbCrLf

        ' Landed cost per unit is computed only when paid plus free quantity is nonzero; a line
        ' that only replaces stock takes its purchase rate instead.
        strsql = strsql & "IF coalesce(@trd_qty,0)+coalesce(@trd_frq,0)<>0" & vbCrLf
        strsql = strsql & "begin" & vbCrLf
        strsql = strsql & "set @Lcost=coalesce(@trd_tot,0)+coalesce(@trd_taxamt,0)-coalesce(@trd_disamt,0)" & vbCrLf
        strsql = strsql & "			set @Billnet=coalesce(@trh_tot,0)+coalesce(@trh_add,0)-coalesce(@trh_less,0)-coalesce(@trh_disamt,0)+coalesce(@trh_taxamt,0)+coalesce(@trh_fri,0)+coalesce(@trh_exp,0)" & vbCrLf
        strsql = strsql & "			set @Lcost=@billnet/(coalesce(@trh_tot,0)-coalesce(@trh_disamt,0)+coalesce(@trh_taxamt,0))*coalesce(@Lcost,0)" & vbCrLf
        strsql = strsql & "	SET @LCOST=@LCOST/(coalesce(@trd_qty,0)+coalesce(@freqty,0))" & vbCrLf
        strsql = strsql & "End" & vbCrLf
        strsql = strsql & "Else" & vbCrLf
        strsql = strsql & "    begin" & vbCrLf
        strsql = strsql & "	SET @Lcost=@trd_prt" & vbCrLf
        strsql = strsql & "    End" & vbCrLf

        ' Margin is the percentage of selling rate over landed cost (selling 25 on cost 19.95
        ' gives about 25.31); zero cost is given a fixed 100.
        strsql = strsql & "if @lcost<>0" & vbCrLf
        strsql = strsql & "	set @lmar=(@trd_srt - @lcost) / @lcost * 100" & vbCrLf
        strsql = strsql & "    Else" & vbCrLf
        strsql = strsql & "    set @lmar=100" & vbCrLf

        strsql = strsql & "set @typ=ltrim(str(@trh_typ+1))" & vbCrLf
        strsql = strsql & "set @disamt=coalesce(@trd_disamt,0)" & vbCrLf
        strsql = strsql & "set @tpv=@tpv+coalesce(@trd_tot,0)-coalesce(@trd_disamt,0)" & vbCrLf
        strsql = strsql & "set @tdisamt=@tdisamt+coalesce(@trd_disamt,0)" & vbCrLf
        strsql = strsql & "set @ubarcode=coalesce(@trd_mbarcode,'')" & vbCrLf

        strsql = strsql & "INSERT INTO RCTDET(RD_RHID, RD_TC, RD_BRCOD, RD_QTY, RD_FRQ, RD_GOD, RD_SHO, RD_PRT, RD_SRT,RD_MRP, RD_PC,RD_DIS,RD_DIS2, RD_GRN," & vbCrLf
        strsql = strsql & "RD_SNO, RD_UN, RD_REPL, RD_NRT, RD_STID, RD_AMT, RD_DISAMT, RD_FLG,RD_PTAX,RD_TAXAMT,RD_TPSP,RD_BN)" & vbCrLf
        ' Stock quantity is the paid quantity less the shortage, which is kept separately in
        ' RD_SHO; RD_NRT receives the landed unit cost.
        strsql = strsql & " VALUES(@salid,'25',@brcod,@trd_qty-isnull(@trd_sho,0),@freqty,'X',@trd_sho,@trd_prt,@trd_srt,@trd_mrp,@trd_pc,@trd_dis,@trd_dis2,@uvouno," & vbCrLf
        strsql = strsql & "@slno,@pm_un,@replqty,@LCOST,0,@trd_tot,@trd_disamt,'',@trd_ptax,@trd_taxamt,@trd_tps,@trd_batch)" & vbCrLf

        strsql = strsql & " fetch next from Trncursor into @trh_rn,@trh_sup,@trh_crp,@trh_bdt,@trh_tot,@trh_disamt,@trh_add,@trh_less,@trh_typ," & vbCrLf
        strsql = strsql & " @trh_ordno,@trh_brcod,@trh_ordt,@trh_taxamt,@trh_fri,@trh_exp,@trh_coi,@trd_qty,@trd_frq,@trd_god,@trd_sho,@trd_prt,@trd_srt,@trd_mrp,@trd_ptax,@trd_tps,@trd_pc,@trd_dis,@trd_dis2,@trd_sno,@pm_un,@trd_repl," & vbCrLf
        strsql = strsql & "@trd_tot,@trd_disamt,@trd_taxamt,@trd_batch,@trd_mbarcode,@pm_barcode" & vbCrLf
        strsql = strsql & "End" & vbCrLf
        strsql = strsql & "Close trncursor" & vbCrLf
        strsql = strsql & "deallocate trncursor " & vbCrLf

        ' The draft rows are removed only after every line has been posted, inside the same
        ' transaction.
        strsql = strsql & "delete from trcthead where trh_vn=@vn" & vbCrLf
        strsql = strsql & "delete from trctdet where trd_vn=@vn" & vbCrLf
        strsql = strsql & "delete from trctADJ where RA_vn=@vn" & vbCrLf
        strsql = strsql & "commit tran" & vbCrLf
        ' The success message puts the GRN number right after a 26-character prefix; the caller
        ' reads it from position 27.
        strsql = strsql & "set @err='Updation Over.  Grn No is ' + ltrim(str(@UVOUNO))" & vbCrLf
        strsql = strsql & "end try" & vbCrLf
        ' On any error the whole transaction is undone and @Err carries the server's error text
        ' instead of the GRN message.
        strsql = strsql & "begin catch" & vbCrLf
        strsql = strsql & "Rollback TRAN" & vbCrLf
        strsql = strsql & "SET @err=ERROR_MESSAGE()" & vbCrLf
        strsql = strsql & "end catch" & vbCrLf
        ' Errors are skipped by On Error Resume Next, so a failed create leaves no trace here.
        CnServer.Exec(m_Constring, strsql)
    End Sub
    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnUpdate.Click
        On Error Resume Next

        Dim DtRef As New DataTable

        ' The default button is No, so pressing Enter on the prompt cancels the update.
        If MsgBox("Confirm Y/N", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
            Exit Sub
        End If

        If Len(Trim(txtBillNo.Text)) = 0 Then
            MessageBox.Show("Bill No. not entered")
            txtBillNo.Focus()
            Exit Sub
        End If

        If Len(Trim(txtSupCode.Text)) = 0 Then
            MessageBox.Show("Supplier code not entered")
            txtSupCode.Focus()
            Exit Sub
        End If

        ' SaveData is expected to set RctData.Trhvn; a zero value means nothing was saved and
        ' posting is abandoned.
        Call SaveData()
        If RctData.Trhvn = 0 Then Exit Sub
        ' If the returned text follows the procedure's success format, characters 27 to 36 hold
        ' the GRN: "Updation Over.  Grn No is 1234" gives "1234". An error message would put other
        ' text in the label.
        LblGrn.Text = Mid(RctdataFn.UpdateDumPurchase(RctData, Format(TxtDt.Value, "yyyy-MM-dd")), 27, 10)
        Call ClearAll()
        txtVouNo.Focus()

    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()

    End Sub

    Private Sub TxtPc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPc.GotFocus
        On Error Resume Next


        ' Tag "Y" marks a return from the product search, so the entry fields already filled are
        ' kept instead of cleared; the flag is used once and reset.
        If TxtPc.Tag <> "Y" Then
            Call ClearItems()
        Else
            TxtPc.Tag = ""
        End If

    End Sub

    Private Sub TxtPc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPc.KeyDown

        On Error Resume Next


        ' F3 opens the product search for this box and tabs on, setting the Tag first so the later
        ' GotFocus does not clear the fields.
        If e.KeyCode = Keys.F3 Then
            TxtPc.Tag = "Y"
            Call m_srchpromas(TxtPc)
            SendKeys.Send("{tab}")
        End If

    End Sub


    Private Sub TxtPc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPc.KeyPress
        On Error Resume Next


        ' Typed apostrophes are swallowed, so the product code never contains one.
        If e.KeyChar = "'" Then
            e.KeyChar = Chr(0)
        End If


    End Sub

    Private Sub TxtPc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPc.LostFocus
        On Error Resume Next


        ' Resets the flag that TxtPc_Validating sets after a successful lookup.
        If Codevalidate Then
            Codevalidate = False
        End If


    End Sub

    Private Sub TxtPc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPc.Validating

        On Error Resume Next
        ' During Validating, ActiveControl is the control gaining focus; moving to these buttons,
        ' the voucher box or the serial box skips product validation so the user can leave an
        ' empty line.
        If Me.ActiveControl.Name = "btnBarcode" Or Me.ActiveControl.Name = "Btnsave" Or Me.ActiveControl.Name = "btnexit" _
                 Or Me.ActiveControl.Name = "BtnUpdate" Or Me.ActiveControl.Name = "txtVouNo" Or Me.ActiveControl.Name = "TxtSlno" Then
            Exit Sub
        End If

        ' An empty code keeps focus in the box.
        If Len(Trim(TxtPc.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If

        ' The entered text is first mapped through GetBarcode for the current Stid, then the
        ' resulting code is loaded into the shared ProData.
        TxtPc.Text = ProDataFn.GetBarcode(Trim(TxtPc.Text), Stid, "")
        ProDataFn.GetProMas(TxtPc.Text, ProData)
        ' An unknown code keeps focus, and when something was typed it opens the search with the
        ' Tag set so the fields survive the focus change.
        If Not ProData.CPM_EXIST Then
            e.Cancel = True
            TxtPc.Tag = "Y"
            If Len(Trim(TxtPc.Text)) <> 0 Then
                m_srchpromas(TxtPc)
                SendKeys.Send("{tab}")
            End If
        Else
            ' Codevalidate is raised only after the product details have been copied to the form.
            ScatterItemdetails()
            Codevalidate = True
        End If

    End Sub

    Private Sub ScatterItemdetails()
        On Error Resume Next

        lblpc.Text = ProData.CPM_NM

        ' While an existing grid line is being edited the rates already on screen are kept; only
        ' the product name is refreshed.
        If Proediting Then

        Else
            ' Tax fields are formatted to 2 decimals and the rate fields to the configured
            ' m_IDecpos places.
            TxtTps.Text = TransformN(rnull(ProData.Cpm_Tps), 6, 2, False, "")
            TxtPtax.Text = TransformN(rnull(ProData.Cpm_Ptax), 6, 2, False, "")
            TxtSrt.Text = TransformN(rnull(ProData.CPM_SRT), 9, m_IDecpos, False, "")
            TxtMrp.Text = TransformN(rnull(ProData.CPM_MRP), 9, m_IDecpos, False, "")
            TxtPrt.Text = TransformN(rnull(ProData.CPM_PRT), 9, m_IDecpos, False, "")

            TxtEqty.Text = ""
            TxtEqty.Tag = ""
            TxtFrq.Text = ""

            TxtSho.Text = ""
            TxtDis.Text = ""
            TxtDis2.Text = ""

            ' The replacement box starts from the product's CPM_LEXP value rather than blank.
            TxtRepl.Text = RnullS(ProData.CPM_LEXP)


        End If

    End Sub

    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        On Error Resume Next

        If Len(Trim(TxtPc.Text)) = 0 Then Exit Sub

        ' The button is disabled during the add so a second click cannot post the same line twice.
        BtnAdd.Enabled = False
        BtnAdd.Refresh()

        ' When editing, the serial typed in TxtSlno selects the row to overwrite; otherwise the
        ' current grid row count is passed as the new serial.
        Call AddtoGrid(IIf(Proediting, Val(TxtSlno.Text), DgvItem.Rows.Count))

        BtnAdd.Enabled = True
        BtnAdd.Refresh()

    End Sub

    Private Sub AddtoGrid(ByVal Slno As Integer)
        On Error Resume Next

        If Len(Trim(TxtPc.Text)) = 0 Then Exit Sub

        If Len(Trim(TxtPc.Text)) <> 0 Then

            ' The grid's DataSource table is modified directly; the grid shows the change through
            ' data binding.
            Dt = DgvItem.DataSource

            If Proediting Then
                ' Serial numbers are 1-based while DataTable rows are 0-based, so serial 3 updates
                ' Rows(2).
                Dt.Rows(Slno - 1)("TRD_SNO") = Slno
                Dt.Rows(Slno - 1)("TRD_PC") = TxtPc.Text
                Dt.Rows(Slno - 1)("PM_NM") = lblpc.Text
                Dt.Rows(Slno - 1)("TRD_PTAX") = Val(TxtPtax.Text)
                Dt.Rows(Slno - 1)("TRD_TPS") = Val(TxtTps.Text)
                Dt.Rows(Slno - 1)("TRD_PRT") = Val(TxtPrt.Text)
                Dt.Rows(Slno - 1)("TRD_MRP") = Val(TxtMrp.Text)
                Dt.Rows(Slno - 1)("TRD_SRT") = Val(TxtSrt.Text)
                Dt.Rows(Slno - 1)("TRD_QTY") = Val(TxtEqty.Text)
                Dt.Rows(Slno - 1)("TRD_GOD") = "0"
                Dt.Rows(Slno - 1)("TRD_FRQ") = Val(TxtFrq.Text)
                Dt.Rows(Slno - 1)("TRD_REPL") = Trim(TxtRepl.Text)
                Dt.Rows(Slno - 1)("TRD_DIS") = Val(TxtDis.Text)
                Dt.Rows(Slno - 1)("TRD_DIS2") = Val(TxtDis2.Text)
                Dt.Rows(Slno - 1)("TRD_SHO") = Val(TxtSho.Text)
                Dt.Rows(Slno - 1)("TRD_TOT") = Val(TxtAmt.Text)
                Dt.Rows(Slno - 1)("TRD_OCOD") = Trim(TxtPc.Text)
                ' The discount and tax amounts are read from the Tags that Calc_Iamt filled, not
                ' from the percentage boxes.
                Dt.Rows(Slno - 1)("TRD_DISAMT") = Val(TxtDis.Tag)
                Dt.Rows(Slno - 1)("TRD_TAXAMT") = Val(TxtPtax.Tag)
                ' AcceptChanges marks the edited row as unchanged in the table.
                Dt.AcceptChanges()

            Else
                If Len(Trim(TxtPc.Text)) <> 0 Then
                    ' Values are passed positionally, so their order must match the column order
                    ' of the bound table. Apostrophes in the name become backticks.
                    Dt.Rows.Add(Slno, Trim(TxtPc.Text), Trim(Replace(lblpc.Text, "'", "`")), Val(TxtPtax.Text), Val(TxtTps.Text), _
                    Val(TxtPrt.Text), Val(TxtMrp.Text), Val(TxtSrt.Text), Val(TxtEqty.Text), "0", Val(TxtFrq.Text), Val(TxtRepl.Text), _
                    Val(TxtDis.Text), Val(TxtDis2.Text), Val(TxtSho.Text), Val(TxtAmt.Text), Trim(TxtPc.Text), Val(TxtDis.Tag), Val(TxtPtax.Tag))
                End If
            End If

        End If
        ' Resets edit mode after every add and raises Editing before totals are recalculated.
        Proediting = False
        Editing = True

        Call Calc_Total()

        TxtPc.Text = ""

        ' The keystrokes go to whichever control has focus at that moment, which is expected to be
        ' the grid after the Focus call and DoEvents.
        SendKeys.Send("{PGDN}")
        SendKeys.Send("{UP}")

        DgvItem.Focus()
        Application.DoEvents()

        Call ClearItems()

        TxtPc.Focus()

    End Sub

    Private Sub TxtEqty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEqty.GotFocus
        On Error Resume Next

        ' Clears the quantity flag each time the quantity box is entered.
        Qtyvalidate = False

    End Sub
    Private Sub TxtEqty_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtEqty.Validating

        On Error Resume Next

        Call Calc_Iamt()

    End Sub

    Private Sub Calc_Iamt()
        On Error Resume Next

        Dim CalDisamt As Double, Caltax As Double, Calqty As Double

        Calqty = Val(TxtEqty.Text)
        TxtEqty.Tag = Calqty
        DgvPack.Visible = False

        ' Amount is quantity times purchase rate divided by the product unit, with a zero unit
        ' treated as 1; quantity 10, rate 50, unit 1 gives 500.
        TxtAmt.Text = TransformN(((Calqty * Val(TxtPrt.Text)) / IIf(ProData.CPM_UN = 0, 1, ProData.CPM_UN)), 12, m_IDecpos, False, "")

        ' The second discount applies to the amount left after the first: 500 at 10% gives 50,
        ' then 5% of 450 gives 22.5, for 72.5 in all.
        CalDisamt = Math.Round(Val(TxtAmt.Text) * Val(TxtDis.Text) / 100, m_IDecpos)
        CalDisamt = CalDisamt + Math.Round(((Val(TxtAmt.Text) - CalDisamt) * Val(TxtDis2.Text) / 100), m_IDecpos)
        ' Tax is charged on the amount after both discounts, so 12% on 427.5 gives 51.3; each step
        ' is rounded to m_IDecpos places.
        Caltax = Math.Round(((Val(TxtAmt.Text) - CalDisamt) * Val(TxtPtax.Text) / 100), m_IDecpos)
        ' The Tags carry the computed discount and tax amounts to AddtoGrid.
        TxtDis.Tag = CalDisamt
        TxtPtax.Tag = Caltax

    End Sub

    Private Sub DgvPack_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvPack.KeyDown

        On Error Resume Next


        If e.KeyCode = Keys.Enter Then

            Dim CalQty As Double

            ' The chosen pack row's first cell multiplies the entered quantity, and the result is
            ' kept in TxtEqty.Tag while the text stays as typed.
            CalQty = Val(TxtEqty.Text) * rnull(DgvPack(0, DgvPack.CurrentRow.Index).Value)
            TxtEqty.Tag = CalQty
            DgvPack.Visible = False
            ' Amount here divides by the TxtPtax value, treating zero as 1, and then focus moves
            ' to the free-quantity box.
            TxtAmt.Text = TransformN(((CalQty * Val(TxtTps.Text)) / IIf(Val(TxtPtax.Text) = 0, 1, Val(TxtPtax.Text))), 12, m_IDecpos, False, "")
            TxtFrq.Focus()

        End If

    End Sub

    Private Sub TxtSlno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSlno.Validating

        On Error Resume Next

        ' Serials may go at most one past the last row; with 3 rows, 5 is refused, 4 starts a new
        ' line and 2 loads row index 1 through GetDetails.
        If Val(TxtSlno.Text) > DgvItem.Rows.Count + 1 Then
            e.Cancel = True
            Exit Sub
        End If

        If Val(TxtSlno.Text) <= DgvItem.Rows.Count Then
            Call GetDetails(Val(TxtSlno.Text) - 1)
            Exit Sub
        End If


    End Sub

    Private Sub DgvPack_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvPack.LostFocus

        On Error Resume Next

        Dim CalQty As Double

        ' Leaving the pack grid applies the selected multiplier the same way the Enter key does,
        ' so both routes leave the same quantity and amount.
        CalQty = Val(TxtEqty.Text) * rnull(DgvPack(0, DgvPack.CurrentRow.Index).Value)
        TxtEqty.Tag = CalQty
        DgvPack.Visible = False

        TxtAmt.Text = TransformN(((CalQty * Val(TxtTps.Text)) / IIf(Val(TxtPtax.Text) = 0, 1, Val(TxtPtax.Text))), 12, m_IDecpos, False, "")

    End Sub

    Private Sub TxtSrt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSrt.Validating
        On Error Resume Next


        ' Only warns; the value is kept, and a zero selling rate skips the check.
        If Val(TxtSrt.Text) <> 0 And Val(TxtSrt.Text) < Val(TxtTps.Text) Then
            MessageBox.Show("Selling rate is Less than the Purchase Rate")
        End If


        Call MarCheck()


    End Sub


    Private Sub TxtAmt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtAmt.Validating
        On Error Resume Next


        ' In the second rate mode the amount is entered and the rates are derived from it: amount
        ' 600 with quantity 10 and free 2 gives a purchase rate of 50 over all 12 units and 60
        ' over paid units, and the discount box is cleared.
        If CmbRtyp.SelectedIndex = 1 Then
            TxtPrt.Text = TransformN((Val(TxtAmt.Text) / IIf(Val(TxtEqty.Text) + Val(TxtFrq.Text) = 0, 1, (Val(TxtEqty.Text) + Val(TxtFrq.Text)))), 9, m_IDecpos, False, "")
            TxtTps.Text = TransformN((Val(TxtAmt.Text) / IIf(Val(TxtEqty.Text) = 0, 1, Val(TxtEqty.Text))), 9, m_IDecpos, False, "")
            TxtDis.Text = ""
        End If


        Call MarCheck()

    End Sub


End Class
