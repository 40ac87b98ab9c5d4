Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptAccDaftar). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccDaftar
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "دفتر اسناد"
    End Sub

End Class
End Namespace
