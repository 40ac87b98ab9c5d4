Namespace الماس.سیستمی
''' <summary>
''' Screen opened inside the main window by clsOpenCBN; FormName tells which menu entry opened it,
''' and the title follows it. Its own work is not part of this program: it opens empty.
''' </summary>
Public Class sysMoveTo
    Inherits clsForm

    Public Enum FormName
        MoveCheckDaryafti
        MoveCheckPardakhti
        Ghest
    End Enum

    Public Sub New(ByVal frm As FormName)
        Select Case frm
            Case FormName.MoveCheckDaryafti ' sysMoveTo Check Daryafti
                Me.Text = "انتقال چک های دریافتی"
            Case FormName.MoveCheckPardakhti ' sysMoveTo Check Pardakhti
                Me.Text = "انتقال چک های پرداختی"
            Case FormName.Ghest ' sysMoveTo Ghest
                Me.Text = "انتقال اقساط"
        End Select
    End Sub

End Class
End Namespace
