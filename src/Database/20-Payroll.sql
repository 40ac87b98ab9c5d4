-- Payroll database DB_Staff: clsGeneralModule.DBEMP. One payroll database serves every year;
-- sysChoseYear opens DBEMP on ConnString & 'DB_Staff' when it opens the first year database and
-- reads the active period (حقوق_و_دستمزد.GeneralModule.GetMonthYearActive/GetMonthYearIn).
CREATE DATABASE DB_Staff
GO
USE DB_Staff
GO

-- Payroll periods, one row a month. The active period is the latest one (YearNo, then MonthNo).
-- Months count from 0 (0 = فروردین): clsOpenEmp.DelHghMonth names month MonthEmpActive + 1 and
-- deletes the row Id = 'YearNo-MonthNo'; it refuses when only one period is left.
CREATE TABLE dbo.tblHghMon (
    Id nvarchar(7) NOT NULL PRIMARY KEY,
    YearNo int NOT NULL,
    MonthNo int NOT NULL
)
GO

-- Payslip items (اقلام فیش) of each year.
CREATE TABLE dbo.tblHghFile (
    YearNo int NOT NULL,
    Code int NOT NULL,
    Name nvarchar(50) NOT NULL DEFAULT N'',
    PRIMARY KEY (YearNo, Code)
)
GO

-- EXEC sp_tblHghFile <year + 1>, <year> (clsOpenEmp.ExportFiled, in the caller's transaction):
-- copies the payslip items of a year to the next. A second copy into the same year breaks the key
-- (error 2627), which the caller reports as already copied.
CREATE PROCEDURE dbo.sp_tblHghFile @NewYear int, @OldYear int
AS
INSERT INTO dbo.tblHghFile (YearNo, Code, Name)
SELECT @NewYear, Code, Name FROM dbo.tblHghFile WHERE YearNo = @OldYear
GO

-- The first period: فروردین 1405, the first month of the year database YearDB14051.
INSERT INTO dbo.tblHghMon (Id, YearNo, MonthNo) VALUES (N'1405-0', 1405, 0)
GO
