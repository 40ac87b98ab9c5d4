/*
 * Holds the program's shared state (static SQL connections, login, access, unit and print
 * settings) together with query, date, text and resource helpers that read it. Most helpers run
 * one scalar query on DBYear or DBBase, read the first row, convert it, and turn any failure into
 * a fallback such as 1, -1, 0, "0" or "". The connections must be opened, and sysLogin, sysAccess,
 * KindVahed and Prn_Msg filled, before the helpers that read them run. SetPrnMsg_default loads
 * default print rows and then calls SetPrnMsg so company rows replace them where they load.
 * IsNullText and its siblings build SQL literal text, and LiteralValue turns such literals back
 * into parameter values.
 */
namespace الماس
{
    using System;
    using System.Collections;
    using System.Data;
    using System.Data.SqlClient;
    using System.Diagnostics;
    using System.Drawing;
    using System.IO;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using Class_Library;


    /// <summary>
    /// The StandardModule attribute gives the class Visual Basic module behaviour, so VB callers
    /// can use its members without the class name. Every field, property and method is static, so
    /// no instance is ever created.
    /// </summary>
    [StandardModule]
    public sealed class clsGeneralModule
    {
        /// <summary>
        /// AccessedThroughProperty ties this backing field to the frmMain property below. The field
        /// stays null until frmMain is assigned.
        /// </summary>
        [AccessedThroughProperty("frmMain")]
        private static sysMain _frmMain;

        // Variables that applications should be available over.
        public static SqlConnection DBBase;
        /// <summary>
        /// DBYear is created with no connection string. It must be configured and opened before the
        /// helpers that call ExecuteReader or ExecuteNonQuery on it run, because those calls need
        /// an open connection. SqlDataAdapter.Fill opens and closes a closed connection by itself.
        /// </summary>
        public static SqlConnection DBYear = new SqlConnection();
        /// <summary>
        /// Like DBYear, this starts as an unconfigured connection object.
        /// </summary>
        public static SqlConnection DBEMP = new SqlConnection();
        /// <summary>
        /// The three-argument Max appends a database name directly to this text and opens a new
        /// connection with the result. The text must therefore end at the point where a catalog
        /// name can follow.
        /// </summary>
        public static string ConnString;
        public static bool Tip = false;
        public static string ProgramID;
        public static string ProgramRegEdit;
        /// <summary>
        /// AccessToEditLastSanads takes the first ten characters of sysInfo.today and compares them
        /// as text. The value must therefore hold at least ten characters in zero-padded yyyy/mm/dd
        /// form.
        /// </summary>
        public static clsGeneralModule._sysInfo sysInfo;
        /// <summary>
        /// Of these permissions, only sysAccess.U_ADD is read in this class. It decides whether the
        /// Max overload taking Chr and User also runs its update command.
        /// </summary>
        public static clsGeneralModule._Access sysAccess;
        /// <summary>
        /// sysLogin.DBName is spliced into command text by Max and ExitFromReserv. Y_Flag and
        /// Y_LastSanad drive IsClosedYear, and IsAdministrator bypasses the date check in
        /// AccessToEditLastSanads.
        /// </summary>
        public static clsGeneralModule._Login sysLogin;
        /// <summary>
        /// KindVahed.K_Float is the number of decimal places used by SetMoneyNumeric. It must stay
        /// between 0 and 15, or Math.Round throws ArgumentOutOfRangeException. Its default of 0
        /// rounds money to whole numbers.
        /// </summary>
        public static clsGeneralModule._KindVahed KindVahed;
        /// <summary>
        /// Prn_Msg is filled by SetPrnMsg_default and SetPrnMsg. AccessToEditLastSanads indexes
        /// Prn_Msg.rowAcc without a try, so calling it before a row has been loaded throws a
        /// NullReferenceException.
        /// </summary>
        public static clsGeneralModule._Prn_Msg Prn_Msg;
        public static clsGeneralModule._Barcode barcode;
        public static string HelpURL;

        /// <summary>
        /// Three members share the value 2, so Enum.ToString or a debugger view of 2 may show any
        /// of lenKol, lenMon or LenGrp. Compare these members by value, not by name.
        /// </summary>
        public enum LenOfCode
        {
            lenKol = 2,
            lenMon = 2,
            LenTaf = 4,
            Len = 8,
            LenGrp = 2,
        }

        /// <summary>
        /// Stored in sysInfo.Registration. Because None is 0, a sysInfo that has not been filled
        /// reads as None.
        /// </summary>
        public enum RegStatus
        {
            None = 0,
            Temporary = 1,
            Server = 2,
            Client = 3,
        }

        /// <summary>
        /// When print settings are looked up, SetPrnMsg and SetPrnMsg_default replace Guest (3)
        /// with 2. Guests therefore get the rows stored under kind number 2, the same number as
        /// MasterManager.
        /// </summary>
        public enum UserKind
        {
            User = 0,
            MasterUser = 1,
            MasterManager = 2,
            Guest = 3,
        }

        /// <summary>
        /// Per-user permission flags, time and date limits, and a string array. A default instance
        /// has every flag false, so U_ADD is false until it is loaded.
        /// </summary>
        public struct _Access
        {
            public bool U_ADD;
            public bool U_Edit;
            public bool U_Del;
            public bool U_List;
            public bool U_Add_DB;
            public bool U_Del_DB;
            public string U_TimeE;
            public string U_TimeF;
            public string U_DateL;
            public string[] U_HGD;
        }

        /// <summary>
        /// Three start-and-length pairs held as shorts. No method in this class reads them.
        /// </summary>
        public struct _Barcode
        {
            public short CodeStart;
            public short CodeLen;
            public short VznStart;
            public short VznLen;
            public short MabStart;
            public short MabLen;
        }

        /// <summary>
        /// Unit and number settings. Only K_Float is read here, as the rounding precision in
        /// SetMoneyNumeric.
        /// </summary>
        public struct _KindVahed
        {
            public int K_RGHM;
            public int K_Vahed;
            public int K_Float;
            public int K_Forosh;
            public bool K_Auto;
        }

        /// <summary>
        /// Session data for the logged-in user, company and financial year, shared by every helper
        /// through sysLogin.
        /// </summary>
        public struct _Login
        {
            public string CompanyMali;
            public string CompanyWeb;
            public string CompanyKey;

            public string UserName;
            public string UserID;
            public string Password;
            public string MarkzCode;
            public string MarkzName;
            public string DaftarName;
            public string DaftarCode;
            public string CompanyName;
            public string Economy;
            /// <summary>
            /// Set_C_sabt fills sabt from the first column of its query and Economy from the
            /// second.
            /// </summary>
            public string sabt;
            public UserKind UserKind;
            /// <summary>
            /// Concatenated after "USE " in the command text built by the Chr-based Max overload
            /// and by ExitFromReserv.
            /// </summary>
            public string DBName;
            public string YearMali;
            public string DateE;
            public string DateF;
            /// <summary>
            /// When true, AccessToEditLastSanads grants edit access without checking any date.
            /// </summary>
            public bool IsAdministrator;
            public int Y_FirstSanad;
            /// <summary>
            /// IsClosedYear treats -1 as the only value meaning the year is still open; any other
            /// number, including 0, makes the year count as closed.
            /// </summary>
            public int Y_LastSanad;
            /// <summary>
            /// SetPrnMsg appends this number to its C_sabt filter when it loads company print
            /// settings.
            /// </summary>
            public int CompanyID;
            /// <summary>
            /// Checked first by IsClosedYear; true blocks changes whatever Y_LastSanad holds.
            /// </summary>
            public bool Y_Flag;
        }

        /// <summary>
        /// Print settings cached in memory. The five rows are assigned from one result table by
        /// SetPrnMsg_default and SetPrnMsg, and a field that fails to load keeps its earlier value.
        /// </summary>
        public struct _Prn_Msg
        {
            /// <summary>
            /// Read from the accRepeatLine column of the first loaded row. If that read fails, the
            /// field keeps its previous value.
            /// </summary>
            public bool accRepeatLine;
            public DataRow rowAcc;
            public DataRow rowStr;
            public DataRow rowCbn;
            public DataRow rowCbnKh;
            public DataRow rowEMP;
        }

