Namespace Fentedor_Bar
''' <summary>
''' The bar module's in/out reports, shown as a dialog from clsOpenBar.OpenForms: the goods-in
''' statement (BarRobjCal) or the yearly count and value of goods in and out (BarStatus).
''' </summary>
Public Class barRptIO
    Inherits clsForm

    Public Enum frmName
        BarRobjCal
        BarStatus
    End Enum

    Public Sub New(ByVal name As frmName)
        MyBase.New()
        If name = frmName.BarRobjCal Then
            Me.Text = "گزارش صورتحساب ورود كالا"
        Else
            Me.Text = "گزارش وضعيت تعداد و ارزش كالاهاي ورود و خروج سالانه"
        End If
    End Sub
End Class
End Namespace
