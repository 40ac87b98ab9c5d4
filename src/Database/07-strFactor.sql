-- Invoices and warehouse documents (strFactor, 15 kinds) and the goods picker (dlgStrMenuKala).
--
-- A document is one row of Factor (ID = strFactor.F_Factor, no = the number shown, kind = fKind:
-- 1 purchase, 2 transfer receipt, 3 adjustment +, 4 return slip, 5 production entry, 6 sales
-- return, 7 warehouse receipt, 10 sale, 12 adjustment -, 13 consumption issue, 14 purchase
-- return, 15 consignment sale, 16 warehouse issue, 20 pro-forma, 21 purchase order), its goods
-- rows in FactorItm and its additions and deductions in FactorKA. The form reads a document back
-- through names built from its ID: F2INF (headers, by F = ID), F2X<ID> (rows) and F2<ID>
-- (additions and deductions); mruInsertFactorHdr creates the two views of each new document and
-- mruDeleteFactor drops them. Stock of a goods in a warehouse (acc_1) is receipts minus issues.
USE YearDB14051
GO

-- Accounts the documents name: the warehouse (txtAcc1, Acc 'acc3-acc4-acc5-anbar') and the
-- customer or supplier (txtAcc2, Sanadcode; Acc is the ledger code the balances use).
-- isHmkar picks the price level (0..5), Etebar is the credit limit (0 = none).
CREATE TABLE dbo.Account (
    Acc nvarchar(30) NOT NULL PRIMARY KEY,
    Sanadcode nvarchar(20) NULL,
    Sanadname nvarchar(100) NOT NULL DEFAULT N'',
    isHmkar int NOT NULL DEFAULT 0,
    Etebar float NOT NULL DEFAULT 0,
    En_Padid2 nvarchar(20) NULL,
    PhoneNos nvarchar(50) NOT NULL DEFAULT N'',
    -- the code and title the account pickers (dlgAccMenuAcc) and accSanad read
    ACC_CODE AS (Acc),
    ACC_TITLE AS (Sanadname),
    -- accSanad: 2 to 5 a bank or cheque account (a voucher line on it takes a cheque; 3 to 5 also
    -- a currency amount)
    ACC_VSTAT int NOT NULL DEFAULT 0
)
GO

-- Warehouses; the one with DefaultOption = 1 is proposed for a new document.
CREATE TABLE dbo.Makhzan (
    anbar int NOT NULL PRIMARY KEY,
    acc3 int NOT NULL,
    acc4 int NOT NULL,
    acc5 int NOT NULL,
    MakhzanName nvarchar(100) NOT NULL DEFAULT N'',
    DefaultOption bit NOT NULL DEFAULT 0
)
GO

-- Warehouses of the transfer receipt (account_type = fKind).
CREATE TABLE dbo.Anbar_Accounts (
    Anbar int NOT NULL,
    account_type int NOT NULL,
    acc nvarchar(30) NOT NULL
)
GO

-- Commission (porsant) accounts.
CREATE TABLE dbo.porsant_kol (
    Code nvarchar(20) NOT NULL PRIMARY KEY,
    Name nvarchar(100) NOT NULL DEFAULT N''
)
GO

-- Goods. One table for both readers (the names compare without case): the invoice reads the
-- unit and measure columns (Code, Vahedasli …, Vazn), the goods picker the K* columns (KCODE =
-- Code) and VAZN, the same column as Vazn. KNOE: 0 goods, 1 service, 2 sale only.
CREATE TABLE dbo.Kala (
    Code int NOT NULL PRIMARY KEY,
    KCODE int NOT NULL,
    KNAME nvarchar(100) NOT NULL DEFAULT N'',
    KFANI nvarchar(50) NOT NULL DEFAULT N'',
    KNOE int NOT NULL DEFAULT 0,
    KMOTVASET float NOT NULL DEFAULT 0,
    KOMDE float NOT NULL DEFAULT 0,
    KMSRFNGH float NOT NULL DEFAULT 0,
    KMOTMSRF float NOT NULL DEFAULT 0,
    KMSRFFRS float NOT NULL DEFAULT 0,
    KMOTFRS float NOT NULL DEFAULT 0,
    KEMTIAZ float NOT NULL DEFAULT 0,
    VAZN float NOT NULL DEFAULT 0,
    KAYAZ nvarchar(200) NOT NULL DEFAULT N'',
    KIMAGE varbinary(max) NULL,
    CODEGROH int NOT NULL DEFAULT 0,
    Barcode nvarchar(30) NOT NULL DEFAULT N'',
    Ch_No nvarchar(30) NOT NULL DEFAULT N'',
    Vahedasli nvarchar(30) NOT NULL DEFAULT N'',
    Vahedfari nvarchar(30) NOT NULL DEFAULT N'',
    VahedKoli nvarchar(30) NOT NULL DEFAULT N'',
    Meghdar float NOT NULL DEFAULT 1,
    MeghdarVazn float NOT NULL DEFAULT 0,
    NMeghdar float NOT NULL DEFAULT 0,
    NVazn float NOT NULL DEFAULT 0,
    Tedad float NOT NULL DEFAULT 0,
    NTedad float NOT NULL DEFAULT 0,
    Kala_Field nvarchar(50) NOT NULL DEFAULT N'',
    Tarikh_EngheTaEghlim_Kala char(10) NULL,
    Tarikh_Sanad char(10) NULL,
    Ezafe_Forosh bit NOT NULL DEFAULT 0,
    Ezafe_Forosh_Oman float NOT NULL DEFAULT 0,
    Kasr_Forosh bit NOT NULL DEFAULT 0,
    Kasrheye_Forosh_Oman float NOT NULL DEFAULT 0,
    PriceKharid float NOT NULL DEFAULT 0,
    PriceForosh float NOT NULL DEFAULT 0,
    ChVatKharid bit NOT NULL DEFAULT 0,
    ChVatForosh bit NOT NULL DEFAULT 0,
    Maliat float NULL,
    IsMaliat bit NOT NULL DEFAULT 0,
    IsAvarez bit NOT NULL DEFAULT 0
)
GO

-- Goods groups of the picker's group list.
CREATE TABLE dbo.TGOROH (
    GCODE int NOT NULL PRIMARY KEY,
    GTITLE nvarchar(100) NOT NULL DEFAULT N''
)
GO

