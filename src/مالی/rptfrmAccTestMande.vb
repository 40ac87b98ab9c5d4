Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms; the number the menu entry passes picks the title. Its own
''' work is not part of this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccTestMande
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal rpt As Integer)
        Select Case rpt
            Case 0 ' Enter.rptAccTestMande
                Me.Text = "تراز آزمایشی"
            Case 1 ' Enter.rptAccTestMande1
                Me.Text = "تراز آزمایشی شش ستونی"
        End Select
    End Sub

End Class
End Namespace
