-- Procedures whose text the program itself sends at run time (ALTER, or a CREATE left to fail once
-- the procedure exists). They are created here first, with the program's own text, so that the
-- ALTER finds them and callers find them before the form that sends the text has been opened.

-- src/Billing.LoadAndTotals.vb:17 and src/SalesReturn.CodeEntry.vb:59 (the same text), ALTERed on each load.
CREATE PROCEDURE GET_STOCKFORBILLING @CODE VARCHAR(15),@OPT INT,@STID FLOAT with encryption AS 
IF @OPT=1 AND @STID=0
BEGIN
SELECT ST_BN,ST_EXP,ST_QTY,ST_SRT,ST_MRP,ST_ID,ST_BARCODE,ST_PRT,ST_DT FROM STOMAS WITH (NOLOCK),PROMAS WITH (NOLOCK) WHERE ST_COD=PM_COD AND 
ST_COD=@CODE AND ISNULL(ST_QTY,0)<>0 ORDER BY ST_DT DESC
End
IF @OPT=0
BEGIN
SELECT ST_BN,ST_EXP,ST_QTY,ST_SRT,ST_MRP,ST_ID,ST_BARCODE,ST_PRT,ST_DT FROM STOMAS WITH (NOLOCK),PROMAS WITH (NOLOCK) WHERE ST_COD=PM_COD AND 
ST_COD=@CODE ORDER BY ST_DT DESC
End
IF @OPT=1 AND @STID<>0
BEGIN
SELECT ST_BN,ST_EXP,ST_QTY,ST_SRT,ST_MRP,ST_ID,ST_BARCODE,ST_PRT,ST_DT FROM STOMAS WITH (NOLOCK),PROMAS WITH (NOLOCK) WHERE ST_COD=PM_COD AND 
ST_COD=@CODE AND ST_ID=@STID
End
GO

-- src/GRct.FormAndHeader.vb:239, ALTERed on each load.
CREATE PROCEDURE GET_TRCTDET @Vouno float as
SELECT TRD_SNO, TRD_PC,PM_NM,TRD_PTAX,TRD_TPS,TRD_PRT,TRD_MRP,TRD_SRT,TRD_QTY,TRD_GOD,TRD_FRQ,TRD_REPL,TRD_DIS,TRD_DIS2,TRD_SHO,TRD_TOT,TRD_PC TRD_OCOD,TRD_DISAMT ,TRD_TAXAMT,TRD_BATCH,TRD_MBARCODE,TRD_ADDDISAMT,ISNULL(TRD_CESS,0) TRD_CESS,ISNULL(TRD_CESS2,0) TRD_CESS2,TRD_HSN,TRD_CESSAMT,TRD_CESSAMT2
FROM TRCTDET WITH (NOLOCK),PROMAS WITH (NOLOCK) WHERE TRD_VN=@VOUNO AND TRD_PC=PM_COD ORDER BY TRD_SNO
GO

-- src/GRct.FormAndHeader.vb:246, ALTERed on each load.
CREATE Procedure Add_TRct
@vn float,@billno char(25),@billdt datetime,@sucod varchar(15),@typ smallint,@bc varchar(3),@Addamt float,@Lessamt float,
@billtot float,@Disamt float,@Fri float,@Taxamt float,@editflag int,@nvn float output,@Ordno varchar(10),@crp int,@RctXML XML,@EXPENCE FLOAT,@coi float,@ODISPER FLOAT,@adjxml xml As
set xact_abort on
set @nvn=@vn
begin tran 
Begin
if @editflag=0
begin
 set @nvn=1
 if (select count(*) from trcthead with (updlock, holdlock)) >0
    select @nvn = max(isnull(TRH_vn,0))+1 from Trcthead with (updlock, holdlock)
End
	DECLARE @handle INT
