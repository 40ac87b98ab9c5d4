' Holds the designer half of a partial form class. It declares the form's controls, grid styles,
' timer, tooltip and SQL command objects, along with the public and private state fields that the
' rest of the class works with. The constructor first stores which frmName variant it was given.
' It then builds the controls and, only for the RecycleDP variant, swaps the colour scheme.
' Because that recolouring writes to control fields, it has to run after InitializeComponent.
' Dispose releases the components container and then always passes control to the base class.
Imports System.Data.SqlClient
Imports Component_Library
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Drawing2D

Namespace الماس
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class cbnDP
    Inherits clsForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control is declared WithEvents, so methods in this partial class can attach to its
    ''' events with Handles clauses instead of AddHandler. These fields are Nothing until
    ''' InitializeComponent assigns them.
    ''' </summary>
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblSumNaghd As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblSumCheck As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblSum As System.Windows.Forms.Label
    Friend WithEvents grpSum As System.Windows.Forms.GroupBox
    Friend WithEvents colSerial As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents DataGridTableStyleControl3 As Component_Library.DataGridTableStyleControl
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnRaas As System.Windows.Forms.Button

    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssDate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssCount As System.Windows.Forms.ToolStripStatusLabel

    Friend WithEvents tssMab As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmbKindC As Component_Library.CustomComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents txtMarkaz As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnRowDel As Component_Library.MaskButton
    Friend WithEvents btnRowNew As Component_Library.MaskButton
    Friend WithEvents btnClose As Component_Library.MaskButton
    Friend WithEvents btnDelete As Component_Library.MaskButton
    Friend WithEvents btnEdit As Component_Library.MaskButton
    Friend WithEvents btnSave As Component_Library.MaskButton
    Friend WithEvents grdNghdBnk As Component_Library.DataGridControl
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSanad As System.Windows.Forms.Label
    Friend WithEvents btnSanad As Component_Library.MaskButton
    Friend WithEvents lblSpace As System.Windows.Forms.Label
    Friend WithEvents txtDate As Component_Library.PopupComboBox
    Friend WithEvents lblMande As System.Windows.Forms.Label
    Friend WithEvents txtMande As System.Windows.Forms.Label
    Friend WithEvents lblDP As System.Windows.Forms.Label
    Friend WithEvents DataGridTableStyleControl1 As Component_Library.DataGridTableStyleControl
    Friend WithEvents DataGridTableStyleControl2 As Component_Library.DataGridTableStyleControl
    Friend WithEvents txtMoshtariTitle As System.Windows.Forms.Label
    Friend WithEvents colRecordNumber As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colCode As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colCodeName As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colCheck As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colKindDP As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colDate As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colMab As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colStatus As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents grpCheck As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtBank As System.Windows.Forms.Label
    Friend WithEvents txtNoJary As System.Windows.Forms.Label
    ''' <summary>
    ''' The SQL commands are form-level WithEvents fields like the controls, so their events can
    ''' also be handled through Handles clauses in this class.
    ''' </summary>
    Friend WithEvents cmdEditHdr As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdInsITM As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdInsHdr As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdDelITM As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdSetEditPayment As System.Data.SqlClient.SqlCommand
    Friend WithEvents txtFactor As System.Windows.Forms.Label
    Friend WithEvents cmdDelPayment As System.Data.SqlClient.SqlCommand
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSharh As Component_Library.MaskTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtMabD As Component_Library.MaskTextBox
    Friend WithEvents lblArzSymbol As System.Windows.Forms.Label
    Friend WithEvents grpTitle As System.Windows.Forms.GroupBox
    Friend WithEvents grpRadif As System.Windows.Forms.GroupBox
    Friend WithEvents cmdExportSanad As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlCommand4 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlCommand5 As System.Data.SqlClient.SqlCommand
    Friend WithEvents btnNext As Component_Library.MaskButton
    Friend WithEvents btnPreview As Component_Library.MaskButton
    Friend WithEvents btnNew As Component_Library.MaskButton
    Friend WithEvents lblTitle As Component_Library.CustomLabel
    Friend WithEvents lblSpace1 As System.Windows.Forms.Label
    Friend WithEvents lblMandeAcc As System.Windows.Forms.Label
    Friend WithEvents btnMandeAcc As Component_Library.MaskButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblGhest As System.Windows.Forms.Label
    Friend WithEvents txtGhest As System.Windows.Forms.Label
    Friend WithEvents btnGhest As Component_Library.MaskButton
    Friend WithEvents lblSpace2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSMS As Component_Library.MaskButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    ''' <summary>
    ''' P_No and R_No start at -1 rather than the Int32 default of 0. A caller that never assigns
    ''' them therefore leaves a value that can be told apart from zero. Both are Public, so the
    ''' opening code can set them before the form is shown.
    ''' </summary>
    Public P_No As Int32 = -1
    Public R_No As Int32 = -1
    ''' <summary>
    ''' inFactor and inEdit are public flags that default to False. Code outside the form can set
    ''' them to change how it behaves.
    ''' </summary>
    Public inFactor As Boolean = False
    Public F_No As String
    Public Kh_No As String
    Public inEdit As Boolean = False
    Public kind As Int16
    Private lastCode As String
    Private codeP As String
    Private CodeC As String
    Private styleIndx As Int16
    ''' <summary>
    ''' A field declared with Dim at class level is Private, just like the explicitly Private fields
    ''' around it.
    ''' </summary>
    Dim timer_color As Boolean = False
    Public dis_no As Boolean
    ''' <summary>
    ''' This is assigned in the constructor before InitializeComponent runs, and the RecycleDP
    ''' colour test reads it. Because it is Public, other code can read back which variant was
    ''' opened.
    ''' </summary>
    Public mformName As frmName

    ''' <summary>
    ''' The DataTable is given the name "dtNghdBnk". The DataView is created with no Table, so it
    ''' exposes no rows until its Table property is assigned.
    ''' </summary>
    Private dtNghdBnk As New DataTable("dtNghdBnk")
    Private dvNghdBnk As New DataView

    ''' <summary>
    ''' These Int16 fields are not initialised here, so they start at 0 until the class assigns
    ''' them.
    ''' </summary>
    Private nStatus As Int16
    Private nCheck As Int16
    Private nDate As Int16
    Private nMab As Int16
    Private nKind As Int16
    Private nCode As Int16
    Private nCodeName As Int16

    ''' <summary>
    ''' These check flags start as False, and each one has to be set explicitly before it takes
    ''' effect.
    ''' </summary>
    Dim checkChanged As Boolean = False
    Dim checkMsg As Boolean = False
    Private checkPopup As Boolean = False

    ''' <summary>
    ''' MyBase.New runs first, so the clsForm base is fully constructed before this form stores its
    ''' variant or builds its controls.
    ''' </summary>
    Sub New(ByVal formName As frmName)
        MyBase.New()
        mformName = formName

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If mformName = frmName.RecycleDP Then
            ' This block runs only when mformName is frmName.RecycleDP; every other value keeps
            ' the colours set in the designer. For example, with RecycleDP both table styles get
            ' the OliveDrab scheme, the three group boxes turn Chocolate, the three sum labels
            ' turn Orange, and the read-only display labels and txtMabD get an OldLace background.
            DataGridTableStyleControl1.SchemeColor = DataGridTableStyleControl.Scheme.OliveDrab
            DataGridTableStyleControl2.SchemeColor = DataGridTableStyleControl.Scheme.OliveDrab
            ' FromArgb with three arguments produces a fully opaque colour, with alpha 255, from
            ' the given red, green and blue values.
            lblTitle.Color2 = Color.FromArgb(234, 179, 64)
            lblTitle.Shadow = Color.SaddleBrown
            lblTitle.ForeColor = Color.FloralWhite
            ' Only btnClose gets the Olive button scheme here. The other MaskButtons keep whatever
            ' scheme the designer gave them.
            btnClose.SchemeColor = MaskButton.Scheme.Olive
            grpCheck.ForeColor = Color.Chocolate
            grpSum.ForeColor = Color.Chocolate
            grpRadif.ForeColor = Color.Chocolate
            lblSum.ForeColor = Color.Orange
            lblSumCheck.ForeColor = Color.Orange
            lblSumNaghd.ForeColor = Color.Orange
            txtMarkaz.BackColor = Color.OldLace
            txtMabD.BackColor = Color.OldLace
            txtSanad.BackColor = Color.OldLace
            txtGhest.BackColor = Color.OldLace
            txtFactor.BackColor = Color.OldLace
            txtSanad.BackColor = Color.OldLace
            txtMande.BackColor = Color.OldLace
            txtMoshtariTitle.BackColor = Color.OldLace
            txtBank.BackColor = Color.OldLace
            txtNoJary.BackColor = Color.OldLace
        End If
    End Sub

    'Form overrides dispose to clean up the component list.
    <DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, which is the path taken by
        ' an explicit Dispose call. The Nothing check covers a form whose components container was
        ' never created.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base Dispose is called whether disposing is True or False, so clsForm always gets to
        ' run its own cleanup.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
