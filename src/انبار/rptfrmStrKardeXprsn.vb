Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptStrKardexprsn). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrKardeXprsn
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "کاردکس کالای اشخاص"
    End Sub

End Class
End Namespace