        /// <summary>
        /// General system information shared by the helpers.
        /// </summary>
        public struct _sysInfo
        {
            public string CompanyName;
            public string today;
            public short inMonth;
            public string startPeriod;
            public string endPeriod;
            public string dataPath;
            /// <summary>
            /// SaveBackupPath updates this field only after its database update succeeds, so a
            /// failed save leaves the old value in memory.
            /// </summary>
            public string backupPath;
            public RegStatus Registration;
        }

        /// <summary>
        /// Only the setter carries MethodImplOptions.Synchronized. For a static member this locks
        /// on the class's Type object, so concurrent sets run one at a time while gets take no
        /// lock.
        /// </summary>
        [DebuggerNonUserCode]
        public static sysMain frmMain
        {
            get
            {
                return clsGeneralModule._frmMain;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                clsGeneralModule._frmMain = value;
            }
        }

        /// <summary>
        /// Returns the column's maximum plus one, read through an already open connection; a table
        /// whose largest value is 41 gives 42. An empty table yields a NULL maximum, and adding 1
        /// to DBNull throws, so it falls into the catch and returns 1. Any query or conversion
        /// error also returns 1.
        /// </summary>
        public static int Max(string ColumnName, string TableName, SqlConnection DB)
        {
            SqlDataReader dr = null;
            // ColumnName and TableName are inserted as raw SQL text. They must be valid column and
            // table expressions for this query.
            SqlCommand cmd = new SqlCommand("Select Max(" + ColumnName + ") From " + TableName, DB);
            int result;
            try
            {
                dr = cmd.ExecuteReader();
                // The return value of Read is not checked. An aggregate query without GROUP BY
                // returns exactly one row, so row 0 exists whenever the query succeeds.
                dr.Read();
                result = Conversions.ToInteger(Operators.AddObject(dr[0], 1));
            }
            catch (Exception exception1)
            {
                // SetProjectError and ClearProjectError set and then reset the Visual Basic Err
                // object, so callers that inspect Err see no error after the fallback value is
                // chosen.
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                result = 1;
                ProjectData.ClearProjectError();
            }
            finally
            {
                // dr is still null if ExecuteReader threw, and this check prevents a second
                // exception inside finally. Closing the reader frees the connection for the next
                // command, because a connection without MARS allows only one open reader.
                if (dr != null)
                {
                    dr.Close();
                }
            }

            return result;
        }

        /// <summary>
        /// Builds the next number from two result sets. The first holds the column's maximum, and a
        /// NULL there counts as 0. The second holds a value compared against it. With a first value
        /// of 10: a second value of 12 gives 13, a second value of 7 gives 11, and an empty second
        /// value gives 11. Any exception anywhere returns 1.
        /// </summary>
        public static int Max(string ColumnName, string TableName, string Chr, string User, string WhereFiled = "", string WhereVaue = "")
        {
            int result;
            string sql;
            try
            {
                // sql starts as "USE " plus DBName plus Chr. It is spliced into the select text,
                // and once v is known the number is appended to it for the update text.
                sql = "USE " + sysLogin.DBName + Chr;
                SqlDataAdapter da = new SqlDataAdapter("Select Max(" + ColumnName + ") From " + TableName + Interaction.IIf(Operators.CompareString(WhereFiled, "", false) != 0, " where " + WhereFiled + "=@WhereVaue", "") + " SELECT MAX(SUBSTRING(" + Chr + "," + Conversions.ToString(Chr.Length) + "))+1 FROM (SELECT " + Chr + " AS ASTHA FROM " + Conversions.ToString(Chr.Length) + " UNION SELECT " + " AS ASTHA FROM " + sql + "),1) AS C_sabt", DBYear);
                // The parameter is added even when WhereFiled is empty and the where clause is
                // left out. LiteralValue binds "" or "null" as DBNull and a quoted literal such as
                // N'5' as 5.
                da.SelectCommand.Parameters.AddWithValue("@WhereVaue", LiteralValue(WhereVaue));
                DataSet ds = new DataSet();
                da.Fill(ds);
                int v;
                // Comparing a cell to DBNull.Value with == works because DBNull has exactly one
                // instance.
                if (ds.Tables[0].Rows.Count == 0 | ds.Tables[0].Rows[0][0] == RuntimeHelpers.GetObjectValue(DBNull.Value))
                {
                    v = 0;
                }
                else
                {
                    v = Conversions.ToInteger(ds.Tables[0].Rows[0][0]);
                }

                // ToString turns a DBNull cell into "", so a NULL in the second result set also
                // takes the plain increment branch.
                if (Operators.CompareString(ds.Tables[1].Rows[0][0].ToString(), "", false) != 0)
                {
                    // The comparison follows Visual Basic late-bound rules, so a cell holding a
                    // numeric string is compared by value against v.
                    if (Operators.ConditionalCompareObjectGreaterEqual(ds.Tables[1].Rows[0][0], v, false))
                    {
                        v = Conversions.ToInteger(Operators.AddObject(ds.Tables[1].Rows[0][0], 1));
                    }
                    else
                    {
                        v++;
                    }

                }

                else
                {
                    v++;
                }

                sql = sql + Conversions.ToString(v);
                // When U_ADD is false, the method only returns v and writes nothing. When it is
                // true, the adapter's select command is reused with new text on the same DBYear
                // connection. An error from that execution falls into the catch and changes the
                // result to 1.
                if (sysAccess.U_ADD)
                {
                    SqlCommand sqlCommand = da.SelectCommand;
                    sqlCommand.CommandText = "BEGIN TRANSACTION " + sql + " COMMIT TRANSACTION " + sql + " UPDATE " + TableName + " SET C_sabt=" + User + " WHERE " + ColumnName + "=" + sql;
                    da.SelectCommand.ExecuteNonQuery();
                }

                result = v;
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                result = 1;
                ProjectData.ClearProjectError();
            }

            return result;
        }

        /// <summary>
        /// Runs one command made of "USE", DBName, Chr and no on DBYear. Every error is swallowed,
        /// so the caller gets no sign of whether it ran. DBYear must be open for ExecuteNonQuery.
        /// </summary>
        public static void ExitFromReserv(string Chr, string no)
        {
            SqlCommand sqlCommand = new SqlCommand("USE " + sysLogin.DBName + Chr + no, DBYear);
            try
            {
                sqlCommand.ExecuteNonQuery();
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                ProjectData.ClearProjectError();
            }

        }

        /// <summary>
        /// Returns the column's raw maximum as text, without adding one, and "1" on failure. For
        /// text columns the maximum follows SQL Server collation order, so "9" is ranked above
        /// "10".
        /// </summary>
        public static string MaxString(string ColumnName, string TableName, SqlConnection DB)
        {
            SqlDataReader dr = null;
            SqlCommand cmd = new SqlCommand("Select Max(" + ColumnName + ") From " + TableName, DB);
            string result;
            try
            {
                dr = cmd.ExecuteReader();
                dr.Read();
                result = Conversions.ToString(dr[0]);
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                result = Conversions.ToString(1);
                ProjectData.ClearProjectError();
            }
            finally
            {
                if (dr != null)
                {
                    dr.Close();
                }
            }

            return result;
        }

        /// <summary>
        /// Opens its own connection from ConnString plus DBName, so none of the shared connections
        /// needs to be open. The finally block closes both the reader and that connection.
        /// </summary>
        public static int Max(string ColumnName, string TableName, string DBName)
        {
            SqlConnection sqlConnection = null;
            SqlDataReader dr = null;
            int result;
            try
            {
                // If the connection cannot be opened, the catch returns 1, and finally still
                // closes whatever object was created.
                sqlConnection = new SqlConnection(ConnString + DBName);
                sqlConnection.Open();
                SqlCommand cmd = new SqlCommand("Select Max(" + ColumnName + ") From " + TableName, sqlConnection);
                dr = cmd.ExecuteReader();
                dr.Read();
                result = Conversions.ToInteger(Operators.AddObject(dr[0], 1));
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                result = 1;
                ProjectData.ClearProjectError();
            }
            finally
            {
                if (dr != null)
                {
                    dr.Close();
                }

                if (sqlConnection != null)
                {
                    sqlConnection.Close();
                }
            }

            return result;
        }

