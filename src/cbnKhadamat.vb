' Partial form class, derived from clsForm, that sets up the controls and the state for one form
' variant. The constructor stores the frmName it is given and builds the controls. It then
' restyles the title and two text boxes when the variant is RecycleKh. Dispose frees the
' components container before handing off to the base class.
Option Explicit On
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports SSP1126.PcPos.Net2
Imports Component_Library

Namespace الماس
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class cbnKhadamat
    Inherits clsForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtAccName As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtSum As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtKind As Component_Library.MaskTextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtSerial2 As Component_Library.MaskTextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtMotealegh As Component_Library.MaskTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtShrh2 As Component_Library.MaskTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblTitle As Component_Library.CustomLabel
    Friend WithEvents btnSMS As Component_Library.MaskButton

    ''' <summary>
    ''' Both start at -1 until other code assigns them; they are public so callers outside the form
    ''' can set them.
    ''' </summary>
    Public Kh_No As Integer = -1
    Public R_No As Integer = -1
    ''' <summary>
    ''' Private and fixed at 10 here; nothing shown changes it.
    ''' </summary>
    Private kind As Integer = 10
    Public inEdit As Boolean = False
    Public dis_no As Boolean
    Public mformName As frmName
    Private indxRpt As ToolStripItem
    Private newThread As Threading.Thread

    Public Sub New(ByVal formName As frmName)
        mformName = formName
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The check must follow InitializeComponent, because lblTitle, txtSanad and txtMande exist
        ' only once it has run. Variants other than RecycleKh keep their designer colors.
        If mformName = frmName.RecycleKh Then
            lblTitle.Color2 = Color.FromArgb(234, 179, 64)
            lblTitle.Shadow = Color.SaddleBrown
            lblTitle.ForeColor = Color.FloralWhite
            txtSanad.BackColor = Color.OldLace
            txtMande.BackColor = Color.OldLace
        End If
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' With disposing False, managed components are left alone, but the base Dispose still runs
        ' in both cases.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
