-- Accounting vouchers (accSanad and its dialogs dlgAccGetCode, dlgAccGetSanad).
--
-- A voucher is one row of Sanad (its header: NSanad the number, Date, Status 0 temporary / 1
-- final, Kind) and its lines in SanadMovaghat (S_Sanad = NSanad, Radif 1..n, account Acc,
-- description Shrh, debit mabBed, credit mabBes, the currency amount of the line in ArzBed or
-- ArzBes). A document of another screen turns into a voucher the same way: sp_InsHdrSanad numbers
-- the header, sp_insertItem1 adds each line, sp_SanadJournal records its kind.
-- The voucher screen saves a voucher in one transaction: sp_InsHdrSanad (new) or sp_EditHdr and
-- sp_DelItem (edit), then sp_insertItem1 for each line of the grid, then sp_SanadJournal. It loads
-- one with sp_getSanadMovaghat (lines) and "SELECT NSanad, Date, Status FROM Sanad" (header).
-- Accounts are the rows of Account (07-strFactor.sql): ACC_CODE (2 characters a general heading,
-- 4 a subsidiary one, up to 8 a detail account), ACC_TITLE, ACC_VSTAT.
USE YearDB14051
GO

-- Voucher header. SanadNum is the number again (txtSanad_Leave finds a voucher by it, and opens it
-- when bankPayment is 1, as for every voucher written here); No the number as text. Kind: N a
-- voucher entered by hand, R a daily voucher, Y the opening voucher, B the closing voucher (it
-- can't be edited), O a voucher written into an archive year, a a void voucher (can't be edited).
-- Attached: the voucher is attached to another (it can't be edited). Printed: set by the viewer
-- after a print. NumberLock: the number can't be moved to (dlgAccGetSanad). BedAsli/BesAsli: the
-- totals of the lines. The closing voucher (accSanad -4) lists the temporary vouchers from here
-- ("SELECT * FROM Sanad WHERE status = 0"); the opening voucher (-5) takes the rows that have
-- none of sanad, tip, ArzRate, tafziliCode, moeenCode30, CodeArzi, shomare_check_Code, which a
-- voucher written here never is, since its Tip (the currency of an archive voucher, -3) is set.
CREATE TABLE dbo.Sanad (
    NSanad int NOT NULL PRIMARY KEY,
    SanadNum int NOT NULL,
    [No] nvarchar(10) NOT NULL,
    [Date] char(10) NOT NULL,
    Status int NOT NULL DEFAULT 0,
    Kind char(1) NOT NULL DEFAULT 'N',
    Attached bit NOT NULL DEFAULT 0,
    bankPayment bit NOT NULL DEFAULT 1,
    Printed bit NOT NULL DEFAULT 0,
    NumberLock bit NOT NULL DEFAULT 0,
    MarkazCode int NULL,
    UserID int NULL,
    BedAsli float NOT NULL DEFAULT 0,
    BesAsli float NOT NULL DEFAULT 0,
    Tip nvarchar(10) NOT NULL DEFAULT N'',
    RowNo int NULL,
    sanad int NULL,
    ArzRate float NULL,
    tafziliCode nvarchar(20) NULL,
    moeenCode30 nvarchar(20) NULL,
    CodeArzi int NULL,
    shomare_check_Code nvarchar(20) NULL
)
GO

-- Voucher lines. Tafsili: the detail account of the line; SharhJoze: the description of its part;
-- ArzType: its currency (ArzType.ID of the base database); Kh_No: the service document it came
-- from (cbnKhadamat).
CREATE TABLE dbo.SanadMovaghat (
    S_Sanad int NOT NULL REFERENCES dbo.Sanad (NSanad),
    Radif int NOT NULL,
    Acc varchar(8) NOT NULL,
    Tafsili varchar(8) NULL,
    Shrh nvarchar(250) NULL,
    SharhJoze int NULL,
    mabBed float NOT NULL DEFAULT 0,
    mabBes float NOT NULL DEFAULT 0,
    ArzBed float NOT NULL DEFAULT 0,
    ArzBes float NOT NULL DEFAULT 0,
    ArzType int NULL,
    Kh_No int NULL,
    PRIMARY KEY (S_Sanad, Radif)
)
GO

-- Edit locks: a row per voucher (S_ID) and user (S_User) who has it open for editing
-- (sp_SetEditSanad); the screen deletes its row when it leaves the edit.
CREATE TABLE dbo.TS_SANAD (
    S_ID int NOT NULL,
    S_User int NOT NULL,
    PRIMARY KEY (S_ID, S_User)
)
GO

-- The kind of an account as the voucher line shows it (accSanad.WriteNameKind): 0 optional,
-- 1 debit, 2 credit, 3 current, 4 temporary, 5 official, 6 sensitive, 7 income, 8 liability,
-- 9 control, 10 depreciation, 11 limited current, 12 walk-in, 13 math. credit, 14 math. debit.
CREATE TABLE dbo.LetterHead (
    Acc varchar(8) NOT NULL PRIMARY KEY,
    NoKind int NOT NULL DEFAULT 0
)
GO

-- Standard descriptions, offered by the description column's picker (dlgAccMenuCode.Sharh).
CREATE TABLE dbo.Sharh (
    Code nvarchar(10) NOT NULL PRIMARY KEY,
    Title nvarchar(250) NOT NULL
)
GO

-- Account codes in use (accSanad.colCode_txtChange), and the general headings (two-character
-- codes) by which dlgAccGetCode names a code.
CREATE VIEW dbo.Tbl_Acc_Code AS
SELECT ACC_CODE AS code, 0 AS Flag, 0 AS Flag_GetCode FROM dbo.Account
GO
CREATE VIEW dbo.Acc_DefineCodes AS
SELECT ACC_CODE AS Code, ACC_TITLE AS Title FROM dbo.Account WHERE LEN(ACC_CODE) = 2
GO

-- sp_InsHdrSanad (cmdInsHdr): a new voucher, numbered @شماره_گزارش, or the next free number
-- when that is -1 or taken (the number the screen proposes is only a proposal); dated @unitcode,
-- centre @Status, user @شماره_سند. RETURN the number.
CREATE PROCEDURE dbo.sp_InsHdrSanad
    @شماره_گزارش int, @unitcode varchar(10), @Status int, @شماره_سند int
AS
BEGIN
    SET NOCOUNT ON
    DECLARE @no int
    SET @no = @شماره_گزارش
    IF @no IS NULL OR @no <= 0 OR EXISTS (SELECT 1 FROM dbo.Sanad WHERE NSanad = @no)
        SELECT @no = ISNULL(MAX(NSanad), 0) + 1 FROM dbo.Sanad
    INSERT INTO dbo.Sanad (NSanad, SanadNum, [No], [Date], MarkazCode, UserID)
    VALUES (@no, @no, CAST(@no AS nvarchar(10)), @unitcode, @Status, @شماره_سند)
    RETURN @no
END
GO

-- sp_EditHdr (cmdEditHdr): the header of voucher @شماره_گزارش as edited: date @unitcode, centre
-- @Status, user @شماره_سند. @دسترسی_ثبت_سند is the number the screen shows in lblNo.
CREATE PROCEDURE dbo.sp_EditHdr
    @دسترسی_ثبت_سند int, @شماره_گزارش int, @unitcode char(10), @شماره_سند int, @Status int
AS
BEGIN
    SET NOCOUNT ON
    UPDATE dbo.Sanad SET [Date] = @unitcode, MarkazCode = @Status, UserID = @شماره_سند
    WHERE NSanad = @شماره_گزارش
END
GO

-- sp_DelItem (cmdDelITM): the lines of voucher @شماره_گزارش go, before the edited ones are added.
CREATE PROCEDURE dbo.sp_DelItem @شماره_گزارش int
AS
BEGIN
    SET NOCOUNT ON
    DELETE FROM dbo.SanadMovaghat WHERE S_Sanad = @شماره_گزارش
    UPDATE dbo.Sanad SET BedAsli = 0, BesAsli = 0 WHERE NSanad = @شماره_گزارش
END
GO

-- sp_insertItem1 (cmdInsITM): the next line of voucher @شماره_گزارش: account @شماره_کدحساب,
-- detail account @شماره_وابسته, description @شرح, debit @بدهکار_کل, credit @بستانکار_کل, the
-- currency amount @بدهکار_ارز (debit) or @بستانکار_ارز (credit), the description of its part
-- @شرایط_سند. The lines are numbered in the order they come (@شماره_سند, the screen's row, is
-- that order). An account that is not defined is refused (50000). RETURN the voucher number.
CREATE PROCEDURE dbo.sp_insertItem1
    @شماره_گزارش int, @شماره_کدحساب int, @شماره_وابسته varchar(8), @شرح nvarchar(250),
    @بدهکار_ارز float, @بستانکار_ارز float, @بدهکار_کل float, @بستانکار_کل float,
    @شرایط_سند tinyint, @شماره_سند int
AS
BEGIN
    SET NOCOUNT ON
    DECLARE @acc varchar(8), @radif int
    SET @acc = CAST(@شماره_کدحساب AS varchar(8))
    IF NOT EXISTS (SELECT 1 FROM dbo.Account WHERE ACC_CODE = @acc)
    BEGIN
        DECLARE @msg nvarchar(200)
        SET @msg = N'!کد حساب ' + ISNULL(@acc, N'') + N' تعریف نشده است'
        RAISERROR (@msg, 16, 1)
        RETURN 0
    END
    SELECT @radif = ISNULL(MAX(Radif), 0) + 1 FROM dbo.SanadMovaghat WHERE S_Sanad = @شماره_گزارش
    INSERT INTO dbo.SanadMovaghat (S_Sanad, Radif, Acc, Tafsili, Shrh, SharhJoze, mabBed, mabBes, ArzBed, ArzBes)
    VALUES (@شماره_گزارش, @radif, @acc, NULLIF(@شماره_وابسته, ''), @شرح, @شرایط_سند,
            ISNULL(@بدهکار_کل, 0), ISNULL(@بستانکار_کل, 0), ISNULL(@بدهکار_ارز, 0), ISNULL(@بستانکار_ارز, 0))
    UPDATE dbo.Sanad SET BedAsli = BedAsli + ISNULL(@بدهکار_کل, 0), BesAsli = BesAsli + ISNULL(@بستانکار_کل, 0)
    WHERE NSanad = @شماره_گزارش
    RETURN @شماره_گزارش
END
GO

-- sp_getSanadMovaghat (sdaSelectITM): the lines of voucher @شماره_گزارش, as text, under every
-- name the voucher screen's code gives a line's values:
--   row number: RowIndex; account: شماره_کدحساب (the grid), CODE, cAcc, acc, آرتيکل; its titles
--   (general, subsidiary, the account's own): ACC_CODE, ACC_MON, ACC_TAF and سرفصل_معين,
--   سرفصل_تفصيلي, سرفصل_جزء; its cheque/currency state ACC_VSTAT: ACC_ARZ, ارز; its kind:
--   NoKind; description: X_Sharh (the grid), شرح, shrh, NameAcc; debit / credit: بدهکار_کل /
--   بستانکار_کل (the grid), BedAsli / BesAsli (the totals), bedehkar / bestankar; the currency
--   amount: Bed (the code's "bed"), بدهکار; the detail account: شماره_وابسته, تفضيلي ("-" for none);
--   the line's number: شماره_سند.
-- The columns no saved line has a value for (cheque, currency rate, …) come empty. Called with -1
-- it gives the columns only.
CREATE PROCEDURE dbo.sp_getSanadMovaghat @شماره_گزارش int = -1
AS
BEGIN
    SET NOCOUNT ON
    SELECT CAST(L.Radif AS nvarchar(10)) AS RowIndex,
           CAST(L.Radif AS nvarchar(10)) AS [شماره_سند],
           CAST(L.Acc AS nvarchar(8)) AS [شماره_کدحساب],
           CAST(L.Acc AS nvarchar(8)) AS CODE,
           CAST(L.Acc AS nvarchar(8)) AS cAcc,
           CAST(L.Acc AS nvarchar(8)) AS acc,
           CAST(L.Acc AS nvarchar(8)) AS [آرتيکل],
           CAST(ISNULL(K.ACC_TITLE, N'') AS nvarchar(100)) AS ACC_CODE,
           CAST(ISNULL(M.ACC_TITLE, N'') AS nvarchar(100)) AS ACC_MON,
           CAST(ISNULL(A.ACC_TITLE, N'') AS nvarchar(100)) AS ACC_TAF,
           CAST(ISNULL(K.ACC_TITLE, N'') AS nvarchar(100)) AS [سرفصل_معين],
           CAST(ISNULL(M.ACC_TITLE, N'') AS nvarchar(100)) AS [سرفصل_تفصيلي],
           CAST(ISNULL(A.ACC_TITLE, N'') AS nvarchar(100)) AS [سرفصل_جزء],
           CAST(A.ACC_VSTAT AS nvarchar(10)) AS ACC_ARZ,
           CAST(A.ACC_VSTAT AS nvarchar(10)) AS [ارز],
           CAST(H.NoKind AS nvarchar(10)) AS NoKind,
           CAST(L.Shrh AS nvarchar(250)) AS X_Sharh,
           CAST(L.Shrh AS nvarchar(250)) AS [شرح],
           CAST(L.Shrh AS nvarchar(250)) AS shrh,
           CAST(L.Shrh AS nvarchar(250)) AS NameAcc,
           CAST(L.SharhJoze AS nvarchar(10)) AS X_SharhJozeFa,
           CAST(L.mabBed AS nvarchar(30)) AS [بدهکار_کل],
           CAST(L.mabBes AS nvarchar(30)) AS [بستانکار_کل],
           CAST(L.mabBed AS nvarchar(30)) AS BedAsli,
           CAST(L.mabBes AS nvarchar(30)) AS BesAsli,
           CAST(L.mabBed AS nvarchar(30)) AS bedehkar,
           CAST(L.mabBes AS nvarchar(30)) AS bestankar,
           CAST(L.ArzBed + L.ArzBes AS nvarchar(30)) AS Bed,
           CAST(N'0' AS nvarchar(30)) AS Bes,
           CAST(L.ArzBed + L.ArzBes AS nvarchar(30)) AS [بدهکار],
           CAST(N'0' AS nvarchar(30)) AS [بستانکار],
           CAST(L.ArzType AS nvarchar(10)) AS arzType,
           CAST(L.Tafsili AS nvarchar(8)) AS [شماره_وابسته],
           CAST(ISNULL(L.Tafsili, N'-') AS nvarchar(8)) AS [تفضيلي],
           CAST(N'-' AS nvarchar(8)) AS [جزء],
           CAST(NULL AS nvarchar(30)) AS M_Bed,
           CAST(NULL AS nvarchar(30)) AS arzSymbol,
           CAST(NULL AS nvarchar(30)) AS [عدد برابری],
           CAST(NULL AS nvarchar(30)) AS ACC_CHK,
           CAST(NULL AS nvarchar(30)) AS ACC_CHKH,
           CAST(NULL AS nvarchar(30)) AS ACC_MABCHK,
           CAST(NULL AS nvarchar(30)) AS ACC_DATECHK,
           CAST(NULL AS nvarchar(30)) AS ACC_MABD_CHK,
           CAST(NULL AS nvarchar(30)) AS naklAcc,
           CAST(NULL AS nvarchar(30)) AS mailsNo,
           CAST(NULL AS nvarchar(30)) AS prodNo,
           CAST(NULL AS nvarchar(30)) AS NameKind,
           CAST(NULL AS nvarchar(30)) AS [نوع],
           CAST(NULL AS nvarchar(30)) AS [کد_شرح],
           CAST(NULL AS nvarchar(100)) AS [عنوان_آرتيکل],
           CAST(NULL AS nvarchar(100)) AS [عنوان_کامل_آرتيکل],
           CAST(NULL AS nvarchar(100)) AS [شماره_چک_به_نام],
           CAST(NULL AS nvarchar(250)) AS [توضيحات_سطر],
           CAST(NULL AS nvarchar(30)) AS [مقدار_ارز],
           CAST(NULL AS nvarchar(30)) AS [شماره_ديده]
    FROM dbo.SanadMovaghat L
    LEFT JOIN dbo.Account A ON A.ACC_CODE = L.Acc
    LEFT JOIN dbo.Account K ON K.ACC_CODE = LEFT(L.Acc, 2)
    LEFT JOIN dbo.Account M ON M.ACC_CODE = LEFT(L.Acc, 4) AND LEN(L.Acc) > 4
    LEFT JOIN dbo.LetterHead H ON H.Acc = L.Acc
    WHERE L.S_Sanad = @شماره_گزارش
    ORDER BY L.Radif
END
GO

-- sp_SetEditSanad (cmdSetEditSanad): user @شماره_سند opens voucher @شماره_گزارش for editing.
-- RETURN 1 when it is his (a row in TS_SANAD), 0 when another user has it or it is gone.
CREATE PROCEDURE dbo.sp_SetEditSanad @شماره_گزارش int, @شماره_سند int
AS
BEGIN
    SET NOCOUNT ON
    IF NOT EXISTS (SELECT 1 FROM dbo.Sanad WHERE NSanad = @شماره_گزارش) RETURN 0
    IF EXISTS (SELECT 1 FROM dbo.TS_SANAD WHERE S_ID = @شماره_گزارش AND S_User <> @شماره_سند) RETURN 0
    IF NOT EXISTS (SELECT 1 FROM dbo.TS_SANAD WHERE S_ID = @شماره_گزارش AND S_User = @شماره_سند)
        INSERT INTO dbo.TS_SANAD (S_ID, S_User) VALUES (@شماره_گزارش, @شماره_سند)
    RETURN 1
END
GO

-- sp_DelSanad (cmdDelSanad): user @شماره_سند deletes voucher @شماره_گزارش of fiscal year
-- @unitcode, daftar @Status. Refused (50000) when it is gone or another user is editing it.
-- RETURN 1 when it was the year's opening voucher, 2 when its closing voucher (the year's row in
-- BaseDB.dbo.TBL_DaftarInfo then has none), else 0.
CREATE PROCEDURE dbo.sp_DelSanad @شماره_گزارش int, @unitcode int, @Status int, @شماره_سند int
AS
BEGIN
    SET NOCOUNT ON
    DECLARE @ret int
    SET @ret = 0
    IF NOT EXISTS (SELECT 1 FROM dbo.Sanad WHERE NSanad = @شماره_گزارش)
    BEGIN
        RAISERROR (N'!سند مورد نظر یافت نشد', 16, 1)
        RETURN 0
    END
    IF EXISTS (SELECT 1 FROM dbo.TS_SANAD WHERE S_ID = @شماره_گزارش AND S_User <> @شماره_سند)
    BEGIN
        RAISERROR (N'!این سند در حال ویرایش توسط کاربری دیگر می باشد', 16, 1)
        RETURN 0
    END
    IF EXISTS (SELECT 1 FROM BaseDB.dbo.TBL_DaftarInfo WHERE SalMali = @unitcode AND Code = @Status AND Y_FirstSanad = @شماره_گزارش)
    BEGIN
        SET @ret = 1
        UPDATE BaseDB.dbo.TBL_DaftarInfo SET Y_FirstSanad = -1 WHERE SalMali = @unitcode AND Code = @Status
    END
    ELSE IF EXISTS (SELECT 1 FROM BaseDB.dbo.TBL_DaftarInfo WHERE SalMali = @unitcode AND Code = @Status AND Y_LastSanad = @شماره_گزارش)
    BEGIN
        SET @ret = 2
        UPDATE BaseDB.dbo.TBL_DaftarInfo SET Y_LastSanad = -1, Y_Flag = 0 WHERE SalMali = @unitcode AND Code = @Status
    END
    DELETE FROM dbo.SanadMovaghat WHERE S_Sanad = @شماره_گزارش
    DELETE FROM dbo.TS_SANAD WHERE S_ID = @شماره_گزارش
    DELETE FROM dbo.Sanad WHERE NSanad = @شماره_گزارش
    RETURN @ret
END
GO

-- sp_SanadJournal (Resources_SQLQuery, after a save): records the kind of voucher @NSanad (see
-- Sanad.Kind). The opening (Y) and closing (B) vouchers of fiscal year @YearMali, daftar
-- @DaftarCode also go into its row of BaseDB.dbo.TBL_DaftarInfo, which log-in reads.
-- @SanadOldCode is the number the screen shows for it (the same).
CREATE PROCEDURE dbo.sp_SanadJournal
    @Kind char(1), @NSanad int, @YearMali nvarchar(4) = NULL, @DaftarCode nvarchar(10) = NULL, @SanadOldCode int = NULL
AS
BEGIN
    SET NOCOUNT ON
    UPDATE dbo.Sanad SET Kind = @Kind WHERE NSanad = @NSanad
    IF @Kind = 'Y'
        UPDATE BaseDB.dbo.TBL_DaftarInfo SET Y_FirstSanad = @NSanad WHERE SalMali = @YearMali AND Code = @DaftarCode
    IF @Kind = 'B'
        UPDATE BaseDB.dbo.TBL_DaftarInfo SET Y_LastSanad = @NSanad WHERE SalMali = @YearMali AND Code = @DaftarCode
END
GO

-- spc_MandeHesabAcc: the balance of account @Acc and the accounts under it (debit positive).
CREATE PROCEDURE dbo.spc_MandeHesabAcc @Acc nvarchar(8)
AS
BEGIN
    SET NOCOUNT ON
    SELECT ISNULL(SUM(mabBed - mabBes), 0) AS Mande FROM dbo.SanadMovaghat WHERE Acc LIKE @Acc + '%'
END
GO

-- sp_rptAccSanad (the voucher's print, "EXEC sp_rptAccSanad <number>", or "Mng_<number>" for the
-- manager's layout, which has the same data): the header, then the lines with their accounts'
-- titles.
CREATE PROCEDURE dbo.sp_rptAccSanad @NSanad nvarchar(20)
AS
BEGIN
    SET NOCOUNT ON
    DECLARE @no int
    SET @no = CAST(REPLACE(@NSanad, 'Mng_', '') AS int)
    SELECT NSanad, [Date], Status, BedAsli, BesAsli FROM dbo.Sanad WHERE NSanad = @no
    SELECT L.Radif, L.Acc, ISNULL(A.ACC_TITLE, N'') AS AccTitle, L.Shrh, L.mabBed, L.mabBes, L.ArzBed, L.ArzBes
    FROM dbo.SanadMovaghat L LEFT JOIN dbo.Account A ON A.ACC_CODE = L.Acc
    WHERE L.S_Sanad = @no
    ORDER BY L.Radif
END
GO