if exists (select * from dbo.sysobjects where id = object_id(N'dbo.#TempSpRct') and OBJECTPROPERTY(id, N'IsUserTable') = 1)
DROP TABLE dbo.#TempSpRct
EXEC sp_xml_preparedocument @handle OUTPUT, @RctXML
SELECT * Into #TempSpRct FROM OPENXML (@handle, 'DocumentElement/Table', 2) WITH 
(	TRD_SNO int,TRD_PC varchar(15),PM_NM varchar(100),TRD_PTAX FLOAT,TRD_TPS FLOAT,TRD_PRT float,TRD_MRP float,TRD_SRT float,TRD_TXBLE FLOAT,
TRD_QTY float, TRD_GOD VARCHAR(2),	TRD_FRQ float,TRD_REPL FLOAT,TRD_DIS FLOAT,TRD_DIS2 FLOAT,TRD_SHO float,TRD_TOT float,TRD_SGSTAMT FLOAT,TRD_CGSTAMT FLOAT,TRD_IGSTAMT FLOAT,
TRD_TAXAMT float,TRD_DISAMT FLOAT,TRD_BATCH VARCHAR(15),TRD_MBARCODE VARCHAR(25),TRD_ADDDISAMT FLOAT,TRD_CESS FLOAT,TRD_CESS2 FLOAT,TRD_HSN VARCHAR(25),TRD_CESSAMT FLOAT,TRD_CESSAMT2 FLOAT)
EXEC sp_xml_removedocument @handle
Delete From Trctdet Where TRD_vn = @nvn 
Delete From Trcthead Where TRH_vn = @nvn 
Insert into Trcthead (TRH_vn,TRH_dt,TRH_RN,TRH_BDT,TRH_SUP,TRH_TYP,TRH_BRCOD,TRH_ADD,TRH_LESS,TRH_TOT,TRH_ORDNO,TRH_CRP,TRH_DISAMT,TRH_FRI,TRH_TAXAMT,TRH_EXP,TRH_ODIS,TRH_COI)
values(@nvn,GETDATE(),@billno,@billdt,@sucod,@typ,@bc,@Addamt,@Lessamt,@billtot,@ORDNO,@CRP,@DISAMT,@FRI,@TAXAMT,@EXPENCE,@ODISPER,@COI)
Insert into TRCTDET (TRD_vn,TRD_PC,TRD_PTAX,TRD_TPS,TRD_PRT,TRD_SRT,TRD_MRP,TRD_QTY,TRD_SHO,TRD_FRQ,TRD_REPL,TRD_sno,TRD_dis,TRD_DIS2,
TRD_TOT,TRD_TAXAMT,TRD_DISAMT,TRD_GOD,TRD_BATCH,TRD_MBARCODE,TRD_ADDDISAMT,TRD_CESS,TRD_CESS2,TRD_HSN,TRD_CESSAMT,TRD_CESSAMT2,TRD_SGSTAMT,TRD_CGSTAMT,TRD_IGSTAMT,TRD_TXBLE)
Select 	@nvn ,TRD_PC,TRD_PTAX,TRD_TPS,TRD_PRT,TRD_SRT,TRD_MRP,TRD_QTY,TRD_SHO,TRD_FRQ,TRD_REPL,TRD_SNO,TRD_DIS,TRD_DIS2,
TRD_TOT,TRD_TAXAMT,TRD_DISAMT,TRD_GOD,TRD_BATCH,TRD_MBARCODE,TRD_ADDDISAMT,TRD_CESS,TRD_CESS2,TRD_HSN,TRD_CESSAMT,TRD_CESSAMT2,TRD_SGSTAMT,TRD_CGSTAMT,TRD_IGSTAMT,TRD_TXBLE from #TempSpRct 	
Drop Table #TempSpRct
if exists (select * from dbo.sysobjects where id = object_id(N'dbo.#Tempadj') and OBJECTPROPERTY(id, N'IsUserTable') = 1)
DROP TABLE dbo.#Tempadj
EXEC sp_xml_preparedocument @handle OUTPUT, @adjXML
SELECT * Into #Tempadj FROM OPENXML (@handle, 'DocumentElement/Table', 2) WITH 
(ac_cod varchar(15),ac_amt FLOAT,ac_rem  varchar(25))
EXEC sp_xml_removedocument @handle
Delete From Trctadj Where ra_vn = @nvn 
insert into TRCTADJ(RA_VN,RA_ACCOD,RA_AMT,RA_REM) select @nvn,ac_cod,ac_amt,ac_rem from #tempadj
DROP TABLE dbo.#Tempadj
End
commit tran
GO

