Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms; the number the menu entry passes picks the title. Its own
''' work is not part of this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrListVaredeSadere
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal frm As Integer)
        Select Case frm
            Case 0 ' Enter.rptStrVaredeSadere
                Me.Text = "وارده و صادره"
            Case 1 ' Enter.rptStrListVaredeSadere
                Me.Text = "لیست وارده و صادره"
        End Select
    End Sub

End Class
End Namespace
