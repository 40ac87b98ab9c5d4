Namespace الماس.نقد_و_بانک
''' <summary>
''' Dialog shown by sysMain.OpenForms; the number the menu entry passes picks the title. Its own
''' work is not part of this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmCbnCheckDP
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal frm As Integer)
        Select Case frm
            Case 0 ' Enter.bankCheckM
                Me.Text = "چک های دریافتی"
            Case 1 ' Enter.bankCheckP
                Me.Text = "چک های پرداختی"
        End Select
    End Sub

End Class
End Namespace