-- Goods a production analysis exists for (picker kinds HaveAnaliz / HaveNotAnaliz).
CREATE TABLE dbo.KALA_ANALYST_CODE (
    KCODE int NOT NULL PRIMARY KEY,
    KNAME nvarchar(100) NOT NULL DEFAULT N'',
    KFANI nvarchar(50) NOT NULL DEFAULT N'',
    KMOTVASET float NOT NULL DEFAULT 0,
    KOMDE float NOT NULL DEFAULT 0,
    KMSRFNGH float NOT NULL DEFAULT 0,
    KMOTMSRF float NOT NULL DEFAULT 0,
    KMSRFFRS float NOT NULL DEFAULT 0,
    KMOTFRS float NOT NULL DEFAULT 0
)
GO

-- Extra codes of a goods (a second code read by barcode, strFactor.GoodsCodeLookup.vb).
CREATE TABLE dbo.KalaInfoTbl (
    CodeKalaInfo nvarchar(30) NOT NULL PRIMARY KEY,
    codeKala int NOT NULL
)
GO

-- Document headers. EditUser holds the edit lock (mruSetEditFactor), Sanad the number of the
-- accounting voucher issued for it, Shekayat the cash/bank document that paid it. UserName,
-- MarkazName and CompanyID are copied from the base database when the header is saved (a view
-- may not read another database).
CREATE TABLE dbo.Factor (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    no int NOT NULL,
    kind int NOT NULL,
    tarikh char(10) NOT NULL,
    markaz nvarchar(20) NULL,
    [user] int NOT NULL,
    acc_1 nvarchar(30) NOT NULL,
    acc_2 nvarchar(30) NULL,
    acc_no nvarchar(30) NULL,
    storeCode nvarchar(30) NULL,
    serial nvarchar(30) NULL,
    tarikh_tahvil char(10) NULL,
    kol_tozihat nvarchar(250) NOT NULL DEFAULT N'',
    mablagh float NOT NULL DEFAULT 0,
    mablagh_kosorat float NOT NULL DEFAULT 0,
    mablagh_ezafat float NOT NULL DEFAULT 0,
    kol_mablagh float NOT NULL DEFAULT 0,
    porsant nvarchar(20) NULL,
    mablagh_porsant float NULL,
    porsantIsFix bit NOT NULL DEFAULT 0,
    isDarsad bit NOT NULL DEFAULT 0,
    mablagh_avarez float NOT NULL DEFAULT 0,
    mablagh_maliat float NOT NULL DEFAULT 0,
    Driver nvarchar(100) NOT NULL DEFAULT N'',
    Sanad int NULL,
    Shekayat nvarchar(50) NULL,
    EditUser int NULL,
    UserName nvarchar(50) NOT NULL DEFAULT N'',
    MarkazName nvarchar(100) NOT NULL DEFAULT N'',
    CompanyID int NOT NULL DEFAULT 0,
    factorNo int NULL,
    No_Daryaft int NULL
)
GO
CREATE UNIQUE INDEX IX_Factor_KindNo ON dbo.Factor (kind, no)
GO

-- Goods rows of a document, in the order of the grid (row_no from 1).
CREATE TABLE dbo.FactorItm (
    factor_no int NOT NULL,
    row_no int NOT NULL,
    shenase_kala nvarchar(30) NOT NULL,
    nam_kala nvarchar(100) NOT NULL DEFAULT N'',
    tedad float NOT NULL DEFAULT 0,
    vahed float NOT NULL DEFAULT 0,
    vahed_lbl nvarchar(30) NULL,
    kam_mablagh float NULL,
    vahed_type int NOT NULL DEFAULT 0,
    zarib float NULL,
    mablagh float NOT NULL DEFAULT 0,
    mablagh_total float NOT NULL DEFAULT 0,
    tozihat nvarchar(250) NULL,
    isModir bit NULL,
    serial nvarchar(30) NULL,
    Modir_acc nvarchar(30) NULL,
    Tafzili_acc nvarchar(30) NULL,
    porsant float NULL,
    masraf nvarchar(50) NULL,
    masraf2 nvarchar(50) NULL,
    PRIMARY KEY (factor_no, row_no)
)
GO

-- Additions and deductions of a document (written after spr_ControlPostingFac by btnSave).
CREATE TABLE dbo.FactorKA (
    factor_ID int NOT NULL,
    mablagh float NULL,
    tafsili_ID nvarchar(30) NULL,
    KB_desc nvarchar(250) NULL
)
GO

-- Pre-orders made from a consumption issue (strFactor.PreOrderConversion.vb havalemasraf) and the production
-- analysis they are made of (Anbar_Kala: goods, value, count, batch size by ordinal).
CREATE TABLE dbo.Anbar_PishSefaresh (
    Serial int NOT NULL,
    SefareshSerial int NULL,
    Number nvarchar(20) NULL,
    TarikhTahvil_Shamsi nvarchar(20) NULL,
    Year int NULL,
    Date nvarchar(10) NULL,
    Accept int NULL,
    DeliveredValue float NULL,
    CancelValue float NULL
)
GO
CREATE TABLE dbo.Anbar_Sefaresh (
    Serial int NOT NULL,
    PishSefareshSerial int NULL,
    Kala int NULL,
    ValueTotal float NULL,
    Tedad float NULL,
    MoshakhasatKala nvarchar(100) NULL,
    DeliveredTedad float NULL,
    CancelTedad float NULL
)
GO
CREATE TABLE dbo.Anbar_Kala (
    Kala int NOT NULL,
    Value float NOT NULL DEFAULT 0,
    Tedad float NOT NULL DEFAULT 0,
    Batch float NOT NULL DEFAULT 1,
    SerialKala nvarchar(30) NOT NULL
)
GO

-- Company line of the SMS text and the SMS queue.
CREATE TABLE dbo.TBL_SaveID (
    CompanyName nvarchar(100) NOT NULL DEFAULT N''
)
GO
CREATE TABLE dbo.TBL_SMS (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SmsText nvarchar(1000) NOT NULL
)
GO

