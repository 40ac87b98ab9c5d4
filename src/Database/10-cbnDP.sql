-- Cash/bank receipts (kind 1, cbnDP frmName.Daryaft) and payments (kind 2, frmName.Pardakht).
-- A document is one row of Daryaft (number per kind, date, centre, customer, voucher, instalment)
-- and its lines in daryaft_nghd_bank (cash or bank transfer, account, amount, cheque, description).
-- The form reads the lines with SELECT * into its grid table and writes them through
-- spc_PaymentItem_InsertP, so a line row carries, besides what the procedure is given, the other
-- names under which the form reads the same value (account, title, amount, description, cheque
-- number). A deleted document moves to Recycle_Daryaft / Recycle_Daryaft_Nghd_Bank. Issuing its
-- accounting voucher numbers it in Accsanad; the form writes the voucher's lines into DoreSanad.
USE YearDB14051
GO

-- Customers (txtMoshtari: No is what the user types, Code the ledger account of the customer).
CREATE TABLE dbo.moshtaryan (
    No nvarchar(20) NOT NULL PRIMARY KEY,
    Title nvarchar(100) NOT NULL,
    Code nvarchar(20) NOT NULL,
    Mobile nvarchar(20) NULL
)
GO

-- Accounts a line may name (colCode): KindID 2 for receipts, 4 for payments. The form reads the
-- first column as the title and the second as the balance.
CREATE TABLE dbo.HesabTafkili (
    Title nvarchar(100) NOT NULL,
    Mande float NOT NULL DEFAULT 0,
    No nvarchar(20) NOT NULL,
    KindID int NOT NULL,
    PRIMARY KEY (No, KindID)
)
GO

-- Document headers. Sanad: the accounting voucher issued for it; No_Ghest: the bank instalment it
-- pays (dlgCbnGhest); IsArz: a line is in a foreign currency; Mablagh: the sum of the lines.
CREATE TABLE dbo.Daryaft (
    kind int NOT NULL,
    No int NOT NULL,
    [Date] nvarchar(10) NOT NULL,
    codeMarkaz nvarchar(20) NULL,
    Acc_Moshtari nvarchar(20) NOT NULL,
    Sanad int NULL,
    No_Ghest nvarchar(20) NULL,
    UserID int NULL,
    IsArz bit NOT NULL DEFAULT 0,
    Mablagh float NOT NULL DEFAULT 0,
    PRIMARY KEY (kind, No)
)
GO

