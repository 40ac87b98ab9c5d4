Namespace الماس.ارزی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptArzTafsili, Enter.rptArzHsbTafPrsn). Its own work is
''' not part of this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmArzHsbTafPrsn
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "حساب تفصیلی ارزی اشخاص"
    End Sub

End Class
End Namespace
