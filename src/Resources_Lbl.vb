Namespace الماس
''' <summary>
''' Titles accSanad gives itself after a save or on edit (accSanad.SaveEditNavigation.vb), each followed by the
''' voucher number; the same texts as the titles of its load (Class_Library.XStr).
''' </summary>
Public NotInheritable Class Resources_Lbl
    Public Const AccSanadTitle As String = Class_Library.XStr.SanadNomaareEntekhab
    Public Const Title_EditSanad As String = Class_Library.XStr.EditSanad
    Public Const Title_EditSanadUnEf As String = Class_Library.XStr.InEditSanad
End Class
End Namespace
