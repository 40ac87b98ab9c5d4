/*
 * Holds the program's user-facing Persian message texts as public string constants, plus static
 * methods that wrap a caller-supplied value such as a year, number, row or name in a fixed
 * sentence. Nothing here keeps state. Every member is either a compile-time constant or a static
 * method that builds a new string from its arguments by concatenation, so no call order is needed.
 * Callers read a constant or call a builder, then pass the result to whatever shows it. Because
 * the texts are const, their values are copied into calling code when it compiles, so an edited
 * text reaches another assembly only after that assembly is rebuilt.
 */
namespace midevio
{
    /// <summary>
    /// Used only through the class name, since it declares no instance members. It can still be
    /// constructed, because it is not marked static, but an instance gives access to nothing.
    /// </summary>
    public class clsMessages
    {
        public const string DELETE_RECORD = "";
        /// <summary>
        /// The required screen size exists only as words inside this literal. No numeric member of
        /// this class holds it, so changing the size means editing the text itself.
        /// </summary>
        public const string NotValid_Resolution = "!لطفاً دقت صفحه نمایش (رزولوشن )نمایش را به حالت 768*1024 تبدیل نمایید";
        public const string NotValid_DB = ".امکان دسترسی به اطلاعات سال مالی انتخاب شده، وجود ندارد";
        public const string EXIST_DB = "!سال مالی وارد شده، وجود دارد";
        public const string ENTER_DAFTR = ".نام دفتر را وارد نمایید";
        public const string ENTER_MRKZ = ".نام مرکز را وارد نمایید";
        public const string ENTER_MOASSE = ".نام موسسه را وارد نمایید";
        
        public const string ENTER_YEAR = ".سال مالی را وارد نمایید";
        public const string ENTER_DATE_F = ".تاریخ شروع دوره را وارد نمایید";
        public const string ENTER_DATE_E = ".تاریخ پایان دوره را وارد نمایید";
        /// <summary>
        /// Two date-range texts with different meanings. NotValid_DATE reports a range that is
        /// wrong in itself. NotValid_DATE_YEAR reports a range that does not match the chosen
        /// fiscal year.
        /// </summary>
        public const string NotValid_DATE = ".محدوده تاریخ صحیح نمی باشد";
        public const string NotValid_DATE_YEAR = ".محدوده تاریخ با سال مالی مطابقت ندارد";
        public const string DontCompleted = ".این قسمت از برنامه آماده استفاده نمی باشد";
        public const string ChangeYear_CloseWindows = ".برای تغییر سال مالی، ابتدا کلیه پنجره ها را باید ببندید";


        /// <summary>
        /// Code prompts, one for each level of the account hierarchy (general, subsidiary, detail),
        /// followed by the group-code and title prompts.
        /// </summary>
        public const string ENTER_CODE_KOL = ".کد حساب کل را وارد نمایید";
        public const string ENTER_CODE_MON = ".کد حساب معین را وارد نمایید";
        public const string ENTER_CODE_TAF = ".کد حساب تفصیلی را وارد نمایید";

        public const string ENTER_CODE_Grp = ".کد گروه حساب را وارد نمایید";

        public const string ENTER_TITLE = ".عنوان حساب را وارد نمایید";

        /// <summary>
        /// These texts only report an outcome and carry no condition of their own. The caller
        /// decides, for example, that a code is duplicated or that an account still has sub-items
        /// or turnover, then shows the matching text.
        /// </summary>
        public const string EXIST_CODE = "!کد وارد شده، تکراری می باشد";
        public const string EXIST_SUB = "!حساب دارای زیرگروه می باشد، نمی توان آن را حذف نمود";
        public const string USED_CODE = "!حساب در سند حسابداری،فاکتور،چک و یا اشخاص دارای گردش می باشد، نمی توان آن را حذف نمود";
        public const string USED_GrpCode = "!گروه در سرفصل حسابها موجود می باشد، نمی توان آن را حذف نمود";

