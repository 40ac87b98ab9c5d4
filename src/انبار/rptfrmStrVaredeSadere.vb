Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptStrVaredSadere). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrVaredeSadere
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "وارده و صادره"
    End Sub

End Class
End Namespace
