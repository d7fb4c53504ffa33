-- Tools: the GSTR-2 imports (Tools > GSTR2) and the marketplace task import (Tools > Task,
-- DownloadFlip). GSTR2B (db/tables.sql) holds the supplier invoices GSTR2 Matching compares with the
-- purchases (GET_GSTR2HEAD, db/procs/salesreports.sql).

-- Credit and debit notes of a GSTR-2 portal file (add_Gstr2CdnInv), one row per note and item.
CREATE TABLE GSTR2CDN(G2C_GSTN VARCHAR(25),G2C_NTNO VARCHAR(25),G2C_NTDT DATETIME,G2C_NTTY VARCHAR(1),G2C_INUM VARCHAR(25),
G2C_IDT DATETIME,G2C_VAL FLOAT,G2C_STPER FLOAT,G2C_TXBLE FLOAT,G2C_CGST FLOAT,G2C_SGST FLOAT,G2C_CESS FLOAT,G2C_RSN VARCHAR(50))
GO

-- The GSTR-2B workbook's invoices (GSTR2.ConvertXL; dates yyyy/mm/dd, "//" when the cell is blank).
-- An invoice imported again replaces the earlier rows of the same supplier and bill number.
CREATE PROCEDURE UPD_GSTR2B @xmll XML AS
BEGIN
SET NOCOUNT ON
DECLARE @handle INT
EXEC sp_xml_preparedocument @handle OUTPUT, @xmll
SELECT * INTO #G2B FROM OPENXML (@handle,'DocumentElement/Table',2) WITH
(G2B_GSTN VARCHAR(25),G2B_BILLNO VARCHAR(25),G2B_BDT VARCHAR(10),G2B_FDT VARCHAR(10),G2B_NET FLOAT,G2B_STPER FLOAT,
G2B_TXBLE FLOAT,G2B_IGST FLOAT,G2B_CGST FLOAT,G2B_SGST FLOAT,G2B_CESS FLOAT,G2B_SUPPLIER VARCHAR(100))
EXEC sp_xml_removedocument @handle
DELETE FROM #G2B WHERE LTRIM(RTRIM(ISNULL(G2B_GSTN,'')))=''
BEGIN TRAN
DELETE FROM GSTR2B WHERE EXISTS(SELECT * FROM #G2B T WHERE T.G2B_GSTN=GSTR2B.G2B_GSTN AND T.G2B_BILLNO=GSTR2B.G2B_BILLNO)
INSERT INTO GSTR2B(G2B_GSTN,G2B_BILLNO,G2B_BDT,G2B_FDT,G2B_NET,G2B_STPER,G2B_TXBLE,G2B_IGST,G2B_CGST,G2B_SGST,G2B_CESS,G2B_SUPPLIER)
SELECT G2B_GSTN,G2B_BILLNO,CONVERT(DATETIME,NULLIF(G2B_BDT,'//')),CONVERT(DATETIME,NULLIF(G2B_FDT,'//')),G2B_NET,G2B_STPER,
G2B_TXBLE,G2B_IGST,G2B_CGST,G2B_SGST,G2B_CESS,G2B_SUPPLIER FROM #G2B
COMMIT TRAN
END
GO

-- The invoices of a GSTR-2 portal file (GSTR2.convertion): one row per invoice item, dates dd-mm-yyyy.
CREATE PROCEDURE ADD_Gstr2Inv @xmll XML AS
BEGIN
SET NOCOUNT ON
DECLARE @handle INT
EXEC sp_xml_preparedocument @handle OUTPUT, @xmll
SELECT * INTO #Inv FROM OPENXML (@handle,'DocumentElement/Table',2) WITH
(ctin VARCHAR(25),inum VARCHAR(25),idt VARCHAR(10),val FLOAT,rt FLOAT,txval FLOAT,iamt FLOAT,camt FLOAT,samt FLOAT,csamt FLOAT)
EXEC sp_xml_removedocument @handle
BEGIN TRAN
DELETE FROM GSTR2B WHERE EXISTS(SELECT * FROM #Inv T WHERE T.ctin=GSTR2B.G2B_GSTN AND T.inum=GSTR2B.G2B_BILLNO)
INSERT INTO GSTR2B(G2B_GSTN,G2B_BILLNO,G2B_BDT,G2B_NET,G2B_STPER,G2B_TXBLE,G2B_IGST,G2B_CGST,G2B_SGST,G2B_CESS,G2B_SUPPLIER)
SELECT ctin,inum,CONVERT(DATETIME,idt,105),val,rt,txval,iamt,camt,samt,csamt,'' FROM #Inv
COMMIT TRAN
END
GO

-- The credit and debit notes of a GSTR-2 portal file (GSTR2.convertion).
CREATE PROCEDURE add_Gstr2CdnInv @xmll XML AS
BEGIN
SET NOCOUNT ON
DECLARE @handle INT
EXEC sp_xml_preparedocument @handle OUTPUT, @xmll
SELECT * INTO #Cdn FROM OPENXML (@handle,'DocumentElement/Table',2) WITH
(ctin VARCHAR(25),nt_num VARCHAR(25),nt_dt VARCHAR(10),ntty VARCHAR(1),inum VARCHAR(25),idt VARCHAR(10),val FLOAT,rt FLOAT,
txval FLOAT,camt FLOAT,samt FLOAT,csamt FLOAT,rsn VARCHAR(50))
EXEC sp_xml_removedocument @handle
BEGIN TRAN
DELETE FROM GSTR2CDN WHERE EXISTS(SELECT * FROM #Cdn T WHERE T.ctin=GSTR2CDN.G2C_GSTN AND T.nt_num=GSTR2CDN.G2C_NTNO)
INSERT INTO GSTR2CDN(G2C_GSTN,G2C_NTNO,G2C_NTDT,G2C_NTTY,G2C_INUM,G2C_IDT,G2C_VAL,G2C_STPER,G2C_TXBLE,G2C_CGST,G2C_SGST,G2C_CESS,G2C_RSN)
SELECT ctin,nt_num,CONVERT(DATETIME,nt_dt,105),ntty,inum,CONVERT(DATETIME,NULLIF(idt,''),105),val,rt,txval,camt,samt,csamt,rsn FROM #Cdn
COMMIT TRAN
END
GO

-- Tools > Task (DownloadFlip): the marketplace listing workbook, one row a product (code, name,
-- department, unit, company name, barcode, selling and purchase rate). A new code is added to the
-- products; a known one takes the sheet's name, unit, barcode and rates.
CREATE PROCEDURE ADD_TASK @ORDDET XML AS
BEGIN
SET NOCOUNT ON
DECLARE @handle INT
EXEC sp_xml_preparedocument @handle OUTPUT, @ORDDET
SELECT * INTO #Task FROM OPENXML (@handle,'DocumentElement/Table',2) WITH
(code VARCHAR(15),name NVARCHAR(50),dept VARCHAR(15),uom VARCHAR(5),cnm VARCHAR(50),barcode VARCHAR(25),srt FLOAT,prt FLOAT)
EXEC sp_xml_removedocument @handle
BEGIN TRAN
UPDATE PROMAS SET PM_NM=T.name,PM_DEPT=T.dept,PM_UOM=T.uom,PM_BARCODE=T.barcode,PM_SRT=T.srt,PM_PRT=T.prt,
PM_CC=ISNULL((SELECT MAX(CM_COD) FROM COMMAS WHERE CM_NM=T.cnm),PM_CC) FROM #Task T WHERE PROMAS.PM_COD=T.code
INSERT INTO PROMAS(PM_COD,PM_NM,PM_CC,PM_DEPT,PM_UOM,PM_BARCODE,PM_SRT,PM_MRP,PM_PRT,PM_NRT,PM_CESS,PM_CESS2,PM_FQ,PM_LMAR)
SELECT code,name,ISNULL((SELECT MAX(CM_COD) FROM COMMAS WHERE CM_NM=T.cnm),''),dept,uom,barcode,srt,srt,prt,prt,0,0,0,0
FROM #Task T WHERE NOT EXISTS(SELECT * FROM PROMAS WHERE PM_COD=T.code)
COMMIT TRAN
END
GO
