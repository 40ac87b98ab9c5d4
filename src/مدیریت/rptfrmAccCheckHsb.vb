Namespace الماس.مدیریت
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptAccCheckHsb). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccCheckHsb
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "چک های حساب"
    End Sub

End Class
End Namespace