        public const string NotValid_CodeGrp = "!کد گروه حساب معتبر نمی باشد";
        public const string NotValid_CodeKol = "!کد کل صحیح نمی باشد";
        public const string NotValid_CodeMon = "!کد معین صحیح نمی باشد";

        /// <summary>
        /// The last active unit is guarded by two separate texts: one for an attempt to disable it
        /// and one for an attempt to delete it.
        /// </summary>
        public const string All_Mrkz_ARE_Disable = "!تمام مراکز غیر فعال هستند. اجازه غیر فعال کردن این مرکز را ندارید";
        public const string NotAllow_DEL_MRKZ = ".امکان حذف آخرین مرکز فعال وجود ندارد";
        public const string Deleted_Sanad = ".سند حذف شده است";

        /// <summary>
        /// Permission denials, one for each action. NotAllow_LIST's text refers to printing, not
        /// listing, so pick it by its wording rather than by its name.
        /// </summary>
        public const string NotAllow_ADD = "!این کاربر اجازه افزودن ندارید";
        public const string NotAllow_DEL = "!این کاربر اجازه حذف ندارید";
        public const string NotAllow_EDIT = "!این کاربر اجازه اصلاح ندارید";
        public const string NotAllow_LIST = "!این کاربر اجازه چاپ ندارید";
        public const string NotAllow_ADD_DB = "!این کاربر اجازه ایجاد سال مالی را ندارید";
        public const string NotAllow_DEL_DB = "!این کاربر اجازه حذف سال مالی را ندارید";
        public const string NotAllow_Access = "!این کاربر اجازه دسترسی به این قسمت را ندارید";
        /// <summary>
        /// This denial concerns editing vouchers dated on earlier days. It is separate from the
        /// general edit denial above.
        /// </summary>
        public const string NotAllow_EditLastSanad = "!این کاربر اجازه ویرایش سند، روزهای قبل را ندارید";


        public const string ENTER_NO_SANAD = ".شماره سند را وارد نمایید";
        public const string ENTER_DATE_SANAD = ".تاریخ سند را وارد نمایید";
        public const string ENTER_CODE_ACC = ".کد حساب را وارد نمایید";
        public const string NotValid_CODE_ACC = ".کد حساب معتبر نمی باشد";
        public const string ENTER_MONEY = ".مبلغ را وارد نمایید";
        /// <summary>
        /// States the voucher balance rule: total debit must equal total credit. The check itself
        /// lives with the caller.
        /// </summary>
        public const string NotValid_BedBes = ".مجموع مبلغ بدهکار و بستانکار باید با هم برابر باشد";
        public const string NotValid_DATE_SANAD = ".محدوده تاریخ وارد شده، خارج از سال مالی می باشد";
        public const string EXIST_SANAD_NO = ".شماره سند تکراری است";
        /// <summary>
        /// Shown when another user holds the voucher open. The invoice and payment-sheet texts
        /// further down follow the same sentence pattern.
        /// </summary>
        public const string InEdit_Sanad = "!این سند در حال ویرایش توسط کاربری دیگر می باشد";
        public const string NotValid_SANAD_NO = ".محدوده سند معتبر نمی باشد";
        /// <summary>
        /// One refusal for each reason a voucher cannot be edited: it is permanent, or it came from
        /// a warehouse invoice, cash and bank, or a bill of lading. The suffix letters are used as
        /// they stand.
        /// </summary>
        public const string CanNotEdit_SANAD_Flag = ".سند دائمی است، نمی توان آن را ویرایش کرد";
        public const string CanNotEdit_SANAD_Type_A = ".سند انتخاب شده، سند فاکتور انبار است، نمی توان آن را ویرایش کرد";
        public const string CanNotEdit_SANAD_Type_N = ".سند انتخاب شده، سند نقد و بانک است، نمی توان آن را ویرایش کرد";
        public const string CanNotEdit_SANAD_Type_B = ".سند انتخاب شده، سند بارنامه است، نمی توان آن را ویرایش کرد";
        
