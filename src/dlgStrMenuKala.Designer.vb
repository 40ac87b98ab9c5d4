Namespace الماس
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgStrMenuKala
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.grdKala = New Component_Library.DataGridControl()
        Me.grdTableStyle1 = New Component_Library.DataGridTableStyleControl()
        Me.colCode = New Component_Library.DataGridRowSelectedColumnControl()
        Me.colName = New Component_Library.DataGridRowSelectedColumnControl()
        Me.colFani = New Component_Library.DataGridRowSelectedColumnControl()
        Me.colForoshM = New Component_Library.DataGridRowSelectedColumnControl()
        Me.colForoshH = New Component_Library.DataGridRowSelectedColumnControl()
        Me.grdTableStyle2 = New Component_Library.DataGridTableStyleControl()
        Me.colAdress = New Component_Library.DataGridRowSelectedColumnControl()
        Me.grdTableStyle3 = New Component_Library.DataGridTableStyleControl()
        Me.colMojodi = New Component_Library.DataGridRowSelectedColumnControl()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.grpBox = New System.Windows.Forms.GroupBox()
        Me.chlFilter = New System.Windows.Forms.CheckBox()
        Me.cmbGoroh = New Component_Library.CustomComboBox()
        Me.rdbTitle = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSearch = New Component_Library.MaskButton()
        Me.txtValue = New Component_Library.MaskTextBox()
        Me.chkInText = New System.Windows.Forms.CheckBox()
        Me.rdbCode = New System.Windows.Forms.RadioButton()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.rdbFani = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtShrh = New Component_Library.MaskTextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grpMab = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMsrf = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtModt = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNghd = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtOmde = New System.Windows.Forms.Label()
        CType(Me.grdKala, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBox.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpMab.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdKala
        '
        Me.grdKala.AlternatingBackColor = System.Drawing.Color.OldLace
        Me.grdKala.BackColor = System.Drawing.Color.OldLace
        Me.grdKala.BackgroundColor = System.Drawing.Color.LightGray
        Me.grdKala.CaptionBackColor = System.Drawing.Color.FromArgb(124, 217, 14)
        Me.grdKala.CaptionForeColor = System.Drawing.Color.Honeydew
        Me.grdKala.ColumnResize = -1
        Me.grdKala.DataMember = ""
        Me.grdKala.Dock = System.Windows.Forms.DockStyle.Top
        Me.grdKala.FlatMode = True
        Me.grdKala.ForeColor = System.Drawing.Color.FromArgb(156, 86, 84)
        Me.grdKala.GridLineColor = System.Drawing.Color.Tan
        Me.grdKala.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.grdKala.HeaderBackColor = System.Drawing.Color.FromArgb(180, 168, 22)
        Me.grdKala.HeaderForeColor = System.Drawing.Color.White
        Me.grdKala.LinkColor = System.Drawing.Color.Teal
        Me.grdKala.Location = New System.Drawing.Point(0, 0)
        Me.grdKala.MoveWithEnter = False
        Me.grdKala.Name = "grdKala"
        Me.grdKala.ParentRowsBackColor = System.Drawing.Color.Gainsboro
        Me.grdKala.ParentRowsForeColor = System.Drawing.Color.MidnightBlue
        Me.grdKala.ReadOnly = True
        Me.grdKala.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.grdKala.RowHeadersVisible = False
        Me.grdKala.RowHeaderWidth = 16
        Me.grdKala.SchemeColor = Component_Library.DataGridControl.Scheme.None
        Me.grdKala.SelectionBackColor = System.Drawing.Color.FromArgb(173, 173, 20)
        Me.grdKala.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        Me.grdKala.SetColumnSize = 0
        Me.grdKala.Size = New System.Drawing.Size(809, 257)
        Me.grdKala.TabIndex = 0
        Me.grdKala.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.grdTableStyle1, Me.grdTableStyle2, Me.grdTableStyle3})
        Me.grdKala.Tip = False
        '
        'grdTableStyle1
        '
        Me.grdTableStyle1.AllowSorting = False
        Me.grdTableStyle1.AlternatingBackColor = System.Drawing.Color.GhostWhite
        Me.grdTableStyle1.BackColor = System.Drawing.Color.Honeydew
        Me.grdTableStyle1.DataGrid = Me.grdKala
        Me.grdTableStyle1.ForeColor = System.Drawing.Color.DarkGreen
        Me.grdTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colCode, Me.colName, Me.colFani, Me.colForoshM, Me.colForoshH})
        Me.grdTableStyle1.GridLineColor = System.Drawing.Color.Gainsboro
        Me.grdTableStyle1.HeaderBackColor = System.Drawing.Color.Green
        Me.grdTableStyle1.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.grdTableStyle1.LinkColor = System.Drawing.Color.Teal
        Me.grdTableStyle1.RowHeaderWidth = 16
        Me.grdTableStyle1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Green
        Me.grdTableStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(0, 172, 65)
        Me.grdTableStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(255, 255, 128)
        '
        'colCode
        '
        Me.colCode.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.colCode.Format = ""
        Me.colCode.FormatInfo = Nothing
        Me.colCode.HeaderText = "کد"
        Me.colCode.MappingName = "KCODE"
        Me.colCode.Width = 79
        '
        'colName
        '
        Me.colName.Format = ""
        Me.colName.FormatInfo = Nothing
        Me.colName.HeaderText = "شرح"
        Me.colName.MappingName = "KNAME"
        Me.colName.Width = 300
        '
        'colFani
        '
        Me.colFani.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.colFani.Format = ""
        Me.colFani.FormatInfo = Nothing
        Me.colFani.MappingName = "KFANI"
        Me.colFani.NullText = ""
        Me.colFani.Width = 140
        '
        'colForoshM
        '
        Me.colForoshM.Format = "#,##0"
        Me.colForoshM.FormatInfo = Nothing
        Me.colForoshM.HeaderText = "فروش مصرف"
        Me.colForoshM.MappingName = "KMSRFFRS"
        Me.colForoshM.NullText = "0"
        Me.colForoshM.Width = 75
        '
        'colForoshH
        '
        Me.colForoshH.Format = "#,##0"
        Me.colForoshH.FormatInfo = Nothing
        Me.colForoshH.HeaderText = "فروش همکار"
        Me.colForoshH.MappingName = "KMSRFNGH"
        Me.colForoshH.NullText = "0"
        Me.colForoshH.Width = 75
        '
        'grdTableStyle2
        '
        Me.grdTableStyle2.AlternatingBackColor = System.Drawing.Color.GhostWhite
        Me.grdTableStyle2.BackColor = System.Drawing.Color.Honeydew
        Me.grdTableStyle2.DataGrid = Me.grdKala
        Me.grdTableStyle2.ForeColor = System.Drawing.Color.DarkGreen
        Me.grdTableStyle2.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colCode, Me.colName, Me.colFani, Me.colAdress})
        Me.grdTableStyle2.GridLineColor = System.Drawing.Color.Gainsboro
        Me.grdTableStyle2.HeaderBackColor = System.Drawing.Color.Green
        Me.grdTableStyle2.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.grdTableStyle2.LinkColor = System.Drawing.Color.Teal
        Me.grdTableStyle2.RowHeaderWidth = 16
        Me.grdTableStyle2.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Green
        Me.grdTableStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(0, 172, 65)
        Me.grdTableStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(255, 255, 128)
        '
        'colAdress
        '
        Me.colAdress.Format = ""
        Me.colAdress.FormatInfo = Nothing
        Me.colAdress.HeaderText = "آدرس"
        Me.colAdress.MappingName = "KADDR"
        Me.colAdress.NullText = ""
        Me.colAdress.Width = 250
        '
        'grdTableStyle3
        '
        Me.grdTableStyle3.AllowSorting = False
        Me.grdTableStyle3.AlternatingBackColor = System.Drawing.Color.GhostWhite
        Me.grdTableStyle3.BackColor = System.Drawing.Color.Honeydew
        Me.grdTableStyle3.DataGrid = Me.grdKala
        Me.grdTableStyle3.ForeColor = System.Drawing.Color.DarkGreen
        Me.grdTableStyle3.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colCode, Me.colName, Me.colFani, Me.colMojodi, Me.colForoshM, Me.colForoshH})
        Me.grdTableStyle3.GridLineColor = System.Drawing.Color.Gainsboro
        Me.grdTableStyle3.HeaderBackColor = System.Drawing.Color.Green
        Me.grdTableStyle3.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.grdTableStyle3.LinkColor = System.Drawing.Color.Teal
        Me.grdTableStyle3.RowHeaderWidth = 16
        Me.grdTableStyle3.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Green
        Me.grdTableStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(0, 172, 65)
        Me.grdTableStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(255, 255, 128)
        '
        'colMojodi
        '
        Me.colMojodi.Format = ""
        Me.colMojodi.FormatInfo = Nothing
        Me.colMojodi.HeaderText = "موجودی"
        Me.colMojodi.MappingName = "MOJODI"
        Me.colMojodi.NullText = "0"
        Me.colMojodi.Width = 80
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 474)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(815, 15)
        Me.StatusBar1.TabIndex = 3
        '
        'grpBox
        '
        Me.grpBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpBox.Controls.Add(Me.chlFilter)
        Me.grpBox.Controls.Add(Me.cmbGoroh)
        Me.grpBox.Controls.Add(Me.rdbTitle)
        Me.grpBox.Controls.Add(Me.Label1)
        Me.grpBox.Controls.Add(Me.btnSearch)
        Me.grpBox.Controls.Add(Me.txtValue)
        Me.grpBox.Controls.Add(Me.chkInText)
        Me.grpBox.Controls.Add(Me.rdbCode)
        Me.grpBox.Controls.Add(Me.lblTitle)
        Me.grpBox.Controls.Add(Me.rdbFani)
        Me.grpBox.Controls.Add(Me.GroupBox1)
        Me.grpBox.ForeColor = System.Drawing.Color.FromArgb(0, 192, 0)
        Me.grpBox.Location = New System.Drawing.Point(2, 374)
        Me.grpBox.Name = "grpBox"
        Me.grpBox.Size = New System.Drawing.Size(811, 95)
        Me.grpBox.TabIndex = 2
        Me.grpBox.TabStop = False
        Me.grpBox.Text = "جستجو"
        '
        'chlFilter
        '
        Me.chlFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chlFilter.AutoSize = True
        Me.chlFilter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chlFilter.ForeColor = System.Drawing.Color.Black
        Me.chlFilter.Location = New System.Drawing.Point(199, 58)
        Me.chlFilter.Name = "chlFilter"
        Me.chlFilter.Size = New System.Drawing.Size(121, 25)
        Me.chlFilter.TabIndex = 6
        Me.chlFilter.Text = "فیلتر"
        '
        'cmbGoroh
        '
        Me.cmbGoroh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGoroh.FlatComboStyle = Component_Library.CustomComboBox.styles.FlatGreen
        Me.cmbGoroh.FormattingEnabled = True
        Me.cmbGoroh.Location = New System.Drawing.Point(15, 22)
        Me.cmbGoroh.Name = "cmbGoroh"
        Me.cmbGoroh.Size = New System.Drawing.Size(180, 28)
        Me.cmbGoroh.TabIndex = 4
        '
        'rdbTitle
        '
        Me.rdbTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbTitle.AutoSize = True
        Me.rdbTitle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdbTitle.ForeColor = System.Drawing.Color.Black
        Me.rdbTitle.Location = New System.Drawing.Point(731, 25)
        Me.rdbTitle.Name = "rdbTitle"
        Me.rdbTitle.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rdbTitle.Size = New System.Drawing.Size(58, 25)
        Me.rdbTitle.TabIndex = 0
        Me.rdbTitle.Text = "شرح"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(201, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 20)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "گروه"
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnSearch.BackColor = System.Drawing.Color.FromArgb(228, 252, 201)
        Me.btnSearch.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.ForeColor = System.Drawing.Color.FromArgb(82, 141, 10)
        Me.btnSearch.Location = New System.Drawing.Point(15, 57)
        Me.btnSearch.MaskType = Component_Library.MaskButton.Type.None
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSearch.SchemeColor = Component_Library.MaskButton.Scheme.Green
        Me.btnSearch.Size = New System.Drawing.Size(141, 26)
        Me.btnSearch.TabIndex = 7
        Me.btnSearch.Text = "جستجو"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'txtValue
        '
        Me.txtValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValue.FlatComboStyle = Component_Library.MaskTextBox.styles.FlatGreen
        Me.txtValue.Location = New System.Drawing.Point(274, 22)
        Me.txtValue.MaskType = Component_Library.MaskTextBox.Type.Digit
        Me.txtValue.MaxFixLength = 0
        Me.txtValue.MaxFloatLength = 0
        Me.txtValue.MaxLength = 0
        Me.txtValue.MaxValue = Nothing
        Me.txtValue.MinValue = Nothing
        Me.txtValue.MoveWithEnter = False
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(356, 27)
        Me.txtValue.TabIndex = 3
        '
        'chkInText
        '
        Me.chkInText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkInText.AutoSize = True
        Me.chkInText.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkInText.ForeColor = System.Drawing.Color.Black
        Me.chkInText.Location = New System.Drawing.Point(446, 59)
        Me.chkInText.Name = "chkInText"
        Me.chkInText.Size = New System.Drawing.Size(221, 25)
        Me.chkInText.TabIndex = 5
        Me.chkInText.Text = "جستجو در متن"
        '
        'rdbCode
        '
        Me.rdbCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbCode.AutoSize = True
        Me.rdbCode.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdbCode.ForeColor = System.Drawing.Color.Black
        Me.rdbCode.Location = New System.Drawing.Point(745, 46)
        Me.rdbCode.Name = "rdbCode"
        Me.rdbCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rdbCode.Size = New System.Drawing.Size(44, 25)
        Me.rdbCode.TabIndex = 1
        Me.rdbCode.Text = "کد"
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.AutoSize = True
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(632, 27)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(50, 20)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "شرح :"
        '
        'rdbFani
        '
        Me.rdbFani.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbFani.AutoSize = True
        Me.rdbFani.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdbFani.ForeColor = System.Drawing.Color.Black
        Me.rdbFani.Location = New System.Drawing.Point(709, 65)
        Me.rdbFani.Name = "rdbFani"
        Me.rdbFani.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rdbFani.Size = New System.Drawing.Size(80, 25)
        Me.rdbFani.TabIndex = 2
        Me.rdbFani.Text = "کالای فنی"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(693, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(2, 46)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'txtShrh
        '
        Me.txtShrh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtShrh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShrh.FlatComboStyle = Component_Library.MaskTextBox.styles.FlatGreen
        Me.txtShrh.Location = New System.Drawing.Point(16, 20)
        Me.txtShrh.MaskType = Component_Library.MaskTextBox.Type.Digit
        Me.txtShrh.MaxFixLength = 0
        Me.txtShrh.MaxFloatLength = 0
        Me.txtShrh.MaxLength = 0
        Me.txtShrh.MaxValue = Nothing
        Me.txtShrh.MinValue = Nothing
        Me.txtShrh.MoveWithEnter = False
        Me.txtShrh.Multiline = True
        Me.txtShrh.Name = "txtShrh"
        Me.txtShrh.ReadOnly = True
        Me.txtShrh.Size = New System.Drawing.Size(736, 26)
        Me.txtShrh.TabIndex = 1
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 84.5679!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.4321!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(815, 368)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtShrh)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(0, 192, 0)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 311)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(809, 54)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "توضیحات"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.grpMab)
        Me.Panel1.Controls.Add(Me.grdKala)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(809, 305)
        Me.Panel1.TabIndex = 9
        '
        'grpMab
        '
        Me.grpMab.Controls.Add(Me.Label7)
        Me.grpMab.Controls.Add(Me.txtMsrf)
        Me.grpMab.Controls.Add(Me.Label5)
        Me.grpMab.Controls.Add(Me.txtModt)
        Me.grpMab.Controls.Add(Me.Label3)
        Me.grpMab.Controls.Add(Me.txtNghd)
        Me.grpMab.Controls.Add(Me.Label2)
        Me.grpMab.Controls.Add(Me.txtOmde)
        Me.grpMab.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.grpMab.ForeColor = System.Drawing.Color.FromArgb(0, 192, 0)
        Me.grpMab.Location = New System.Drawing.Point(0, 259)
        Me.grpMab.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.grpMab.Name = "grpMab"
        Me.grpMab.Size = New System.Drawing.Size(809, 46)
        Me.grpMab.TabIndex = 4
        Me.grpMab.TabStop = False
        Me.grpMab.Text = "مبالغ"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(126, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 20)
        Me.Label7.TabIndex = 58
        Me.Label7.Text = "مصرف :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMsrf
        '
        Me.txtMsrf.BackColor = System.Drawing.Color.FromArgb(245, 250, 231)
        Me.txtMsrf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMsrf.Location = New System.Drawing.Point(16, 17)
        Me.txtMsrf.Name = "txtMsrf"
        Me.txtMsrf.Size = New System.Drawing.Size(106, 21)
        Me.txtMsrf.TabIndex = 57
        Me.txtMsrf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(365, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 20)
        Me.Label5.TabIndex = 56
        Me.Label5.Text = "مدت :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtModt
        '
        Me.txtModt.BackColor = System.Drawing.Color.FromArgb(245, 250, 231)
        Me.txtModt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtModt.Location = New System.Drawing.Point(221, 17)
        Me.txtModt.Name = "txtModt"
        Me.txtModt.Size = New System.Drawing.Size(138, 21)
        Me.txtModt.TabIndex = 55
        Me.txtModt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(556, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 20)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "نقد :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNghd
        '
        Me.txtNghd.BackColor = System.Drawing.Color.FromArgb(245, 250, 231)
        Me.txtNghd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNghd.Location = New System.Drawing.Point(438, 17)
        Me.txtNghd.Name = "txtNghd"
        Me.txtNghd.Size = New System.Drawing.Size(115, 21)
        Me.txtNghd.TabIndex = 53
        Me.txtNghd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(755, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 20)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "عمده :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtOmde
        '
        Me.txtOmde.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOmde.BackColor = System.Drawing.Color.FromArgb(245, 250, 231)
        Me.txtOmde.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtOmde.Location = New System.Drawing.Point(631, 17)
        Me.txtOmde.Name = "txtOmde"
        Me.txtOmde.Size = New System.Drawing.Size(121, 21)
        Me.txtOmde.TabIndex = 51
        Me.txtOmde.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dlgStrMenuKala
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96!, 96!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.grpBox)
        Me.Controls.Add(Me.StatusBar1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "xFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = My.MySettings.Default.xFont
        Me.Name = "dlgStrMenuKala"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Size = New System.Drawing.Size(815, 489)
        CType(Me.grdKala, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBox.ResumeLayout(False)
        Me.grpBox.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.grpMab.ResumeLayout(False)
        Me.grpMab.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents txtShrh As Component_Library.MaskTextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents colAdress As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents cmbGoroh As Component_Library.CustomComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grdTableStyle2 As Component_Library.DataGridTableStyleControl
    Friend WithEvents colCode As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colName As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents btnSearch As Component_Library.MaskButton
    Friend WithEvents txtValue As Component_Library.MaskTextBox
    Friend WithEvents chkInText As System.Windows.Forms.CheckBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents grdTableStyle1 As Component_Library.DataGridTableStyleControl
    Friend WithEvents grpBox As System.Windows.Forms.GroupBox
    Friend WithEvents rdbCode As System.Windows.Forms.RadioButton
    Friend WithEvents rdbTitle As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grdKala As Component_Library.DataGridControl
    Friend WithEvents colFani As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents rdbFani As System.Windows.Forms.RadioButton
    Friend WithEvents colForoshM As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colForoshH As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents grdTableStyle3 As Component_Library.DataGridTableStyleControl
    Friend WithEvents colMojodi As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents chlFilter As System.Windows.Forms.CheckBox
    Friend WithEvents grpMab As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMsrf As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtModt As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNghd As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtOmde As System.Windows.Forms.Label

End Class
End Namespace
