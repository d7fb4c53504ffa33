-- First rows of a new installation, trading database (BRIDEMEX): what is needed before anyone can
-- log in and work. Loaded by db/load.sh after the tables. Dates follow from the session date.

-- The settings row. The accounting year runs from 1 April to 31 March around today; the number
-- counters start at 0.
DECLARE @FY INT,@ACSD DATETIME,@ACED DATETIME
SET @FY=YEAR(GETDATE())-CASE WHEN MONTH(GETDATE())<4 THEN 1 ELSE 0 END
SET @ACSD=CONVERT(DATETIME,CONVERT(VARCHAR(8),@FY*10000+401),112)
SET @ACED=DATEADD(DD,-1,DATEADD(YY,1,@ACSD))
INSERT INTO SYSC(SY_USER,SY_NL,SY_PL,SY_LS,SY_VNN,SY_PS,SY_SS,SY_SKA,SY_SKP,SY_TMPDIR,SY_DIR,SY_MUL,SY_CS,
SY_ACSD,SY_ACED,SY_ACLSD,SY_ACLED,SY_PV,SY_JV,SY_OP,SY_GRN,SY_SRV,SY_CA,SY_BA,SY_CD,SY_PR,SY_SA,SY_SD,
SY_BRACCT,SY_BOUT,SY_LIB,SY_LIF,SY_NOC,SY_PST,SY_NOP,SY_FIX,SY_BL,SY_DIS,SY_DISJ,SY_DRAW,SY_BARPRNTYP,
SY_CURPREFIX,SY_POINT,SY_WLOG,SY_BARPROFONTSIZE,SY_MARCAL,SY_MULTIPLECURRENCY,SY_PRINTBILL,SY_NOBR)
VALUES('ADMIN',60,66,'1','1','0','0','0','0','','','N','1',
@ACSD,@ACED,@ACSD,@ACED,0,0,0,0,0,'CASH','','','PUR','SAL','',
'Y','0',0,0,1,'0',0,'N',0,'N','N','0','0',
'Rs.',0,1,10,'P','N','Y',1)
GO

-- ADMIN, password ADMIN, the first user to sign in at frmLogin: user type 0 (Admin), branch 001,
-- all rights, with a rights row for every item of the menus Mainform builds from rights (File, Trn,
-- SalRpt, PurRpt, Tools).
INSERT INTO TBLUSER(usr_sUsername,usr_sPassword,usr_sBrCode,usr_cCancelRights,usr_cCopyRights,usr_cEditRights,
usr_sMenuRights,usr_typ,usr_cardno,usr_cardname,usr_cardpwd)
VALUES('ADMIN','ADMIN','001','1','1','1','0000000',0,'','','')
GO
INSERT INTO USERRIGHTS(UR_NM,UR_COD,UR_MENU) VALUES
('ADMIN','File','Product Details'),('ADMIN','File','Company Details'),('ADMIN','File','Supplier Details'),
('ADMIN','File','Product Sub Group'),('ADMIN','File','Settings'),('ADMIN','File','Group Master'),
('ADMIN','File','User Admin'),('ADMIN','File','Sales Man Master'),('ADMIN','File','Customer Master'),
('ADMIN','File','Account Master'),('ADMIN','File','Scrap Master'),('ADMIN','File','Firm Details'),
('ADMIN','Trn','Purchase'),('ADMIN','Trn','Billing'),('ADMIN','Trn','Bar Code'),('ADMIN','Trn','Repack'),
('ADMIN','Trn','Payment Voucher'),('ADMIN','Trn','Sales Return'),('ADMIN','Trn','Combo Pack'),
('ADMIN','Trn','Counter Close'),('ADMIN','Trn','Exchange'),('ADMIN','Trn','Update Rate'),
('ADMIN','Trn','Purchase Return'),('ADMIN','Trn','Redeem Point'),
('ADMIN','SalRpt','Sales Register'),('ADMIN','SalRpt','Sales Summary'),('ADMIN','SalRpt','Deptwise Sales'),
('ADMIN','SalRpt','Gst Sales Register'),
('ADMIN','PurRpt','Purchase Register'),('ADMIN','PurRpt','Gst Purchase Register'),
('ADMIN','Tools','Backup'),('ADMIN','Tools','Change Password'),('ADMIN','Tools','Patch')
GO

