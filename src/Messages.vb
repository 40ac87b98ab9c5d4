Namespace الماس
''' <summary>
''' Message names the cash and bank screens use without a class name: the texts of their refusals,
''' confirmations and titles, the dialog kind of their errors and the prefix of their number
''' reservation.
''' </summary>
Public Module Messages
    ''' <summary>The dialog kind of a refusal or an error.</summary>
    Public Const errState As Class_Library.MessageBox.MessageDlgType = Class_Library.MessageBox.MessageDlgType.Error
    ''' <summary>Two line breaks: a blank line between a message and its question.</summary>
    Public Const NewLine2 As String = vbCrLf & vbCrLf

    Public Const ErrorDate2 As String = clsMessages.NotValid_DATE_SANAD
    Public Const FillGridRow As String = ".هیچ ردیفی در جدول انتخاب نشده است"
    Public Const AccessError As String = clsMessages.NotAllow_ADD
    ''' <summary>Followed by the number of the saved document.</summary>
    Public Const SaveOK As String = "برگه با موفقیت ثبت شد، شماره برگه : "
    Public Const EditOK As String = "برگه با موفقیت ویرایش شد، شماره برگه : "
    ''' <summary>Prefix of the number reservation, followed by the two-digit kind (sanad_dp04).</summary>
    Public Const Form_bnDailyCashDP As String = records.NoSanad

    Public Function EnterX(ByVal name As String) As String
        Return clsMessages.EnterX(name)
    End Function
    Public Function NotValidX(ByVal name As String) As String
        Return clsMessages.NotValidX(name)
    End Function
    Public Function Question_DelPayment(ByVal p_no As String) As String
        Return clsMessages.Question_DelPayment(p_no)
    End Function

    ' Transfers (cbnEnteghal): refusals, edit titles (followed by the number) and lock answers.
    Public Const P05303 As String = "کاربر گرامی ، شما مجوز ویرایش ندارید"
    Public Const P05304 As String = "کاربر گرامی ، شما مجوز حذف ندارید"
    Public Const P118I02 As String = "ویرایش انتقال اشخاص شماره "
    Public Const P118I03 As String = "ویرایش انتقال بین حسابها شماره "
    Public Const P118I04 As String = "ویرایش انتقال بین مالی حسابش شماره "
    Public Const P03810 As String = "سند حسابداري اين سند صادر شده و قابل ويرايش نمي باشد"
    Public Const P0877 As String = "سند موجود نیست"

    ' Invoices and warehouse documents (strFactor): refusals of a missing right, a duplicate number.
    Public Const msgAccessAdd As String = clsMessages.NotAllow_ADD
    Public Const msgNoAccessAdd As String = clsMessages.NotAllow_ADD
    Public Const msgNoAccessList As String = clsMessages.NotAllow_LIST
    Public Const msgDuplicateSanad As String = clsMessages.EXIST_SANAD_NO
End Module
End Namespace
