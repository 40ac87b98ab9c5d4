-- Management reports: the ledger of a person, an account or a goods over a period
-- (misPrsnKalaPriod), the balances of the person groups and their persons (misGrpHsbPrsn) and the
-- trial balance of persons (misTarazPrsn).
--
-- The reports read what the documents write: invoices (Factor, FactorItm: 07-strFactor.sql),
-- receipts and payments (Daryaft: 10-cbnDP.sql), services (Khadamat: 10-cbnKhadamat.sql) and
-- accounting vouchers (Sanad, SanadMovaghat: 10-accSanad.sql). This script reads those tables, so
-- it runs after them (its views need them on a SQL Server).
--
-- A person is a code shared by the documents: the invoice's party (Factor.acc_2,
-- Account.Sanadcode), the customer of receipts and services (Daryaft.Acc_Moshtari,
-- Khadamat.Kh_Moshtari, Customer.Cus_Code) and the detail account of a voucher line
-- (SanadMovaghat.Tafsili). V_PrsnGardesh gives one row per document a person takes part in, debit
-- (Bed: the person owes) or credit (Bes). Dates are Persian 'yyyy/mm/dd' text.
USE YearDB14051
GO

-- Persons: code and name from every table that names them (the first name found).
CREATE VIEW dbo.V_AccPrsnM AS
SELECT P.code, MIN(P.name) AS name
FROM (SELECT Cus_Code AS code, Cus_Name AS name FROM dbo.Customer
      UNION ALL SELECT Sanadcode, Sanadname FROM dbo.Account WHERE Sanadcode IS NOT NULL) P
GROUP BY P.code
GO

-- The persons misPrsnKalaPriod looks a typed code up in (ValidC = 0: in use).
CREATE VIEW dbo.Tbl_CbtPrsn AS
SELECT code AS PrsnId, name AS PrsnName, 0 AS ValidC FROM dbo.V_AccPrsnM
GO

-- Person groups (misGrpHsbPrsn, the group picker dlgAccMenuCode.GrpMoshtari) and the group of each
-- person (group1; a person in no group has none).
CREATE TABLE dbo.accGroupPrsn (
    code nvarchar(20) NOT NULL PRIMARY KEY,
    name nvarchar(100) NOT NULL DEFAULT N''
)
GO
CREATE TABLE dbo.accPrsnGroup (
    code nvarchar(20) NOT NULL PRIMARY KEY,
    group1 nvarchar(20) NOT NULL
)
GO
CREATE VIEW dbo.accPrsn AS
SELECT P.code, P.name, G.group1
FROM dbo.V_AccPrsnM P LEFT JOIN dbo.accPrsnGroup G ON G.code = P.code
GO

-- The documents of the persons, one row each. TypeF names the form that opens the document
-- (misPrsnKalaPriod.btnOK): Factor (F_F its ID, Factor its kind), Daryaft / Pardakht / Khadamat /
-- Sanad (S_No its number). Invoices: sales (10), consignment sales (15) and purchase returns (14)
-- on the debit side, purchases (1) and sales returns (6) on the credit side. Receipts (kind 1) on
-- the credit side, payments (kind 2) on the debit side. Services on the debit side. Voucher lines
-- whose detail account (Tafsili) is the person, except the lines of a service's voucher (Kh_No),
-- whose document counts itself. Markaz: the centre; Anbar: the warehouse of an invoice; Ghatei:
-- 1 final (documents), the voucher's status for vouchers; Lnk: 3 a paid invoice or service, 0 an
-- open one; Ord orders the rows of one date.
CREATE VIEW dbo.V_PrsnGardesh AS
SELECT F.acc_2 AS PrsnId, F.tarikh AS Date, N'Factor' AS TypeF, 1 AS Ord, F.no AS S_No, F.ID AS F_F, F.kind AS Factor,
       CASE F.kind WHEN 10 THEN N'فاکتور فروش' WHEN 15 THEN N'فروش امانی' WHEN 14 THEN N'مرجوعی خرید'
                   WHEN 1 THEN N'فاکتور خرید' ELSE N'مرجوعی فروش' END AS Kind,
       CASE WHEN F.kol_tozihat <> N'' THEN F.kol_tozihat ELSE N'فاکتور شماره ' + CAST(F.no AS nvarchar(20)) END AS txt,
       CASE WHEN F.kind IN (10, 14, 15) THEN F.kol_mablagh ELSE 0 END AS Bed,
       CASE WHEN F.kind IN (1, 6) THEN F.kol_mablagh ELSE 0 END AS Bes,
       F.markaz AS Markaz, F.acc_1 AS Anbar, 1 AS Ghatei,
       CASE WHEN F.Shekayat IS NULL OR F.Shekayat = N'' THEN 0 ELSE 3 END AS Lnk
