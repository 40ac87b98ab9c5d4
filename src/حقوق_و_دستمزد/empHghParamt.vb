Namespace الماس.حقوق_و_دستمزد
''' <summary>
''' Screen opened inside the main window by clsOpenEmp; frmName tells which menu entry opened it,
''' and the title follows it. Its own work is not part of this program: it opens empty.
''' </summary>
Public Class empHghParamt
    Inherits clsForm

    Public Enum frmName
        eKarkrd
        eFiled
        eMaliat
        eMazaya
    End Enum

    Public Sub New(ByVal frm As frmName)
        Select Case frm
            Case frmName.eKarkrd ' frmKarkrd1
                Me.Text = "کارکرد"
            Case frmName.eFiled ' frmFiled
                Me.Text = "پرونده حقوقی"
            Case frmName.eMaliat ' frmMaliat
                Me.Text = "مالیات"
            Case frmName.eMazaya ' frmMazaya
                Me.Text = "مزایا"
        End Select
    End Sub

End Class
End Namespace
