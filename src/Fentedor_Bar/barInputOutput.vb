Namespace Fentedor_Bar
''' <summary>
''' The bar module's goods in/out screen (ورود و خروج جنسي), opened as an MDI child from
''' clsOpenBar.OpenForms.
''' </summary>
Public Class barInputOutput
    Inherits clsForm

    Public Enum Type
        Normal
    End Enum

    Public Sub New(ByVal kind As Type)
        MyBase.New()
        Me.Text = "ورود و خروج جنسي"
    End Sub
End Class
End Namespace
