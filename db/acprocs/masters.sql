-- Masters procedures (accounts database BRIDEMEXAC): accounts (ACMAS with their ACADD row), account
-- groups, profit centres, branches, the accounts settings and the search dialog.
-- Saves: @editdata 0 adds the code, and an add of a code that exists is refused; 1 changes it.
-- Deletes: the OUTPUT is 1 when the code is in use and nothing was deleted, 0 when it was deleted.

-- The search dialog (Search_Frm) on the accounts connection: runs the query the screen built.
CREATE PROCEDURE GET_Srch @query VARCHAR(2000) AS
BEGIN
SET NOCOUNT ON
EXEC(@query)
END
GO

-- Accounts ----------------------------------------------------------------------------------------

-- ClassServer.fbAddAcmas passes the record's fields by position: code, name, place, type, group,
-- sequence, unit type, VAT account, VAT, VAT price, three address lines, bank, branch, ST no.,
-- CST no., RC, credit limit, credit period, phone, edit flag.
CREATE PROCEDURE add_acmas @p1 NVARCHAR(15),@p2 NVARCHAR(50),@p3 NVARCHAR(25),@p4 NVARCHAR(1),@p5 NVARCHAR(3),
@p6 FLOAT,@p7 VARCHAR(2),@p8 NVARCHAR(15),@p9 FLOAT,@p10 FLOAT,@p11 NVARCHAR(50),@p12 NVARCHAR(50),@p13 NVARCHAR(50),
@p14 NVARCHAR(50),@p15 NVARCHAR(50),@p16 NVARCHAR(25),@p17 NVARCHAR(25),@p18 NVARCHAR(3),@p19 FLOAT,@p20 FLOAT,
@p21 NVARCHAR(25),@p22 FLOAT AS
BEGIN
SET NOCOUNT ON
IF @p22=0 AND EXISTS(SELECT * FROM ACMAS WHERE AC_COD=@p1)
 RAISERROR('Account code exists',16,1)
ELSE
BEGIN
 BEGIN TRAN
 IF @p22=0
  INSERT INTO ACMAS(AC_COD,AC_NM,AC_PL,AC_TYP,AC_GC,AC_SEQ,AC_UNTYP,AC_VATCOD,AC_VAT,AC_VATPRI)
  VALUES(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10)
 ELSE
  UPDATE ACMAS SET AC_NM=@p2,AC_PL=@p3,AC_TYP=@p4,AC_GC=@p5,AC_SEQ=@p6,AC_UNTYP=@p7,AC_VATCOD=@p8,AC_VAT=@p9,
  AC_VATPRI=@p10 WHERE AC_COD=@p1
 DELETE FROM ACADD WHERE AD_COD=@p1
 INSERT INTO ACADD(AD_COD,AD_AD1,AD_AD2,AD_AD3,AD_BANK,AD_BRANCH,AD_STNO,AD_CSTNO,AD_RC,AD_CRLIMIT,AD_CRP,AD_PHONE)
 VALUES(@p1,@p11,@p12,@p13,@p14,@p15,@p16,@p17,@p18,@p19,@p20,@p21)
 COMMIT TRAN
END
END
GO

CREATE PROCEDURE GET_ACMAS @ac_cod VARCHAR(15) AS
BEGIN
SET NOCOUNT ON
SELECT * FROM ACMAS WITH (NOLOCK) LEFT JOIN ACADD WITH (NOLOCK) ON AC_COD=AD_COD WHERE AC_COD=@ac_cod
END
GO

-- @Yes is 1 when group @Code1 is @Code2 or lies under it; a primary group is under itself.
CREATE PROCEDURE ISPARENT @Code1 VARCHAR(3),@Code2 VARCHAR(3),@Yes INT OUTPUT AS
BEGIN
SET NOCOUNT ON
DECLARE @C VARCHAR(3),@U VARCHAR(3),@I INT
SELECT @Yes=0,@C=@Code1,@I=0
WHILE ISNULL(@C,'')<>'' AND @Yes=0 AND @I<50
BEGIN
 IF @C=@Code2
  SET @Yes=1
 ELSE
 BEGIN
  SET @U=NULL
  SELECT @U=GR_UND FROM GROUPMAS WHERE GR_COD=@C
  IF @U=@C SET @U=NULL
  SET @C=@U
 END
 SET @I=@I+1
END
END
GO

CREATE PROCEDURE GET_SETTINGS AS
BEGIN
SET NOCOUNT ON
SELECT * FROM SYSC WITH (NOLOCK)
END
GO

-- Account groups ----------------------------------------------------------------------------------

CREATE PROCEDURE ADD_GROUPMAS @Grcod VARCHAR(3),@Grnm NVARCHAR(50),@Grund VARCHAR(3),@Grsn FLOAT,@Grtyp VARCHAR(1),
@Grsf VARCHAR(5),@Greditdata INT AS
BEGIN
SET NOCOUNT ON
IF @Greditdata=0 AND EXISTS(SELECT * FROM GROUPMAS WHERE GR_COD=@Grcod)
 RAISERROR('Group code exists',16,1)
