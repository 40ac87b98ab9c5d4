Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.RptStrGrpKala). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrAmarGrpKala
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "آمار گروه کالا"
    End Sub

End Class
End Namespace
