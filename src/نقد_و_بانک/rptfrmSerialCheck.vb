Namespace الماس.نقد_و_بانک
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptSerialCheck). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmSerialCheck
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "سریال چک"
    End Sub

End Class
End Namespace
