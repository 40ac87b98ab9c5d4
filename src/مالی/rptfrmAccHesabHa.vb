Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms; Type tells which menu entry opened it, and the title follows
''' it. Its own work is not part of this program: it opens empty.
''' </summary>
Public Class rptfrmAccHesabHa
    Inherits System.Windows.Forms.Form

    Public Enum [Type]
        Tafsili
        Grohi
    End Enum

    Public Sub New(ByVal kind As [Type])
        Select Case kind
            Case [Type].Tafsili ' Enter.rptAccHesabHa
                Me.Text = "حساب های تفصیلی"
            Case [Type].Grohi ' Enter.rptAccGHesabHa
                Me.Text = "حساب های گروهی"
        End Select
    End Sub

End Class
End Namespace
