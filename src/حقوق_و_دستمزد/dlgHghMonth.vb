Namespace الماس.حقوق_و_دستمزد
''' <summary>
''' Dialog shown by clsOpenEmp; frmName tells which menu entry opened it, and the title follows it.
''' Its own work is not part of this program: it opens empty.
''' </summary>
Public Class dlgHghMonth
    Inherits System.Windows.Forms.Form

    Public Enum frmName
        eHghMonth
        eMazaya
    End Enum

    Public Sub New(ByVal frm As frmName)
        Select Case frm
            Case frmName.eHghMonth ' dlgNewHghMonth
                Me.Text = "دوره جدید حقوق"
            Case frmName.eMazaya ' dlgNewMazaya
                Me.Text = "دوره جدید مزایا"
        End Select
    End Sub

End Class
End Namespace
