-- Purchase procedures of the accounts database (BRIDEMEXAC, m_mthbase), which the trading
-- database's upd_purchase calls by name (@acpupro).

-- The next purchase voucher number.
CREATE PROCEDURE get_puvou @VN FLOAT OUTPUT AS
SET NOCOUNT ON
SELECT @VN=ISNULL(MAX(LE_VN),0)+1 FROM LEDGER WITH (TABLOCKX) WHERE LE_VTYP='04'
GO
