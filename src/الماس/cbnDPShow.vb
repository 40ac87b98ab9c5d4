Namespace الماس
''' <summary>
''' Screen opened inside the main window by clsOpenCBN; frmName tells which menu entry opened it,
''' and the title follows it. The dispatchers call the btnRefresh_Click it takes from clsForm. Its
''' own work is not part of this program: it opens empty.
''' </summary>
Public Class cbnDPShow
    Inherits clsForm

    Public Enum frmName
        DaryaftShow
        PardakhtShow
        AshkhasShow
        KhadamatShow
        RecycleDP
        RecycleKh
    End Enum

    Public Sub New(ByVal frm As frmName, ByVal Main As Form)
        Select Case frm
            Case frmName.DaryaftShow
                Me.Text = "نمایش دریافت ها"
            Case frmName.PardakhtShow
                Me.Text = "نمایش پرداخت ها"
            Case frmName.AshkhasShow
                Me.Text = "نمایش اسناد اشخاص"
            Case frmName.KhadamatShow
                Me.Text = "نمایش خدمات"
            Case frmName.RecycleDP
                Me.Text = "بازیافت دریافت و پرداخت"
            Case frmName.RecycleKh
                Me.Text = "بازیافت خدمات"
        End Select
    End Sub

End Class
End Namespace
