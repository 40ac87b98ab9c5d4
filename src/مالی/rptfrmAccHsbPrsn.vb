Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms; the number the menu entry passes picks the title. Its own
''' work is not part of this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccHsbPrsn
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal frm As Integer)
        Select Case frm
            Case 0 ' Enter.rptAccHsbPrsn
                Me.Text = "حساب اشخاص"
            Case 1 ' Enter.rptAccHsbGroup
                Me.Text = "حساب گروهی اشخاص"
        End Select
    End Sub

End Class
End Namespace
