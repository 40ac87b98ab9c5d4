Imports Component_Library.Tools
Imports Component_Library.Fields
Imports Component_Library.Forms
Imports Component_Library.Documents
Namespace midevio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class misPrsnKalaPriod
    Inherits clsForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblBed As System.Windows.Forms.Label
    Friend WithEvents lblBes As System.Windows.Forms.Label
    Friend WithEvents txtMande As System.Windows.Forms.Label
    Friend WithEvents txtMAvg As System.Windows.Forms.Label
    Friend WithEvents txtNAvg As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlAnbar As System.Windows.Forms.Panel
    Friend WithEvents txtAnbar As System.Windows.Forms.Label
    Friend WithEvents cmbAnbar As Component_Library.PopupComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSumS As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSumV As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtNumS As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtNumV As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtAvgDiff As System.Windows.Forms.Label
    Friend WithEvents btnAvg As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents pnlModat As System.Windows.Forms.Panel
    Friend WithEvents colCheck As Component_Library.FormattableBooleanColumn
    Friend WithEvents lblTitle As Component_Library.CustomLabel
    Friend WithEvents DataGridTableStyleControl2 As Component_Library.DataGridTableStyleControl
    Friend WithEvents colKala As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colVNum As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colVMab As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colSMab As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colMNum As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colMMab As Component_Library.FormattableTextBoxColumn
    Friend WithEvents pnlHsb As System.Windows.Forms.GroupBox
    Friend WithEvents pnlKala As System.Windows.Forms.GroupBox
    Friend WithEvents colSNum As Component_Library.FormattableTextBoxColumn
    Friend WithEvents txtDateFrom As Component_Library.PopupComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDateTo As Component_Library.PopupComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents colRadif As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colDate As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colNo As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colSharh As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colBed As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colBes As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colMande As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colIsBed As Component_Library.FormattableTextBoxColumn
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents btnOK As Component_Library.MaskButton
    Friend WithEvents grdCbtPrsn As Component_Library.DataGridControl
    Friend WithEvents DataGridTableStyleControl1 As Component_Library.DataGridTableStyleControl
    Friend WithEvents grpTitle As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridTextBoxColumnControl7 As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents cmbPrsn As Component_Library.PopupComboBox
    Friend WithEvents txtPrsnName As System.Windows.Forms.Label
    Friend WithEvents colKind As Component_Library.FormattableTextBoxColumn
    Friend WithEvents DataGridTableStyleControl3 As Component_Library.DataGridTableStyleControl
    Friend WithEvents btnExcel As Component_Library.MaskButton

#Region " Sub New "
    ''' <summary>
    ''' Field initializers run before the constructor body, so the table and view are never Nothing,
    ''' even during InitializeComponent.
    ''' </summary>
    Dim dtCbtPrsn As New DataTable("CbtPrsn")
    ''' <summary>
    ''' This view is created with no table; it yields no rows until its Table is assigned.
    ''' </summary>
    Dim dvCbtPrsn As New DataView
    Dim cm As CurrencyManager
    ''' <summary>
    ''' fName and CodePrsn are set before InitializeComponent, so any Handles-wired handler raised
    ''' while the designer code sets control properties already sees them.
    ''' </summary>
    Sub New(ByVal formName As frmName, ByVal CodeP As String)
        MyBase.New()
        fName = formName
        CodePrsn = CodeP
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' WithEvents fields attach their Handles methods only when assigned, so these menus raise
    ''' nothing to this form until an instance is stored here.
    ''' </summary>
    Friend WithEvents PopupMenuPrsn As dlgAccMenuCode
    Friend WithEvents PopupMenuKala As dlgStrMenuKala
    Friend WithEvents PopupMenuAcc As dlgAccMenuAcc
    Friend WithEvents PopupMenu As dlgAccMenuCode
    Dim styleIndx As Int16
    Dim nEndNum As Integer
    Dim CodePrsn As String
    Private nCheck As Integer = 9
    Dim disabledBackBrush As Brush
    Dim currentRowBackBrush As Brush
#End Region

#Region " Dispose "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False on the finalizer path, where contained components must not be
        ' touched, so they are released only on an explicit Dispose.
        If disposing Then
            ' components stays Nothing when the designer adds no container-owned components, so it
            ' is checked first.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base class runs on both paths so its own cleanup is never skipped.
        MyBase.Dispose(disposing)
    End Sub
#End Region

    Dim fName As frmName
    ''' <summary>
    ''' Starts False and is never set here.
    ''' </summary>
    Dim changed As Boolean = False

End Class
End Namespace
