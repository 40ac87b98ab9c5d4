Namespace Fentedor_Bar
''' <summary>
''' Base form of the bar module's screens: the program's own clsForm under the module's name, so
''' the main window's toolbar (clsOpenBar.BarRefresh_Click) reaches its btnRefresh_Click.
''' </summary>
Public Class clsForm
    Inherits Global.الماس.clsForm

    Public Sub New()
        MyBase.New()
        If GeneralModule.SetFont IsNot Nothing Then Me.Font = GeneralModule.SetFont
    End Sub
End Class
End Namespace