-- src/EINV.vb:62, ALTERed on each load.
CREATE PROCEDURE GET_EINVFORPRINT @OPT VARCHAR(1),@DTF VARCHAR(10),@DTT VARCHAR(10) AS
IF @OPT='U'
SELECT QR_BILLNO,QR_BDT ,QR_ID,QR_IRN,QR_QRCOD FROM EINVQRC WITH (NOLOCK) WHERE QR_BDT BETWEEN @DTF AND @DTT AND ISNULL(FLG,0)=0 ORDER BY QR_ID
ELSE
SELECT QR_BILLNO,QR_BDT ,QR_ID,QR_IRN,QR_QRCOD FROM EINVQRC WITH (NOLOCK) WHERE  QR_BDT BETWEEN @DTF AND @DTT AND ISNULL(FLG,0)=1 ORDER BY QR_ID DESC
GO

-- src/Redeem.vb:292, 311, 317, CREATEd on each load (the CREATE fails once they exist).
CREATE PROCEDURE UPDATE_REDEEM @OPT INT,@POINT INT,@AMT FLOAT,@CODE VARCHAR(15) ,@USR VARCHAR(15),@NO FLOAT OUTPUT WITH ENCRYPTION AS
BEGIN TRAN
SELECT @NO=ISNULL(SY_JV,0)+1 FROM SYSC WITH (UPDLOCK)
UPDATE SYSC SET SY_JV=ISNULL(SY_JV,0)+1
INSERT INTO POINTREDEEM(PR_DT,PR_ACCOD,PR_AMT,PR_RN,PR_REM,PR_USR,PR_TC)
VALUES(CONVERT(CHAR,GETDATE(),111),@CODE,@AMT,CONVERT(VARCHAR(15),CONVERT(BIGINT,@NO)),'',@USR,@OPT)
IF @OPT=1
BEGIN
 UPDATE CUSMAS SET CU_POINT=CU_POINT-@POINT  WHERE CU_CODE=@CODE
End
COMMIT TRAN
GO

CREATE PROCEDURE RPT_REDEEM @NO VARCHAR(15),@OPT INT AS
SELECT * FROM POINTREDEEM WITH (NOLOCK) LEFT JOIN CUSMAS WITH (NOLOCK) ON (PR_ACCOD=CU_CODE) WHERE PR_RN=@NO AND PR_TC=@OPT
GO

CREATE PROCEDURE GET_REDEEMEDFORADJUST @NO VARCHAR(15),@Opt int WITH ENCRYPTION AS
SELECT ISNULL(PR_AMT,0) SH_AMT FROM POINTREDEEM WITH (NOLOCK) WHERE 
PR_RN=@NO AND ISNULL(PR_FLG,0)=0 and pr_tc=@opt
GO

-- src/DumGRct.ItemEntry.vb:13, CREATEd on each load (the CREATE fails once it exists).
create  procedure [dbo].[upd_dumpurchase] @vn as float,@brcod varchar(3),@Usr varchar(15),@decpos integer,@Dt varchar(10),@Err varchar(1000) output with encryption as  
declare @Uvouno as float  
declare @Lmar as float
declare @Prefix varchar(2)
declare @Lcost float
declare @slno int
declare @rhadj float
declare @Billnet float
declare @Freqty float,@Replqty float
declare @Billgross float
declare @stid float,@salid float
declare @typ varchar(1),@BARCODE varchar(20),@barcodeno float
declare @disamt float
declare @Tdisamt float
declare @vlid float
declare @Tpv float
declare @Ttax float
declare @tastamt float
declare @adhocqty float,@totqty float
declare @vac_vn float,@vac_accod varchar(15),@vac_amt float
set @tastamt=0
 set @tpv=0