FROM dbo.Factor F
WHERE F.kind IN (1, 6, 10, 14, 15) AND F.acc_2 IS NOT NULL
UNION ALL
SELECT D.Acc_Moshtari, D.[Date], CASE D.kind WHEN 1 THEN N'Daryaft' ELSE N'Pardakht' END, 2, D.No, NULL, NULL,
       CASE D.kind WHEN 1 THEN N'دریافت' ELSE N'پرداخت' END,
       CASE D.kind WHEN 1 THEN N'دریافت شماره ' ELSE N'پرداخت شماره ' END + CAST(D.No AS nvarchar(20)),
       CASE D.kind WHEN 2 THEN D.Mablagh ELSE 0 END,
       CASE D.kind WHEN 1 THEN D.Mablagh ELSE 0 END,
       D.codeMarkaz, NULL, 1, 0
FROM dbo.Daryaft D
UNION ALL
SELECT K.Kh_Moshtari, K.Kh_Date, N'Khadamat', 3, K.Kh_No, NULL, NULL, N'خدمات',
       CASE WHEN ISNULL(K.Kh_Shrh, N'') <> N'' THEN K.Kh_Shrh ELSE N'خدمات شماره ' + CAST(K.Kh_No AS nvarchar(20)) END,
       K.Kh_Sum, 0, K.Kh_Markaz, NULL, 1, CASE WHEN K.Kh_DP IS NULL THEN 0 ELSE 3 END
FROM dbo.Khadamat K
UNION ALL
SELECT L.Tafsili, S.[Date], N'Sanad', 4, S.NSanad, NULL, NULL, N'سند حسابداری', ISNULL(L.Shrh, N''),
       L.mabBed, L.mabBes, CAST(S.MarkazCode AS nvarchar(20)), NULL, S.Status, 0
FROM dbo.SanadMovaghat L JOIN dbo.Sanad S ON S.NSanad = L.S_Sanad
WHERE L.Tafsili IS NOT NULL AND L.Kh_No IS NULL
GO

-- Movements of the persons for the group balances (misGrpHsbPrsn): prsnDistMoeen is the person.
CREATE VIEW dbo.accTafzil AS
SELECT G.PrsnId AS prsnDistMoeen, G.Date AS datey, G.Bed AS bed, G.Bes AS bes FROM dbo.V_PrsnGardesh G
GO

-- Trial balance of persons (misTarazPrsn): one row per movement of a person, which the screen
-- filters by person (حساب_تفضیلی), centre (مکان_عملیات), date (تاریخ: 'yymmdd', as its
-- six-character date boxes take it) and status (قطعیت: 1 final) and sums per person. @Anbar
-- (null: all) keeps the rows of that warehouse and the rows that have none.
CREATE FUNCTION dbo.fnTrazPrsnAna (@Anbar nvarchar(30))
RETURNS TABLE
AS
RETURN (
    SELECT G.PrsnId AS code, P.name AS Name, G.Bed, G.Bes,
           G.PrsnId AS [حساب_تفضیلی], G.Markaz AS [مکان_عملیات],
           SUBSTRING(G.Date, 3, 2) + SUBSTRING(G.Date, 6, 2) + SUBSTRING(G.Date, 9, 2) AS [تاریخ],
           G.Ghatei AS [قطعیت]
    FROM dbo.V_PrsnGardesh G JOIN dbo.V_AccPrsnM P ON P.code = G.PrsnId
    WHERE @Anbar IS NULL OR G.Anbar IS NULL OR G.Anbar = @Anbar
)
GO