-- Document lines. Type 0 cash (نقدي), 1 bank transfer (حواله بانکی); KSTNo the account (also acc,
-- LineHesaab, ShAcc, NoMoshtari), HesabTitle its title (also NoName, Acc_Moshtariname), Mablagh
-- the amount as text (also Mab, Maeda, Mablag, Amount), comment the description (also Sharh,
-- LineDesc), NoCheck the cheque or tracking number (also ahd, Number), Date the document's date;
-- SanadItem a voucher line the line came from, ArzBed / AccArzID the currency and original
-- amounts, KindChkRow the line kind, kindCheck the cheque state, AccMoshtari the customer's
-- account. The other columns are the ones the form's grid table works with.
CREATE TABLE dbo.daryaft_nghd_bank (
    CodeBNK int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    No int NOT NULL,
    kind int NOT NULL,
    RecordNumber int NULL,
    [Type] int NOT NULL DEFAULT 0,
    EssTypeName nvarchar(50) NULL,
    KindDP_ID nvarchar(50) NULL,
    EtebarTypeID int NOT NULL DEFAULT 0,
    FactorNo nvarchar(20) NULL,
    KSTNo nvarchar(20) NULL,
    acc nvarchar(20) NULL,
    LineHesaab nvarchar(20) NULL,
    ShAcc nvarchar(20) NULL,
    NoMoshtari nvarchar(20) NULL,
    HesabTitle nvarchar(100) NULL,
    NoName nvarchar(100) NULL,
    Acc_Moshtariname nvarchar(100) NULL,
    Mande nvarchar(30) NULL,
    Mablagh nvarchar(30) NULL,
    Mab nvarchar(30) NULL,
    Maeda nvarchar(30) NULL,
    Mablag nvarchar(30) NULL,
    Amount nvarchar(30) NULL,
    comment nvarchar(250) NULL,
    Sharh nvarchar(250) NULL,
    LineDesc nvarchar(250) NULL,
    [Date] nvarchar(10) NULL,
    Tarikh nvarchar(10) NULL,
    [NoCheck] nvarchar(30) NULL,
    ahd nvarchar(30) NULL,
    Number nvarchar(30) NULL,
    SerialNoChek nvarchar(30) NULL,
    SerialNumber nvarchar(30) NULL,
    NoHsb nvarchar(30) NULL,
    TitleH nvarchar(100) NULL,
    mabCheck nvarchar(30) NULL,
    tarCheck nvarchar(10) NULL,
    NoJary nvarchar(30) NULL,
    mabCheckD nvarchar(30) NULL,
    symbol nvarchar(10) NULL,
    bankName nvarchar(100) NULL,
    kindCheckNameC nvarchar(50) NULL,
    kindCheckC nvarchar(10) NULL,
    kindCheck int NULL,
    noSerial nvarchar(30) NULL,
    prvRecord nvarchar(30) NULL,
    kindDarc nvarchar(30) NULL,
    SanadItem bigint NULL,
    ArzBed float NULL,
    AccArzID nvarchar(30) NULL,
    ArzSymbol nvarchar(10) NULL,
    EqVal nvarchar(30) NULL,
    EqHValueOfMfar nvarchar(30) NULL,
    ArzType nvarchar(10) NULL,
    Arzmoabela nvarchar(20) NULL,
    LineArzYYYY nvarchar(10) NULL,
    ArzCode nvarchar(10) NULL,
    LineMarkaz nvarchar(30) NULL,
    KindChkRow int NULL,
    KindChk nvarchar(30) NULL,
    EssKindChk nvarchar(30) NULL,
    JaryName nvarchar(30) NULL,
    NoJari nvarchar(30) NULL,
    ChkMob nvarchar(100) NULL,
    NoKind nvarchar(20) NULL,
    AccMoshtari nvarchar(20) NULL,
    NoNegh nvarchar(30) NULL,
    kind_DP nvarchar(10) NULL,
    nom nvarchar(100) NULL,
    nom_branch nvarchar(100) NULL,
    shomare nvarchar(30) NULL,
    [Time] nvarchar(10) NULL,
    No_daryaft nvarchar(20) NULL,
    BankAcc nvarchar(30) NULL,
    BankBranch nvarchar(100) NULL
)
GO

-- Deleted documents (spc_Payment_UpdateN): Code is the number the recycle view opens them by;
-- their lines carry that Code in No.
CREATE TABLE dbo.Recycle_Daryaft (
    Code int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    kind int NOT NULL,
    No int NOT NULL,
    [Date] nvarchar(10) NOT NULL,
    codeMarkaz nvarchar(20) NULL,
    Acc_Moshtari nvarchar(20) NOT NULL,
    Sanad int NULL,
    No_Ghest nvarchar(20) NULL,
    UserID int NULL,
    IsArz bit NOT NULL DEFAULT 0,
    Mablagh float NOT NULL DEFAULT 0,
    DelUser int NULL
)
GO
CREATE TABLE dbo.Recycle_Daryaft_Nghd_Bank (
    No int NOT NULL,
    kind int NOT NULL,
    RecordNumber int NULL,
    [Type] int NOT NULL DEFAULT 0,
    EssTypeName nvarchar(50) NULL,
    KindDP_ID nvarchar(50) NULL,
    EtebarTypeID int NOT NULL DEFAULT 0,
    FactorNo nvarchar(20) NULL,
    KSTNo nvarchar(20) NULL,
    acc nvarchar(20) NULL,
    LineHesaab nvarchar(20) NULL,
    ShAcc nvarchar(20) NULL,
    NoMoshtari nvarchar(20) NULL,
    HesabTitle nvarchar(100) NULL,
    NoName nvarchar(100) NULL,
    Acc_Moshtariname nvarchar(100) NULL,
    Mande nvarchar(30) NULL,
    Mablagh nvarchar(30) NULL,
    Mab nvarchar(30) NULL,
    Maeda nvarchar(30) NULL,
    Mablag nvarchar(30) NULL,
    Amount nvarchar(30) NULL,
    comment nvarchar(250) NULL,
    Sharh nvarchar(250) NULL,
    LineDesc nvarchar(250) NULL,
    [Date] nvarchar(10) NULL,
    Tarikh nvarchar(10) NULL,
    [NoCheck] nvarchar(30) NULL,
    ahd nvarchar(30) NULL,
    Number nvarchar(30) NULL,
    SerialNoChek nvarchar(30) NULL,
    SerialNumber nvarchar(30) NULL,
    NoHsb nvarchar(30) NULL,
    TitleH nvarchar(100) NULL,
    mabCheck nvarchar(30) NULL,
    tarCheck nvarchar(10) NULL,
    NoJary nvarchar(30) NULL,
    mabCheckD nvarchar(30) NULL,
    symbol nvarchar(10) NULL,
    bankName nvarchar(100) NULL,
    kindCheckNameC nvarchar(50) NULL,
    kindCheckC nvarchar(10) NULL,
    kindCheck int NULL,
    noSerial nvarchar(30) NULL,
    prvRecord nvarchar(30) NULL,
    kindDarc nvarchar(30) NULL,
    SanadItem bigint NULL,
    ArzBed float NULL,
    AccArzID nvarchar(30) NULL,
    ArzSymbol nvarchar(10) NULL,
    EqVal nvarchar(30) NULL,
    EqHValueOfMfar nvarchar(30) NULL,
    ArzType nvarchar(10) NULL,
    Arzmoabela nvarchar(20) NULL,
    LineArzYYYY nvarchar(10) NULL,
    ArzCode nvarchar(10) NULL,
    LineMarkaz nvarchar(30) NULL,
    KindChkRow int NULL,
    KindChk nvarchar(30) NULL,
    EssKindChk nvarchar(30) NULL,
    JaryName nvarchar(30) NULL,
    NoJari nvarchar(30) NULL,
    ChkMob nvarchar(100) NULL,
    NoKind nvarchar(20) NULL,
    AccMoshtari nvarchar(20) NULL,
    NoNegh nvarchar(30) NULL,
    kind_DP nvarchar(10) NULL,
    nom nvarchar(100) NULL,
    nom_branch nvarchar(100) NULL,
    shomare nvarchar(30) NULL,
    [Time] nvarchar(10) NULL,
    No_daryaft nvarchar(20) NULL,
    BankAcc nvarchar(30) NULL,
    BankBranch nvarchar(100) NULL
)
GO

