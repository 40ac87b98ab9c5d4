-- Services documents (screen cbnKhadamat, kind 10): a document is one row of Khadamat, numbered
-- Kh_No, for a customer (Customer), with the wage and parts amounts and their total, the counter
-- account, the accounting voucher issued from it (Kh_Sanad: its header in Sanad, its two lines in
-- SanadMovaghat with Kh_No) and the receipt that took its fee (Kh_DP, a cbnDP receipt).
-- The screen saves with INSERT INTO / UPDATE Khadamat, browses with MIN/MAX(Kh_No) and reads a
-- document with SELECT * FROM Khadamat WHERE Kh_No = @Kh_No.
USE YearDB14051
GO

-- The customers the document names: the customers of the receipts (moshtaryan, 10-cbnDP.sql), so
-- the receipt that takes the fee finds the same customer. Cus_Acc is the customer's ledger account
-- (the debit line of the voucher), Cus_Mobile the number the SMS goes to.
CREATE VIEW dbo.Customer AS
SELECT No AS Cus_Code, Title AS Cus_Name, Code AS Cus_Acc, Mobile AS Cus_Mobile FROM dbo.moshtaryan
GO

-- The counter account's name (txtAcc, picked from ACCOUNT by dlgAccMenuAcc).
CREATE VIEW dbo.Acc_Tafzili AS
SELECT ACC_CODE AS Acc_Code, ACC_TITLE AS Acc_Name FROM dbo.Account
GO

-- A services document. Kh_Reserv / Kh_ReservUser: the edit lock (spr_cls_SetEditKhadamat sets
-- it, the screen clears it when it saves, browses away or closes). Kh_DP / Kh_DPKind: the receipt
-- linked to the document.
CREATE TABLE dbo.Khadamat (
    Kh_No int NOT NULL PRIMARY KEY,
    Kh_Date char(10) NOT NULL,
    Kh_Markaz nvarchar(20) NULL,
    Kh_Moshtari nvarchar(20) NOT NULL,
    Kh_Factor nvarchar(20) NULL,
    Kh_Serial nvarchar(50) NULL,
    Kh_Shrh nvarchar(250) NULL,
    Kh_Motealegh nvarchar(100) NULL,
    Kh_Acc nvarchar(20) NULL,
    Kh_Kind nvarchar(50) NULL,
    Kh_Serial2 nvarchar(50) NULL,
    Kh_Shrh2 nvarchar(250) NULL,
    Kh_DateF nvarchar(10) NULL,
    Kh_DateG nvarchar(10) NULL,
    Kh_DateT nvarchar(10) NULL,
    Kh_KalaName nvarchar(100) NULL,
    Kh_Ojrat float NOT NULL DEFAULT 0,
    Kh_Ghatat float NOT NULL DEFAULT 0,
    Kh_Sum float NOT NULL DEFAULT 0,
    Kh_User int NULL,
    Kh_Sanad int NULL,
    Kh_DP int NULL,
    Kh_DPKind int NULL,
    Kh_Reserv bit NOT NULL DEFAULT 0,
    Kh_ReservUser int NULL
)
GO

-- SMS texts queued by the screen (spi_SMS): the '/'-separated info string as the screen builds it.
CREATE TABLE dbo.Khadamat_SMS (
    ID int IDENTITY(1, 1) NOT NULL PRIMARY KEY,
    Info nvarchar(2000) NOT NULL
)
GO

-- spr_cls_SetEditKhadamat (cmdSetEditKhadamat): the edit lock of document @Serial for user @DP.
-- RETURN 1 locked, 2 its voucher is issued or another user is editing it, 0 no such document.
CREATE PROCEDURE dbo.spr_cls_SetEditKhadamat @Serial bigint, @DP int
AS
BEGIN
    IF NOT EXISTS (SELECT 1 FROM dbo.Khadamat WHERE Kh_No = @Serial)
        RETURN 0
    IF EXISTS (SELECT 1 FROM dbo.Khadamat WHERE Kh_No = @Serial
               AND (Kh_Sanad IS NOT NULL OR (Kh_Reserv = 1 AND Kh_ReservUser <> @DP)))
        RETURN 2
    UPDATE dbo.Khadamat SET Kh_Reserv = 1, Kh_ReservUser = @DP WHERE Kh_No = @Serial
    RETURN 1
END
GO

