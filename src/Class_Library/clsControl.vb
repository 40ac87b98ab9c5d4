Namespace Class_Library
''' <summary>
''' Messages and default texts of the document screens' controls (imported by strFactor).
''' </summary>
Public NotInheritable Class clsControl

    Private Sub New()
    End Sub

    ''' <summary>Asked when a screen with unsaved rows is closed (Yes saves, No drops, Cancel stays).</summary>
    Public Const Mess_TosaveData As String = "آیا اطلاعات ذخیره شود؟"
    Public Const Mess_NotAccessEdit As String = "شما اجازه ویرایش این رکورد را ندارید"
    Public Const Mess_RecordInUsed As String = "این رکورد توسط کاربر دیگری در حال استفاده می باشد."
    ''' <summary>The due date a row without one shows: none.</summary>
    Public Const DateModatDefault As String = ""

End Class
End Namespace
