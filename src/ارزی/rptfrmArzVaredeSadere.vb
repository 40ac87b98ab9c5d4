Namespace الماس.ارزی
''' <summary>
''' Dialog shown by sysMain.OpenForms; the number the menu entry passes picks the title. Its own
''' work is not part of this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmArzVaredeSadere
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal frm As Integer)
        Select Case frm
            Case 0 ' Enter.rptArzSadere
                Me.Text = "صادره ارزی"
            Case 1 ' Enter.RptArzVarede
                Me.Text = "وارده ارزی"
        End Select
    End Sub

End Class
End Namespace
