-- Base database of the program and the layout of its databases (T-SQL; run in order 01, 02, 03,
-- 05, 10-* by the SQL Server stand-in's --init, or by sqlcmd on a SQL Server).
--
-- Databases (all on the server named in bank.hum, beside the program):
--   BaseDB       the base database (this script). Forms_Library.Login opens its DBConnection on it,
--                which becomes clsGeneralModule.DBBase: users and their rights, fiscal years,
--                print settings, company, calendar notes.
--   BankDB       settings and menu, read from DBBase by three-part names:
--                BankDB.dbo.TblSysSetting (02-BankDB.sql), BankDB.dbo.VieUserOpMenu (03-BankDB-Menu.sql).
--   YearDB14051  the year database of fiscal year 1405, daftar 1 (05-Year.sql, then 10-*.sql).
--                A year database is named 'YearDB' + year + daftar code; TBL_DaftarInfo.DBName holds it.
--                sysChoseYear puts it in sysLogin.DBName and opens DBYear on ConnString & DBName.
--   DB_Staff     the payroll database (20-Payroll.sql): sysChoseYear also opens
--                clsGeneralModule.DBEMP on ConnString & 'DB_Staff'.
--
-- Connections: Login.connString (clsGeneralModule.ConnString) is
--   'Data Source=<Server>,<Port>;User ID=<User>;Password=<Password>;Initial Catalog='
-- built from bank.hum, so that ConnString & <database name> is a connection string; the base
-- connection is ConnString & 'BaseDB' (bank.hum: Database=BaseDB).
--
-- Print settings (Prn_Msg): SetPrnMsg takes five rows per user kind (Uch: 0 User, 1 MasterUser,
-- 2 MasterManager and Guest) of the company (ID between '<CompanyID>000' and '<CompanyID>999') in
-- this order: accounting (rowAcc), store (rowStr), cash/bank (rowCbn), services (rowCbnKh),
-- payroll (rowEMP). The clustered key (Uch, ID) gives that order. All five rows share the columns
-- every reader asks for by name. rowAcc is also read by ordinal: 40 (company name on the voucher),
-- 45/46 and 47/48 (flag and text pairs), 63 (manager's voucher layout); the columns at those
-- positions are Manager, Signer1, Signer1V, Signer2, Signer2V and MngSanad.
-- Not faked: rowStr(1835), rowStr(1847), rowStr(1868) (strFactor.RowsAndPickers.vb) would need 1869 columns; a
-- SQL Server table holds 1024 non-sparse columns, and SELECT * of a wide table returns its column
-- set instead of the sparse columns, so no result of SELECT * FROM Prn_Msg has them.
-- rowAcc(20530) (accSanad, through a constant) and rowStr(30612) are above the 4096 columns of any
-- result; they fail whatever the table holds.

CREATE DATABASE BaseDB
GO
USE BaseDB
GO

-- Users. Login checks UserName/Password here; the other columns are the rights it hands over.
-- U_Kind: 0 User, 1 MasterUser, 2 MasterManager, other values Guest.
CREATE TABLE dbo.sysUser (
    UserID int NOT NULL PRIMARY KEY,
    UserName nvarchar(50) NOT NULL UNIQUE,
    Password nvarchar(50) NOT NULL DEFAULT N'',
    user_full_name nvarchar(100) NOT NULL DEFAULT N'',
    IsAdministrator bit NOT NULL DEFAULT 0,
    U_Kind int NOT NULL DEFAULT 0,
    U_ADD bit NOT NULL DEFAULT 0,
    U_Edit bit NOT NULL DEFAULT 0,
    U_Del bit NOT NULL DEFAULT 0,
    U_List bit NOT NULL DEFAULT 0,
    U_Add_DB bit NOT NULL DEFAULT 0,
    U_Del_DB bit NOT NULL DEFAULT 0,
    U_TimeF nvarchar(10) NOT NULL DEFAULT N'',
    U_DateL nvarchar(10) NOT NULL DEFAULT N''
)
GO

-- The menu entries (BankDB.dbo.VieUserOpMenu.OpID) a user who is not an administrator may open
-- (Login.U_HGD).
CREATE TABLE dbo.sysUserAccess (
    UserID int NOT NULL,
    OpID int NOT NULL,
    PRIMARY KEY (UserID, OpID)
)
GO

-- Forms_Library.NoteBook: one note per user id (the administrator's is 0).
CREATE TABLE dbo.UserNote (
    UserID nvarchar(20) NOT NULL PRIMARY KEY,
    Note nvarchar(max) NOT NULL DEFAULT N''
)
GO

-- Forms_Library.frmSendMessage.
CREATE TABLE dbo.UserMessage (
    ToUser nvarchar(50) NOT NULL,
    MsgText nvarchar(max) NOT NULL,
    MsgDate datetime NOT NULL
)
GO

-- Company centre. Set_C_sabt reads sabt_no and Economy of the first row; sysChoseYear takes the
-- centre, company id and company name of the chosen year from here.
CREATE TABLE dbo.Markz (
    Code nvarchar(20) NOT NULL PRIMARY KEY,
    Name nvarchar(100) NOT NULL DEFAULT N'',
    CompanyID int NOT NULL,
    CompanyName nvarchar(100) NOT NULL DEFAULT N'',
    sabt_no nvarchar(50) NOT NULL DEFAULT N'',
    Economy nvarchar(50) NOT NULL DEFAULT N''
)
GO

-- Fiscal years: one row per year (SalMali) and daftar (Code) with its year database. sysChoseYear
-- lists them; strFactor reads the levy (GhabzGheymat) and tax (MandeAccGhabz) rates. Dates are
-- Persian 'yyyy/mm/dd'. Y_FirstSanad/Y_LastSanad: opening/closing voucher number, -1 for none;
-- Y_Flag: the year is closed.
CREATE TABLE dbo.TBL_DaftarInfo (
    Code nvarchar(10) NOT NULL,
    SalMali nvarchar(4) NOT NULL,
    DaftarName nvarchar(100) NOT NULL DEFAULT N'',
    DBName nvarchar(128) NOT NULL,
    DateF char(10) NOT NULL,
    DateE char(10) NOT NULL,
    MarkzCode nvarchar(20) NOT NULL,
    Y_FirstSanad int NOT NULL DEFAULT -1,
    Y_LastSanad int NOT NULL DEFAULT -1,
    Y_Flag bit NOT NULL DEFAULT 0,
    GhabzGheymat float NOT NULL DEFAULT 0,
    MandeAccGhabz float NOT NULL DEFAULT 0,
    PRIMARY KEY (Code, SalMali)
)
GO

-- GetDate reads "SELECT date FROM Backup"; Path is the backup folder. date stays NULL, so GetDate
-- takes the local date. (BACKUP is a reserved word of T-SQL: SQL Server refuses the program's
-- unbracketed "FROM Backup" and GetDate falls back to the local date there too.)
CREATE TABLE dbo.[Backup] (
    [date] datetime NULL,
    Path nvarchar(260) NOT NULL DEFAULT N''
)
GO

CREATE TABLE dbo.Prn_Msg (
    [ID] varchar(10) NOT NULL,
    [Uch] int NOT NULL,
    [ReapeatLine] bit NOT NULL DEFAULT 0,
    [Tip] bit NOT NULL DEFAULT 0,
    [cmsBuyCrd] bit NOT NULL DEFAULT 0,
    [cmsFindCrd] bit NOT NULL DEFAULT 0,
    [Acc_Des] nvarchar(20) NOT NULL DEFAULT N'',
    [PaktShode] nvarchar(50) NOT NULL DEFAULT N'',
    [acSanad] bit NOT NULL DEFAULT 0,
    [A_AddChek] bit NOT NULL DEFAULT 0,
    [COMPANY] bit NOT NULL DEFAULT 0,
    [DEFINE_B] bit NOT NULL DEFAULT 0,
    [DEFINE_B_TEXT] nvarchar(200) NOT NULL DEFAULT N'',
    [DEFINE_H] bit NOT NULL DEFAULT 0,
    [DEFINE_H_TEXT] nvarchar(200) NOT NULL DEFAULT N'',
    [F_CompanyName] bit NOT NULL DEFAULT 0,
    [F_Footer] bit NOT NULL DEFAULT 0,
    [F_HFooterS] nvarchar(200) NOT NULL DEFAULT N'',
    [F_HHeaderS] nvarchar(200) NOT NULL DEFAULT N'',
    [F_Header] bit NOT NULL DEFAULT 0,
    [SelectedCurrency] nvarchar(50) NOT NULL DEFAULT N'',
    [SelectedSubCurrency] nvarchar(50) NOT NULL DEFAULT N'',
    [ShowCompanyName] bit NOT NULL DEFAULT 0,
    [ShowCurrency] bit NOT NULL DEFAULT 0,
    [ShowHead] bit NOT NULL DEFAULT 0,
    [ShowSubCurrency] bit NOT NULL DEFAULT 0,
    [CappEName] nvarchar(200) NOT NULL DEFAULT N'',
    [CappLabel] nvarchar(200) NOT NULL DEFAULT N'',
    [EName] bit NOT NULL DEFAULT 0,
    [Label] bit NOT NULL DEFAULT 0,
    [8800009] bit NOT NULL DEFAULT 0,
    [8800017] bit NOT NULL DEFAULT 0,
    [Acc1] nvarchar(20) NOT NULL DEFAULT N'',
    [Attention] nvarchar(200) NOT NULL DEFAULT N'',
    [AvailableDriverName] bit NOT NULL DEFAULT 0,
    [AvailableForosh] bit NOT NULL DEFAULT 0,
    [AvailableInformation1] bit NOT NULL DEFAULT 0,
    [AvailableInformation2] bit NOT NULL DEFAULT 0,
    [AvailableLastForosh] bit NOT NULL DEFAULT 0,
    [AvailableLastKharid] bit NOT NULL DEFAULT 0,
    [Manager] bit NOT NULL DEFAULT 0,  -- ordinal 40
    [AvailableMojodi] bit NOT NULL DEFAULT 0,
    [AvailablePaymentInformation] bit NOT NULL DEFAULT 0,
    [AvailablePrice] bit NOT NULL DEFAULT 0,
    [AvailableTedad] bit NOT NULL DEFAULT 0,
    [Signer1] bit NOT NULL DEFAULT 0,  -- ordinal 45
    [Signer1V] nvarchar(200) NOT NULL DEFAULT N'',  -- ordinal 46
    [Signer2] bit NOT NULL DEFAULT 0,  -- ordinal 47
    [Signer2V] nvarchar(200) NOT NULL DEFAULT N'',  -- ordinal 48
    [AvailableVazn] bit NOT NULL DEFAULT 0,
    [BarCode] bit NOT NULL DEFAULT 0,
    [CaptionQr] bit NOT NULL DEFAULT 0,
    [CaptionQr1] nvarchar(200) NOT NULL DEFAULT N'',
    [CheckSerialBuy] bit NOT NULL DEFAULT 0,
    [ChkPrnFa] bit NOT NULL DEFAULT 0,
    [CustomerName] nvarchar(20) NOT NULL DEFAULT N'',
    [Dar_Attention] nvarchar(200) NOT NULL DEFAULT N'',
    [Date] bit NOT NULL DEFAULT 0,
    [EditCostByUser] bit NOT NULL DEFAULT 0,
    [EnDate] bit NOT NULL DEFAULT 0,
    [FaktorMotefaregeh] bit NOT NULL DEFAULT 0,
    [FocusGoTo] bit NOT NULL DEFAULT 0,
    [ForX-FK-Print] bit NOT NULL DEFAULT 0,
    [MngSanad] bit NOT NULL DEFAULT 0,  -- ordinal 63
    [Header] nvarchar(200) NOT NULL DEFAULT N'',
    [Header1] nvarchar(200) NOT NULL DEFAULT N'',
    [Header2] nvarchar(200) NOT NULL DEFAULT N'',
    [IFa] bit NOT NULL DEFAULT 0,
    [IsAddresPrn] bit NOT NULL DEFAULT 0,
    [IsArzActive] bit NOT NULL DEFAULT 0,
    [IsAutoPrint] bit NOT NULL DEFAULT 0,
    [IsCopyWrite] bit NOT NULL DEFAULT 0,
    [IsDate] bit NOT NULL DEFAULT 0,
    [IsEmail] bit NOT NULL DEFAULT 0,
    [IsFani] bit NOT NULL DEFAULT 0,
    [IsFax] bit NOT NULL DEFAULT 0,
    [IsMabActive] bit NOT NULL DEFAULT 0,
    [IsPrintQty] bit NOT NULL DEFAULT 0,
    [KiloGram] bit NOT NULL DEFAULT 0,
    [MESSAGE_B] bit NOT NULL DEFAULT 0,
    [MabDAr] bit NOT NULL DEFAULT 0,
    [Mab_Factor] bit NOT NULL DEFAULT 0,
    [Mavared_Mokhtalet] bit NOT NULL DEFAULT 0,
    [MoavenBarname()] bit NOT NULL DEFAULT 0,
    [Mosha] bit NOT NULL DEFAULT 0,
    [MovaghatBar] bit NOT NULL DEFAULT 0,
    [Note] nvarchar(200) NOT NULL DEFAULT N'',
    [OtherRight] nvarchar(200) NOT NULL DEFAULT N'',
    [PRINT_DATE] bit NOT NULL DEFAULT 0,
    [PinSize] int NOT NULL DEFAULT 0,
    [Print] bit NOT NULL DEFAULT 0,
    [PrintDirect] bit NOT NULL DEFAULT 0,
    [PrintMoeen] bit NOT NULL DEFAULT 0,
    [ShowAttention] bit NOT NULL DEFAULT 0,
    [ShowCompany] bit NOT NULL DEFAULT 0,
    [ShowDateTime] bit NOT NULL DEFAULT 0,
    [ShowMachine] bit NOT NULL DEFAULT 0,
    [ShowNote] bit NOT NULL DEFAULT 0,
    [ShowSanadDate] bit NOT NULL DEFAULT 0,
    [StrBarname] bit NOT NULL DEFAULT 0,
    [StrExtraInfo] nvarchar(200) NOT NULL DEFAULT N'',
    [StrFromDate] bit NOT NULL DEFAULT 0,
    [StrNameSherkat] bit NOT NULL DEFAULT 0,
    [StrTanzimKonandeFa] bit NOT NULL DEFAULT 0,
    [StrTanzimKonandeVa] nvarchar(200) NOT NULL DEFAULT N'',
    [StrTarikhTanzimFa] bit NOT NULL DEFAULT 0,
    [StrTarikhTanzimVa] nvarchar(200) NOT NULL DEFAULT N'',
    [StrVahed] nvarchar(200) NOT NULL DEFAULT N'',
    [StrVahedFa] nvarchar(200) NOT NULL DEFAULT N'',
    [Tedad_Mavad] nvarchar(200) NOT NULL DEFAULT N'',
    [Time] bit NOT NULL DEFAULT 0,
    [Title] nvarchar(200) NOT NULL DEFAULT N'',
    [TitleDown] nvarchar(200) NOT NULL DEFAULT N'',
    [TmOtherDesign] bit NOT NULL DEFAULT 0,
    [Tozihat] bit NOT NULL DEFAULT 0,
    [cbnQabz] bit NOT NULL DEFAULT 0,
    [isStandard] bit NOT NULL DEFAULT 0,
    [kala_num] bit NOT NULL DEFAULT 0,
    [msg_kala] bit NOT NULL DEFAULT 0,
    [open_ask] bit NOT NULL DEFAULT 0,
    [printall] bit NOT NULL DEFAULT 0,
    [showTarikh] bit NOT NULL DEFAULT 0,
    [view_tafzili] bit NOT NULL DEFAULT 0,
    [ChapBaHead] bit NOT NULL DEFAULT 0,
    [C_Mab] bit NOT NULL DEFAULT 0,
    [TedadArz] bit NOT NULL DEFAULT 0,
    [RialYaArz] bit NOT NULL DEFAULT 0,
    [keyboardlang] bit NOT NULL DEFAULT 0,
    PRIMARY KEY CLUSTERED (Uch, ID)
)
GO

-- One-row switches: show the document number in the voucher description, and editing of posted
-- vouchers.
CREATE TABLE dbo.Config (AccAK bit NOT NULL DEFAULT 0)
GO
CREATE TABLE dbo.accParam (serialNo_Managed bit NOT NULL DEFAULT 0)
GO
CREATE TABLE dbo.tblAccTanzim (acAKNo bit NOT NULL DEFAULT 0)
GO
CREATE TABLE dbo.sysconfig (EditingAccSanad bit NOT NULL DEFAULT 0)
GO

-- Currencies (dlgAccArz) and the base currency (strFactor).
CREATE TABLE dbo.ArzType (
    ID int NOT NULL PRIMARY KEY,
    Name nvarchar(50) NOT NULL,
    Symbol nvarchar(10) NOT NULL DEFAULT N'',
    Equal float NOT NULL DEFAULT 1
)
GO
CREATE TABLE dbo.ArzBase (
    Arz nvarchar(50) NOT NULL,
    ArzSymbol nvarchar(10) NOT NULL DEFAULT N'',
    ArzFaktor float NOT NULL DEFAULT 1,
    Shamel int NOT NULL DEFAULT 0
)
GO

-- Places / cost centres (misTarazPrsn).
CREATE TABLE dbo.Mehal (
    mehal_Id int NOT NULL PRIMARY KEY,
    Code nvarchar(20) NOT NULL,
    Name1 nvarchar(100) NOT NULL DEFAULT N'',
    Is_Active bit NOT NULL DEFAULT 1
)
GO

-- Calendar notes (clsCalendar.GetMsg): LET0003 gives a Persian date its calendar id, LET0005 holds
-- the occasions of that id, found by the day ('mm/dd') inside SHS0005.
CREATE TABLE dbo.LET0003 (
    ID_SMM int NOT NULL,
    SHS0001 char(10) NOT NULL
)
GO
CREATE TABLE dbo.LET0005 (
    ID_SMM int NOT NULL,
    SHS0005 nvarchar(200) NOT NULL,
    GRG0005 nvarchar(20) NOT NULL DEFAULT N''
)
GO

-- Base rows: the administrator and a plain user (passwords as shipped, to be changed from the
-- menu), the company centre, fiscal year 1405, one row of each switch table, the print settings.
INSERT INTO dbo.sysUser (UserID, UserName, Password, user_full_name, IsAdministrator, U_Kind, U_ADD, U_Edit, U_Del, U_List, U_Add_DB, U_Del_DB)
VALUES (1, N'admin', N'admin', N'مدیر سیستم', 1, 2, 1, 1, 1, 1, 1, 1)
INSERT INTO dbo.sysUser (UserID, UserName, Password, user_full_name, IsAdministrator, U_Kind, U_ADD, U_Edit, U_Del, U_List, U_Add_DB, U_Del_DB)
VALUES (2, N'user', N'user', N'کاربر', 0, 0, 1, 1, 0, 1, 0, 0)

INSERT INTO dbo.Markz (Code, Name, CompanyID, CompanyName) VALUES (N'1', N'مرکز اصلی', 1, N'شرکت')

INSERT INTO dbo.TBL_DaftarInfo (Code, SalMali, DaftarName, DBName, DateF, DateE, MarkzCode)
VALUES (N'1', N'1405', N'دفتر مرکزی', N'YearDB14051', '1405/01/01', '1405/12/29', N'1')

INSERT INTO dbo.[Backup] (Path) VALUES (N'')
INSERT INTO dbo.Config (AccAK) VALUES (0)
INSERT INTO dbo.accParam (serialNo_Managed) VALUES (0)
INSERT INTO dbo.tblAccTanzim (acAKNo) VALUES (0)
INSERT INTO dbo.sysconfig (EditingAccSanad) VALUES (0)

INSERT INTO dbo.Prn_Msg (ID, Uch) VALUES ('1001', 0)
INSERT INTO dbo.Prn_Msg (ID, Uch) VALUES ('1002', 0)
INSERT INTO dbo.Prn_Msg (ID, Uch) VALUES ('1003', 0)
INSERT INTO dbo.Prn_Msg (ID, Uch) VALUES ('1004', 0)
INSERT INTO dbo.Prn_Msg (ID, Uch) VALUES ('1005', 0)
INSERT INTO dbo.Prn_Msg (ID, Uch) VALUES ('1001', 1)
INSERT INTO dbo.Prn_Msg (ID, Uch) VALUES ('1002', 1)
INSERT INTO dbo.Prn_Msg (ID, Uch) VALUES ('1003', 1)
INSERT INTO dbo.Prn_Msg (ID, Uch) VALUES ('1004', 1)
INSERT INTO dbo.Prn_Msg (ID, Uch) VALUES ('1005', 1)
INSERT INTO dbo.Prn_Msg (ID, Uch) VALUES ('1001', 2)
INSERT INTO dbo.Prn_Msg (ID, Uch) VALUES ('1002', 2)
INSERT INTO dbo.Prn_Msg (ID, Uch) VALUES ('1003', 2)
INSERT INTO dbo.Prn_Msg (ID, Uch) VALUES ('1004', 2)
INSERT INTO dbo.Prn_Msg (ID, Uch) VALUES ('1005', 2)
GO
