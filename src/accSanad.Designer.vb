Namespace الماس
Partial Class accSanad
    Inherits clsForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.grdSanad = New Component_Library.DataGridControl()
        Me.DataGridTableStyleControl1 = New Component_Library.DataGridTableStyleControl()
        Me.colRecordNumber = New Component_Library.DataGridTextBoxColumnControl()
        Me.colCode = New Component_Library.DataGridTextBoxColumnControl()
        Me.colShrh = New Component_Library.DataGridTextBoxColumnControl()
        Me.colBed = New Component_Library.DataGridTextBoxColumnControl()
        Me.colBes = New Component_Library.DataGridTextBoxColumnControl()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSanad = New Component_Library.MaskTextBox()
        Me.txtDate = New Component_Library.PopupComboBox()
        Me.lblBes = New System.Windows.Forms.Label()
        Me.lblBed = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnDelete = New Component_Library.MaskButton()
        Me.btnEdit = New Component_Library.MaskButton()
        Me.btnSave = New Component_Library.MaskButton()
        Me.cmdInsHdr = New System.Data.SqlClient.SqlCommand()
        Me.cmdInsITM = New System.Data.SqlClient.SqlCommand()
        Me.cmdEditHdr = New System.Data.SqlClient.SqlCommand()
        Me.cmdDelITM = New System.Data.SqlClient.SqlCommand()
        Me.sdaSelectITM = New System.Data.SqlClient.SqlDataAdapter()
        Me.SqlSelectCommand1 = New System.Data.SqlClient.SqlCommand()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.grpAcc = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblMandeAcc = New System.Windows.Forms.Label()
        Me.lblTitleTaf = New System.Windows.Forms.Label()
        Me.lblTitleMon = New System.Windows.Forms.Label()
        Me.lblTitleKol = New System.Windows.Forms.Label()
        Me.btnMandeAcc = New Component_Library.MaskButton()
        Me.grpSum = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grpRowInfo = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblCheck = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblKindName = New System.Windows.Forms.Label()
        Me.lblArz = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnEdtChk = New Component_Library.MaskButton()
        Me.btnDelChk = New Component_Library.MaskButton()
        Me.btnArz = New Component_Library.MaskButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblNo = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnPreview = New Component_Library.MaskButton()
        Me.btnNext = New Component_Library.MaskButton()
        Me.btnRowDel = New Component_Library.MaskButton()
        Me.btnRowNew = New Component_Library.MaskButton()
        Me.btnNew = New Component_Library.MaskButton()
        Me.cmdDelSanad = New System.Data.SqlClient.SqlCommand()
        Me.lblSpace1 = New System.Windows.Forms.Label()
        Me.cmdSetEditSanad = New System.Data.SqlClient.SqlCommand()
        Me.btnStatus = New Component_Library.MaskButton()
        Me.lblSpace = New System.Windows.Forms.Label()
        Me.lblTitle = New Component_Library.CustomLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnCopy = New Component_Library.MaskButton()
        Me.btnMove = New Component_Library.MaskButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tslDiff = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.grdSanad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAcc.SuspendLayout()
        Me.grpSum.SuspendLayout()
        Me.grpRowInfo.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdSanad
        '
        Me.grdSanad.AlternatingBackColor = System.Drawing.Color.OldLace
        Me.grdSanad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdSanad.BackColor = System.Drawing.Color.OldLace
        Me.grdSanad.BackgroundColor = System.Drawing.Color.LightGray
        Me.grdSanad.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.grdSanad.CaptionForeColor = System.Drawing.Color.White
        Me.grdSanad.CaptionText = "ریز اسناد"
        Me.grdSanad.ColumnResize = Component_Library.DataGridControl.ColumnMode.AllColumns
        Me.grdSanad.DataMember = ""
        Me.grdSanad.FlatMode = True
        Me.grdSanad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.grdSanad.GridLineColor = System.Drawing.Color.Tan
        Me.grdSanad.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.grdSanad.HeaderForeColor = System.Drawing.Color.White
        Me.grdSanad.Location = New System.Drawing.Point(7, 104)
        Me.grdSanad.MoveWithEnter = True
        Me.grdSanad.Name = "grdSanad"
        Me.grdSanad.RowHeaderWidth = 16
        Me.grdSanad.SchemeColor = Component_Library.DataGridControl.Scheme.Classic
        Me.grdSanad.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.grdSanad.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        Me.grdSanad.SetColumnSize = 0
        Me.grdSanad.Size = New System.Drawing.Size(712, 113)
        Me.grdSanad.TabIndex = 1
        Me.grdSanad.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyleControl1})
        Me.grdSanad.Tip = False
        '
        'DataGridTableStyleControl1
        '
        Me.DataGridTableStyleControl1.AllowSorting = False
        Me.DataGridTableStyleControl1.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.DataGridTableStyleControl1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridTableStyleControl1.DataGrid = Me.grdSanad
        Me.DataGridTableStyleControl1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.DataGridTableStyleControl1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colRecordNumber, Me.colCode, Me.colShrh, Me.colBed, Me.colBes})
        Me.DataGridTableStyleControl1.GridLineColor = System.Drawing.Color.Gainsboro
        Me.DataGridTableStyleControl1.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(168, Byte), Integer))
        Me.DataGridTableStyleControl1.HeaderForeColor = System.Drawing.Color.White
        Me.DataGridTableStyleControl1.LinkColor = System.Drawing.Color.Navy
        Me.DataGridTableStyleControl1.PreferredRowHeight = 24
        Me.DataGridTableStyleControl1.RowHeaderWidth = 16
        Me.DataGridTableStyleControl1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.RedWine
        Me.DataGridTableStyleControl1.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.DataGridTableStyleControl1.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        '
        'colRecordNumber
        '
        Me.colRecordNumber.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Word
        Me.colRecordNumber.DefaultValue = ""
        Me.colRecordNumber.Format = ""
        Me.colRecordNumber.FormatInfo = Nothing
        Me.colRecordNumber.HeaderText = "ردیف"
        Me.colRecordNumber.MappingName = "RowIndex"
        Me.colRecordNumber.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.None
        Me.colRecordNumber.MaxFixLength = 0
        Me.colRecordNumber.MaxFloatLength = 0
        Me.colRecordNumber.MaxLength = 32767
        Me.colRecordNumber.NullText = ""
        Me.colRecordNumber.ReadOnly = True
        Me.colRecordNumber.txt = ""
        Me.colRecordNumber.Width = 40
        '
        'colCode
        '
        Me.colCode.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Code
        Me.colCode.DefaultValue = ""
        Me.colCode.Format = ""
        Me.colCode.FormatInfo = Nothing
        Me.colCode.HeaderText = "کد حساب"
        ' Mended (with colShrh, colBed, colBes): the grid shows the line columns btnOK_Click saves (FN).
        Me.colCode.MappingName = "شماره_کدحساب"
        Me.colCode.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.AccCode
        Me.colCode.MaxFixLength = 0
        Me.colCode.MaxFloatLength = 0
        Me.colCode.MaxLength = 32767
        Me.colCode.NullText = ""
        Me.colCode.txt = ""
        Me.colCode.Width = 110
        '
        'colShrh
        '
        Me.colShrh.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Code
        Me.colShrh.DefaultValue = ""
        Me.colShrh.Format = ""
        Me.colShrh.FormatInfo = Nothing
        Me.colShrh.HeaderText = "شرح"
        Me.colShrh.MappingName = "X_Sharh"
        Me.colShrh.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.None
        Me.colShrh.MaxFixLength = 0
        Me.colShrh.MaxFloatLength = 0
        Me.colShrh.MaxLength = 250
        Me.colShrh.NullText = ""
        Me.colShrh.txt = ""
        Me.colShrh.Width = 150
        '
        'colBed
        '
        Me.colBed.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Word
        Me.colBed.DefaultValue = "0"
        Me.colBed.Format = ""
        Me.colBed.FormatInfo = Nothing
        Me.colBed.HeaderText = "بدهکار"
        Me.colBed.MappingName = "بدهکار_کل"
        Me.colBed.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.Number
        Me.colBed.MaxFixLength = 0
        Me.colBed.MaxFloatLength = 0
        Me.colBed.MaxLength = 19
        Me.colBed.NullText = "0"
        Me.colBed.txt = "0"
        Me.colBed.Width = 179
        '
        'colBes
        '
        Me.colBes.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Word
        Me.colBes.DefaultValue = "0"
        Me.colBes.Format = ""
        Me.colBes.FormatInfo = Nothing
        Me.colBes.HeaderText = "بستانکار"
        Me.colBes.MappingName = "بستانکار_کل"
        Me.colBes.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.Number
        Me.colBes.MaxFixLength = 0
        Me.colBes.MaxFloatLength = 0
        Me.colBes.MaxLength = 19
        Me.colBes.NullText = "0"
        Me.colBes.txt = "0"
        Me.colBes.Width = 179
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(614, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 20)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "شماره سند"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(406, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 20)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "تاریخ سند"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(57, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 20)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "شماره:"
        Me.Label2.Visible = False
        '
        'txtSanad
        '
        Me.txtSanad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSanad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSanad.FlatComboStyle = Component_Library.MaskTextBox.styles.Normal
        Me.txtSanad.Location = New System.Drawing.Point(519, 21)
        Me.txtSanad.MaskType = Component_Library.MaskTextBox.Type.Number
        Me.txtSanad.MaxFixLength = 0
        Me.txtSanad.MaxFloatLength = 0
        Me.txtSanad.MaxLength = 6
        Me.txtSanad.MaxValue = Nothing
        Me.txtSanad.MinValue = Nothing
        Me.txtSanad.MoveWithEnter = True
        Me.txtSanad.Name = "txtSanad"
        Me.txtSanad.Size = New System.Drawing.Size(57, 27)
        Me.txtSanad.TabIndex = 0
        '
        'txtDate
        '
        Me.txtDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDate.FlatComboStyle = Component_Library.PopupComboBox.styles.Normal
        Me.txtDate.Location = New System.Drawing.Point(292, 21)
        Me.txtDate.MaskType = Component_Library.MaskTextBox.Type.Date
        Me.txtDate.MaxLength = 32767
        Me.txtDate.MoveWithEnter = False
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ReadOnly = False
        Me.txtDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDate.Size = New System.Drawing.Size(105, 29)
        Me.txtDate.TabIndex = 1
        '
        'lblBes
        '
        Me.lblBes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBes.BackColor = System.Drawing.Color.LightGray
        Me.lblBes.Font = New System.Drawing.Font("B Nazanin", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblBes.ForeColor = System.Drawing.Color.Blue
        Me.lblBes.Location = New System.Drawing.Point(12, 25)
        Me.lblBes.Name = "lblBes"
        Me.lblBes.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBes.Size = New System.Drawing.Size(159, 23)
        Me.lblBes.TabIndex = 32
        Me.lblBes.Text = "0"
        Me.lblBes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBed
        '
        Me.lblBed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBed.BackColor = System.Drawing.Color.LightGray
        Me.lblBed.Font = New System.Drawing.Font("B Nazanin", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblBed.ForeColor = System.Drawing.Color.Blue
        Me.lblBed.Location = New System.Drawing.Point(217, 25)
        Me.lblBed.Name = "lblBed"
        Me.lblBed.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBed.Size = New System.Drawing.Size(150, 23)
        Me.lblBed.TabIndex = 31
        Me.lblBed.Text = "0"
        Me.lblBed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.LightGray
        Me.Label4.Font = New System.Drawing.Font("Traffic", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(370, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 11)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "مــانده"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.LightGray
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(8, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(400, 33)
        Me.Label3.TabIndex = 28
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDelete.Font = New System.Drawing.Font("Traffic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.Navy
        Me.btnDelete.Location = New System.Drawing.Point(513, 382)
        Me.btnDelete.MaskType = Component_Library.MaskButton.Type.None
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnDelete.SchemeColor = Component_Library.MaskButton.Scheme.None
        Me.btnDelete.Size = New System.Drawing.Size(93, 26)
        Me.btnDelete.TabIndex = 6
        Me.btnDelete.Text = "M حذف  "
        Me.ToolTip1.SetToolTip(Me.btnDelete, "حذف سند از پایگاه داده")
        Me.btnDelete.UseVisualStyleBackColor = False
        Me.btnDelete.Visible = False
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEdit.Font = New System.Drawing.Font("Traffic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnEdit.ForeColor = System.Drawing.Color.Navy
        Me.btnEdit.Location = New System.Drawing.Point(618, 382)
        Me.btnEdit.MaskType = Component_Library.MaskButton.Type.None
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnEdit.SchemeColor = Component_Library.MaskButton.Scheme.None
        Me.btnEdit.Size = New System.Drawing.Size(93, 27)
        Me.btnEdit.TabIndex = 4
        Me.btnEdit.Text = "E    ویرایش"
        Me.ToolTip1.SetToolTip(Me.btnEdit, "ویرایش اطلاعات سند")
        Me.btnEdit.UseVisualStyleBackColor = False
        Me.btnEdit.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSave.Font = New System.Drawing.Font("Traffic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.Navy
        Me.btnSave.Location = New System.Drawing.Point(617, 382)
        Me.btnSave.MaskType = Component_Library.MaskButton.Type.None
        Me.btnSave.Name = "btnSave"
        Me.btnSave.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSave.SchemeColor = Component_Library.MaskButton.Scheme.None
        Me.btnSave.Size = New System.Drawing.Size(94, 27)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "S  ذخیره اطلاعات"
        Me.ToolTip1.SetToolTip(Me.btnSave, "ثبت اطلاعات جدید در پایگاه داده")
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'cmdInsHdr
        '
        Me.cmdInsHdr.CommandText = "sp_InsHdrSanad"
        Me.cmdInsHdr.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdInsHdr.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("دسترسی_رکورد", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("شماره_گزارش", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("unitcode", System.Data.SqlDbType.VarChar, 10), New System.Data.SqlClient.SqlParameter("Status", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("شماره_سند", System.Data.SqlDbType.Int)})
        '
        'cmdInsITM
        '
        Me.cmdInsITM.CommandText = "sp_insertItem1"
        Me.cmdInsITM.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdInsITM.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("دسترسی_رکورد", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("شماره_گزارش", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("شماره_کدحساب", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("شماره_وابسته", System.Data.SqlDbType.VarChar, 8), New System.Data.SqlClient.SqlParameter("شرح", System.Data.SqlDbType.NVarChar, 250), New System.Data.SqlClient.SqlParameter("بدهکار_ارز", System.Data.SqlDbType.[Float], 4), New System.Data.SqlClient.SqlParameter("بستانکار_ارز", System.Data.SqlDbType.[Float], 4), New System.Data.SqlClient.SqlParameter("بدهکار_کل", System.Data.SqlDbType.[Float], 4), New System.Data.SqlClient.SqlParameter("بستانکار_کل", System.Data.SqlDbType.[Float], 4), New System.Data.SqlClient.SqlParameter("شرایط_سند", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("شماره_سند", System.Data.SqlDbType.Int)})
        '
        'cmdEditHdr
        '
        Me.cmdEditHdr.CommandText = "sp_EditHdr"
        Me.cmdEditHdr.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdEditHdr.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("دسترسی_ثبت_سند", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("شماره_گزارش", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("unitcode", System.Data.SqlDbType.[Char], 10), New System.Data.SqlClient.SqlParameter("شماره_سند", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("Status", System.Data.SqlDbType.Int)})
        '
        'cmdDelITM
        '
        Me.cmdDelITM.CommandText = "sp_DelItem"
        Me.cmdDelITM.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdDelITM.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("شماره_گزارش", System.Data.SqlDbType.Int)})
        '
        'sdaSelectITM
        '
        Me.sdaSelectITM.SelectCommand = Me.SqlSelectCommand1
        Me.sdaSelectITM.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "dtbItems", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("دسترسی_رکورد", "دسترسی_رکورد"), New System.Data.Common.DataColumnMapping("شماره_گزارش", "شماره_گزارش"), New System.Data.Common.DataColumnMapping("شماره_حساب", "شماره_حساب"), New System.Data.Common.DataColumnMapping("AccCode", "AccCode"), New System.Data.Common.DataColumnMapping("Bed", "Bed"), New System.Data.Common.DataColumnMapping("Bes", "Bes"), New System.Data.Common.DataColumnMapping("شرح", "شرح"), New System.Data.Common.DataColumnMapping("strActDesc", "strActDesc")})})
        '
        'SqlSelectCommand1
        '
        Me.SqlSelectCommand1.CommandText = "sp_getSanadMovaghat"
        Me.SqlSelectCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlSelectCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("شماره_گزارش", System.Data.SqlDbType.Int, 4, "شماره_گزارش")})
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Traffic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(214, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 14)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "کد کل:"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Traffic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(214, 84)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 14)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "کد تفصیلی:"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Traffic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(214, 53)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 14)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "کد معین:"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Traffic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(209, 116)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(76, 14)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "ارجاع به حساب:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'grpAcc
        '
        Me.grpAcc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAcc.Controls.Add(Me.Label15)
        Me.grpAcc.Controls.Add(Me.lblMandeAcc)
        Me.grpAcc.Controls.Add(Me.lblTitleTaf)
        Me.grpAcc.Controls.Add(Me.lblTitleMon)
        Me.grpAcc.Controls.Add(Me.lblTitleKol)
        Me.grpAcc.Controls.Add(Me.btnMandeAcc)
        Me.grpAcc.Controls.Add(Me.Label7)
        Me.grpAcc.Controls.Add(Me.Label8)
        Me.grpAcc.Controls.Add(Me.Label9)
        Me.grpAcc.Controls.Add(Me.Label10)
        Me.grpAcc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grpAcc.Location = New System.Drawing.Point(432, 220)
        Me.grpAcc.Name = "grpAcc"
        Me.grpAcc.Size = New System.Drawing.Size(287, 153)
        Me.grpAcc.TabIndex = 3
        Me.grpAcc.TabStop = False
        Me.grpAcc.Text = " حساب جاری  "
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.Font = New System.Drawing.Font("Traffic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(225, 131)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 16)
        Me.Label15.TabIndex = 48
        Me.Label15.Text = "مانده:"
        '
        'lblMandeAcc
        '
        Me.lblMandeAcc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMandeAcc.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblMandeAcc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMandeAcc.Font = New System.Drawing.Font("B Nazanin", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblMandeAcc.ForeColor = System.Drawing.Color.LimeGreen
        Me.lblMandeAcc.Location = New System.Drawing.Point(8, 115)
        Me.lblMandeAcc.Name = "lblMandeAcc"
        Me.lblMandeAcc.Size = New System.Drawing.Size(175, 25)
        Me.lblMandeAcc.TabIndex = 0
        Me.lblMandeAcc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitleTaf
        '
        Me.lblTitleTaf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitleTaf.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTitleTaf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTitleTaf.Font = New System.Drawing.Font("B Nazanin", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblTitleTaf.ForeColor = System.Drawing.Color.Purple
        Me.lblTitleTaf.Location = New System.Drawing.Point(8, 81)
        Me.lblTitleTaf.Name = "lblTitleTaf"
        Me.lblTitleTaf.Size = New System.Drawing.Size(202, 21)
        Me.lblTitleTaf.TabIndex = 47
        Me.lblTitleTaf.Text = "TAF . . . .  . . .  ."
        Me.lblTitleTaf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitleMon
        '
        Me.lblTitleMon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitleMon.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTitleMon.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTitleMon.Font = New System.Drawing.Font("B Nazanin", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblTitleMon.ForeColor = System.Drawing.Color.Purple
        Me.lblTitleMon.Location = New System.Drawing.Point(8, 50)
        Me.lblTitleMon.Name = "lblTitleMon"
        Me.lblTitleMon.Size = New System.Drawing.Size(202, 21)
        Me.lblTitleMon.TabIndex = 46
        Me.lblTitleMon.Text = "MON . . .  . . . .  ."
        Me.lblTitleMon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitleKol
        '
        Me.lblTitleKol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitleKol.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTitleKol.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTitleKol.Font = New System.Drawing.Font("B Nazanin", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblTitleKol.ForeColor = System.Drawing.Color.Purple
        Me.lblTitleKol.Location = New System.Drawing.Point(8, 19)
        Me.lblTitleKol.Name = "lblTitleKol"
        Me.lblTitleKol.Size = New System.Drawing.Size(202, 21)
        Me.lblTitleKol.TabIndex = 45
        Me.lblTitleKol.Text = "KOL .  . . . . . . . . .  ."
        Me.lblTitleKol.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnMandeAcc
        '
        Me.btnMandeAcc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMandeAcc.Font = New System.Drawing.Font("Traffic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnMandeAcc.Location = New System.Drawing.Point(185, 113)
        Me.btnMandeAcc.MaskType = Component_Library.MaskButton.Type.None
        Me.btnMandeAcc.Name = "btnMandeAcc"
        Me.btnMandeAcc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnMandeAcc.SchemeColor = Component_Library.MaskButton.Scheme.None
        Me.btnMandeAcc.Size = New System.Drawing.Size(25, 21)
        Me.btnMandeAcc.TabIndex = 0
        Me.btnMandeAcc.Text = "...."
        Me.ToolTip1.SetToolTip(Me.btnMandeAcc, "حساب بین شرکتی")
        '
        'grpSum
        '
        Me.grpSum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpSum.Controls.Add(Me.Label5)
        Me.grpSum.Controls.Add(Me.lblBes)
        Me.grpSum.Controls.Add(Me.lblBed)
        Me.grpSum.Controls.Add(Me.Label4)
        Me.grpSum.Controls.Add(Me.Label3)
        Me.grpSum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grpSum.Location = New System.Drawing.Point(8, 221)
        Me.grpSum.Name = "grpSum"
        Me.grpSum.Size = New System.Drawing.Size(416, 59)
        Me.grpSum.TabIndex = 45
        Me.grpSum.TabStop = False
        Me.grpSum.Text = " اﺧﻼﺻﻪ ﻣﺎﻟﯽ  U S D "
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.LightGray
        Me.Label5.Font = New System.Drawing.Font("Traffic", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(173, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 11)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "ﺑﺴﺘﺎﻧﮑﺎر"
        '
        'grpRowInfo
        '
        Me.grpRowInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpRowInfo.Controls.Add(Me.Label16)
        Me.grpRowInfo.Controls.Add(Me.lblCheck)
        Me.grpRowInfo.Controls.Add(Me.Label14)
        Me.grpRowInfo.Controls.Add(Me.lblKindName)
        Me.grpRowInfo.Controls.Add(Me.lblArz)
        Me.grpRowInfo.Controls.Add(Me.Label13)
        Me.grpRowInfo.Controls.Add(Me.btnEdtChk)
        Me.grpRowInfo.Controls.Add(Me.btnDelChk)
        Me.grpRowInfo.Controls.Add(Me.btnArz)
        Me.grpRowInfo.Controls.Add(Me.Label12)
        Me.grpRowInfo.Font = New System.Drawing.Font("B Nazanin", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.grpRowInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grpRowInfo.Location = New System.Drawing.Point(8, 286)
        Me.grpRowInfo.Name = "grpRowInfo"
        Me.grpRowInfo.Size = New System.Drawing.Size(416, 87)
        Me.grpRowInfo.TabIndex = 4
        Me.grpRowInfo.TabStop = False
        Me.grpRowInfo.Text = "  اطلاعات تکمیلی "
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.Font = New System.Drawing.Font("Traffic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(351, 68)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(37, 16)
        Me.Label16.TabIndex = 52
        Me.Label16.Text = "شرح:"
        '
        'lblCheck
        '
        Me.lblCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCheck.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCheck.Font = New System.Drawing.Font("B Nazanin", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblCheck.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblCheck.Location = New System.Drawing.Point(62, 53)
        Me.lblCheck.Name = "lblCheck"
        Me.lblCheck.Size = New System.Drawing.Size(272, 23)
        Me.lblCheck.TabIndex = 1
        Me.lblCheck.Text = ". . . . . . . . . . . . . . . . . . . . ."
        Me.lblCheck.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.Font = New System.Drawing.Font("Traffic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(328, 51)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(81, 16)
        Me.Label14.TabIndex = 51
        Me.Label14.Text = "نوع چک:"
        '
        'lblKindName
        '
        Me.lblKindName.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKindName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKindName.Font = New System.Drawing.Font("B Nazanin", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblKindName.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblKindName.Location = New System.Drawing.Point(212, 20)
        Me.lblKindName.Name = "lblKindName"
        Me.lblKindName.Size = New System.Drawing.Size(122, 21)
        Me.lblKindName.TabIndex = 0
        Me.lblKindName.Text = ". . . . . . . . . ."
        Me.lblKindName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblArz
        '
        Me.lblArz.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblArz.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblArz.Font = New System.Drawing.Font("Traffic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArz.ForeColor = System.Drawing.Color.Coral
        Me.lblArz.Location = New System.Drawing.Point(37, 20)
        Me.lblArz.Name = "lblArz"
        Me.lblArz.Size = New System.Drawing.Size(114, 21)
        Me.lblArz.TabIndex = 2
        Me.lblArz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Traffic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(153, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(57, 14)
        Me.Label13.TabIndex = 50
        Me.Label13.Text = "نوع ارز:"
        '
        'btnEdtChk
        '
        Me.btnEdtChk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdtChk.BackColor = System.Drawing.SystemColors.Control
        Me.btnEdtChk.Font = New System.Drawing.Font("Traffic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnEdtChk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.btnEdtChk.Location = New System.Drawing.Point(35, 53)
        Me.btnEdtChk.MaskType = Component_Library.MaskButton.Type.None
        Me.btnEdtChk.Name = "btnEdtChk"
        Me.btnEdtChk.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnEdtChk.SchemeColor = Component_Library.MaskButton.Scheme.None
        Me.btnEdtChk.Size = New System.Drawing.Size(25, 21)
        Me.btnEdtChk.TabIndex = 1
        Me.btnEdtChk.Text = "...."
        Me.ToolTip1.SetToolTip(Me.btnEdtChk, "ارجاع چک در دفتر چک")
        Me.btnEdtChk.UseVisualStyleBackColor = False
        '
        'btnDelChk
        '
        Me.btnDelChk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelChk.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelChk.Font = New System.Drawing.Font("Traffic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnDelChk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.btnDelChk.Location = New System.Drawing.Point(8, 53)
        Me.btnDelChk.MaskType = Component_Library.MaskButton.Type.None
        Me.btnDelChk.Name = "btnDelChk"
        Me.btnDelChk.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnDelChk.SchemeColor = Component_Library.MaskButton.Scheme.None
        Me.btnDelChk.Size = New System.Drawing.Size(25, 21)
        Me.btnDelChk.TabIndex = 2
        Me.btnDelChk.Text = "...."
        Me.ToolTip1.SetToolTip(Me.btnDelChk, "حذف چک از سند")
        Me.btnDelChk.UseVisualStyleBackColor = False
        '
        'btnArz
        '
        Me.btnArz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnArz.BackColor = System.Drawing.SystemColors.Control
        Me.btnArz.Font = New System.Drawing.Font("Traffic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnArz.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.btnArz.Location = New System.Drawing.Point(8, 20)
        Me.btnArz.MaskType = Component_Library.MaskButton.Type.None
        Me.btnArz.Name = "btnArz"
        Me.btnArz.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnArz.SchemeColor = Component_Library.MaskButton.Scheme.None
        Me.btnArz.Size = New System.Drawing.Size(25, 21)
        Me.btnArz.TabIndex = 0
        Me.btnArz.Text = "...."
        Me.ToolTip1.SetToolTip(Me.btnArz, "انتخاب ارزهای مجاز")
        Me.btnArz.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Traffic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(332, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(78, 14)
        Me.Label12.TabIndex = 49
        Me.Label12.Text = "عنوان اضافی:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(188, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 20)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = "وضعیت:"
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Font = New System.Drawing.Font("B Nazanin", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.lblStatus.Location = New System.Drawing.Point(118, 21)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(64, 21)
        Me.lblStatus.TabIndex = 50
        Me.lblStatus.Text = "غیر ثبتی"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo
        '
        Me.lblNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNo.Location = New System.Drawing.Point(6, 21)
        Me.lblNo.Name = "lblNo"
        Me.lblNo.Size = New System.Drawing.Size(49, 21)
        Me.lblNo.TabIndex = 51
        Me.lblNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNo.Visible = False
        '
        'btnPreview
        '
        Me.btnPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPreview.Location = New System.Drawing.Point(578, 21)
        Me.btnPreview.MaskType = Component_Library.MaskButton.Type.None
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.SchemeColor = Component_Library.MaskButton.Scheme.None
        Me.btnPreview.Size = New System.Drawing.Size(32, 22)
        Me.btnPreview.TabIndex = 53
        Me.btnPreview.TabStop = False
        Me.btnPreview.Text = "3"
        Me.ToolTip1.SetToolTip(Me.btnPreview, "رکورد قبلی")
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNext.Location = New System.Drawing.Point(485, 21)
        Me.btnNext.MaskType = Component_Library.MaskButton.Type.None
        Me.btnNext.Name = "btnNext"
        Me.btnNext.SchemeColor = Component_Library.MaskButton.Scheme.None
        Me.btnNext.Size = New System.Drawing.Size(32, 22)
        Me.btnNext.TabIndex = 54
        Me.btnNext.TabStop = False
        Me.btnNext.Text = "4"
        Me.ToolTip1.SetToolTip(Me.btnNext, "رکورد بعدی")
        '
        'btnRowDel
        '
        Me.btnRowDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRowDel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnRowDel.Font = New System.Drawing.Font("Traffic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnRowDel.ForeColor = System.Drawing.Color.Navy
        Me.btnRowDel.Location = New System.Drawing.Point(417, 382)
        Me.btnRowDel.MaskType = Component_Library.MaskButton.Type.None
        Me.btnRowDel.Name = "btnRowDel"
        Me.btnRowDel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnRowDel.SchemeColor = Component_Library.MaskButton.Scheme.None
        Me.btnRowDel.Size = New System.Drawing.Size(93, 26)
        Me.btnRowDel.TabIndex = 7
        Me.btnRowDel.Text = "d   ﺣﺬف رﯾﺰ"
        Me.ToolTip1.SetToolTip(Me.btnRowDel, "حذف سند از پایگاه داده")
        Me.btnRowDel.UseVisualStyleBackColor = False
        '
        'btnRowNew
        '
        Me.btnRowNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRowNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnRowNew.Font = New System.Drawing.Font("Traffic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnRowNew.ForeColor = System.Drawing.Color.Navy
        Me.btnRowNew.Location = New System.Drawing.Point(513, 382)
        Me.btnRowNew.MaskType = Component_Library.MaskButton.Type.None
        Me.btnRowNew.Name = "btnRowNew"
        Me.btnRowNew.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnRowNew.SchemeColor = Component_Library.MaskButton.Scheme.None
        Me.btnRowNew.Size = New System.Drawing.Size(93, 27)
        Me.btnRowNew.TabIndex = 6
        Me.btnRowNew.Text = "N   ﺛﺒﺖ ﺟﺪﯾﺪ"
        Me.ToolTip1.SetToolTip(Me.btnRowNew, "ثبت سطر جدید در پایگاه داده")
        Me.btnRowNew.UseVisualStyleBackColor = False
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNew.Font = New System.Drawing.Font("Traffic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnNew.ForeColor = System.Drawing.Color.Navy
        Me.btnNew.Location = New System.Drawing.Point(416, 381)
        Me.btnNew.MaskType = Component_Library.MaskButton.Type.None
        Me.btnNew.Name = "btnNew"
        Me.btnNew.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnNew.SchemeColor = Component_Library.MaskButton.Scheme.None
        Me.btnNew.Size = New System.Drawing.Size(93, 28)
        Me.btnNew.TabIndex = 8
        Me.btnNew.Text = "Z    سند جدید"
        Me.ToolTip1.SetToolTip(Me.btnNew, "ثبت سطر جدید در پایگاه داده")
        Me.btnNew.UseVisualStyleBackColor = False
        Me.btnNew.Visible = False
        '
        'cmdDelSanad
        '
        Me.cmdDelSanad.CommandText = "sp_DelSanad"
        Me.cmdDelSanad.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdDelSanad.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("دسترسی_رکورد", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("شماره_گزارش", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("unitcode", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("Status", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("شماره_سند", System.Data.SqlDbType.Int, 4)})
        '
        'lblSpace1
        '
        Me.lblSpace1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpace1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpace1.Location = New System.Drawing.Point(611, 383)
        Me.lblSpace1.Name = "lblSpace1"
        Me.lblSpace1.Size = New System.Drawing.Size(2, 26)
        Me.lblSpace1.TabIndex = 5
        '
        'cmdSetEditSanad
        '
        Me.cmdSetEditSanad.CommandText = "sp_SetEditSanad"
        Me.cmdSetEditSanad.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdSetEditSanad.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("دسترسی_رکورد", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("شماره_گزارش", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("شماره_سند", System.Data.SqlDbType.Int, 4)})
        '
        'btnStatus
        '
        Me.btnStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnStatus.Font = New System.Drawing.Font("Traffic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnStatus.ForeColor = System.Drawing.Color.Navy
        Me.btnStatus.Location = New System.Drawing.Point(272, 383)
        Me.btnStatus.MaskType = Component_Library.MaskButton.Type.None
        Me.btnStatus.Name = "btnStatus"
        Me.btnStatus.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnStatus.SchemeColor = Component_Library.MaskButton.Scheme.None
        Me.btnStatus.Size = New System.Drawing.Size(131, 25)
        Me.btnStatus.TabIndex = 9
        Me.btnStatus.Text = "S - ﺗﻐﯿﯿﺮ وﺿﻌﯿﺖ ﺳﻨﺪ"
        Me.btnStatus.UseVisualStyleBackColor = False
        Me.btnStatus.Visible = False
        '
        'lblSpace
        '
        Me.lblSpace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpace.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpace.Location = New System.Drawing.Point(409, 384)
        Me.lblSpace.Name = "lblSpace"
        Me.lblSpace.Size = New System.Drawing.Size(2, 26)
        Me.lblSpace.TabIndex = 56
        Me.lblSpace.Visible = False
        '
        'lblTitle
        '
        Me.lblTitle.Color1 = System.Drawing.Color.Transparent
        Me.lblTitle.Color2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Effect", My.MySettings.Default, "tEffect3D", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "tFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Shadow", My.MySettings.Default, "tShadow", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Effect = Component_Library.CustomLabel.Effect3D.Ghost
        Me.lblTitle.Font = My.MySettings.Default.tFont
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.LinearGradient = Component_Library.CustomLabel.LinearGradients.BottomTop
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTitle.Shadow = System.Drawing.Color.DimGray
        Me.lblTitle.Size = My.MySettings.Default.tSize
        Me.lblTitle.TabIndex = 72
        Me.lblTitle.Text = "اسناد حسابداری"
        Me.lblTitle.TextAlign = My.MySettings.Default.tAlign
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtDate)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.btnNext)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.btnPreview)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lblStatus)
        Me.GroupBox1.Controls.Add(Me.txtSanad)
        Me.GroupBox1.Controls.Add(Me.lblNo)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 42)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(711, 55)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'btnCopy
        '
        Me.btnCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCopy.Font = New System.Drawing.Font("Traffic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnCopy.ForeColor = System.Drawing.Color.Navy
        Me.btnCopy.Location = New System.Drawing.Point(11, 383)
        Me.btnCopy.MaskType = Component_Library.MaskButton.Type.None
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnCopy.SchemeColor = Component_Library.MaskButton.Scheme.None
        Me.btnCopy.Size = New System.Drawing.Size(104, 25)
        Me.btnCopy.TabIndex = 73
        Me.btnCopy.Text = "رونوشت سند"
        Me.btnCopy.UseVisualStyleBackColor = False
        Me.btnCopy.Visible = False
        '
        'btnMove
        '
        Me.btnMove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMove.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMove.Font = New System.Drawing.Font("Traffic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnMove.ForeColor = System.Drawing.Color.Navy
        Me.btnMove.Location = New System.Drawing.Point(121, 384)
        Me.btnMove.MaskType = Component_Library.MaskButton.Type.None
        Me.btnMove.Name = "btnMove"
        Me.btnMove.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnMove.SchemeColor = Component_Library.MaskButton.Scheme.None
        Me.btnMove.Size = New System.Drawing.Size(104, 25)
        Me.btnMove.TabIndex = 74
        Me.btnMove.Text = "انتقال سند جاری"
        Me.btnMove.UseVisualStyleBackColor = False
        Me.btnMove.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("B Nazanin", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.tslDiff})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 413)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusStrip1.Size = New System.Drawing.Size(727, 32)
        Me.StatusStrip1.TabIndex = 75
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("B Nazanin", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(60, 27)
        Me.ToolStripStatusLabel1.Text = "مقدار تفاوت"
        '
        'tslDiff
        '
        Me.tslDiff.Font = New System.Drawing.Font("Traffic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslDiff.ForeColor = System.Drawing.Color.Firebrick
        Me.tslDiff.Name = "tslDiff"
        Me.tslDiff.Size = New System.Drawing.Size(0, 27)
        '
        'accSanad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(727, 445)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnMove)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.lblSpace)
        Me.Controls.Add(Me.btnStatus)
        Me.Controls.Add(Me.lblSpace1)
        Me.Controls.Add(Me.btnRowDel)
        Me.Controls.Add(Me.btnRowNew)
        Me.Controls.Add(Me.grpRowInfo)
        Me.Controls.Add(Me.grpSum)
        Me.Controls.Add(Me.grpAcc)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.grdSanad)
        Me.Controls.Add(Me.GroupBox1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "xFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = My.MySettings.Default.xFont
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(704, 472)
        Me.Name = "accSanad"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "ورود اسناد حسابداری"
        CType(Me.grdSanad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAcc.ResumeLayout(False)
        Me.grpAcc.PerformLayout()
        Me.grpSum.ResumeLayout(False)
        Me.grpSum.PerformLayout()
        Me.grpRowInfo.ResumeLayout(False)
        Me.grpRowInfo.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