-- Accounting of an invoice's voucher (SP_GetSanadCalc): the ledger account of each document
-- kind (CLC<kind>) and of the discount, levy and VAT lines, and the voucher description layout.
CREATE TABLE dbo.SanadCalcAcc (
    Noe nvarchar(20) NOT NULL PRIMARY KEY,
    Acc nvarchar(30) NOT NULL
)
GO
CREATE TABLE dbo.SanadCalcShrh (
    LoghzeshFarsi nvarchar(50) NOT NULL DEFAULT N'',
    MblghShrh bit NOT NULL DEFAULT 1,
    TxtShrh nvarchar(100) NOT NULL DEFAULT N'',
    NumberShrh bit NOT NULL DEFAULT 1,
    ShowForos int NOT NULL DEFAULT 1,
    PercentShrh bit NOT NULL DEFAULT 0,
    NameAcc1Shrh bit NOT NULL DEFAULT 0,
    NameAcc2Shrh bit NOT NULL DEFAULT 0,
    NameAcc3Shrh bit NOT NULL DEFAULT 0,
    RahaNo bit NOT NULL DEFAULT 0
)
GO

-- A row's stock effect: +1 receipts, -1 issues, 0 pro-forma and purchase order.
CREATE FUNCTION dbo.KindSign (@kind int)
RETURNS int
AS
BEGIN
    RETURN CASE WHEN @kind IN (1, 2, 3, 4, 5, 6, 7) THEN 1
                WHEN @kind IN (10, 12, 13, 14, 15, 16) THEN -1
                ELSE 0 END
END
GO

-- Header of a document as strFactor.CopyFactor reads it (F = the document's ID, User = the
-- name of the user who saved it).
CREATE VIEW dbo.F2INF AS
SELECT F.no AS NO, F.MarkazName, F.markaz AS MARKAZ, F.ID AS F, F.kind AS Kind,
       F.Sanad, F.Shekayat, F.serial AS Serial, F.tarikh AS Date, ISNULL(F.tarikh_tahvil, '00/00/0000') AS DateTahvil,
       F.acc_1 AS Acc1, F.acc_2 AS Acc2, F.acc_no AS Acc7, CAST(NULL AS nvarchar(30)) AS Acc10,
       F.porsant AS Porsant, F.mablagh_porsant AS PorsantMablagh, F.porsantIsFix AS PorsantCheck,
       F.mablagh AS Mablagh, F.kol_mablagh AS MablaghAfter, F.mablagh_kosorat AS kosorat,
       F.mablagh_ezafat AS Ezafat, F.mablagh_avarez AS Avarez, F.mablagh_maliat AS Maliat,
       F.isDarsad AS CheckDarsad, F.Driver AS Description, F.UserName AS [User]
FROM dbo.Factor F
GO

-- Goods rows as the form's row table takes them: the grid's columns (bodyRow … bodySum), the
-- columns the checks, the totals and btnSave read (m, sh, id, a …, Vahed, Mablagh, VahedName,
-- SumMabAddeKala …) and the goods' own settings; the form orders them by No. The checks compare
-- m (amount) and sh (quantity) with "" and "0", the form rewrites Vahed and Mablagh as money
-- text and writes the percent box into colName_Porsant, so those are text. Stock and last prices
-- are left empty so the form looks them up (WriteKalaInfo, which takes the goods code from
-- KalaName). F2X<ID> is this view for one document.
CREATE VIEW dbo.F2XRows AS
SELECT I.factor_no AS FactorID,
       I.row_no AS bodyRow, I.shenase_kala AS SerialName, I.nam_kala AS bodyName,
       ISNULL(I.vahed_lbl, N'') AS bodyUnit, I.tedad AS bodyQty, I.mablagh AS bodyPrice, I.mablagh_total AS bodySum,
       CAST(NULL AS float) AS bodyNumKoli, K.Meghdar AS bodyt2baste,
       CAST(0 AS float) AS bodyTolAbzar, CAST(0 AS float) AS bodyTol, CAST(0 AS float) AS bodyArze, CAST(0 AS float) AS bodyTdad,
       I.shenase_kala AS Code, I.nam_kala AS Name, I.tedad AS Num, I.mablagh AS Mab, I.mablagh_total AS Sum,
       I.serial AS serial, I.row_no AS NRow, I.row_no AS No,
       CASE WHEN I.mablagh = 0 THEN N'0' ELSE CAST(I.mablagh AS nvarchar(30)) END AS m, ISNULL(I.tozihat, N'') AS t,
       N'0' AS n, N'0' AS d, N'0' AS N_ID, N'0' AS s, CASE WHEN I.tedad = 0 THEN N'0' ELSE CAST(I.tedad AS nvarchar(30)) END AS sh,
       ISNULL(I.Tafzili_acc, N'') AS id, ISNULL(I.Modir_acc, N'') AS a,
       CAST(I.vahed AS nvarchar(30)) AS Vahed, CAST(I.mablagh_total AS nvarchar(30)) AS Mablagh,
       I.vahed_lbl AS VahedName, I.vahed_lbl AS VahedAsli,
       I.kam_mablagh AS kam_mablagh, I.zarib AS Meghdar, I.tozihat AS Tozihat, I.isModir AS colnaghd, I.isModir AS F_Naghd,
       CAST(I.porsant AS nvarchar(30)) AS colName_Porsant, CAST(I.porsant AS nvarchar(30)) AS F_Darsad, I.masraf AS Masraf, I.masraf2 AS Masraf2,
       I.nam_kala AS Kala_Name, I.nam_kala AS Name_Kala, I.tozihat AS Shf_Shrh, I.mablagh_total AS SumMabAddeKala,
       I.shenase_kala AS KalaCode, I.shenase_kala AS KalaName, I.tedad AS TQ,
       CAST(NULL AS float) AS Mojodi, CAST(NULL AS float) AS LastForosh, CAST(NULL AS float) AS LastKharid,
       CAST(NULL AS nvarchar(20)) AS Kadr, CAST(NULL AS nvarchar(10)) AS F_DateModat, CAST(NULL AS nvarchar(10)) AS colDateModat,
       CAST(NULL AS nvarchar(30)) AS F_Mab_Mabda, CAST(NULL AS nvarchar(30)) AS F_Mab_Dr,
       N'' AS Arz_KolSymbol, N'' AS Arz_KolCend, CAST(NULL AS nvarchar(30)) AS chekNo,
       CAST(NULL AS float) AS col_Equal, CAST(NULL AS nvarchar(30)) AS col_Vahed, CAST(NULL AS nvarchar(30)) AS col_Vahed_ArzVal,
       CAST(NULL AS nvarchar(10)) AS col_Vahed_ArzSymbol, CAST(NULL AS nvarchar(10)) AS col_Vahed_ArzType,
       K.PriceForosh AS Mab2, K.PriceForosh AS Mab3, K.PriceForosh AS Marjoo, K.PriceForosh AS MablghOff, K.PriceForosh AS BimeAdam,
       CAST(0 AS float) AS Ezafat, CAST(0 AS float) AS Kasr, CAST(0 AS float) AS Ezafe_Forosh_Kol, CAST(0 AS float) AS Kasr_Forosh_Kol,
       CAST(0 AS float) AS PrKharidKalaTakhfif, CAST(0 AS float) AS PrForoshKalaTakhfif, CAST(0 AS float) AS CarKala,
       CAST(NULL AS float) AS numKoli, CAST(NULL AS float) AS numtol, CAST(NULL AS float) AS numArze, CAST(NULL AS float) AS CtedadP,
       CAST(NULL AS nvarchar(30)) AS Abzar, CAST(NULL AS float) AS Tol, CAST(NULL AS float) AS Arz, CAST(NULL AS float) AS Tdad, CAST(NULL AS float) AS Andaze,
       K.Vazn AS Vazn, K.Maliat AS Maliat, K.IsMaliat AS IsMaliat, K.IsAvarez AS IsAvarez