set @ttax=0
set @tdisamt=0
begin tran
BEGIN TRY
     set @slno=0
update sysc set sy_grn=isnull(sy_grn,0)+1,@uvouno=isnull(sy_grn,0)+1 from sysc  with (tablockx)
declare @trh_coi float,@trh_exp float,@trh_rn varchar(25),@trh_sup varchar(15),@trh_crp int,@trh_bdt datetime,@trh_tot float,@trh_disamt float,@trh_taxamt float,@trh_fri float
declare @trh_add float,@trh_less float,@trh_typ int,@trh_ordno varchar(25),@trh_brcod varchar(3),@trh_ordt datetime
declare @trd_qty float,@trd_frq float,@trd_god varchar(2),@trd_sho float,@trd_prt float,@trd_srt float,@trd_mrp float,@trd_pc varchar(15)
declare @trd_dis float,@trd_dis2 float,@trd_ptax float,@trd_tps float,@trd_sno int,@pm_un float,@trd_repl float,@trd_tot float,@trd_disamt float,@trd_taxamt float,@trd_batch varchar(10)
declare @trd_mbarcode varchar(25),@pm_barcode varchar(25),@ubarcode varchar(25)
declare TrnCursor cursor for  select trh_rn,trh_sup,trh_crp,trh_bdt,trh_tot,trh_disamt,trh_add,trh_less,trh_typ,
trh_ordno,trh_brcod,trh_ordt,trh_taxamt,trh_fri,trh_exp,trh_coi,trd_qty,trd_frq,trd_god,trd_sho,trd_prt,trd_srt,trd_mrp,trd_ptax,trd_tps,trd_pc,trd_dis,trd_dis2,trd_sno,pm_un,trd_repl,
trd_tot, trd_disamt, trd_taxamt, trd_batch, trd_mbarcode, pm_barcode
from trcthead with (nolock),trctdet with (nolock),promas with (nolock) WHERE  pm_cod=trd_pc and trh_vn=trd_vn and trh_vn=@vn and coalesce(trd_qty,0)+coalesce(trd_frq,0)+coalesce(trd_repl,0) <>0 order by trd_sno  
open Trncursor
fetch next from Trncursor into @trh_rn,@trh_sup,@trh_crp,@trh_bdt,@trh_tot,@trh_disamt,@trh_add,@trh_less,@trh_typ,
@trh_ordno,@trh_brcod,@trh_ordt,@trh_taxamt,@trh_fri,@trh_exp,@trh_coi,@trd_qty,@trd_frq,@trd_god,@trd_sho,@trd_prt,@trd_srt,@trd_mrp,@trd_ptax,@trd_tps,@trd_pc,@trd_dis,@trd_dis2,@trd_sno,@pm_un,@trd_repl,
@trd_tot,@trd_disamt,@trd_taxamt,@trd_batch,@trd_mbarcode,@pm_barcode
while (@@fetch_status=0)  
begin
set @slno=@slno+1
if @slno=1
begin
select @rhadj=sum(ra_amt) from trctadj with (nolock) where ra_vn=@vn
insert into RCTHEAD(RH_GRN,RH_TC,RH_BRCOD,RH_DT,RH_RN,RH_SUP,RH_CRP,RH_BDT,RH_TOT,RH_DISAMT,RH_ADD,RH_LESS,RH_TYP,
RH_ORDNO,RH_ORDT,RH_FLG,RH_USR,RH_TAX,RH_FRI,RH_EXP,RH_COI,RH_ADJ)
VALUES(@UVOUNO,'25',@BRCOD,@dt,@trh_rn,@trh_sup,@trh_crp,@trh_bdt,@trh_tot,@trh_disamt,@trh_add,@trh_less,@trh_typ+1,
'XXXXX',@trh_ordt,'',@USR,@trh_taxamt,@trh_fri,@trh_exp,@trh_coi,@rhadj)
select @salid=max(rh_id) from rcthead with (nolock)
insert into RCTADJ(RA_RHID,RA_ACCOD,RA_AMT,RA_REM) SELECT @SALID,RA_ACCOD,RA_AMT,RA_REM FROM TRCTADJ WHERE RA_VN=@VN AND ISNULL(RA_AMT,0)<>0
End
if isnull(@pm_un,0)=0
set @pm_un=1
set @freqty=coalesce(@trd_frq,0)
set @Replqty=coalesce(@trd_repl,0)
set @totqty=@freqty+@replqty+@trd_qty
IF coalesce(@trd_qty,0)+coalesce(@trd_frq,0)<>0
begin
set @Lcost=coalesce(@trd_tot,0)+coalesce(@trd_taxamt,0)-coalesce(@trd_disamt,0)
			set @Billnet=coalesce(@trh_tot,0)+coalesce(@trh_add,0)-coalesce(@trh_less,0)-coalesce(@trh_disamt,0)+coalesce(@trh_taxamt,0)+coalesce(@trh_fri,0)+coalesce(@trh_exp,0)
			set @Lcost=@billnet/(coalesce(@trh_tot,0)-coalesce(@trh_disamt,0)+coalesce(@trh_taxamt,0))*coalesce(@Lcost,0)
	SET @LCOST=@LCOST/(coalesce(@trd_qty,0)+coalesce(@freqty,0))
