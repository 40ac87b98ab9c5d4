Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptStrCompVS). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrCompVS
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "مقایسه وارده و صادره"
    End Sub

End Class
End Namespace