FROM dbo.FactorItm I
LEFT JOIN dbo.Kala K ON CAST(K.Code AS nvarchar(30)) = I.shenase_kala
GO

-- Additions (SayerKA 'Ezafat') and deductions ('Kosorat') of a document as the form's dtKA
-- takes them: Meghdar is the fixed amount. The rows carry no kind of their own (btnSave writes
-- factor_ID, mablagh, tafsili_ID, KB_desc): they count as additions when the header has
-- additions and no deductions, otherwise as deductions. F2<ID> is this view for one document.
CREATE VIEW dbo.F2Rows AS
SELECT K.factor_ID AS FactorID,
       CASE WHEN F.mablagh_ezafat > 0 AND F.mablagh_kosorat = 0 THEN N'Ezafat' ELSE N'Kosorat' END AS SayerKA,
       CASE WHEN F.mablagh_ezafat > 0 AND F.mablagh_kosorat = 0 THEN 2 ELSE 1 END AS F_Kind,
       K.mablagh AS Meghdar, CAST(0 AS float) AS Darsad, 1 AS Fi_Nasb,
       ISNULL(K.KB_desc, N'') AS KAT_Name, K.tafsili_ID AS KAT_AccHesab, K.mablagh AS KAT_Cnt, CAST(0 AS float) AS KAT_Arz,
       CAST(0 AS int) AS KAT_AccKosorat,
       K.mablagh AS mablagh, K.tafsili_ID AS [@tafID], K.KB_desc AS [@desc]
FROM dbo.FactorKA K
JOIN dbo.Factor F ON F.ID = K.factor_ID
GO

-- Headers by kind for the serial proposal (strFactor.MaxSerial reads F12).
CREATE VIEW dbo.F12 AS
SELECT F.serial AS Serial, F.no AS No, F.kind AS [User] FROM dbo.Factor F
GO

-- Numbers of the documents, for browsing (btnPreview/btnNext: no, code) and the typed number
-- (txtNo_Leave: a document of that number and kind exists).
CREATE VIEW dbo.Factor_A AS
SELECT F.no, F.kind AS code FROM dbo.Factor F
GO
CREATE VIEW dbo.dsanad_A AS
SELECT 1 AS code, F.no AS no_factor, F.kind AS code_factor_kind FROM dbo.Factor F
GO

-- Goods as the invoice looks them up by code or barcode: KalaTbl for purchases, vwKalaMande
-- (with the stock over all warehouses) for sales.
CREATE VIEW dbo.KalaTbl AS
SELECT K.Code AS CodeKala, K.Barcode, CAST(K.Code AS nvarchar(30)) AS CodeKalaInfo, K.KNAME AS NameKala,
       K.Tarikh_EngheTaEghlim_Kala AS ETarikh, K.Tarikh_Sanad AS Tarikh, K.KFANI AS NameShKala, K.Ch_No AS codeShKala,
       K.CODEGROH AS CodeGKala, ISNULL(G.GTITLE, N'') AS NameGKala, K.Vahedasli AS NameVahed,
       K.PriceKharid AS PriceKharidVahed, K.PriceForosh AS PriceFooKoli, CAST(1 AS bit) AS ShowInFactor,
       CAST(0 AS float) AS maxMinKharid, K.ChVatKharid, K.ChVatForosh, K.PriceKharid,
       CAST(0 AS float) AS PrKharidKalaTakhfif, CAST(0 AS float) AS PrForoshKalaTakhfif
FROM dbo.Kala K
LEFT JOIN dbo.TGOROH G ON G.GCODE = K.CODEGROH
GO
CREATE VIEW dbo.vwKalaMande AS
SELECT T.*, ISNULL((SELECT SUM(dbo.KindSign(F.kind) * I.tedad) FROM dbo.FactorItm I JOIN dbo.Factor F ON F.ID = I.factor_no
                    WHERE I.shenase_kala = CAST(T.CodeKala AS nvarchar(30))), 0) AS Mojodi
FROM dbo.KalaTbl T
GO

-- Invoice print (strFactor.OpenReport): header, goods rows, additions/deductions, and the
-- standard layout's rows. Command is the document kind, ClientCode the customer.
CREATE VIEW dbo.F_Factor AS
SELECT F.ID AS id, ISNULL(A.Sanadname, N'') AS CompanyName, ISNULL(A.Sanadname, N'') AS Moadi, N'' AS Address,
       F.no AS code, F.kind AS Command, F.acc_2 AS ClientCode, F.tarikh AS Tarikh, N'' AS Saat,
       F.mablagh AS Mablagh, F.kol_mablagh AS MablaghKol, F.mablagh_kosorat AS Kosorat, F.mablagh_ezafat AS Ezafat,
       F.mablagh_avarez AS Avarez, F.mablagh_maliat AS Maliat
