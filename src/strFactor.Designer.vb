Namespace الماس
Partial Class strFactor
    Inherits clsForm


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Label15 = New System.Windows.Forms.Label
        Me.grpSum = New System.Windows.Forms.GroupBox
        Me.lblMaliat = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblAvarez = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblMabKol = New System.Windows.Forms.Label
        Me.lblKosorat = New System.Windows.Forms.Label
        Me.btnKosorat = New Component_Library.MaskButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnEzafat = New Component_Library.MaskButton
        Me.lblEzafat = New System.Windows.Forms.Label
        Me.lblSumKhales = New System.Windows.Forms.Label
        Me.lblMab = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblNaghd = New System.Windows.Forms.Label
        Me.chkNaghd = New System.Windows.Forms.CheckBox
        Me.grpTitle = New System.Windows.Forms.GroupBox
        Me.txtDriver = New Component_Library.MaskTextBox
        Me.lblDriver = New System.Windows.Forms.Label
        Me.txtDateTahvil = New Component_Library.PopupComboBox
        Me.txtDP = New Component_Library.PopupComboBox
        Me.btnNext = New Component_Library.MaskButton
        Me.btnPreview = New Component_Library.MaskButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlAcc2 = New System.Windows.Forms.Panel
        Me.pnl3 = New System.Windows.Forms.Panel
        Me.lblchek = New System.Windows.Forms.Label
        Me.lblMande = New System.Windows.Forms.Label
        Me.txtMande = New System.Windows.Forms.Label
        Me.pnl2 = New System.Windows.Forms.Panel
        Me.txtPorsantMab = New System.Windows.Forms.Label
        Me.txtEtebar = New System.Windows.Forms.Label
        Me.lblEtebar = New System.Windows.Forms.Label
        Me.lblPorsantMab = New System.Windows.Forms.Label
        Me.txtPorsant = New Component_Library.PopupComboBox
        Me.pnl1 = New System.Windows.Forms.Panel
        Me.txtPorsantName = New System.Windows.Forms.Label
        Me.txtAcc2 = New Component_Library.PopupComboBox
        Me.txtAccName2 = New System.Windows.Forms.Label
        Me.lblPorsant = New System.Windows.Forms.Label
        Me.lblAcc2 = New System.Windows.Forms.Label
        Me.txtSerial = New Component_Library.MaskTextBox
        Me.txtDate = New Component_Library.PopupComboBox
        Me.txtSanad = New System.Windows.Forms.Label
        Me.lblDP = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtMarkaz = New System.Windows.Forms.Label
        Me.txtAcc1 = New Component_Library.PopupComboBox
        Me.txtNo = New Component_Library.MaskTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtAccName1 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtChekMande = New System.Windows.Forms.Label
        Me.grpRadif = New System.Windows.Forms.GroupBox
        Me.lblDarsad = New System.Windows.Forms.Label
        Me.txtDarsad = New Component_Library.MaskTextBox
        Me.txtMabD = New Component_Library.MaskTextBox
        Me.pnlNaghd = New System.Windows.Forms.Panel
        Me.cmbModat = New Component_Library.CustomComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtDateModat = New Component_Library.PopupComboBox
        Me.lblArzSymbol = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtShrh = New Component_Library.MaskTextBox
        Me.cmdInsHdr = New System.Data.SqlClient.SqlCommand
        Me.cmdEditHdr = New System.Data.SqlClient.SqlCommand
        Me.cmdInsITM = New System.Data.SqlClient.SqlCommand
        Me.cmdDelITM = New System.Data.SqlClient.SqlCommand
        Me.cmdDelFactor = New System.Data.SqlClient.SqlCommand
        Me.cmdSetEditFactor = New System.Data.SqlClient.SqlCommand
        Me.lblSpace = New System.Windows.Forms.Label
        Me.grpKalaInfo = New System.Windows.Forms.GroupBox
        Me.pnlLastKharid = New System.Windows.Forms.Panel
        Me.txtLastdateKharid = New System.Windows.Forms.Label
        Me.lblLastdateKharid = New System.Windows.Forms.Label
        Me.txtLastKharid = New System.Windows.Forms.Label
        Me.lblLastKharid = New System.Windows.Forms.Label
        Me.pnlLastForosh = New System.Windows.Forms.Panel
        Me.txtLastdarsad = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtLastdateForosh = New System.Windows.Forms.Label
        Me.lblLastdateforosh = New System.Windows.Forms.Label
        Me.txtLastForosh = New System.Windows.Forms.Label
        Me.lblLastForosh = New System.Windows.Forms.Label
        Me.pnlMojodi = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtMojodi = New System.Windows.Forms.Label
        Me.lblMojodi = New System.Windows.Forms.Label
        Me.cmdExportSanad = New System.Data.SqlClient.SqlCommand
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tslTitleCnt = New System.Windows.Forms.ToolStripStatusLabel
        Me.tslCount = New System.Windows.Forms.ToolStripStatusLabel
        Me.tslTitleCnt2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tslCount2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tslTitleVazn = New System.Windows.Forms.ToolStripStatusLabel
        Me.tslVazn = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripUser = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripNumberRadif = New System.Windows.Forms.ToolStripStatusLabel
        Me.chkDarsad = New System.Windows.Forms.CheckBox
        Me.chkMaliatAvarez = New System.Windows.Forms.CheckBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BtnChangePrice = New Component_Library.MaskButton
        Me.btnSMS = New Component_Library.MaskButton
        Me.btnSood = New Component_Library.MaskButton
        Me.grdFactor = New Component_Library.DataGridControl
        Me.DataGridTableStyleControl1 = New Component_Library.DataGridTableStyleControl
        Me.colRecordNumber = New Component_Library.DataGridTextBoxColumnControl
        Me.colKala = New Component_Library.DataGridTextBoxColumnControl
        Me.colName = New Component_Library.DataGridTextBoxColumnControl
        Me.colVahed = New Component_Library.DataGridTextBoxColumnControl
        Me.colNum = New Component_Library.DataGridTextBoxColumnControl
        Me.colMab = New Component_Library.DataGridTextBoxColumnControl
        Me.colSum = New Component_Library.DataGridTextBoxColumnControl
        Me.DataGridTableStyleControl2 = New Component_Library.DataGridTableStyleControl
        Me.colNumKoli = New Component_Library.DataGridTextBoxColumnControl
        Me.colT2Baste = New Component_Library.DataGridTextBoxColumnControl
        Me.DataGridTableStyleControl3 = New Component_Library.DataGridTableStyleControl
        Me.colTolAbzar = New Component_Library.DataGridTextBoxColumnControl
        Me.colTol = New Component_Library.DataGridTextBoxColumnControl
        Me.colArze = New Component_Library.DataGridTextBoxColumnControl
        Me.colTdad = New Component_Library.DataGridTextBoxColumnControl
        Me.lblTitle = New Component_Library.CustomLabel
        Me.btnNew = New Component_Library.MaskButton
        Me.btnSanad = New Component_Library.MaskButton
        Me.btnRowDel = New Component_Library.MaskButton
        Me.btnRowNew = New Component_Library.MaskButton
        Me.btnDelete = New Component_Library.MaskButton
        Me.btnEdit = New Component_Library.MaskButton
        Me.btnSave = New Component_Library.MaskButton
        Me.btnConvert = New Component_Library.MaskButton
        Me.PCPos = New Component_Library.MaskButton
        Me.grpSum.SuspendLayout()
        Me.grpTitle.SuspendLayout()
        Me.pnlAcc2.SuspendLayout()
        Me.pnl3.SuspendLayout()
        Me.pnl2.SuspendLayout()
        Me.pnl1.SuspendLayout()
        Me.grpRadif.SuspendLayout()
        Me.pnlNaghd.SuspendLayout()
        Me.grpKalaInfo.SuspendLayout()
        Me.pnlLastKharid.SuspendLayout()
        Me.pnlLastForosh.SuspendLayout()
        Me.pnlMojodi.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.grdFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Visible = True
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Location = New System.Drawing.Point(876, 492)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(2, 28)
        Me.Label15.TabIndex = 6
        '
        'grpSum
        '
        Me.grpSum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpSum.Controls.Add(Me.lblMaliat)
        Me.grpSum.Controls.Add(Me.Label17)
        Me.grpSum.Controls.Add(Me.lblAvarez)
        Me.grpSum.Controls.Add(Me.Label14)
        Me.grpSum.Controls.Add(Me.lblMabKol)
        Me.grpSum.Controls.Add(Me.lblKosorat)
        Me.grpSum.Controls.Add(Me.btnKosorat)
        Me.grpSum.Controls.Add(Me.Label1)
        Me.grpSum.Controls.Add(Me.btnEzafat)
        Me.grpSum.Controls.Add(Me.lblEzafat)
        Me.grpSum.Controls.Add(Me.lblSumKhales)
        Me.grpSum.Controls.Add(Me.lblMab)
        Me.grpSum.Controls.Add(Me.Label5)
        Me.grpSum.Controls.Add(Me.Label4)
        Me.grpSum.Controls.Add(Me.Label3)
        Me.grpSum.ForeColor = System.Drawing.Color.ForestGreen
        Me.grpSum.Location = New System.Drawing.Point(5, 320)
        Me.grpSum.Name = "grpSum"
        Me.grpSum.Size = New System.Drawing.Size(240, 169)
        Me.grpSum.TabIndex = 4
        Me.grpSum.TabStop = False
        Me.grpSum.Text = "بررسی جمع"
        '
        'lblMaliat
        '
        Me.lblMaliat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMaliat.BackColor = System.Drawing.Color.LightGray
        Me.lblMaliat.Font = New System.Drawing.Font("B Koodak", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblMaliat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblMaliat.Location = New System.Drawing.Point(12, 113)
        Me.lblMaliat.Name = "lblMaliat"
        Me.lblMaliat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblMaliat.Size = New System.Drawing.Size(142, 18)
        Me.lblMaliat.TabIndex = 41
        Me.lblMaliat.Text = "0"
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.LightGray
        Me.Label17.Font = New System.Drawing.Font("B Koodak", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(152, 119)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(79, 11)
        Me.Label17.TabIndex = 40
        Me.Label17.Text = "مالیات بعلاوه"
        '
        'lblAvarez
        '
        Me.lblAvarez.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAvarez.BackColor = System.Drawing.Color.LightGray
        Me.lblAvarez.Font = New System.Drawing.Font("B Koodak", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblAvarez.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblAvarez.Location = New System.Drawing.Point(12, 92)
        Me.lblAvarez.Name = "lblAvarez"
        Me.lblAvarez.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAvarez.Size = New System.Drawing.Size(142, 18)
        Me.lblAvarez.TabIndex = 39
        Me.lblAvarez.Text = "0"
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.LightGray
        Me.Label14.Font = New System.Drawing.Font("B Koodak", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(152, 99)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(79, 11)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "اعمال عوارض"
        '
        'lblMabKol
        '
        Me.lblMabKol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMabKol.BackColor = System.Drawing.Color.LightGray
        Me.lblMabKol.Font = New System.Drawing.Font("B Koodak", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblMabKol.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblMabKol.Location = New System.Drawing.Point(7, 130)
        Me.lblMabKol.Name = "lblMabKol"
        Me.lblMabKol.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblMabKol.Size = New System.Drawing.Size(146, 24)
        Me.lblMabKol.TabIndex = 37
        Me.lblMabKol.Text = "0"
        '
        'lblKosorat
        '
        Me.lblKosorat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblKosorat.BackColor = System.Drawing.Color.LightGray
        Me.lblKosorat.Font = New System.Drawing.Font("B Koodak", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblKosorat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblKosorat.Location = New System.Drawing.Point(11, 68)
        Me.lblKosorat.Name = "lblKosorat"
        Me.lblKosorat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblKosorat.Size = New System.Drawing.Size(142, 17)
        Me.lblKosorat.TabIndex = 36
        Me.lblKosorat.Text = "0"
        '
        'btnKosorat
        '
        Me.btnKosorat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnKosorat.BackColor = System.Drawing.SystemColors.Control
        Me.btnKosorat.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.btnKosorat.Location = New System.Drawing.Point(154, 68)
        Me.btnKosorat.MaskType = Component_Library.MaskButton.Type.StandardButtons
        Me.btnKosorat.Name = "btnKosorat"
        Me.btnKosorat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnKosorat.SchemeColor = Component_Library.MaskButton.Scheme.White
        Me.btnKosorat.Size = New System.Drawing.Size(24, 22)
        Me.btnKosorat.TabIndex = 1
        Me.btnKosorat.Text = "gfjk"
        Me.btnKosorat.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip1.SetToolTip(Me.btnKosorat, "برداشتن کنترل را فشار دهید")
        Me.btnKosorat.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.LightGray
        Me.Label1.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(180, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(52, 14)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "کسورات"
        '
        'btnEzafat
        '
        Me.btnEzafat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEzafat.BackColor = System.Drawing.SystemColors.Control
        Me.btnEzafat.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.btnEzafat.Location = New System.Drawing.Point(154, 42)
        Me.btnEzafat.MaskType = Component_Library.MaskButton.Type.StandardButtons
        Me.btnEzafat.Name = "btnEzafat"
        Me.btnEzafat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnEzafat.SchemeColor = Component_Library.MaskButton.Scheme.White
        Me.btnEzafat.Size = New System.Drawing.Size(24, 22)
        Me.btnEzafat.TabIndex = 0
        Me.btnEzafat.Text = "gfjk"
        Me.btnEzafat.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip1.SetToolTip(Me.btnEzafat, "برداشتن کنترل را فشار دهید")
        Me.btnEzafat.UseVisualStyleBackColor = False
        '
        'lblEzafat
        '
        Me.lblEzafat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEzafat.BackColor = System.Drawing.Color.LightGray
        Me.lblEzafat.Font = New System.Drawing.Font("B Koodak", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblEzafat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblEzafat.Location = New System.Drawing.Point(11, 45)
        Me.lblEzafat.Name = "lblEzafat"
        Me.lblEzafat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblEzafat.Size = New System.Drawing.Size(142, 17)
        Me.lblEzafat.TabIndex = 35
        Me.lblEzafat.Text = "0"
        '
        'lblSumKhales
        '
        Me.lblSumKhales.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSumKhales.AutoSize = True
        Me.lblSumKhales.BackColor = System.Drawing.Color.LightGray
        Me.lblSumKhales.Font = New System.Drawing.Font("B Koodak", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSumKhales.ForeColor = System.Drawing.Color.Black
        Me.lblSumKhales.Location = New System.Drawing.Point(156, 139)
        Me.lblSumKhales.Name = "lblSumKhales"
        Me.lblSumKhales.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSumKhales.Size = New System.Drawing.Size(76, 13)
        Me.lblSumKhales.TabIndex = 34
        Me.lblSumKhales.Text = "مبلغ خالص:"
        '
        'lblMab
        '
        Me.lblMab.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMab.BackColor = System.Drawing.Color.LightGray
        Me.lblMab.Font = New System.Drawing.Font("B Koodak", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblMab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblMab.Location = New System.Drawing.Point(6, 20)
        Me.lblMab.Name = "lblMab"
        Me.lblMab.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblMab.Size = New System.Drawing.Size(151, 18)
        Me.lblMab.TabIndex = 32
        Me.lblMab.Text = "0"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.LightGray
        Me.Label5.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(158, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 14)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "جمع مبلغ:"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.LightGray
        Me.Label4.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(186, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(46, 14)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "اضافات"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.LightGray
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(6, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(229, 143)
        Me.Label3.TabIndex = 28
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(934, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 20)
        Me.Label9.TabIndex = 50
        Me.Label9.Text = "کالا"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(653, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 20)
        Me.Label10.TabIndex = 48
        Me.Label10.Text = "مشخصات"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNaghd
        '
        Me.lblNaghd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNaghd.AutoSize = True
        Me.lblNaghd.ForeColor = System.Drawing.Color.Black
        Me.lblNaghd.Location = New System.Drawing.Point(650, 5)
        Me.lblNaghd.Name = "lblNaghd"
        Me.lblNaghd.Size = New System.Drawing.Size(66, 20)
        Me.lblNaghd.TabIndex = 49
        Me.lblNaghd.Text = "مشخصات"
        Me.lblNaghd.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkNaghd
        '
        Me.chkNaghd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkNaghd.AutoSize = True
        Me.chkNaghd.Checked = True
        Me.chkNaghd.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNaghd.ForeColor = System.Drawing.Color.Black
        Me.chkNaghd.Location = New System.Drawing.Point(595, 5)
        Me.chkNaghd.Name = "chkNaghd"
        Me.chkNaghd.Size = New System.Drawing.Size(51, 24)
        Me.chkNaghd.TabIndex = 0
        Me.chkNaghd.Text = "نقدی"
        '
        'grpTitle
        '
        Me.grpTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTitle.Controls.Add(Me.txtDriver)
        Me.grpTitle.Controls.Add(Me.lblDriver)
        Me.grpTitle.Controls.Add(Me.txtDateTahvil)
        Me.grpTitle.Controls.Add(Me.txtDP)
        Me.grpTitle.Controls.Add(Me.btnNext)
        Me.grpTitle.Controls.Add(Me.btnPreview)
        Me.grpTitle.Controls.Add(Me.Label2)
        Me.grpTitle.Controls.Add(Me.pnlAcc2)
        Me.grpTitle.Controls.Add(Me.lblPorsant)
        Me.grpTitle.Controls.Add(Me.lblAcc2)
        Me.grpTitle.Controls.Add(Me.txtSerial)
        Me.grpTitle.Controls.Add(Me.txtDate)
        Me.grpTitle.Controls.Add(Me.txtSanad)
        Me.grpTitle.Controls.Add(Me.lblDP)
        Me.grpTitle.Controls.Add(Me.Label12)
        Me.grpTitle.Controls.Add(Me.Label6)
        Me.grpTitle.Controls.Add(Me.Label9)
        Me.grpTitle.Controls.Add(Me.txtMarkaz)
        Me.grpTitle.Controls.Add(Me.txtAcc1)
        Me.grpTitle.Controls.Add(Me.txtNo)
        Me.grpTitle.Controls.Add(Me.Label7)
        Me.grpTitle.Controls.Add(Me.txtAccName1)
        Me.grpTitle.Controls.Add(Me.Label16)
        Me.grpTitle.Controls.Add(Me.Label21)
        Me.grpTitle.Location = New System.Drawing.Point(5, 31)
        Me.grpTitle.Name = "grpTitle"
        Me.grpTitle.Size = New System.Drawing.Size(988, 166)
        Me.grpTitle.TabIndex = 0
        Me.grpTitle.TabStop = False
        '
        'txtDriver
        '
        Me.txtDriver.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDriver.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDriver.FlatComboStyle = Component_Library.MaskTextBox.styles.Flat
        Me.txtDriver.Location = New System.Drawing.Point(183, 71)
        Me.txtDriver.MaskType = Component_Library.MaskTextBox.Type.Normal
        Me.txtDriver.MaxFixLength = 0
        Me.txtDriver.MaxFloatLength = 0
        Me.txtDriver.MaxLength = 100
        Me.txtDriver.MaxValue = Nothing
        Me.txtDriver.MinValue = Nothing
        Me.txtDriver.MoveWithEnter = True
        Me.txtDriver.Name = "txtDriver"
        Me.txtDriver.Size = New System.Drawing.Size(326, 27)
        Me.txtDriver.TabIndex = 4
        '
        'lblDriver
        '
        Me.lblDriver.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDriver.AutoSize = True
        Me.lblDriver.ForeColor = System.Drawing.Color.Black
        Me.lblDriver.Location = New System.Drawing.Point(512, 75)
        Me.lblDriver.Name = "lblDriver"
        Me.lblDriver.Size = New System.Drawing.Size(43, 20)
        Me.lblDriver.TabIndex = 76
        Me.lblDriver.Text = "رانندگ"
        Me.lblDriver.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDateTahvil
        '
        Me.txtDateTahvil.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTahvil.FlatComboStyle = Component_Library.PopupComboBox.styles.Flat
        Me.txtDateTahvil.Location = New System.Drawing.Point(401, 38)
        Me.txtDateTahvil.MaskType = Component_Library.MaskTextBox.Type.DateTime
        Me.txtDateTahvil.MaxLength = 32767
        Me.txtDateTahvil.MoveWithEnter = True
        Me.txtDateTahvil.Name = "txtDateTahvil"
        Me.txtDateTahvil.ReadOnly = False
        Me.txtDateTahvil.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDateTahvil.Size = New System.Drawing.Size(108, 29)
        Me.txtDateTahvil.TabIndex = 2
        '
        'txtDP
        '
        Me.txtDP.FlatComboStyle = Component_Library.PopupComboBox.styles.Flat
        Me.txtDP.Location = New System.Drawing.Point(9, 43)
        Me.txtDP.MaskType = Component_Library.MaskTextBox.Type.String
        Me.txtDP.MaxLength = 3
        Me.txtDP.MoveWithEnter = False
        Me.txtDP.Name = "txtDP"
        Me.txtDP.ReadOnly = False
        Me.txtDP.Size = New System.Drawing.Size(84, 29)
        Me.txtDP.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtDP, "لیست نمایندگان")
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNext.Location = New System.Drawing.Point(784, 43)
        Me.btnNext.MaskType = Component_Library.MaskButton.Type.StandardButtons
        Me.btnNext.Name = "btnNext"
        Me.btnNext.SchemeColor = Component_Library.MaskButton.Scheme.White
        Me.btnNext.Size = New System.Drawing.Size(30, 22)
        Me.btnNext.TabIndex = 16
        Me.btnNext.Text = "C"
        '
        'btnPreview
        '
        Me.btnPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPreview.Location = New System.Drawing.Point(885, 43)
        Me.btnPreview.MaskType = Component_Library.MaskButton.Type.StandardButtons
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.SchemeColor = Component_Library.MaskButton.Scheme.White
        Me.btnPreview.Size = New System.Drawing.Size(30, 22)
        Me.btnPreview.TabIndex = 15
        Me.btnPreview.Text = "D"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(97, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 20)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "مشخصات مشتری"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlAcc2
        '
        Me.pnlAcc2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlAcc2.Controls.Add(Me.pnl3)
        Me.pnlAcc2.Controls.Add(Me.pnl2)
        Me.pnlAcc2.Controls.Add(Me.txtPorsant)
        Me.pnlAcc2.Controls.Add(Me.pnl1)
        Me.pnlAcc2.Location = New System.Drawing.Point(9, 99)
        Me.pnlAcc2.Name = "pnlAcc2"
        Me.pnlAcc2.Size = New System.Drawing.Size(906, 54)
        Me.pnlAcc2.TabIndex = 5
        '
        'pnl3
        '
        Me.pnl3.Controls.Add(Me.lblchek)
        Me.pnl3.Controls.Add(Me.lblMande)
        Me.pnl3.Controls.Add(Me.txtMande)
        Me.pnl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl3.Location = New System.Drawing.Point(0, 0)
        Me.pnl3.Name = "pnl3"
        Me.pnl3.Size = New System.Drawing.Size(392, 54)
        Me.pnl3.TabIndex = 76
        '
        'lblchek
        '
        Me.lblchek.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblchek.AutoSize = True
        Me.lblchek.Location = New System.Drawing.Point(54, 7)
        Me.lblchek.Name = "lblchek"
        Me.lblchek.Size = New System.Drawing.Size(110, 20)
        Me.lblchek.TabIndex = 67
        Me.lblchek.Text = "کمبود موجودی"
        Me.lblchek.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMande
        '
        Me.lblMande.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMande.AutoSize = True
        Me.lblMande.Location = New System.Drawing.Point(309, 4)
        Me.lblMande.Name = "lblMande"
        Me.lblMande.Size = New System.Drawing.Size(73, 20)
        Me.lblMande.TabIndex = 65
        Me.lblMande.Text = "مانده حساب"
        Me.lblMande.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMande
        '
        Me.txtMande.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMande.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.txtMande.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMande.Location = New System.Drawing.Point(174, -1)
        Me.txtMande.Name = "txtMande"
        Me.txtMande.Size = New System.Drawing.Size(136, 26)
        Me.txtMande.TabIndex = 0
        Me.txtMande.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl2
        '
        Me.pnl2.Controls.Add(Me.txtPorsantMab)
        Me.pnl2.Controls.Add(Me.txtEtebar)
        Me.pnl2.Controls.Add(Me.lblEtebar)
        Me.pnl2.Controls.Add(Me.lblPorsantMab)
        Me.pnl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnl2.Location = New System.Drawing.Point(392, 0)
        Me.pnl2.Name = "pnl2"
        Me.pnl2.Size = New System.Drawing.Size(188, 54)
        Me.pnl2.TabIndex = 75
        '
        'txtPorsantMab
        '
        Me.txtPorsantMab.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPorsantMab.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.txtPorsantMab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtPorsantMab.Location = New System.Drawing.Point(0, 29)
        Me.txtPorsantMab.Name = "txtPorsantMab"
        Me.txtPorsantMab.Size = New System.Drawing.Size(108, 24)
        Me.txtPorsantMab.TabIndex = 2
        Me.txtPorsantMab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEtebar
        '
        Me.txtEtebar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEtebar.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.txtEtebar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtEtebar.Location = New System.Drawing.Point(0, 2)
        Me.txtEtebar.Name = "txtEtebar"
        Me.txtEtebar.Size = New System.Drawing.Size(108, 23)
        Me.txtEtebar.TabIndex = 0
        Me.txtEtebar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEtebar
        '
        Me.lblEtebar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEtebar.AutoSize = True
        Me.lblEtebar.Location = New System.Drawing.Point(112, 6)
        Me.lblEtebar.Name = "lblEtebar"
        Me.lblEtebar.Size = New System.Drawing.Size(55, 20)
        Me.lblEtebar.TabIndex = 64
        Me.lblEtebar.Text = "اعتبار"
        Me.lblEtebar.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPorsantMab
        '
        Me.lblPorsantMab.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPorsantMab.AutoSize = True
        Me.lblPorsantMab.Location = New System.Drawing.Point(107, 30)
        Me.lblPorsantMab.Name = "lblPorsantMab"
        Me.lblPorsantMab.Size = New System.Drawing.Size(76, 20)
        Me.lblPorsantMab.TabIndex = 73
        Me.lblPorsantMab.Text = "فیلد ثابت"
        '
        'txtPorsant
        '
        Me.txtPorsant.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPorsant.FlatComboStyle = Component_Library.PopupComboBox.styles.Flat
        Me.txtPorsant.Location = New System.Drawing.Point(829, 30)
        Me.txtPorsant.MaskType = Component_Library.MaskTextBox.Type.String
        Me.txtPorsant.MaxLength = 6
        Me.txtPorsant.MoveWithEnter = False
        Me.txtPorsant.Name = "txtPorsant"
        Me.txtPorsant.ReadOnly = False
        Me.txtPorsant.Size = New System.Drawing.Size(76, 29)
        Me.txtPorsant.TabIndex = 2
        '
        'pnl1
        '
        Me.pnl1.Controls.Add(Me.txtPorsantName)
        Me.pnl1.Controls.Add(Me.txtAcc2)
        Me.pnl1.Controls.Add(Me.txtAccName2)
        Me.pnl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnl1.Location = New System.Drawing.Point(580, 0)
        Me.pnl1.Name = "pnl1"
        Me.pnl1.Size = New System.Drawing.Size(326, 54)
        Me.pnl1.TabIndex = 0
        '
        'txtPorsantName
        '
        Me.txtPorsantName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPorsantName.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.txtPorsantName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtPorsantName.Location = New System.Drawing.Point(0, 30)
        Me.txtPorsantName.Name = "txtPorsantName"
        Me.txtPorsantName.Size = New System.Drawing.Size(246, 24)
        Me.txtPorsantName.TabIndex = 2
        Me.txtPorsantName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAcc2
        '
        Me.txtAcc2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAcc2.FlatComboStyle = Component_Library.PopupComboBox.styles.Flat
        Me.txtAcc2.Location = New System.Drawing.Point(249, 2)
        Me.txtAcc2.MaskType = Component_Library.MaskTextBox.Type.String
        Me.txtAcc2.MaxLength = 6
        Me.txtAcc2.MoveWithEnter = False
        Me.txtAcc2.Name = "txtAcc2"
        Me.txtAcc2.ReadOnly = False
        Me.txtAcc2.Size = New System.Drawing.Size(76, 29)
        Me.txtAcc2.TabIndex = 0
        '
        'txtAccName2
        '
        Me.txtAccName2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAccName2.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.txtAccName2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtAccName2.Location = New System.Drawing.Point(0, 2)
        Me.txtAccName2.Name = "txtAccName2"
        Me.txtAccName2.Size = New System.Drawing.Size(246, 28)
        Me.txtAccName2.TabIndex = 2
        Me.txtAccName2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPorsant
        '
        Me.lblPorsant.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPorsant.AutoSize = True
        Me.lblPorsant.Location = New System.Drawing.Point(917, 134)
        Me.lblPorsant.Name = "lblPorsant"
        Me.lblPorsant.Size = New System.Drawing.Size(51, 20)
        Me.lblPorsant.TabIndex = 74
        Me.lblPorsant.Text = "فیلد 1"
        '
        'lblAcc2
        '
        Me.lblAcc2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAcc2.AutoSize = True
        Me.lblAcc2.Location = New System.Drawing.Point(918, 105)
        Me.lblAcc2.Name = "lblAcc2"
        Me.lblAcc2.Size = New System.Drawing.Size(49, 20)
        Me.lblAcc2.TabIndex = 59
        Me.lblAcc2.Text = "حساب2"
        '
        'txtSerial
        '
        Me.txtSerial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSerial.FlatComboStyle = Component_Library.MaskTextBox.styles.Flat
        Me.txtSerial.Location = New System.Drawing.Point(9, 71)
        Me.txtSerial.MaskType = Component_Library.MaskTextBox.Type.String
        Me.txtSerial.MaxFixLength = 0
        Me.txtSerial.MaxFloatLength = 0
        Me.txtSerial.MaxLength = 10
        Me.txtSerial.MaxValue = Nothing
        Me.txtSerial.MinValue = Nothing
        Me.txtSerial.MoveWithEnter = False
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.Size = New System.Drawing.Size(83, 27)
        Me.txtSerial.TabIndex = 7
        '
        'txtDate
        '
        Me.txtDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDate.FlatComboStyle = Component_Library.PopupComboBox.styles.Flat
        Me.txtDate.Location = New System.Drawing.Point(589, 38)
        Me.txtDate.MaskType = Component_Library.MaskTextBox.Type.DateTime
        Me.txtDate.MaxLength = 32767
        Me.txtDate.MoveWithEnter = True
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ReadOnly = False
        Me.txtDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDate.Size = New System.Drawing.Size(108, 29)
        Me.txtDate.TabIndex = 1
        '
        'txtSanad
        '
        Me.txtSanad.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.txtSanad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSanad.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.txtSanad.Location = New System.Drawing.Point(9, 16)
        Me.txtSanad.Name = "txtSanad"
        Me.txtSanad.Size = New System.Drawing.Size(84, 25)
        Me.txtSanad.TabIndex = 5
        Me.txtSanad.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDP
        '
        Me.lblDP.AutoSize = True
        Me.lblDP.Location = New System.Drawing.Point(97, 47)
        Me.lblDP.Name = "lblDP"
        Me.lblDP.Size = New System.Drawing.Size(136, 20)
        Me.lblDP.TabIndex = 60
        Me.lblDP.Text = "نماینده/بازاریاب/گروه"
        Me.lblDP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(928, 77)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 20)
        Me.Label12.TabIndex = 58
        Me.Label12.Text = "محل"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(929, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 20)
        Me.Label6.TabIndex = 54
        Me.Label6.Text = "قسمت"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMarkaz
        '
        Me.txtMarkaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMarkaz.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.txtMarkaz.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMarkaz.Location = New System.Drawing.Point(784, 13)
        Me.txtMarkaz.Name = "txtMarkaz"
        Me.txtMarkaz.Size = New System.Drawing.Size(131, 21)
        Me.txtMarkaz.TabIndex = 50
        Me.txtMarkaz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAcc1
        '
        Me.txtAcc1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAcc1.FlatComboStyle = Component_Library.PopupComboBox.styles.Flat
        Me.txtAcc1.Location = New System.Drawing.Point(838, 71)
        Me.txtAcc1.MaskType = Component_Library.MaskTextBox.Type.String
        Me.txtAcc1.MaxLength = 3
        Me.txtAcc1.MoveWithEnter = False
        Me.txtAcc1.Name = "txtAcc1"
        Me.txtAcc1.ReadOnly = False
        Me.txtAcc1.Size = New System.Drawing.Size(77, 29)
        Me.txtAcc1.TabIndex = 3
        '
        'txtNo
        '
        Me.txtNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNo.FlatComboStyle = Component_Library.MaskTextBox.styles.Flat
        Me.txtNo.Location = New System.Drawing.Point(817, 40)
        Me.txtNo.MaskType = Component_Library.MaskTextBox.Type.String
        Me.txtNo.MaxFixLength = 0
        Me.txtNo.MaxFloatLength = 0
        Me.txtNo.MaxLength = 6
        Me.txtNo.MaxValue = Nothing
        Me.txtNo.MinValue = Nothing
        Me.txtNo.MoveWithEnter = True
        Me.txtNo.Name = "txtNo"
        Me.txtNo.Size = New System.Drawing.Size(66, 27)
        Me.txtNo.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(701, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 20)
        Me.Label7.TabIndex = 55
        Me.Label7.Text = "شماره فاکتور"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAccName1
        '
        Me.txtAccName1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAccName1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.txtAccName1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtAccName1.Location = New System.Drawing.Point(589, 75)
        Me.txtAccName1.Name = "txtAccName1"
        Me.txtAccName1.Size = New System.Drawing.Size(246, 25)
        Me.txtAccName1.TabIndex = 60
        Me.txtAccName1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(94, 74)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 20)
        Me.Label16.TabIndex = 61
        Me.Label16.Text = "سریال فاکتور"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(512, 44)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(47, 20)
        Me.Label21.TabIndex = 72
        Me.Label21.Text = "تاریخ"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtChekMande
        '
        Me.txtChekMande.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtChekMande.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.txtChekMande.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtChekMande.Location = New System.Drawing.Point(-99, 134)
        Me.txtChekMande.Name = "txtChekMande"
        Me.txtChekMande.Size = New System.Drawing.Size(170, 25)
        Me.txtChekMande.TabIndex = 66
        Me.txtChekMande.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpRadif
        '
        Me.grpRadif.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpRadif.Controls.Add(Me.lblDarsad)
        Me.grpRadif.Controls.Add(Me.txtDarsad)
        Me.grpRadif.Controls.Add(Me.txtMabD)
        Me.grpRadif.Controls.Add(Me.pnlNaghd)
        Me.grpRadif.Controls.Add(Me.lblArzSymbol)
        Me.grpRadif.Controls.Add(Me.Label8)
        Me.grpRadif.Controls.Add(Me.txtShrh)
        Me.grpRadif.Controls.Add(Me.Label10)
        Me.grpRadif.ForeColor = System.Drawing.Color.ForestGreen
        Me.grpRadif.Location = New System.Drawing.Point(250, 319)
        Me.grpRadif.Name = "grpRadif"
        Me.grpRadif.Size = New System.Drawing.Size(742, 98)
        Me.grpRadif.TabIndex = 2
        Me.grpRadif.TabStop = False
        Me.grpRadif.Text = "مشخصات کالا ( Enter برای چند خطی)"
        '
        'lblDarsad
        '
        Me.lblDarsad.AutoSize = True
        Me.lblDarsad.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblDarsad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDarsad.Location = New System.Drawing.Point(89, 19)
        Me.lblDarsad.Name = "lblDarsad"
        Me.lblDarsad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDarsad.Size = New System.Drawing.Size(112, 18)
        Me.lblDarsad.TabIndex = 76
        Me.lblDarsad.Text = "تخفیف:             %"
        Me.lblDarsad.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDarsad
        '
        Me.txtDarsad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDarsad.FlatComboStyle = Component_Library.MaskTextBox.styles.Flat
        Me.txtDarsad.Font = New System.Drawing.Font("B Koodak", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDarsad.Location = New System.Drawing.Point(6, 15)
        Me.txtDarsad.MaskType = Component_Library.MaskTextBox.Type.NumberInt
        Me.txtDarsad.MaxFixLength = 0
        Me.txtDarsad.MaxFloatLength = 0
        Me.txtDarsad.MaxLength = 4
        Me.txtDarsad.MaxValue = "0"
        Me.txtDarsad.MinValue = Nothing
        Me.txtDarsad.MoveWithEnter = False
        Me.txtDarsad.Name = "txtDarsad"
        Me.txtDarsad.Size = New System.Drawing.Size(78, 27)
        Me.txtDarsad.TabIndex = 2
        '
        'txtMabD
        '
        Me.txtMabD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMabD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMabD.FlatComboStyle = Component_Library.MaskTextBox.styles.Flat
        Me.txtMabD.Location = New System.Drawing.Point(436, 40)
        Me.txtMabD.MaskType = Component_Library.MaskTextBox.Type.NumberFloat
        Me.txtMabD.MaxFixLength = 15
        Me.txtMabD.MaxFloatLength = 2
        Me.txtMabD.MaxValue = Nothing
        Me.txtMabD.MinValue = Nothing
        Me.txtMabD.MoveWithEnter = False
        Me.txtMabD.Name = "txtMabD"
        Me.txtMabD.Size = New System.Drawing.Size(214, 27)
        Me.txtMabD.TabIndex = 1
        '
        'pnlNaghd
        '
        Me.pnlNaghd.Controls.Add(Me.cmbModat)
        Me.pnlNaghd.Controls.Add(Me.Label11)
        Me.pnlNaghd.Controls.Add(Me.txtDateModat)
        Me.pnlNaghd.Controls.Add(Me.lblNaghd)
        Me.pnlNaghd.Controls.Add(Me.chkNaghd)
        Me.pnlNaghd.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlNaghd.Location = New System.Drawing.Point(3, 67)
        Me.pnlNaghd.Name = "pnlNaghd"
        Me.pnlNaghd.Size = New System.Drawing.Size(736, 28)
        Me.pnlNaghd.TabIndex = 3
        '
        'cmbModat
        '
        Me.cmbModat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbModat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModat.FlatComboStyle = Component_Library.CustomComboBox.styles.Standard
        Me.cmbModat.FormattingEnabled = True
        Me.cmbModat.Items.AddRange(New Object() {"صبر کنید", "30 روزه", "45 روزه", "60 روزه", "90 روزه", "120 روزه", "180 روزه"})
        Me.cmbModat.Location = New System.Drawing.Point(369, 3)
        Me.cmbModat.Name = "cmbModat"
        Me.cmbModat.Size = New System.Drawing.Size(101, 28)
        Me.cmbModat.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(472, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 20)
        Me.Label11.TabIndex = 71
        Me.Label11.Text = "شرایط مقدار"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDateModat
        '
        Me.txtDateModat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateModat.FlatComboStyle = Component_Library.PopupComboBox.styles.Flat
        Me.txtDateModat.Location = New System.Drawing.Point(253, 3)
        Me.txtDateModat.MaskType = Component_Library.MaskTextBox.Type.DateTime
        Me.txtDateModat.MaxLength = 32767
        Me.txtDateModat.MoveWithEnter = False
        Me.txtDateModat.Name = "txtDateModat"
        Me.txtDateModat.ReadOnly = False
        Me.txtDateModat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDateModat.Size = New System.Drawing.Size(107, 29)
        Me.txtDateModat.TabIndex = 3
        '
        'lblArzSymbol
        '
        Me.lblArzSymbol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblArzSymbol.ForeColor = System.Drawing.Color.Black
        Me.lblArzSymbol.Location = New System.Drawing.Point(389, 45)
        Me.lblArzSymbol.Name = "lblArzSymbol"
        Me.lblArzSymbol.Size = New System.Drawing.Size(42, 20)
        Me.lblArzSymbol.TabIndex = 74
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(653, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 20)
        Me.Label8.TabIndex = 73
        Me.Label8.Text = "مقداردانه"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtShrh
        '
        Me.txtShrh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtShrh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShrh.FlatComboStyle = Component_Library.MaskTextBox.styles.Flat
        Me.txtShrh.Location = New System.Drawing.Point(243, 12)
        Me.txtShrh.MaskType = Component_Library.MaskTextBox.Type.Normal
        Me.txtShrh.MaxFixLength = 0
        Me.txtShrh.MaxFloatLength = 0
        Me.txtShrh.MaxLength = 80
        Me.txtShrh.MaxValue = Nothing
        Me.txtShrh.MinValue = Nothing
        Me.txtShrh.MoveWithEnter = True
        Me.txtShrh.Name = "txtShrh"
        Me.txtShrh.Size = New System.Drawing.Size(407, 27)
        Me.txtShrh.TabIndex = 0
        '
        'cmdInsHdr
        '
        Me.cmdInsHdr.CommandText = "mruInsertFactorHdr"
        Me.cmdInsHdr.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdInsHdr.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("ReturnValue", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@no", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@tarikh", System.Data.SqlDbType.VarChar, 10), New System.Data.SqlClient.SqlParameter("@markaz", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@user", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@kind", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@acc_1", System.Data.SqlDbType.NVarChar, 30), New System.Data.SqlClient.SqlParameter("@acc_2", System.Data.SqlDbType.NVarChar, 30), New System.Data.SqlClient.SqlParameter("@acc_no", System.Data.SqlDbType.NVarChar, 30), New System.Data.SqlClient.SqlParameter("@storeCode", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@serial", System.Data.SqlDbType.Char, 10), New System.Data.SqlClient.SqlParameter("@tarikh_tahvil", System.Data.SqlDbType.Char, 10), New System.Data.SqlClient.SqlParameter("@kol_tozihat", System.Data.SqlDbType.NVarChar, 250), New System.Data.SqlClient.SqlParameter("@mablagh", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@mablagh_kosorat", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@mablagh_ezafat", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@kol_mablagh", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@porsant", System.Data.SqlDbType.NVarChar, 20), New System.Data.SqlClient.SqlParameter("@mablagh_porsant", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@porsantIsFix", System.Data.SqlDbType.Bit), New System.Data.SqlClient.SqlParameter("@isDarsad", System.Data.SqlDbType.Bit), New System.Data.SqlClient.SqlParameter("@mablagh_avarez", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@mablagh_maliat", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@Driver", System.Data.SqlDbType.NVarChar, 100)})
        '
        'cmdEditHdr
        '
        Me.cmdEditHdr.CommandText = "mruEditFactorHdr"
        Me.cmdEditHdr.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdEditHdr.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@no", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@tarikh", System.Data.SqlDbType.Char, 10), New System.Data.SqlClient.SqlParameter("@markaz", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@user", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@acc_1", System.Data.SqlDbType.NVarChar, 30), New System.Data.SqlClient.SqlParameter("@acc_2", System.Data.SqlDbType.NVarChar, 30), New System.Data.SqlClient.SqlParameter("@acc_no", System.Data.SqlDbType.NVarChar, 30), New System.Data.SqlClient.SqlParameter("@storeCode", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@serial", System.Data.SqlDbType.Char, 10), New System.Data.SqlClient.SqlParameter("@tarikh_tahvil", System.Data.SqlDbType.Char, 10), New System.Data.SqlClient.SqlParameter("@kol_tozihat", System.Data.SqlDbType.NVarChar, 250), New System.Data.SqlClient.SqlParameter("@mablagh", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@mablagh_kosorat", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@mablagh_ezafat", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@kol_mablagh", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@porsant", System.Data.SqlDbType.NVarChar, 20), New System.Data.SqlClient.SqlParameter("@mablagh_porsant", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@porsantIsFix", System.Data.SqlDbType.Bit), New System.Data.SqlClient.SqlParameter("@isDarsad", System.Data.SqlDbType.Bit), New System.Data.SqlClient.SqlParameter("@mablagh_avarez", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@mablagh_maliat", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@Driver", System.Data.SqlDbType.NVarChar, 100)})
        '
        'cmdInsITM
        '
        Me.cmdInsITM.CommandText = "mruInsertFactorItm"
        Me.cmdInsITM.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdInsITM.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("ReturnValue", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@factor_no", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@row_no", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@shenase_kala", System.Data.SqlDbType.NVarChar, 30), New System.Data.SqlClient.SqlParameter("@nam_kala", System.Data.SqlDbType.NVarChar, 80), New System.Data.SqlClient.SqlParameter("@tedad", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@vahed", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@vahed_lbl", System.Data.SqlDbType.NVarChar, 30), New System.Data.SqlClient.SqlParameter("@kam_mablagh", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@vahed_type", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@zarib", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@mablagh", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@mablagh_total", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@tozihat", System.Data.SqlDbType.NVarChar, 250), New System.Data.SqlClient.SqlParameter("@isModir", System.Data.SqlDbType.Bit), New System.Data.SqlClient.SqlParameter("@serial", System.Data.SqlDbType.Char, 10), New System.Data.SqlClient.SqlParameter("@Modir_acc", System.Data.SqlDbType.NVarChar, 30), New System.Data.SqlClient.SqlParameter("@Tafzili_acc", System.Data.SqlDbType.NVarChar, 30), New System.Data.SqlClient.SqlParameter("@porsant", System.Data.SqlDbType.Float), New System.Data.SqlClient.SqlParameter("@masraf", System.Data.SqlDbType.NVarChar, 50), New System.Data.SqlClient.SqlParameter("@masraf2", System.Data.SqlDbType.NVarChar, 50)})
        '
        'cmdDelITM
        '
        Me.cmdDelITM.CommandText = "mruDeleteFactorItm"
        Me.cmdDelITM.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdDelITM.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@no", System.Data.SqlDbType.Int)})
        '
        'cmdDelFactor
        '
        Me.cmdDelFactor.CommandText = "mruDeleteFactor"
        Me.cmdDelFactor.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdDelFactor.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("ReturnValue", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@Factor", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@user", System.Data.SqlDbType.Int, 4)})
        '
        'cmdSetEditFactor
        '
        Me.cmdSetEditFactor.CommandText = "mruSetEditFactor"
        Me.cmdSetEditFactor.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdSetEditFactor.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("ReturnValue", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@F_Factor", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@UserID", System.Data.SqlDbType.Int, 4)})
        '
        'lblSpace
        '
        Me.lblSpace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpace.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpace.Location = New System.Drawing.Point(641, 492)
        Me.lblSpace.Name = "lblSpace"
        Me.lblSpace.Size = New System.Drawing.Size(2, 28)
        Me.lblSpace.TabIndex = 12
        Me.lblSpace.Visible = False
        '
        'grpKalaInfo
        '
        Me.grpKalaInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpKalaInfo.Controls.Add(Me.pnlLastKharid)
        Me.grpKalaInfo.Controls.Add(Me.pnlLastForosh)
        Me.grpKalaInfo.Controls.Add(Me.pnlMojodi)
        Me.grpKalaInfo.ForeColor = System.Drawing.Color.ForestGreen
        Me.grpKalaInfo.Location = New System.Drawing.Point(250, 421)
        Me.grpKalaInfo.Name = "grpKalaInfo"
        Me.grpKalaInfo.Size = New System.Drawing.Size(742, 68)
        Me.grpKalaInfo.TabIndex = 3
        Me.grpKalaInfo.TabStop = False
        Me.grpKalaInfo.Text = "اطلاعات دیگر کالا"
        '
        'pnlLastKharid
        '
        Me.pnlLastKharid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlLastKharid.Controls.Add(Me.txtLastdateKharid)
        Me.pnlLastKharid.Controls.Add(Me.lblLastdateKharid)
        Me.pnlLastKharid.Controls.Add(Me.txtLastKharid)
        Me.pnlLastKharid.Controls.Add(Me.lblLastKharid)
        Me.pnlLastKharid.Font = New System.Drawing.Font("B Koodak", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlLastKharid.Location = New System.Drawing.Point(392, 18)
        Me.pnlLastKharid.Name = "pnlLastKharid"
        Me.pnlLastKharid.Size = New System.Drawing.Size(193, 49)
        Me.pnlLastKharid.TabIndex = 2
        '
        'txtLastdateKharid
        '
        Me.txtLastdateKharid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLastdateKharid.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.txtLastdateKharid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtLastdateKharid.Font = New System.Drawing.Font("B Koodak", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtLastdateKharid.ForeColor = System.Drawing.Color.Black
        Me.txtLastdateKharid.Location = New System.Drawing.Point(3, 24)
        Me.txtLastdateKharid.Name = "txtLastdateKharid"
        Me.txtLastdateKharid.Size = New System.Drawing.Size(92, 21)
        Me.txtLastdateKharid.TabIndex = 52
        Me.txtLastdateKharid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtLastdateKharid.Visible = False
        '
        'lblLastdateKharid
        '
        Me.lblLastdateKharid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLastdateKharid.AutoSize = True
        Me.lblLastdateKharid.Font = New System.Drawing.Font("B Koodak", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastdateKharid.ForeColor = System.Drawing.Color.Black
        Me.lblLastdateKharid.Location = New System.Drawing.Point(104, 30)
        Me.lblLastdateKharid.Name = "lblLastdateKharid"
        Me.lblLastdateKharid.Size = New System.Drawing.Size(85, 13)
        Me.lblLastdateKharid.TabIndex = 53
        Me.lblLastdateKharid.Text = "تاریخ آخر خرید:"
        Me.lblLastdateKharid.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblLastdateKharid.Visible = False
        '
        'txtLastKharid
        '
        Me.txtLastKharid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLastKharid.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.txtLastKharid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtLastKharid.Font = New System.Drawing.Font("B Koodak", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtLastKharid.ForeColor = System.Drawing.Color.Black
        Me.txtLastKharid.Location = New System.Drawing.Point(3, 0)
        Me.txtLastKharid.Name = "txtLastKharid"
        Me.txtLastKharid.Size = New System.Drawing.Size(92, 24)
        Me.txtLastKharid.TabIndex = 0
        Me.txtLastKharid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLastKharid
        '
        Me.lblLastKharid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLastKharid.AutoSize = True
        Me.lblLastKharid.Font = New System.Drawing.Font("B Koodak", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastKharid.ForeColor = System.Drawing.Color.Black
        Me.lblLastKharid.Location = New System.Drawing.Point(99, 5)
        Me.lblLastKharid.Name = "lblLastKharid"
        Me.lblLastKharid.Size = New System.Drawing.Size(90, 13)
        Me.lblLastKharid.TabIndex = 51
        Me.lblLastKharid.Text = "قیمت آخر خرید:"
        Me.lblLastKharid.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlLastForosh
        '
        Me.pnlLastForosh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlLastForosh.Controls.Add(Me.txtLastdarsad)
        Me.pnlLastForosh.Controls.Add(Me.Label18)
        Me.pnlLastForosh.Controls.Add(Me.txtLastdateForosh)
        Me.pnlLastForosh.Controls.Add(Me.lblLastdateforosh)
        Me.pnlLastForosh.Controls.Add(Me.txtLastForosh)
        Me.pnlLastForosh.Controls.Add(Me.lblLastForosh)
        Me.pnlLastForosh.Location = New System.Drawing.Point(2, 18)
        Me.pnlLastForosh.Name = "pnlLastForosh"
        Me.pnlLastForosh.Size = New System.Drawing.Size(387, 48)
        Me.pnlLastForosh.TabIndex = 1
        '
        'txtLastdarsad
        '
        Me.txtLastdarsad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLastdarsad.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.txtLastdarsad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtLastdarsad.Font = New System.Drawing.Font("B Koodak", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtLastdarsad.ForeColor = System.Drawing.Color.Black
        Me.txtLastdarsad.Location = New System.Drawing.Point(4, 2)
        Me.txtLastdarsad.Name = "txtLastdarsad"
        Me.txtLastdarsad.Size = New System.Drawing.Size(89, 23)
        Me.txtLastdarsad.TabIndex = 53
        Me.txtLastdarsad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("B Koodak", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(101, 6)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(62, 13)
        Me.Label18.TabIndex = 54
        Me.Label18.Text = "تخفیف اخیر:"
        '
        'txtLastdateForosh
        '
        Me.txtLastdateForosh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLastdateForosh.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.txtLastdateForosh.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtLastdateForosh.Font = New System.Drawing.Font("B Koodak", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtLastdateForosh.ForeColor = System.Drawing.Color.Black
        Me.txtLastdateForosh.Location = New System.Drawing.Point(189, 25)
        Me.txtLastdateForosh.Name = "txtLastdateForosh"
        Me.txtLastdateForosh.Size = New System.Drawing.Size(119, 21)
        Me.txtLastdateForosh.TabIndex = 51
        Me.txtLastdateForosh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtLastdateForosh.Visible = False
        '
        'lblLastdateforosh
        '
        Me.lblLastdateforosh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLastdateforosh.AutoSize = True
        Me.lblLastdateforosh.Font = New System.Drawing.Font("B Koodak", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastdateforosh.ForeColor = System.Drawing.Color.Black
        Me.lblLastdateforosh.Location = New System.Drawing.Point(317, 28)
        Me.lblLastdateforosh.Name = "lblLastdateforosh"
        Me.lblLastdateforosh.Size = New System.Drawing.Size(63, 13)
        Me.lblLastdateforosh.TabIndex = 52
        Me.lblLastdateforosh.Text = "تاریخ اخیر:"
        Me.lblLastdateforosh.Visible = False
        '
        'txtLastForosh
        '
        Me.txtLastForosh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLastForosh.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.txtLastForosh.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtLastForosh.Font = New System.Drawing.Font("B Koodak", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtLastForosh.ForeColor = System.Drawing.Color.Black
        Me.txtLastForosh.Location = New System.Drawing.Point(189, 0)
        Me.txtLastForosh.Name = "txtLastForosh"
        Me.txtLastForosh.Size = New System.Drawing.Size(119, 23)
        Me.txtLastForosh.TabIndex = 0
        Me.txtLastForosh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLastForosh
        '
        Me.lblLastForosh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLastForosh.AutoSize = True
        Me.lblLastForosh.Font = New System.Drawing.Font("B Koodak", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastForosh.ForeColor = System.Drawing.Color.Black
        Me.lblLastForosh.Location = New System.Drawing.Point(317, 6)
        Me.lblLastForosh.Name = "lblLastForosh"
        Me.lblLastForosh.Size = New System.Drawing.Size(66, 13)
        Me.lblLastForosh.TabIndex = 50
        Me.lblLastForosh.Text = "قیمت اخیر"
        '
        'pnlMojodi
        '
        Me.pnlMojodi.Controls.Add(Me.Label13)
        Me.pnlMojodi.Controls.Add(Me.txtMojodi)
        Me.pnlMojodi.Controls.Add(Me.lblMojodi)
        Me.pnlMojodi.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlMojodi.Location = New System.Drawing.Point(591, 23)
        Me.pnlMojodi.Name = "pnlMojodi"
        Me.pnlMojodi.Size = New System.Drawing.Size(148, 42)
        Me.pnlMojodi.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(64, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 18)
        Me.Label13.TabIndex = 50
        Me.Label13.Text = "موجودی:"
        '
        'txtMojodi
        '
        Me.txtMojodi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMojodi.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.txtMojodi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMojodi.Font = New System.Drawing.Font("B Koodak", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtMojodi.ForeColor = System.Drawing.Color.Black
        Me.txtMojodi.Location = New System.Drawing.Point(3, 2)
        Me.txtMojodi.Name = "txtMojodi"
        Me.txtMojodi.Size = New System.Drawing.Size(92, 23)
        Me.txtMojodi.TabIndex = 0
        Me.txtMojodi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMojodi
        '
        Me.lblMojodi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMojodi.AutoSize = True
        Me.lblMojodi.Font = New System.Drawing.Font("B Koodak", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMojodi.ForeColor = System.Drawing.Color.Black
        Me.lblMojodi.Location = New System.Drawing.Point(95, 2)
        Me.lblMojodi.Name = "lblMojodi"
        Me.lblMojodi.Size = New System.Drawing.Size(52, 13)
        Me.lblMojodi.TabIndex = 49
        Me.lblMojodi.Text = "انبار قابل"
        '
        'cmdExportSanad
        '
        Me.cmdExportSanad.CommandText = "expExportFactor"
        Me.cmdExportSanad.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdExportSanad.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("ReturnValue", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@HdrNo", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@hdrFactorId", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@hdrParsantEzafat", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@hdrFactorNo", System.Data.SqlDbType.VarChar, 10), New System.Data.SqlClient.SqlParameter("@hdrYear", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@hdrPCode", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@CheckGap", System.Data.SqlDbType.Bit)})
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslTitleCnt, Me.tslCount, Me.tslTitleCnt2, Me.tslCount2, Me.tslTitleVazn, Me.tslVazn, Me.ToolStripStatusLabel1, Me.ToolStripUser, Me.ToolStripStatusLabel2, Me.ToolStripNumberRadif})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 526)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(997, 22)
        Me.StatusStrip1.TabIndex = 73
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tslTitleCnt
        '
        Me.tslTitleCnt.Font = New System.Drawing.Font("B Koodak", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslTitleCnt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tslTitleCnt.Name = "tslTitleCnt"
        Me.tslTitleCnt.Size = New System.Drawing.Size(68, 17)
        Me.tslTitleCnt.Text = "تعداد ردیف:"
        '
        'tslCount
        '
        Me.tslCount.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslCount.ForeColor = System.Drawing.Color.DarkGreen
        Me.tslCount.Name = "tslCount"
        Me.tslCount.Size = New System.Drawing.Size(34, 17)
        Me.tslCount.Text = "صفر"
        '
        'tslTitleCnt2
        '
        Me.tslTitleCnt2.Font = New System.Drawing.Font("B Koodak", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslTitleCnt2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tslTitleCnt2.Name = "tslTitleCnt2"
        Me.tslTitleCnt2.Size = New System.Drawing.Size(57, 17)
        Me.tslTitleCnt2.Text = "تعداد خط:"
        '
        'tslCount2
        '
        Me.tslCount2.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslCount2.ForeColor = System.Drawing.Color.DarkGreen
        Me.tslCount2.Name = "tslCount2"
        Me.tslCount2.Size = New System.Drawing.Size(34, 17)
        Me.tslCount2.Text = "صفر"
        '
        'tslTitleVazn
        '
        Me.tslTitleVazn.Font = New System.Drawing.Font("B Koodak", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tslTitleVazn.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tslTitleVazn.Name = "tslTitleVazn"
        Me.tslTitleVazn.Size = New System.Drawing.Size(76, 17)
        Me.tslTitleVazn.Text = "جمع وزن کل:"
        '
        'tslVazn
        '
        Me.tslVazn.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tslVazn.ForeColor = System.Drawing.Color.DarkGreen
        Me.tslVazn.Name = "tslVazn"
        Me.tslVazn.Size = New System.Drawing.Size(34, 17)
        Me.tslVazn.Text = "صفر"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("B Koodak", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(114, 17)
        Me.ToolStripStatusLabel1.Text = "کاربر فعلی سیستم:"
        '
        'ToolStripUser
        '
        Me.ToolStripUser.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripUser.ForeColor = System.Drawing.Color.DarkGreen
        Me.ToolStripUser.Name = "ToolStripUser"
        Me.ToolStripUser.Size = New System.Drawing.Size(16, 17)
        Me.ToolStripUser.Text = "..."
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(74, 17)
        Me.ToolStripStatusLabel2.Text = "شماره ردیف:"
        '
        'ToolStripNumberRadif
        '
        Me.ToolStripNumberRadif.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripNumberRadif.ForeColor = System.Drawing.Color.Green
        Me.ToolStripNumberRadif.Name = "ToolStripNumberRadif"
        Me.ToolStripNumberRadif.Size = New System.Drawing.Size(14, 17)
        Me.ToolStripNumberRadif.Text = "0"
        '
        'chkDarsad
        '
        Me.chkDarsad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkDarsad.AutoSize = True
        Me.chkDarsad.BackColor = System.Drawing.Color.Transparent
        Me.chkDarsad.Checked = True
        Me.chkDarsad.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDarsad.Font = New System.Drawing.Font("B Koodak", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkDarsad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkDarsad.Location = New System.Drawing.Point(22, 529)
        Me.chkDarsad.Name = "chkDarsad"
        Me.chkDarsad.Size = New System.Drawing.Size(156, 17)
        Me.chkDarsad.TabIndex = 75
        Me.chkDarsad.Text = "نایش درصدی در گزارشات"
        Me.chkDarsad.UseVisualStyleBackColor = False
        '
        'chkMaliatAvarez
        '
        Me.chkMaliatAvarez.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkMaliatAvarez.AutoSize = True
        Me.chkMaliatAvarez.BackColor = System.Drawing.Color.Transparent
        Me.chkMaliatAvarez.Checked = True
        Me.chkMaliatAvarez.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMaliatAvarez.Font = New System.Drawing.Font("B Koodak", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkMaliatAvarez.ForeColor = System.Drawing.Color.MediumBlue
        Me.chkMaliatAvarez.Location = New System.Drawing.Point(218, 529)
        Me.chkMaliatAvarez.Name = "chkMaliatAvarez"
        Me.chkMaliatAvarez.Size = New System.Drawing.Size(137, 17)
        Me.chkMaliatAvarez.TabIndex = 77
        Me.chkMaliatAvarez.Text = "اعمال مالیات و عوارض"
        Me.chkMaliatAvarez.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 3000
        '
        'BtnChangePrice
        '
        Me.BtnChangePrice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnChangePrice.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.BtnChangePrice.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnChangePrice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(82, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.BtnChangePrice.Location = New System.Drawing.Point(379, 492)
        Me.BtnChangePrice.MaskType = Component_Library.MaskButton.Type.StandardButtons
        Me.BtnChangePrice.Name = "BtnChangePrice"
        Me.BtnChangePrice.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BtnChangePrice.SchemeColor = Component_Library.MaskButton.Scheme.White
        Me.BtnChangePrice.Size = New System.Drawing.Size(107, 25)
        Me.BtnChangePrice.TabIndex = 79
        Me.BtnChangePrice.Text = "تغییر قیمت عمده"
        Me.BtnChangePrice.UseVisualStyleBackColor = False
        '
        'btnSMS
        '
        Me.btnSMS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSMS.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.btnSMS.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSMS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(82, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.btnSMS.Location = New System.Drawing.Point(160, 493)
        Me.btnSMS.MaskType = Component_Library.MaskButton.Type.StandardButtons
        Me.btnSMS.Name = "btnSMS"
        Me.btnSMS.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSMS.SchemeColor = Component_Library.MaskButton.Scheme.White
        Me.btnSMS.Size = New System.Drawing.Size(97, 25)
        Me.btnSMS.TabIndex = 78
        Me.btnSMS.Text = "ارسال پیامک"
        Me.btnSMS.UseVisualStyleBackColor = False
        Me.btnSMS.Visible = False
        '
        'btnSood
        '
        Me.btnSood.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSood.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.btnSood.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSood.ForeColor = System.Drawing.Color.FromArgb(CType(CType(82, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.btnSood.Location = New System.Drawing.Point(7, 493)
        Me.btnSood.MaskType = Component_Library.MaskButton.Type.StandardButtons
        Me.btnSood.Name = "btnSood"
        Me.btnSood.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSood.SchemeColor = Component_Library.MaskButton.Scheme.White
        Me.btnSood.Size = New System.Drawing.Size(143, 25)
        Me.btnSood.TabIndex = 74
        Me.btnSood.Text = "محاسبه گر سود"
        Me.btnSood.UseVisualStyleBackColor = False
        Me.btnSood.Visible = False
        '
        'grdFactor
        '
        Me.grdFactor.AllowSorting = False
        Me.grdFactor.AlternatingBackColor = System.Drawing.Color.OldLace
        Me.grdFactor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdFactor.BackColor = System.Drawing.Color.OldLace
        Me.grdFactor.BackgroundColor = System.Drawing.Color.LightGray
        Me.grdFactor.CaptionBackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(14, Byte), Integer))
        Me.grdFactor.CaptionForeColor = System.Drawing.Color.Honeydew
        Me.grdFactor.CaptionText = "جزئیات فاکتور - رنگ دادن  ستون و ردیف ها در حین انتخاب سلول "
        Me.grdFactor.ColumnResize = 2
        Me.grdFactor.DataMember = ""
        Me.grdFactor.FlatMode = True
        Me.grdFactor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.grdFactor.GridLineColor = System.Drawing.Color.Tan
        Me.grdFactor.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.grdFactor.HeaderForeColor = System.Drawing.Color.White
        Me.grdFactor.Location = New System.Drawing.Point(5, 204)
        Me.grdFactor.MoveWithEnter = False
        Me.grdFactor.Name = "grdFactor"
        Me.grdFactor.RowHeaderWidth = 16
        Me.grdFactor.SchemeColor = Component_Library.DataGridControl.Scheme.Normal
        Me.grdFactor.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.grdFactor.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        Me.grdFactor.SetColumnSize = 0
        Me.grdFactor.Size = New System.Drawing.Size(988, 114)
        Me.grdFactor.TabIndex = 1
        Me.grdFactor.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyleControl1, Me.DataGridTableStyleControl2, Me.DataGridTableStyleControl3})
        Me.grdFactor.Tip = False
        '
        'DataGridTableStyleControl1
        '
        Me.DataGridTableStyleControl1.AllowSorting = False
        Me.DataGridTableStyleControl1.AlternatingBackColor = System.Drawing.Color.GhostWhite
        Me.DataGridTableStyleControl1.BackColor = System.Drawing.Color.Honeydew
        Me.DataGridTableStyleControl1.DataGrid = Me.grdFactor
        Me.DataGridTableStyleControl1.ForeColor = System.Drawing.Color.DarkGreen
        Me.DataGridTableStyleControl1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colRecordNumber, Me.colKala, Me.colName, Me.colVahed, Me.colNum, Me.colMab, Me.colSum})
        Me.DataGridTableStyleControl1.GridLineColor = System.Drawing.Color.Gainsboro
        Me.DataGridTableStyleControl1.HeaderBackColor = System.Drawing.Color.Green
        Me.DataGridTableStyleControl1.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridTableStyleControl1.LinkColor = System.Drawing.Color.Teal
        Me.DataGridTableStyleControl1.PreferredRowHeight = 20
        Me.DataGridTableStyleControl1.RowHeaderWidth = 16
        Me.DataGridTableStyleControl1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Scheme2
        Me.DataGridTableStyleControl1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.DataGridTableStyleControl1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        '
        'colRecordNumber
        '
        Me.colRecordNumber.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Fixed
        Me.colRecordNumber.DefaultValue = ""
        Me.colRecordNumber.Format = ""
        Me.colRecordNumber.FormatInfo = Nothing
        Me.colRecordNumber.HeaderText = "کد کالا"
        Me.colRecordNumber.MappingName = "bodyRow"
        Me.colRecordNumber.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.String
        Me.colRecordNumber.MaxFixLength = 0
        Me.colRecordNumber.MaxFloatLength = 0
        Me.colRecordNumber.MaxLength = 32767
        Me.colRecordNumber.ReadOnly = True
        Me.colRecordNumber.txt = ""
        Me.colRecordNumber.Width = 42
        '
        'colKala
        '
        Me.colKala.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Search
        Me.colKala.DefaultValue = ""
        Me.colKala.Format = ""
        Me.colKala.FormatInfo = Nothing
        Me.colKala.HeaderText = "سریال کالا"
        Me.colKala.MappingName = "SerialName"
        Me.colKala.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.String
        Me.colKala.MaxFixLength = 0
        Me.colKala.MaxFloatLength = 0
        Me.colKala.MaxLength = 30
        Me.colKala.NullText = ""
        Me.colKala.txt = ""
        Me.colKala.Width = 80
        '
        'colName
        '
        Me.colName.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Fixed
        Me.colName.DefaultValue = ""
        Me.colName.Format = ""
        Me.colName.FormatInfo = Nothing
        Me.colName.HeaderText = "نام کالا"
        Me.colName.MappingName = "bodyName"
        Me.colName.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.String
        Me.colName.MaxFixLength = 0
        Me.colName.MaxFloatLength = 0
        Me.colName.MaxLength = 30
        Me.colName.NullText = ""
        Me.colName.ReadOnly = True
        Me.colName.txt = ""
        Me.colName.Width = 456
        '
        'colVahed
        '
        Me.colVahed.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Fixed
        Me.colVahed.DefaultValue = ""
        Me.colVahed.Format = ""
        Me.colVahed.FormatInfo = Nothing
        Me.colVahed.HeaderText = "واحد"
        Me.colVahed.MappingName = "bodyUnit"
        Me.colVahed.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.String
        Me.colVahed.MaxFixLength = 0
        Me.colVahed.MaxFloatLength = 0
        Me.colVahed.MaxLength = 32767
        Me.colVahed.NullText = ""
        Me.colVahed.ReadOnly = True
        Me.colVahed.txt = ""
        Me.colVahed.Width = 50
        '
        'colNum
        '
        Me.colNum.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Fixed
        Me.colNum.DefaultValue = "0"
        Me.colNum.Format = ""
        Me.colNum.FormatInfo = Nothing
        Me.colNum.HeaderText = "تعداد"
        Me.colNum.MappingName = "bodyQty"
        Me.colNum.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.NumberSep
        Me.colNum.MaxFixLength = 0
        Me.colNum.MaxFloatLength = 0
        Me.colNum.MaxLength = 10
        Me.colNum.NullText = "0"
        Me.colNum.txt = ""
        Me.colNum.Width = 96
        '
        'colMab
        '
        Me.colMab.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Fixed
        Me.colMab.DefaultValue = "0"
        Me.colMab.Format = ""
        Me.colMab.FormatInfo = Nothing
        Me.colMab.HeaderText = "مقداردانه"
        Me.colMab.MappingName = "bodyPrice"
        Me.colMab.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.NumberFloat
        Me.colMab.MaxFixLength = 0
        Me.colMab.MaxFloatLength = 0
        Me.colMab.MaxLength = 15
        Me.colMab.NullText = "0"
        Me.colMab.txt = "0"
        Me.colMab.Width = 107
        '
        'colSum
        '
        Me.colSum.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Fixed
        Me.colSum.DefaultValue = "0"
        Me.colSum.Format = ""
        Me.colSum.FormatInfo = Nothing
        Me.colSum.HeaderText = "بررسی جمع"
        Me.colSum.MappingName = "bodySum"
        Me.colSum.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.NumberSepFloat
        Me.colSum.MaxFixLength = 0
        Me.colSum.MaxFloatLength = 0
        Me.colSum.MaxLength = 32767
        Me.colSum.NullText = "0"
        Me.colSum.ReadOnly = True
        Me.colSum.txt = ""
        Me.colSum.Width = 120
        '
        'DataGridTableStyleControl2
        '
        Me.DataGridTableStyleControl2.AllowSorting = False
        Me.DataGridTableStyleControl2.AlternatingBackColor = System.Drawing.Color.GhostWhite
        Me.DataGridTableStyleControl2.BackColor = System.Drawing.Color.Honeydew
        Me.DataGridTableStyleControl2.DataGrid = Me.grdFactor
        Me.DataGridTableStyleControl2.ForeColor = System.Drawing.Color.DarkGreen
        Me.DataGridTableStyleControl2.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colRecordNumber, Me.colKala, Me.colName, Me.colNumKoli, Me.colT2Baste, Me.colVahed, Me.colNum, Me.colMab, Me.colSum})
        Me.DataGridTableStyleControl2.GridLineColor = System.Drawing.Color.Gainsboro
        Me.DataGridTableStyleControl2.HeaderBackColor = System.Drawing.Color.Green
        Me.DataGridTableStyleControl2.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridTableStyleControl2.LinkColor = System.Drawing.Color.Teal
        Me.DataGridTableStyleControl2.PreferredRowHeight = 20
        Me.DataGridTableStyleControl2.RowHeaderWidth = 16
        Me.DataGridTableStyleControl2.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Scheme2
        Me.DataGridTableStyleControl2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.DataGridTableStyleControl2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        '
        'colNumKoli
        '
        Me.colNumKoli.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Fixed
        Me.colNumKoli.DefaultValue = ""
        Me.colNumKoli.Format = ""
        Me.colNumKoli.FormatInfo = Nothing
        Me.colNumKoli.HeaderText = "تعداد کولی"
        Me.colNumKoli.MappingName = "bodyNumKoli"
        Me.colNumKoli.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.NumberInt
        Me.colNumKoli.MaxFixLength = 0
        Me.colNumKoli.MaxFloatLength = 0
        Me.colNumKoli.MaxLength = 6
        Me.colNumKoli.NullText = ""
        Me.colNumKoli.txt = ""
        Me.colNumKoli.Width = 55
        '
        'colT2Baste
        '
        Me.colT2Baste.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Fixed
        Me.colT2Baste.DefaultValue = ""
        Me.colT2Baste.Format = ""
        Me.colT2Baste.FormatInfo = Nothing
        Me.colT2Baste.HeaderText = "تعداد در بسته"
        Me.colT2Baste.MappingName = "bodyt2baste"
        Me.colT2Baste.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.String
        Me.colT2Baste.MaxFixLength = 0
        Me.colT2Baste.MaxFloatLength = 0
        Me.colT2Baste.MaxLength = 32767
        Me.colT2Baste.NullText = ""
        Me.colT2Baste.ReadOnly = True
        Me.colT2Baste.txt = ""
        Me.colT2Baste.Width = 72
        '
        'DataGridTableStyleControl3
        '
        Me.DataGridTableStyleControl3.AllowSorting = False
        Me.DataGridTableStyleControl3.AlternatingBackColor = System.Drawing.Color.GhostWhite
        Me.DataGridTableStyleControl3.BackColor = System.Drawing.Color.Honeydew
        Me.DataGridTableStyleControl3.DataGrid = Me.grdFactor
        Me.DataGridTableStyleControl3.ForeColor = System.Drawing.Color.DarkGreen
        Me.DataGridTableStyleControl3.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colRecordNumber, Me.colKala, Me.colName, Me.colTolAbzar, Me.colTol, Me.colArze, Me.colTdad, Me.colVahed, Me.colNum, Me.colMab, Me.colSum})
        Me.DataGridTableStyleControl3.GridLineColor = System.Drawing.Color.Gainsboro
        Me.DataGridTableStyleControl3.HeaderBackColor = System.Drawing.Color.Green
        Me.DataGridTableStyleControl3.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridTableStyleControl3.LinkColor = System.Drawing.Color.Teal
        Me.DataGridTableStyleControl3.PreferredRowHeight = 22
        Me.DataGridTableStyleControl3.RowHeaderWidth = 16
        Me.DataGridTableStyleControl3.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Scheme2
        Me.DataGridTableStyleControl3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.DataGridTableStyleControl3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        '
        'colTolAbzar
        '
        Me.colTolAbzar.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Fixed
        Me.colTolAbzar.DefaultValue = "0"
        Me.colTolAbzar.Format = ""
        Me.colTolAbzar.FormatInfo = Nothing
        Me.colTolAbzar.HeaderText = "طول ابزار"
        Me.colTolAbzar.MappingName = "bodyTolAbzar"
        Me.colTolAbzar.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.NumberSep
        Me.colTolAbzar.MaxFixLength = 4
        Me.colTolAbzar.MaxFloatLength = 3
        Me.colTolAbzar.MaxLength = 0
        Me.colTolAbzar.NullText = "0"
        Me.colTolAbzar.txt = "0"
        Me.colTolAbzar.Width = 50
        '
        'colTol
        '
        Me.colTol.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Fixed
        Me.colTol.DefaultValue = "0"
        Me.colTol.Format = ""
        Me.colTol.FormatInfo = Nothing
        Me.colTol.HeaderText = "طول"
        Me.colTol.MappingName = "bodyTol"
        Me.colTol.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.NumberSep
        Me.colTol.MaxFixLength = 4
        Me.colTol.MaxFloatLength = 3
        Me.colTol.MaxLength = 0
        Me.colTol.NullText = "0"
        Me.colTol.txt = "0"
        Me.colTol.Width = 50
        '
        'colArze
        '
        Me.colArze.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Fixed
        Me.colArze.DefaultValue = "0"
        Me.colArze.Format = ""
        Me.colArze.FormatInfo = Nothing
        Me.colArze.HeaderText = "عرض"
        Me.colArze.MappingName = "bodyArze"
        Me.colArze.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.NumberSep
        Me.colArze.MaxFixLength = 4
        Me.colArze.MaxFloatLength = 3
        Me.colArze.MaxLength = 0
        Me.colArze.NullText = "0"
        Me.colArze.txt = "0"
        Me.colArze.Width = 50
        '
        'colTdad
        '
        Me.colTdad.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Fixed
        Me.colTdad.DefaultValue = "0"
        Me.colTdad.Format = ""
        Me.colTdad.FormatInfo = Nothing
        Me.colTdad.HeaderText = "تعداد"
        Me.colTdad.MappingName = "bodyTdad"
        Me.colTdad.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.NumberSep
        Me.colTdad.MaxFixLength = 4
        Me.colTdad.MaxFloatLength = 1
        Me.colTdad.MaxLength = 6
        Me.colTdad.NullText = "0"
        Me.colTdad.txt = "0"
        Me.colTdad.Width = 45
        '
        'lblTitle
        '
        Me.lblTitle.Color1 = System.Drawing.Color.Transparent
        Me.lblTitle.Color2 = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "WindowTitle", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "tFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Size", My.MySettings.Default, "tSize", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Effect = Component_Library.CustomLabel.Effect3D._3DMode07
        Me.lblTitle.Font = My.MySettings.Default.tFont
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.lblTitle.LinearGradient = Component_Library.CustomLabel.LinearGradients.Horizontal
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTitle.Shadow = System.Drawing.Color.DimGray
        Me.lblTitle.Size = My.MySettings.Default.tSize
        Me.lblTitle.TabIndex = 72
        Me.lblTitle.Text = "ثبت فاکتور"
        Me.lblTitle.TextAlign = My.MySettings.Default.tAlign
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.btnNew.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.ForeColor = System.Drawing.Color.FromArgb(CType(CType(82, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.btnNew.Location = New System.Drawing.Point(650, 492)
        Me.btnNew.MaskType = Component_Library.MaskButton.Type.StandardButtons
        Me.btnNew.Name = "btnNew"
        Me.btnNew.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnNew.SchemeColor = Component_Library.MaskButton.Scheme.White
        Me.btnNew.Size = New System.Drawing.Size(108, 25)
        Me.btnNew.TabIndex = 11
        Me.btnNew.Text = "جدید"
        Me.btnNew.UseVisualStyleBackColor = False
        Me.btnNew.Visible = False
        '
        'btnSanad
        '
        Me.btnSanad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSanad.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.btnSanad.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSanad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(82, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.btnSanad.Location = New System.Drawing.Point(493, 493)
        Me.btnSanad.MaskType = Component_Library.MaskButton.Type.StandardButtons
        Me.btnSanad.Name = "btnSanad"
        Me.btnSanad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSanad.SchemeColor = Component_Library.MaskButton.Scheme.White
        Me.btnSanad.Size = New System.Drawing.Size(143, 25)
        Me.btnSanad.TabIndex = 13
        Me.btnSanad.Text = "صدور سند"
        Me.btnSanad.UseVisualStyleBackColor = False
        Me.btnSanad.Visible = False
        '
        'btnRowDel
        '
        Me.btnRowDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRowDel.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.btnRowDel.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRowDel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(82, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.btnRowDel.Location = New System.Drawing.Point(650, 493)
        Me.btnRowDel.MaskType = Component_Library.MaskButton.Type.StandardButtons
        Me.btnRowDel.Name = "btnRowDel"
        Me.btnRowDel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnRowDel.SchemeColor = Component_Library.MaskButton.Scheme.White
        Me.btnRowDel.Size = New System.Drawing.Size(108, 25)
        Me.btnRowDel.TabIndex = 9
        Me.btnRowDel.Text = "حذف ردیف"
        Me.btnRowDel.UseVisualStyleBackColor = False
        '
        'btnRowNew
        '
        Me.btnRowNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRowNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.btnRowNew.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRowNew.ForeColor = System.Drawing.Color.FromArgb(CType(CType(82, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.btnRowNew.Location = New System.Drawing.Point(762, 493)
        Me.btnRowNew.MaskType = Component_Library.MaskButton.Type.StandardButtons
        Me.btnRowNew.Name = "btnRowNew"
        Me.btnRowNew.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnRowNew.SchemeColor = Component_Library.MaskButton.Scheme.White
        Me.btnRowNew.Size = New System.Drawing.Size(108, 25)
        Me.btnRowNew.TabIndex = 7
        Me.btnRowNew.Text = "ردیف جدید"
        Me.btnRowNew.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.btnDelete.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(82, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.btnDelete.Location = New System.Drawing.Point(762, 493)
        Me.btnDelete.MaskType = Component_Library.MaskButton.Type.StandardButtons
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnDelete.SchemeColor = Component_Library.MaskButton.Scheme.White
        Me.btnDelete.Size = New System.Drawing.Size(108, 25)
        Me.btnDelete.TabIndex = 8
        Me.btnDelete.Text = "حذف"
        Me.btnDelete.UseVisualStyleBackColor = False
        Me.btnDelete.Visible = False
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.btnEdit.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(82, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.btnEdit.Location = New System.Drawing.Point(884, 493)
        Me.btnEdit.MaskType = Component_Library.MaskButton.Type.StandardButtons
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnEdit.SchemeColor = Component_Library.MaskButton.Scheme.White
        Me.btnEdit.Size = New System.Drawing.Size(108, 25)
        Me.btnEdit.TabIndex = 9
        Me.btnEdit.Text = "ویرایش"
        Me.btnEdit.UseVisualStyleBackColor = False
        Me.btnEdit.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.btnSave.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.FromArgb(CType(CType(82, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.btnSave.Location = New System.Drawing.Point(884, 493)
        Me.btnSave.MaskType = Component_Library.MaskButton.Type.StandardButtons
        Me.btnSave.Name = "btnSave"
        Me.btnSave.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSave.SchemeColor = Component_Library.MaskButton.Scheme.White
        Me.btnSave.Size = New System.Drawing.Size(108, 25)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "ثبت و جدید"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnConvert
        '
        Me.btnConvert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConvert.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.btnConvert.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConvert.ForeColor = System.Drawing.Color.FromArgb(CType(CType(82, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.btnConvert.Location = New System.Drawing.Point(7, 493)
        Me.btnConvert.MaskType = Component_Library.MaskButton.Type.StandardButtons
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnConvert.SchemeColor = Component_Library.MaskButton.Scheme.White
        Me.btnConvert.Size = New System.Drawing.Size(176, 25)
        Me.btnConvert.TabIndex = 76
        Me.btnConvert.Text = "تبدیل عمده به خرده"
        Me.btnConvert.UseVisualStyleBackColor = False
        Me.btnConvert.Visible = False
        '
        'PCPos
        '
        Me.PCPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PCPos.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.PCPos.Font = New System.Drawing.Font("B Koodak", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PCPos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(82, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.PCPos.Location = New System.Drawing.Point(253, 493)
        Me.PCPos.MaskType = Component_Library.MaskButton.Type.StandardButtons
        Me.PCPos.Name = "PCPos"
        Me.PCPos.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.PCPos.SchemeColor = Component_Library.MaskButton.Scheme.White
        Me.PCPos.Size = New System.Drawing.Size(120, 25)
        Me.PCPos.TabIndex = 80
        Me.PCPos.Text = "دستگاه پوز"
        Me.PCPos.UseVisualStyleBackColor = False
        '
        'strFactor
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(997, 548)
        Me.Controls.Add(Me.PCPos)
        Me.Controls.Add(Me.BtnChangePrice)
        Me.Controls.Add(Me.txtChekMande)
        Me.Controls.Add(Me.btnSMS)
        Me.Controls.Add(Me.chkMaliatAvarez)
        Me.Controls.Add(Me.chkDarsad)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.grdFactor)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.grpKalaInfo)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnSanad)
        Me.Controls.Add(Me.lblSpace)
        Me.Controls.Add(Me.grpRadif)
        Me.Controls.Add(Me.grpTitle)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.grpSum)
        Me.Controls.Add(Me.btnRowDel)
        Me.Controls.Add(Me.btnRowNew)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnConvert)
        Me.Controls.Add(Me.btnSood)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "WindowTitle", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = My.MySettings.Default.xFont
        Me.HelpButton = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(713, 482)
        Me.Name = "strFactor"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.grpSum.ResumeLayout(False)
        Me.grpSum.PerformLayout()
        Me.grpTitle.ResumeLayout(False)
        Me.grpTitle.PerformLayout()
        Me.pnlAcc2.ResumeLayout(False)
        Me.pnl3.ResumeLayout(False)
        Me.pnl3.PerformLayout()
        Me.pnl2.ResumeLayout(False)
        Me.pnl2.PerformLayout()
        Me.pnl1.ResumeLayout(False)
        Me.grpRadif.ResumeLayout(False)
        Me.grpRadif.PerformLayout()
        Me.pnlNaghd.ResumeLayout(False)
        Me.pnlNaghd.PerformLayout()
        Me.grpKalaInfo.ResumeLayout(False)
        Me.pnlLastKharid.ResumeLayout(False)
        Me.pnlLastKharid.PerformLayout()
        Me.pnlLastForosh.ResumeLayout(False)
        Me.pnlLastForosh.PerformLayout()
        Me.pnlMojodi.ResumeLayout(False)
        Me.pnlMojodi.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.grdFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
