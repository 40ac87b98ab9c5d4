' Declares the design-time half of the partial form class accSanad, which inherits clsForm. It
' holds the two constructors, the Dispose override, the fields for the grid, labels, buttons and
' SQL commands, and the form-level state variables. Either constructor must call
' InitializeComponent before any control field is touched, because the WithEvents fields are only
' created there. The second constructor then turns on the recycle-bin flag and recolours the form
' with an amber and orange scheme.
Imports Fentedor_App
Imports Fentedor_Bar
Imports Fentedor_FOL
Imports Fentedor_2.clsCheque
Imports Fentedor_Bar.modPublic
Imports Fentedor_3
Namespace الماس
Partial Public Class accSanad
    Inherits clsForm

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The default constructor builds the controls with their designer colours. _IsRecycleBin keeps
    ''' the False value from its field initializer.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub
    ''' <summary>
    ''' This constructor sets _IsRecycleBin to True, and every later step applies the alternate
    ''' colour scheme.
    ''' </summary>
    Public Sub New(ByVal IsRecycleBin As Boolean)
        MyBase.New()
        ' This can run before InitializeComponent because _IsRecycleBin is a plain Boolean field,
        ' not a control.
        Me._IsRecycleBin = True
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The recolouring has to follow InitializeComponent, because until then these control
        ' fields are Nothing and any property assignment would throw a NullReferenceException.
        Me.DataGridTableStyleControl1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Konsooli
        ' Color.FromArgb(234, 179, 64) is an opaque amber. Together with the SaddleBrown shadow
        ' and the FloralWhite text, it replaces the title label's designer colours.
        Me.lblTitle.Color2 = Color.FromArgb(234, 179, 64)
        Me.lblTitle.Shadow = Color.SaddleBrown
        Me.lblTitle.ForeColor = Color.FloralWhite
        ' The three group boxes get Chocolate text so their captions match the alternate scheme.
        Me.grpRowInfo.ForeColor = Color.Chocolate
        Me.grpSum.ForeColor = Color.Chocolate
        Me.grpAcc.ForeColor = Color.Chocolate
        ' The value and title labels are switched to Orange so they stand out from the Chocolate
        ' group captions.
        Me.lblBed.ForeColor = Color.Orange
        Me.lblBes.ForeColor = Color.Orange
        Me.lblTitleKol.ForeColor = Color.Orange
        Me.lblTitleMon.ForeColor = Color.Orange
        Me.lblTitleTaf.ForeColor = Color.Orange
        Me.lblKindName.ForeColor = Color.Orange
        Me.lblCheck.ForeColor = Color.Orange
        Me.lblTitleTaf.ForeColor = Color.Orange

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call. Only then is the components
        ' container released, so the finalizer path leaves managed objects alone.
        If disposing Then
            ' components may be Nothing when the designer created no non-control components, so
            ' the check avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base Dispose is called in both cases, so clsForm and Form cleanup always runs.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' This is the designer container for components that need disposal; Dispose releases it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents DataGridTableStyleControl1 As Component_Library.DataGridTableStyleControl
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblBes As System.Windows.Forms.Label
    Friend WithEvents lblBed As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents colRecordNumber As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colCode As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colShrh As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colBed As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colBes As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents btnDelete As Component_Library.MaskButton
    Friend WithEvents btnEdit As Component_Library.MaskButton
    ''' <summary>
    ''' grdSanad is the main grid; its column styles are the colRecordNumber to colBes fields
    ''' declared nearby.
    ''' </summary>
    Friend WithEvents grdSanad As Component_Library.DataGridControl
    ''' <summary>
    ''' Each database operation has its own SqlCommand field.
    ''' </summary>
    Friend WithEvents cmdEditHdr As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdInsHdr As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdInsITM As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdDelITM As System.Data.SqlClient.SqlCommand
    Friend WithEvents txtSanad As Component_Library.MaskTextBox
    Friend WithEvents sdaSelectITM As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents grpSum As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblTitleKol As System.Windows.Forms.Label
    Friend WithEvents lblTitleMon As System.Windows.Forms.Label
    Friend WithEvents lblTitleTaf As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblNo As System.Windows.Forms.Label
    Friend WithEvents lblMandeAcc As System.Windows.Forms.Label
    Friend WithEvents btnMandeAcc As Component_Library.MaskButton
    Friend WithEvents lblCheck As System.Windows.Forms.Label
    Friend WithEvents lblArz As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblKindName As System.Windows.Forms.Label
    Friend WithEvents btnArz As Component_Library.MaskButton
    Friend WithEvents btnEdtChk As Component_Library.MaskButton
    Friend WithEvents btnDelChk As Component_Library.MaskButton
    Friend WithEvents grpRowInfo As System.Windows.Forms.GroupBox
    Friend WithEvents grpAcc As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDelSanad As System.Data.SqlClient.SqlCommand
    Friend WithEvents btnRowDel As Component_Library.MaskButton
    Friend WithEvents btnSave As Component_Library.MaskButton
    Friend WithEvents btnRowNew As Component_Library.MaskButton
    Friend WithEvents cmdSetEditSanad As System.Data.SqlClient.SqlCommand
    Friend WithEvents btnStatus As Component_Library.MaskButton
    Friend WithEvents lblSpace1 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnPreview As Component_Library.MaskButton
    Friend WithEvents btnNext As Component_Library.MaskButton
    Friend WithEvents btnNew As Component_Library.MaskButton
    Friend WithEvents lblSpace As System.Windows.Forms.Label
    Friend WithEvents lblTitle As Component_Library.CustomLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCopy As Component_Library.MaskButton
    Friend WithEvents btnMove As Component_Library.MaskButton
    ''' <summary>
    ''' The status strip hosts tslDiff and ToolStripStatusLabel1.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tslDiff As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
#End Region

#Region "Variables"
    ''' <summary>
    ''' The DataTable is created empty with TableName "Items" when the form is constructed.
    ''' </summary>
    Dim dtSanad As New DataTable("Items")
    ''' <summary>
    ''' The DataView starts with no Table, so it exposes no rows until a table is assigned to it.
    ''' </summary>
    Dim dvSanad As DataView = New DataView()
    ''' <summary>
    ''' cm stays Nothing until a CurrencyManager is assigned to it, so it must not be used before
    ''' that.
    ''' </summary>
    Dim cm As CurrencyManager
    ''' <summary>
    ''' S_Sanad starts at -1, a value no non-negative number can take.
    ''' </summary>
    Public S_Sanad As Integer = -1
    Public R_No As Integer

    ''' <summary>
    ''' edtSanadEf and inEdit both start False.
    ''' </summary>
    Public edtSanadEf As Boolean = False
    Public CodeSodZiyan As String
    Public Shrh As String
    ''' <summary>
    ''' mYear also starts at -1, like S_Sanad.
    ''' </summary>
    Public mYear As Integer = -1

    Public mDaftar As Integer
    Public mDateE As String
    Public mDateF As String
    Public mArz As String
    Public inEdit As Boolean = False
    ''' <summary>
    ''' This flag becomes True only through the Boolean constructor. It is Private, so only code
    ''' inside accSanad can read it.
    ''' </summary>
    Private _IsRecycleBin As Boolean = False
    ''' <summary>
    ''' lastAcc has no initializer, so it starts as Nothing, unlike kCode.
    ''' </summary>
    Dim lastAcc As String

#End Region

#Region "Accounting Options"

    ''' <summary>
    ''' kCode is initialized when declared, so it is never Nothing on a freshly built form.
    ''' </summary>
    Dim kCode As String = ""
#End Region

End Class
End Namespace
