Namespace الماس.سیستمی
''' <summary>
''' Dialog shown by clsOpenSYS; frmName tells which menu entry opened it, and the title follows it.
''' Its own work is not part of this program: it opens empty.
''' </summary>
Public Class sysMoveCoding
    Inherits System.Windows.Forms.Form

    Public Enum frmName
        sysMvAcc
        sysMvStore
        sysMvDaraiy
    End Enum

    Public Sub New(ByVal frm As frmName)
        Select Case frm
            Case frmName.sysMvAcc
                Me.Text = "جابجائي سرفصل هاي حسابداري"
            Case frmName.sysMvStore
                Me.Text = "جابجائي سرفصل هاي انبار"
            Case frmName.sysMvDaraiy
                Me.Text = "جابجائي سرفصل هاي دارائي"
        End Select
    End Sub

End Class
End Namespace