        /// <summary>
        /// The filter value is bound as a parameter through LiteralValue. An empty WhereVaue
        /// therefore binds NULL, and "= NULL" matches no rows under SQL Server's default ANSI_NULLS
        /// setting. The maximum is then NULL, and the method returns 1.
        /// </summary>
        public static int Max(string ColumnName, string WhereFiled, string WhereVaue, string TableName, SqlConnection DB)
        {
            SqlDataReader dr = null;
            SqlCommand cmd = new SqlCommand("Select Max(" + ColumnName + ") From " + TableName + " Where " + WhereFiled + "=@WhereVaue", DB);
            cmd.Parameters.AddWithValue("@WhereVaue", LiteralValue(WhereVaue));
            int result;
            try
            {
                dr = cmd.ExecuteReader();
                dr.Read();
                result = Conversions.ToInteger(Operators.AddObject(dr[0], 1));
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                result = 1;
                ProjectData.ClearProjectError();
            }
            finally
            {
                if (dr != null)
                {
                    dr.Close();
                }
            }

            return result;
        }

        /// <summary>
        /// Where is appended verbatim after " Where ", so the caller supplies a complete condition
        /// such as Kind=2. The result and the fallback match the other Max overloads.
        /// </summary>
        public static int Max(string ColumnName, string TableName, string Where, SqlConnection DB)
        {
            SqlDataReader dr = null;
            SqlCommand cmd = new SqlCommand("Select Max(" + ColumnName + ") From " + TableName + " Where " + Where, DB);
            int result;
            try
            {
                dr = cmd.ExecuteReader();
                dr.Read();
                result = Conversions.ToInteger(Operators.AddObject(dr[0], 1));
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                result = 1;
                ProjectData.ClearProjectError();
            }
            finally
            {
                if (dr != null)
                {
                    dr.Close();
                }
            }

            return result;
        }


        /// <summary>
        /// Extracts the digits between the last "/" and the last "_SE" in each C_Sanad by working
        /// on the reversed text, then returns the smallest of them. For example, "12/305_SE"
        /// reversed is "ES_503/21". The digits start after position 1+3 and run to the "/" at
        /// position 7, giving "503", which reverses to 305. A query error, or a NULL or non-integer
        /// result, returns -1.
        /// </summary>
        public static int MinForFirstSanad()
        {
            SqlDataReader dr = null;
            SqlCommand cmd = new SqlCommand("Select Min(Convert(int,reverse(SUBSTRING(reverse(C_Sanad), CHARINDEX('ES_', reverse(C_Sanad)) + LEN('ES_'), CHARINDEX('/', reverse(C_Sanad)) - (CHARINDEX('ES_', reverse(C_Sanad)) + LEN('ES_')))))) AS MinNo from Tbl_Hesab", DBYear);
            int result;
            try
            {
                dr = cmd.ExecuteReader();
                dr.Read();
                // No "+1" is applied here, unlike Max: the minimum itself is the result.
                result = Conversions.ToInteger(dr[0]);
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                result = -1;
                ProjectData.ClearProjectError();
            }
            finally
            {
                if (dr != null)
                {
                    dr.Close();
                }
            }

            return result;
        }

        /// <summary>
        /// Copies the first two columns of the first row into sysLogin.sabt and sysLogin.Economy.
        /// It returns null on success and a boxed -1 on failure, so callers must test for -1, not
        /// for a number. If the second column fails to convert, sabt has already been overwritten.
        /// </summary>
        public static object Set_C_sabt()
        {
            SqlDataReader dr = null;
            object result = null;
            try
            {
                SqlCommand cmd = new SqlCommand("Select C_Sabt, C_Eghtesad from Tbl_Sherkat_Cnf where C_Sharh=x", DBBase);
                dr = cmd.ExecuteReader();
                dr.Read();
                sysLogin.sabt = Conversions.ToString(dr[0]);
                sysLogin.Economy = Conversions.ToString(dr[1]);
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                result = -1;
                ProjectData.ClearProjectError();
            }
            finally
            {
                if (dr != null)
                {
                    dr.Close();
                }
            }

            return result;
        }

        /// <summary>
        /// Returns true, after showing an error message, when the year must not be changed. Y_Flag
        /// is checked first, then Y_LastSanad. For example, Y_Flag false with Y_LastSanad 0 still
        /// counts as closed, because only -1 means open.
        /// </summary>
        public static bool IsClosedYear()
        {
            bool result;
            if (sysLogin.Y_Flag)
            {
                MessageBox.ShowMessage("این سال مالی " + sysLogin.YearMali + " قطعی شده و عملیات هیچگونه تغییری در آن انجام پذیر نیست", MessageBox.MessageDlgType.Error);
                result = true;
            }
            else
            {
                if (sysLogin.Y_LastSanad != -1)
                {
                    MessageBox.ShowMessage("به دلیل آنکه سال مالی " + sysLogin.YearMali + " مختوم گردیده، هیچگونه تغییری در آن نمی توانید ایجاد نمائید", MessageBox.MessageDlgType.Error);
                    result = true;
                }
                else
                {
                    result = false;
                }
            }

            return result;
        }

        /// <summary>
        /// Loads company print settings over any earlier values. The Fill is outside every try, so
        /// query errors reach the caller. A failed accRepeatLine read shows an error message and
        /// disposes the adapter, but execution continues. Rows 0 to 4 of the first result table are
        /// then assigned in order. A missing row stops the assignments there, and the later fields
        /// keep their previous values.
        /// </summary>
        public static void SetPrnMsg()
        {
            SqlDataAdapter da = new SqlDataAdapter(Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject("Select * From _Tbl_Accounting_Prn Where C_sabt=" + Conversions.ToString(sysLogin.CompanyID), Interaction.IIf(sysLogin.UserKind == clsGeneralModule.UserKind.Guest, 2, sysLogin.UserKind)), "; Select * From _Tbl_Str_Prn; Select * From Tbl_Sherkat_Cnf;Select * From tbl_Bank_Cnf; Select * From Tbl_Sherkat_Person_Name Where C_sabt = 1")), DBBase);
            DataSet ds = new DataSet();
            da.Fill(ds);
            try
            {
                try
                {
                    Prn_Msg.accRepeatLine = Conversions.ToBoolean(ds.Tables[0].Rows[0]["accRepeatLine"]);
                }
                catch (Exception exception1)
                {
                    ProjectData.SetProjectError(exception1);
                    Exception exception = exception1;
                    // Disposing the adapter here and again at the end causes no problem, because
                    // Component.Dispose may be called more than once.
                    da.Dispose();
                    MessageBox.ShowMessage("تنظیمات چاپ اسناد حسابداری صحیح نمی باشد." + '\r' + "در صورت تغییر سال مالی لازم است مجدد این تنظیمات بررسی و ثبت گردند" + '\r' + "تنظیمات چاپ اسناد حسابداری، قبل از مراجعه به دستگاه چاپ می تواند توسط کاربران خبره بانکی تغییر یابد" + '\r' + "در عین حال شماره حساب بانک های کاربر مبدا نیز در تنظیمات حسابداری قابل بازنگری است", MessageBox.MessageDlgType.Error);
                    ProjectData.ClearProjectError();
                }

                Prn_Msg.rowAcc = ds.Tables[0].Rows[0];
                Prn_Msg.rowStr = ds.Tables[0].Rows[1];
                Prn_Msg.rowCbn = ds.Tables[0].Rows[2];
                Prn_Msg.rowCbnKh = ds.Tables[0].Rows[3];
                Prn_Msg.rowEMP = ds.Tables[0].Rows[4];
            }
            catch (Exception exception4)
            {
                ProjectData.SetProjectError(exception4);
                da.Dispose();
                ProjectData.ClearProjectError();
            }

            try
            {
                // The value read here is thrown away. Its only effect is the exception when rowAcc
                // is null or has no PrnStaffID column, and that exception is swallowed.
                object RuntimeHelperObjectValue = RuntimeHelpers.GetObjectValue(Prn_Msg.rowAcc["PrnStaffID"]);
            }
            catch (Exception exception2)
            {
                ProjectData.SetProjectError(exception2);
                Exception exception3 = exception2;

                ProjectData.ClearProjectError();
            }

