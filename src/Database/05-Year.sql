-- The year database of fiscal year 1405, daftar 1 (BaseDB.dbo.TBL_DaftarInfo.DBName). Start-up
-- only opens it (sysChoseYear opens DBYear on ConnString & 'YearDB14051'); the screens' tables,
-- views, procedures and functions are added by the 10-*.sql scripts, each beginning with
-- USE YearDB14051.

CREATE DATABASE YearDB14051
GO
USE YearDB14051
GO
