-- Cheque operations (screen cbnCheckDP): received cheques deposited to a bank or collected
-- (kind 4, frmName.Daryafti) and issued cheques settled (kind 5, frmName.Pardakhti).
-- An operation has a number per kind (T_BankCash), the cheques chosen into it (Acc_VGhesab) and,
-- once issued, an accounting voucher whose lines are in sanad_dp.
USE YearDB14051
GO

-- Header of an operation: number and kind, date, centre, user, the two accounts (Acc1 the cheques'
-- account, Acc2 the bank or settling account), the voucher number once issued, and the edit lock
-- (IsEdit set by SetEditPayment for EditPrsn; the screen clears it with
-- UPDATE T_BankCash SET IsEdit=0 WHERE Ref_Bank=.. AND Kind=.. AND EditPrsn=..).
CREATE TABLE dbo.T_BankCash (
    Ref_Bank int NOT NULL,
    Kind tinyint NOT NULL,
    B_Date char(10) NOT NULL,
    Markaz nvarchar(20) NOT NULL DEFAULT N'',
    Prsn int NOT NULL DEFAULT 0,
    Acc1 nvarchar(20) NOT NULL DEFAULT N'',
    Acc2 nvarchar(20) NOT NULL DEFAULT N'',
    Sanad int NULL,
    IsEdit bit NOT NULL DEFAULT 0,
    EditPrsn int NOT NULL DEFAULT 0,
    PRIMARY KEY (Ref_Bank, Kind)
)
GO

-- The cheques of an operation, as btnSave writes them with INSERT INTO Acc_VGhesab SELECT (no
-- column list): line number, operation number, kind, the cheque's amount (BedMab), its origin
-- (Ref_Dh), net amount, bank-deliverable flag, guarantee/cheque code, discount, then the account
-- posting of the line: account ('V' + the second account), origin, debit, credit, description and
-- amount.
CREATE TABLE dbo.Acc_VGhesab (
    Radif int NOT NULL,
    Ref_Bank int NOT NULL,
    Kind tinyint NOT NULL,
    BedMab float NOT NULL DEFAULT 0,
    Ref_Dh int NOT NULL DEFAULT 0,
    MabNet_Dh float NOT NULL DEFAULT 0,
    Ghabel_TahvilBank_Dh int NOT NULL DEFAULT 0,
    CodeZimanat_ChekBaloon_Dh int NOT NULL DEFAULT 0,
    Sood_Tanzil float NOT NULL DEFAULT 0,
    VAcc nvarchar(30) NULL,
    VRef nvarchar(30) NULL,
    VBed float NULL,
    VBes float NULL,
    VSharh nvarchar(250) NULL,
    VMab float NULL
)
GO

-- Cheques: the voucher a cheque was paid in (C_Sanad 0 by the automatic keys, 7 by hand); moving a
-- paid cheque out of an operation asks for confirmation.
CREATE TABLE dbo.T_Cheques (
    C_No int NOT NULL PRIMARY KEY,
    C_Sanad int NOT NULL DEFAULT 0
)
GO

