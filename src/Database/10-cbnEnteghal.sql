-- Transfers (screen cbnEnteghal): between persons (kind 3, frmName.Ashkhas), between accounts
-- (kind 6, Hesabha) and paying cheques (kind 8, PCheckM). A transfer (enteghal) has rows from one
-- account to another (enteghal_d) and, once issued, a voucher (tblSanad, lines in
-- vw_PC_MoeinCheck_D).
USE YearDB14051
GO

-- Header of a transfer: Cod its id (= its number no), Knd its kind, centre, voucher number once
-- issued (SndCod), date, user, currency flag, total, and the edit lock (IsEdit for EditUser).
CREATE TABLE dbo.enteghal (
    Cod int NOT NULL,
    Knd tinyint NOT NULL,
    no int NOT NULL,
    MarkaxName nvarchar(100) NOT NULL DEFAULT N'',
    MarkaxCod nvarchar(20) NOT NULL DEFAULT N'',
    SndCod int NULL,
    [Date] char(10) NOT NULL,
    UserID int NOT NULL DEFAULT 0,
    IsArz bit NOT NULL DEFAULT 0,
    Mablagh float NOT NULL DEFAULT 0,
    IsEdit bit NOT NULL DEFAULT 0,
    EditUser int NOT NULL DEFAULT 0,
    PRIMARY KEY (Cod, Knd)
)
GO

-- Rows of a transfer (SELECT * fills the screen's table, so every column a handler reads by name
-- is here): cod/no the transfer, Knd, Radif the row; from-account Acc1 and to-account Acc2 with
-- their names, amount Mablagh; person/detail codes and names; description; currency amount,
-- symbol, code and rate; a cheque's number, date, bank, kind and amounts (fld_*, cq*, bk*: the
-- voucher debits cqSAccount and credits bkSAccount); and the grid's columns (RecordNumber, Code1,
-- CodeName1, Mab, Code2, CodeName2).
CREATE TABLE dbo.enteghal_d (
    no int NOT NULL,
    cod int NOT NULL,
    Knd tinyint NOT NULL,
    Radif int NOT NULL,
    Acc1 nvarchar(20) NOT NULL DEFAULT N'',
    NameAcc1 nvarchar(100) NOT NULL DEFAULT N'',
    Mablagh float NOT NULL DEFAULT 0,
    Acc2 nvarchar(20) NOT NULL DEFAULT N'',
    NameAcc2 nvarchar(100) NOT NULL DEFAULT N'',
    Bank int NOT NULL DEFAULT 0,
    TafDNm nvarchar(100) NOT NULL DEFAULT N'',
    TafCNm nvarchar(100) NOT NULL DEFAULT N'',
    TafCdD nvarchar(20) NOT NULL DEFAULT N'',
    NoCheck nvarchar(20) NOT NULL DEFAULT N'',
    Sharh nvarchar(250) NOT NULL DEFAULT N'',
    CodAcc int NOT NULL DEFAULT -1,
    CodeTaf nvarchar(20) NOT NULL DEFAULT N'',
    TafsiliName nvarchar(100) NOT NULL DEFAULT N'',
    CodeCodeTaf nvarchar(20) NOT NULL DEFAULT N'',
    TafsiliName2 nvarchar(100) NOT NULL DEFAULT N'',
    Tozihat nvarchar(250) NOT NULL DEFAULT N'',
    ArzeKol float NULL,
    Arz float NULL,
    ArzSymbol nvarchar(10) NULL,
    ArzCode nvarchar(10) NULL,
    Equal float NULL,
    KindC int NULL,
    bkDiscr nvarchar(20) NOT NULL DEFAULT N'',
    bkValue float NOT NULL DEFAULT 0,
    cqTime nvarchar(10) NOT NULL DEFAULT N'',
    PBankName nvarchar(50) NOT NULL DEFAULT N'',
    cqSNo nvarchar(20) NOT NULL DEFAULT N'',
    cqANumber nvarchar(30) NOT NULL DEFAULT N'',
    cqSAccount nvarchar(20) NOT NULL DEFAULT N'',
    cqValue float NOT NULL DEFAULT 0,
    bkDate nvarchar(10) NOT NULL DEFAULT N'',
    bkSAccount nvarchar(20) NOT NULL DEFAULT N'',
    fld_Code nvarchar(20) NOT NULL DEFAULT N'',
    fld_Date nvarchar(10) NOT NULL DEFAULT N'',
    fld_BankShobe nvarchar(100) NOT NULL DEFAULT N'',
    fld_CheckKind nvarchar(10) NOT NULL DEFAULT N'',
    fld_ArzMablagh nvarchar(30) NULL,
    Arz_Symbol nvarchar(10) NOT NULL DEFAULT N'',
    Arz_Code nvarchar(10) NOT NULL DEFAULT N'',
    fld_ArzEqual nvarchar(30) NOT NULL DEFAULT N'',
    fld_Mablagh nvarchar(30) NOT NULL DEFAULT N'',
    fld_Hesab nvarchar(20) NOT NULL DEFAULT N'',
    fld_Sharh nvarchar(250) NOT NULL DEFAULT N'',
    fld_Tafzil nvarchar(20) NOT NULL DEFAULT N'',
    RecordNumber int NOT NULL DEFAULT 0,
    Code1 nvarchar(20) NOT NULL DEFAULT N'',
    CodeName1 nvarchar(100) NOT NULL DEFAULT N'',
    Mab nvarchar(30) NOT NULL DEFAULT N'',
    Code2 nvarchar(20) NOT NULL DEFAULT N'',
    CodeName2 nvarchar(100) NOT NULL DEFAULT N'',
    PRIMARY KEY (cod, Knd, Radif)
)
GO

