Namespace الماس
''' <summary>
''' Screen opened inside the main window by clsOpenACC: the vouchers ("نمايش اسناد"), or with Riz
''' True the detailed vouchers ("نمايش اسناد ريز"). The dispatchers call the btnRefresh_Click it
''' takes from clsForm. Its own work is not part of this program: it opens empty.
''' </summary>
Public Class accSanadsShow
    Inherits clsForm

    Public Sub New(ByVal Main As Form, Optional ByVal Riz As Boolean = False)
        Me.Text = If(Riz, "نمايش اسناد ريز", "نمايش اسناد")
    End Sub

End Class
End Namespace
