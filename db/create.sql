-- Creates the program's two databases afresh (run in master by db/load.sh): the trading database
-- (BrideMex.xml Database, m_Constring) and the accounts database (AcDatabase, m_mthbase).
IF DB_ID('BRIDEMEX') IS NOT NULL DROP DATABASE BRIDEMEX
GO
CREATE DATABASE BRIDEMEX
GO
IF DB_ID('BRIDEMEXAC') IS NOT NULL DROP DATABASE BRIDEMEXAC
GO
CREATE DATABASE BRIDEMEXAC
GO
