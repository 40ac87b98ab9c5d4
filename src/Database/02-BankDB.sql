-- BankDB: the settings database read from the base connection by three-part names
-- (BankDB.dbo.TblSysSetting here; the menu view BankDB.dbo.VieUserOpMenu is in 03-BankDB-Menu.sql).

CREATE DATABASE BankDB
GO
USE BankDB
GO

-- sysMain.SetKindVahed reads the first row: Kind_Rghm quantity decimals, Kind_Vahed number of units
-- (1 to 3), Kind_Auto issue the voucher right after saving, Kind_Forosh sale kind, Kind_Float money
-- decimals.
CREATE TABLE dbo.TblSysSetting (
    Kind_Rghm int NOT NULL DEFAULT 0,
    Kind_Vahed int NOT NULL DEFAULT 1,
    Kind_Auto bit NOT NULL DEFAULT 0,
    Kind_Forosh int NOT NULL DEFAULT 0,
    Kind_Float int NOT NULL DEFAULT 0
)
GO

INSERT INTO dbo.TblSysSetting (Kind_Rghm, Kind_Vahed, Kind_Auto, Kind_Forosh, Kind_Float) VALUES (0, 1, 0, 0, 0)
GO