        public const string ConflictCoding = ".کدینگ سال مالی انتخاب شده با اطلاعات سند همانگی ندارد";
        public const string CanNotMove_SANAD_Flag = ".سند دائمی است، نمی توان آن را انتقال داد";

        /// <summary>
        /// Names starting with QUS_ are phrased as yes/no questions ending in a question mark. Most
        /// other constants are statements ending in "." or "!".
        /// </summary>
        public const string QUS_SAVE = "اطلاعات وارد شده ذخیره شود؟";


        //------------------------common---------------------------

        public const string ENTER_CODE_MRKZ = ".كد مركز را وارد نمایید";
        /// <summary>
        /// In this group and several below, the word for "code" is written with the Arabic kaf,
        /// while other lines use the Persian keh. A text search using one spelling will not find
        /// lines written with the other.
        /// </summary>
        public const string USED_CODE_MRKZ = "!مركز دارای سند می باشد، نمی توان آن را حذف نمود";
        public const string ENTER_TITLE_MRKZ = ".عنوان مركز را وارد نمایید";

        public const string ENTER_CODE_GRPHSB = ".كد گروه حساب را وارد نمایید";
        public const string ENTER_TITLE_GRPHSB = ".عنوان گروه حساب را وارد نمایید";
        public const string ENTER_TITLE_SHARH = ".شرح را وارد نمایید";

        /// <summary>
        /// A generic delete confirmation that names no record. The builders near the end of the
        /// class produce confirmations that include the record number or name.
        /// </summary>
        public const string DELETE_REC = "جهت حذف نمودن، مطمئن هستید؟";
        public const string ENTER_CODE_CHECK = ".شماره چك را وارد نمایید";
        public const string ENTER_CODE_HSB = ".كد حساب را وارد نمایید";
        public const string ENTER_NAME_PRSN = ".نام شخص را وارد نمایید";
        public const string ENTER_CODE_ARZ = ".كد ارز را وارد نمایید";
        public const string ENTER_TITLE_ARZ = ".عنوان ارز را وارد نمایید";
        
        public const string USED_CODE_Anbar = "!انبار دارای گردش می باشد، نمی توان آن را حذف نمود";
        public const string USED_CODE_Grp = "!گروه دارای گردش می باشد، نمی توان آن را حذف نمود";
        public const string USED_CODE_Prsn = "!شخص دارای گردش می باشد، نمی توان آن را حذف نمود";
        public const string USED_CODE_GrpKala = "!گروه کالا دارای گردش می باشد، نمی توان آن را حذف نمود";
        public const string USED_CODE_GrpPrsn = "!گروه شخص دارای گردش می باشد، نمی توان آن را حذف نمود";
        public const string USED_CODE_Kala = "!کالا دارای گردش می باشد، نمی توان آن را حذف نمود";
        public const string USED_CODE_Vahed = "!واحد دارای گردش می باشد، نمی توان آن را حذف نمود";
        
        
        public const string USED_CODE_Arz = "! ارز دارای گردش می باشد، نمی توان آن را حذف نمود";
        public const string USED_CODE_Bnk = "! بانک دارای گردش می باشد، نمی توان آن را حذف نمود";
        public const string USED_CODE_shrh = "! شرح دارای گردش می باشد، نمی توان آن را حذف نمود";
        public const string USED_CODE_Check = "! چک دارای گردش می باشد، نمی توان آن را حذف نمود";
        
        
        public const string USED_CODE_GrpKalaTsh = "!تشابه کالا دارای گردش می باشد، نمی توان آن را حذف نمود";
        public const string ENTER_TITLE_TSh = "!عنوان تشابه کالا را وارد نمایید";
        public const string NotValid_CodeKala = "!کد کالا معتبر نمی باشد";
        public const string NotValid_CodePrsn = "!کد شخص معتبر نمی باشد";
        /// <summary>
        /// A confirmation warning that changing an account code also rewrites that code in
        /// dependent tables. The tables are listed only as text, so keep this wording aligned with
        /// what the caller actually updates.
        /// </summary>
        public const string QUS_MOVE_CODING_HSAB = "با تغییر کد حساب، شماره این کد در جدول اطلاعات سند حسابداری، چک، انبار، فاکتور، اشخاص و نقدوبانک، تغییر می نماید. آیا مایل به ادامه کار هستید؟";
        public const string QUS_MOVE_CODING_KALA = "با تغییر کد کالا، عدد این کد در جدول اطلاعات موجودی اولیه، آنالیز کالا و فاکتور، تغییر می نماید. آیا مایل به ادامه کار هستید؟";
        public const string ENTER_TITLE_BANK = ".نام بانك را وارد نمایید";
        public const string ENTER_CODE_BANK = ".كد بانك را وارد نمایید";
        public const string ENTER_DATE_CHECK = ".تاریخ چک را وارد نمایید";
        public const string ENTER_DATE_VOSOL = ".تاریخ وصول چک را وارد نمایید";
        public const string ENTER_MAB_CHECK = ".مبلغ چک را وارد نمایید";
        public const string ENTER_VAZIAT_CHECK = ".وضعیت چک را مشخص نمایید";
        
