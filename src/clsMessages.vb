' Holds the Persian texts that the program's forms show to users: prompts for missing input,
' validation errors, permission refusals, delete refusals and yes/no questions. Fixed texts are
' public constants. Texts that need a caller's value, such as a year, a document number or a name,
' come from shared functions that join that value into a fixed sentence. Nothing here displays a
' dialog or keeps state: callers read a constant or call a function and pass the string on.
' Because the values are constants, referencing assemblies keep a copy of them, so changing a text
' means rebuilding those assemblies as well.
Namespace الماس
''' <summary>
''' Every field is a Const and every function is Shared, so callers reach all members through the
''' class name and never need an instance.
''' </summary>
Public Class clsMessages
    Public Const DELETE_RECORD = ""
    ''' <summary>
    ''' The text only states the required resolution. This class does no screen-size comparison of
    ''' its own.
    ''' </summary>
    Public Const NotValid_Resolution = "!لطفاً دقت صفحه نمایش (رزولوشن )نمایش را به حالت 768*1024 تبدیل نمایید"
    Public Const NotValid_DB = ".امکان دسترسی به اطلاعات سال مالی انتخاب شده، وجود ندارد"
    ''' <summary>
    ''' This form names no year. EXIST_DATA_DB further down builds a similar sentence that includes
    ''' the year.
    ''' </summary>
    Public Const EXIST_DB = "!سال مالی وارد شده، وجود دارد"
    Public Const ENTER_DAFTR = ".نام دفتر را وارد نمایید"
    Public Const ENTER_MRKZ = ".نام مرکز را وارد نمایید"
    Public Const ENTER_MOASSE = ".نام موسسه را وارد نمایید"
    Public Const ENTER_YEAR = ".سال مالی را وارد نمایید"
    Public Const ENTER_DATE_F = ".تاریخ شروع دوره را وارد نمایید"
    Public Const ENTER_DATE_E = ".تاریخ پایان دوره را وارد نمایید"
    Public Const NotValid_DATE = ".محدوده تاریخ صحیح نمی باشد"
    Public Const NotValid_DATE_YEAR = ".محدوده تاریخ با سال مالی مطابقت ندارد"
    Public Const DontCompleted = ".این قسمت از برنامه آماده استفاده نمی باشد"
    ''' <summary>
    ''' Most fixed texts here put their closing '.' or '!' as the first character of the literal.
    ''' Question texts instead end with '؟' at the end of the literal. New entries stay consistent
    ''' if they copy the form of their neighbours.
    ''' </summary>
    Public Const ChangeYear_CloseWindows = ".برای تغییر سال مالی، ابتدا کلیه پنجره ها را باید ببندید"

    ''' <summary>
    ''' Each prompt in this group is a complete sentence with no placeholder. When the field name
    ''' has to vary, EnterX builds the sentence instead.
    ''' </summary>
    Public Const ENTER_CODE_KOL = ".کد حساب کل را وارد نمایید"
    Public Const ENTER_CODE_MON = ".کد حساب معین را وارد نمایید"
    Public Const ENTER_CODE_TAF = ".کد حساب تفصیلی را وارد نمایید"
    Public Const ENTER_CODE_Grp = ".کد گروه حساب را وارد نمایید"
    Public Const ENTER_TITLE = ".عنوان حساب را وارد نمایید"
    Public Const EXIST_CODE = "!کد وارد شده، تکراری می باشد"
    ''' <summary>
    ''' This delete refusal and the USED_* texts below state only the outcome. Deciding whether a
    ''' record still has dependants is left to the caller.
    ''' </summary>
    Public Const EXIST_SUB = "!حساب دارای زیرگروه می باشد، نمی توان آن را حذف نمود"
    Public Const USED_CODE = "!حساب در سند حسابداری،فاکتور،چک و یا اشخاص دارای گردش می باشد، نمی توان آن را حذف نمود"
    Public Const USED_GrpCode = "!گروه در سرفصل حسابها موجود می باشد، نمی توان آن را حذف نمود"

    Public Const NotValid_CodeGrp = "!کد گروه حساب معتبر نمی باشد"
    Public Const NotValid_CodeKol = "!کد کل صحیح نمی باشد"
    Public Const NotValid_CodeMon = "!کد معین صحیح نمی باشد"


    ''' <summary>
    ''' The two texts differ in punctuation ('!' against '.') as well as in wording, so they are not
    ''' interchangeable in a dialog.
    ''' </summary>
    Public Const All_Mrkz_ARE_Disable = "!تمام مراکز غیر فعال هستند. اجازه غیر فعال کردن این مرکز را ندارید"
    Public Const NotAllow_DEL_MRKZ = ".امکان حذف آخرین مرکز فعال وجود ندارد"

    Public Const Deleted_Sanad = ".سند حذف شده است"

    ''' <summary>
    ''' NotAllow_ADD, NotAllow_DEL, NotAllow_EDIT and NotAllow_LIST hold exactly the same text as
    ''' NoAccessAdd, NoAccessDel, NoAccessEdit and NoAccessList further down. Each pair is stored
    ''' separately, so a wording change must be made in both to keep the dialogs identical.
    ''' </summary>
    Public Const NotAllow_ADD = "!این کاربر اجازه افزودن ندارید"
    Public Const NotAllow_DEL = "!این کاربر اجازه حذف ندارید"
    Public Const NotAllow_EDIT = "!این کاربر اجازه اصلاح ندارید"
    Public Const NotAllow_LIST = "!این کاربر اجازه چاپ ندارید"
    Public Const NotAllow_ADD_DB = "!این کاربر اجازه ایجاد سال مالی را ندارید"
    Public Const NotAllow_DEL_DB = "!این کاربر اجازه حذف سال مالی را ندارید"
    Public Const NotAllow_Access = "!این کاربر اجازه دسترسی به این قسمت را ندارید"
    ''' <summary>
    ''' The text refers to editing documents from earlier days, not to the last document as the
    ''' constant's name might suggest.
    ''' </summary>
    Public Const NotAllow_EditLastSanad = "!این کاربر اجازه ویرایش سند، روزهای قبل را ندارید"

    Public Const ENTER_NO_SANAD = ".شماره سند را وارد نمایید"
    Public Const ENTER_DATE_SANAD = ".تاریخ سند را وارد نمایید"
    ''' <summary>
    ''' ENTER_CODE_ACC spells the word for code with the Persian letter U+06A9. ENTER_CODE_HSB
    ''' further down spells it with the Arabic letter U+0643. The two read alike on screen but are
    ''' not equal as strings.
    ''' </summary>
    Public Const ENTER_CODE_ACC = ".کد حساب را وارد نمایید"
    Public Const NotValid_CODE_ACC = ".کد حساب معتبر نمی باشد"
    Public Const ENTER_MONEY = ".مبلغ را وارد نمایید"
    ''' <summary>
    ''' Its text states that the debit and credit totals must be equal. No amounts are embedded, so
    ''' the caller cannot pass the difference through this constant.
    ''' </summary>
    Public Const NotValid_BedBes = ".مجموع مبلغ بدهکار و بستانکار باید با هم برابر باشد"
    Public Const NotValid_DATE_SANAD = ".محدوده تاریخ وارد شده، خارج از سال مالی می باشد"
    Public Const EXIST_SANAD_NO = ".شماره سند تکراری است"
    ''' <summary>
    ''' InEdit_Sanad, InEdit_Factor and InEdit_Payment share one sentence pattern and differ only in
    ''' the document noun. InEdit_Payment is also character-for-character equal to
    ''' SetEditPayment_used.
    ''' </summary>
    Public Const InEdit_Sanad = "!این سند در حال ویرایش توسط کاربری دیگر می باشد"
    Public Const NotValid_SANAD_NO = ".محدوده سند معتبر نمی باشد"
    ''' <summary>
    ''' These refusals name the document kind in the text itself. Each kind therefore needs its own
    ''' constant rather than one parameterised message.
    ''' </summary>
    Public Const CanNotEdit_SANAD_Flag = ".سند دائمی است، نمی توان آن را ویرایش کرد"
    Public Const CanNotEdit_SANAD_Type_A = ".سند انتخاب شده، سند فاکتور انبار است، نمی توان آن را ویرایش کرد"
    Public Const CanNotEdit_SANAD_Type_N = ".سند انتخاب شده، سند نقد و بانک است، نمی توان آن را ویرایش کرد"
    Public Const CanNotEdit_SANAD_Type_B = ".سند انتخاب شده، سند بارنامه است، نمی توان آن را ویرایش کرد"
    Public Const ConflictCoding = ".کدینگ سال مالی انتخاب شده با اطلاعات سند همانگی ندارد"
    Public Const CanNotMove_SANAD_Flag = ".سند دائمی است، نمی توان آن را انتقال داد"
    ''' <summary>
    ''' This question names no document. QUS_SAVE_Check and Question_SaveChenge are the
    ''' check-specific and payment-sheet variants.
    ''' </summary>
    Public Const QUS_SAVE = "اطلاعات وارد شده ذخیره شود؟"

    ''' <summary>
    ''' From here on, several texts use the Arabic letters U+0643 and U+064A where earlier ones use
    ''' U+06A9 and U+06CC. Examples are ENTER_CODE_GRPHSB against ENTER_CODE_Grp. Searching the
    ''' source for a phrase may miss one spelling.
    ''' </summary>
    Public Const ENTER_CODE_MRKZ = ".كد مركز را وارد نمایید"
    Public Const USED_CODE_MRKZ = "!مركز دارای سند می باشد، نمی توان آن را حذف نمود"
    Public Const ENTER_TITLE_MRKZ = ".عنوان مركز را وارد نمایید"

    Public Const ENTER_CODE_GRPHSB = ".كد گروه حساب را وارد نمایید"
    Public Const ENTER_TITLE_GRPHSB = ".عنوان گروه حساب را وارد نمایید"
    Public Const ENTER_TITLE_SHARH = ".شرح را وارد نمایید"

    ''' <summary>
    ''' This is a generic delete confirmation that names nothing. The Question_Del* functions below
    ''' produce the same kind of question with the record's number or name embedded.
    ''' </summary>
    Public Const DELETE_REC = "جهت حذف نمودن، مطمئن هستید؟"
    Public Const ENTER_CODE_CHECK = ".شماره چك را وارد نمایید"
    Public Const ENTER_CODE_HSB = ".كد حساب را وارد نمایید"
    Public Const ENTER_NAME_PRSN = ".نام شخص را وارد نمایید"
    Public Const ENTER_CODE_ARZ = ".كد ارز را وارد نمایید"
    Public Const ENTER_TITLE_ARZ = ".عنوان ارز را وارد نمایید"

    ''' <summary>
    ''' Each USED_CODE_* text follows one pattern: a noun, then the same refusal clause. Several of
    ''' them (Arz, Bnk, shrh, Check) carry an extra space after the leading '!'.
    ''' </summary>
    Public Const USED_CODE_Anbar = "!انبار دارای گردش می باشد، نمی توان آن را حذف نمود"
    Public Const USED_CODE_Grp = "!گروه دارای گردش می باشد، نمی توان آن را حذف نمود"
    Public Const USED_CODE_Prsn = "!شخص دارای گردش می باشد، نمی توان آن را حذف نمود"
    Public Const USED_CODE_GrpKala = "!گروه کالا دارای گردش می باشد، نمی توان آن را حذف نمود"
    Public Const USED_CODE_GrpPrsn = "!گروه شخص دارای گردش می باشد، نمی توان آن را حذف نمود"
    Public Const USED_CODE_Kala = "!کالا دارای گردش می باشد، نمی توان آن را حذف نمود"
    Public Const USED_CODE_Vahed = "!واحد دارای گردش می باشد، نمی توان آن را حذف نمود"
    Public Const USED_CODE_Arz = "! ارز دارای گردش می باشد، نمی توان آن را حذف نمود"
    Public Const USED_CODE_Bnk = "! بانک دارای گردش می باشد، نمی توان آن را حذف نمود"
    Public Const USED_CODE_shrh = "! شرح دارای گردش می باشد، نمی توان آن را حذف نمود"
    Public Const USED_CODE_Check = "! چک دارای گردش می باشد، نمی توان آن را حذف نمود"
    Public Const USED_CODE_GrpKalaTsh = "!تشابه کالا دارای گردش می باشد، نمی توان آن را حذف نمود"

    Public Const ENTER_TITLE_TSh = "!عنوان تشابه کالا را وارد نمایید"
    Public Const NotValid_CodeKala = "!کد کالا معتبر نمی باشد"
    Public Const NotValid_CodePrsn = "!کد شخص معتبر نمی باشد"
    ''' <summary>
    ''' Both questions only list, in words, which stored tables would see the new code. The renaming
    ''' itself is not performed by this class.
    ''' </summary>
    Public Const QUS_MOVE_CODING_HSAB = "با تغییر کد حساب، شماره این کد در جدول اطلاعات سند حسابداری، چک، انبار، فاکتور، اشخاص و نقدوبانک، تغییر می نماید. آیا مایل به ادامه کار هستید؟"
    Public Const QUS_MOVE_CODING_KALA = "با تغییر کد کالا، عدد این کد در جدول اطلاعات موجودی اولیه، آنالیز کالا و فاکتور، تغییر می نماید. آیا مایل به ادامه کار هستید؟"


    Public Const ENTER_TITLE_BANK = ".نام بانك را وارد نمایید"
    Public Const ENTER_CODE_BANK = ".كد بانك را وارد نمایید"
    Public Const ENTER_DATE_CHECK = ".تاریخ چک را وارد نمایید"
    Public Const ENTER_DATE_VOSOL = ".تاریخ وصول چک را وارد نمایید"
    Public Const ENTER_MAB_CHECK = ".مبلغ چک را وارد نمایید"
    Public Const ENTER_VAZIAT_CHECK = ".وضعیت چک را مشخص نمایید"
    Public Const ENTER_ARZ = ".مقدار ارز را وارد نمایید"
    Public Const ENTER_ARZ_TYPE = ".نوع ارز را وارد نمایید"
    Public Const ENTER_ARZ2RIAL = ".مقدار تبدیل به ریال را وارد نمایید"
    ''' <summary>
    ''' NotUse_Report_Inf says that no data exists. Its name mentions reports, but the text itself
    ''' is not report-specific.
    ''' </summary>
    Public Const NotUse_Report_Inf = ".اطلاعاتی موجود نمی باشد"
    Public Const EXIST_Check = ".شماره چک تکراری است"

    Public Const ENTER_USER_NAME = ".نام کاربر را وارد نمایید"
    Public Const ENTER_TimeF = ".زمان شروع، برای استفاده از سیستم را وارد نمایید"
    Public Const ENTER_TimeE = ".زمان پایان استفاده از سیستم را وارد نمایید"
    Public Const NotValid_UserPass = ".کلمه عبور و تکرار آن با هم یکسان نمی باشند"
    Public Const Duplicate_UserName = ".کاربری با این نام وجود دارد"
    Public Const NotAllow_EdNe_User = ".شما اجازه ویرایش و یا ایجاد کاربر بالاتر از خود را ندارید"

    Public Const ENTER_CODE_VAHED = ".كد واحد را وارد نمایید"
    Public Const ENTER_TITLE_VAHED = ".عنوان واحد را وارد نمایید"

    Public Const ENTER_CODE_GRPKALA = ".كد گروه كالا را وارد نمایید"
    Public Const ENTER_TITLE_GRPKALA = ".عنوان گروه كالا را وارد نمایید"

    Public Const ENTER_CODE_GRPMOSHTARI = ".كد گروه شخص را وارد نمایید"
    Public Const ENTER_TITLE_GRPMOSHTARI = ".عنوان گروه شخص را وارد نمایید"
    Public Const Duplicate_GRP = ".گروهی با این نام وجود دارد"

    Public Const ENTER_CODE_GRPKALATsh = ".كد تشابه كالا را وارد نمایید"
    Public Const ENTER_TITLE_GRPKALATsh = ".عنوان تشابه كالا را وارد نمایید"

    Public Const ENTER_CODE_KALA = ".كد كالا را وارد نمایید"
    Public Const ENTER_TITLE_KALA = ".عنوان كالا را وارد نمایید"
    ''' <summary>
    ''' Its text requires the maximum to be greater than the minimum. Equal values are therefore
    ''' also covered by this wording.
    ''' </summary>
    Public Const NOTVALID_MINMAX_KALA = ".حداكثر مقدار باید از حداقل مقدار بیشتر باشد"
    Public Const Duplicate_KALA = ".كالا با این نام وجود دارد"

    Public Const ENTER_CODE_MOSHTARI = ".كد شخص را وارد نمایید"
    Public Const ENTER_TITLE_MOSHTARI = ".عنوان شخص را وارد نمایید"
    Public Const Duplicate_MOSHTARI = ".شخص با این کد وجود دارد"

    Public Const ENTER_CODE_ANBAR = ".كد انبار را وارد نمایید"
    Public Const NotValid_CODE_ANBAR = ".کد انبار معتبر نمی باشد"
    Public Const NotValid_BARCODE_Code = ".کدکالای بارکد معتبر نمی باشد"
    Public Const NotValid_BARCODE_Len = ".طول بارکد معتبر نمی باشد"
    Public Const ENTER_TITLE_ANBAR = ".عنوان انبار را وارد نمایید"
    Public Const Duplicate_ANBAR = ".انبار با این کد وجود دارد"

    Public Const Duplicate_MOJODI = ".كالا در این انبار وجود دارد"
    Public Const NotDefine_CodeVahedTolid = ".کد واحد تولید برای انبار تعریف نشده است"


    ''' <summary>
    ''' NotValidMinMax and NotValid_MinMax_Mab both speak of price ranges. The first concerns the
    ''' min/max bounds, the second a single entered amount.
    ''' </summary>
    Public Const NotValidMinMax = ".بازه حداقل و حداکثر می بایست در رنج قیمتها قرار داشته باشد"

    Public Const ENTER_CODE_KAFACTOR = ".كد را وارد نمایید"
    Public Const ENTER_TITLE_KAFACTOR = ".عنوان را وارد نمایید"
    Public Const ENTER_Darsad = ".مقدار درصد را وارد نمایید"
    Public Const ENTER_Mablagh = ".مبلغ را وارد نمایید"
    Public Const ENTER_MOJODI_MOJKOLI = ".مقدار كلی را وارد نمایید "
    Public Const NotExist_MOJODI_MANFI = ".این مقدار کالا موجود نمی باشد"
    ''' <summary>
    ''' QUS_HadeEtebar repeats this sentence and adds a question asking whether to continue saving
    ''' the invoice. The constant gives a plain refusal, the question lets the user override.
    ''' </summary>
    Public Const NotValidHadeEtebar = ".مانده حساب شخص بیشتر از حد اعتبار آن می باشد"
    Public Const QUS_HadeEtebar = "مانده حساب شخص بیشتر از حد اعتبار آن می باشد. آیا مایل به ادامه ثبت فاکتور می باشید؟"
    Public Const ENTER_CODING_ANBAR = ".کدینگ انبار بصورت کامل تعیین نشده است"

    Public Const QUS_Num2_LessThan_Num = "تعداد وارد شده از مقدار سفارش کمتر است. آیا مایل به ادامه کار هستید؟"

    Public Const ENTER_DATE_Factor = ".تاریخ فاکتور را وارد نمایید"
    Public Const InEdit_Factor = "!این فاکتور در حال ویرایش توسط کاربری دیگر می باشد"
    Public Const FixSanad_Factor = ".وضعیت سند حسابداری مرتبط با فاکتور، دائم می باشد. نمی توان فاکتور را ویرایش نمود"
    Public Const NotValid_MinMax_Mab = ".مبلغ وارد شده، خارج از محدوده قیمت می باشد"

    Public Const ENTER_DATE_CBN = ".تاریخ برگه را وارد نمایید"
    Public Const ENTER_CODE_Pardakht = ".کد پرداخت کننده را وارد نمایید"
    Public Const ENTER_CODE_Daryaft = ".کد دریافت کننده را وارد نمایید"
    Public Const NotValid_CODE_Pardakht = ".کد پرداخت کننده معتبر نمی باشد"
    Public Const NotValid_CODE_Daryaft = ".کد دریافت کننده معتبر نمی باشد"
    ''' <summary>
    ''' This block serves the payment-sheet form. InEdit_Payment and SetEditPayment_used hold the
    ''' same text, so either can be shown for an edit lock held by another user.
    ''' </summary>
    Public Const EXIST_Payment_NO = ".شماره برگه تکراری است"
    Public Const InEdit_Payment = "!این برگه در حال ویرایش توسط کاربری دیگر می باشد"
    Public Const FixSanad_Payment = ".وضعیت سند حسابداری مرتبط با برگه، دائم می باشد. نمی توان برگه را ویرایش نمود"
    Public Const Enter_Data = ".برگه فاقد اطلاعات است"
    Public Const CheckChanged_NoSave = ".اطلاعات چک تغییر یافته است، لطفا برگه را ذخیره فرمایید"
    Public Const Permission_DenErr = "!شما اجازه انجام این عملیات را ندارید"
    Public Const Balance_Can_Not_Edit_CheckErr = ".سند حسابداری برگه صادر شده است، نمی توان برگه را ویرایش نمود"
    ''' <summary>
    ''' RecordDeletedErr and SetEditPayment_notDefine both cover a sheet that can no longer be
    ''' found. The second also covers a sheet that other documents still use.
    ''' </summary>
    Public Const RecordDeletedErr = ".این برگه قبلا حذف شده است"
    ''' <summary>
    ''' Begins the message that names the lines whose cheque operation cannot be undone; the
    ''' caller appends the line numbers and " قابل بازگشت نمی باشد. ".
    ''' </summary>
    Public Const CheckOperation = "عملیات چک ردیف های "
    ''' <summary>
    ''' These four duplicate the NotAllow_ADD/EDIT/DEL/LIST texts exactly. Note the order here is
    ''' Add, Edit, Del, List.
    ''' </summary>
    Public Const NoAccessAdd = "!این کاربر اجازه افزودن ندارید"
    Public Const NoAccessEdit = "!این کاربر اجازه اصلاح ندارید"
    Public Const NoAccessDel = "!این کاربر اجازه حذف ندارید"
    Public Const NoAccessList = "!این کاربر اجازه چاپ ندارید"
    ''' <summary>Edit lock refused (2): the document is being edited by another user.</summary>
    Public Const SetEditPayment_used = "!این برگه در حال ویرایش توسط کاربری دیگر می باشد"
    ''' <summary>Edit lock refused (0), or delete refused by a reference (547).</summary>
    Public Const SetEditPayment_notDefine = ".این برگه موجود نمی باشد و یا در اسناد دیگر استفاده شده است"
    ''' <summary>
    ''' This is the payment-sheet counterpart of QUS_SAVE, naming the sheet but not its number.
    ''' </summary>
    Public Const Question_SaveChenge = "تغییرات برگه ذخیره شود؟"

    Public Const RESTORED = "!اطلاعات با موفقیت بازیابی شد"
    Public Const BACKUPED = "!نسخه پشتیبان ایجاد شد"
    Public Const ChoseYear = ".سال مالی را انتخاب نمایید"
    Public Const ChoseFilePath = ".مسیر فایل را وارد نمایید"
    ''' <summary>
    ''' The first two questions differ only in the order of the two database descriptions, which
    ''' tells which one is overwritten. Swapping the constants reverses the question the user
    ''' answers.
    ''' </summary>
    Public Const QUS_RestoreMainOnAcc = "آیا مطمئن به بازیابی اطلاعات سیستمی بر روی اطلاعات سال مالی هستید؟"
    Public Const QUS_RestoreAccOnMain = "آیا مطمئن به بازیابی اطلاعات سال مالی بر روی اطلاعات سیستمی هستید؟"
    ''' <summary>
    ''' QUS_Restore warns that the selected year's data will be deleted and replaced by the backup
    ''' file's data.
    ''' </summary>
    Public Const QUS_Restore = "با انجام عمل بازیابی، اطلاعات سال مالی انتخاب شده حذف می شود و اطلاعات فایل پشتیبان جایگزین آن می گردد. آیا مایل به ادامه کار هستید؟"
    ''' <summary>
    ''' NotValid_TwoChoice refuses restoring onto two databases at the same time.
    ''' </summary>
    Public Const NotValid_TwoChoice = ".اجازه بازیابی بر روی دو بانک اطلاعاتی را بصورت هم زمان ندارید"

    Public Const NotValid_Passwords = ".کلمه رمز و تکرار آن با هم یکسان نمی باشند"
    Public Const NotValid_Pass = ".کلمه رمز صحیح نمی باشد"
    Public Const Duplicate_CodeOrName = ".کد و یا نام تکراری می باشد"

    ''' <summary>
    ''' Despite the constant's name, its text refers to a duplicate name, not a code.
    ''' </summary>
    Public Const Duplicate_Code = ".نام وارد شده، تکراری می باشد"

    ''' <summary>
    ''' The two ERROR_DATABASE texts are independent strings. The second has no leading punctuation
    ''' and neither refers to the other.
    ''' </summary>
    Public Const ERROR_DATABASE_IsInUsed = "!بانک اطلاعاتی در حال استفاده است. امکان بازیابی آن در این زمان وجود ندارد"
    Public Const ERROR_DATABASE_IsInUsed2 = "لطفا از برنامه خارج شده و مجددا عمل بازیابی را انجام دهید"



    Public Const ENTER_SANAD_VAREDE = ".اسناد وارده مورد نظر را انتخاب نمایید"
    Public Const ENTER_SANAD_SADERE = ".اسناد صادره مورد نظر را انتخاب نمایید"
    Public Const Duplicate_Field_Year = ".سال وارد شده، تکراری می باشد"
    ''' <summary>
    ''' The text combines person, year and month, so the duplicate it reports is on that combination
    ''' rather than on any one of them.
    ''' </summary>
    Public Const Duplicate_PCode_Year_Mon = ".برای این شخص در این سال و ماه، اطلاعات معوقه وارد شده است"
    Public Const Duplicate_FilCode = ".فیلد حقوقی وارد شده، تکراری می باشد"
    Public Const PayedVam = ".اقساط وام پرداخت شده و قابل ویرایش نمی باشد"
    Public Const CAN_NOT_EDIT_INFO_MONTH = ".امکان ویرایش اطلاعات این ماه وجود ندارد"
    Public Const Changed_Month_Hoghogh = "!ماه اجرای حقوق تغییر یافت"
    Public Const Enter_Person_Code = ".کد پرسنلی را وارد نمایید"
    ''' <summary>
    ''' QUS_EjraHoghogh and QUS_DelHoghoghMonth both act on all personnel at once, as their texts
    ''' state. EjraHoghogh and Del_Information are the matching completion notices.
    ''' </summary>
    Public Const QUS_EjraHoghogh = "آیا مایل به محاسبه حقوق کلیه پرسنل می باشید؟"

    Public Const QUS_DelHoghoghMonth = "آیا مایل به حذف اطلاعات حقوق ماه جاری کلیه پرسنل می باشید؟"
    Public Const EjraHoghogh = ".حقوق کلیه پرسنل محاسبه شد"
    Public Const ERROR_INMONTH = ".برای ماه انتخاب شده، اطلاعاتی وجود ندارد"
    Public Const ERROR_INMONTH_AND_ACTIVE = ".اطلاعات این ماه انتقال یافته است"
    Public Const Export_Information = ".اطلاعات به ماه انتقال یافت"
    Public Const Del_Information = ".اطلاعات حقوق ماه جاری حذف گردید"

    '------------------------------ Function- (Const Messgage)
    Public Shared Function EnterX(ByVal name As String) As String
        ' The caller's text is placed between the fixed words unchanged. For example, name "X"
        ' gives ".نام X را وارد نمایید". With VB's & operator, a Nothing argument is joined as an
        ' empty string.
        Return ".نام " & name & " را وارد نمایید"
    End Function
    Public Shared Function NotValidX(ByVal name As String) As String
        ' Same construction as EnterX with the "not valid" ending. The caller's value is not
        ' checked or trimmed.
        Return ".نام " & name & " معتبر نمی باشد"
    End Function
    ''' <summary>
    ''' year has no declared type, so any value is accepted and &amp; converts it to its string
    ''' form. For example, 1399 gives "آیا مایل به حذف اطلاعات سال مالی 1399 می باشید؟". The next
    ''' three functions take the year the same way.
    ''' </summary>
    Public Shared Function Question_DelDB(ByVal year) As String
        Return "آیا مایل به حذف اطلاعات سال مالی " & year & " می باشید؟"
    End Function
    Public Shared Function Information_DelDB(ByVal year) As String
        Return "اطلاعات سال مالی " & year & " با موفقیت حذف شد"
    End Function
    Public Shared Function InUse_DB(ByVal year) As String
        Return "سال مالی " & year & " در حال استفاده می باشد"
    End Function
    ''' <summary>
    ''' This is the year-bearing form of EXIST_DB. The two texts differ, so callers choosing between
    ''' them get different wording.
    ''' </summary>
    Public Shared Function EXIST_DATA_DB(ByVal year) As String
        Return "اطلاعات سال مالی " & year & " وجود دارد"
    End Function
    ''' <summary>
    ''' Question_DelSanad and the other Question_Del* functions take the number as a String. The
    ''' caller formats it, for example leading zeros are kept as given.
    ''' </summary>
    Public Shared Function Question_DelSanad(ByVal s_sanad As String) As String
        Return "آیا مایل به حذف کلیه اطلاعات سند شماره " & s_sanad & " می باشید؟"
    End Function
    ''' <summary>
    ''' The check number sits in the middle of the sentence, so an empty number still yields a
    ''' readable question, just without the number.
    ''' </summary>
    Public Shared Function QUS_SAVE_Check(ByVal c_check As String) As String
        Return "اطلاعات چک شماره " & c_check & " ذخیره شود؟"
    End Function
    Public Shared Function Question_DelUser(ByVal u_no As String) As String
        Return "آیا مایل به حذف کلیه اطلاعات کاربر " & u_no & " می باشید؟"
    End Function
    Public Shared Function Question_DelFactor(ByVal f_no As String) As String
        Return "آیا مایل به حذف کلیه اطلاعات فاکتور شماره " & f_no & " می باشید؟"
    End Function
    ''' <summary>
    ''' Unlike the fixed constants, this text ends with '.' at the end of the literal rather than at
    ''' the start.
    ''' </summary>
    Public Shared Function Error_UserIsOnLine(ByVal u_name As String) As String
        Return "نماینده " & u_name & " در حال کار با سیستم می باشد."
    End Function
    Public Shared Function Question_DelRelCheck(ByVal row As String) As String
        ' The question spans three lines joined with vbCrLf: a notice that the check is linked to
        ' a document or invoice, a warning that deleting breaks that link, and the question
        ' containing row. Only the last line depends on the argument.
        Return "اطلاعات چک در سند و یا فاکتور دارای ارتباط با چک جاری است" & vbCrLf & "در صورت حذف اطلاعات چک این ارتباط از بین می رود" & vbCrLf & "آیا مایل به حذف کلیه اطلاعات چک " & row & " می باشید؟"
    End Function

    ''' <summary>
    ''' Question_DelMojodi asks about removing one item from a single warehouse. Question_DelKala
    ''' asks about deleting all of an item's data.
    ''' </summary>
    Public Shared Function Question_DelMojodi(ByVal u_no As String) As String
        Return "آیا مایل به حذف اطلاعات کالای شماره " & u_no & " از این انبار می باشید؟"
    End Function
    Public Shared Function Question_DelKala(ByVal u_no As String) As String
        Return "آیا مایل به حذف کلیه اطلاعات کالای شماره " & u_no & " می باشید؟"
    End Function
    Public Shared Function Question_DelMoshtari(ByVal u_no As String) As String
        Return "آیا مایل به حذف کلیه اطلاعات شخص شماره " & u_no & " می باشید؟"
    End Function
    Public Shared Function Question_DelAnbar(ByVal u_no As String) As String
        ' Question_DelAnbar asks about deleting the warehouse's remaining item balances from later
        ' years. It is not a plain delete of the warehouse itself.
        Return "آیا مایل به حذف کلیه مانده کالای انبار " & u_no & " از سال های مالی بعدی می باشید؟"
    End Function

    Public Shared Function Question_Del(ByVal str As String) As String
        ' Question_Del and Question_DelData build identical text for the same argument, so either
        ' can be used. Changing the wording of one leaves the other unchanged.
        Return "آیا مایل به حذف کلیه اطلاعات " & str & " می باشید؟"
    End Function

    Public Shared Function Question_DelKAFactor(ByVal u_no As String) As String
        ' The number is embedded after the invoice noun, so the caller passes the invoice number,
        ' not the referral code.
        Return "آیا مایل به حذف اطلاعات کد ارجاعی فاکتور شماره " & u_no & " می باشید؟"
    End Function

    Public Shared Function Question_DelPayment(ByVal p_no As String) As String
        Return "آیا مایل به حذف کلیه اطلاعات برگه شماره " & p_no & " می باشید؟"
    End Function
    Public Shared Function Question_DelGhests(ByVal m_code As String) As String
        ' m_code is embedded as the loan's number in the instalment question.
        Return "آیا مایل به حذف اطلاعات اقساط وام به شماره " & m_code & " می باشید؟"
    End Function

    Public Shared Function Question_DelData(ByVal p_name As String) As String
        Return "آیا مایل به حذف کلیه اطلاعات " & p_name & " می باشید؟"
    End Function

    Public Shared Function NotAllow_COMPANY(ByVal comnay_Name As String) As String
        ' The centre's name is inserted between the fixed words. The text carries no leading or
        ' trailing punctuation.
        Return "مرکز " & comnay_Name & " اجازه دسترسی به این بخش را ندارد"
    End Function

    Public Shared Function RestoreOnDiffYear(ByVal Year1 As String, ByVal Year2 As String) As String
        ' Argument order matters. Year1 is the year the restored data belongs to and Year2 the
        ' year being restored into. For example, ("1400", "1401") says the data is from 1400 while
        ' restoring into 1401, and swapping the arguments reverses that.
        Return "اطلاعات بازیابی شده، متعلق به سال مالی " & Year1 & " است. در حال بازیابی در سال مالی " & Year2 & " می باشید"
    End Function

End Class
End Namespace