            da.Dispose();
            ds = null;
        }

        /// <summary>
        /// Loads the shared default rows (C_sabt = 1) for the user's kind, with guests looked up as
        /// kind 2. It shows an error message if those defaults lack a PrnStaffID column. It then
        /// calls SetPrnMsg last, so company settings replace the defaults wherever they load, and
        /// defaults survive in any field SetPrnMsg fails to set.
        /// </summary>
        public static void SetPrnMsg_default()
        {
            SqlDataAdapter da = new SqlDataAdapter(Conversions.ToString(Operators.ConcatenateObject("Select * From _Tbl_Accounting_Prn where C_sabt = 1 and kind=", Interaction.IIf(sysLogin.UserKind == clsGeneralModule.UserKind.Guest, 2, sysLogin.UserKind))), DBBase);
            DataSet ds = new DataSet();
            da.Fill(ds);
            try
            {
                // All six assignments share one try. A table with fewer than five rows therefore
                // sets the first fields and leaves the rest unchanged.
                Prn_Msg.accRepeatLine = Conversions.ToBoolean(ds.Tables[0].Rows[0]["accRepeatLine"]);
                Prn_Msg.rowAcc = ds.Tables[0].Rows[0];
                Prn_Msg.rowStr = ds.Tables[0].Rows[1];
                Prn_Msg.rowCbn = ds.Tables[0].Rows[2];
                Prn_Msg.rowCbnKh = ds.Tables[0].Rows[3];
                Prn_Msg.rowEMP = ds.Tables[0].Rows[4];
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                ProjectData.ClearProjectError();
            }

            try
            {
                // Unlike the same probe in SetPrnMsg, a failure here shows an error message. This
                // happens when no default row was loaded or the row lacks PrnStaffID.
                object RuntimeHelperObjectValue = RuntimeHelpers.GetObjectValue(Prn_Msg.rowAcc["PrnStaffID"]);
            }
            catch (Exception exception2)
            {
                ProjectData.SetProjectError(exception2);
                Exception exception3 = exception2;
                MessageBox.ShowMessage("مجموعه تنظیمات چاپ اسناد حسابداری وجود ندارد. از منوی پشتیبانی اطلاعاتی و گزینه بازسازی اطلاعات اولیه شرکت استفاده نمایید", MessageBox.MessageDlgType.Error);
                ProjectData.ClearProjectError();
            }

            // The company-level load runs after the defaults, so its values win. The order must
            // not be swapped.
            SetPrnMsg();
            da.Dispose();
            ds = null;
        }

        /// <summary>
        /// Returns the function's result rounded to 2 decimal places, for example 3.14159 becomes
        /// 3.14. codeKala is inserted as a number, and an empty codeAnbar becomes "null", which
        /// LiteralValue binds as DBNull. ExecuteReader runs outside the try, so a failing call
        /// reaches the caller; only read or conversion failures return 0.
        /// </summary>
        public static double CalcMojodi(int codeKala, string codeAnbar, string toDate)
        {
            double result = 0;
            if (Operators.CompareString(codeAnbar, "", false) == 0)
            {
                codeAnbar = "null";
            }

            SqlCommand com = new SqlCommand("select dbo.Fn_CalcMojodiByDate (" + Conversions.ToString(codeKala) + ",@codeAnbar,@toDate)", DBYear);
            com.Parameters.AddWithValue("@codeAnbar", LiteralValue(codeAnbar));
            com.Parameters.AddWithValue("@toDate", LiteralValue(toDate));
            SqlDataReader dr = com.ExecuteReader();
            try
            {
                dr.Read();
                // Math.Round is resolved at run time against the cell's actual type. Its default
                // midpoint rule rounds to even.
                result = Conversions.ToDouble(NewLateBinding.LateGet(null, typeof(Math),"Round", new object[] { RuntimeHelpers.GetObjectValue(dr[0]), 2 }, null, null, null));
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                ProjectData.ClearProjectError();
            }
            finally
            {
                dr.Close();
            }

            return result;
        }

        /// <summary>
        /// Unlike CalcMojodi, an empty codeAnbar becomes "-1", which LiteralValue passes through as
        /// the string "-1", not NULL. The result is rounded to K_Float places by SetMoneyNumeric
        /// and then formatted with Functions.Float2Money. Read or conversion failures return "0".
        /// </summary>
        public static string CalcAvgVazni(int codeKala, string codeAnbar, string toDate)
        {
            string result;
            if (Operators.CompareString(codeAnbar, "", false) == 0)
            {
                codeAnbar = Conversions.ToString(-1);
            }

            SqlCommand com = new SqlCommand("select dbo.Fn_CalcMianginByDate (" + Conversions.ToString(codeKala) + ",@codeAnbar,@toDate)", DBYear);
            com.Parameters.AddWithValue("@codeAnbar", LiteralValue(codeAnbar));
            com.Parameters.AddWithValue("@toDate", LiteralValue(toDate));
            SqlDataReader dr = com.ExecuteReader();
            try
            {
                dr.Read();
                result = Functions.Float2Money(Conversions.ToString(SetMoneyNumeric(Conversions.ToDouble(dr[0]))));
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                result = "0";
                ProjectData.ClearProjectError();
            }
            finally
            {
                dr.Close();
            }

            return result;
        }

        /// <summary>
        /// An empty customer code returns "0" without touching the database. Otherwise the function
        /// result goes through the same rounding and Float2Money formatting as CalcAvgVazni, and
        /// read failures return "0".
        /// </summary>
        public static string CalcLastForoshM(int codeKala, string codeMoshtari, string toDate)
        {
            string result;
            if (Operators.CompareString(codeMoshtari, "", false) == 0)
            {
                result = "0";
            }
            else
            {
                SqlCommand com = new SqlCommand("select dbo.Fn_CalcLastForoshM (" + Conversions.ToString(codeKala) + ",@codeMoshtari,@toDate)", DBYear);
                com.Parameters.AddWithValue("@codeMoshtari", LiteralValue(codeMoshtari));
                com.Parameters.AddWithValue("@toDate", LiteralValue(toDate));
                SqlDataReader dr = com.ExecuteReader();
                try
                {
                    dr.Read();
                    result = Functions.Float2Money(Conversions.ToString(SetMoneyNumeric(Conversions.ToDouble(dr[0]))));
                }
                catch (Exception exception1)
                {
                    ProjectData.SetProjectError(exception1);
                    Exception exception = exception1;
                    result = "0";
                    ProjectData.ClearProjectError();
                }
                finally
                {
                    dr.Close();
                }
            }

            return result;
        }

        /// <summary>
        /// Same flow as CalcLastForoshM, calling Fn_CalcLastKharidM instead.
        /// </summary>
        public static string CalcLastKharidM(int codeKala, string codeMoshtari, string toDate)
        {
            string result;
            if (Operators.CompareString(codeMoshtari, "", false) == 0)
            {
                result = "0";
            }
            else
            {
                SqlCommand com = new SqlCommand("select dbo.Fn_CalcLastKharidM (" + Conversions.ToString(codeKala) + ",@codeMoshtari,@toDate)", DBYear);
                com.Parameters.AddWithValue("@codeMoshtari", LiteralValue(codeMoshtari));
                com.Parameters.AddWithValue("@toDate", LiteralValue(toDate));
                SqlDataReader dr = com.ExecuteReader();
                try
                {
                    dr.Read();
                    result = Functions.Float2Money(Conversions.ToString(SetMoneyNumeric(Conversions.ToDouble(dr[0]))));
                }
                catch (Exception exception1)
                {
                    ProjectData.SetProjectError(exception1);
                    Exception exception = exception1;
                    result = "0";
                    ProjectData.ClearProjectError();
                }
                finally
                {
                    dr.Close();
                }
            }

            return result;
        }

        /// <summary>
        /// Keyed by customer and date only. An empty customer code returns "0" without a query, and
        /// the result passes through SetMoneyNumeric and Float2Money like the other customer
        /// helpers.
        /// </summary>
        public static string CalcLastDateForoshMoshta(string codeMoshtari, string toDate)
        {
            string result;
            if (Operators.CompareString(codeMoshtari, "", false) == 0)
            {
                result = "0";
            }
            else
            {
                SqlCommand com = new SqlCommand("select dbo.GetLastForoshDateMoshtari (@codeMoshtari,@toDate)", DBYear);
                com.Parameters.AddWithValue("@codeMoshtari", LiteralValue(codeMoshtari));
                com.Parameters.AddWithValue("@toDate", LiteralValue(toDate));
                SqlDataReader dr = com.ExecuteReader();
                try
                {
                    dr.Read();
                    result = Functions.Float2Money(Conversions.ToString(SetMoneyNumeric(Conversions.ToDouble(dr[0]))));
                }
                catch (Exception exception1)
                {
                    ProjectData.SetProjectError(exception1);
                    Exception exception = exception1;
                    result = "0";
                    ProjectData.ClearProjectError();
                }
                finally
                {
                    dr.Close();
                }
            }

            return result;
        }

        /// <summary>
        /// Same flow as CalcLastDateForoshMoshta, calling GetLastForoshDateMoshtarfacto instead.
        /// </summary>
        public static string CalcLasttDateForoshMoshtarfacto(string codeMoshtari, string toDate)
        {
            string result;
            if (Operators.CompareString(codeMoshtari, "", false) == 0)
            {
                result = "0";
            }
            else
            {
                SqlCommand com = new SqlCommand("select dbo.GetLastForoshDateMoshtarfacto (@codeMoshtari,@toDate)", DBYear);
                com.Parameters.AddWithValue("@codeMoshtari", LiteralValue(codeMoshtari));
                com.Parameters.AddWithValue("@toDate", LiteralValue(toDate));
                SqlDataReader dr = com.ExecuteReader();
                try
                {
                    dr.Read();
                    result = Functions.Float2Money(Conversions.ToString(SetMoneyNumeric(Conversions.ToDouble(dr[0]))));
                }
                catch (Exception exception1)
                {
                    ProjectData.SetProjectError(exception1);
                    Exception exception = exception1;
                    result = "0";
                    ProjectData.ClearProjectError();
                }
                finally
                {
                    dr.Close();
                }
            }

            return result;
        }

        /// <summary>
        /// Returns the function's result as raw text, with no rounding or money formatting. An
        /// empty store code is bound as NULL, and read failures return "0".
        /// </summary>
        public static string CalcLastdateForosh(int codeKala, string codeAnbar, string toDate)
        {
            string result;
            if (Operators.CompareString(codeAnbar, "", false) == 0)
            {
                codeAnbar = "null";
            }

            SqlCommand com = new SqlCommand("select dbo.Fn_CalcLastForoshDate (" + Conversions.ToString(codeKala) + ",@codeAnbar,@toDate)", DBYear);
            com.Parameters.AddWithValue("@codeAnbar", LiteralValue(codeAnbar));
            com.Parameters.AddWithValue("@toDate", LiteralValue(toDate));
            SqlDataReader dr = com.ExecuteReader();
            try
            {
                dr.Read();
                result = Conversions.ToString(dr[0]);
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                result = "0";
                ProjectData.ClearProjectError();
            }
            finally
            {
                dr.Close();
            }

            return result;
        }

        /// <summary>
        /// All three integers are inserted into the command text as numbers, with no parameters.
        /// The raw result text is returned, or "0" if reading fails.
        /// </summary>
        public static string CalcLastdatedarsad(int codeKala, int moshtari, int kind)
        {
            SqlCommand com = new SqlCommand("select dbo.GetLasttransdate (" + Conversions.ToString(codeKala) + "," + Conversions.ToString(moshtari) + "," + Conversions.ToString(kind) + ")", DBYear);
            SqlDataReader dr = com.ExecuteReader();
            string result;
            try
            {
                dr.Read();
                result = Conversions.ToString(dr[0]);
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                result = "0";
                ProjectData.ClearProjectError();
            }
            finally
            {
                dr.Close();
            }

            return result;
        }

        /// <summary>
        /// Same flow as CalcLastdateForosh, calling Fn_CalcLastKharidDate instead.
        /// </summary>
        public static string CalcLastdateKharid(int codeKala, string codeAnbar, string toDate)
        {
            string result;
            if (Operators.CompareString(codeAnbar, "", false) == 0)
            {
                codeAnbar = "null";
            }

            SqlCommand com = new SqlCommand("select dbo.Fn_CalcLastKharidDate (" + Conversions.ToString(codeKala) + ",@codeAnbar,@toDate)", DBYear);
            com.Parameters.AddWithValue("@codeAnbar", LiteralValue(codeAnbar));
            com.Parameters.AddWithValue("@toDate", LiteralValue(toDate));
            SqlDataReader dr = com.ExecuteReader();
            try
            {
                dr.Read();
                result = Conversions.ToString(dr[0]);
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                result = "0";
                ProjectData.ClearProjectError();
            }
            finally
            {
                dr.Close();
            }

            return result;
        }

        /// <summary>
        /// Uses the NULL binding for an empty store code, like CalcLastdateKharid, but formats the
        /// result as money the way CalcAvgVazni does.
        /// </summary>
        public static string CalcLastKharid(int codeKala, string codeAnbar, string toDate)
        {
            string result;
            if (Operators.CompareString(codeAnbar, "", false) == 0)
            {
                codeAnbar = "null";
            }

            SqlCommand com = new SqlCommand("select dbo.Fn_CalcLastKharid (" + Conversions.ToString(codeKala) + ",@codeAnbar,@toDate)", DBYear);
            com.Parameters.AddWithValue("@codeAnbar", LiteralValue(codeAnbar));
            com.Parameters.AddWithValue("@toDate", LiteralValue(toDate));
            SqlDataReader dr = com.ExecuteReader();
            try
            {
                dr.Read();
                result = Functions.Float2Money(Conversions.ToString(SetMoneyNumeric(Conversions.ToDouble(dr[0]))));
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                result = "0";
                ProjectData.ClearProjectError();
            }
            finally
            {
                dr.Close();
            }

            return result;
        }

        /// <summary>
        /// Returns the account balance as formatted text with a side suffix. An empty code, or a
        /// date containing 1/1/1901, returns "" without a query. The sign is taken after rounding
        /// to a whole number with round-to-even: 1234.4 gives a positive result with the first
        /// suffix, -0.4 rounds to 0 and gives "0", and 0.5 also gives "0". Read failures return "".
        /// </summary>
        public static string MandeHesab(string code, string inDate)
        {
            if (Operators.CompareString(code, "", false) == 0)
            {
                return "";
            }

            if ((Strings.InStr(inDate, "1/1/1901", Microsoft.VisualBasic.CompareMethod.Binary) > 0))
            {
                return "";
            }
            else
            {
                SqlCommand cmd = new SqlCommand("select dbo.Fn_CalcMandeHesab_1Date (@code, @inDate)", DBYear);
                cmd.Parameters.AddWithValue("@code", code);
                cmd.Parameters.AddWithValue("@inDate", (object)inDate ?? DBNull.Value);
                string result;
                SqlDataReader dr = cmd.ExecuteReader();
                try
                {
                    dr.Read();
                    if (Operators.ConditionalCompareObjectGreater(NewLateBinding.LateGet(null, typeof(Math),"Round", new object[] { RuntimeHelpers.GetObjectValue(dr[0]) }, null, null, null), 0, false))
                    {
                        // A positive balance is rounded to K_Float places, formatted, and given
                        // the first suffix.
                        result = Functions.Float2Money(Conversions.ToString(SetMoneyNumeric(Conversions.ToDouble(dr[0])))) + "بس";
                    }
                    else if (Operators.ConditionalCompareObjectLess(NewLateBinding.LateGet(null, typeof(Math),"Round", new object[] { RuntimeHelpers.GetObjectValue(dr[0]) }, null, null, null), 0, false))
                    {
                        // A negative balance is multiplied by -1 before formatting, so the text
                        // shows its absolute value and the second suffix marks the side.
                        result = Conversions.ToString(-1 * SetMoneyNumeric(Conversions.ToDouble(dr[0])));
                        result = Functions.Float2Money(result) + "بد";
                    }
                    else
                    {
                        result = "0";
                    }
                }
                catch (Exception exception1)
                {
                    ProjectData.SetProjectError(exception1);
                    Exception exception = exception1;
                    result = "";
                    ProjectData.ClearProjectError();
                }
                finally
                {
                    dr.Close();
                }

                return result;
            }
        }

        /// <summary>
        /// Numeric form of the balance lookup. It calls the same SQL function and returns the
        /// signed balance rounded to K_Float places, or 0.0 if reading fails. The factor argument
        /// does not change the result.
        /// </summary>
        public static double MandeHesab(string code, string inDate, int factor)
        {
            double result;
            if (Operators.CompareString(code, "", false) == 0)
            {
                result = Conversions.ToDouble("");
            }
            else
            {
                if ((Strings.InStr(inDate, "1/1/1901", Microsoft.VisualBasic.CompareMethod.Binary) > 0))
                {
                    result = Conversions.ToDouble("");
                }
                else
                {
                    SqlCommand cmd = new SqlCommand("select dbo.Fn_CalcMandeHesab_1Date (@code, @inDate)", DBYear);
                    cmd.Parameters.AddWithValue("@code", code);
                    cmd.Parameters.AddWithValue("@inDate", (object)inDate ?? DBNull.Value);
                    SqlDataReader dr = cmd.ExecuteReader();
                    try
                    {
                        dr.Read();
                        result = SetMoneyNumeric(Conversions.ToDouble(dr[0]));
                    }
                    catch (Exception exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        Exception exception = exception1;
                        result = 0.0;
                        ProjectData.ClearProjectError();
                    }
                    finally
                    {
                        dr.Close();
                    }
                }
            }

            return result;
        }

        /// <summary>
        /// Administrators always get true. Other users are refused, with an error message, only
        /// when rowAcc's onlyunderCurrentPeriodCanbeEdited flag is set and today's date text is
        /// greater than txtDate. The text comparison works for zero-padded yyyy/mm/dd dates:
        /// "1402/05/10" &gt; "1402/05/09" refuses an edit dated a day earlier, while an equal or
        /// later date is allowed.
        /// </summary>
        public static bool AccessToEditLastSanads(string txtDate)
        {
            bool result;
            if (sysLogin.IsAdministrator)
            {
                result = true;
            }
            else
            {
                if (Conversions.ToBoolean(Prn_Msg.rowAcc["onlyunderCurrentPeriodCanbeEdited"]) && (Operators.CompareString(sysInfo.today.Substring(0, 10), txtDate, false) > 0))
                {
                    MessageBox.ShowMessage("به دلیل عدم دسترسی به تغییر سند در تاریخ غیر از تاریخ جاری، این عملیات قابل انجام نمی باشد", MessageBox.MessageDlgType.Error);
                    result = false;
                }
                else
                {
                    result = true;
                }
            }

            return result;
        }

        /// <summary>
        /// The hour and minute are not zero-padded, so 9:05 appears as "9:5" after the date
        /// formatted by clsDate.ShamsiFullDate.
        /// </summary>
        public static string DateTime()
        {
            return Class_Library.clsDate.ShamsiFullDate(clsGeneralModule.sysInfo.today) + " ساعت: " + Conversions.ToString(System.DateTime.Now.Hour) + ":" + Conversions.ToString(System.DateTime.Now.Minute);
        }

        /// <summary>
        /// Moves a slash-separated date forward by one month, keeping the year's width. For
        /// example, "1402/06/31" becomes "1402/07/30", and "1402/12/15" becomes "1403/01/15".
        /// </summary>
        public static string GetNextMonth(string strDate)
        {
            int day;
            int month;
            int year;

            // Length 8 means a two-digit year such as "02/06/31". Any other length is read as a
            // four-digit year at positions 0, 5 and 8. The offsets skip the slashes, so
            // single-digit parts must be zero-padded.
            if (strDate.Length == 8)
            {
                year = Conversions.ToInteger(strDate.Substring(0, 2));
                month = Conversions.ToInteger(strDate.Substring(3, 2));
                day = Conversions.ToInteger(strDate.Substring(6, 2));
            }
            else
            {
                year = Conversions.ToInteger(strDate.Substring(0, 4));
                month = Conversions.ToInteger(strDate.Substring(5, 2));
                day = Conversions.ToInteger(strDate.Substring(8, 2));
            }

            month++;
            if (month > 12)
            {
                month = 1;
                year++;
            }

            // Day 31 is reduced to 30 only when the new month is 7 or later.
            if (month > 6 && day == 31)
            {
                day = 30;
            }

            if (strDate.Length == 8)
            {
                // Each part is written back through Functions.SetCode at the input's widths, so
                // two-digit-year input gives two-digit-year output.
                return Functions.SetCode(Conversions.ToString(year), 2) + "/" + Functions.SetCode(Conversions.ToString(month), 2) + "/" + Functions.SetCode(Conversions.ToString(day), 2);
            }

            return Functions.SetCode(Conversions.ToString(year), 4) + "/" + Functions.SetCode(Conversions.ToString(month), 2) + "/" + Functions.SetCode(Conversions.ToString(day), 2);
        }

        /// <summary>
        /// Takes today's date from the database server's getDate() and converts its year, month and
        /// day with clsDate.MiToSh. If the query fails, the local machine's date is converted
        /// instead.
        /// </summary>
        public static string GetDate()
        {
            SqlDataReader dr = null;
            SqlCommand cmd = new SqlCommand("Select getDate()", DBBase);
            string result;
            try
            {
                dr = cmd.ExecuteReader();
                dr.Read();
                System.DateTime d1 = Conversions.ToDate(dr[0]);
                result = Class_Library.clsDate.MiToSh(d1.Year, d1.Month, d1.Day);
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                result = Class_Library.clsDate.MiToSh(System.DateTime.Today.Year, System.DateTime.Today.Month, System.DateTime.Today.Day);
                ProjectData.ClearProjectError();
            }
            finally
            {
                if (dr != null)
                {
                    dr.Close();
                }
            }

            return result;
        }

        /// <summary>
        /// Maps a System.DayOfWeek-style number (0 is Sunday) to a week that starts with 6, which
        /// becomes 0. For example, Sunday 0 becomes 1 and Monday 1 becomes 2. Values outside 0 to 6
        /// return -1.
        /// </summary>
        public static int GetDaySh(int _DayM)
        {
            int result;
            switch (_DayM)
            {
                case 1:
                    result = 2;
                    break;

                case 2:
                    result = 3;
                    break;

                case 3:
                    result = 4;
                    break;

                case 4:
                    result = 5;
                    break;

                case 5:
                    result = 6;
                    break;

                case 6:
                    result = 0;
                    break;

                case 0:
                    result = 1;
                    break;

                default:
                    result = -1;
                    break;
            }

            return result;
        }

        /// <summary>
        /// Uses the same input numbering as GetDaySh (0 is Sunday, 6 is Saturday) and returns the
        /// Persian weekday name, or "" for values outside 0 to 6.
        /// </summary>
        public static string GetDayShSt(int _DayM)
        {
            string result;
            switch (_DayM)
            {
                case 1:
                    result = "دوشنبه";
                    break;

                case 2:
                    result = "سه شنبه";
                    break;

                case 3:
                    result = "چهارشنبه";
                    break;

                case 4:
                    result = "پنج شنبه";
                    break;

                case 5:
                    result = "جمعه";
                    break;

                case 6:
                    result = "شنبه";
                    break;

                case 0:
                    result = "یکشنبه";
                    break;

                default:
                    result = "";
                    break;
            }

            return result;
        }

        public static string RevDate(string dateFrom)
        {
            // Expects yyyy/mm/dd with zero-padded parts; "1402/05/09" becomes "09/05/1402". Input
            // shorter than 10 characters makes Substring throw.
            dateFrom = dateFrom.Substring(8, 2) + "/" + dateFrom.Substring(5, 2) + "/" + dateFrom.Substring(0, 4);
            return dateFrom;
        }

        /// <summary>
        /// Searches the executing assembly's manifest resources with an exact, case-sensitive
        /// match. str must be the full manifest name, including any namespace and folder prefix.
        /// The caller owns and must dispose the returned stream, and null means no resource
        /// matched.
        /// </summary>
        public static Stream FindStream(string str)
        {
            Assembly TheAssembly = Assembly.GetExecutingAssembly();
            string[] astrm = TheAssembly.GetManifestResourceNames();
            foreach (string resourceName in astrm)
            {
                if (Operators.CompareString(resourceName, str, false) == 0)
                {
                    return TheAssembly.GetManifestResourceStream(resourceName);
                }
            }

            return null;
        }

        /// <summary>
        /// Returns null when FindStream finds no resource with that exact name, instead of
        /// throwing.
        /// </summary>
        public static Icon GetResIcon(string str)
        {
            Stream stream = clsGeneralModule.FindStream(str);
            Icon result;
            if (stream == null)
            {
                result = null;
            }
            else
            {
                result = new Icon(stream);
            }

            return result;
        }

        /// <summary>
        /// The getter reads the saved font setting. The setter saves a copy and pushes it to each
        /// module's clsGeneralModule.SetFont, then to clsOpenEmp and clsOpenBar.
        /// </summary>
        public static Font SetFont
        {
            get
            {
                return الماس .My.MySettings.Default.xFont;
            }

            set
            {
                // new Font(value, value.Style) stores a separate Font object built from value. A
                // null value throws here, before anything is stored.
                الماس .My.MySettings.Default.xFont = new System.Drawing.Font(value, value.Style);
                // Each module gets its own try, so a failure in one does not stop the font from
                // reaching the rest.
                try
                {
                    مالی.clsGeneralModule.SetFont = الماس .My.MySettings.Default.xFont;
                }
                catch (Exception exception1)
                {
                    ProjectData.SetProjectError(exception1);
                    Exception exception = exception1;
                    ProjectData.ClearProjectError();
                }

                try
                {
                    انبار.clsGeneralModule.SetFont = الماس .My.MySettings.Default.xFont;
                }
                catch (Exception exception2)
                {
                    ProjectData.SetProjectError(exception2);
                    Exception exception3 = exception2;
                    ProjectData.ClearProjectError();
                }

                try
                {
                    نقد_و_بانک.clsGeneralModule.SetFont = الماس .My.MySettings.Default.xFont;
                }
                catch (Exception exception4)
                {
                    ProjectData.SetProjectError(exception4);
                    Exception exception5 = exception4;
                    ProjectData.ClearProjectError();
                }

                try
                {
                    مدیریت.clsGeneralModule.SetFont = الماس .My.MySettings.Default.xFont;
                }
                catch (Exception exception6)
                {
                    ProjectData.SetProjectError(exception6);
                    Exception exception7 = exception6;
                    ProjectData.ClearProjectError();
                }

                try
                {
                    ارزی.clsGeneralModule.SetFont = الماس .My.MySettings.Default.xFont;
                }
                catch (Exception exception8)
                {
                    ProjectData.SetProjectError(exception8);
                    Exception exception9 = exception8;
                    ProjectData.ClearProjectError();
                }

                try
                {
                    سیستمی.clsGeneralModule.SetFont = الماس .My.MySettings.Default.xFont;
                }
                catch (Exception exception10)
                {
                    ProjectData.SetProjectError(exception10);
                    Exception exception11 = exception10;
                    ProjectData.ClearProjectError();
                }

                // These two calls sit outside any try, so their exceptions reach the caller after
                // the modules above have been updated.
                clsOpenEmp.SetFontEmp(value);
                clsOpenBar.SetFontBar(value);
            }
        }

        /// <summary>
        /// Builds SQL literal text. Blank or whitespace-only input gives null, and anything else
        /// becomes an N-quoted string with quotes doubled, so O'Neil becomes N'O''Neil'.
        /// LiteralValue turns this form back into the plain value.
        /// </summary>
        public static string IsNullText(string str)
        {
            string result;
            if (Operators.CompareString(Strings.LTrim(str), "", false) == 0)
            {
                result = "null";
            }
            else
            {
                result = "N'" + str.Replace("'", "''") + "'";
            }

            return result;
        }

        /// <summary>
        /// Non-blank input is returned unchanged and untrimmed, so " 5" stays " 5". Only leading
        /// whitespace is checked when deciding on null.
        /// </summary>
        public static string IsNullTextInt(string str)
        {
            string result;
            if (Operators.CompareString(Strings.LTrim(str), "", false) == 0)
            {
                result = "null";
            }
            else
            {
                result = str;
            }

            return result;
        }

        /// <summary>
        /// Non-blank input is converted with Functions.Money2Int and returned as text. Blank input
        /// gives null.
        /// </summary>
        public static string IsNullTextMoney(string str)
        {
            string result;
            if (Operators.CompareString(Strings.LTrim(str), "", false) == 0)
            {
                result = "null";
            }
            else
            {
                result = Conversions.ToString(Functions.Money2Int(str));
            }

            return result;
        }

        /// <summary>
        /// Turns literal text back into a parameter value. Empty text, or "null" in any case, gives
        /// DBNull. An N prefix before a quoted string is dropped, surrounding quotes are removed
        /// and doubled quotes are undone. For example, " N'ab''c' " gives ab'c, "'x'" gives x, and
        /// " 12 " gives "12". A lone quote character is returned as is.
        /// </summary>
        private static object LiteralValue(string literal)
        {
            string text = (literal ?? "").Trim();
            if (text.Length == 0 || string.Equals(text, "null", StringComparison.OrdinalIgnoreCase))
            {
                return DBNull.Value;
            }

            if (text.Length >= 3 && (text[0] == 'N' || text[0] == 'n') && text[1] == '\'' && text[text.Length - 1] == '\'')
            {
                text = text.Substring(1);
            }

            if (text.Length >= 2 && text[0] == '\'' && text[text.Length - 1] == '\'')
            {
                return text.Substring(1, text.Length - 2).Replace("''", "'");
            }

            return text;
        }

        /// <summary>
        /// Syncs a combo box and its title control through late binding. Empty combo text clears
        /// both. Otherwise, when Text differs from SelectedIndex under Visual Basic object
        /// comparison (so "5" and 5 count as equal and skip the query), command must return Name
        /// and Code columns, which become the title text and the new SelectedIndex.
        /// </summary>
        public static void LeaveCmb(string command, object cmbName, object ttlName)
        {
            if (Operators.ConditionalCompareObjectEqual(NewLateBinding.LateGet(cmbName, null, "Text", new object[0], null, null, null), "", false))
            {
                NewLateBinding.LateSet(cmbName, null, "SelectedIndex", new object[] { "" }, null, null);
                NewLateBinding.LateSet(ttlName, null, "Text", new object[] { "" }, null, null);
            }
            else
            {
                if (Operators.ConditionalCompareObjectNotEqual(NewLateBinding.LateGet(cmbName, null, "Text", new object[0], null, null, null), NewLateBinding.LateGet(cmbName, null, "SelectedIndex", new object[0], null, null, null), false))
                {
                    // ExecuteReader runs outside the try, so a failing command reaches the caller.
                    // Errors while reading or setting values are swallowed.
                    SqlCommand cmd = new SqlCommand(command, DBYear);
                    SqlDataReader dr = cmd.ExecuteReader();
                    try
                    {
                        // Both controls are cleared before reading, so if the query returns no row
                        // they stay cleared.
                        NewLateBinding.LateSet(ttlName, null, "Text", new object[] { "" }, null, null);
                        NewLateBinding.LateSet(cmbName, null, "SelectedIndex", new object[] { "" }, null, null);
                        dr.Read();
                        NewLateBinding.LateSet(ttlName, null, "Text", new object[] { RuntimeHelpers.GetObjectValue(dr["Name"]) }, null, null);
                        NewLateBinding.LateSet(cmbName, null, "SelectedIndex", new object[] { RuntimeHelpers.GetObjectValue(dr["Code"]) }, null, null);
                    }
                    catch (Exception exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        ProjectData.ClearProjectError();
                    }

                    dr.Close();
                }
            }
        }

        /// <summary>
        /// Checks whether a database named DB_Staff exists on the DBBase server. Any query error
        /// returns false.
        /// </summary>
        public static bool ExistEMP()
        {
            bool result;
            try
            {
                SqlDataAdapter da = new SqlDataAdapter("select name from sys.databases where name='DB_Staff'", DBBase);
                DataTable dt = new DataTable();
                da.Fill(dt);
                if (dt.Rows.Count > 0)
                {
                    result = true;
                }
                else
                {
                    result = false;
                }
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                result = false;
                ProjectData.ClearProjectError();
            }

            return result;
        }

        /// <summary>
        /// The update has no WHERE clause, so it writes the path into every row of Sherkat_tbl. A
        /// null path is stored as "", while sysInfo.backupPath receives the argument as given.
        /// Errors are swallowed and leave the in-memory value unchanged.
        /// </summary>
        public static void SaveBackupPath(string path)
        {
            SqlCommand cmd = new SqlCommand("update dbo.Sherkat_tbl set C_BackupPath=@path", DBBase);
            cmd.Parameters.AddWithValue("@path", path ?? "");
            try
            {
                cmd.ExecuteNonQuery();
                sysInfo.backupPath = path;
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                ProjectData.ClearProjectError();
            }

        }

        /// <summary>
        /// Returns the first row's C_BackupPath as text, or "" on any error.
        /// </summary>
        public static string LoadBackupPath()
        {
            SqlDataReader dr = null;
            string result;
            try
            {
                SqlCommand cmd = new SqlCommand("Select C_BackupPath from Sherkat_tbl", DBBase);
                dr = cmd.ExecuteReader();
                dr.Read();
                result = dr[0].ToString();
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                result = "";
                ProjectData.ClearProjectError();
            }
            finally
            {
                // dr is null if the command failed, and this inner try absorbs the resulting
                // exception from Close.
                try
                {
                    dr.Close();
                }
                catch (Exception exception2)
                {
                    ProjectData.SetProjectError(exception2);
                    Exception exception3 = exception2;
                    ProjectData.ClearProjectError();
                }
            }

            return result;
        }

        /// <summary>
        /// Replaces two Arabic presentation-form letters with their standard Persian letters in the
        /// C_Sharh text of four tables. It does this by gathering one UPDATE per row into a single
        /// command text and running that batch once. An error in any statement throws from
        /// ExecuteNonQuery, and the success message is not shown. The method always returns false.
        /// </summary>
        public static bool ConvertAr2Fa()
        {
            bool result = false;
            SqlDataAdapter da = new SqlDataAdapter("Select Tbl_Hesab.ID_Hesab, Tbl_Hesab.C_Sharh from Tbl_Hesab", DBYear);
            DataTable dt = new DataTable();
            SqlCommand cmd = new SqlCommand("", DBYear);
            da.Fill(dt);
            IEnumerator enumerator = default(IEnumerator);
            SqlCommand sqlCommand;

            try
            {
                enumerator = dt.Rows.GetEnumerator();
                while ((enumerator.MoveNext()))
                {
                    DataRow dr = (DataRow)enumerator.Current;
                    sqlCommand = cmd;
                    // Single quotes are doubled after the letter replacement so the text stays
                    // inside its quoted literal. Each statement ends with ";" so the batch runs as
                    // separate updates.
                    sqlCommand.CommandText = Conversions.ToString(Operators.AddObject(sqlCommand.CommandText, Operators.ConcatenateObject(Operators.ConcatenateObject("update tbl_Hesab set C_Sharh='" + dr["C_Sharh"].ToString().Replace("ﻱ", "ی").Replace("ﻙ", "ک").Replace("'", "''") + "'" + " where ID_Hesab=", dr["ID_Hesab"]), ";")));
                }
            }
            finally
            {
                if (enumerator is IDisposable)
                {
                (enumerator as IDisposable).Dispose();
                }
            }

            // The same adapter and table are reused. dt.Clear removes the previous table's rows so
            // each loop sees only the new rows; columns left from earlier fills remain but are not
            // read.
            da.SelectCommand.CommandText = "Select Tbl_Kol.ID_Kol, Tbl_Kol.C_Sharh From Tbl_Kol";
            dt.Clear();
            da.Fill(dt);
            IEnumerator enumerator2 = default(IEnumerator);
            try
            {
                enumerator2 = dt.Rows.GetEnumerator();
                while ((enumerator2.MoveNext()))
                {
                    DataRow dr = (DataRow)enumerator2.Current;
                    sqlCommand = cmd;
                    sqlCommand.CommandText = Conversions.ToString(Operators.AddObject(sqlCommand.CommandText, Operators.ConcatenateObject(Operators.ConcatenateObject("update tbl_Kol set C_Sharh='" + dr["C_Sharh"].ToString().Replace("ﻱ", "ی").Replace("ﻙ", "ک").Replace("'", "''") + "'" + " where ID_kol=", dr["ID_Kol"]), ";")));
                }
            }
            finally
            {
                if (enumerator2 is IDisposable)
                {
                (enumerator2 as IDisposable).Dispose();
                }
            }

            da.SelectCommand.CommandText = "Select Tbl_Moin.ID_Moein, Tbl_Moin.C_Sharh From Tbl_Moin";
            dt.Clear();
            da.Fill(dt);
            IEnumerator enumerator3 = default(IEnumerator);
            try
            {
                enumerator3 = dt.Rows.GetEnumerator();
                while ((enumerator3.MoveNext()))
                {
                    DataRow dr = (DataRow)enumerator3.Current;
                    sqlCommand = cmd;
                    sqlCommand.CommandText = Conversions.ToString(Operators.AddObject(sqlCommand.CommandText, Operators.ConcatenateObject(Operators.ConcatenateObject("update tbl_Moin set C_Sharh='" + dr["C_Sharh"].ToString().Replace("ﻱ", "ی").Replace("ﻙ", "ک").Replace("'", "''") + "'" + " where ID_Moein=", dr["ID_Moein"]), ";")));
                }
            }
            finally
            {
                if (enumerator3 is IDisposable)
                {
                (enumerator3 as IDisposable).Dispose();
                }
            }

            da.SelectCommand.CommandText = "Select Tbl_Taf.ID_Taf, Tbl_Taf.C_Sharh From Tbl_Taf";
            dt.Clear();
            da.Fill(dt);
            IEnumerator enumerator4 = default(IEnumerator);
            try
            {
                enumerator4 = dt.Rows.GetEnumerator();
                while ((enumerator4.MoveNext()))
                {
                    DataRow dr = (DataRow)enumerator4.Current;
                    sqlCommand = cmd;
                    sqlCommand.CommandText = Conversions.ToString(Operators.AddObject(sqlCommand.CommandText, Operators.ConcatenateObject(Operators.ConcatenateObject("update tbl_Taf set C_Sharh='" + dr["C_Sharh"].ToString().Replace("ﻱ", "ی").Replace("ﻙ", "ک").Replace("'", "''") + "'" + " where ID_Taf=", dr["C_Sharh"]), ";")));
                }
            }
            finally
            {
                if (enumerator4 is IDisposable)
                {
                (enumerator4 as IDisposable).Dispose();
                }
            }

            // If no row was found in any table, the batch is empty and nothing is executed.
            if (Operators.CompareString(cmd.CommandText, "", false) != 0)
            {
                cmd.ExecuteNonQuery();
            }

            MessageBox.ShowMessage("نام حساب ها، کل ها، معین ها و تفصیلی ها به درستی اصلاح گردیده است", MessageBox.MessageDlgType.Information);
            return result;
        }

        /// <summary>
        /// Rounds to K_Float decimal places using .NET's default round-to-even rule. With K_Float
        /// 0, 2.5 gives 2 and 3.5 gives 4. With K_Float 2, 12.3456 gives 12.35.
        /// </summary>
        public static double SetMoneyNumeric(double number)
        {
            return Math.Round(number, KindVahed.K_Float);
        }

        /// <summary>
        /// Drops the fraction toward zero, ignoring K_Float, so 3.7 gives 3 and -3.7 gives -3.
        /// </summary>
        public static double SetMoneyNumericMaliat(double number)
        {
            return Math.Truncate(number);
        }
    }
}
