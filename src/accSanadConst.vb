Namespace الماس
''' <summary>
''' Names the voucher screen accSanad and its dialogs (dlgAccArzKol, dlgAccGetCode, dlgAccGetSanad)
''' use without a class.
''' </summary>
Public Module accSanadConst
    ''' <summary>Year databases are named this, the fiscal year and the daftar code (YearDB14051).</summary>
    Public Const defDBName As String = "YearDB"
    ''' <summary>Kind (Sanad.Kind) of the opening voucher: editing it skips the balance checks.</summary>
    Public Const STR_FactorNumber As String = "Y"

    ' dlgAccGetCode
    Public Const MSG_Empty_Code As String = clsMessages.ENTER_CODE_ACC

    ' dlgAccArzKol: the currency kinds of the base database, as dlgAccArz reads them (ArzType)
    Public Const AccArzSelectSql As String = "SELECT ID, Name, Symbol, Equal FROM ArzType"
    Public Const Field_arz_id As String = "ID"
    Public Const Field_scheme_arzi_type As String = "Name"
    Public Const Field_scheme_arzi_symbol As String = "Symbol"
    Public Const Field_scheme_arzi_ezafi As String = "Equal"
    Public Const Msg_scheme_Arz As String = ".نوع ارز مشخص نشده است"
    Public Const Msg_define_Arz_kol As String = ".مقدار ارز مشخص نشده است"
    Public Const Msg_define_Arz_ezafi As String = ".معادل نرخ ارز مشخص نشده است"
    Public Const Msg_no_Add As String = "!شما اجازه تعریف انواع نرخ ارز را ندارید"
    Public Const Msg_new_Arz As String = "تعریف انواع نرخ ارز"

    ''' <summary>The table of a document kind (dlgAccGetSanad).</summary>
    Public Function FromX(ByVal kind As Doc) As String
        Return "Sanad"
    End Function

    ''' <summary>The column of field (the document number, "Sanad") in the table of a document kind.</summary>
    Public Function WhereX(ByVal kind As Doc, ByVal field As String) As String
        Return "NSanad"
    End Function
End Module
End Namespace
