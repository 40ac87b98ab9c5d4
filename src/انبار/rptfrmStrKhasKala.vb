Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptStrKhasKala). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrKhasKala
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "خواص کالا"
    End Sub

End Class
End Namespace
