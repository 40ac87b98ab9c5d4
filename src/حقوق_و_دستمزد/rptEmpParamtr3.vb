Namespace الماس.حقوق_و_دستمزد
''' <summary>
''' Dialog shown by clsOpenEmp; frmName tells which menu entry opened it, and the title follows it.
''' Its own work is not part of this program: it opens empty.
''' </summary>
Public Class rptEmpParamtr3
    Inherits System.Windows.Forms.Form

    Public Enum frmName
        eKindMamoriat
        eKindMorkhsi
        eKindMaharat
    End Enum

    Public Sub New(ByVal frm As frmName)
        Select Case frm
            Case frmName.eKindMamoriat ' rptKindMamoriat
                Me.Text = "گزارش انواع ماموریت"
            Case frmName.eKindMorkhsi ' rptKindMorkhsi
                Me.Text = "گزارش انواع مرخصی"
            Case frmName.eKindMaharat ' rptkindMadrak
                Me.Text = "گزارش انواع مدرک"
        End Select
    End Sub

End Class
End Namespace