FROM dbo.Factor F
LEFT JOIN dbo.Account A ON A.Sanadcode = F.acc_2
GO
CREATE VIEW dbo.F_FactorDetail AS
SELECT I.factor_no AS F_Factor, I.row_no AS Radif, I.serial AS NumDoc, I.shenase_kala AS code, I.nam_kala AS Masraf,
       I.tedad AS Amount, I.mablagh AS PriceUnitArz, I.mablagh AS PriceUnitMoadi, I.mablagh_total AS Total,
       ISNULL(I.vahed_lbl, N'') AS Vahed, ISNULL(I.tozihat, N'') AS Tozihat
FROM dbo.FactorItm I
GO
CREATE VIEW dbo.F_FactorRequest AS
SELECT K.factor_ID AS F_Factor, ISNULL(K.KB_desc, N'') AS Title, K.mablagh AS Mablagh FROM dbo.FactorKA K
GO
CREATE VIEW dbo.F_FactorRequest2 AS
SELECT F.ID AS F_Factor, F.mablagh_avarez AS Avarez, F.mablagh_maliat AS Maliat FROM dbo.Factor F
GO
CREATE VIEW dbo.F_FactorEstandard AS
SELECT I.factor_no AS F_Factor, F.CompanyID, I.row_no AS Radif, I.nam_kala AS Sharh, I.tedad AS Amount, I.mablagh_total AS Total
FROM dbo.FactorItm I
JOIN dbo.Factor F ON F.ID = I.factor_no
GO

-- The customer of an invoice for its SMS (strFactor.btnSMS): name and phone by number (Porsant_NO)
-- and customer code (Acc01). Only the trading kinds that show the SMS button have one.
CREATE VIEW dbo.VIW_ACCS_1 AS
SELECT F.no AS Porsant_NO, F.acc_2 AS Acc01, ISNULL(A.Sanadname, N'') AS Acc02NewName, ISNULL(A.PhoneNos, N'') AS PhoneNos
FROM dbo.Factor F LEFT JOIN dbo.Account A ON A.Sanadcode = F.acc_2 WHERE F.kind = 1
GO
CREATE VIEW dbo.VIW_ACCS_6 AS
SELECT F.no AS Porsant_NO, F.acc_2 AS Acc01, ISNULL(A.Sanadname, N'') AS Acc02NewName, ISNULL(A.PhoneNos, N'') AS PhoneNos
FROM dbo.Factor F LEFT JOIN dbo.Account A ON A.Sanadcode = F.acc_2 WHERE F.kind = 6
GO
CREATE VIEW dbo.VIW_ACCS_10 AS
SELECT F.no AS Porsant_NO, F.acc_2 AS Acc01, ISNULL(A.Sanadname, N'') AS Acc02NewName, ISNULL(A.PhoneNos, N'') AS PhoneNos
FROM dbo.Factor F LEFT JOIN dbo.Account A ON A.Sanadcode = F.acc_2 WHERE F.kind = 10
GO
CREATE VIEW dbo.VIW_ACCS_15 AS
SELECT F.no AS Porsant_NO, F.acc_2 AS Acc01, ISNULL(A.Sanadname, N'') AS Acc02NewName, ISNULL(A.PhoneNos, N'') AS PhoneNos
FROM dbo.Factor F LEFT JOIN dbo.Account A ON A.Sanadcode = F.acc_2 WHERE F.kind = 15
GO

-- Stock of a goods in a warehouse ('ALL': every warehouse) up to a date.
CREATE FUNCTION dbo.CalcMojodi (@codeKala int, @codeAnbar nvarchar(30), @toDate char(10))
RETURNS float
AS
BEGIN
    RETURN ISNULL((SELECT SUM(dbo.KindSign(F.kind) * I.tedad)
                   FROM dbo.FactorItm I JOIN dbo.Factor F ON F.ID = I.factor_no
                   WHERE I.shenase_kala = CAST(@codeKala AS nvarchar(30))
                     AND (@codeAnbar = 'ALL' OR F.acc_1 = @codeAnbar)
                     AND (@toDate = '' OR F.tarikh <= @toDate)), 0)
END
GO

-- Weighted average purchase price of a goods ('-1': every warehouse) up to a date.
CREATE FUNCTION dbo.CalcAvgVazni (@codeKala int, @codeAnbar nvarchar(30), @toDate char(10))
RETURNS float
AS
BEGIN
    DECLARE @q float, @v float
    SELECT @q = SUM(I.tedad), @v = SUM(I.tedad * I.mablagh)
    FROM dbo.FactorItm I JOIN dbo.Factor F ON F.ID = I.factor_no
    WHERE I.shenase_kala = CAST(@codeKala AS nvarchar(30)) AND F.kind IN (1, 7)
      AND (@codeAnbar = '-1' OR F.acc_1 = @codeAnbar) AND (@toDate = '' OR F.tarikh <= @toDate)
    RETURN CASE WHEN ISNULL(@q, 0) = 0 THEN 0 ELSE @v / @q END
END
GO

-- Profit lines of the sales invoices of the main warehouse (strFactor.btnSood reads
-- [Tbl_Doc_<warehouse>] by date and invoice ID): sale price less the weighted average purchase
-- price, times the quantity.
CREATE VIEW dbo.[Tbl_Doc_1-1-1-1] AS
SELECT F.ID AS DocMoin_Fac, F.kind AS DocNo_Fac, F.tarikh AS Doc_Date,
       (I.mablagh - dbo.CalcAvgVazni(CAST(I.shenase_kala AS int), F.acc_1, F.tarikh)) * I.tedad AS Amount_Rate
FROM dbo.FactorItm I
JOIN dbo.Factor F ON F.ID = I.factor_no
WHERE F.kind IN (10, 15) AND F.acc_1 = N'1-1-1-1'
GO

-- Last sale price of a goods to a customer, and last purchase price from a supplier.
CREATE FUNCTION dbo.CalcLastForoshM (@codeKala int, @codeMoshtari nvarchar(30), @toDate char(10))
RETURNS float
AS
BEGIN
    RETURN ISNULL((SELECT TOP 1 I.mablagh FROM dbo.FactorItm I JOIN dbo.Factor F ON F.ID = I.factor_no
                   WHERE I.shenase_kala = CAST(@codeKala AS nvarchar(30)) AND F.kind IN (10, 15) AND F.acc_2 = @codeMoshtari
                     AND (@toDate = '' OR F.tarikh <= @toDate)
                   ORDER BY F.tarikh DESC, F.no DESC), 0)
