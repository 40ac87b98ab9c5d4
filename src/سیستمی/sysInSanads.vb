Namespace الماس.سیستمی
''' <summary>
''' Screen opened inside the main window by clsOpenSYS; frmName tells which menu entry opened it,
''' and the title follows it. Its own work is not part of this program: it opens empty.
''' </summary>
Public Class sysInSanads
    Inherits clsForm

    Public Enum frmName
        frmSaddor
        frmHaveNotSanad
        frmMoghayerat
    End Enum

    Public Sub New(ByVal frm As frmName)
        Select Case frm
            Case frmName.frmSaddor
                Me.Text = "صدور سند"
            Case frmName.frmHaveNotSanad
                Me.Text = "تراز مانده حسابها"
            Case frmName.frmMoghayerat
                Me.Text = "کارت حسابها"
        End Select
    End Sub

End Class
End Namespace
