' Declares the designer half of a form derived from clsForm: its WithEvents controls, the tables,
' views and currency managers it keeps, and how it is built and disposed. The constructor stores
' the caller's frmName before InitializeComponent runs. Dispose releases the designer's component
' container, then hands off to the base form.
Namespace الماس
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class cbnCheckDP
    Inherits clsForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses bind to these controls, and assigning a new
    ''' control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents DataGridTableStyleControl2 As Component_Library.DataGridTableStyleControl
    Friend WithEvents colDName1 As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colDName2 As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents txtAcc2 As Component_Library.PopupComboBox
    Friend WithEvents txtAccName2 As System.Windows.Forms.Label
    Friend WithEvents txtAcc1 As Component_Library.PopupComboBox
    Friend WithEvents txtAccName1 As System.Windows.Forms.Label
    Friend WithEvents DataGridTableStyleControl3 As Component_Library.DataGridTableStyleControl
    Friend WithEvents DataGridTableStyleControl4 As Component_Library.DataGridTableStyleControl
    Friend WithEvents lblKindC As System.Windows.Forms.Label
    Friend WithEvents lblAcc2 As System.Windows.Forms.Label
    Friend WithEvents lblAcc1 As System.Windows.Forms.Label
    Friend WithEvents btnNew As Component_Library.MaskButton
    Friend WithEvents btnSanad As Component_Library.MaskButton
    Friend WithEvents lblSpace As System.Windows.Forms.Label
    Friend WithEvents btnDelete As Component_Library.MaskButton
    Friend WithEvents btnEdit As Component_Library.MaskButton
    Friend WithEvents btnSave As Component_Library.MaskButton
    Friend WithEvents lblTitle As Component_Library.CustomLabel
    Friend WithEvents lblSpace1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblSumCheck As System.Windows.Forms.Label

    ''' <summary>
    ''' Both numbers start at -1 and are public, so code outside the form can read or set them.
    ''' </summary>
    Public P_No As Integer = -1
    Public R_No As Integer = -1
    Public inEdit As Boolean = False
    Private kind As Short
    ''' <summary>
    ''' Both tables are created with the same table name, but each is a separate instance.
    ''' </summary>
    Dim dt1 As New DataTable("mail")
    Dim dt2 As New DataTable("mail")
    Dim dv1 As New DataView
    Dim dv2 As New DataView
    ''' <summary>
    ''' These start as Nothing and must be assigned before use.
    ''' </summary>
    Private cm1 As CurrencyManager
    Private cm2 As CurrencyManager
    Private h As Integer
    Public dis_no As Boolean
    Public mformName As frmName

    Dim frmLoad As Boolean = False

    Public printDaryafti As _printDaryafti

    Public Sub New(ByVal formName As frmName)
        mformName = formName
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The check skips disposal when the designer created no container and when Dispose is
        ' called from finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace
