Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptStrUnderSefaresh). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrUnderSefaresh
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "کالاهای زیر نقطه سفارش"
    End Sub

End Class
End Namespace
