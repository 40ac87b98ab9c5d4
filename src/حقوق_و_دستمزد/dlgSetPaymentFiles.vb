Namespace الماس.حقوق_و_دستمزد
''' <summary>
''' Dialog shown by clsOpenEmp ("SetPaymentFiles"). Its own work is not part of this program: it
''' opens empty, titled with its menu entry.
''' </summary>
Public Class dlgSetPaymentFiles
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "تعیین پرونده قابل پرداخت"
    End Sub

End Class
End Namespace
