' Holds the constructors, shared state and control fields of a WinForms form that inherits clsForm
' and is built with the designer pattern. The first constructor records the FactorKinds value and
' builds the controls. The second does the same, sets the recycle-bin flag, restyles grids, labels
' and text boxes with a separate colour scheme, and hides btnSood. Popup dialogs, a DataTable with
' a DataView, two threads and many text and numeric fields are held here as state for the form's
' other members.
Imports Component_Library
Imports SSP1126.PcPos.Net2
Imports System.Data.SqlClient

Namespace الماس
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class strFactor
    Inherits clsForm
    ''' <summary>
    ''' Public so a caller can set these before showing the form; they start at -1 and False until
    ''' something assigns them.
    ''' </summary>
    Public F_Factor As Integer = -1
    Public R_No As Integer = -1
    Public inEdit As Boolean = False

    ''' <summary>
    ''' Win32 LoadKeyboardLayout from user32, bound to its ANSI entry point; it takes a keyboard
    ''' layout identifier string plus flags and returns the layout handle as an Integer.
    ''' </summary>
    Private Declare Function LoadKeyboardLayout Lib "user32" Alias "LoadKeyboardLayoutA" ( _
    ByVal pwszKLID As String, _
    ByVal flags As Integer _
   ) As Integer

    Private factorName As String
    Private codeKala As String = ""
    ''' <summary>
    ''' Five text fields start from the same resource string, LoadRes(2548), so all of them begin
    ''' with one shared value.
    ''' </summary>
    Private num As String = LoadRes(2548)
    Private numKoli As String = LoadRes(2548)
    Private tol As String = LoadRes(2548)
    Private arze As String = LoadRes(2548)
    Private tdad As String = LoadRes(2548)
    Private porsantIsFix As Boolean
    Private kosoratDarsad, ezadafDarsad As Double
    Private lastMabKol As Double
    Private tmpStr, tmp1, tmp2, tmp3 As String
    Private styleIndx As Short
    Private isHmkar As Short
    ''' <summary>
    ''' Declared WithEvents so handlers in the class can attach to these dialogs' events through
    ''' Handles clauses once an instance is assigned.
    ''' </summary>
    Private WithEvents PopupAcc1 As dlgAccMenuCode, PopupAcc2 As dlgAccMenuCode, PopupPorsant As dlgAccMenuCode
    Private WithEvents PopupKala As dlgStrMenuKala
    Private WithEvents PopupOnvan As dlgAccMenuAcc
    ''' <summary>
    ''' Culture names come from resource strings at field initialisation, which runs before the
    ''' constructor body; an invalid name makes the CultureInfo constructor throw, and the form then
    ''' cannot be created.
    ''' </summary>
    Private lan_en As New System.Globalization.CultureInfo(LoadRes(13462))
    Private lan_fa As New System.Globalization.CultureInfo(LoadRes(13470))
    ''' <summary>
    ''' The table's name is taken from a resource string; the view starts with no table and shows no
    ''' rows until its Table is set.
    ''' </summary>
    Private dtFactor As New DataTable(LoadRes(13484))
    Private dvFactor As New DataView()
    Private fKind As Integer
    Private dtKA As New DataTable
    ''' <summary>
    ''' Read elsewhere to tell the recycle-bin mode; only the second constructor changes it from
    ''' False.
    ''' </summary>
    Private _IsRecycleBin As Boolean = False
    Private swDelRow As Boolean = False
    Private barcode As Boolean = False
    Private mMaliat, mAvarez As Double
    Private nSum, nNum, nMab As Short
    Private timer_color As Boolean = False
    Public Factor As FactorKinds
    Private frmLoad As Boolean = False
    Private indxRpt As System.Windows.Forms.ToolStripItem
    Private hIndxRpt As System.Windows.Forms.ToolStripItem
    ''' <summary>
    ''' Two thread references kept as fields so that work started on them can still be reached after
    ''' the starting method returns.
    ''' </summary>
    Private newThread As System.Threading.Thread
    Private hThread As System.Threading.Thread
    Private isArz As Boolean = False
    Private isEstandard As Boolean = False
    Private isEstandard2 As Boolean = False
    Private is8Estandard As Boolean = False
    Private isA5 As Boolean = False

    ''' <summary>
    ''' Factor is assigned before InitializeComponent, so any handler raised while the controls are
    ''' being built already sees the chosen kind.
    ''' </summary>
    Public Sub New(ByVal _factor As FactorKinds)
        MyBase.New()
        Factor = _factor
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' All restyling below must follow InitializeComponent, because the control fields are Nothing
    ''' until it creates them; touching them earlier would raise a NullReferenceException. The
    ''' IsRecycleBin argument is not read; _IsRecycleBin is set to True whatever is passed.
    ''' </summary>
    Public Sub New(ByVal _factor As FactorKinds, ByVal IsRecycleBin As Boolean)
        MyBase.New()
        Factor = _factor
        _IsRecycleBin = True
        InitializeComponent()

        ' All three grid table styles get the same SchemeColor value so the grids match one
        ' another.
        DataGridTableStyleControl1.SchemeColor = 3
        DataGridTableStyleControl2.SchemeColor = 3
        DataGridTableStyleControl3.SchemeColor = 3

        ' Title gradient colour is given as explicit RGB components; the shadow and text colours
        ' use named system colours.
        lblTitle.Color2 = System.Drawing.Color.FromArgb(234, 179, 64)
        lblTitle.Shadow = System.Drawing.Color.SaddleBrown
        lblTitle.ForeColor = System.Drawing.Color.FloralWhite

        grpKalaInfo.ForeColor = Color.Chocolate
        grpSum.ForeColor = Color.Chocolate
        grpRadif.ForeColor = Color.Chocolate
        lblMab.ForeColor = Color.Orange
        lblMabKol.ForeColor = Color.Orange
        lblEzafat.ForeColor = Color.Orange
        lblKosorat.ForeColor = Color.Orange


        ' These text boxes all share one background colour, which sets them apart from the other
        ' inputs. A few assignments below repeat the same control and value, and a repeat has no
        ' further effect.
        txtMabD.BackColor = Color.OldLace
        txtMarkaz.BackColor = Color.OldLace
        txtSanad.BackColor = Color.OldLace
        txtAccName1.BackColor = Color.OldLace
        txtAccName2.BackColor = Color.OldLace

        txtSanad.BackColor = Color.OldLace
        txtEtebar.BackColor = Color.OldLace
        txtMande.BackColor = Color.OldLace
        txtPorsantMab.BackColor = Color.OldLace
        txtPorsantName.BackColor = Color.OldLace
        txtPorsantMab.BackColor = Color.OldLace
        txtPorsantName.BackColor = Color.OldLace
        txtMojodi.BackColor = Color.OldLace
        txtLastForosh.BackColor = Color.OldLace
        txtLastKharid.BackColor = Color.OldLace

        lblMaliat.ForeColor = Color.Orange
        lblAvarez.ForeColor = Color.Orange


        ' The button is hidden only in this mode; the first constructor leaves it as the designer
        ' set it.
        btnSood.Visible = False
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is released only on an explicit Dispose (disposing True) and
        ' only if it was created. The base Dispose runs last so the form's own teardown follows
        ' the component cleanup.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Designer-created controls, assigned in InitializeComponent; WithEvents lets this class
    ''' handle their events with Handles clauses, and each field is Nothing until that method has
    ''' run.
    ''' </summary>
    Friend WithEvents lblDarsad As System.Windows.Forms.Label
    Friend WithEvents txtDarsad As Component_Library.MaskTextBox
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents btnSood As Component_Library.MaskButton
    Friend WithEvents tslTitleVazn As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tslVazn As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chkDarsad As System.Windows.Forms.CheckBox
    Friend WithEvents tslTitleCnt2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tslCount2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pnlNaghd As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbModat As Component_Library.CustomComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tslTitleCnt As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tslCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtMabD As Component_Library.MaskTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblArzSymbol As System.Windows.Forms.Label
    Friend WithEvents DataGridTableStyleControl1 As Component_Library.DataGridTableStyleControl
    Friend WithEvents DataGridTableStyleControl2 As Component_Library.DataGridTableStyleControl
    Friend WithEvents DataGridTableStyleControl3 As Component_Library.DataGridTableStyleControl
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnRowDel As Component_Library.MaskButton
    Friend WithEvents btnRowNew As Component_Library.MaskButton
    Friend WithEvents btnDelete As Component_Library.MaskButton
    Friend WithEvents btnEdit As Component_Library.MaskButton
    Friend WithEvents btnSave As Component_Library.MaskButton
    Friend WithEvents colRecordNumber As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents grdFactor As Component_Library.DataGridControl
    Friend WithEvents colKala As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colName As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colNum As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents grpKalaInfo As System.Windows.Forms.GroupBox
    Friend WithEvents pnlMojodi As System.Windows.Forms.Panel
    Friend WithEvents pnlLastForosh As System.Windows.Forms.Panel
    Friend WithEvents pnlLastKharid As System.Windows.Forms.Panel
    Friend WithEvents pnl1 As System.Windows.Forms.Panel
    Friend WithEvents pnl2 As System.Windows.Forms.Panel
    Friend WithEvents pnl3 As System.Windows.Forms.Panel
    Friend WithEvents btnPreview As Component_Library.MaskButton
    Friend WithEvents btnNext As Component_Library.MaskButton
    Friend WithEvents btnNew As Component_Library.MaskButton
    Friend WithEvents lblTitle As Component_Library.CustomLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDP As Component_Library.PopupComboBox
    Friend WithEvents lblDP As System.Windows.Forms.Label
    Friend WithEvents btnConvert As Component_Library.MaskButton
    Friend WithEvents lblAvarez As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblMaliat As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtDriver As Component_Library.MaskTextBox
    Friend WithEvents lblDriver As System.Windows.Forms.Label
    Friend WithEvents chkMaliatAvarez As System.Windows.Forms.CheckBox
    Friend WithEvents btnSMS As Component_Library.MaskButton
    Friend WithEvents txtLastdateKharid As System.Windows.Forms.Label
    Friend WithEvents lblLastdateKharid As System.Windows.Forms.Label
    Friend WithEvents txtLastdateForosh As System.Windows.Forms.Label
    Friend WithEvents lblLastdateforosh As System.Windows.Forms.Label
    Friend WithEvents BtnChangePrice As Component_Library.MaskButton
    Friend WithEvents txtLastdarsad As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' A WinForms Timer raises Tick on the UI thread, so its handlers can update controls directly
    ''' without marshalling.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblchek As System.Windows.Forms.Label
    Friend WithEvents txtChekMande As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripUser As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripNumberRadif As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' A button held alongside the other action buttons, typed as the library's MaskButton like
    ''' them.
    ''' </summary>
    Friend WithEvents PCPos As Component_Library.MaskButton
End Class
End Namespace
