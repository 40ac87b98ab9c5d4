Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptAccSanads). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccSanads
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "چاپ اسناد"
    End Sub

End Class
End Namespace
