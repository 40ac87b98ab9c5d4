Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms; the number the menu entry passes picks the title. Its own
''' work is not part of this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccTarazPrsn
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal frm As Integer)
        Select Case frm
            Case 0 ' Enter.rptAccTarazPrsn
                Me.Text = "تراز اشخاص"
            Case 1 ' Enter.rptAccTarazGroup
                Me.Text = "تراز گروهی اشخاص"
        End Select
    End Sub

End Class
End Namespace
