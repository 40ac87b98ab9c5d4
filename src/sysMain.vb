Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Drawing
Imports Color = System.Drawing.Color
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop


Namespace الماس
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class sysMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The designer wires every WithEvents field, so renaming one breaks any Handles clause that
    ''' refers to it.
    ''' </summary>
    Friend WithEvents dvMenu As System.Data.DataView
    Friend WithEvents ImgTreeView As System.Windows.Forms.ImageList
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents TreeView As Component_Library.TreeViewControl
    Friend WithEvents pnlOpend As System.Windows.Forms.Panel
    Friend WithEvents pnlColsed As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel7 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel8 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel9 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel10 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel11 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents picFentedor As System.Windows.Forms.PictureBox
    Friend WithEvents tsb0 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsb1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsb2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsb3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsb4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsb5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsb6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsb7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tmnLockSystem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tmnExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmnAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripStatusLabel12 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel13 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents فاکتورفروشاستانداردToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents فاکتورفروشاستاندارد2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents فاکتور8سانتیاستانداردToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents برگهToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents برگهبانکToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents چاپفاکتوروحوالهToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel16 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel14 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabelِDate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel15 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabeltime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents A5ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    Public ImgFentedor As System.Drawing.Image
    ''' <summary>
    ''' These two items are created by field initializers, which run right after MyBase.New and
    ''' before InitializeComponent, so they already exist while the designer code runs.
    ''' </summary>
    Friend WithEvents mnuExit As New System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindow As New System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This is the ANSI entry point, so the layout identifier is passed as an ANSI string. It
    ''' returns a layout handle, or zero on failure.
    ''' </summary>
    Private Declare Function LoadKeyboardLayout Lib "user32" Alias "LoadKeyboardLayoutA" (ByVal pwszKLID As String, ByVal _
            flags As Integer) As Integer
    Public Sub New()
        MyBase.New()
        ' The shared frmMain reference is set before InitializeComponent, so code that reads
        ' frmMain while the controls are being built already sees this form.
        frmMain = Me
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Layout is saved before the components and base form are disposed, while size, position
        ' and control state can still be read. This runs on every call, including when disposing
        ' is False, and writes Settings.xml next to the executable.
        Dim env As New clsEnvironmentSettings
        env.SaveSettings(Me, Application.StartupPath & "\Settings.xml")
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
        Try
            ' Disposing the main window ends the whole program. Any exception from Exit is
            ' swallowed so that disposal always completes.
            Application.Exit()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' frmD and frmP share one type but are separate fields, so each holds its own instance and
    ''' raises its own events.
    ''' </summary>
    Friend WithEvents frmFactor As strFactor, frmD As cbnDP, frmP As cbnDP, frmKh As cbnKhadamat, frmAshkhas As cbnEnteghal, frmCheckDP As cbnCheckDP
    Friend WithEvents frmHesabha As cbnEnteghal, frmPCheckM As cbnEnteghal

    Private endReport As ToolStripItem
End Class
End Namespace
