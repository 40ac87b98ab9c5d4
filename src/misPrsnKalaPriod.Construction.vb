' Constructs and disposes a designer-generated form built on clsForm: the constructor records the
' form name and a code string, then builds the controls, and Dispose frees the designer container
' before the base class cleans up.
Imports Component_Library.Tools
Imports Component_Library.Fields
Imports Component_Library.Forms
Imports Component_Library.Documents
Namespace الماس
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class misPrsnKalaPriod
    Inherits clsForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region " Sub New "
    Dim dtCbtPrsn As New DataTable("CbtPrsn")
    Dim dvCbtPrsn As New DataView
    ''' <summary>
    ''' Both values are stored before InitializeComponent, so control setup already sees them.
    ''' </summary>
    Sub New(ByVal formName As frmName, ByVal CodeP As String)
        MyBase.New()
        fName = formName
        CodePrsn = CodeP
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Dim nEndNum As Integer
    Dim CodePrsn As String
    Private nCheck As Integer = 9
#End Region

#Region " Dispose "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, not from a finalizer.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

    Dim changed As Boolean = False

End Class
End Namespace
