Namespace الماس
Partial Public Class cbnDP
    Inherits clsForm

#Region " Windows Form Designer generated code "
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.grpTitle = New System.Windows.Forms.GroupBox
        Me.lblGhest = New System.Windows.Forms.Label
        Me.txtGhest = New System.Windows.Forms.Label
        Me.lblKharidForosh = New System.Windows.Forms.Label
        Me.txtFactor = New System.Windows.Forms.Label
        Me.lblMande = New System.Windows.Forms.Label
        Me.btnNext = New Component_Library.MaskButton
        Me.btnPreview = New Component_Library.MaskButton
        Me.txtMande = New System.Windows.Forms.Label
        Me.txtMoshtari = New Component_Library.PopupComboBox
        Me.txtMoshtariTitle = New System.Windows.Forms.Label
        Me.lblDP = New System.Windows.Forms.Label
        Me.txtDate = New Component_Library.PopupComboBox
        Me.txtNo = New Component_Library.MaskTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSanad = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtMarkaz = New System.Windows.Forms.Label
        Me.grdNghdBnk = New Component_Library.DataGridControl
        Me.DataGridTableStyleControl1 = New Component_Library.DataGridTableStyleControl
        Me.colRecordNumber = New Component_Library.DataGridTextBoxColumnControl
        Me.colKindDP = New Component_Library.DataGridTextBoxColumnControl
        Me.colCheck = New Component_Library.DataGridTextBoxColumnControl
        Me.colDate = New Component_Library.DataGridTextBoxColumnControl
        Me.colStatus = New Component_Library.DataGridTextBoxColumnControl
        Me.colCode = New Component_Library.DataGridTextBoxColumnControl
        Me.colCodeName = New Component_Library.DataGridTextBoxColumnControl
        Me.colMab = New Component_Library.DataGridTextBoxColumnControl
        Me.DataGridTableStyleControl2 = New Component_Library.DataGridTableStyleControl
        Me.DataGridTableStyleControl3 = New Component_Library.DataGridTableStyleControl
        Me.colSerial = New Component_Library.DataGridTextBoxColumnControl
        Me.lblSpace1 = New System.Windows.Forms.Label
        Me.btnRowDel = New Component_Library.MaskButton
        Me.btnRowNew = New Component_Library.MaskButton
        Me.btnClose = New Component_Library.MaskButton
        Me.btnDelete = New Component_Library.MaskButton
        Me.btnEdit = New Component_Library.MaskButton
        Me.btnSave = New Component_Library.MaskButton
        Me.btnSanad = New Component_Library.MaskButton
        Me.lblSpace = New System.Windows.Forms.Label
        Me.grpCheck = New System.Windows.Forms.GroupBox
        Me.cmbKindC = New Component_Library.CustomComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtBank = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtNoJary = New System.Windows.Forms.Label
        Me.cmdEditHdr = New System.Data.SqlClient.SqlCommand
        Me.cmdSetEditPayment = New System.Data.SqlClient.SqlCommand
        Me.cmdInsITM = New System.Data.SqlClient.SqlCommand
        Me.cmdDelPayment = New System.Data.SqlClient.SqlCommand
        Me.cmdInsHdr = New System.Data.SqlClient.SqlCommand
        Me.cmdDelITM = New System.Data.SqlClient.SqlCommand
        Me.grpRadif = New System.Windows.Forms.GroupBox
        Me.lblMandeAcc = New System.Windows.Forms.Label
        Me.btnMandeAcc = New Component_Library.MaskButton
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblArzSymbol = New System.Windows.Forms.Label
        Me.txtMabD = New Component_Library.MaskTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtSharh = New Component_Library.MaskTextBox
        Me.cmdExportSanad = New System.Data.SqlClient.SqlCommand
        Me.SqlCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlCommand2 = New System.Data.SqlClient.SqlCommand
        Me.SqlCommand4 = New System.Data.SqlClient.SqlCommand
        Me.SqlCommand5 = New System.Data.SqlClient.SqlCommand
        Me.btnNew = New Component_Library.MaskButton
        Me.lblTitle = New Component_Library.CustomLabel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.btnRaas = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tssCount = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssDate = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssMab = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnGhest = New Component_Library.MaskButton
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblSumNaghd = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblSumCheck = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblSum = New System.Windows.Forms.Label
        Me.grpSum = New System.Windows.Forms.GroupBox
        Me.lblSpace2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnSMS = New Component_Library.MaskButton
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.grpTitle.SuspendLayout()
        CType(Me.grdNghdBnk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCheck.SuspendLayout()
        Me.grpRadif.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.grpSum.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpTitle
        '
        Me.grpTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTitle.Controls.Add(Me.lblGhest)
        Me.grpTitle.Controls.Add(Me.txtGhest)
        Me.grpTitle.Controls.Add(Me.lblKharidForosh)
        Me.grpTitle.Controls.Add(Me.txtFactor)
        Me.grpTitle.Controls.Add(Me.lblMande)
        Me.grpTitle.Controls.Add(Me.btnNext)
        Me.grpTitle.Controls.Add(Me.btnPreview)
        Me.grpTitle.Controls.Add(Me.txtMande)
        Me.grpTitle.Controls.Add(Me.txtMoshtari)
        Me.grpTitle.Controls.Add(Me.txtMoshtariTitle)
        Me.grpTitle.Controls.Add(Me.lblDP)
        Me.grpTitle.Controls.Add(Me.txtDate)
        Me.grpTitle.Controls.Add(Me.txtNo)
        Me.grpTitle.Controls.Add(Me.Label5)
        Me.grpTitle.Controls.Add(Me.txtSanad)
        Me.grpTitle.Controls.Add(Me.Label2)
        Me.grpTitle.Controls.Add(Me.Label1)
        Me.grpTitle.Controls.Add(Me.Label9)
        Me.grpTitle.Controls.Add(Me.txtMarkaz)
        Me.grpTitle.ForeColor = System.Drawing.Color.Black
        Me.grpTitle.Location = New System.Drawing.Point(8, 32)
        Me.grpTitle.Name = "grpTitle"
        Me.grpTitle.Size = New System.Drawing.Size(747, 113)
        Me.grpTitle.TabIndex = 0
        Me.grpTitle.TabStop = False
        '
        'lblGhest
        '
        Me.lblGhest.AutoSize = True
        Me.lblGhest.Location = New System.Drawing.Point(84, 81)
        Me.lblGhest.Name = "lblGhest"
        Me.lblGhest.Size = New System.Drawing.Size(65, 20)
        Me.lblGhest.TabIndex = 71
        Me.lblGhest.Text = "تعداد قسط:"
        Me.lblGhest.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblGhest.Visible = False
        '
        'txtGhest
        '
        Me.txtGhest.BackColor = System.Drawing.Color.FloralWhite
        Me.txtGhest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtGhest.Location = New System.Drawing.Point(12, 78)
        Me.txtGhest.Name = "txtGhest"
        Me.txtGhest.Size = New System.Drawing.Size(64, 21)
        Me.txtGhest.TabIndex = 72
        Me.txtGhest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtGhest.Visible = False
        '
        'lblKharidForosh
        '
        Me.lblKharidForosh.AutoSize = True
        Me.lblKharidForosh.Location = New System.Drawing.Point(84, 52)
        Me.lblKharidForosh.Name = "lblKharidForosh"
        Me.lblKharidForosh.Size = New System.Drawing.Size(70, 20)
        Me.lblKharidForosh.TabIndex = 69
        Me.lblKharidForosh.Text = "کد فاکتور:"
        Me.lblKharidForosh.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtFactor
        '
        Me.txtFactor.BackColor = System.Drawing.Color.FloralWhite
        Me.txtFactor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtFactor.Location = New System.Drawing.Point(12, 48)
        Me.txtFactor.Name = "txtFactor"
        Me.txtFactor.Size = New System.Drawing.Size(64, 21)
        Me.txtFactor.TabIndex = 70
        Me.txtFactor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMande
        '
        Me.lblMande.AutoSize = True
        Me.lblMande.Location = New System.Drawing.Point(357, 81)
        Me.lblMande.Name = "lblMande"
        Me.lblMande.Size = New System.Drawing.Size(34, 20)
        Me.lblMande.TabIndex = 68
        Me.lblMande.Text = "مانده:"
        Me.lblMande.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNext.Location = New System.Drawing.Point(502, 48)
        Me.btnNext.MaskType = Component_Library.MaskButton.Type.Alpha
        Me.btnNext.Name = "btnNext"
        Me.btnNext.SchemeColor = Component_Library.MaskButton.Scheme.Wheat
        Me.btnNext.Size = New System.Drawing.Size(32, 21)
        Me.btnNext.TabIndex = 65
        Me.btnNext.Text = "+"
        Me.ToolTip1.SetToolTip(Me.btnNext, "سند بعدی")
        '
        'btnPreview
        '
        Me.btnPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPreview.Location = New System.Drawing.Point(610, 48)
        Me.btnPreview.MaskType = Component_Library.MaskButton.Type.Alpha
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.SchemeColor = Component_Library.MaskButton.Scheme.Wheat
        Me.btnPreview.Size = New System.Drawing.Size(32, 21)
        Me.btnPreview.TabIndex = 65
        Me.btnPreview.Text = "-"
        Me.ToolTip1.SetToolTip(Me.btnPreview, "سند قبلی")
        '
        'txtMande
        '
        Me.txtMande.BackColor = System.Drawing.Color.FloralWhite
        Me.txtMande.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMande.Enabled = False
        Me.txtMande.Location = New System.Drawing.Point(196, 78)
        Me.txtMande.Name = "txtMande"
        Me.txtMande.Size = New System.Drawing.Size(155, 21)
        Me.txtMande.TabIndex = 67
        Me.txtMande.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMoshtari
        '
        Me.txtMoshtari.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMoshtari.FlatComboStyle = Component_Library.PopupComboBox.styles.OfficeXP
        Me.txtMoshtari.Location = New System.Drawing.Point(567, 78)
        Me.txtMoshtari.MaskType = Component_Library.MaskTextBox.Type.Int
        Me.txtMoshtari.MaxLength = 6
        Me.txtMoshtari.MoveWithEnter = False
        Me.txtMoshtari.Name = "txtMoshtari"
        Me.txtMoshtari.ReadOnly = False
        Me.txtMoshtari.Size = New System.Drawing.Size(73, 29)
        Me.txtMoshtari.TabIndex = 4
        '
        'txtMoshtariTitle
        '
        Me.txtMoshtariTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMoshtariTitle.BackColor = System.Drawing.Color.FloralWhite
        Me.txtMoshtariTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMoshtariTitle.Enabled = False
        Me.txtMoshtariTitle.Location = New System.Drawing.Point(421, 78)
        Me.txtMoshtariTitle.Name = "txtMoshtariTitle"
        Me.txtMoshtariTitle.Size = New System.Drawing.Size(142, 21)
        Me.txtMoshtariTitle.TabIndex = 66
        Me.txtMoshtariTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDP
        '
        Me.lblDP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDP.AutoSize = True
        Me.lblDP.Location = New System.Drawing.Point(643, 82)
        Me.lblDP.Name = "lblDP"
        Me.lblDP.Size = New System.Drawing.Size(73, 20)
        Me.lblDP.TabIndex = 64
        Me.lblDP.Text = "رهسپارنده:"
        Me.lblDP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDate
        '
        Me.txtDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDate.FlatComboStyle = Component_Library.PopupComboBox.styles.OfficeXP
        Me.txtDate.Location = New System.Drawing.Point(307, 48)
        Me.txtDate.MaskType = Component_Library.MaskTextBox.Type.Date
        Me.txtDate.MaxLength = 6
        Me.txtDate.MoveWithEnter = True
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ReadOnly = False
        Me.txtDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDate.Size = New System.Drawing.Size(110, 29)
        Me.txtDate.TabIndex = 3
        '
        'txtNo
        '
        Me.txtNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNo.FlatComboStyle = Component_Library.MaskTextBox.styles.OfficeXP
        Me.txtNo.Location = New System.Drawing.Point(536, 48)
        Me.txtNo.MaskType = Component_Library.MaskTextBox.Type.Int
        Me.txtNo.MaxFixLength = 0
        Me.txtNo.MaxFloatLength = 0
        Me.txtNo.MaxLength = 6
        Me.txtNo.MaxValue = Nothing
        Me.txtNo.MinValue = Nothing
        Me.txtNo.MoveWithEnter = True
        Me.txtNo.Name = "txtNo"
        Me.txtNo.Size = New System.Drawing.Size(72, 27)
        Me.txtNo.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(84, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 20)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "شماره دستکی:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSanad
        '
        Me.txtSanad.BackColor = System.Drawing.Color.FloralWhite
        Me.txtSanad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSanad.Location = New System.Drawing.Point(12, 21)
        Me.txtSanad.Name = "txtSanad"
        Me.txtSanad.Size = New System.Drawing.Size(64, 21)
        Me.txtSanad.TabIndex = 61
        Me.txtSanad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(421, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.TabIndex = 57
        Me.Label2.Text = "بن‌دستکی:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(643, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 20)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "تاریخ ثبت:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(643, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 20)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "مرکز:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMarkaz
        '
        Me.txtMarkaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMarkaz.BackColor = System.Drawing.Color.FloralWhite
        Me.txtMarkaz.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMarkaz.Location = New System.Drawing.Point(528, 21)
        Me.txtMarkaz.Name = "txtMarkaz"
        Me.txtMarkaz.Size = New System.Drawing.Size(112, 21)
        Me.txtMarkaz.TabIndex = 0
        Me.txtMarkaz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grdNghdBnk
        '
        Me.grdNghdBnk.AlternatingBackColor = System.Drawing.Color.OldLace
        Me.grdNghdBnk.BackColor = System.Drawing.Color.OldLace
        Me.grdNghdBnk.BackgroundColor = System.Drawing.Color.LightGray
        Me.grdNghdBnk.CaptionBackColor = System.Drawing.Color.OldLace
        Me.grdNghdBnk.CaptionForeColor = System.Drawing.Color.SaddleBrown
        Me.grdNghdBnk.CaptionText = "ریز سند"
        Me.grdNghdBnk.ColumnResize = -1
        Me.grdNghdBnk.DataMember = ""
        Me.grdNghdBnk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdNghdBnk.FlatMode = True
        Me.grdNghdBnk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.grdNghdBnk.GridLineColor = System.Drawing.Color.Tan
        Me.grdNghdBnk.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.grdNghdBnk.HeaderForeColor = System.Drawing.Color.White
        Me.grdNghdBnk.LinkColor = System.Drawing.Color.Navy
        Me.grdNghdBnk.Location = New System.Drawing.Point(0, 0)
        Me.grdNghdBnk.MoveWithEnter = False
        Me.grdNghdBnk.Name = "grdNghdBnk"
        Me.grdNghdBnk.ReadOnly = True
        Me.grdNghdBnk.RowHeaderWidth = 16
        Me.grdNghdBnk.SchemeColor = Component_Library.DataGridControl.Scheme.Office
        Me.grdNghdBnk.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.grdNghdBnk.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        Me.grdNghdBnk.SetColumnSize = 0
        Me.grdNghdBnk.Size = New System.Drawing.Size(748, 100)
        Me.grdNghdBnk.TabIndex = 1
        '
        'grdNghdBnk.TableStyles
        '
        Me.grdNghdBnk.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyleControl1, Me.DataGridTableStyleControl2, Me.DataGridTableStyleControl3})
        Me.grdNghdBnk.Tip = False
        '
        'DataGridTableStyleControl1
        '
        Me.DataGridTableStyleControl1.AllowSorting = False
        Me.DataGridTableStyleControl1.AlternatingBackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.DataGridTableStyleControl1.BackColor = System.Drawing.Color.OldLace
        Me.DataGridTableStyleControl1.DataGrid = Me.grdNghdBnk
        Me.DataGridTableStyleControl1.ForeColor = System.Drawing.Color.SaddleBrown
        '
        'DataGridTableStyleControl1.GridColumnStyles
        '
        Me.DataGridTableStyleControl1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colRecordNumber, Me.colKindDP, Me.colCheck, Me.colDate, Me.colStatus, Me.colCode, Me.colCodeName, Me.colMab})
        Me.DataGridTableStyleControl1.GridLineColor = System.Drawing.Color.Gainsboro
        Me.DataGridTableStyleControl1.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridTableStyleControl1.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridTableStyleControl1.LinkColor = System.Drawing.Color.Teal
        Me.DataGridTableStyleControl1.PreferredRowHeight = 20
        Me.DataGridTableStyleControl1.RowHeaderWidth = 16
        Me.DataGridTableStyleControl1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.BLACK
        Me.DataGridTableStyleControl1.SelectionBackColor = System.Drawing.Color.RosyBrown
        Me.DataGridTableStyleControl1.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        '
        'colRecordNumber
        '
        Me.colRecordNumber.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.TextBox
        Me.colRecordNumber.DefaultValue = ""
        Me.colRecordNumber.Format = ""
        Me.colRecordNumber.FormatInfo = Nothing
        Me.colRecordNumber.HeaderText = "ردیف"
        Me.colRecordNumber.MappingName = "RecordNumber"
        Me.colRecordNumber.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.Alpha
        Me.colRecordNumber.MaxFixLength = 0
        Me.colRecordNumber.MaxFloatLength = 0
        Me.colRecordNumber.MaxLength = 32767
        Me.colRecordNumber.ReadOnly = True
        Me.colRecordNumber.txt = ""
        Me.colRecordNumber.Width = 32
        '
        'colKindDP
        '
        Me.colKindDP.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.ComboBox
        Me.colKindDP.DefaultValue = ""
        Me.colKindDP.Format = ""
        Me.colKindDP.FormatInfo = Nothing
        Me.colKindDP.HeaderText = "نوع"
        Me.colKindDP.MappingName = "KindDP_ID"
        Me.colKindDP.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.Alpha
        Me.colKindDP.MaxFixLength = 0
        Me.colKindDP.MaxFloatLength = 0
        Me.colKindDP.MaxLength = 32767
        Me.colKindDP.NullText = ""
        Me.colKindDP.txt = ""
        Me.colKindDP.Width = 34
        '
        'colCheck
        '
        Me.colCheck.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.PopupComboBox
        Me.colCheck.DefaultValue = ""
        Me.colCheck.Format = ""
        Me.colCheck.FormatInfo = Nothing
        Me.colCheck.HeaderText = "چک/فیش/رسید/سپرده"
        Me.colCheck.MappingName = "NoCheck"
        Me.colCheck.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.Alpha
        Me.colCheck.MaxFixLength = 0
        Me.colCheck.MaxFloatLength = 0
        Me.colCheck.MaxLength = 32767
        Me.colCheck.NullText = ""
        Me.colCheck.txt = ""
        Me.colCheck.Width = 125
        '
        'colDate
        '
        Me.colDate.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.TextBox
        Me.colDate.DefaultValue = "000000"
        Me.colDate.Format = ""
        Me.colDate.FormatInfo = Nothing
        Me.colDate.HeaderText = "تاریخ"
        Me.colDate.MappingName = "Date"
        Me.colDate.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.Date
        Me.colDate.MaxFixLength = 0
        Me.colDate.MaxFloatLength = 0
        Me.colDate.MaxLength = 32767
        Me.colDate.NullText = ""
        Me.colDate.ReadOnly = True
        Me.colDate.txt = "000000"
        Me.colDate.Width = 78
        '
        'colStatus
        '
        Me.colStatus.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.TextBox
        Me.colStatus.DefaultValue = ""
        Me.colStatus.Format = ""
        Me.colStatus.FormatInfo = Nothing
        Me.colStatus.HeaderText = "مبلغ"
        Me.colStatus.MappingName = "Mablag"
        Me.colStatus.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.Alpha
        Me.colStatus.MaxFixLength = 0
        Me.colStatus.MaxFloatLength = 0
        Me.colStatus.MaxLength = 32767
        Me.colStatus.NullText = ""
        Me.colStatus.txt = ""
        Me.colStatus.Width = 78
        '
        'colCode
        '
        Me.colCode.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.PopupComboBox
        Me.colCode.DefaultValue = ""
        Me.colCode.Format = ""
        Me.colCode.FormatInfo = Nothing
        Me.colCode.HeaderText = "بانک"
        Me.colCode.MappingName = "KSTNo"
        Me.colCode.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.Int
        Me.colCode.MaxFixLength = 0
        Me.colCode.MaxFloatLength = 0
        Me.colCode.MaxLength = 8
        Me.colCode.NullText = ""
        Me.colCode.txt = ""
        Me.colCode.Width = 94
        '
        'colCodeName
        '
        Me.colCodeName.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.TextBox
        Me.colCodeName.DefaultValue = ""
        Me.colCodeName.Format = ""
        Me.colCodeName.FormatInfo = Nothing
        Me.colCodeName.HeaderText = "حساب عمومی"
        Me.colCodeName.MappingName = "NoName"
        Me.colCodeName.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.Alpha
        Me.colCodeName.MaxFixLength = 0
        Me.colCodeName.MaxFloatLength = 0
        Me.colCodeName.MaxLength = 32767
        Me.colCodeName.NullText = ""
        Me.colCodeName.ReadOnly = True
        Me.colCodeName.txt = ""
        Me.colCodeName.Width = 184
        '
        'colMab
        '
        Me.colMab.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.TextBox
        Me.colMab.DefaultValue = "0.00"
        Me.colMab.Format = ""
        Me.colMab.FormatInfo = Nothing
        Me.colMab.HeaderText = "مبلغ"
        Me.colMab.MappingName = "Mablagh"
        Me.colMab.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.Money
        Me.colMab.MaxFixLength = 0
        Me.colMab.MaxFloatLength = 0
        Me.colMab.MaxLength = 32767
        Me.colMab.NullText = ""
        Me.colMab.txt = "0.00"
        Me.colMab.Width = 87
        '
        'DataGridTableStyleControl2
        '
        Me.DataGridTableStyleControl2.AllowSorting = False
        Me.DataGridTableStyleControl2.AlternatingBackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.DataGridTableStyleControl2.BackColor = System.Drawing.Color.OldLace
        Me.DataGridTableStyleControl2.DataGrid = Me.grdNghdBnk
        Me.DataGridTableStyleControl2.ForeColor = System.Drawing.Color.SaddleBrown
        '
        'DataGridTableStyleControl2.GridColumnStyles
        '
        Me.DataGridTableStyleControl2.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colRecordNumber, Me.colCode, Me.colCodeName, Me.colKindDP, Me.colCheck, Me.colDate, Me.colStatus, Me.colMab})
        Me.DataGridTableStyleControl2.GridLineColor = System.Drawing.Color.Gainsboro
        Me.DataGridTableStyleControl2.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridTableStyleControl2.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridTableStyleControl2.LinkColor = System.Drawing.Color.Teal
        Me.DataGridTableStyleControl2.PreferredRowHeight = 20
        Me.DataGridTableStyleControl2.RowHeaderWidth = 16
        Me.DataGridTableStyleControl2.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.BLACK
        Me.DataGridTableStyleControl2.SelectionBackColor = System.Drawing.Color.RosyBrown
        Me.DataGridTableStyleControl2.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        '
        'DataGridTableStyleControl3
        '
        Me.DataGridTableStyleControl3.AlternatingBackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.DataGridTableStyleControl3.BackColor = System.Drawing.Color.OldLace
        Me.DataGridTableStyleControl3.DataGrid = Me.grdNghdBnk
        Me.DataGridTableStyleControl3.ForeColor = System.Drawing.Color.SaddleBrown
        '
        'DataGridTableStyleControl3.GridColumnStyles
        '
        Me.DataGridTableStyleControl3.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colRecordNumber, Me.colCode, Me.colCodeName, Me.colSerial, Me.colMab})
        Me.DataGridTableStyleControl3.GridLineColor = System.Drawing.Color.Gainsboro
        Me.DataGridTableStyleControl3.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridTableStyleControl3.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridTableStyleControl3.RowHeaderWidth = 16
        Me.DataGridTableStyleControl3.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.BLACK
        Me.DataGridTableStyleControl3.SelectionBackColor = System.Drawing.Color.Sienna
        Me.DataGridTableStyleControl3.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        '
        'colSerial
        '
        Me.colSerial.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.TextBox
        Me.colSerial.DefaultValue = ""
        Me.colSerial.Format = ""
        Me.colSerial.FormatInfo = Nothing
        Me.colSerial.HeaderText = "شماره سند"
        Me.colSerial.MappingName = "SerialNumber"
        Me.colSerial.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.Alpha
        Me.colSerial.MaxFixLength = 0
        Me.colSerial.MaxFloatLength = 0
        Me.colSerial.MaxLength = 32767
        Me.colSerial.NullText = ""
        Me.colSerial.txt = ""
        Me.colSerial.Width = 75
        '
        'lblSpace1
        '
        Me.lblSpace1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpace1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpace1.Location = New System.Drawing.Point(646, 2)
        Me.lblSpace1.Name = "lblSpace1"
        Me.lblSpace1.Size = New System.Drawing.Size(2, 26)
        Me.lblSpace1.TabIndex = 58
        '
        'btnRowDel
        '
        Me.btnRowDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRowDel.BackColor = System.Drawing.Color.MistyRose
        Me.btnRowDel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRowDel.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnRowDel.Location = New System.Drawing.Point(450, 3)
        Me.btnRowDel.MaskType = Component_Library.MaskButton.Type.Alpha
        Me.btnRowDel.Name = "btnRowDel"
        Me.btnRowDel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnRowDel.SchemeColor = Component_Library.MaskButton.Scheme.Wheat
        Me.btnRowDel.Size = New System.Drawing.Size(93, 23)
        Me.btnRowDel.TabIndex = 61
        Me.btnRowDel.Text = "حذف ردیف"
        Me.ToolTip1.SetToolTip(Me.btnRowDel, "حذف ردیف")
        Me.btnRowDel.UseVisualStyleBackColor = False
        '
        'btnRowNew
        '
        Me.btnRowNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRowNew.BackColor = System.Drawing.Color.MistyRose
        Me.btnRowNew.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRowNew.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnRowNew.Location = New System.Drawing.Point(548, 3)
        Me.btnRowNew.MaskType = Component_Library.MaskButton.Type.Alpha
        Me.btnRowNew.Name = "btnRowNew"
        Me.btnRowNew.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnRowNew.SchemeColor = Component_Library.MaskButton.Scheme.Wheat
        Me.btnRowNew.Size = New System.Drawing.Size(93, 23)
        Me.btnRowNew.TabIndex = 60
        Me.btnRowNew.Text = "ردیف جدید"
        Me.ToolTip1.SetToolTip(Me.btnRowNew, "ردیف جدید")
        Me.btnRowNew.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.MistyRose
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnClose.Location = New System.Drawing.Point(1, 2)
        Me.btnClose.MaskType = Component_Library.MaskButton.Type.Exit
        Me.btnClose.Name = "btnClose"
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnClose.SchemeColor = Component_Library.MaskButton.Scheme.Wheat
        Me.btnClose.Size = New System.Drawing.Size(93, 23)
        Me.btnClose.TabIndex = 64
        Me.btnClose.Text = "خروج"
        Me.btnClose.UseVisualStyleBackColor = False
        Me.btnClose.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackColor = System.Drawing.Color.MistyRose
        Me.btnDelete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnDelete.Location = New System.Drawing.Point(548, 3)
        Me.btnDelete.MaskType = Component_Library.MaskButton.Type.Alpha
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnDelete.SchemeColor = Component_Library.MaskButton.Scheme.Wheat
        Me.btnDelete.Size = New System.Drawing.Size(93, 23)
        Me.btnDelete.TabIndex = 59
        Me.btnDelete.Text = "حذف سند"
        Me.ToolTip1.SetToolTip(Me.btnDelete, "حذف ردیف")
        Me.btnDelete.UseVisualStyleBackColor = False
        Me.btnDelete.Visible = False
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.BackColor = System.Drawing.Color.MistyRose
        Me.btnEdit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnEdit.Location = New System.Drawing.Point(653, 3)
        Me.btnEdit.MaskType = Component_Library.MaskButton.Type.Alpha
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnEdit.SchemeColor = Component_Library.MaskButton.Scheme.Wheat
        Me.btnEdit.Size = New System.Drawing.Size(93, 23)
        Me.btnEdit.TabIndex = 55
        Me.btnEdit.Text = "ویرایش سند"
        Me.ToolTip1.SetToolTip(Me.btnEdit, "ویرایش سند")
        Me.btnEdit.UseVisualStyleBackColor = False
        Me.btnEdit.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.MistyRose
        Me.btnSave.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnSave.Location = New System.Drawing.Point(653, 3)
        Me.btnSave.MaskType = Component_Library.MaskButton.Type.Alpha
        Me.btnSave.Name = "btnSave"
        Me.btnSave.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSave.SchemeColor = Component_Library.MaskButton.Scheme.Wheat
        Me.btnSave.Size = New System.Drawing.Size(93, 23)
        Me.btnSave.TabIndex = 56
        Me.btnSave.Text = "ذخیره سند"
        Me.ToolTip1.SetToolTip(Me.btnSave, "ذخیره / ویرایش سند")
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnSanad
        '
        Me.btnSanad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSanad.BackColor = System.Drawing.Color.MistyRose
        Me.btnSanad.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSanad.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnSanad.Location = New System.Drawing.Point(295, 3)
        Me.btnSanad.MaskType = Component_Library.MaskButton.Type.Alpha
        Me.btnSanad.Name = "btnSanad"
        Me.btnSanad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSanad.SchemeColor = Component_Library.MaskButton.Scheme.Wheat
        Me.btnSanad.Size = New System.Drawing.Size(140, 23)
        Me.btnSanad.TabIndex = 63
        Me.btnSanad.Text = "حذف کل اسناد"
        Me.btnSanad.UseVisualStyleBackColor = False
        Me.btnSanad.Visible = False
        '
        'lblSpace
        '
        Me.lblSpace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpace.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpace.Location = New System.Drawing.Point(443, 2)
        Me.lblSpace.Name = "lblSpace"
        Me.lblSpace.Size = New System.Drawing.Size(2, 26)
        Me.lblSpace.TabIndex = 66
        Me.lblSpace.Visible = False
        '
        'grpCheck
        '
        Me.grpCheck.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCheck.Controls.Add(Me.cmbKindC)
        Me.grpCheck.Controls.Add(Me.Label6)
        Me.grpCheck.Controls.Add(Me.Label7)
        Me.grpCheck.Controls.Add(Me.txtBank)
        Me.grpCheck.Controls.Add(Me.Label4)
        Me.grpCheck.Controls.Add(Me.txtNoJary)
        Me.grpCheck.ForeColor = System.Drawing.Color.Peru
        Me.grpCheck.Location = New System.Drawing.Point(264, 335)
        Me.grpCheck.Name = "grpCheck"
        Me.grpCheck.Size = New System.Drawing.Size(491, 80)
        Me.grpCheck.TabIndex = 67
        Me.grpCheck.TabStop = False
        Me.grpCheck.Text = "جزئیات سند"
        '
        'cmbKindC
        '
        Me.cmbKindC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbKindC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKindC.FlatComboStyle = Component_Library.CustomComboBox.styles.XP
        Me.cmbKindC.ForeColor = System.Drawing.Color.Maroon
        Me.cmbKindC.Items.AddRange(New Object() {"", "تسهیلات", "جاری", "سپرده", "سمپات/گردان", "تعهدی", "اقساط", "تلفن / برق", "اقامت", "سایر"})
        Me.cmbKindC.Location = New System.Drawing.Point(13, 22)
        Me.cmbKindC.Name = "cmbKindC"
        Me.cmbKindC.Size = New System.Drawing.Size(145, 28)
        Me.cmbKindC.TabIndex = 68
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(158, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 20)
        Me.Label6.TabIndex = 69
        Me.Label6.Text = "نوع تراکنش:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(394, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 20)
        Me.Label7.TabIndex = 58
        Me.Label7.Text = "نام تفصیلی:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtBank
        '
        Me.txtBank.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBank.BackColor = System.Drawing.Color.FloralWhite
        Me.txtBank.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtBank.Enabled = False
        Me.txtBank.Location = New System.Drawing.Point(13, 49)
        Me.txtBank.Name = "txtBank"
        Me.txtBank.Size = New System.Drawing.Size(379, 21)
        Me.txtBank.TabIndex = 59
        Me.txtBank.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(396, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 20)
        Me.Label4.TabIndex = 56
        Me.Label4.Text = "شماره جاری:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNoJary
        '
        Me.txtNoJary.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNoJary.BackColor = System.Drawing.Color.FloralWhite
        Me.txtNoJary.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNoJary.Enabled = False
        Me.txtNoJary.Location = New System.Drawing.Point(231, 23)
        Me.txtNoJary.Name = "txtNoJary"
        Me.txtNoJary.Size = New System.Drawing.Size(159, 21)
        Me.txtNoJary.TabIndex = 57
        Me.txtNoJary.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdEditHdr
        '
        Me.cmdEditHdr.CommandText = "spc_Payment_UpdateP"
        Me.cmdEditHdr.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdEditHdr.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@PayInvoice_ID", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@invoice_date", System.Data.SqlDbType.VarChar, 10), New System.Data.SqlClient.SqlParameter("@Invoice_number", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@BankAcc_ACCOUNT", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@InvoiceType_Symbol", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@BankAcc_DETAIL_ID", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@ContactPerson_ID", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@LOCK", System.Data.SqlDbType.Bit), New System.Data.SqlClient.SqlParameter("@PAYMENT", System.Data.SqlDbType.Float)})
        '
        'cmdSetEditPayment
        '
        Me.cmdSetEditPayment.CommandText = "spc_Invoice_EDIT_V1"
        Me.cmdSetEditPayment.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdSetEditPayment.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Return_Value", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@PK", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@kind", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@UserID", System.Data.SqlDbType.Int, 4)})
        '
        'cmdInsITM
        '
        Me.cmdInsITM.CommandText = "spc_PaymentItem_InsertP"
        Me.cmdInsITM.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdInsITM.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Return_Value", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@DP_ID", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@InvoiceType_Symbol", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@AccountComp", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@IsCheck", System.Data.SqlDbType.Bit), New System.Data.SqlClient.SqlParameter("@DET_ID", System.Data.SqlDbType.BigInt), New System.Data.SqlClient.SqlParameter("@DetailName", System.Data.SqlDbType.NVarChar, 80), New System.Data.SqlClient.SqlParameter("@PAYMENT", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@DURATION", System.Data.SqlDbType.NVarChar), New System.Data.SqlClient.SqlParameter("@Value", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@Payment_OriginalValue", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@BankAcc_ACCOUNTKind", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@AccountCompKind", System.Data.SqlDbType.SmallInt), New System.Data.SqlClient.SqlParameter("@PayInvoiceType_Symbol", System.Data.SqlDbType.VarChar, 8)})
        '
        'cmdDelPayment
        '
        Me.cmdDelPayment.CommandText = "spc_Payment_UpdateN"
        Me.cmdDelPayment.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdDelPayment.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Return_Value", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@PK", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@kind", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@UserID", System.Data.SqlDbType.Int, 4)})
        '
        'cmdInsHdr
        '
        Me.cmdInsHdr.CommandText = "spc_Payment_InsertP"
        Me.cmdInsHdr.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdInsHdr.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Return_Value", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@PayInvoice_ID", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@invoice_date", System.Data.SqlDbType.VarChar, 10), New System.Data.SqlClient.SqlParameter("@Invoice_number", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@BankAcc_ACCOUNT", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@InvoiceType_Symbol", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@BankAcc_DETAIL_ID", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@ContactPerson_ID", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@LOCK", System.Data.SqlDbType.Bit), New System.Data.SqlClient.SqlParameter("@PAYMENT", System.Data.SqlDbType.Float)})
        '
        'cmdDelITM
        '
        Me.cmdDelITM.CommandText = "spc_PaymentItem_DeleteP"
        Me.cmdDelITM.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdDelITM.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@PayInvoice_ID", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@InvoiceType_Symbol", System.Data.SqlDbType.TinyInt)})
        '
        'grpRadif
        '
        Me.grpRadif.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpRadif.Controls.Add(Me.lblMandeAcc)
        Me.grpRadif.Controls.Add(Me.btnMandeAcc)
        Me.grpRadif.Controls.Add(Me.Label11)
        Me.grpRadif.Controls.Add(Me.lblArzSymbol)
        Me.grpRadif.Controls.Add(Me.txtMabD)
        Me.grpRadif.Controls.Add(Me.Label8)
        Me.grpRadif.Controls.Add(Me.Label10)
        Me.grpRadif.Controls.Add(Me.txtSharh)
        Me.grpRadif.ForeColor = System.Drawing.Color.Peru
        Me.grpRadif.Location = New System.Drawing.Point(264, 254)
        Me.grpRadif.Name = "grpRadif"
        Me.grpRadif.Size = New System.Drawing.Size(491, 78)
        Me.grpRadif.TabIndex = 2
        Me.grpRadif.TabStop = False
        Me.grpRadif.Text = "اطلاعات ردیف"
        '
        'lblMandeAcc
        '
        Me.lblMandeAcc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMandeAcc.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblMandeAcc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMandeAcc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMandeAcc.ForeColor = System.Drawing.Color.LimeGreen
        Me.lblMandeAcc.Location = New System.Drawing.Point(6, 51)
        Me.lblMandeAcc.Name = "lblMandeAcc"
        Me.lblMandeAcc.Size = New System.Drawing.Size(114, 21)
        Me.lblMandeAcc.TabIndex = 75
        Me.lblMandeAcc.Text = "18000"
        Me.lblMandeAcc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnMandeAcc
        '
        Me.btnMandeAcc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMandeAcc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnMandeAcc.Location = New System.Drawing.Point(108, 51)
        Me.btnMandeAcc.MaskType = Component_Library.MaskButton.Type.Alpha
        Me.btnMandeAcc.Name = "btnMandeAcc"
        Me.btnMandeAcc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnMandeAcc.SchemeColor = Component_Library.MaskButton.Scheme.Wheat
        Me.btnMandeAcc.Size = New System.Drawing.Size(25, 21)
        Me.btnMandeAcc.TabIndex = 74
        Me.btnMandeAcc.Text = "↵"
        Me.ToolTip1.SetToolTip(Me.btnMandeAcc, "قراردادن مبلغ مانده تفصیلی")
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(138, 55)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 14)
        Me.Label11.TabIndex = 76
        Me.Label11.Text = "مانده تفصیلی:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblArzSymbol
        '
        Me.lblArzSymbol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblArzSymbol.ForeColor = System.Drawing.Color.Black
        Me.lblArzSymbol.Location = New System.Drawing.Point(209, 53)
        Me.lblArzSymbol.Name = "lblArzSymbol"
        Me.lblArzSymbol.Size = New System.Drawing.Size(44, 16)
        Me.lblArzSymbol.TabIndex = 73
        '
        'txtMabD
        '
        Me.txtMabD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMabD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMabD.FlatComboStyle = Component_Library.MaskTextBox.styles.OfficeXP
        Me.txtMabD.Location = New System.Drawing.Point(249, 51)
        Me.txtMabD.MaskType = Component_Library.MaskTextBox.Type.Mony
        Me.txtMabD.MaxFixLength = 15
        Me.txtMabD.MaxFloatLength = 2
        Me.txtMabD.MaxValue = Nothing
        Me.txtMabD.MinValue = Nothing
        Me.txtMabD.MoveWithEnter = False
        Me.txtMabD.Name = "txtMabD"
        Me.txtMabD.Size = New System.Drawing.Size(176, 27)
        Me.txtMabD.TabIndex = 72
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(426, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 20)
        Me.Label8.TabIndex = 67
        Me.Label8.Text = "مقدار مبلغ:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(434, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 20)
        Me.Label10.TabIndex = 62
        Me.Label10.Text = "شرح:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSharh
        '
        Me.txtSharh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSharh.BackColor = System.Drawing.Color.White
        Me.txtSharh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSharh.FlatComboStyle = Component_Library.MaskTextBox.styles.OfficeXP
        Me.txtSharh.Location = New System.Drawing.Point(5, 24)
        Me.txtSharh.MaskType = Component_Library.MaskTextBox.Type.Alpha
        Me.txtSharh.MaxFixLength = 0
        Me.txtSharh.MaxFloatLength = 0
        Me.txtSharh.MaxLength = 80
        Me.txtSharh.MaxValue = Nothing
        Me.txtSharh.MinValue = Nothing
        Me.txtSharh.MoveWithEnter = False
        Me.txtSharh.Name = "txtSharh"
        Me.txtSharh.Size = New System.Drawing.Size(422, 27)
        Me.txtSharh.TabIndex = 0
        '
        'cmdExportSanad
        '
        Me.cmdExportSanad.CommandText = "asp_DP_ExportToPayment"
        Me.cmdExportSanad.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdExportSanad.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Return_Value", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@PayInvoice_ID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@P_No", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@kind", System.Data.SqlDbType.TinyInt, 4), New System.Data.SqlClient.SqlParameter("@tarikh", System.Data.SqlDbType.VarChar, 10), New System.Data.SqlClient.SqlParameter("@Markaz", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@UserID", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@OpName", System.Data.SqlDbType.NVarChar, 50)})
        '
        'SqlCommand1
        '
        Me.SqlCommand1.CommandText = "spc_PaymentItem_InsertP"
        Me.SqlCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Return_Value", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@DP_ID", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@InvoiceType_Symbol", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@AccountComp", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@IsCheck", System.Data.SqlDbType.Bit), New System.Data.SqlClient.SqlParameter("@DET_ID", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@DetailName", System.Data.SqlDbType.NVarChar, 80), New System.Data.SqlClient.SqlParameter("@PAYMENT", System.Data.SqlDbType.BigInt), New System.Data.SqlClient.SqlParameter("@DURATION", System.Data.SqlDbType.NVarChar), New System.Data.SqlClient.SqlParameter("@Value", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@BankAcc_ACCOUNTKind", System.Data.SqlDbType.TinyInt)})
        '
        'SqlCommand2
        '
        Me.SqlCommand2.CommandText = "spc_Payment_InsertP"
        Me.SqlCommand2.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlCommand2.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Return_Value", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@PayInvoice_ID", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@invoice_date", System.Data.SqlDbType.VarChar, 10), New System.Data.SqlClient.SqlParameter("@Invoice_number", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@BankAcc_ACCOUNT", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@InvoiceType_Symbol", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@BankAcc_DETAIL", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@BankAcc_DETAIL_ID", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@ContactPerson_ID", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@LOCK", System.Data.SqlDbType.Bit), New System.Data.SqlClient.SqlParameter("@PAYMENT", System.Data.SqlDbType.BigInt)})
        '
        'SqlCommand4
        '
        Me.SqlCommand4.CommandText = "spc_PaymentItem_DeleteP"
        Me.SqlCommand4.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlCommand4.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@PayInvoice_ID", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@InvoiceType_Symbol", System.Data.SqlDbType.TinyInt)})
        '
        'SqlCommand5
        '
        Me.SqlCommand5.CommandText = "spc_Payment_UpdateN"
        Me.SqlCommand5.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlCommand5.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Return_Value", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@PayInvoice_ID", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@InvoiceType_Symbol", System.Data.SqlDbType.TinyInt)})
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.BackColor = System.Drawing.Color.MistyRose
        Me.btnNew.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnNew.Location = New System.Drawing.Point(450, 3)
        Me.btnNew.MaskType = Component_Library.MaskButton.Type.Alpha
        Me.btnNew.Name = "btnNew"
        Me.btnNew.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnNew.SchemeColor = Component_Library.MaskButton.Scheme.Wheat
        Me.btnNew.Size = New System.Drawing.Size(93, 23)
        Me.btnNew.TabIndex = 62
        Me.btnNew.Text = "سند جدید"
        Me.ToolTip1.SetToolTip(Me.btnNew, "ردیف جدید")
        Me.btnNew.UseVisualStyleBackColor = False
        Me.btnNew.Visible = False
        '
        'lblTitle
        '
        Me.lblTitle.Color1 = System.Drawing.Color.Transparent
        Me.lblTitle.Color2 = System.Drawing.Color.Peru
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "tDesc", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Font", Global.My.MySettings.Default, "tFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("TextAlign", Global.My.MySettings.Default, "tAlign", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Effect = Component_Library.CustomLabel.Effect3D.EMBOSSED
        Me.lblTitle.Font = Global.My.MySettings.Default.tFont
        Me.lblTitle.ForeColor = System.Drawing.Color.PapayaWhip
        Me.lblTitle.LinearGradient = Component_Library.CustomLabel.LinearGradients.Third
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTitle.Shadow = System.Drawing.Color.DimGray
        Me.lblTitle.Size = Global.My.MySettings.Default.tSize
        Me.lblTitle.TabIndex = 71
        Me.lblTitle.Text = "پرداخت نقدی به بانک"
        Me.lblTitle.TextAlign = Global.My.MySettings.Default.tAlign
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.grdNghdBnk)
        Me.Panel4.Location = New System.Drawing.Point(8, 151)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(748, 100)
        Me.Panel4.TabIndex = 1
        '
        'btnRaas
        '
        Me.btnRaas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRaas.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRaas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRaas.Location = New System.Drawing.Point(8, 385)
        Me.btnRaas.Name = "btnRaas"
        Me.btnRaas.Size = New System.Drawing.Size(248, 28)
        Me.btnRaas.TabIndex = 72
        Me.btnRaas.Text = "آغاز برای یک پرداخت با بیش از دوره"
        Me.btnRaas.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssCount, Me.ToolStripStatusLabel1, Me.tssDate, Me.ToolStripStatusLabel3, Me.tssMab})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 456)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StatusStrip1.Size = New System.Drawing.Size(763, 22)
        Me.StatusStrip1.TabIndex = 73
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssCount
        '
        Me.tssCount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tssCount.ForeColor = System.Drawing.Color.Red
        Me.tssCount.Name = "tssCount"
        Me.tssCount.Size = New System.Drawing.Size(14, 17)
        Me.tssCount.Text = "0"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(155, 17)
        Me.ToolStripStatusLabel1.Text = "        تعداد ردیف پرداختی:"
        '
        'tssDate
        '
        Me.tssDate.ForeColor = System.Drawing.Color.Red
        Me.tssDate.Name = "tssDate"
        Me.tssDate.Size = New System.Drawing.Size(65, 17)
        Me.tssDate.Text = "tssDate"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(91, 17)
        Me.ToolStripStatusLabel3.Text = "    مبلغ پرداختی:"
        '
        'tssMab
        '
        Me.tssMab.ForeColor = System.Drawing.Color.Red
        Me.tssMab.Name = "tssMab"
        Me.tssMab.Size = New System.Drawing.Size(14, 17)
        Me.tssMab.Text = "0.00"
        '
        'btnGhest
        '
        Me.btnGhest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGhest.BackColor = System.Drawing.Color.MistyRose
        Me.btnGhest.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGhest.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnGhest.Location = New System.Drawing.Point(140, 3)
        Me.btnGhest.MaskType = Component_Library.MaskButton.Type.Alpha
        Me.btnGhest.Name = "btnGhest"
        Me.btnGhest.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnGhest.SchemeColor = Component_Library.MaskButton.Scheme.Wheat
        Me.btnGhest.Size = New System.Drawing.Size(140, 23)
        Me.btnGhest.TabIndex = 76
        Me.btnGhest.Text = "صدور قسط های بانکی"
        Me.ToolTip1.SetToolTip(Me.btnGhest, "ویرایش سند")
        Me.btnGhest.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.OldLace
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(8, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(232, 25)
        Me.Label19.TabIndex = 28
        Me.Label19.Text = "جمع کل پرداخت :"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSumNaghd
        '
        Me.lblSumNaghd.BackColor = System.Drawing.Color.OldLace
        Me.lblSumNaghd.ForeColor = System.Drawing.Color.Maroon
        Me.lblSumNaghd.Location = New System.Drawing.Point(14, 24)
        Me.lblSumNaghd.Name = "lblSumNaghd"
        Me.lblSumNaghd.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSumNaghd.Size = New System.Drawing.Size(154, 21)
        Me.lblSumNaghd.TabIndex = 32
        Me.lblSumNaghd.Text = "0.00"
        Me.lblSumNaghd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.OldLace
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(8, 51)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(232, 25)
        Me.Label21.TabIndex = 33
        Me.Label21.Text = "جمع مبلغ چک ها :"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSumCheck
        '
        Me.lblSumCheck.BackColor = System.Drawing.Color.OldLace
        Me.lblSumCheck.ForeColor = System.Drawing.Color.Maroon
        Me.lblSumCheck.Location = New System.Drawing.Point(14, 54)
        Me.lblSumCheck.Name = "lblSumCheck"
        Me.lblSumCheck.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSumCheck.Size = New System.Drawing.Size(154, 20)
        Me.lblSumCheck.TabIndex = 35
        Me.lblSumCheck.Text = "0.00"
        Me.lblSumCheck.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.OldLace
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(8, 83)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(232, 25)
        Me.Label24.TabIndex = 36
        Me.Label24.Text = "اختلاف پرداخت با چک :"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSum
        '
        Me.lblSum.BackColor = System.Drawing.Color.OldLace
        Me.lblSum.ForeColor = System.Drawing.Color.Maroon
        Me.lblSum.Location = New System.Drawing.Point(14, 85)
        Me.lblSum.Name = "lblSum"
        Me.lblSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSum.Size = New System.Drawing.Size(154, 20)
        Me.lblSum.TabIndex = 38
        Me.lblSum.Text = "0.00"
        Me.lblSum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpSum
        '
        Me.grpSum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpSum.Controls.Add(Me.lblSum)
        Me.grpSum.Controls.Add(Me.Label24)
        Me.grpSum.Controls.Add(Me.lblSumCheck)
        Me.grpSum.Controls.Add(Me.Label21)
        Me.grpSum.Controls.Add(Me.lblSumNaghd)
        Me.grpSum.Controls.Add(Me.Label19)
        Me.grpSum.ForeColor = System.Drawing.Color.Peru
        Me.grpSum.Location = New System.Drawing.Point(8, 254)
        Me.grpSum.Name = "grpSum"
        Me.grpSum.Size = New System.Drawing.Size(248, 120)
        Me.grpSum.TabIndex = 68
        Me.grpSum.TabStop = False
        Me.grpSum.Text = "جمع کل"
        '
        'lblSpace2
        '
        Me.lblSpace2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpace2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpace2.Location = New System.Drawing.Point(287, 2)
        Me.lblSpace2.Name = "lblSpace2"
        Me.lblSpace2.Size = New System.Drawing.Size(2, 26)
        Me.lblSpace2.TabIndex = 77
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.btnSMS)
        Me.Panel1.Controls.Add(Me.btnEdit)
        Me.Panel1.Controls.Add(Me.lblSpace2)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnGhest)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnRowNew)
        Me.Panel1.Controls.Add(Me.btnRowDel)
        Me.Panel1.Controls.Add(Me.lblSpace1)
        Me.Panel1.Controls.Add(Me.btnNew)
        Me.Panel1.Controls.Add(Me.lblSpace)
        Me.Panel1.Controls.Add(Me.btnSanad)
        Me.Panel1.Location = New System.Drawing.Point(8, 422)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(747, 28)
        Me.Panel1.TabIndex = 78
        '
        'btnSMS
        '
        Me.btnSMS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSMS.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.btnSMS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSMS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(82, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.btnSMS.Location = New System.Drawing.Point(2, 2)
        Me.btnSMS.MaskType = Component_Library.MaskButton.Type.Alpha
        Me.btnSMS.Name = "btnSMS"
        Me.btnSMS.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSMS.SchemeColor = Component_Library.MaskButton.Scheme.Wheat
        Me.btnSMS.Size = New System.Drawing.Size(97, 25)
        Me.btnSMS.TabIndex = 79
        Me.btnSMS.Text = "پیامک اطلاع رسانی"
        Me.btnSMS.UseVisualStyleBackColor = False
        Me.btnSMS.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'cbnDP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(763, 478)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnRaas)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.grpRadif)
        Me.Controls.Add(Me.grpSum)
        Me.Controls.Add(Me.grpCheck)
        Me.Controls.Add(Me.grpTitle)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Font", Global.My.MySettings.Default, "tDefFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = Global.My.MySettings.Default.xFont
        Me.ForeColor = System.Drawing.Color.MistyRose
        Me.Location = New System.Drawing.Point(426, 408)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(744, 440)
        Me.Name = "cbnDP"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "پرداخت نقدی به بانک"
        Me.grpTitle.ResumeLayout(False)
        Me.grpTitle.PerformLayout()
        CType(Me.grdNghdBnk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCheck.ResumeLayout(False)
        Me.grpCheck.PerformLayout()
        Me.grpRadif.ResumeLayout(False)
        Me.grpRadif.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.grpSum.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
End Namespace
