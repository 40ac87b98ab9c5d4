' Declares the controls, SQL commands and state of a form derived from clsForm, built around a
' grid whose rows carry two code and name pairs with an amount between them, plus header fields
' for number, date and description. The constructor stores the frmName it receives before
' InitializeComponent runs. Public fields P_No, R_No, inEdit and dis_no hold state that outside
' code can read or set. Dispose frees the components container before handing off to the base
' form.
Imports Fentedor_3.WebApp.DataSource

Namespace الماس
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class cbnEnteghal
    Inherits clsForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring each control WithEvents lets methods bind to its events through Handles clauses
    ''' rather than explicit AddHandler calls.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtBank As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCheck As System.Windows.Forms.Label
    Friend WithEvents cmbKindC As Component_Library.CustomComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtMarkaz As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnRowDel As Component_Library.MaskButton
    Friend WithEvents btnRowNew As Component_Library.MaskButton
    Friend WithEvents btnDelete As Component_Library.MaskButton
    Friend WithEvents btnEdit As Component_Library.MaskButton
    Friend WithEvents btnSave As Component_Library.MaskButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' The columns below match the grid's row layout: a record number, then code and name, then the
    ''' amount, then a second code and name.
    ''' </summary>
    Friend WithEvents grdNghdBnk As Component_Library.DataGridControl
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSanad As System.Windows.Forms.Label
    Friend WithEvents btnSanad As Component_Library.MaskButton
    Friend WithEvents lblSpace As System.Windows.Forms.Label
    Friend WithEvents txtNo As Component_Library.MaskTextBox
    Friend WithEvents txtDate As Component_Library.PopupComboBox
    Friend WithEvents DataGridTableStyleControl1 As Component_Library.DataGridTableStyleControl
    Friend WithEvents txtRadif As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblSum As System.Windows.Forms.Label
    ''' <summary>
    ''' These SqlCommand objects are form fields, so each command instance lives as long as the form
    ''' does.
    ''' </summary>
    Friend WithEvents cmdEditHdr As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdInsHdr As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdDelITM As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdSetEditPayment As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdDelPayment As System.Data.SqlClient.SqlCommand
    Friend WithEvents colRecordNumber As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colCode1 As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colCodeName1 As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colMab As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colCode2 As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colCodeName2 As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblArzSymbol As System.Windows.Forms.Label
    Friend WithEvents txtMabD As Component_Library.MaskTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSharh As Component_Library.MaskTextBox
    Friend WithEvents cmdExportSanad As System.Data.SqlClient.SqlCommand
    Friend WithEvents btnNext As Component_Library.MaskButton
    Friend WithEvents btnPreview As Component_Library.MaskButton
    Friend WithEvents btnNew As Component_Library.MaskButton
    Friend WithEvents grpTitle As System.Windows.Forms.GroupBox
    Friend WithEvents grpRadif As System.Windows.Forms.GroupBox
    Friend WithEvents lblTitle As Component_Library.CustomLabel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDateC As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

    ''' <summary>
    ''' Both numbers start at -1 and inEdit starts False; being Public, they can be set by the code
    ''' that creates the form.
    ''' </summary>
    Public P_No As Integer = -1, R_No As Integer = -1
    Public inEdit As Boolean = False

#Region "Header"


#Region "public sub"
    Private lastCode As String
    Private codeP1 As String, codeP2 As String
    Private kind As Short
    ''' <summary>
    ''' The table's name comes from Decrypt(2685, True) when the form is constructed; the view is
    ''' created here with no table attached.
    ''' </summary>
    Private dtNghdBnk As New DataTable(Decrypt(2685, True))
    Private dvNghdBnk As New DataView

    ''' <summary>
    ''' timer_color starts False; Timer2 is the only timer declared on this form.
    ''' </summary>
    Private timer_color As Boolean = False
    Public dis_no As Boolean

    ''' <summary>
    ''' Holds the frmName given to the constructor for the life of the form.
    ''' </summary>
    Public mformName As frmName

    ''' <summary>
    ''' mformName is assigned before InitializeComponent, so any code running during initialization
    ''' that reads it sees the passed value instead of Nothing.
    ''' </summary>
    Public Sub New(ByVal formName As frmName)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        mformName = formName
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

    ''' <summary>
    ''' Neither field is assigned here, so both start as Nothing.
    ''' </summary>
    Private indxRpt As ToolStripItem
    Private newThread As System.Threading.Thread

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso skips components.Dispose when the container was never created, and nothing is
        ' disposed when disposing is False.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs whatever the disposing flag is, so the base form always gets to
        ' release its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
