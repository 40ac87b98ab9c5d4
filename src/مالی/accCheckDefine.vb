Namespace الماس.مالی
''' <summary>
''' Dialog shown by clsOpenACC ("c7.AccCheckDefine"). Its own work is not part of this program: it
''' opens empty, titled with its menu entry.
''' </summary>
Public Class accCheckDefine
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "تعريف چك"
    End Sub

End Class
End Namespace