-- Detail accounts (tafsili): code and title; the rows' names and the account picker of the
-- transfers between accounts come from here.
CREATE TABLE dbo.tafzil (
    code_tafzil nvarchar(20) NOT NULL PRIMARY KEY,
    title_tafzil nvarchar(100) NOT NULL DEFAULT N''
)
GO

-- Persons and their detail accounts (the names shown for a row's codes).
CREATE TABLE dbo.KH_Person (
    KH_PersonNo int NOT NULL PRIMARY KEY,
    KH_Title nvarchar(100) NOT NULL DEFAULT N''
)
GO
CREATE TABLE dbo.K_Tafsili (
    Cs_no nvarchar(20) NOT NULL PRIMARY KEY,
    Cs_Name nvarchar(100) NOT NULL DEFAULT N'',
    Ts_c4 int NOT NULL
)
GO

-- Vouchers of the transfers: number, date, kind, transfer number, centre, user, and the link
-- btnSanad sets (sLink = sNo).
CREATE TABLE dbo.tblSanad (
    sNo int NOT NULL PRIMARY KEY,
    sDate char(10) NOT NULL,
    sKind tinyint NOT NULL,
    sRef int NOT NULL,
    sMarkaz nvarchar(20) NOT NULL DEFAULT N'',
    sUser int NOT NULL DEFAULT 0,
    sLink int NULL
)
GO

-- Cheques of the transfers: the transfer's number and kind, and the voucher they went into.
CREATE TABLE dbo.tblCheck (
    cqNo int NOT NULL,
    cqKind tinyint NOT NULL,
    cqSanadNoCheck int NULL
)
GO

-- Voucher lines and cheque states written by btnSanad (INSERT and UPDATE targets, so tables):
-- line id, voucher number, line number, account, description, debit, credit, transfer number and
-- kind, currency debit, credit and kind.
CREATE TABLE dbo.vw_PC_MoeinCheck_D (
    MoeinCheck_D_Id int IDENTITY(1, 1) NOT NULL PRIMARY KEY,
    MoeinCheck_D_MoeinCheck_M_Sanad int NOT NULL,
    MoeinCheck_D_Id_mini int NOT NULL,
    MoeinCheck_D_Acc nvarchar(20) NOT NULL,
    MoeinCheck_D_Shrh nvarchar(250) NOT NULL DEFAULT N'',
    MoeinCheck_D_mabBed float NOT NULL DEFAULT 0,
    MoeinCheck_D_mabBes float NOT NULL DEFAULT 0,
    MoeinCheck_D_No int NOT NULL,
    MoeinCheck_D_Kind int NOT NULL,
    MoeinCheck_D_ArzBed float NOT NULL DEFAULT 0,
    MoeinCheck_D_ArzBes float NOT NULL DEFAULT 0,
    MoeinCheck_D_ArzType nvarchar(20) NULL
)
GO
CREATE TABLE dbo.vw_PC_MoeinCheck_M (
    MoeinCheck_M_Sanad int NOT NULL PRIMARY KEY,
    MoeinCheck_M_Tafzili_TCheck_Status char(1) NOT NULL DEFAULT '0',
    MoeinCheck_M_Tafzili_TCheck_Date nvarchar(10) NOT NULL DEFAULT N'',
    MoeinCheck_M_Tafzili_TCheck_After nvarchar(50) NOT NULL DEFAULT N''
)
GO

-- The transfers by number and kind (ExistPayment).
CREATE VIEW dbo.qrPC_M AS
SELECT no AS PCheck_M_No, Knd AS PCheck_M_Kind, Cod AS PCheck_M_Cod, [Date] AS PCheck_M_Date,
       SndCod AS PCheck_M_Sanad
FROM dbo.enteghal
GO

-- The printed transfer (rptCbnEnteghal): one row per transfer row, by No and Kind, with the
-- accounts' titles.
CREATE VIEW dbo.vw_rptCbnEnteghal AS
SELECT h.no AS No, h.Knd AS Kind, h.[Date] AS [Date], h.MarkaxName AS Markaz, h.SndCod AS Sanad,
       d.Radif, d.Acc1, ISNULL(t1.title_tafzil, d.NameAcc1) AS NameAcc1, d.Acc2,
       ISNULL(t2.title_tafzil, d.NameAcc2) AS NameAcc2, d.Mablagh, d.Sharh
FROM dbo.enteghal h
INNER JOIN dbo.enteghal_d d ON d.cod = h.Cod AND d.Knd = h.Knd
LEFT JOIN dbo.tafzil t1 ON t1.code_tafzil = d.Acc1
LEFT JOIN dbo.tafzil t2 ON t2.code_tafzil = d.Acc2
GO

-- Previous and next transfer number of a kind (btnPreview/btnNext); NULL at either end.
CREATE FUNCTION dbo.GetPCheckOLD (@Kind int, @No int) RETURNS int
AS
BEGIN
    RETURN (SELECT MAX(no) FROM dbo.enteghal WHERE Knd = @Kind AND no < @No)
END
GO
CREATE FUNCTION dbo.GetPCheckNEW (@Kind int, @No int) RETURNS int
AS
BEGIN
    RETURN (SELECT MIN(no) FROM dbo.enteghal WHERE Knd = @Kind AND no > @No)
END
GO

-- mlied_Sanad_ACC_Ins / mlied_Sanad_ACC_Edit / mlied_DailySanadITM_Del (cmdInsHdr, cmdEditHdr,
-- cmdDelITM): header and rows of btnSave, with the parameters the designer declares (number -1
-- takes the next number of the kind; RETURN the transfer's id). The screen names these
-- parameters with hidden text.
CREATE PROCEDURE dbo.mlied_Sanad_ACC_Ins
    @Meh bigint, @Sh_Sanad varchar(10), @Tarikh int, @Markaz_H int, @P_R tinyint,
    @Code_Kol1 int, @Code_Kol2 int, @ACC_Manual bit, @Arz float
AS
DECLARE @no int
SET @no = @Meh
IF @no = -1
    SELECT @no = ISNULL(MAX(no), 0) + 1 FROM dbo.enteghal WHERE Knd = @P_R
INSERT INTO dbo.enteghal (Cod, Knd, no, MarkaxCod, SndCod, [Date], UserID, IsArz, Mablagh)
VALUES (@no, @P_R, @no, @Tarikh, @Code_Kol2, @Sh_Sanad, @Markaz_H, @ACC_Manual, @Arz)
RETURN @no
GO
CREATE PROCEDURE dbo.mlied_Sanad_ACC_Edit
    @Meh bigint, @Sh_Sanad varchar(10), @Tarikh int, @Markaz_H int, @P_R tinyint,
    @Code_Kol1 int, @Code_Kol2 int, @ACC_Manual bit, @Arz float
AS
UPDATE dbo.enteghal
SET MarkaxCod = @Tarikh, SndCod = @Code_Kol2, [Date] = @Sh_Sanad, UserID = @Markaz_H,
    IsArz = @ACC_Manual, Mablagh = @Arz
WHERE Cod = @Meh AND Knd = @P_R
GO
CREATE PROCEDURE dbo.mlied_DailySanadITM_Del @Meh int, @P_R tinyint
AS
DELETE FROM dbo.enteghal_d WHERE cod = @Meh AND Knd = @P_R
GO

-- mlied_DailySanadItem_SetEdit (cmdSetEditPayment): the edit lock. RETURN 1 locked for @UserID,
-- 2 its voucher is issued, 0 no such transfer, 3 another user is editing it.
CREATE PROCEDURE dbo.mlied_DailySanadItem_SetEdit @No bigint, @kind tinyint, @UserID int
AS
DECLARE @sanad int, @isEdit bit, @editUser int
IF NOT EXISTS (SELECT 1 FROM dbo.enteghal WHERE Cod = @No AND Knd = @kind)
    RETURN 0
SELECT @sanad = SndCod, @isEdit = IsEdit, @editUser = EditUser
FROM dbo.enteghal WHERE Cod = @No AND Knd = @kind
IF @sanad IS NOT NULL
    RETURN 2
IF @isEdit = 1 AND @editUser <> @UserID
    RETURN 3
UPDATE dbo.enteghal SET IsEdit = 1, EditUser = @UserID WHERE Cod = @No AND Knd = @kind
RETURN 1
GO

-- sp_K_PayLock: releases the edit lock @UserID holds (EXEC sp_K_PayLock @PNo, @Kind, @UserID).
CREATE PROCEDURE dbo.sp_K_PayLock @PNo int, @Kind int, @UserID int
AS
UPDATE dbo.enteghal SET IsEdit = 0 WHERE Cod = @PNo AND Knd = @Kind AND EditUser = @UserID
GO

-- mlied_DailySanadItem_Del (cmdDelPayment): deletes a transfer with its rows; refused (error
-- 50000, its text shown) when it is gone, its voucher is issued or another user is editing it.
CREATE PROCEDURE dbo.mlied_DailySanadItem_Del @No bigint, @kind tinyint, @UserID int
AS
DECLARE @sanad int, @isEdit bit, @editUser int
IF NOT EXISTS (SELECT 1 FROM dbo.enteghal WHERE Cod = @No AND Knd = @kind)
BEGIN
    RAISERROR (N'سند موجود نیست', 16, 1)
    RETURN 0
END
SELECT @sanad = SndCod, @isEdit = IsEdit, @editUser = EditUser
FROM dbo.enteghal WHERE Cod = @No AND Knd = @kind
IF @sanad IS NOT NULL
BEGIN
    RAISERROR (N'سند حسابداری این انتقال صادر شده و قابل حذف نمی باشد', 16, 1)
    RETURN 0
END
IF @isEdit = 1 AND @editUser <> @UserID
BEGIN
    RAISERROR (N'!این برگه در حال ویرایش توسط کاربری دیگر می باشد', 16, 1)
    RETURN 0
END
DELETE FROM dbo.enteghal_d WHERE cod = @No AND Knd = @kind
DELETE FROM dbo.tblCheck WHERE cqNo = @No AND cqKind = @kind
DELETE FROM dbo.enteghal WHERE Cod = @No AND Knd = @kind
RETURN 1
GO

-- mlied_DailySanad_Print (cmdExportSanad): allocates the voucher of a transfer (tblSanad) and
-- records it on the transfer; refused (error 50000) when the transfer is gone or its voucher is
-- issued. RETURN: the voucher number followed by the 4-digit number of its first line (7 and 1
-- give 70001); btnSanad then writes the lines into vw_PC_MoeinCheck_D.
CREATE PROCEDURE dbo.mlied_DailySanad_Print
    @BankNo bigint, @Kind tinyint, @Date varchar(10), @mCode int, @Login int, @accTanzim bit
AS
DECLARE @sanad int
IF NOT EXISTS (SELECT 1 FROM dbo.enteghal WHERE Cod = @BankNo AND Knd = @Kind)
BEGIN
    RAISERROR (N'سند موجود نیست', 16, 1)
    RETURN 0
END
IF EXISTS (SELECT 1 FROM dbo.enteghal WHERE Cod = @BankNo AND Knd = @Kind AND SndCod IS NOT NULL)
BEGIN
    RAISERROR (N'سند حسابداری این انتقال قبلا صادر شده است', 16, 1)
    RETURN 0
END
SELECT @sanad = ISNULL(MAX(sNo), 0) + 1 FROM dbo.tblSanad
INSERT INTO dbo.tblSanad (sNo, sDate, sKind, sRef, sMarkaz, sUser)
VALUES (@sanad, @Date, @Kind, @BankNo, @mCode, @Login)
UPDATE dbo.enteghal SET SndCod = @sanad WHERE Cod = @BankNo AND Knd = @Kind
RETURN @sanad * 10000 + 1
GO