End
Else
    begin
	SET @Lcost=@trd_prt
    End
if @lcost<>0
	set @lmar=(@trd_srt - @lcost) / @lcost * 100
    Else
    set @lmar=100
set @typ=ltrim(str(@trh_typ+1))
set @disamt=coalesce(@trd_disamt,0)
set @tpv=@tpv+coalesce(@trd_tot,0)-coalesce(@trd_disamt,0)
set @tdisamt=@tdisamt+coalesce(@trd_disamt,0)
set @ubarcode=coalesce(@trd_mbarcode,'')
INSERT INTO RCTDET(RD_RHID, RD_TC, RD_BRCOD, RD_QTY, RD_FRQ, RD_GOD, RD_SHO, RD_PRT, RD_SRT,RD_MRP, RD_PC,RD_DIS,RD_DIS2, RD_GRN,
RD_SNO, RD_UN, RD_REPL, RD_NRT, RD_STID, RD_AMT, RD_DISAMT, RD_FLG,RD_PTAX,RD_TAXAMT,RD_TPSP,RD_BN)
 VALUES(@salid,'25',@brcod,@trd_qty-isnull(@trd_sho,0),@freqty,'X',@trd_sho,@trd_prt,@trd_srt,@trd_mrp,@trd_pc,@trd_dis,@trd_dis2,@uvouno,
@slno,@pm_un,@replqty,@LCOST,0,@trd_tot,@trd_disamt,'',@trd_ptax,@trd_taxamt,@trd_tps,@trd_batch)
 fetch next from Trncursor into @trh_rn,@trh_sup,@trh_crp,@trh_bdt,@trh_tot,@trh_disamt,@trh_add,@trh_less,@trh_typ,
 @trh_ordno,@trh_brcod,@trh_ordt,@trh_taxamt,@trh_fri,@trh_exp,@trh_coi,@trd_qty,@trd_frq,@trd_god,@trd_sho,@trd_prt,@trd_srt,@trd_mrp,@trd_ptax,@trd_tps,@trd_pc,@trd_dis,@trd_dis2,@trd_sno,@pm_un,@trd_repl,
@trd_tot,@trd_disamt,@trd_taxamt,@trd_batch,@trd_mbarcode,@pm_barcode
End
Close trncursor
deallocate trncursor 
delete from trcthead where trh_vn=@vn
delete from trctdet where trd_vn=@vn
delete from trctADJ where RA_vn=@vn
commit tran
set @err='Updation Over.  Grn No is ' + ltrim(str(@UVOUNO))
end try
begin catch
Rollback TRAN
SET @err=ERROR_MESSAGE()
end catch
GO