END
GO
CREATE FUNCTION dbo.CalcLastKhardM (@codeKala int, @codeMoshtari nvarchar(30), @toDate char(10))
RETURNS float
AS
BEGIN
    RETURN ISNULL((SELECT TOP 1 I.mablagh FROM dbo.FactorItm I JOIN dbo.Factor F ON F.ID = I.factor_no
                   WHERE I.shenase_kala = CAST(@codeKala AS nvarchar(30)) AND F.kind = 1 AND F.acc_2 = @codeMoshtari
                     AND (@toDate = '' OR F.tarikh <= @toDate)
                   ORDER BY F.tarikh DESC, F.no DESC), 0)
END
GO

-- Last purchase price of a goods in a warehouse ('ALL': every warehouse), and the dates of the
-- last sale and the last purchase.
CREATE FUNCTION dbo.CalcLastKharid (@codeKala int, @codeAnbar nvarchar(30), @toDate char(10))
RETURNS float
AS
BEGIN
    RETURN ISNULL((SELECT TOP 1 I.mablagh FROM dbo.FactorItm I JOIN dbo.Factor F ON F.ID = I.factor_no
                   WHERE I.shenase_kala = CAST(@codeKala AS nvarchar(30)) AND F.kind = 1
                     AND (@codeAnbar = 'ALL' OR F.acc_1 = @codeAnbar) AND (@toDate = '' OR F.tarikh <= @toDate)
                   ORDER BY F.tarikh DESC, F.no DESC), 0)
END
GO
CREATE FUNCTION dbo.CalcLastDateForosh (@codeKala int, @codeMoshtari nvarchar(30), @toDate char(10))
RETURNS nvarchar(10)
AS
BEGIN
    RETURN ISNULL((SELECT MAX(F.tarikh) FROM dbo.FactorItm I JOIN dbo.Factor F ON F.ID = I.factor_no
                   WHERE I.shenase_kala = CAST(@codeKala AS nvarchar(30)) AND F.kind IN (10, 15)
                     AND (@codeMoshtari = 'ALL' OR F.acc_2 = @codeMoshtari) AND (@toDate = '' OR F.tarikh <= @toDate)), N'')
END
GO
CREATE FUNCTION dbo.CalcLastDateKharid (@codeKala int, @codeAnbar nvarchar(30), @toDate char(10))
RETURNS nvarchar(10)
AS
BEGIN
    RETURN ISNULL((SELECT MAX(F.tarikh) FROM dbo.FactorItm I JOIN dbo.Factor F ON F.ID = I.factor_no
                   WHERE I.shenase_kala = CAST(@codeKala AS nvarchar(30)) AND F.kind = 1
                     AND (@codeAnbar = 'ALL' OR F.acc_1 = @codeAnbar) AND (@toDate = '' OR F.tarikh <= @toDate)), N'')
END
GO

-- The percent of the last invoice of a kind (1 purchase, 10 sale) of a goods for a customer.
CREATE FUNCTION dbo.CalcLastDateDarsad (@codeKala int, @moshtari nvarchar(30), @kind int)
RETURNS nvarchar(20)
AS
BEGIN
    RETURN ISNULL((SELECT TOP 1 CAST(I.porsant AS nvarchar(20)) FROM dbo.FactorItm I JOIN dbo.Factor F ON F.ID = I.factor_no
                   WHERE I.shenase_kala = CAST(@codeKala AS nvarchar(30)) AND F.kind = @kind AND F.acc_2 = @moshtari
                     AND I.porsant IS NOT NULL
                   ORDER BY F.tarikh DESC, F.no DESC), N'')
END
GO

-- Balance of a customer or supplier from the documents up to a date (> 0 owes us): sales and
-- purchase returns count on the debit side, purchases and sales returns on the credit side.
-- @code is the account's ledger code (Account.Acc) or its document code (Sanadcode).
CREATE FUNCTION dbo.MandeSanadHesab (@code nvarchar(30), @date char(10))
RETURNS float
AS
BEGIN
    RETURN ISNULL((SELECT SUM(CASE WHEN F.kind IN (10, 14, 15) THEN F.kol_mablagh
                                   WHEN F.kind IN (1, 6) THEN -F.kol_mablagh ELSE 0 END)
                   FROM dbo.Factor F
                   WHERE (F.acc_2 = @code OR F.acc_2 IN (SELECT A.Sanadcode FROM dbo.Account A WHERE A.Acc = @code))
                     AND F.tarikh <= @date), 0)
END
GO

-- Balance of a person on the date (strFactor.MandeCheck, shown beside the customer).
CREATE PROCEDURE dbo.CalcMande @DateFrom char(10), @Person nvarchar(30)
AS
BEGIN
    SET NOCOUNT ON
    SELECT dbo.MandeSanadHesab(@Person, @DateFrom) AS Mande
END
GO

-- Saves a new header (btnSave_Click). A number that is empty, 0 or already used by this kind
-- gets the next free number of the kind. Creates the document's views F2X<ID> and F2<ID> and
-- returns its ID.
CREATE PROCEDURE dbo.mruInsertFactorHdr
    @no int, @tarikh char(10), @markaz nvarchar(20), @user int, @kind int,
    @acc_1 nvarchar(30), @acc_2 nvarchar(30), @acc_no nvarchar(30), @storeCode nvarchar(30),
    @serial nvarchar(30), @tarikh_tahvil char(10), @kol_tozihat nvarchar(250),
    @mablagh float, @mablagh_kosorat float, @mablagh_ezafat float, @kol_mablagh float,
    @porsant nvarchar(20), @mablagh_porsant float, @porsantIsFix bit, @isDarsad bit,
    @mablagh_avarez float, @mablagh_maliat float, @Driver nvarchar(100)
