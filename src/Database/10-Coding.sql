-- Account headings and instalment names of the year database: the tables whose names
-- clsGeneralModule.ConvertAr2Fa (menu "تبديل اعداد به فارسي") rewrites with the Persian ی/ک in place
-- of the Arabic ي/ك. Kol, Moein, Tafsil: general, subsidiary and detail headings, code Id (up to
-- LenOfCode.Len = 8 characters), name Fam. Ghest: instalments, name GhestN; its Id is text, since
-- the fix compares it with a quoted value.
USE YearDB14051
GO
CREATE TABLE dbo.Kol (
    Id nvarchar(8) NOT NULL PRIMARY KEY,
    Fam nvarchar(100) NOT NULL DEFAULT N''
)
GO
CREATE TABLE dbo.Moein (
    Id nvarchar(8) NOT NULL PRIMARY KEY,
    Fam nvarchar(100) NOT NULL DEFAULT N''
)
GO
CREATE TABLE dbo.Tafsil (
    Id nvarchar(8) NOT NULL PRIMARY KEY,
    Fam nvarchar(100) NOT NULL DEFAULT N''
)
GO
CREATE TABLE dbo.Ghest (
    Id nvarchar(20) NOT NULL PRIMARY KEY,
    GhestN nvarchar(100) NOT NULL DEFAULT N''
)
GO
