Namespace Fentedor_Bar
''' <summary>
''' The bar module's stop-and-open report (گزارش ايست و باز), shown as a dialog from
''' clsOpenBar.OpenForms.
''' </summary>
Public Class barRptSafi
    Inherits clsForm

    Public Sub New()
        MyBase.New()
        Me.Text = "گزارش ايست و باز"
    End Sub
End Class
End Namespace