AS
BEGIN
    SET NOCOUNT ON
    DECLARE @id int, @sid varchar(10)
    IF @no IS NULL OR @no <= 0 OR EXISTS (SELECT 1 FROM dbo.Factor WHERE kind = @kind AND no = @no)
        SELECT @no = ISNULL(MAX(no), 0) + 1 FROM dbo.Factor WHERE kind = @kind
    INSERT INTO dbo.Factor (no, kind, tarikh, markaz, [user], acc_1, acc_2, acc_no, storeCode, serial, tarikh_tahvil,
                            kol_tozihat, mablagh, mablagh_kosorat, mablagh_ezafat, kol_mablagh, porsant, mablagh_porsant,
                            porsantIsFix, isDarsad, mablagh_avarez, mablagh_maliat, Driver, factorNo)
    VALUES (@no, @kind, @tarikh, @markaz, @user, @acc_1, @acc_2, @acc_no, @storeCode, @serial, @tarikh_tahvil,
            ISNULL(@kol_tozihat, N''), ISNULL(@mablagh, 0), ISNULL(@mablagh_kosorat, 0), ISNULL(@mablagh_ezafat, 0),
            ISNULL(@kol_mablagh, 0), @porsant, @mablagh_porsant, ISNULL(@porsantIsFix, 0), ISNULL(@isDarsad, 0),
            ISNULL(@mablagh_avarez, 0), ISNULL(@mablagh_maliat, 0), ISNULL(@Driver, N''), @no)
    SET @id = SCOPE_IDENTITY()
    UPDATE dbo.Factor SET UserName = ISNULL((SELECT UserName FROM BaseDB.dbo.sysUser WHERE UserID = @user), N''),
           MarkazName = ISNULL((SELECT Name FROM BaseDB.dbo.Markz WHERE Code = @markaz), N''),
           CompanyID = ISNULL((SELECT CompanyID FROM BaseDB.dbo.Markz WHERE Code = @markaz), 0)
    WHERE ID = @id
    SET @sid = CAST(@id AS varchar(10))
    EXEC ('CREATE VIEW dbo.F2X' + @sid + ' AS SELECT * FROM dbo.F2XRows WHERE FactorID = ' + @sid)
    EXEC ('CREATE VIEW dbo.F2' + @sid + ' AS SELECT * FROM dbo.F2Rows WHERE FactorID = ' + @sid)
    RETURN @id
END
GO

-- Saves the header of an edited document (@no is its ID); refused while another user holds it.
CREATE PROCEDURE dbo.mruEditFactorHdr
    @no int, @tarikh char(10), @markaz nvarchar(20), @user int,
    @acc_1 nvarchar(30), @acc_2 nvarchar(30), @acc_no nvarchar(30), @storeCode nvarchar(30),
    @serial nvarchar(30), @tarikh_tahvil char(10), @kol_tozihat nvarchar(250),
    @mablagh float, @mablagh_kosorat float, @mablagh_ezafat float, @kol_mablagh float,
    @porsant nvarchar(20), @mablagh_porsant float, @porsantIsFix bit, @isDarsad bit,
    @mablagh_avarez float, @mablagh_maliat float, @Driver nvarchar(100)
AS
BEGIN
    SET NOCOUNT ON
    IF EXISTS (SELECT 1 FROM dbo.Factor WHERE ID = @no AND EditUser IS NOT NULL AND EditUser <> @user)
    BEGIN
        RAISERROR (N'این فاکتور در حال ویرایش توسط کاربری دیگر می باشد', 16, 1)
        RETURN
    END
    UPDATE dbo.Factor SET tarikh = @tarikh, markaz = @markaz, [user] = @user, acc_1 = @acc_1, acc_2 = @acc_2,
           acc_no = @acc_no, storeCode = @storeCode, serial = @serial, tarikh_tahvil = @tarikh_tahvil,
           kol_tozihat = ISNULL(@kol_tozihat, N''), mablagh = ISNULL(@mablagh, 0), mablagh_kosorat = ISNULL(@mablagh_kosorat, 0),
           mablagh_ezafat = ISNULL(@mablagh_ezafat, 0), kol_mablagh = ISNULL(@kol_mablagh, 0), porsant = @porsant,
           mablagh_porsant = @mablagh_porsant, porsantIsFix = ISNULL(@porsantIsFix, 0), isDarsad = ISNULL(@isDarsad, 0),
           mablagh_avarez = ISNULL(@mablagh_avarez, 0), mablagh_maliat = ISNULL(@mablagh_maliat, 0), Driver = ISNULL(@Driver, N''),
           UserName = ISNULL((SELECT UserName FROM BaseDB.dbo.sysUser WHERE UserID = @user), N''),
           MarkazName = ISNULL((SELECT Name FROM BaseDB.dbo.Markz WHERE Code = @markaz), N''),
           CompanyID = ISNULL((SELECT CompanyID FROM BaseDB.dbo.Markz WHERE Code = @markaz), 0)
    WHERE ID = @no
END
GO

-- Removes the goods rows of a document before they are written again (@no is its ID).
CREATE PROCEDURE dbo.mruDeleteFactorItm @no int
AS
BEGIN
    SET NOCOUNT ON
    DELETE FROM dbo.FactorItm WHERE factor_no = @no
END
GO

-- One goods row of a document.
CREATE PROCEDURE dbo.mruInsertFactorItm
    @factor_no int, @row_no int, @shenase_kala nvarchar(30), @nam_kala nvarchar(100), @tedad float,
    @vahed float, @vahed_lbl nvarchar(30), @kam_mablagh float, @vahed_type int, @zarib float,
    @mablagh float, @mablagh_total float, @tozihat nvarchar(250), @isModir bit, @serial nvarchar(30),
    @Modir_acc nvarchar(30), @Tafzili_acc nvarchar(30), @porsant float, @masraf nvarchar(50), @masraf2 nvarchar(50)
AS
BEGIN
    SET NOCOUNT ON
    INSERT INTO dbo.FactorItm (factor_no, row_no, shenase_kala, nam_kala, tedad, vahed, vahed_lbl, kam_mablagh, vahed_type,
                               zarib, mablagh, mablagh_total, tozihat, isModir, serial, Modir_acc, Tafzili_acc, porsant, masraf, masraf2)
    VALUES (@factor_no, @row_no, ISNULL(@shenase_kala, N''), ISNULL(@nam_kala, N''), ISNULL(@tedad, 0), ISNULL(@vahed, 0),
            @vahed_lbl, @kam_mablagh, ISNULL(@vahed_type, 0), @zarib, ISNULL(@mablagh, 0), ISNULL(@mablagh_total, 0),
            @tozihat, @isModir, @serial, @Modir_acc, @Tafzili_acc, @porsant, @masraf, @masraf2)
    RETURN 0
END
GO

