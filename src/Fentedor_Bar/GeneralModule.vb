Namespace Fentedor_Bar
''' <summary>
''' The bar module's counterpart of the program's clsGeneralModule. clsOpenBar.SetFontBar gives it
''' the program's font; the module's forms (clsForm) take it when they are made.
''' It keeps its own value: passing the set on to الماس.clsGeneralModule.SetFont would call
''' clsOpenBar.SetFontBar again, without end.
''' </summary>
Public Module GeneralModule
    Public Property SetFont() As System.Drawing.Font
End Module
End Namespace