        public const string ENTER_ARZ = ".مقدار ارز را وارد نمایید";
        public const string ENTER_ARZ_TYPE = ".نوع ارز را وارد نمایید";
        public const string ENTER_ARZ2RIAL = ".مقدار تبدیل به ریال را وارد نمایید";
        public const string NotUse_Report_Inf = ".اطلاعاتی موجود نمی باشد";
        public const string EXIST_Check = ".شماره چک تکراری است";

        public const string ENTER_USER_NAME = ".نام کاربر را وارد نمایید";
        public const string ENTER_TimeF = ".زمان شروع، برای استفاده از سیستم را وارد نمایید";
        public const string ENTER_TimeE = ".زمان پایان استفاده از سیستم را وارد نمایید";
        public const string NotValid_UserPass = ".کلمه عبور و تکرار آن با هم یکسان نمی باشند";
        public const string Duplicate_UserName = ".کاربری با این نام وجود دارد";
        public const string NotAllow_EdNe_User = ".شما اجازه ویرایش و یا ایجاد کاربر بالاتر از خود را ندارید";
        public const string ENTER_CODE_VAHED = ".كد واحد را وارد نمایید";
        public const string ENTER_TITLE_VAHED = ".عنوان واحد را وارد نمایید";
        
        public const string ENTER_CODE_GRPKALA = ".كد گروه كالا را وارد نمایید";
        public const string ENTER_TITLE_GRPKALA = ".عنوان گروه كالا را وارد نمایید";
        public const string ENTER_CODE_GRPMOSHTARI = ".كد گروه شخص را وارد نمایید";
        public const string ENTER_TITLE_GRPMOSHTARI = ".عنوان گروه شخص را وارد نمایید";
        public const string Duplicate_GRP = ".گروهی با این نام وجود دارد";
        
        public const string ENTER_CODE_GRPKALATsh = ".كد تشابه كالا را وارد نمایید";
        public const string ENTER_TITLE_GRPKALATsh = ".عنوان تشابه كالا را وارد نمایید";

        public const string ENTER_CODE_KALA = ".كد كالا را وارد نمایید";
        public const string ENTER_TITLE_KALA = ".عنوان كالا را وارد نمایید";
        /// <summary>
        /// States that the maximum must be greater than the minimum, so equal values count as
        /// invalid under this wording.
        /// </summary>
        public const string NOTVALID_MINMAX_KALA = ".حداكثر مقدار باید از حداقل مقدار بیشتر باشد";
        public const string Duplicate_KALA = ".كالا با این نام وجود دارد";

        public const string ENTER_CODE_MOSHTARI = ".كد شخص را وارد نمایید";
        public const string ENTER_TITLE_MOSHTARI = ".عنوان شخص را وارد نمایید";
        public const string Duplicate_MOSHTARI = ".شخص با این کد وجود دارد";


