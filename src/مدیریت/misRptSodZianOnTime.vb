Namespace الماس.مدیریت
''' <summary>
''' Dialog shown by clsOpenMIS. Its own work is not part of this program: it opens empty, titled
''' with its menu entry.
''' </summary>
Public Class misRptSodZianOnTime
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "گزارش سودو زیان به تفکیک تحویلداران"
    End Sub

End Class
End Namespace
