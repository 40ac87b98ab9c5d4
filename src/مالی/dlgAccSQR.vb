Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptSepararisoodoZianMahi). Its own work is not part of
''' this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class dlgAccSQR
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "سود و زیان ماهانه تفکیکی"
    End Sub

End Class
End Namespace