        public const string ENTER_CODE_ANBAR = ".كد انبار را وارد نمایید";
        public const string NotValid_CODE_ANBAR = ".کد انبار معتبر نمی باشد";
        /// <summary>
        /// Two separate barcode failures: the goods code embedded in the barcode, and the barcode's
        /// length.
        /// </summary>
        public const string NotValid_BARCODE_Code = ".کدکالای بارکد معتبر نمی باشد";
        public const string NotValid_BARCODE_Len = ".طول بارکد معتبر نمی باشد";
        public const string ENTER_TITLE_ANBAR = ".عنوان انبار را وارد نمایید";
        public const string Duplicate_ANBAR = ".انبار با این کد وجود دارد";
        public const string Duplicate_MOJODI = ".كالا در این انبار وجود دارد";
        public const string NotDefine_CodeVahedTolid = ".کد واحد تولید برای انبار تعریف نشده است";
        /// <summary>
        /// Requires the minimum and maximum to lie inside the price range, whereas
        /// NOTVALID_MINMAX_KALA only orders the two values.
        /// </summary>
        public const string NotValidMinMax = ".بازه حداقل و حداکثر می بایست در رنج قیمتها قرار داشته باشد";


        public const string ENTER_CODE_KAFACTOR = ".كد را وارد نمایید";
        public const string ENTER_TITLE_KAFACTOR = ".عنوان را وارد نمایید";
        public const string ENTER_Darsad = ".مقدار درصد را وارد نمایید";
        public const string ENTER_Mablagh = ".مبلغ را وارد نمایید";

        public const string ENTER_MOJODI_MOJKOLI = ".مقدار كلی را وارد نمایید ";
        public const string NotExist_MOJODI_MANFI = ".این مقدار کالا موجود نمی باشد";



        /// <summary>
        /// The same credit-limit condition is given in two forms. The statement here blocks the
        /// action, while QUS_HadeEtebar asks whether to continue registering the invoice, so the
        /// caller chooses between a hard stop and a prompt.
        /// </summary>
        public const string NotValidHadeEtebar = ".مانده حساب شخص بیشتر از حد اعتبار آن می باشد";
        public const string QUS_HadeEtebar = "مانده حساب شخص بیشتر از حد اعتبار آن می باشد. آیا مایل به ادامه ثبت فاکتور می باشید؟";
        public const string ENTER_CODING_ANBAR = ".کدینگ انبار بصورت کامل تعیین نشده است";
        /// <summary>
        /// Asked when the entered quantity is below the ordered quantity, letting the user proceed
        /// anyway.
        /// </summary>
        public const string QUS_Num2_LessThan_Num = "تعداد وارد شده از مقدار سفارش کمتر است. آیا مایل به ادامه کار هستید؟";
        public const string ENTER_DATE_Factor = ".تاریخ فاکتور را وارد نمایید";
        public const string InEdit_Factor = "!این فاکتور در حال ویرایش توسط کاربری دیگر می باشد";
        /// <summary>
        /// An invoice is locked once its linked accounting voucher is permanent. FixSanad_Payment
        /// applies the same rule to payment sheets.
        /// </summary>
        public const string FixSanad_Factor = ".وضعیت سند حسابداری مرتبط با فاکتور، دائم می باشد. نمی توان فاکتور را ویرایش نمود";
        public const string NotValid_MinMax_Mab = ".مبلغ وارد شده، خارج از محدوده قیمت می باشد";