-- Voucher lines of the cheque operations (Flag 0: s_sanad voucher number, radif line, acc,
-- description, debit, credit, operation number p_no and kind, currency amount and kind), and one
-- browse row per operation (Flag 1: s_sanad = p_no = the operation's number) whose next_sanad and
-- prev_sanad give the next and previous operation of its kind (btnNext/btnPreview).
CREATE TABLE dbo.sanad_dp (
    ID int IDENTITY(1, 1) NOT NULL PRIMARY KEY,
    Flag int NOT NULL DEFAULT 0,
    s_sanad int NOT NULL,
    radif int NULL,
    acc nvarchar(30) NULL,
    shrh nvarchar(250) NULL,
    bed float NOT NULL DEFAULT 0,
    bes float NOT NULL DEFAULT 0,
    kind int NOT NULL,
    p_no int NULL,
    bed_arz float NULL,
    arz_kind nvarchar(20) NULL,
    next_sanad int NULL,
    prev_sanad int NULL
)
GO

-- Follow-up of the issued vouchers: voucher number, the operation's number (Month), kind, centre
-- and user.
CREATE TABLE dbo.Peiroye_Sanadhi (
    S_Sanad int NOT NULL,
    Month nvarchar(10) NOT NULL,
    Kind int NOT NULL,
    Markaz nvarchar(20) NULL,
    User_ID int NULL
)
GO

-- The operations as ExistPayment and the printed slips read them: F_P_No number, F_Kind kind,
-- F_No number shown, F_t_Date date, F_AccID first account (joined to accgroups1), with one row per
-- cheque.
CREATE VIEW dbo.cbncheckdp AS
SELECT h.Ref_Bank AS F_P_No, h.Kind AS F_Kind, h.Ref_Bank AS F_No, h.B_Date AS F_t_Date,
       h.Acc1 AS F_AccID, h.Acc2 AS F_AccID2, h.Markaz AS F_Markaz, h.Sanad AS F_Sanad,
       v.Radif AS F_Radif, v.BedMab AS F_Mab, v.MabNet_Dh AS F_MabNet, v.Ref_Dh AS F_Ref,
       v.CodeZimanat_ChekBaloon_Dh AS F_Check, v.Sood_Tanzil AS F_Sood
FROM dbo.T_BankCash h
LEFT JOIN dbo.Acc_VGhesab v ON v.Ref_Bank = h.Ref_Bank AND v.Kind = h.Kind
GO

-- The accounts the slips name (the operation's first account, F_AccID): id and name.
CREATE TABLE dbo.accgroups1 (
    accgroups_id nvarchar(20) NOT NULL PRIMARY KEY,
    accgroups_name nvarchar(100) NOT NULL DEFAULT N''
)
GO

-- AddCheck (cmdInsHdr): a new operation. @P_Ref -1 takes the next number of the kind; a number
-- already used breaks the key (2627, "already registered") and adds nothing. The operation joins
-- the browse chain of its kind. RETURN: the operation's number.
CREATE PROCEDURE dbo.AddCheck
    @P_Ref bigint, @P_Date varchar(10), @P_Markaz nvarchar(20), @P_Prsn int, @P_Kind tinyint,
    @P_Acc1 nvarchar(20), @P_Acc2 nvarchar(20)
AS
DECLARE @no int, @prev int, @next int
SET @no = @P_Ref
IF @no = -1
    SELECT @no = ISNULL(MAX(Ref_Bank), 0) + 1 FROM dbo.T_BankCash WHERE Kind = @P_Kind
INSERT INTO dbo.T_BankCash (Ref_Bank, Kind, B_Date, Markaz, Prsn, Acc1, Acc2)
VALUES (@no, @P_Kind, @P_Date, @P_Markaz, @P_Prsn, @P_Acc1, @P_Acc2);
IF @@ERROR <> 0
    RETURN 0
SELECT @prev = MAX(Ref_Bank) FROM dbo.T_BankCash WHERE Kind = @P_Kind AND Ref_Bank < @no
SELECT @next = MIN(Ref_Bank) FROM dbo.T_BankCash WHERE Kind = @P_Kind AND Ref_Bank > @no
INSERT INTO dbo.sanad_dp (Flag, s_sanad, kind, p_no, next_sanad, prev_sanad)
VALUES (1, @no, @P_Kind, @no, @next, @prev)
UPDATE dbo.sanad_dp SET next_sanad = @no WHERE Flag = 1 AND kind = @P_Kind AND s_sanad = @prev
UPDATE dbo.sanad_dp SET prev_sanad = @no WHERE Flag = 1 AND kind = @P_Kind AND s_sanad = @next
RETURN @no
GO

-- EditCheck (cmdEditHdr): the header of an operation being edited.
CREATE PROCEDURE dbo.EditCheck
    @P_Ref bigint, @P_Date varchar(10), @P_Markaz nvarchar(20), @P_Prsn int, @P_Kind tinyint,
    @P_Acc1 nvarchar(20), @P_Acc2 nvarchar(20)
AS
UPDATE dbo.T_BankCash
SET B_Date = @P_Date, Markaz = @P_Markaz, Prsn = @P_Prsn, Acc1 = @P_Acc1, Acc2 = @P_Acc2
WHERE Ref_Bank = @P_Ref AND Kind = @P_Kind
GO

-- DeletePaymentItems (cmdDelITM): the cheques of an operation, before btnSave writes them again.
CREATE PROCEDURE dbo.DeletePaymentItems @P_Ref int, @Kind tinyint
AS
DELETE FROM dbo.Acc_VGhesab WHERE Ref_Bank = @P_Ref AND Kind = @Kind
GO

-- SetEditPayment (cmdSetEditPayment): the edit lock. RETURN 1 locked for @User_ID, 2 its voucher
-- is issued, 0 no such operation, 3 another user is editing it.
CREATE PROCEDURE dbo.SetEditPayment @P_No bigint, @Kind tinyint, @User_ID int
AS
DECLARE @sanad int, @isEdit bit, @editPrsn int
IF NOT EXISTS (SELECT 1 FROM dbo.T_BankCash WHERE Ref_Bank = @P_No AND Kind = @Kind)
    RETURN 0
SELECT @sanad = Sanad, @isEdit = IsEdit, @editPrsn = EditPrsn
FROM dbo.T_BankCash WHERE Ref_Bank = @P_No AND Kind = @Kind
IF @sanad IS NOT NULL
    RETURN 2
IF @isEdit = 1 AND @editPrsn <> @User_ID
    RETURN 3
UPDATE dbo.T_BankCash SET IsEdit = 1, EditPrsn = @User_ID WHERE Ref_Bank = @P_No AND Kind = @Kind
RETURN 1
GO

-- DeleteCheck (cmdDelPayment): deletes an operation with its cheques and takes it out of the
-- browse chain; refused (error 50000, its text shown) when it is gone, its voucher is issued or
-- another user is editing it.
CREATE PROCEDURE dbo.DeleteCheck @P_No bigint, @Kind tinyint, @User_ID int
AS
DECLARE @sanad int, @isEdit bit, @editPrsn int, @prev int, @next int
IF NOT EXISTS (SELECT 1 FROM dbo.T_BankCash WHERE Ref_Bank = @P_No AND Kind = @Kind)
BEGIN
    RAISERROR (N'اين سند قبلا حذف شده است', 16, 1)
    RETURN 0
END
SELECT @sanad = Sanad, @isEdit = IsEdit, @editPrsn = EditPrsn
FROM dbo.T_BankCash WHERE Ref_Bank = @P_No AND Kind = @Kind
IF @sanad IS NOT NULL
BEGIN
    RAISERROR (N'سند حسابداري اين سند صادر شده و قابل حذف نمي باشد', 16, 1)
    RETURN 0
END
IF @isEdit = 1 AND @editPrsn <> @User_ID
BEGIN
    RAISERROR (N'!این برگه در حال ویرایش توسط کاربری دیگر می باشد', 16, 1)
    RETURN 0
END
SELECT @prev = prev_sanad, @next = next_sanad FROM dbo.sanad_dp
WHERE Flag = 1 AND kind = @Kind AND s_sanad = @P_No
UPDATE dbo.sanad_dp SET next_sanad = @next WHERE Flag = 1 AND kind = @Kind AND s_sanad = @prev
UPDATE dbo.sanad_dp SET prev_sanad = @prev WHERE Flag = 1 AND kind = @Kind AND s_sanad = @next
DELETE FROM dbo.sanad_dp WHERE Flag = 1 AND kind = @Kind AND s_sanad = @P_No
DELETE FROM dbo.Acc_VGhesab WHERE Ref_Bank = @P_No AND Kind = @Kind
DELETE FROM dbo.T_BankCash WHERE Ref_Bank = @P_No AND Kind = @Kind
RETURN 1
GO

-- mlt_Check_SDNumber (cmdExportSanad): allocates the voucher of an operation and records it on
-- the operation; refused (error 50000) when the operation is gone or its voucher is issued.
-- RETURN: the voucher number followed by the 4-digit number of its first line (12 and 1 give
-- 120001); btnSanad then writes the lines into sanad_dp.
CREATE PROCEDURE dbo.mlt_Check_SDNumber
    @P_No varchar(10), @Kind tinyint, @Month varchar(10), @Markz nvarchar(20), @User_ID int,
    @acc nvarchar(20)
AS
DECLARE @sanad int
IF NOT EXISTS (SELECT 1 FROM dbo.T_BankCash WHERE Ref_Bank = @P_No AND Kind = @Kind)
BEGIN
    RAISERROR (N'سند موجود نیست', 16, 1)
    RETURN 0
END
IF EXISTS (SELECT 1 FROM dbo.T_BankCash WHERE Ref_Bank = @P_No AND Kind = @Kind AND Sanad IS NOT NULL)
BEGIN
    RAISERROR (N'سند حسابداري اين سند قبلا صادر شده است', 16, 1)
    RETURN 0
END
SELECT @sanad = ISNULL(MAX(s_sanad), 0) + 1 FROM dbo.sanad_dp WHERE Flag = 0
UPDATE dbo.T_BankCash SET Sanad = @sanad WHERE Ref_Bank = @P_No AND Kind = @Kind
RETURN @sanad * 10000 + 1
GO
