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
    ''' <summary>
    ''' pnlOpend, Splitter1 and pnlColsed are all docked Right. WinForms docks from the last control
    ''' in the form's Controls collection back to the first. So with the Add order in
    ''' InitializeComponent, the menu, status and tool strips take their edges first. Then pnlOpend
    ''' takes the right edge (x=610), Splitter1 sits left of it (607), and pnlColsed sits left of
    ''' that (599).
    ''' </summary>
    Friend WithEvents pnlOpend As System.Windows.Forms.Panel
    ''' <summary>
    ''' pnlColsed is exactly as wide as its one child, the 8-pixel PictureBox2 strip, and starts
    ''' hidden. So only pnlOpend and the splitter show at first.
    ''' </summary>
    Friend WithEvents pnlColsed As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' PictureBox1 is an 8-pixel strip docked to the left edge of pnlOpend with a hand cursor.
    ''' TreeView starts at x=8 so the two do not overlap.
    ''' </summary>
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The labels come in caption and value pairs for code, name, role, unit and access, with the
    ''' values drawn in #C00000; the texts set here are only designer samples. Labels 12 and 13
    ''' start zero-width. Labels 16 (200 px) and 11 (40 px) have AutoSize off, so they keep a fixed
    ''' width. The date and time values are drawn in #0000C0 and start as dash placeholders.
    ''' </summary>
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
    ''' <summary>
    ''' Timer1 ticks every 1000 ms but is not enabled here, so it stays idle until code starts it.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' The progress bar starts hidden, with Maximum 120 and a marquee speed of 120.
    ''' </summary>
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    ''' <summary>
    ''' Timer2 ticks every 50 ms, that is 20 times a second, and it too starts disabled.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    ''' <summary>
    ''' In the strip's item order, btnPrint and btnRefresh start disabled. btnPrint2 and btnPrint3
    ''' start both disabled and hidden, and btnExcel starts hidden.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' MenuStrip1 is set as the form's MainMenuStrip, and the form is an MDI container, so menus of
    ''' MDI child forms merge into this strip.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' picFentedor is docked to the bottom of pnlOpend at 199 pixels high, stretching its image.
    ''' TreeView is anchored on all four sides in the 381 pixels above it, so it resizes with the
    ''' panel.
    ''' </summary>
    Friend WithEvents picFentedor As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' tsb0 to tsb7 are image-only, so their Text shows only as a tooltip. tsb0 to tsb4 come before
    ''' ToolStripSeparator3 and tsb5 to tsb7 after it, and tsb5 to tsb7 reuse the texts of tsb0 to
    ''' tsb2.
    ''' </summary>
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
    ''' <summary>
    ''' ContextMenuStrip1 is the menu of NotifyIcon1, which is made visible in InitializeComponent.
    ''' The tray icon therefore appears as soon as the form is constructed, before the form is
    ''' shown.
    ''' </summary>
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
    ''' <summary>
    ''' Timer3 is the only timer enabled in InitializeComponent, so it starts ticking at
    ''' construction, once every 30000 ms (30 seconds).
    ''' </summary>
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    ''' <summary>
    ''' A5ToolStripMenuItem1 is the eighth and last item in btnPrint2's drop-down.
    ''' </summary>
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
        ' The components container owns the image list, the timers, the tooltip, the tray icon and
        ' its menu. Disposing it stops the timers and removes the tray icon.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose releases the child controls, after which their state can no longer be
        ' read. This is why the settings are saved above, before this call.
        MyBase.Dispose(disposing)
        Try
            ' Disposing the main window ends the whole program. Any exception from Exit is
            ' swallowed so that disposal always completes.
            ExitApplication()
        Catch ex As Exception
        End Try
    End Sub

    ' frmD, frmP, frmKh, frmAshkhas, frmCheckDP and frmPCheckM are declared in sysMain.MenuStatusBar.vb and sysMain.Startup.vb.
    Friend WithEvents frmFactor As strFactor
    ''' <summary>
    ''' These WithEvents fields are Nothing until code assigns a form to them. Assigning one
    ''' attaches any Handles clauses that name it, and replacing it detaches them from the old
    ''' instance.
    ''' </summary>
    Friend WithEvents frmHesabha As cbnEnteghal

    Private endReport As ToolStripItem

    ' The states that clsEnvironmentSettings keeps in Settings.xml with the window's title (saved in
    ' Dispose, loaded in frmMain_Load); the window shows no boxes of its own.
    Public chkSelect, chkDefault, chkOption As New CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    ' The images come from sysMain.resx, which holds blank placeholders.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(sysMain))
        Me.TreeView = New Component_Library.TreeViewControl()
        Me.ImgTreeView = New System.Windows.Forms.ImageList(Me.components)
        Me.dvMenu = New System.Data.DataView()
        Me.pnlOpend = New System.Windows.Forms.Panel()
        Me.picFentedor = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pnlColsed = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel8 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel9 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel10 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel12 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel13 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel16 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel14 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabelِDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel15 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabeltime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel11 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPrint = New System.Windows.Forms.ToolStripButton()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.btnPrint2 = New System.Windows.Forms.ToolStripSplitButton()
        Me.فاکتورفروشToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.فاکتورفروشاستانداردToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.فاکتورفروشاستاندارد2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.حوالهانبارToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.فاکتور8سانتیاستانداردToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.فاکتورارزیToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.چاپفاکتوروحوالهToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPrint3 = New System.Windows.Forms.ToolStripSplitButton()
        Me.برگهToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.برگهبانکToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnExcel = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tsb0 = New System.Windows.Forms.ToolStripButton()
        Me.tsb1 = New System.Windows.Forms.ToolStripButton()
        Me.tsb2 = New System.Windows.Forms.ToolStripButton()
        Me.tsb3 = New System.Windows.Forms.ToolStripButton()
        Me.tsb4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsb5 = New System.Windows.Forms.ToolStripButton()
        Me.tsb6 = New System.Windows.Forms.ToolStripButton()
        Me.tsb7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnHelp = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmnAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmnLockSystem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmnExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.A5ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.dvMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOpend.SuspendLayout()
        CType(Me.picFentedor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlColsed.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeView
        '
        Me.TreeView.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
        Me.TreeView.CheckedParentsChild = False
        Me.TreeView.ImageIndex = 0
        Me.TreeView.ImageList = Me.ImgTreeView
        Me.TreeView.Indent = 27
        Me.TreeView.ItemHeight = 24
        Me.TreeView.Location = New System.Drawing.Point(8, 0)
        Me.TreeView.Mirrored = True
        Me.TreeView.Name = "TreeView"
        Me.TreeView.ReadOnly = False
        Me.TreeView.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TreeView.SelectedImageIndex = 1
        Me.TreeView.Size = New System.Drawing.Size(240, 381)
        Me.TreeView.TabIndex = 14
        '
        'ImgTreeView
        '
        Me.ImgTreeView.ImageStream = CType(resources.GetObject("ImgTreeView.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgTreeView.TransparentColor = Color.Transparent
        Me.ImgTreeView.Images.SetKeyName(0, "")
        Me.ImgTreeView.Images.SetKeyName(1, "")
        Me.ImgTreeView.Images.SetKeyName(2, "")
        Me.ImgTreeView.Images.SetKeyName(3, "")
        Me.ImgTreeView.Images.SetKeyName(4, "")
        '
        'pnlOpend
        '
        Me.pnlOpend.BackColor = Color.White
        Me.pnlOpend.Controls.Add(Me.picFentedor)
        Me.pnlOpend.Controls.Add(Me.PictureBox1)
        Me.pnlOpend.Controls.Add(Me.TreeView)
        Me.pnlOpend.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlOpend.Font = New System.Drawing.Font("B Nazanin", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlOpend.Location = New System.Drawing.Point(610, 49)
        Me.pnlOpend.Name = "pnlOpend"
        Me.pnlOpend.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.pnlOpend.Size = New System.Drawing.Size(248, 582)
        Me.pnlOpend.TabIndex = 15
        '
        'picFentedor
        '
        Me.picFentedor.Cursor = Cursors.Hand
        Me.picFentedor.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.picFentedor.ErrorImage = Nothing
        Me.picFentedor.Image = CType(resources.GetObject("picFentedor.Image"), System.Drawing.Image)
        Me.picFentedor.Location = New System.Drawing.Point(8, 383)
        Me.picFentedor.Name = "picFentedor"
        Me.picFentedor.Size = New System.Drawing.Size(240, 199)
        Me.picFentedor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picFentedor.TabIndex = 28
        Me.picFentedor.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picFentedor, "مشاهده سایت نرم افزار الماس")
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = Cursors.Hand
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(8, 582)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 27
        Me.PictureBox1.TabStop = False
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter1.Font = New System.Drawing.Font("B Nazanin", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Splitter1.Location = New System.Drawing.Point(607, 49)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Splitter1.Size = New System.Drawing.Size(3, 582)
        Me.Splitter1.TabIndex = 23
        Me.Splitter1.TabStop = False
        '
        'pnlColsed
        '
        Me.pnlColsed.BackColor = Color.White
        Me.pnlColsed.Controls.Add(Me.PictureBox2)
        Me.pnlColsed.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlColsed.Font = New System.Drawing.Font("B Nazanin", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlColsed.Location = New System.Drawing.Point(599, 49)
        Me.pnlColsed.Name = "pnlColsed"
        Me.pnlColsed.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.pnlColsed.Size = New System.Drawing.Size(8, 582)
        Me.pnlColsed.TabIndex = 25
        Me.pnlColsed.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = Cursors.Hand
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(8, 582)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 26
        Me.PictureBox2.TabStop = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel6, Me.ToolStripStatusLabel7, Me.ToolStripStatusLabel8, Me.ToolStripStatusLabel9, Me.ToolStripStatusLabel10, Me.ToolStripStatusLabel12, Me.ToolStripStatusLabel13, Me.ToolStripStatusLabel16, Me.ToolStripStatusLabel14, Me.ToolStripStatusLabelِDate, Me.ToolStripStatusLabel15, Me.ToolStripStatusLabeltime, Me.ToolStripStatusLabel11, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 631)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(858, 22)
        Me.StatusStrip1.TabIndex = 27
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(25, 17)
        Me.ToolStripStatusLabel1.Text = "کد:"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.ForeColor = ColorTranslator.FromHtml("#C00000")
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(25, 17)
        Me.ToolStripStatusLabel2.Text = "1001"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(25, 17)
        Me.ToolStripStatusLabel3.Text = "نام:"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.ForeColor = ColorTranslator.FromHtml("#C00000")
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(25, 17)
        Me.ToolStripStatusLabel4.Text = " علی"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(25, 17)
        Me.ToolStripStatusLabel5.Text = " سمت : "
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.ForeColor = ColorTranslator.FromHtml("#C00000")
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(25, 17)
        Me.ToolStripStatusLabel6.Text = "مدیر"
        '
        'ToolStripStatusLabel7
        '
        Me.ToolStripStatusLabel7.ActiveLinkColor = Color.FromArgb(0, 0, 0, 0)
        Me.ToolStripStatusLabel7.Name = "ToolStripStatusLabel7"
        Me.ToolStripStatusLabel7.Size = New System.Drawing.Size(25, 17)
        Me.ToolStripStatusLabel7.Text = "واحد : "
        '
        'ToolStripStatusLabel8
        '
        Me.ToolStripStatusLabel8.ForeColor = ColorTranslator.FromHtml("#C00000")
        Me.ToolStripStatusLabel8.Name = "ToolStripStatusLabel8"
        Me.ToolStripStatusLabel8.Size = New System.Drawing.Size(25, 17)
        Me.ToolStripStatusLabel8.Text = "سیستم"
        '
        'ToolStripStatusLabel9
        '
        Me.ToolStripStatusLabel9.Name = "ToolStripStatusLabel9"
        Me.ToolStripStatusLabel9.Size = New System.Drawing.Size(25, 17)
        Me.ToolStripStatusLabel9.Text = "دسترسی:"
        '
        'ToolStripStatusLabel10
        '
        Me.ToolStripStatusLabel10.ForeColor = ColorTranslator.FromHtml("#C00000")
        Me.ToolStripStatusLabel10.Name = "ToolStripStatusLabel10"
        Me.ToolStripStatusLabel10.Size = New System.Drawing.Size(25, 17)
        Me.ToolStripStatusLabel10.Text = "کامل"
        '
        'ToolStripStatusLabel12
        '
        Me.ToolStripStatusLabel12.Name = "ToolStripStatusLabel12"
        Me.ToolStripStatusLabel12.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel13
        '
        Me.ToolStripStatusLabel13.ForeColor = ColorTranslator.FromHtml("#C00000")
        Me.ToolStripStatusLabel13.Name = "ToolStripStatusLabel13"
        Me.ToolStripStatusLabel13.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel16
        '
        Me.ToolStripStatusLabel16.AutoSize = False
        Me.ToolStripStatusLabel16.Name = "ToolStripStatusLabel16"
        Me.ToolStripStatusLabel16.Size = New System.Drawing.Size(200, 17)
        '
        'ToolStripStatusLabel14
        '
        Me.ToolStripStatusLabel14.Name = "ToolStripStatusLabel14"
        Me.ToolStripStatusLabel14.Size = New System.Drawing.Size(34, 17)
        Me.ToolStripStatusLabel14.Text = "تاریخ :"
        '
        'ToolStripStatusLabelِDate
        '
        Me.ToolStripStatusLabelِDate.ForeColor = ColorTranslator.FromHtml("#0000C0")
        Me.ToolStripStatusLabelِDate.Name = "ToolStripStatusLabelِDate"
        Me.ToolStripStatusLabelِDate.Size = New System.Drawing.Size(12, 17)
        Me.ToolStripStatusLabelِDate.Text = "-"
        '
        'ToolStripStatusLabel15
        '
        Me.ToolStripStatusLabel15.Name = "ToolStripStatusLabel15"
        Me.ToolStripStatusLabel15.Size = New System.Drawing.Size(41, 17)
        Me.ToolStripStatusLabel15.Text = "ساعت :"
        '
        'ToolStripStatusLabeltime
        '
        Me.ToolStripStatusLabeltime.ForeColor = ColorTranslator.FromHtml("#0000C0")
        Me.ToolStripStatusLabeltime.Name = "ToolStripStatusLabeltime"
        Me.ToolStripStatusLabeltime.Size = New System.Drawing.Size(30, 17)
        Me.ToolStripStatusLabeltime.Text = "-------"
        '
        'ToolStripStatusLabel11
        '
        Me.ToolStripStatusLabel11.AutoSize = False
        Me.ToolStripStatusLabel11.Name = "ToolStripStatusLabel11"
        Me.ToolStripStatusLabel11.Size = New System.Drawing.Size(40, 17)
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.BackColor = SystemColors.ActiveCaption
        Me.ToolStripProgressBar1.ForeColor = Color.DodgerBlue
        Me.ToolStripProgressBar1.MarqueeAnimationSpeed = 120
        Me.ToolStripProgressBar1.Maximum = 120
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(120, 16)
        Me.ToolStripProgressBar1.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 50
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnClose, Me.ToolStripSeparator1, Me.btnPrint, Me.btnRefresh, Me.btnPrint2, Me.btnPrint3, Me.btnExcel, Me.toolStripSeparator, Me.tsb0, Me.tsb1, Me.tsb2, Me.tsb3, Me.tsb4, Me.ToolStripSeparator3, Me.tsb5, Me.tsb6, Me.tsb7, Me.ToolStripSeparator4, Me.btnHelp})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStrip1.Size = New System.Drawing.Size(858, 25)
        Me.ToolStrip1.TabIndex = 32
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnClose
        '
        Me.btnClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageTransparentColor = Color.Magenta
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(23, 22)
        Me.btnClose.Text = "بازگشت"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnPrint
        '
        Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrint.Enabled = False
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageTransparentColor = Color.Magenta
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(23, 22)
        Me.btnPrint.Text = "چاپ"
        '
        'btnRefresh
        '
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Enabled = False
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.ImageTransparentColor = Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
        Me.btnRefresh.Text = "بروز رسانی"
        '
        'btnPrint2
        '
        Me.btnPrint2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrint2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.فاکتورفروشToolStripMenuItem, Me.فاکتورفروشاستانداردToolStripMenuItem, Me.فاکتورفروشاستاندارد2ToolStripMenuItem, Me.حوالهانبارToolStripMenuItem, Me.فاکتور8سانتیاستانداردToolStripMenuItem, Me.فاکتورارزیToolStripMenuItem, Me.چاپفاکتوروحوالهToolStripMenuItem, Me.A5ToolStripMenuItem1})
        Me.btnPrint2.Enabled = False
        Me.btnPrint2.Image = CType(resources.GetObject("btnPrint2.Image"), System.Drawing.Image)
        Me.btnPrint2.ImageTransparentColor = Color.Magenta
        Me.btnPrint2.Name = "btnPrint2"
        Me.btnPrint2.Size = New System.Drawing.Size(32, 22)
        Me.btnPrint2.Text = "فاکتور"
        Me.btnPrint2.Visible = False
        '
        'فاکتورفروشToolStripMenuItem
        '
        Me.فاکتورفروشToolStripMenuItem.Name = "فاکتورفروشToolStripMenuItem"
        Me.فاکتورفروشToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.فاکتورفروشToolStripMenuItem.Text = "فاکتور فروش"
        '
        'فاکتورفروشاستانداردToolStripMenuItem
        '
        Me.فاکتورفروشاستانداردToolStripMenuItem.Name = "فاکتورفروشاستانداردToolStripMenuItem"
        Me.فاکتورفروشاستانداردToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.فاکتورفروشاستانداردToolStripMenuItem.Text = "فاکتور فروش استاندارد"
        '
        'فاکتورفروشاستاندارد2ToolStripMenuItem
        '
        Me.فاکتورفروشاستاندارد2ToolStripMenuItem.Name = "فاکتورفروشاستاندارد2ToolStripMenuItem"
        Me.فاکتورفروشاستاندارد2ToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.فاکتورفروشاستاندارد2ToolStripMenuItem.Text = "فاکتور فروش استاندارد 2"
        '
        'حوالهانبارToolStripMenuItem
        '
        Me.حوالهانبارToolStripMenuItem.Name = "حوالهانبارToolStripMenuItem"
        Me.حوالهانبارToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.حوالهانبارToolStripMenuItem.Text = "حواله انبار"
        '
        'فاکتور8سانتیاستانداردToolStripMenuItem
        '
        Me.فاکتور8سانتیاستانداردToolStripMenuItem.Name = "فاکتور8سانتیاستانداردToolStripMenuItem"
        Me.فاکتور8سانتیاستانداردToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.فاکتور8سانتیاستانداردToolStripMenuItem.Text = "فاکتور 8 سانتی استاندارد"
        '
        'فاکتورارزیToolStripMenuItem
        '
        Me.فاکتورارزیToolStripMenuItem.Name = "فاکتورارزیToolStripMenuItem"
        Me.فاکتورارزیToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.فاکتورارزیToolStripMenuItem.Text = "فاکتور ارزی"
        '
        'چاپفاکتوروحوالهToolStripMenuItem
        '
        Me.چاپفاکتوروحوالهToolStripMenuItem.Name = "چاپفاکتوروحوالهToolStripMenuItem"
        Me.چاپفاکتوروحوالهToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.چاپفاکتوروحوالهToolStripMenuItem.Text = "چاپ فاکتور و حواله"
        '
        'btnPrint3
        '
        Me.btnPrint3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrint3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.برگهToolStripMenuItem, Me.برگهبانکToolStripMenuItem})
        Me.btnPrint3.Enabled = False
        Me.btnPrint3.Image = CType(resources.GetObject("btnPrint3.Image"), System.Drawing.Image)
        Me.btnPrint3.ImageTransparentColor = Color.Magenta
        Me.btnPrint3.Name = "btnPrint3"
        Me.btnPrint3.Size = New System.Drawing.Size(32, 22)
        Me.btnPrint3.Text = "فاکتور"
        Me.btnPrint3.Visible = False
        '
        'برگهToolStripMenuItem
        '
        Me.برگهToolStripMenuItem.Name = "برگهToolStripMenuItem"
        Me.برگهToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.برگهToolStripMenuItem.Text = "چاپ برگه تسویه حساب"
        '
        'برگهبانکToolStripMenuItem
        '
        Me.برگهبانکToolStripMenuItem.Name = "برگهبانکToolStripMenuItem"
        Me.برگهبانکToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.برگهبانکToolStripMenuItem.Text = "چاپ برگه تسویه بانکی"
        '
        'btnExcel
        '
        Me.btnExcel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnExcel.Image = CType(resources.GetObject("btnExcel.Image"), System.Drawing.Image)
        Me.btnExcel.ImageTransparentColor = Color.Magenta
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(23, 22)
        Me.btnExcel.Text = "انتقال به اكسل"
        Me.btnExcel.Visible = False
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'tsb0
        '
        Me.tsb0.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb0.Image = CType(resources.GetObject("tsb0.Image"), System.Drawing.Image)
        Me.tsb0.ImageTransparentColor = Color.Magenta
        Me.tsb0.Name = "tsb0"
        Me.tsb0.Size = New System.Drawing.Size(23, 22)
        Me.tsb0.Text = "انتقال به اكسل"
        '
        'tsb1
        '
        Me.tsb1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb1.Image = CType(resources.GetObject("tsb1.Image"), System.Drawing.Image)
        Me.tsb1.ImageTransparentColor = Color.Magenta
        Me.tsb1.Name = "tsb1"
        Me.tsb1.Size = New System.Drawing.Size(23, 22)
        Me.tsb1.Text = "ویرایش"
        '
        'tsb2
        '
        Me.tsb2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb2.Image = CType(resources.GetObject("tsb2.Image"), System.Drawing.Image)
        Me.tsb2.ImageTransparentColor = Color.Magenta
        Me.tsb2.Name = "tsb2"
        Me.tsb2.Size = New System.Drawing.Size(23, 22)
        Me.tsb2.Text = "ذخیره"
        '
        'tsb3
        '
        Me.tsb3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb3.Image = CType(resources.GetObject("tsb3.Image"), System.Drawing.Image)
        Me.tsb3.ImageTransparentColor = Color.Magenta
        Me.tsb3.Name = "tsb3"
        Me.tsb3.Size = New System.Drawing.Size(23, 22)
        Me.tsb3.Text = "حذف "
        '
        'tsb4
        '
        Me.tsb4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb4.Image = CType(resources.GetObject("tsb4.Image"), System.Drawing.Image)
        Me.tsb4.ImageTransparentColor = Color.Magenta
        Me.tsb4.Name = "tsb4"
        Me.tsb4.Size = New System.Drawing.Size(23, 22)
        Me.tsb4.Text = "ابطال "
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tsb5
        '
        Me.tsb5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb5.Image = CType(resources.GetObject("tsb5.Image"), System.Drawing.Image)
        Me.tsb5.ImageTransparentColor = Color.Magenta
        Me.tsb5.Name = "tsb5"
        Me.tsb5.Size = New System.Drawing.Size(23, 22)
        Me.tsb5.Text = "انتقال به اكسل"
        '
        'tsb6
        '
        Me.tsb6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb6.Image = CType(resources.GetObject("tsb6.Image"), System.Drawing.Image)
        Me.tsb6.ImageTransparentColor = Color.Magenta
        Me.tsb6.Name = "tsb6"
        Me.tsb6.Size = New System.Drawing.Size(23, 22)
        Me.tsb6.Text = "ویرایش"
        '
        'tsb7
        '
        Me.tsb7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb7.Image = CType(resources.GetObject("tsb7.Image"), System.Drawing.Image)
        Me.tsb7.ImageTransparentColor = Color.Magenta
        Me.tsb7.Name = "tsb7"
        Me.tsb7.Size = New System.Drawing.Size(23, 22)
        Me.tsb7.Text = "ذخیره"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'btnHelp
        '
        Me.btnHelp.Image = CType(resources.GetObject("btnHelp.Image"), System.Drawing.Image)
        Me.btnHelp.ImageTransparentColor = Color.Magenta
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(125, 22)
        Me.btnHelp.Text = "راهنمای الماس وب"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("BMitra", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(858, 24)
        Me.MenuStrip1.TabIndex = 30
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmnAbout, Me.tmnLockSystem, Me.ToolStripSeparator2, Me.tmnExit})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(166, 76)
        '
        'tmnAbout
        '
        Me.tmnAbout.Name = "tmnAbout"
        Me.tmnAbout.Size = New System.Drawing.Size(165, 22)
        Me.tmnAbout.Text = "در باره نرم افزار الماس"
        '
        'tmnLockSystem
        '
        Me.tmnLockSystem.Name = "tmnLockSystem"
        Me.tmnLockSystem.Size = New System.Drawing.Size(165, 22)
        Me.tmnLockSystem.Text = "ایجاد کلید موقت سیستم"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(162, 6)
        '
        'tmnExit
        '
        Me.tmnExit.Name = "tmnExit"
        Me.tmnExit.Size = New System.Drawing.Size(165, 22)
        Me.tmnExit.Text = "خروج از سیستم"
        '
        'Timer3
        '
        Me.Timer3.Enabled = True
        Me.Timer3.Interval = 30000
        '
        'A5ToolStripMenuItem1
        '
        Me.A5ToolStripMenuItem1.Name = "A5ToolStripMenuItem1"
        Me.A5ToolStripMenuItem1.Size = New System.Drawing.Size(189, 22)
        Me.A5ToolStripMenuItem1.Text = "فاکتور 5 سانتی استاندارد"
        '
        'sysMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 21)
        Me.BackColor = SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(858, 653)
        Me.Controls.Add(Me.pnlColsed)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.pnlOpend)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("BMitra", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "sysMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "نرم افزار الماس"
        CType(Me.dvMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOpend.ResumeLayout(False)
        CType(Me.picFentedor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlColsed.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