        public const string ENTER_DATE_CBN = ".تاریخ برگه را وارد نمایید";
        public const string ENTER_CODE_Pardakht = ".کد پرداخت کننده را وارد نمایید";
        public const string ENTER_CODE_Daryaft = ".کد دریافت کننده را وارد نمایید";
        public const string NotValid_CODE_Pardakht = ".کد پرداخت کننده معتبر نمی باشد";
        public const string NotValid_CODE_Daryaft = ".کد دریافت کننده معتبر نمی باشد";
        public const string EXIST_Payment_NO = ".شماره برگه تکراری است";
        public const string InEdit_Payment = "!این برگه در حال ویرایش توسط کاربری دیگر می باشد";
        public const string FixSanad_Payment = ".وضعیت سند حسابداری مرتبط با برگه، دائم می باشد. نمی توان برگه را ویرایش نمود";
        public const string Enter_Data = ".برگه فاقد اطلاعات است";
        /// <summary>
        /// Tells the user that cheque data changed and the sheet must be saved before the change
        /// counts.
        /// </summary>
        public const string CheckChanged_NoSave = ".اطلاعات چک تغییر یافته است، لطفا برگه را ذخیره فرمایید";

        public const string RESTORED = "!اطلاعات با موفقیت بازیابی شد";
        public const string BACKUPED = "!نسخه پشتیبان ایجاد شد";
        public const string ChoseYear = ".سال مالی را انتخاب نمایید";
        public const string ChoseFilePath = ".مسیر فایل را وارد نمایید";
        /// <summary>
        /// Two opposite restore directions, between system data and fiscal-year data. Showing the
        /// wrong one would ask the user to confirm an overwrite in the wrong direction.
        /// </summary>
        public const string QUS_RestoreMainOnAcc = "آیا مطمئن به بازیابی اطلاعات سیستمی بر روی اطلاعات سال مالی هستید؟";
        public const string QUS_RestoreAccOnMain = "آیا مطمئن به بازیابی اطلاعات سال مالی بر روی اطلاعات سیستمی هستید؟";
        /// <summary>
        /// Warns that restoring deletes the selected year's data and replaces it with the backup's
        /// data.
        /// </summary>
        public const string QUS_Restore = "با انجام عمل بازیابی، اطلاعات سال مالی انتخاب شده حذف می شود و اطلاعات فایل پشتیبان جایگزین آن می گردد. آیا مایل به ادامه کار هستید؟";
        public const string NotValid_TwoChoice = ".اجازه بازیابی بر روی دو بانک اطلاعاتی را بصورت هم زمان ندارید";

        public const string NotValid_Passwords = ".کلمه رمز و تکرار آن با هم یکسان نمی باشند";
        public const string NotValid_Pass = ".کلمه رمز صحیح نمی باشد";
        public const string Duplicate_CodeOrName = ".کد و یا نام تکراری می باشد";
        public const string Duplicate_Code = ".نام وارد شده، تکراری می باشد";
        /// <summary>
        /// Two halves of one notice about a database in use. The second text tells the user to
        /// leave the program and retry the restore.
        /// </summary>
        public const string ERROR_DATABASE_IsInUsed = "!بانک اطلاعاتی در حال استفاده است. امکان بازیابی آن در این زمان وجود ندارد";
        public const string ERROR_DATABASE_IsInUsed2 = "لطفا از برنامه خارج شده و مجددا عمل بازیابی را انجام دهید";

        public const string ENTER_SANAD_VAREDE = ".اسناد وارده مورد نظر را انتخاب نمایید";
        public const string ENTER_SANAD_SADERE = ".اسناد صادره مورد نظر را انتخاب نمایید";



        /// <summary>
        /// This text and the ones below belong to payroll. They cover duplicate years, arrears per
        /// person and month, loan instalments already paid, and monthly runs.
        /// </summary>
        public const string Duplicate_Field_Year = ".سال وارد شده، تکراری می باشد";


        public const string Duplicate_PCode_Year_Mon = ".برای این شخص در این سال و ماه، اطلاعات معوقه وارد شده است";
        public const string Duplicate_FilCode = ".فیلد حقوقی وارد شده، تکراری می باشد";
        public const string PayedVam = ".اقساط وام پرداخت شده و قابل ویرایش نمی باشد";
        public const string CAN_NOT_EDIT_INFO_MONTH = ".امکان ویرایش اطلاعات این ماه وجود ندارد";
        public const string Changed_Month_Hoghogh = "!ماه اجرای حقوق تغییر یافت";
        public const string Enter_Person_Code = ".کد پرسنلی را وارد نمایید";

