Namespace الماس
''' <summary>
''' Messages of accSanad's save and edit (accSanad.SaveEditNavigation.vb). SanadReg1/SanadNumberReg, the voucher
''' number and SanadReg2 make one sentence.
''' </summary>
Public NotInheritable Class Resources_Messages
    Public Const No_Access As String = clsMessages.NotAllow_Access
    ''' <summary>Asked before the closing voucher (S_Sanad -4) is saved.</summary>
    Public Const Question_SanadOpen As String = "با ثبت سند اختتامیه، سند دیگری به این سال مالی اضافه نمی شود. ثبت شود؟"
    Public Const SanadReg1 As String = "سند شماره "
    Public Const SanadReg2 As String = " با موفقیت ثبت شد"
    Public Const SanadNumberReg As String = "تغییرات سند شماره "
    Public Const RepetativeDocNo As String = clsMessages.EXIST_SANAD_NO
    ''' <summary>Error 547 while saving into an archive year: an account of the voucher is not in that year.</summary>
    Public Const ErrorCodeEstelam As String = "!کد حساب در سال مالی مقصد تعریف نشده است"
    Public Const EditSanadError As String = "!سند مورد نظر یافت نشد"
    Public Const SanadAttach As String = "!این سند به سند دیگری پیوست شده است، نمی توان آن را ویرایش کرد"
    Public Const EditClosedSanadError As String = "!سند اختتامیه است، نمی توان آن را ویرایش کرد"
    Public Const BatelSanad As String = "!سند باطل شده است، نمی توان آن را ویرایش کرد"
    Public Const ErrorEditSanadByAnotherUser As String = clsMessages.InEdit_Sanad
End Class
End Namespace
