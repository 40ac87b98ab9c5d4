Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms; the number the menu entry passes picks the title. Its own
''' work is not part of this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrAmarKalaPrsn
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal frm As Integer)
        Select Case frm
            Case 0 ' Enter.rptStrAmarKala, Enter.rptStrKharidFroshPrsn
                Me.Text = "آمار کالا به تفکیک اشخاص"
            Case 1 ' Enter.rptStrAmarKalaPrsn
                Me.Text = "آمار ارزی کالا به تفکیک اشخاص"
        End Select
    End Sub

End Class
End Namespace