        /// <summary>
        /// A paired confirmation and result for computing all staff salaries. QUS_DelHoghoghMonth
        /// and Del_Information form the same pair for deleting the current month.
        /// </summary>
        public const string QUS_EjraHoghogh = "آیا مایل به محاسبه حقوق کلیه پرسنل می باشید؟";
        public const string QUS_DelHoghoghMonth = "آیا مایل به حذف اطلاعات حقوق ماه جاری کلیه پرسنل می باشید؟";
        public const string EjraHoghogh = ".حقوق کلیه پرسنل محاسبه شد";
        public const string ERROR_INMONTH = ".برای ماه انتخاب شده، اطلاعاتی وجود ندارد";
        public const string ERROR_INMONTH_AND_ACTIVE = ".اطلاعات این ماه انتقال یافته است";
        public const string Export_Information = ".اطلاعات به ماه انتقال یافت";
        public const string Del_Information = ".اطلاعات حقوق ماه جاری حذف گردید";
        
        /// <summary>
        /// Returns "!" followed by name and the fixed prompt ending, joined with no separator, so
        /// any spacing must come with name. For example, EnterX("X") starts with "!X" and the
        /// Persian words follow directly. A null name adds nothing, because C# string concatenation
        /// treats null as empty.
        /// </summary>
        public static string EnterX(string name)
        {
            return "!" + name + "را وارد نمایید";
        }

        /// <summary>
        /// Uses the same shape as EnterX, with the "not valid" ending instead of the prompt ending.
        /// </summary>
        public static string NotValidX(string name)
        {
            return "!" + name + "معتبر نمی باشد";
        }



        /// <summary>
        /// Takes object, so concatenation calls the value's ToString. An int and a string both
        /// work, and null yields the sentence with nothing in the gap. The value is placed directly
        /// before the closing words with no space.
        /// </summary>
        public static string Question_DelDB(object year)
        {
            return "آیا مایل به حذف اطلاعات سال مالی " + year + "می باشید؟";
        }

        /// <summary>
        /// Uses the same pattern as Question_DelDB, reporting that the year's data was deleted.
        /// </summary>
        public static string Information_DelDB(object year)
        {
            return "اطلاعات سال مالی " + year + "حذف گردید";
        }
        /// <summary>
        /// The year is followed by a comma and then the rest of the sentence.
        /// </summary>
        public static string InUse_DB(object year)
        {
            return "سال مالی " + year + "، در حال استفاده می باشد";
        }
        /// <summary>
        /// Reports that the year still holds data, typically before a delete of that year. Its
        /// shape matches InUse_DB.
        /// </summary>
        public static string EXIST_DATA_DB(object year)
        {
            return "سال مالی " + year + "، دارای اطلاعات می باشد";
        }
        /// <summary>
        /// The voucher number is inserted as given. Question_DelSanad("25") produces the question
        /// with "25" directly followed by its closing words.
        /// </summary>
        public static string Question_DelSanad(string s_sanad)
        {
            return "آیا مایل به حذف سند شماره " + s_sanad + "می باشید؟";
        }

        /// <summary>
        /// Asks whether to save an edited cheque, with the cheque number placed between the opening
        /// and the rest of the question.
        /// </summary>
        public static string QUS_SAVE_Check(string c_check)
        {
            return "چك شماره " + c_check + "ویرایش شده است. ذخیره شود؟";
        }


        /// <summary>
        /// The same delete-question shape, used here with a user number.
        /// </summary>
        public static string Question_DelUser(string u_no)
        {
            return "آیا مایل به حذف کاربر شماره " + u_no + "می باشید؟";
        }