-- spr_cls_DelKhadamat (cmdDelKhadamat): deletes document @TSerial (kind @Year) for user @DP;
-- refused (error 50000, its text shown) when it is gone, its voucher is issued or another user is
-- editing it.
CREATE PROCEDURE dbo.spr_cls_DelKhadamat @TSerial bigint, @Year tinyint, @DP int
AS
BEGIN
    IF NOT EXISTS (SELECT 1 FROM dbo.Khadamat WHERE Kh_No = @TSerial)
    BEGIN
        RAISERROR (N'.این برگه قبلا حذف شده است', 16, 1)
        RETURN 0
    END
    IF EXISTS (SELECT 1 FROM dbo.Khadamat WHERE Kh_No = @TSerial AND Kh_Sanad IS NOT NULL)
    BEGIN
        RAISERROR (N'.سند حسابداری برگه صادر شده است، نمی توان برگه را حذف نمود', 16, 1)
        RETURN 0
    END
    IF EXISTS (SELECT 1 FROM dbo.Khadamat WHERE Kh_No = @TSerial AND Kh_Reserv = 1 AND Kh_ReservUser <> @DP)
    BEGIN
        RAISERROR (N'!این برگه در حال ویرایش توسط کاربری دیگر می باشد', 16, 1)
        RETURN 0
    END
    DELETE FROM dbo.Khadamat WHERE Kh_No = @TSerial
    RETURN 1
END
GO

-- spr_cls_InsConvertToSanad (cmdExportSanad): the accounting voucher of document @Serial: a new
-- header in Sanad (the next number, the document's date and centre, user @UserCode), recorded on
-- the document; refused (error 50000) when the document is gone or its voucher is issued. RETURN
-- the voucher number; btnSanad_Click then writes its lines into SanadMovaghat.
CREATE PROCEDURE dbo.spr_cls_InsConvertToSanad
    @Serial bigint, @Tedad varchar(10), @UserCode int, @AutoFicheNo int, @LoadSanadHazineh bit
AS
BEGIN
    DECLARE @no int
    IF NOT EXISTS (SELECT 1 FROM dbo.Khadamat WHERE Kh_No = @Serial)
    BEGIN
        RAISERROR (N'.این برگه قبلا حذف شده است', 16, 1)
        RETURN 0
    END
    IF EXISTS (SELECT 1 FROM dbo.Khadamat WHERE Kh_No = @Serial AND Kh_Sanad IS NOT NULL)
    BEGIN
        RAISERROR (N'.سند حسابداری این برگه قبلا صادر شده است', 16, 1)
        RETURN 0
    END
    SELECT @no = ISNULL(MAX(NSanad), 0) + 1 FROM dbo.Sanad
    INSERT INTO dbo.Sanad (NSanad, SanadNum, [No], [Date], MarkazCode, UserID)
    SELECT @no, @no, CAST(@no AS nvarchar(10)), Kh_Date, CAST(Kh_Markaz AS int), @UserCode
    FROM dbo.Khadamat WHERE Kh_No = @Serial
    UPDATE dbo.Khadamat SET Kh_Sanad = @no WHERE Kh_No = @Serial
    RETURN @no
END
GO

-- Links receipt @DP (kind @Kind) to document @KhNo (txtDP_DropDown:
-- EXEC spr_cls_InsKharidForoshKhadamat <receipt>,<kind>,<document>).
CREATE PROCEDURE dbo.spr_cls_InsKharidForoshKhadamat @DP int, @Kind int, @KhNo int
AS
BEGIN
    UPDATE dbo.Khadamat SET Kh_DP = @DP, Kh_DPKind = @Kind WHERE Kh_No = @KhNo
END
GO

-- Print data of a document (OpenReport: Exec rptCbnKhadamat @No): the document with its customer
-- and counter account names.
CREATE PROCEDURE dbo.rptCbnKhadamat @No int
AS
SELECT k.Kh_No, k.Kh_Date, k.Kh_Moshtari, c.Cus_Name, k.Kh_Factor, k.Kh_Serial, k.Kh_Shrh,
       k.Kh_Motealegh, k.Kh_Acc, a.Acc_Name, k.Kh_Kind, k.Kh_Serial2, k.Kh_Shrh2, k.Kh_DateF,
       k.Kh_DateG, k.Kh_DateT, k.Kh_KalaName, k.Kh_Ojrat, k.Kh_Ghatat, k.Kh_Sum, k.Kh_Sanad, k.Kh_DP
FROM dbo.Khadamat k
LEFT JOIN dbo.Customer c ON c.Cus_Code = k.Kh_Moshtari
LEFT JOIN dbo.Acc_Tafzili a ON a.Acc_Code = k.Kh_Acc
WHERE k.Kh_No = @No
GO

-- SMS data of a document (btnSMS): first its number (DocNo), then the mobile of customer
-- @Moshtari ('' when none).
CREATE PROCEDURE dbo.spr_sysMoshtari @KhNo int, @Moshtari nvarchar(20)
AS
BEGIN
    SELECT Kh_No AS DocNo FROM dbo.Khadamat WHERE Kh_No = @KhNo
    SELECT ISNULL((SELECT Cus_Mobile FROM dbo.Customer WHERE Cus_Code = @Moshtari), N'') AS Mobile
END
GO

-- Queues an SMS (btnSMS: exec spi_SMS @Info).
CREATE PROCEDURE dbo.spi_SMS @Info nvarchar(2000)
AS
    INSERT INTO dbo.Khadamat_SMS (Info) VALUES (@Info)
GO
