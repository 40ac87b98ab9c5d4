Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptStrRakedKala). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrRakedKala
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "کالاهای راکد"
    End Sub

End Class
End Namespace
