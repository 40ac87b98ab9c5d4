Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptStrMojFirst). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrMojFirst
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "موجودی اول دوره"
    End Sub

End Class
End Namespace