-- Edit lock of a document (spc_Invoice_EDIT_V1 sets it; the form clears Reserv when it saves,
-- browses away or closes).
CREATE TABLE dbo.cbnDP (
    Kind int NOT NULL,
    No int NOT NULL,
    Reserv bit NOT NULL DEFAULT 0,
    ReservUser int NULL,
    PRIMARY KEY (Kind, No)
)
GO

-- Paperless payments by tracking code (the form deletes a deleted document's rows).
CREATE TABLE dbo.NoPaperPays (
    CodePeygiri nvarchar(30) NOT NULL,
    Mablagh float NULL,
    [Date] nvarchar(10) NULL
)
GO

-- Accounting vouchers of the documents (asp_DP_ExportToPayment numbers them; nextRadif is the
-- line after the last) and their lines (written by the form, btnSanad_Click). AccMarkazSanad holds
-- the document number and kind of the last voucher issued.
CREATE TABLE dbo.Accsanad (
    s_sanad int NOT NULL PRIMARY KEY,
    nextRadif int NOT NULL DEFAULT 1,
    [Date] nvarchar(10) NOT NULL,
    Markaz nvarchar(20) NULL,
    UserID int NULL,
    P_No int NOT NULL,
    kind int NOT NULL,
    OpName nvarchar(50) NULL
)
GO
CREATE TABLE dbo.DoreSanad (
    s_sanad int NOT NULL,
    radif int NOT NULL,
    acc nvarchar(20) NOT NULL,
    shrh nvarchar(250) NOT NULL DEFAULT N'',
    mabBed float NOT NULL DEFAULT 0,
    mabBes float NOT NULL DEFAULT 0,
    P_No int NULL,
    kind int NULL,
    ArzBed float NOT NULL DEFAULT 0,
    ArzBes float NOT NULL DEFAULT 0,
    ArzType nvarchar(10) NULL,
    PRIMARY KEY (s_sanad, radif)
)
GO
CREATE TABLE dbo.AccMarkazSanad (
    forwh nvarchar(20) NULL,
    ftyp int NULL
)
GO
INSERT INTO dbo.AccMarkazSanad (forwh, ftyp) VALUES (NULL, NULL)
GO

-- Bank instalments of a customer (dlgCbnGhest lists them by Mashtrian_Cod; U_SetCbnGhest records
-- the receipt that pays one).
CREATE TABLE dbo.GHEST_SHL_TBL (
    GH_No nvarchar(20) NOT NULL,
    GH_Date nvarchar(10) NOT NULL,
    GH_Mab float NOT NULL DEFAULT 0,
    GH_Shrh nvarchar(250) NOT NULL DEFAULT N'',
    Mashtrian_Cod nvarchar(20) NOT NULL,
    Daryaft_No int NULL,
    Daryaft_Date nvarchar(10) NULL,
    PRIMARY KEY (Mashtrian_Cod, GH_No)
)
GO

-- Outgoing SMS queue (cbnDP.btnSMS writes one row per message).
CREATE TABLE dbo.SMS (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CUSID int NOT NULL DEFAULT 0,
    StateUnreaded bit NOT NULL DEFAULT 1,
    StateSend bit NOT NULL DEFAULT 0,
    SmsDate1 nvarchar(10) NULL,
    Body nvarchar(1000) NULL,
    Date1 nvarchar(50) NULL,
    Time1 nvarchar(1000) NULL,
    UserID nvarchar(50) NULL,
    StateReaded bit NOT NULL DEFAULT 0
)
GO

-- A document by number and kind (txtNo_Leave: ExistPayment).
CREATE VIEW dbo.Bnk1 AS
SELECT No AS Ngh_No1, kind AS Ngh_Code1 FROM dbo.Daryaft
GO

-- The previous document of a kind (btnPreview_Click asks for Num where No = kind and dateDesc =
-- the number shown); the row after the last number gives the last document.
CREATE VIEW dbo.DaryaftPardakht AS
SELECT d.kind AS No, CAST(d.No AS nvarchar(20)) AS dateDesc, 0 AS Kind, 0 AS P_No,
       (SELECT MAX(p.No) FROM dbo.Daryaft p WHERE p.kind = d.kind AND p.No < d.No) AS Num
FROM dbo.Daryaft d
UNION ALL
SELECT d.kind, CAST(MAX(d.No) + 1 AS nvarchar(20)), 0, 0, MAX(d.No)
FROM dbo.Daryaft d
GROUP BY d.kind
GO

-- Cheques and tracking numbers already used in documents (duplicate cheque warning); NoDaftar is
-- the document number; NoHsb "" for a line without one (colCheck_txtLeave reads it as text).
CREATE VIEW dbo.qrytChequ AS
SELECT l.[NoCheck], l.No AS NoDaftar, l.kindCheck, CAST(l.No AS nvarchar(20)) AS NoCrJary, ISNULL(l.NoHsb, N'') AS NoHsb,
       l.Mablagh AS mabCheck, l.[Date] AS tarCheck, l.NoJary, l.mabCheckD, l.symbol, l.bankName,
       l.kindCheckNameC, l.noSerial, l.kindCheck AS kindCheckC
FROM dbo.daryaft_nghd_bank l
WHERE l.[NoCheck] IS NOT NULL AND l.[NoCheck] <> N''
GO

-- Balance of a line's account (btnMandeAcc): its opening balance and its voucher lines.
CREATE VIEW dbo.Hesab AS
SELECT t.No AS Nu_h,
       t.Mande + ISNULL((SELECT SUM(s.mabBed - s.mabBes) FROM dbo.DoreSanad s WHERE s.acc = t.No), 0) AS MandeAcc
FROM dbo.HesabTafkili t
GO

-- The customer of a document and its tracking number (btnSMS), and the customers' mobiles.
CREATE VIEW dbo.V_S_Customer AS
SELECT No AS CusID, kind AS BranchId, Acc_Moshtari AS CusCode,
       CAST(kind AS nvarchar(2)) + N'-' + CAST(No AS nvarchar(20)) AS DataPacketInfo
FROM dbo.Daryaft
GO
CREATE VIEW dbo.Customer_Info AS
SELECT No AS CusCode, Mobile AS CusMobile FROM dbo.moshtaryan
GO

-- Balance of an account up to a date (> 0 debit) from the cash/bank vouchers
-- (clsGeneralModule.MandeHesab: the customer's balance beside txtMoshtari and in the SMS).
CREATE FUNCTION dbo.MandeHesab (@code nvarchar(30), @inDate nvarchar(10))
RETURNS float
AS
BEGIN
    RETURN ISNULL((SELECT SUM(s.mabBed - s.mabBes)
                   FROM dbo.DoreSanad s JOIN dbo.Accsanad a ON a.s_sanad = s.s_sanad
                   WHERE s.acc = @code AND a.[Date] <= @inDate), 0)
END
GO

-- The next receipt (kind 1) / payment (kind 2) after a number (btnNext_Click); NULL after the last.
CREATE FUNCTION dbo.U_GetNxtCbnDPKind1 (@No int)
RETURNS int
AS
BEGIN
    RETURN (SELECT MIN(No) FROM dbo.Daryaft WHERE kind = 1 AND No > @No)
END
GO
CREATE FUNCTION dbo.U_GetNxtCbnDPKind2 (@No int)
RETURNS int
AS
BEGIN
    RETURN (SELECT MIN(No) FROM dbo.Daryaft WHERE kind = 2 AND No > @No)
END
GO

-- spc_Payment_InsertP (cmdInsHdr): a new header. @PayInvoice_ID is the number shown (-1: the
-- next number of the kind); a number in use fails with error 2627. Creates the document's link
-- table Tbl_Doc_<number>, which an invoice that opened the document fills (strFactor.txtDP).
-- RETURN: the number.
CREATE PROCEDURE dbo.spc_Payment_InsertP
    @PayInvoice_ID bigint, @invoice_date varchar(10), @Invoice_number int, @BankAcc_ACCOUNT int,
    @InvoiceType_Symbol tinyint, @BankAcc_DETAIL_ID int, @ContactPerson_ID int, @LOCK bit,
    @PAYMENT float
AS
BEGIN
    DECLARE @No int, @link nvarchar(40), @stmt nvarchar(300)
    SET @No = @PayInvoice_ID
    IF @No IS NULL OR @No <= 0
        SELECT @No = ISNULL(MAX(No), 0) + 1 FROM dbo.Daryaft WHERE kind = @InvoiceType_Symbol
    INSERT INTO dbo.Daryaft (kind, No, [Date], codeMarkaz, Acc_Moshtari, Sanad, UserID, IsArz, Mablagh)
    VALUES (@InvoiceType_Symbol, @No, @invoice_date, @Invoice_number, @BankAcc_DETAIL_ID,
            @ContactPerson_ID, @BankAcc_ACCOUNT, @LOCK, @PAYMENT)
    SET @link = N'Tbl_Doc_' + CAST(@No AS nvarchar(20))
    IF OBJECT_ID(N'dbo.' + @link) IS NULL
        EXEC (N'CREATE TABLE dbo.[' + @link + N'] (DocNo_Fac int NULL, DocMoin_Fac int NULL, Doc_Date char(10) NULL, Amount_Rate float NULL)')
    SET @stmt = N'INSERT INTO dbo.[' + @link + N'] (Doc_Date, Amount_Rate) VALUES (@d, @m)'
    EXEC sp_executesql @stmt, N'@d char(10), @m float', @d = @invoice_date, @m = @PAYMENT
    RETURN @No
END
GO

-- spc_Payment_UpdateP (cmdEditHdr): the header of a document being edited.
CREATE PROCEDURE dbo.spc_Payment_UpdateP
    @PayInvoice_ID bigint, @invoice_date varchar(10), @Invoice_number int, @BankAcc_ACCOUNT int,
    @InvoiceType_Symbol tinyint, @BankAcc_DETAIL_ID int, @ContactPerson_ID int, @LOCK bit,
    @PAYMENT float
AS
UPDATE dbo.Daryaft
SET [Date] = @invoice_date, codeMarkaz = @Invoice_number, Acc_Moshtari = @BankAcc_DETAIL_ID,
    Sanad = @ContactPerson_ID, UserID = @BankAcc_ACCOUNT, IsArz = @LOCK, Mablagh = @PAYMENT
WHERE kind = @InvoiceType_Symbol AND No = @PayInvoice_ID
GO

-- spc_PaymentItem_DeleteP (cmdDelITM): the lines of a document, before the form writes them again.
CREATE PROCEDURE dbo.spc_PaymentItem_DeleteP @PayInvoice_ID int, @InvoiceType_Symbol tinyint
AS
DELETE FROM dbo.daryaft_nghd_bank WHERE No = @PayInvoice_ID AND kind = @InvoiceType_Symbol
GO

-- spc_PaymentItem_InsertP (cmdInsITM): one line: document @DP_ID of kind @InvoiceType_Symbol,
-- account @AccountComp, bank transfer @IsCheck, voucher line @DET_ID (0 none), description
-- @DetailName, amount @PAYMENT, cheque or tracking number @DURATION, currency amount @Value,
-- original amount @Payment_OriginalValue, line kind @BankAcc_ACCOUNTKind, cheque state
-- @AccountCompKind, customer account @PayInvoiceType_Symbol. RETURN: the line's id.
CREATE PROCEDURE dbo.spc_PaymentItem_InsertP
    @DP_ID bigint, @InvoiceType_Symbol tinyint, @AccountComp int, @IsCheck bit, @DET_ID bigint,
    @DetailName nvarchar(80), @PAYMENT float, @DURATION nvarchar(30), @Value float,
    @Payment_OriginalValue float, @BankAcc_ACCOUNTKind tinyint, @AccountCompKind smallint,
    @PayInvoiceType_Symbol varchar(8)
AS
BEGIN
    DECLARE @acc nvarchar(20), @title nvarchar(100), @line int, @amount nvarchar(30),
            @typeName nvarchar(50), @date nvarchar(10), @orig nvarchar(30)
    SET @acc = CAST(@AccountComp AS nvarchar(20))
    SELECT @title = Title FROM dbo.HesabTafkili
    WHERE No = @acc AND KindID = CASE WHEN @InvoiceType_Symbol = 1 THEN 2 ELSE 4 END
    SELECT @line = COUNT(*) + 1 FROM dbo.daryaft_nghd_bank WHERE No = @DP_ID AND kind = @InvoiceType_Symbol
    SELECT @date = [Date] FROM dbo.Daryaft WHERE No = @DP_ID AND kind = @InvoiceType_Symbol
    SET @amount = CAST(CAST(@PAYMENT AS decimal(19, 4)) AS nvarchar(30))
    SET @typeName = CASE WHEN @IsCheck = 1 THEN N'حواله بانکی' ELSE N'نقدي' END
    IF @Payment_OriginalValue <> 0
        SET @orig = CAST(CAST(@Payment_OriginalValue AS decimal(19, 4)) AS nvarchar(30))
    INSERT INTO dbo.daryaft_nghd_bank (
        No, kind, RecordNumber, [Type], EssTypeName, KindDP_ID, EtebarTypeID,
        KSTNo, acc, LineHesaab, ShAcc, NoMoshtari, HesabTitle, NoName, Acc_Moshtariname,
        Mablagh, Mab, Maeda, Mablag, Amount, comment, Sharh, LineDesc, [Date], Tarikh,
        [NoCheck], ahd, Number, SanadItem, ArzBed, AccArzID, KindChkRow, kindCheck, AccMoshtari)
    VALUES (
        @DP_ID, @InvoiceType_Symbol, @line, @IsCheck, @typeName, @typeName, 0,
        @acc, @acc, @acc, @acc, @acc, @title, @title, @title,
        @amount, @amount, @amount, @amount, @amount, @DetailName, @DetailName, @DetailName, @date, @date,
        NULLIF(@DURATION, N''), NULLIF(@DURATION, N''), NULLIF(@DURATION, N''), NULLIF(@DET_ID, 0),
        @Value, @orig, @BankAcc_ACCOUNTKind, @AccountCompKind, @PayInvoiceType_Symbol)
    RETURN SCOPE_IDENTITY()
END
GO

-- spc_Invoice_EDIT_V1 (cmdSetEditPayment): the edit lock. RETURN 1 locked for @UserID, 2 its
-- voucher is issued, 0 no such document, 3 another user is editing it.
CREATE PROCEDURE dbo.spc_Invoice_EDIT_V1 @PK bigint, @kind tinyint, @UserID int
AS
BEGIN
    DECLARE @sanad int
    IF NOT EXISTS (SELECT 1 FROM dbo.Daryaft WHERE kind = @kind AND No = @PK)
        RETURN 0
    SELECT @sanad = Sanad FROM dbo.Daryaft WHERE kind = @kind AND No = @PK
    IF @sanad IS NOT NULL
        RETURN 2
    IF EXISTS (SELECT 1 FROM dbo.cbnDP WHERE Kind = @kind AND No = @PK AND Reserv = 1 AND ReservUser <> @UserID)
        RETURN 3
    DELETE FROM dbo.cbnDP WHERE Kind = @kind AND No = @PK
    INSERT INTO dbo.cbnDP (Kind, No, Reserv, ReservUser) VALUES (@kind, @PK, 1, @UserID)
    RETURN 1
END
GO

-- spc_Payment_UpdateN (cmdDelPayment): deletes a document, keeping it and its lines in the
-- recycle tables; refused (error 50000, its text shown) when it is gone, its voucher is issued or
-- another user is editing it.
CREATE PROCEDURE dbo.spc_Payment_UpdateN @PK bigint, @kind tinyint, @UserID int
AS
BEGIN
    DECLARE @sanad int, @code int
    IF NOT EXISTS (SELECT 1 FROM dbo.Daryaft WHERE kind = @kind AND No = @PK)
    BEGIN
        RAISERROR (N'.این برگه قبلا حذف شده است', 16, 1)
        RETURN 0
    END
    SELECT @sanad = Sanad FROM dbo.Daryaft WHERE kind = @kind AND No = @PK
    IF @sanad IS NOT NULL
    BEGIN
        RAISERROR (N'.سند حسابداری برگه صادر شده است، نمی توان برگه را حذف نمود', 16, 1)
        RETURN 0
    END
    IF EXISTS (SELECT 1 FROM dbo.cbnDP WHERE Kind = @kind AND No = @PK AND Reserv = 1 AND ReservUser <> @UserID)
    BEGIN
        RAISERROR (N'!این برگه در حال ویرایش توسط کاربری دیگر می باشد', 16, 1)
        RETURN 0
    END
    INSERT INTO dbo.Recycle_Daryaft (kind, No, [Date], codeMarkaz, Acc_Moshtari, Sanad, No_Ghest, UserID, IsArz, Mablagh, DelUser)
    SELECT kind, No, [Date], codeMarkaz, Acc_Moshtari, Sanad, No_Ghest, UserID, IsArz, Mablagh, @UserID
    FROM dbo.Daryaft WHERE kind = @kind AND No = @PK
    SET @code = SCOPE_IDENTITY()
    INSERT INTO dbo.Recycle_Daryaft_Nghd_Bank (No,
        kind, RecordNumber, [Type], EssTypeName, KindDP_ID, EtebarTypeID, FactorNo, KSTNo, acc,
        LineHesaab, ShAcc, NoMoshtari, HesabTitle, NoName, Acc_Moshtariname, Mande, Mablagh, Mab,
        Maeda, Mablag, Amount, comment, Sharh, LineDesc, [Date], Tarikh, [NoCheck], ahd, Number,
        SerialNoChek, SerialNumber, NoHsb, TitleH, mabCheck, tarCheck, NoJary, mabCheckD, symbol,
        bankName, kindCheckNameC, kindCheckC, kindCheck, noSerial, prvRecord, kindDarc, SanadItem,
        ArzBed, AccArzID, ArzSymbol, EqVal, EqHValueOfMfar, ArzType, Arzmoabela, LineArzYYYY,
        ArzCode, LineMarkaz, KindChkRow, KindChk, EssKindChk, JaryName, NoJari, ChkMob, NoKind,
        AccMoshtari, NoNegh, kind_DP, nom, nom_branch, shomare, [Time], No_daryaft, BankAcc,
        BankBranch)
    SELECT @code,
        l.kind, l.RecordNumber, l.[Type], l.EssTypeName, l.KindDP_ID, l.EtebarTypeID, l.FactorNo,
        l.KSTNo, l.acc, l.LineHesaab, l.ShAcc, l.NoMoshtari, l.HesabTitle, l.NoName,
        l.Acc_Moshtariname, l.Mande, l.Mablagh, l.Mab, l.Maeda, l.Mablag, l.Amount, l.comment,
        l.Sharh, l.LineDesc, l.[Date], l.Tarikh, l.[NoCheck], l.ahd, l.Number, l.SerialNoChek,
        l.SerialNumber, l.NoHsb, l.TitleH, l.mabCheck, l.tarCheck, l.NoJary, l.mabCheckD, l.symbol,
        l.bankName, l.kindCheckNameC, l.kindCheckC, l.kindCheck, l.noSerial, l.prvRecord,
        l.kindDarc, l.SanadItem, l.ArzBed, l.AccArzID, l.ArzSymbol, l.EqVal, l.EqHValueOfMfar,
        l.ArzType, l.Arzmoabela, l.LineArzYYYY, l.ArzCode, l.LineMarkaz, l.KindChkRow, l.KindChk,
        l.EssKindChk, l.JaryName, l.NoJari, l.ChkMob, l.NoKind, l.AccMoshtari, l.NoNegh, l.kind_DP,
        l.nom, l.nom_branch, l.shomare, l.[Time], l.No_daryaft, l.BankAcc, l.BankBranch
    FROM dbo.daryaft_nghd_bank l WHERE l.No = @PK AND l.kind = @kind
    DELETE FROM dbo.daryaft_nghd_bank WHERE No = @PK AND kind = @kind
    DELETE FROM dbo.Daryaft WHERE kind = @kind AND No = @PK
    DELETE FROM dbo.cbnDP WHERE Kind = @kind AND No = @PK
    RETURN 1
END
GO

-- asp_DP_ExportToPayment (cmdExportSanad): numbers the accounting voucher of a document and
-- records it on the document; refused (error 50000) when the document is gone or its voucher is
-- issued. RETURN: the voucher number followed by the 4-digit number of its first line (12 and 1
-- give 120001); btnSanad_Click then writes the lines into DoreSanad.
CREATE PROCEDURE dbo.asp_DP_ExportToPayment
    @P_No bigint, @kind tinyint, @tarikh varchar(10), @Markaz int, @UserID int, @OpName nvarchar(50)
AS
BEGIN
    DECLARE @sanad int
    IF NOT EXISTS (SELECT 1 FROM dbo.Daryaft WHERE kind = @kind AND No = @P_No)
    BEGIN
        RAISERROR (N'.این برگه قبلا حذف شده است', 16, 1)
        RETURN 0
    END
    IF EXISTS (SELECT 1 FROM dbo.Daryaft WHERE kind = @kind AND No = @P_No AND Sanad IS NOT NULL)
    BEGIN
        RAISERROR (N'.سند حسابداری این برگه قبلا صادر شده است', 16, 1)
        RETURN 0
    END
    SELECT @sanad = ISNULL(MAX(s_sanad), 0) + 1 FROM dbo.Accsanad
    INSERT INTO dbo.Accsanad (s_sanad, nextRadif, [Date], Markaz, UserID, P_No, kind, OpName)
    VALUES (@sanad, 1, @tarikh, @Markaz, @UserID, @P_No, @kind, @OpName)
    UPDATE dbo.Daryaft SET Sanad = @sanad WHERE kind = @kind AND No = @P_No
    RETURN @sanad * 10000 + 1
END
GO

-- Print data of a receipt / payment (OpenReport: Exec .dbo.U_Rpt_CbnDaryaft <number>): the
-- document with its customer, one row per line.
CREATE PROCEDURE dbo.U_Rpt_CbnDaryaft @P_No int
AS
SELECT d.No, d.[Date], d.Acc_Moshtari, m.Title AS MoshtariTitle, d.Mablagh AS Jam, l.RecordNumber,
       l.EssTypeName, l.KSTNo, l.HesabTitle, l.[NoCheck], l.Mablagh, l.comment
FROM dbo.Daryaft d
JOIN dbo.daryaft_nghd_bank l ON l.No = d.No AND l.kind = d.kind
LEFT JOIN dbo.moshtaryan m ON m.No = d.Acc_Moshtari
WHERE d.kind = 1 AND d.No = @P_No
ORDER BY l.CodeBNK
GO
CREATE PROCEDURE dbo.U_Rpt_CbnPardakht @P_No int
AS
SELECT d.No, d.[Date], d.Acc_Moshtari, m.Title AS MoshtariTitle, d.Mablagh AS Jam, l.RecordNumber,
       l.EssTypeName, l.KSTNo, l.HesabTitle, l.[NoCheck], l.Mablagh, l.comment
FROM dbo.Daryaft d
JOIN dbo.daryaft_nghd_bank l ON l.No = d.No AND l.kind = d.kind
LEFT JOIN dbo.moshtaryan m ON m.No = d.Acc_Moshtari
WHERE d.kind = 2 AND d.No = @P_No
ORDER BY l.CodeBNK
GO

-- Links a receipt to the bank instalment chosen in dlgCbnGhest (btnGhest_Click).
CREATE PROCEDURE dbo.U_SetCbnGhest @No nvarchar(20), @Date nvarchar(10), @Moshtari nvarchar(20), @Ghest nvarchar(20)
AS
BEGIN
    IF NOT EXISTS (SELECT 1 FROM dbo.Daryaft WHERE kind = 1 AND No = @No)
    BEGIN
        RAISERROR (N'.این برگه قبلا حذف شده است', 16, 1)
        RETURN 0
    END
    UPDATE dbo.Daryaft SET No_Ghest = @Ghest WHERE kind = 1 AND No = @No
    UPDATE dbo.GHEST_SHL_TBL SET Daryaft_No = @No, Daryaft_Date = @Date
    WHERE Mashtrian_Cod = @Moshtari AND GH_No = @Ghest
    RETURN 1
END
GO