        public static string Question_DelFactor(string f_no)
        {
            return "آیا مایل به حذف فاکتور شماره " + f_no + "می باشید؟";
        }
        /// <summary>
        /// The user name sits between two Persian words with no space on either side, so the
        /// caller's string controls the spacing.
        /// </summary>
        public static string Error_UserIsOnLine(string u_name)
        {
            return "کاربر" + u_name + "در حال حاضر در سیستم می باشد";
        }

        /// <summary>
        /// Takes the row as a string, so the caller decides how the row number is formatted before
        /// it appears.
        /// </summary>
        public static string Question_DelRelCheck(string row)
        {
            return "آیا در مورد حذف چک در ردیف " + row + "اطمینان دارید؟";
        }
        public static string Question_DelMojodi(string u_no)
        {
            return "آیا مایل به حذف موجودی شماره " + u_no + "می باشید؟";
        }
        public static string Question_DelKala(string u_no)
        {
            return "آیا مایل به حذف كالا شماره " + u_no + "می باشید؟";
        }


        public static string Question_DelMoshtari(string u_no)
        {
            return "آیا مایل به حذف شخص شماره " + u_no + "می باشید؟";
        }
        /// <summary>
        /// Inserts the warehouse identifier once near the start, followed by a long fixed warning
        /// about warehouses with higher coding and user settings. The argument appears nowhere else
        /// in the text.
        /// </summary>
        public static string Question_DelAnbar(string u_no)
        {
            return "آیا مایل به حذف انبار " + u_no + "می باشید؟درصورت حذف شماره انبار دسترسی به انبار های بالاتر نیز به صورت بصورت خودکار از فعالیت خارج خواهد شد. لطفا جهت اطمینان از درستی و کامل بودن اطلاعات(انبار های دارای کدینگ بالاتر ) اطلاعات انبار را بررسی فرمایید. این انبار از دیگر قسمتهای برنامه استفاده شده است . لطفا از برقراری تنظیمات انبار برای کاربران اطمینان حاصل نمایید";
        }

        /// <summary>
        /// Question_Del, Question_DelKAFactor and Question_DelData build identical text for the
        /// same argument, so any one of them can serve a generic "delete X?" question.
        /// </summary>
        public static string Question_Del(string str)
        {
            return "آیا مایل به حذف " + str + "می باشید؟";
        }
        public static string Question_DelKAFactor(string u_no)
        {
            return "آیا مایل به حذف " + u_no + "می باشید؟";
        }

        /// <summary>
        /// The question word here is spelled with the Arabic yeh, unlike the Persian yeh used in
        /// the other questions. Text compared or searched against the others will differ.
        /// </summary>
        public static string Question_DelPayment(string p_no)
        {
            return "آيا مايل به حذف برگه شماره " + p_no + "می باشید؟";
        }
        /// <summary>
        /// Builds a delete question for a payment identified by code, in the same shape as the
        /// other delete questions.
        /// </summary>
        public static string Question_DelGhests(string m_code)
        {
            return "آیا مایل به حذف پرداخت کد " + m_code + "می باشید؟";
        }
        public static string Question_DelData(string p_name)
        {
            return "آیا مایل به حذف " + p_name + "می باشید؟";
        }


        /// <summary>
        /// Inserts the given software name into a sentence saying this user may use no other
        /// software. The parameter name is used as it stands.
        /// </summary>
        public static string NotAllow_COMPANY(string comnay_Name)
        {
            return "این کاربر به جز نرم افزار " + comnay_Name + "هیچ نرم افزار دیگری را مجاز به استفاده نمی باشد";
        }

        /// <summary>
        /// Argument order matters. Year1 is the backup's fiscal year and Year2 is the year being
        /// overwritten. RestoreOnDiffYear("A", "B") asks about restoring A's backup onto B, and
        /// swapping the arguments reverses the question.
        /// </summary>
        public static string RestoreOnDiffYear(string Year1, string Year2)
        {
            return "قصد بازیابی نسخه پشتیبان سال مالی " + Year1 + "بر روی سال مالی " + Year2 + "می باشید؟";
        }
    }
}
