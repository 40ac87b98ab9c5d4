Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptStrHaghgholamal). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrHagholamalKar
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "حق العمل کاری"
    End Sub

End Class
End Namespace