-- Ledger of a person (misPrsnKalaPriod, person mode): Exec misPrsnPriod '<to>','<from>',
-- '<person>',<1: open with the balance brought forward>. An empty date leaves that end open. The
-- rows come in date order with their running balance (Mande, its side in isbed); the screen reads
-- them by the names of its code (Date, S_No, txt, Kind, Bed, Bes, Kala: the amount, Lnk, TypeF,
-- F_F, Factor, ch, Avg) and shows them by its grid's (radif, tarikh, shFact, nou, prnSharh, bed,
-- bes, mande, isbed, resMos).
CREATE PROCEDURE dbo.misPrsnPriod @to nvarchar(10), @from nvarchar(10), @code nvarchar(20), @open int
AS
BEGIN
    SET NOCOUNT ON
    DECLARE @L TABLE (n int IDENTITY(1,1), Date nvarchar(10), S_No int, Kind nvarchar(50), txt nvarchar(250),
                      Bed float, Bes float, Lnk int, TypeF nvarchar(10), F_F int, Factor int)
    IF @open = 1 AND ISNULL(@from, N'') <> N''
        INSERT INTO @L (Date, S_No, Kind, txt, Bed, Bes, Lnk, TypeF, F_F, Factor)
        SELECT @from, NULL, N'', N'نقل از قبل',
               CASE WHEN ISNULL(SUM(G.Bed - G.Bes), 0) > 0 THEN SUM(G.Bed - G.Bes) ELSE 0 END,
               CASE WHEN ISNULL(SUM(G.Bed - G.Bes), 0) < 0 THEN -SUM(G.Bed - G.Bes) ELSE 0 END,
               3, N'', NULL, NULL
        FROM dbo.V_PrsnGardesh G
        WHERE G.PrsnId = @code AND G.Date < @from
    INSERT INTO @L (Date, S_No, Kind, txt, Bed, Bes, Lnk, TypeF, F_F, Factor)
    SELECT G.Date, G.S_No, G.Kind, G.txt, G.Bed, G.Bes, G.Lnk, G.TypeF, G.F_F, G.Factor
    FROM dbo.V_PrsnGardesh G
    WHERE G.PrsnId = @code AND (ISNULL(@from, N'') = N'' OR G.Date >= @from) AND (ISNULL(@to, N'') = N'' OR G.Date <= @to)
    ORDER BY G.Date, G.Ord, G.S_No
    SELECT R.n AS radif, R.Date, R.Date AS tarikh, R.S_No, R.S_No AS shFact, R.Kind, R.Kind AS nou,
           R.txt, R.txt AS prnSharh, R.Bed, R.Bes, R.Bed + R.Bes AS Kala,
           ABS(R.Run) AS Mande, CASE WHEN R.Run > 0 THEN N'بد' WHEN R.Run < 0 THEN N'بس' ELSE N'-' END AS isbed,
           R.Lnk, R.TypeF, R.F_F, R.Factor, 0 AS ch, CAST(CASE WHEN R.Lnk >= 3 THEN 1 ELSE 0 END AS bit) AS resMos,
           CAST(0 AS float) AS Avg, @code AS HsbCollectionId
    FROM (SELECT L.*, (SELECT SUM(B.Bed - B.Bes) FROM @L B WHERE B.n <= L.n) AS Run FROM @L L) R
    ORDER BY R.n
END
GO

-- Accounts misPrsnKalaPriod takes in account mode (it accepts the codes under 107).
CREATE VIEW dbo.Tbl_GrpAcc AS
SELECT ACC_CODE AS AccId, ACC_TITLE AS AccTitle FROM dbo.Account
GO

-- Voucher lines by account: the accounting vouchers (SanadMovaghat, TypeF Sanad, S_No the
-- voucher) and the vouchers of receipts and payments (DoreSanad, TypeF Daryaft / Pardakht, S_No
-- the document). Ord, S_No and Radif order the lines of one date.
CREATE VIEW dbo.V_HesabRows AS
SELECT L.Acc AS HsbCollectionId, S.[Date] AS HsbDate, 1 AS Ord, S.NSanad AS S_No, L.Radif, N'Sanad' AS TypeF,
       N'سند حسابداری' AS Kind, ISNULL(L.Shrh, N'') AS txt, L.mabBed AS Bed, L.mabBes AS Bes
FROM dbo.SanadMovaghat L JOIN dbo.Sanad S ON S.NSanad = L.S_Sanad
UNION ALL
SELECT D.acc, A.[Date], 2, A.P_No, D.radif, CASE A.kind WHEN 1 THEN N'Daryaft' ELSE N'Pardakht' END,
       CASE A.kind WHEN 1 THEN N'سند دریافت' ELSE N'سند پرداخت' END, D.shrh, D.mabBed, D.mabBes
FROM dbo.DoreSanad D JOIN dbo.Accsanad A ON A.s_sanad = D.s_sanad
GO

