Namespace الماس.انبار
''' <summary>
''' Dialog shown by clsOpenSTR. Its own work is not part of this program: it opens empty, titled
''' with its menu entry.
''' </summary>
Public Class dlgStrCalcMojEnd
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "محاسبه موجودی اول دوره"
    End Sub

End Class
End Namespace
