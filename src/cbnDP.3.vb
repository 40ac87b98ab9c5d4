Imports System.Data.SqlClient
Imports System.Drawing.Printing
Namespace الماس
Partial Public Class cbnDP
    Inherits clsForm

    ''' <summary>
    ''' Public, unlike most fields here, so code in other assemblies can read or replace it.
    ''' Renaming it or changing its type can break callers outside this project.
    ''' </summary>
    Public WithEvents lblKharidForosh As System.Windows.Forms.Label
    ''' <summary>
    ''' Also Public, so the same care applies before renaming or retyping it.
    ''' </summary>
    Public WithEvents txtMoshtari As Component_Library.PopupComboBox
End Class
End Namespace
