Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptStrPorsant). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrPorsant
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "پورسانت"
    End Sub

End Class
End Namespace
