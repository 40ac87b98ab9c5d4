Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptStrAsnad). Its own work is not part of this program:
''' it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrAsnadAnbar
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "اسناد انبار"
    End Sub

End Class
End Namespace
