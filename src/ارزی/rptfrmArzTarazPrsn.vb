Namespace الماس.ارزی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptArzTaraz). Its own work is not part of this program:
''' it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmArzTarazPrsn
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "تراز ارزی اشخاص"
    End Sub

End Class
End Namespace