-- The firm (unit 1; its accounts are in BRIDEMEXAC) and branch 001, as the settings file names them.
INSERT INTO FIRM(FM_COD,FM_NM,F_AD1,F_AD2,F_AD3,F_PHONE,F_STN,F_CSTN,FM_CAMS,FM_INVFORM)
VALUES('1','BRIDEMEX STORES','MAIN ROAD','','','','','','BRIDEMEXAC','')
GO
INSERT INTO BRMAS(BR_COD,BR_NM,BR_AD1,BR_AD2,BR_AD3,BR_AD4,BR_PH,BR_PL,BR_CASH,BR_CR,BR_INS,BR_PER,BR_COMNO,
BR_GRN,BR_DBNT,BR_CRNT,BR_DUMMY,BR_ADJNO,BR_PRV,BR_PREFIX,BR_DL1,BR_DL2,BR_DL3)
VALUES('001','MAIN BRANCH','MAIN ROAD','','','','','',0,0,0,0,0,0,0,0,0,0,0,'','','','')
GO

-- GST state codes.
INSERT INTO STATECODE(SC_COD,SC_NAME,SC_SF) VALUES
('01','JAMMU AND KASHMIR','JK'),('02','HIMACHAL PRADESH','HP'),('03','PUNJAB','PB'),('04','CHANDIGARH','CH'),
('05','UTTARAKHAND','UK'),('06','HARYANA','HR'),('07','DELHI','DL'),('08','RAJASTHAN','RJ'),
('09','UTTAR PRADESH','UP'),('10','BIHAR','BR'),('11','SIKKIM','SK'),('12','ARUNACHAL PRADESH','AR'),
('13','NAGALAND','NL'),('14','MANIPUR','MN'),('15','MIZORAM','MZ'),('16','TRIPURA','TR'),('17','MEGHALAYA','ML'),
('18','ASSAM','AS'),('19','WEST BENGAL','WB'),('20','JHARKHAND','JH'),('21','ODISHA','OD'),
('22','CHHATTISGARH','CG'),('23','MADHYA PRADESH','MP'),('24','GUJARAT','GJ'),('25','DAMAN AND DIU','DD'),
('26','DADRA AND NAGAR HAVELI AND DAMAN AND DIU','DN'),('27','MAHARASHTRA','MH'),('28','ANDHRA PRADESH (OLD)','AP'),
('29','KARNATAKA','KA'),('30','GOA','GA'),('31','LAKSHADWEEP','LD'),('32','KERALA','KL'),('33','TAMIL NADU','TN'),
('34','PUDUCHERRY','PY'),('35','ANDAMAN AND NICOBAR ISLANDS','AN'),('36','TELANGANA','TS'),
('37','ANDHRA PRADESH','AD'),('38','LADAKH','LA'),('97','OTHER TERRITORY','OT')
GO

-- GST rates: sales tax rates (their accounts are set in the tax master) and product tax rates.
INSERT INTO TXMAS(TX_DES,TX_PER) VALUES
('GST 0%',0),('GST 3%',3),('GST 5%',5),('GST 12%',12),('GST 18%',18),('GST 28%',28),('GST 40%',40)
GO
INSERT INTO PTXMAS(PT_COD,PT_DES,PT_PER) VALUES
('00','GST 0%',0),('03','GST 3%',3),('05','GST 5%',5),('12','GST 12%',12),('18','GST 18%',18),
('28','GST 28%',28),('40','GST 40%',40)
GO
