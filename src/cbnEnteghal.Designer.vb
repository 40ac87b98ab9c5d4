Namespace الماس
Partial Class cbnEnteghal
    Inherits الماس.clsForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.grpTitle = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtDate = New Component_Library.PopupComboBox
        Me.txtNo = New Component_Library.MaskTextBox
        Me.btnNext = New Component_Library.MaskButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnPreview = New Component_Library.MaskButton
        Me.txtSanad = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtRadif = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtMarkaz = New System.Windows.Forms.Label
        Me.grdNghdBnk = New Component_Library.DataGridControl
        Me.DataGridTableStyleControl1 = New Component_Library.DataGridTableStyleControl
        Me.colRecordNumber = New Component_Library.DataGridTextBoxColumnControl
        Me.colCode1 = New Component_Library.DataGridTextBoxColumnControl
        Me.colCodeName1 = New Component_Library.DataGridTextBoxColumnControl
        Me.colMab = New Component_Library.DataGridTextBoxColumnControl
        Me.colCode2 = New Component_Library.DataGridTextBoxColumnControl
        Me.colCodeName2 = New Component_Library.DataGridTextBoxColumnControl
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnRowDel = New Component_Library.MaskButton
        Me.btnRowNew = New Component_Library.MaskButton
        Me.btnDelete = New Component_Library.MaskButton
        Me.btnEdit = New Component_Library.MaskButton
        Me.btnSave = New Component_Library.MaskButton
        Me.btnSanad = New Component_Library.MaskButton
        Me.lblSpace = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblSum = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmdEditHdr = New System.Data.SqlClient.SqlCommand
        Me.cmdSetEditPayment = New System.Data.SqlClient.SqlCommand
        Me.cmdDelPayment = New System.Data.SqlClient.SqlCommand
        Me.cmdInsHdr = New System.Data.SqlClient.SqlCommand
        Me.cmdDelITM = New System.Data.SqlClient.SqlCommand
        Me.grpRadif = New System.Windows.Forms.GroupBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblArzSymbol = New System.Windows.Forms.Label
        Me.txtMabD = New Component_Library.MaskTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtSharh = New Component_Library.MaskTextBox
        Me.cmdExportSanad = New System.Data.SqlClient.SqlCommand
        Me.btnNew = New Component_Library.MaskButton
        Me.lblTitle = New Component_Library.CustomLabel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtDateC = New System.Windows.Forms.Label
        Me.cmbKindC = New Component_Library.CustomComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtCheck = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtBank = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.grpTitle.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.grdNghdBnk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.grpRadif.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpTitle
        '
        Me.grpTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTitle.Controls.Add(Me.Panel1)
        Me.grpTitle.ForeColor = System.Drawing.Color.Black
        Me.grpTitle.Location = New System.Drawing.Point(8, 32)
        Me.grpTitle.Name = "grpTitle"
        Me.grpTitle.Size = New System.Drawing.Size(720, 88)
        Me.grpTitle.TabIndex = 0
        Me.grpTitle.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtDate)
        Me.Panel1.Controls.Add(Me.txtNo)
        Me.Panel1.Controls.Add(Me.btnNext)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.txtSanad)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtRadif)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.txtMarkaz)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 23)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(714, 62)
        Me.Panel1.TabIndex = 0
        '
        'txtDate
        '
        Me.txtDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDate.FlatComboStyle = Component_Library.PopupComboBox.styles.Green
        Me.txtDate.Location = New System.Drawing.Point(278, 31)
        Me.txtDate.MaskType = Component_Library.MaskTextBox.Type.[Date]
        Me.txtDate.MaxLength = 32767
        Me.txtDate.MoveWithEnter = False
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ReadOnly = False
        Me.txtDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDate.Size = New System.Drawing.Size(110, 29)
        Me.txtDate.TabIndex = 2
        '
        'txtNo
        '
        Me.txtNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNo.FlatComboStyle = Component_Library.MaskTextBox.styles.Green
        Me.txtNo.Location = New System.Drawing.Point(513, 31)
        Me.txtNo.MaskType = Component_Library.MaskTextBox.Type.No
        Me.txtNo.MaxFixLength = 0
        Me.txtNo.MaxFloatLength = 0
        Me.txtNo.MaxLength = 6
        Me.txtNo.MaxValue = Nothing
        Me.txtNo.MinValue = Nothing
        Me.txtNo.MoveWithEnter = True
        Me.txtNo.Name = "txtNo"
        Me.txtNo.Size = New System.Drawing.Size(72, 27)
        Me.txtNo.TabIndex = 1
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNext.Location = New System.Drawing.Point(479, 31)
        Me.btnNext.MaskType = Component_Library.MaskButton.Type.Print
        Me.btnNext.Name = "btnNext"
        Me.btnNext.SchemeColor = Component_Library.MaskButton.Scheme.Standard
        Me.btnNext.Size = New System.Drawing.Size(32, 21)
        Me.btnNext.TabIndex = 68
        Me.btnNext.Text = ">>"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(80, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 20)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "شماره سند حسابداری :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnPreview
        '
        Me.btnPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPreview.Location = New System.Drawing.Point(587, 31)
        Me.btnPreview.MaskType = Component_Library.MaskButton.Type.Print
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.SchemeColor = Component_Library.MaskButton.Scheme.Standard
        Me.btnPreview.Size = New System.Drawing.Size(32, 21)
        Me.btnPreview.TabIndex = 68
        Me.btnPreview.Text = "<<"
        '
        'txtSanad
        '
        Me.txtSanad.BackColor = System.Drawing.Color.FloralWhite
        Me.txtSanad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSanad.Location = New System.Drawing.Point(8, 31)
        Me.txtSanad.Name = "txtSanad"
        Me.txtSanad.Size = New System.Drawing.Size(67, 21)
        Me.txtSanad.TabIndex = 61
        Me.txtSanad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(80, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 20)
        Me.Label3.TabIndex = 58
        Me.Label3.Text = "شماره سند :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtRadif
        '
        Me.txtRadif.BackColor = System.Drawing.Color.FloralWhite
        Me.txtRadif.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtRadif.Location = New System.Drawing.Point(8, 4)
        Me.txtRadif.Name = "txtRadif"
        Me.txtRadif.Size = New System.Drawing.Size(67, 21)
        Me.txtRadif.TabIndex = 59
        Me.txtRadif.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(391, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.TabIndex = 57
        Me.Label2.Text = "شماره ثبت :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(621, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 20)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "تاریخ سند :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(621, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 20)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "مرکز هزینه :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMarkaz
        '
        Me.txtMarkaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMarkaz.BackColor = System.Drawing.Color.FloralWhite
        Me.txtMarkaz.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMarkaz.Location = New System.Drawing.Point(507, 4)
        Me.txtMarkaz.Name = "txtMarkaz"
        Me.txtMarkaz.Size = New System.Drawing.Size(112, 21)
        Me.txtMarkaz.TabIndex = 55
        Me.txtMarkaz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grdNghdBnk
        '
        Me.grdNghdBnk.AlternatingBackColor = System.Drawing.Color.OldLace
        Me.grdNghdBnk.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdNghdBnk.BackColor = System.Drawing.Color.OldLace
        Me.grdNghdBnk.BackgroundColor = System.Drawing.Color.LightGray
        Me.grdNghdBnk.CaptionBackColor = System.Drawing.Color.OldLace
        Me.grdNghdBnk.CaptionForeColor = System.Drawing.Color.SaddleBrown
        Me.grdNghdBnk.CaptionText = "اقلام سند"
        Me.grdNghdBnk.ColumnResize = -1
        Me.grdNghdBnk.DataMember = ""
        Me.grdNghdBnk.FlatMode = True
        Me.grdNghdBnk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.grdNghdBnk.GridLineColor = System.Drawing.Color.Tan
        Me.grdNghdBnk.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.grdNghdBnk.HeaderForeColor = System.Drawing.Color.White
        Me.grdNghdBnk.LinkColor = System.Drawing.Color.Navy
        Me.grdNghdBnk.Location = New System.Drawing.Point(8, 127)
        Me.grdNghdBnk.MoveWithEnter = False
        Me.grdNghdBnk.Name = "grdNghdBnk"
        Me.grdNghdBnk.ReadOnly = True
        Me.grdNghdBnk.RowHeaderWidth = 16
        Me.grdNghdBnk.SchemeColor = Component_Library.DataGridControl.Scheme.Standard
        Me.grdNghdBnk.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.grdNghdBnk.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        Me.grdNghdBnk.SetColumnSize = 0
        Me.grdNghdBnk.Size = New System.Drawing.Size(721, 136)
        Me.grdNghdBnk.TabIndex = 2
        Me.grdNghdBnk.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyleControl1})
        Me.grdNghdBnk.Tip = False
        '
        'DataGridTableStyleControl1
        '
        Me.DataGridTableStyleControl1.AllowSorting = False
        Me.DataGridTableStyleControl1.AlternatingBackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.DataGridTableStyleControl1.BackColor = System.Drawing.Color.OldLace
        Me.DataGridTableStyleControl1.DataGrid = Me.grdNghdBnk
        Me.DataGridTableStyleControl1.ForeColor = System.Drawing.Color.SaddleBrown
        Me.DataGridTableStyleControl1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colRecordNumber, Me.colCode1, Me.colCodeName1, Me.colMab, Me.colCode2, Me.colCodeName2})
        Me.DataGridTableStyleControl1.GridLineColor = System.Drawing.Color.Gainsboro
        Me.DataGridTableStyleControl1.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridTableStyleControl1.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridTableStyleControl1.LinkColor = System.Drawing.Color.Teal
        Me.DataGridTableStyleControl1.PreferredRowHeight = 20
        Me.DataGridTableStyleControl1.RowHeaderWidth = 16
        Me.DataGridTableStyleControl1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.custom
        Me.DataGridTableStyleControl1.SelectionBackColor = System.Drawing.Color.RosyBrown
        Me.DataGridTableStyleControl1.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        '
        'colRecordNumber
        '
        Me.colRecordNumber.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.txt
        Me.colRecordNumber.DefaultValue = ""
        Me.colRecordNumber.Format = ""
        Me.colRecordNumber.FormatInfo = Nothing
        Me.colRecordNumber.HeaderText = "شماره ردیف"
        Me.colRecordNumber.MappingName = "RecordNumber"
        Me.colRecordNumber.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.[string]
        Me.colRecordNumber.MaxFixLength = 0
        Me.colRecordNumber.MaxFloatLength = 0
        Me.colRecordNumber.MaxLength = 32767
        Me.colRecordNumber.ReadOnly = True
        Me.colRecordNumber.txt = ""
        Me.colRecordNumber.Width = 28
        '
        'colCode1
        '
        Me.colCode1.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.lst
        Me.colCode1.DefaultValue = ""
        Me.colCode1.Format = ""
        Me.colCode1.FormatInfo = Nothing
        Me.colCode1.HeaderText = "کد تفصیلی"
        Me.colCode1.MappingName = "Code1"
        Me.colCode1.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.[Integer]
        Me.colCode1.MaxFixLength = 0
        Me.colCode1.MaxFloatLength = 0
        Me.colCode1.MaxLength = 8
        Me.colCode1.NullText = ""
        Me.colCode1.txt = ""
        Me.colCode1.Width = 90
        '
        'colCodeName1
        '
        Me.colCodeName1.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.txt
        Me.colCodeName1.DefaultValue = ""
        Me.colCodeName1.Format = ""
        Me.colCodeName1.FormatInfo = Nothing
        Me.colCodeName1.HeaderText = "عنوان تفصیلی"
        Me.colCodeName1.MappingName = "CodeName1"
        Me.colCodeName1.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.[string]
        Me.colCodeName1.MaxFixLength = 0
        Me.colCodeName1.MaxFloatLength = 0
        Me.colCodeName1.MaxLength = 32767
        Me.colCodeName1.NullText = ""
        Me.colCodeName1.ReadOnly = True
        Me.colCodeName1.txt = ""
        Me.colCodeName1.Width = 180
        '
        'colMab
        '
        Me.colMab.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.txt
        Me.colMab.DefaultValue = "0"
        Me.colMab.Format = ""
        Me.colMab.FormatInfo = Nothing
        Me.colMab.HeaderText = "مبلغ"
        Me.colMab.MappingName = "Mab"
        Me.colMab.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.Money
        Me.colMab.MaxFixLength = 0
        Me.colMab.MaxFloatLength = 0
        Me.colMab.MaxLength = 32767
        Me.colMab.NullText = ""
        Me.colMab.txt = "0"
        Me.colMab.Width = 75
        '
        'colCode2
        '
        Me.colCode2.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.lst
        Me.colCode2.DefaultValue = ""
        Me.colCode2.Format = ""
        Me.colCode2.FormatInfo = Nothing
        Me.colCode2.HeaderText = "کد تفصیلی"
        Me.colCode2.MappingName = "Code2"
        Me.colCode2.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.[Integer]
        Me.colCode2.MaxFixLength = 0
        Me.colCode2.MaxFloatLength = 0
        Me.colCode2.MaxLength = 8
        Me.colCode2.NullText = ""
        Me.colCode2.txt = ""
        Me.colCode2.Width = 90
        '
        'colCodeName2
        '
        Me.colCodeName2.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.txt
        Me.colCodeName2.DefaultValue = ""
        Me.colCodeName2.Format = ""
        Me.colCodeName2.FormatInfo = Nothing
        Me.colCodeName2.HeaderText = "عنوان تفصیلی"
        Me.colCodeName2.MappingName = "CodeName2"
        Me.colCodeName2.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.[string]
        Me.colCodeName2.MaxFixLength = 0
        Me.colCodeName2.MaxFloatLength = 0
        Me.colCodeName2.MaxLength = 32767
        Me.colCodeName2.NullText = ""
        Me.colCodeName2.ReadOnly = True
        Me.colCodeName2.txt = ""
        Me.colCodeName2.Width = 221
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Location = New System.Drawing.Point(626, 445)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(2, 26)
        Me.Label15.TabIndex = 58
        '
        'btnRowDel
        '
        Me.btnRowDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRowDel.BackColor = System.Drawing.Color.MistyRose
        Me.btnRowDel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnRowDel.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnRowDel.Location = New System.Drawing.Point(432, 446)
        Me.btnRowDel.MaskType = Component_Library.MaskButton.Type.Print
        Me.btnRowDel.Name = "btnRowDel"
        Me.btnRowDel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnRowDel.SchemeColor = Component_Library.MaskButton.Scheme.Standard
        Me.btnRowDel.Size = New System.Drawing.Size(93, 23)
        Me.btnRowDel.TabIndex = 61
        Me.btnRowDel.Text = "حذف ردیف"
        Me.btnRowDel.UseVisualStyleBackColor = False
        '
        'btnRowNew
        '
        Me.btnRowNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRowNew.BackColor = System.Drawing.Color.MistyRose
        Me.btnRowNew.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnRowNew.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnRowNew.Location = New System.Drawing.Point(528, 446)
        Me.btnRowNew.MaskType = Component_Library.MaskButton.Type.Print
        Me.btnRowNew.Name = "btnRowNew"
        Me.btnRowNew.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnRowNew.SchemeColor = Component_Library.MaskButton.Scheme.Standard
        Me.btnRowNew.Size = New System.Drawing.Size(93, 23)
        Me.btnRowNew.TabIndex = 60
        Me.btnRowNew.Text = "ردیف جدید"
        Me.btnRowNew.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackColor = System.Drawing.Color.MistyRose
        Me.btnDelete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnDelete.Location = New System.Drawing.Point(528, 446)
        Me.btnDelete.MaskType = Component_Library.MaskButton.Type.Print
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnDelete.SchemeColor = Component_Library.MaskButton.Scheme.Standard
        Me.btnDelete.Size = New System.Drawing.Size(93, 23)
        Me.btnDelete.TabIndex = 59
        Me.btnDelete.Text = "&Del Sanad"
        Me.btnDelete.UseVisualStyleBackColor = False
        Me.btnDelete.Visible = False
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.BackColor = System.Drawing.Color.MistyRose
        Me.btnEdit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnEdit.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnEdit.Location = New System.Drawing.Point(633, 446)
        Me.btnEdit.MaskType = Component_Library.MaskButton.Type.Print
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnEdit.SchemeColor = Component_Library.MaskButton.Scheme.Standard
        Me.btnEdit.Size = New System.Drawing.Size(93, 23)
        Me.btnEdit.TabIndex = 55
        Me.btnEdit.Text = "&Edit Sanad"
        Me.btnEdit.UseVisualStyleBackColor = False
        Me.btnEdit.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.MistyRose
        Me.btnSave.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnSave.Location = New System.Drawing.Point(633, 446)
        Me.btnSave.MaskType = Component_Library.MaskButton.Type.Print
        Me.btnSave.Name = "btnSave"
        Me.btnSave.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSave.SchemeColor = Component_Library.MaskButton.Scheme.Standard
        Me.btnSave.Size = New System.Drawing.Size(93, 23)
        Me.btnSave.TabIndex = 56
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnSanad
        '
        Me.btnSanad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSanad.BackColor = System.Drawing.Color.MistyRose
        Me.btnSanad.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSanad.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnSanad.Location = New System.Drawing.Point(275, 446)
        Me.btnSanad.MaskType = Component_Library.MaskButton.Type.Print
        Me.btnSanad.Name = "btnSanad"
        Me.btnSanad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSanad.SchemeColor = Component_Library.MaskButton.Scheme.Standard
        Me.btnSanad.Size = New System.Drawing.Size(145, 23)
        Me.btnSanad.TabIndex = 66
        Me.btnSanad.Text = "گزارشات سند"
        Me.btnSanad.UseVisualStyleBackColor = False
        Me.btnSanad.Visible = False
        '
        'lblSpace
        '
        Me.lblSpace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpace.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpace.Location = New System.Drawing.Point(426, 445)
        Me.lblSpace.Name = "lblSpace"
        Me.lblSpace.Size = New System.Drawing.Size(2, 26)
        Me.lblSpace.TabIndex = 66
        Me.lblSpace.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.lblSum)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Peru
        Me.GroupBox3.Location = New System.Drawing.Point(8, 268)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(248, 61)
        Me.GroupBox3.TabIndex = 68
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "جمع مصارف :"
        '
        'lblSum
        '
        Me.lblSum.BackColor = System.Drawing.Color.FloralWhite
        Me.lblSum.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSum.ForeColor = System.Drawing.Color.Maroon
        Me.lblSum.Location = New System.Drawing.Point(14, 27)
        Me.lblSum.Name = "lblSum"
        Me.lblSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSum.Size = New System.Drawing.Size(154, 20)
        Me.lblSum.TabIndex = 38
        Me.lblSum.Text = "0"
        Me.lblSum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FloralWhite
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(8, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(232, 25)
        Me.Label24.TabIndex = 36
        Me.Label24.Text = "متن : 0 ریال فقط --- 0"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdEditHdr
        '
        Me.cmdEditHdr.CommandText = "mlied_Sanad_ACC_Edit"
        Me.cmdEditHdr.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdEditHdr.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Meh", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@Sh_Sanad", System.Data.SqlDbType.VarChar, 10), New System.Data.SqlClient.SqlParameter("@Tarikh", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@Markaz_H", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@P_R", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@Code_Kol1", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@Code_Kol2", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@ACC_Manual", System.Data.SqlDbType.Bit), New System.Data.SqlClient.SqlParameter("@Arz", System.Data.SqlDbType.Float)})
        '
        'cmdSetEditPayment
        '
        Me.cmdSetEditPayment.CommandText = "mlied_DailySanadItem_SetEdit"
        Me.cmdSetEditPayment.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdSetEditPayment.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Ret", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@No", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@kind", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@UserID", System.Data.SqlDbType.Int, 4)})
        '
        'cmdDelPayment
        '
        Me.cmdDelPayment.CommandText = "mlied_DailySanadItem_Del"
        Me.cmdDelPayment.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdDelPayment.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Ret", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@No", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@kind", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@UserID", System.Data.SqlDbType.Int, 4)})
        '
        'cmdInsHdr
        '
        Me.cmdInsHdr.CommandText = "mlied_Sanad_ACC_Ins"
        Me.cmdInsHdr.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdInsHdr.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Ret", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@Meh", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@Sh_Sanad", System.Data.SqlDbType.VarChar, 10), New System.Data.SqlClient.SqlParameter("@Tarikh", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@Markaz_H", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@P_R", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@Code_Kol1", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@Code_Kol2", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@ACC_Manual", System.Data.SqlDbType.Bit), New System.Data.SqlClient.SqlParameter("@Arz", System.Data.SqlDbType.Float)})
        '
        'cmdDelITM
        '
        Me.cmdDelITM.CommandText = "mlied_DailySanadITM_Del"
        Me.cmdDelITM.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdDelITM.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Meh", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@P_R", System.Data.SqlDbType.TinyInt)})
        '
        'grpRadif
        '
        Me.grpRadif.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpRadif.Controls.Add(Me.Panel3)
        Me.grpRadif.ForeColor = System.Drawing.Color.Peru
        Me.grpRadif.Location = New System.Drawing.Point(262, 268)
        Me.grpRadif.Name = "grpRadif"
        Me.grpRadif.Size = New System.Drawing.Size(467, 91)
        Me.grpRadif.TabIndex = 3
        Me.grpRadif.TabStop = False
        Me.grpRadif.Text = "شرح ردیف"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblArzSymbol)
        Me.Panel3.Controls.Add(Me.txtMabD)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.txtSharh)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 23)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(461, 65)
        Me.Panel3.TabIndex = 0
        '
        'lblArzSymbol
        '
        Me.lblArzSymbol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblArzSymbol.ForeColor = System.Drawing.Color.Black
        Me.lblArzSymbol.Location = New System.Drawing.Point(176, 37)
        Me.lblArzSymbol.Name = "lblArzSymbol"
        Me.lblArzSymbol.Size = New System.Drawing.Size(16, 16)
        Me.lblArzSymbol.TabIndex = 73
        '
        'txtMabD
        '
        Me.txtMabD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMabD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMabD.FlatComboStyle = Component_Library.MaskTextBox.styles.Green
        Me.txtMabD.Location = New System.Drawing.Point(219, 34)
        Me.txtMabD.MaskType = Component_Library.MaskTextBox.Type.Money
        Me.txtMabD.MaxFixLength = 15
        Me.txtMabD.MaxFloatLength = 2
        Me.txtMabD.MaxValue = Nothing
        Me.txtMabD.MinValue = Nothing
        Me.txtMabD.MoveWithEnter = False
        Me.txtMabD.Name = "txtMabD"
        Me.txtMabD.Size = New System.Drawing.Size(179, 27)
        Me.txtMabD.TabIndex = 72
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(395, 37)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 20)
        Me.Label8.TabIndex = 67
        Me.Label8.Text = "مبلغ  :"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(402, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 20)
        Me.Label10.TabIndex = 62
        Me.Label10.Text = "شرح  :"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSharh
        '
        Me.txtSharh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSharh.BackColor = System.Drawing.Color.White
        Me.txtSharh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSharh.FlatComboStyle = Component_Library.MaskTextBox.styles.Green
        Me.txtSharh.Location = New System.Drawing.Point(3, 6)
        Me.txtSharh.MaskType = Component_Library.MaskTextBox.Type.txt
        Me.txtSharh.MaxFixLength = 0
        Me.txtSharh.MaxFloatLength = 0
        Me.txtSharh.MaxLength = 60
        Me.txtSharh.MaxValue = Nothing
        Me.txtSharh.MinValue = Nothing
        Me.txtSharh.MoveWithEnter = False
        Me.txtSharh.Name = "txtSharh"
        Me.txtSharh.Size = New System.Drawing.Size(396, 27)
        Me.txtSharh.TabIndex = 0
        '
        'cmdExportSanad
        '
        Me.cmdExportSanad.CommandText = "mlied_DailySanad_Print"
        Me.cmdExportSanad.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdExportSanad.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Ret", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@RetPrint", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@BankNo", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@Kind", System.Data.SqlDbType.TinyInt, 4), New System.Data.SqlClient.SqlParameter("@Date", System.Data.SqlDbType.VarChar, 10), New System.Data.SqlClient.SqlParameter("@mCode", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@Login", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@accTanzim", System.Data.SqlDbType.Bit)})
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.BackColor = System.Drawing.Color.MistyRose
        Me.btnNew.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnNew.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnNew.Location = New System.Drawing.Point(433, 446)
        Me.btnNew.MaskType = Component_Library.MaskButton.Type.Print
        Me.btnNew.Name = "btnNew"
        Me.btnNew.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnNew.SchemeColor = Component_Library.MaskButton.Scheme.Standard
        Me.btnNew.Size = New System.Drawing.Size(93, 23)
        Me.btnNew.TabIndex = 65
        Me.btnNew.Text = "سند جدید"
        Me.btnNew.UseVisualStyleBackColor = False
        Me.btnNew.Visible = False
        '
        'lblTitle
        '
        Me.lblTitle.Color1 = System.Drawing.Color.Transparent
        Me.lblTitle.Color2 = System.Drawing.Color.Peru
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("TextAlign", My.MySettings.Default, "tAlign", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "tFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Size", My.MySettings.Default, "tSize", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Effect = Component_Library.CustomLabel.Effect3D.shadowT
        Me.lblTitle.Font = My.MySettings.Default.tFont
        Me.lblTitle.ForeColor = System.Drawing.Color.PapayaWhip
        Me.lblTitle.LinearGradient = Component_Library.CustomLabel.LinearGradients.E_W
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTitle.Shadow = System.Drawing.Color.DimGray
        Me.lblTitle.Size = My.MySettings.Default.tSize
        Me.lblTitle.TabIndex = 73
        Me.lblTitle.Text = "ثبت سند مربوط به دریافت از اشخاص"
        Me.lblTitle.TextAlign = My.MySettings.Default.tAlign
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Peru
        Me.GroupBox2.Location = New System.Drawing.Point(8, 363)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(720, 80)
        Me.GroupBox2.TabIndex = 74
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "اطلاعات چك"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.txtDateC)
        Me.Panel2.Controls.Add(Me.cmbKindC)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.txtCheck)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txtBank)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Enabled = False
        Me.Panel2.ForeColor = System.Drawing.Color.Maroon
        Me.Panel2.Location = New System.Drawing.Point(3, 23)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(714, 54)
        Me.Panel2.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(392, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 20)
        Me.Label11.TabIndex = 68
        Me.Label11.Text = "تاریخ چک:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDateC
        '
        Me.txtDateC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateC.BackColor = System.Drawing.Color.FloralWhite
        Me.txtDateC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtDateC.Enabled = False
        Me.txtDateC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateC.Location = New System.Drawing.Point(264, 3)
        Me.txtDateC.Name = "txtDateC"
        Me.txtDateC.Size = New System.Drawing.Size(123, 21)
        Me.txtDateC.TabIndex = 69
        Me.txtDateC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbKindC
        '
        Me.cmbKindC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbKindC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKindC.FlatComboStyle = Component_Library.CustomComboBox.styles.Condal
        Me.cmbKindC.Items.AddRange(New Object() {"جاری", "وجه التضامن", "مودت", "پول تواندار و تأمین بانکی", "مقاطعه کاری-اوراق تسهیلات", "مقاطعه کاری-سپرده حسن انجام کار", "مقاطعه کاری و فروش اقساطی-صندوق ذخیره", "فروش اقساطی و اجاره به شرط تملیک و سپرده ها", "اوراق مشارکت و اسناد خزانه", "سایر"})
        Me.cmbKindC.Location = New System.Drawing.Point(8, 3)
        Me.cmbKindC.Name = "cmbKindC"
        Me.cmbKindC.Size = New System.Drawing.Size(145, 28)
        Me.cmbKindC.TabIndex = 66
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(158, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 20)
        Me.Label4.TabIndex = 67
        Me.Label4.Text = "نوع چک  :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(630, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 20)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "شماره چک:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCheck
        '
        Me.txtCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCheck.BackColor = System.Drawing.Color.FloralWhite
        Me.txtCheck.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtCheck.Enabled = False
        Me.txtCheck.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCheck.Location = New System.Drawing.Point(492, 3)
        Me.txtCheck.Name = "txtCheck"
        Me.txtCheck.Size = New System.Drawing.Size(133, 21)
        Me.txtCheck.TabIndex = 65
        Me.txtCheck.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(630, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 20)
        Me.Label7.TabIndex = 58
        Me.Label7.Text = "بانک  : "
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtBank
        '
        Me.txtBank.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBank.BackColor = System.Drawing.Color.FloralWhite
        Me.txtBank.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtBank.Enabled = False
        Me.txtBank.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBank.Location = New System.Drawing.Point(264, 29)
        Me.txtBank.Name = "txtBank"
        Me.txtBank.Size = New System.Drawing.Size(361, 21)
        Me.txtBank.TabIndex = 59
        Me.txtBank.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 473)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(736, 22)
        Me.StatusStrip1.TabIndex = 75
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(121, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        '
        'cbnEnteghal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(736, 495)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.grpRadif)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnSanad)
        Me.Controls.Add(Me.lblSpace)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.btnRowDel)
        Me.Controls.Add(Me.btnRowNew)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.grdNghdBnk)
        Me.Controls.Add(Me.grpTitle)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "xFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = My.MySettings.Default.xFont
        Me.ForeColor = System.Drawing.Color.Maroon
        Me.Location = New System.Drawing.Point(426, 408)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(744, 440)
        Me.Name = "cbnEnteghal"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShowInTaskbar = False
        Me.Text = "ثبت اطلاعات صندوق"
        Me.grpTitle.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grdNghdBnk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.grpRadif.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
