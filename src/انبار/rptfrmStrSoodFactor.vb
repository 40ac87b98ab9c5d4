Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptStrResaneeKharid). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrSoodFactor
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "سود فاکتور"
    End Sub

End Class
End Namespace
