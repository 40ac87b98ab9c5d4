Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptStrSoodoZian). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrSoodoZian
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "سود و زیان کالا"
    End Sub

End Class
End Namespace
