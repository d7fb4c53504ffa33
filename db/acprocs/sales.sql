-- Sales procedures of the accounts database (BRIDEMEXAC, m_mthbase), which the trading database's
-- UPD_BILLING and UPD_STOREBILLING call by name (@acpupro, @acbasepro, @acbase).

-- The next sales voucher (type 02) number.
CREATE PROCEDURE get_svvou @VN FLOAT OUTPUT AS
SET NOCOUNT ON
SELECT @VN=ISNULL(MAX(LE_VN),0)+1 FROM LEDGER WITH (TABLOCKX) WHERE LE_VTYP='02'
GO
-- One ledger line of a voucher: @AMT above 0 debits @COD, below 0 credits it; @TC is '1' on a
-- debit line, '2' on a credit line (as the accounts procedures keep them).
CREATE PROCEDURE add_ledger @VTYP VARCHAR(2),@VN FLOAT,@SN INT,@DT DATETIME,@BC VARCHAR(3),@TC VARCHAR(1),
@COD VARCHAR(15),@AMT FLOAT,@REM VARCHAR(50),@RN VARCHAR(20) AS
SET NOCOUNT ON
INSERT INTO LEDGER(LE_VTYP,LE_VN,LE_SN,LE_DT,LE_BC,LE_TC,LE_COD,LE_AMT,LE_REM,LE_RN,LE_CDT,LE_FLG)
VALUES(@VTYP,@VN,@SN,@DT,@BC,@TC,@COD,@AMT,@REM,@RN,GETDATE(),'')
GO