-- Checks a saved document before its additions and deductions are written again (btnSave runs
-- it first in the same batch): it must have goods rows. Clears the old additions and deductions.
CREATE PROCEDURE dbo.spr_ControlPostingFac @id int
AS
BEGIN
    SET NOCOUNT ON
    IF NOT EXISTS (SELECT 1 FROM dbo.FactorItm WHERE factor_no = @id)
    BEGIN
        RAISERROR (N'فاکتور فاقد ردیف کالا می باشد', 16, 1)
        RETURN
    END
    DELETE FROM dbo.FactorKA WHERE factor_ID = @id
END
GO

-- Edit lock (btnEdit_Click): 1 granted to @UserID, 0 held by another user, 2 the document is
-- gone or its accounting voucher has been issued.
CREATE PROCEDURE dbo.mruSetEditFactor @F_Factor int, @UserID int
AS
BEGIN
    SET NOCOUNT ON
    DECLARE @u int, @s int
    IF NOT EXISTS (SELECT 1 FROM dbo.Factor WHERE ID = @F_Factor) RETURN 2
    SELECT @u = EditUser, @s = Sanad FROM dbo.Factor WHERE ID = @F_Factor
    IF @s IS NOT NULL RETURN 2
    IF @u IS NOT NULL AND @u <> @UserID RETURN 0
    UPDATE dbo.Factor SET EditUser = @UserID WHERE ID = @F_Factor
    RETURN 1
END
GO

-- Releases the edit lock of a user.
CREATE PROCEDURE dbo.ExitFromEditFactor @id int, @UserID int
AS
BEGIN
    SET NOCOUNT ON
    UPDATE dbo.Factor SET EditUser = NULL WHERE ID = @id AND EditUser = @UserID
END
GO

-- Deletes a document (btnDelete_Click) with its rows, additions and views; refused while
-- another user edits it or once its accounting voucher is issued.
CREATE PROCEDURE dbo.mruDeleteFactor @Factor int, @user int
AS
BEGIN
    SET NOCOUNT ON
    DECLARE @sid varchar(10)
    IF EXISTS (SELECT 1 FROM dbo.Factor WHERE ID = @Factor AND EditUser IS NOT NULL AND EditUser <> @user)
    BEGIN
        RAISERROR (N'این فاکتور در حال ویرایش توسط کاربری دیگر می باشد', 16, 1)
        RETURN 0
    END
    IF EXISTS (SELECT 1 FROM dbo.Factor WHERE ID = @Factor AND Sanad IS NOT NULL)
    BEGIN
        RAISERROR (N'سند حسابداری این فاکتور صادر شده است، امکان حذف آن وجود ندارد', 16, 1)
        RETURN 0
    END
    DELETE FROM dbo.FactorKA WHERE factor_ID = @Factor
    DELETE FROM dbo.FactorItm WHERE factor_no = @Factor
    DELETE FROM dbo.Factor WHERE ID = @Factor
    SET @sid = CAST(@Factor AS varchar(10))
    IF OBJECT_ID('dbo.F2X' + @sid) IS NOT NULL EXEC ('DROP VIEW dbo.F2X' + @sid)
    IF OBJECT_ID('dbo.F2' + @sid) IS NOT NULL EXEC ('DROP VIEW dbo.F2' + @sid)
    RETURN 1
END
GO

-- Accounts and description layout of an invoice's voucher (btnSanad_Click): table 0 the goods
-- account of each kind (CLC<kind>, from the warehouse's account @Acc1), table 1 the description
-- layout, tables 2, 3 and 4 the discount, levy and VAT accounts.
CREATE PROCEDURE dbo.SP_GetSanadCalc @Acc1 nvarchar(30), @kind int, @a nvarchar(10), @b nvarchar(10), @c nvarchar(10), @d nvarchar(10)
AS
BEGIN
    SET NOCOUNT ON
    SELECT @Acc1 AS CLC1, @Acc1 AS CLC2, @Acc1 AS CLC3, @Acc1 AS CLC4, @Acc1 AS CLC5, @Acc1 AS CLC6, @Acc1 AS CLC7,
           @Acc1 AS CLC10, @Acc1 AS CLC12, @Acc1 AS CLC13, @Acc1 AS CLC14, @Acc1 AS CLC15, @Acc1 AS CLC16,
           ISNULL((SELECT Acc FROM dbo.SanadCalcAcc WHERE Noe = N'Etebar'), N'') AS Etebar,
           ISNULL((SELECT Acc FROM dbo.SanadCalcAcc WHERE Noe = N'Moeen'), N'') AS Moeen
    SELECT LoghzeshFarsi, MblghShrh, TxtShrh, NumberShrh, ShowForos, PercentShrh, NameAcc1Shrh, NameAcc2Shrh, NameAcc3Shrh, RahaNo
    FROM dbo.SanadCalcShrh
    SELECT Acc FROM dbo.SanadCalcAcc WHERE Noe = N'Kosorat'
    SELECT Acc FROM dbo.SanadCalcAcc WHERE Noe = N'Avarez'
    SELECT Acc FROM dbo.SanadCalcAcc WHERE Noe = N'Maliat'
END
GO

-- Number of the accounting voucher of an invoice (btnSanad_Click, then the form writes the
-- voucher lines): the next voucher number times 10000 plus the first line number (1); marks
-- the invoice (@FactorKind is its ID) as having that voucher.
CREATE PROCEDURE dbo.expExportFactor
    @FactorKind int, @Acc1 nvarchar(30), @Date char(10), @Markaz nvarchar(20), @UserID int, @NOB int
AS
BEGIN
    SET NOCOUNT ON
    DECLARE @n int
    SELECT @n = ISNULL(MAX(Sanad), 0) + 1 FROM dbo.Factor
    UPDATE dbo.Factor SET Sanad = @n WHERE ID = @FactorKind
    RETURN @n * 10000 + 1
END
GO

-- Base rows: the main warehouse (proposed for new documents) and its account.
INSERT INTO dbo.Makhzan (anbar, acc3, acc4, acc5, MakhzanName, DefaultOption) VALUES (1, 1, 1, 1, N'انبار مرکزی', 1)
INSERT INTO dbo.Account (Acc, Sanadcode, Sanadname) VALUES (N'1-1-1-1', NULL, N'انبار مرکزی')
INSERT INTO dbo.TBL_SaveID (CompanyName) VALUES (N'')
INSERT INTO dbo.SanadCalcShrh (LoghzeshFarsi, TxtShrh) VALUES (N'', N'بابت فاکتور شماره ')
GO