ELSE IF @Greditdata=0
 INSERT INTO GROUPMAS(GR_COD,GR_NM,GR_UND,GR_SN,GR_TYP,GR_SF) VALUES(@Grcod,@Grnm,@Grund,@Grsn,@Grtyp,@Grsf)
ELSE
 UPDATE GROUPMAS SET GR_NM=@Grnm,GR_UND=@Grund,GR_SN=@Grsn,GR_TYP=@Grtyp,GR_SF=@Grsf WHERE GR_COD=@Grcod
END
GO

CREATE PROCEDURE get_groupmas @gr_cod VARCHAR(3) AS
BEGIN
SET NOCOUNT ON
SELECT GR_COD,GR_NM,GR_UND,GR_SN,GR_TYP,GR_SF FROM GROUPMAS WITH (NOLOCK) WHERE GR_COD=@gr_cod
END
GO

-- Profit centres ----------------------------------------------------------------------------------

CREATE PROCEDURE ADD_PROFIT @Pr_COD NVARCHAR(3),@Pr_NM NVARCHAR(50),@Pr_SN INT,@EDITDATA INT AS
BEGIN
SET NOCOUNT ON
IF @EDITDATA=0 AND EXISTS(SELECT * FROM PROFIT WHERE PR_COD=@Pr_COD)
 RAISERROR('Profit centre code exists',16,1)
ELSE IF @EDITDATA=0
 INSERT INTO PROFIT(PR_COD,PR_NM,PR_SN) VALUES(@Pr_COD,@Pr_NM,@Pr_SN)
ELSE
 UPDATE PROFIT SET PR_NM=@Pr_NM,PR_SN=@Pr_SN WHERE PR_COD=@Pr_COD
END
GO

CREATE PROCEDURE get_Profit @Pr_cod VARCHAR(3) AS
BEGIN
SET NOCOUNT ON
SELECT PR_COD,PR_NM,PR_SN FROM PROFIT WITH (NOLOCK) WHERE PR_COD=@Pr_cod
END
GO

-- A profit centre on a voucher line (LE_PC) is not deleted.
CREATE PROCEDURE DEL_PROFIT @Pr_cod VARCHAR(3),@TRNEXISTS INT OUTPUT AS
BEGIN
SET NOCOUNT ON
SET @TRNEXISTS=0
IF EXISTS(SELECT * FROM LEDGER WHERE LE_PC=@Pr_cod)
 SET @TRNEXISTS=1
ELSE
 DELETE FROM PROFIT WHERE PR_COD=@Pr_cod
END
GO

-- Branches (accounts database) --------------------------------------------------------------------

CREATE PROCEDURE ADD_BRMAS @BR_COD VARCHAR(3),@BR_NM VARCHAR(50),@BR_AD1 VARCHAR(50),@BR_AD2 VARCHAR(50),
@BR_PL VARCHAR(50),@EDITDATA INT AS
BEGIN
SET NOCOUNT ON
IF @EDITDATA=0 AND EXISTS(SELECT * FROM BRMAS WHERE BR_COD=@BR_COD)
 RAISERROR('Branch code exists',16,1)
ELSE IF @EDITDATA=0
 INSERT INTO BRMAS(BR_COD,BR_NM,BR_AD1,BR_AD2,BR_PL,BR_CASH,BR_CR,BR_INS,BR_PER,BR_COMNO,BR_GRN,BR_DBNT,BR_CRNT,
 BR_DUMMY,BR_ADJNO,BR_PRV) VALUES(@BR_COD,@BR_NM,@BR_AD1,@BR_AD2,@BR_PL,0,0,0,0,0,0,0,0,0,0,0)
ELSE
 UPDATE BRMAS SET BR_NM=@BR_NM,BR_AD1=@BR_AD1,BR_AD2=@BR_AD2,BR_PL=@BR_PL WHERE BR_COD=@BR_COD
END
GO

CREATE PROCEDURE get_brmas @br_cod VARCHAR(3) AS
BEGIN
SET NOCOUNT ON
SELECT * FROM BRMAS WITH (NOLOCK) WHERE BR_COD=@br_cod
END
GO

-- A branch with voucher lines (LE_BC) is not deleted.
CREATE PROCEDURE DEL_BRMAS @BR_cod VARCHAR(3),@trnexists INT OUTPUT AS
BEGIN
SET NOCOUNT ON
SET @trnexists=0
IF EXISTS(SELECT * FROM LEDGER WHERE LE_BC=@BR_cod)
 SET @trnexists=1
ELSE
 DELETE FROM BRMAS WHERE BR_COD=@BR_cod
END
GO
