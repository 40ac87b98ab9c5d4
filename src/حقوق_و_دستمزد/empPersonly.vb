Namespace الماس.حقوق_و_دستمزد
''' <summary>
''' Screen opened inside the main window by clsOpenEmp; tpName tells which menu entry opened it, and
''' the title follows it. Its own work is not part of this program: it opens empty.
''' </summary>
Public Class empPersonly
    Inherits clsForm

    Public Enum tpName
        ePersonly
        eTakfol
        eMorkhasy
        eMamoriat
        eTahsil
        eAmozesh
        eLbaskar
    End Enum

    Public Sub New(ByVal tp As tpName)
        Select Case tp
            Case tpName.ePersonly ' frmPersonly
                Me.Text = "مشخصات پرسنلی"
            Case tpName.eTakfol ' frmTakfol
                Me.Text = "تکفل"
            Case tpName.eMorkhasy ' frmMorkhsi
                Me.Text = "مرخصی"
            Case tpName.eMamoriat ' frmMamoriat
                Me.Text = "ماموریت"
            Case tpName.eTahsil ' frmTahsil
                Me.Text = "تحصیلات"
            Case tpName.eAmozesh ' frmAmozesh
                Me.Text = "آموزش"
            Case tpName.eLbaskar ' frmLbaskar
                Me.Text = "لباس کار"
        End Select
    End Sub

End Class
End Namespace
