Namespace الماس.حقوق_و_دستمزد
''' <summary>
''' Dialog shown by clsOpenEmp; frmName tells which menu entry opened it, and the title follows it.
''' Its own work is not part of this program: it opens empty.
''' </summary>
Public Class rptEmpMazaya
    Inherits System.Windows.Forms.Form

    Public Enum frmName
        eTaravod
        eFoogholade
        eMashaghel
    End Enum

    Public Sub New(ByVal frm As frmName)
        Select Case frm
            Case frmName.eTaravod ' rptTaravod
                Me.Text = "گزارش تردد"
            Case frmName.eFoogholade ' rptFogholade
                Me.Text = "گزارش فوق العاده"
            Case frmName.eMashaghel ' rptMashaghel
                Me.Text = "گزارش مشاغل"
        End Select
    End Sub

End Class
End Namespace
