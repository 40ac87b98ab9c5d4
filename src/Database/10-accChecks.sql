-- Received cheques: the cheque list (accChecksShow, "چک های دریافتی"), its details dialog
-- (مالی.accCheck, which adds and edits a cheque when the list opens it) and the cheque picker
-- (dlgAccMenuCheck, opened by cbnDP and cbnEnteghal to spend a received cheque).
-- A received cheque is a row of Mab_Account of kind 104 (Kind). The list reads it with the query
-- of accChecksShow.resx (SqlSelectCommand1), the picker with its own outer joins to Customer
-- (10-cbnKhadamat.sql), Kind and Arz; aselISANADDelete deletes one.
USE YearDB14051
GO

-- Kinds of the amount rows (Gen_Des: the kind's name, the list's "نوع سند").
CREATE TABLE dbo.Kind (
    kind_code int NOT NULL PRIMARY KEY,
    Gen_Des nvarchar(50) NOT NULL DEFAULT N''
)
GO
INSERT INTO dbo.Kind (kind_code, Gen_Des) VALUES (104, N'چک دریافتی')
GO

-- Currencies a cheque may be in: symbol, name and rate.
CREATE TABLE dbo.Arz (
    arz_code int NOT NULL PRIMARY KEY,
    Arz_symbol nvarchar(10) NOT NULL DEFAULT N'',
    Arz_type nvarchar(50) NOT NULL DEFAULT N'',
    Arz_Equal float NOT NULL DEFAULT 0
)
GO

-- Cheques. Acc_Code the cheque number, Acc_Date its date, Mab_Code its amount, Bnk_Shobe the bank
-- and branch, Acc_kind its state (0..9, as accCheck.cmbKindC lists them), Acc_Name the title (the
-- list's "علامت تجاری"), cus_code the account it came from (Customer.Cus_Code), arz_code / Arz_Mab
-- its currency and currency amount, NoJary the current account number, Serial its serial number.
CREATE TABLE dbo.Mab_Account (
    Acc_Code nvarchar(20) NOT NULL PRIMARY KEY,
    kind_code int NOT NULL DEFAULT 104,
    Acc_Date char(10) NULL,
    Mab_Code float NOT NULL DEFAULT 0,
    Bnk_Shobe nvarchar(100) NULL,
    Acc_kind int NULL,
    Acc_Name nvarchar(100) NULL,
    cus_code nvarchar(20) NULL,
    arz_code int NULL,
    Arz_Mab float NULL,
    NoJary nvarchar(30) NULL,
    Serial nvarchar(30) NULL
)
GO

-- The documents that use a received cheque (DocKind: the screen, DocNo: its number). A cheque
-- named here can't be deleted (error 547, "in use").
CREATE TABLE dbo.Mab_Account_Use (
    Acc_Code nvarchar(20) NOT NULL CONSTRAINT FK_Mab_Account_Use REFERENCES dbo.Mab_Account (Acc_Code),
    DocKind nvarchar(20) NOT NULL,
    DocNo int NOT NULL
)
GO

-- aselISANADDelete (accChecksShow.cmdDelCheck): deletes received cheque @nSanadNo.
CREATE PROCEDURE dbo.aselISANADDelete @nSanadNo bigint
AS
    DELETE FROM dbo.Mab_Account WHERE kind_code = 104 AND Acc_Code = CAST(@nSanadNo AS nvarchar(20))
GO
