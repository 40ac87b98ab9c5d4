Namespace الماس.ارزی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptArzHsbPrsn). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmArzHsbPrsn
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "حساب ارزی اشخاص"
    End Sub

End Class
End Namespace