-- Ledger of an account (misPrsnKalaPriod, account mode: "Select … From Tbl_Hesab A inner join
-- Tbl_PrtyRelation B …", the account in HsbCollectionId, the date in HsbDate): the voucher lines
-- under the screen's names (as misPrsnPriod gives them), Mande the account's balance after the
-- line (its side in isbed).
CREATE VIEW dbo.Tbl_Hesab AS
SELECT R.HsbCollectionId, R.HsbDate, R.HsbDate AS Date, R.HsbDate AS tarikh, R.S_No, R.S_No AS shFact,
       R.Kind, R.Kind AS nou, R.txt, R.txt AS prnSharh, R.Bed, R.Bes, R.Bed + R.Bes AS Kala,
       ABS(R.Run) AS Mande, CASE WHEN R.Run > 0 THEN N'بد' WHEN R.Run < 0 THEN N'بس' ELSE N'-' END AS isbed,
       0 AS Lnk, R.TypeF, CAST(NULL AS int) AS F_F, CAST(NULL AS int) AS Factor, 0 AS ch, CAST(0 AS bit) AS resMos, CAST(0 AS float) AS Avg
FROM (SELECT V.*, (SELECT SUM(B.Bed - B.Bes) FROM dbo.V_HesabRows B
                   WHERE B.HsbCollectionId = V.HsbCollectionId
                     AND (B.HsbDate < V.HsbDate OR (B.HsbDate = V.HsbDate AND (B.Ord < V.Ord OR (B.Ord = V.Ord
                          AND (B.S_No < V.S_No OR (B.S_No = V.S_No AND B.Radif <= V.Radif))))))) AS Run
      FROM dbo.V_HesabRows V) R
GO

-- The accounts that have voucher lines (the join of the account ledger).
CREATE VIEW dbo.Tbl_PrtyRelation AS
SELECT DISTINCT HsbCollectionId FROM dbo.V_HesabRows
GO

-- Warehouses as the warehouse pickers list them (dlgAccMenuCode.Anbar, misTarazPrsn): the code
-- an invoice names its warehouse by (Factor.acc_1, 'acc3-acc4-acc5-anbar').
CREATE VIEW dbo.Accounts_Profile AS
SELECT CAST(acc3 AS varchar(50)) + '-' + CAST(acc4 AS varchar(50)) + '-' + CAST(acc5 AS varchar(50)) + '-' + CAST(anbar AS varchar(50)) AS Code,
       MakhzanName AS Name, anbar AS Kol
FROM dbo.Makhzan
GO
CREATE VIEW dbo.Accounts_Descriptions AS
SELECT anbar AS Kol, CAST(1 AS bit) AS IsActive FROM dbo.Makhzan
GO

-- Goods as misPrsnKalaPriod looks a typed code up.
CREATE VIEW dbo.Tbl_CbtKala AS
SELECT CAST(Code AS nvarchar(30)) AS Id, KNAME AS Name FROM dbo.Kala
GO

-- Kardex of a goods (misPrsnKalaPriod, goods mode): Exec misKalaPriod '<warehouse or empty>',
-- '<goods>','<from>','<to>','<start of the year>'. The rows of the documents that move stock
-- (receipts: Mahmooleh quantity at Price; issues: Mghdar at Msrf), in date order, after the
-- balance brought forward when a start date is given (its quantity counts in Avg only); Avg is
-- the running quantity and Mande the running value. VNum/VMab, SNum/SMab and MNum/MMab are the
-- same figures under the grid's names; C6 takes the row number the screen writes.
CREATE PROCEDURE dbo.misKalaPriod @anbar nvarchar(30), @code nvarchar(30), @from nvarchar(10), @to nvarchar(10), @dateF nvarchar(10)
AS
BEGIN
    SET NOCOUNT ON
    DECLARE @L TABLE (n int IDENTITY(1,1), Date nvarchar(10), S_No int, Kind nvarchar(50), F_F int, Factor int,
                      Anbar nvarchar(30), Party nvarchar(30), Vahed nvarchar(30), txt nvarchar(250),
                      Op float, InQ float, InP float, OutQ float, OutP float, Val float)
    IF ISNULL(@from, N'') <> N''
        INSERT INTO @L (Date, S_No, Kind, F_F, Factor, Anbar, Party, Vahed, txt, Op, InQ, InP, OutQ, OutP, Val)
        SELECT @from, NULL, N'', NULL, NULL, @anbar, NULL, NULL, N'نقل از قبل',
               ISNULL(SUM(dbo.KindSign(F.kind) * I.tedad), 0), 0, 0, 0, 0,
               ISNULL(SUM(dbo.KindSign(F.kind) * I.mablagh_total), 0)
        FROM dbo.FactorItm I JOIN dbo.Factor F ON F.ID = I.factor_no
        WHERE I.shenase_kala = @code AND (ISNULL(@anbar, N'') = N'' OR F.acc_1 = @anbar) AND F.tarikh < @from
    INSERT INTO @L (Date, S_No, Kind, F_F, Factor, Anbar, Party, Vahed, txt, Op, InQ, InP, OutQ, OutP, Val)
    SELECT F.tarikh, F.no, CASE F.kind WHEN 1 THEN N'فاکتور خرید' WHEN 2 THEN N'رسید انتقالی' WHEN 3 THEN N'تعدیل اضافه'
                               WHEN 4 THEN N'قبض برگشت' WHEN 5 THEN N'ورود تولید' WHEN 6 THEN N'مرجوعی فروش'
                               WHEN 7 THEN N'رسید انبار' WHEN 10 THEN N'فاکتور فروش' WHEN 12 THEN N'تعدیل کسر'
                               WHEN 13 THEN N'مصرف کالا' WHEN 14 THEN N'مرجوعی خرید' WHEN 15 THEN N'فروش امانی'
                               ELSE N'حواله انبار' END,
           F.ID, F.kind, F.acc_1, F.acc_2, I.vahed_lbl, ISNULL(I.tozihat, F.kol_tozihat), 0,
           CASE WHEN dbo.KindSign(F.kind) > 0 THEN I.tedad ELSE 0 END, CASE WHEN dbo.KindSign(F.kind) > 0 THEN I.mablagh ELSE 0 END,
           CASE WHEN dbo.KindSign(F.kind) < 0 THEN I.tedad ELSE 0 END, CASE WHEN dbo.KindSign(F.kind) < 0 THEN I.mablagh ELSE 0 END,
           dbo.KindSign(F.kind) * I.mablagh_total
    FROM dbo.FactorItm I JOIN dbo.Factor F ON F.ID = I.factor_no
    WHERE I.shenase_kala = @code AND dbo.KindSign(F.kind) <> 0 AND (ISNULL(@anbar, N'') = N'' OR F.acc_1 = @anbar)
      AND (ISNULL(@from, N'') = N'' OR F.tarikh >= @from) AND (ISNULL(@to, N'') = N'' OR F.tarikh <= @to)
    ORDER BY F.tarikh, F.ID, I.row_no
    SELECT R.n AS radif, 0 AS C6, R.Date, R.Date AS tarikh, R.S_No, R.S_No AS shFact, R.Kind, R.Kind AS nou, R.txt, R.txt AS prnSharh,
           ISNULL(K.KNAME, N'') AS Kala, ISNULL(K.KNAME, N'') AS NameKala, @code AS RefKala, R.Anbar AS CbtKala, R.Vahed,
           R.InQ AS Mahmooleh, R.InP AS Price, R.OutQ AS Mghdar, R.OutP AS Msrf,
           R.InQ AS VNum, R.InQ * R.InP AS VMab, R.OutQ AS SNum, R.OutQ * R.OutP AS SMab,
           R.RunQ AS Avg, R.RunQ AS MNum, R.RunV AS Mande, R.RunV AS MMab,
           CASE WHEN R.F_F IS NULL THEN N'' ELSE N'Factor' END AS TypeF, R.F_F, R.Factor, 0 AS Lnk, 0 AS ch, R.Party AS HsbCollectionId
    FROM (SELECT L.*, (SELECT SUM(B.Op + B.InQ - B.OutQ) FROM @L B WHERE B.n <= L.n) AS RunQ,
                      (SELECT SUM(B.Val) FROM @L B WHERE B.n <= L.n) AS RunV FROM @L L) R
    LEFT JOIN dbo.Kala K ON CAST(K.Code AS nvarchar(30)) = @code
    ORDER BY R.n
END
GO

-- The warehouse database HB, which misPrsnKalaPriod reads a warehouse code's title (Kol) and the
-- code it filters by (Moeen, the invoices' warehouse code) from; the warehouse of 07-strFactor.sql
-- under a two-digit code, as the screen's warehouse box takes it.
CREATE DATABASE HB
GO
USE HB
GO
CREATE TABLE dbo.Anbar (
    Code nvarchar(30) NOT NULL PRIMARY KEY,
    Kol nvarchar(100) NOT NULL DEFAULT N'',
    Moeen nvarchar(30) NOT NULL,
    Tafzili1 nvarchar(30) NOT NULL DEFAULT N'',
    Tafzili2 nvarchar(30) NOT NULL DEFAULT N''
)
GO
INSERT INTO dbo.Anbar (Code, Kol, Moeen) VALUES (N'01', N'انبار مرکزی', N'1-1-1-1')
GO

-- The places (centres) misTarazPrsn filters by: the centre of 01-Base.sql, whose code the
-- documents carry.
USE BaseDB
GO
INSERT INTO dbo.Mehal (mehal_Id, Code, Name1, Is_Active) VALUES (1, N'1', N'مرکز اصلی', 1)
GO
