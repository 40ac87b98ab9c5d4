Namespace الماس
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class misGrpHsbPrsn
    Inherits clsForm

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Me.grpTitle = New System.Windows.Forms.GroupBox
        Me.txtToGrp = New System.Windows.Forms.Label
        Me.cmbToGrp = New Component_Library.PopupComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDateFrom = New Component_Library.PopupComboBox
        Me.txtDateTo = New Component_Library.PopupComboBox
        Me.txtFGrp = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbFGrp = New Component_Library.PopupComboBox
        Me.lbl = New System.Windows.Forms.Label
        Me.StatusBar = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.stbFlag = New System.Windows.Forms.StatusBarPanel
        Me.btnOK = New Component_Library.MaskButton
        Me.DataGridTextBoxColumnControl7 = New Component_Library.DataGridTextBoxColumnControl
        Me.lblTitle = New Component_Library.CustomLabel
        Me.grdGrpHsb = New Component_Library.DataGridControl
        Me.DataGridTableStyleControl1 = New Component_Library.DataGridTableStyleControl
        Me.colRadif = New Component_Library.FormattableTextBoxColumn
        Me.colNo = New Component_Library.FormattableTextBoxColumn
        Me.colName = New Component_Library.FormattableTextBoxColumn
        Me.colBed = New Component_Library.FormattableTextBoxColumn
        Me.colBes = New Component_Library.FormattableTextBoxColumn
        Me.colMande = New Component_Library.FormattableTextBoxColumn
        Me.colIsBed = New Component_Library.FormattableTextBoxColumn
        Me.DataGridTableStyleControl2 = New Component_Library.DataGridTableStyleControl
        Me.colRow = New Component_Library.DataGridRowSelectedColumnControl
        Me.colCodeM = New Component_Library.DataGridRowSelectedColumnControl
        Me.colNameM = New Component_Library.DataGridRowSelectedColumnControl
        Me.colBedM = New Component_Library.DataGridRowSelectedColumnControl
        Me.colBesM = New Component_Library.DataGridRowSelectedColumnControl
        Me.colMandeM = New Component_Library.DataGridRowSelectedColumnControl
        Me.colTash = New Component_Library.DataGridRowSelectedColumnControl
        Me.pnlKala = New System.Windows.Forms.GroupBox
        Me.btnSearch = New Component_Library.MaskButton
        Me.chkInText = New System.Windows.Forms.CheckBox
        Me.txtSearch = New Component_Library.MaskTextBox
        Me.lblSearch = New System.Windows.Forms.Label
        Me.txtMande = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnOKPrsn = New Component_Library.MaskButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpTitle.SuspendLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stbFlag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdGrpHsb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlKala.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpTitle
        '
        Me.grpTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTitle.Controls.Add(Me.txtToGrp)
        Me.grpTitle.Controls.Add(Me.cmbToGrp)
        Me.grpTitle.Controls.Add(Me.Label3)
        Me.grpTitle.Controls.Add(Me.txtDateFrom)
        Me.grpTitle.Controls.Add(Me.txtDateTo)
        Me.grpTitle.Controls.Add(Me.txtFGrp)
        Me.grpTitle.Controls.Add(Me.Label4)
        Me.grpTitle.Controls.Add(Me.Label5)
        Me.grpTitle.Controls.Add(Me.cmbFGrp)
        Me.grpTitle.Controls.Add(Me.lbl)
        Me.grpTitle.ForeColor = System.Drawing.Color.Black
        Me.grpTitle.Location = New System.Drawing.Point(8, 36)
        Me.grpTitle.Name = "grpTitle"
        Me.grpTitle.Size = New System.Drawing.Size(824, 79)
        Me.grpTitle.TabIndex = 0
        Me.grpTitle.TabStop = False
        '
        'txtToGrp
        '
        Me.txtToGrp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtToGrp.BackColor = System.Drawing.Color.FloralWhite
        Me.txtToGrp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtToGrp.Enabled = False
        Me.txtToGrp.Location = New System.Drawing.Point(225, 49)
        Me.txtToGrp.Name = "txtToGrp"
        Me.txtToGrp.Size = New System.Drawing.Size(445, 21)
        Me.txtToGrp.TabIndex = 64
        Me.txtToGrp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbToGrp
        '
        Me.cmbToGrp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbToGrp.FlatComboStyle = Component_Library.PopupComboBox.styles.OneButton
        Me.cmbToGrp.Location = New System.Drawing.Point(672, 49)
        Me.cmbToGrp.MaskType = Component_Library.MaskTextBox.Type.Int
        Me.cmbToGrp.MaxLength = 3
        Me.cmbToGrp.MoveWithEnter = False
        Me.cmbToGrp.Name = "cmbToGrp"
        Me.cmbToGrp.ReadOnly = False
        Me.cmbToGrp.Size = New System.Drawing.Size(85, 29)
        Me.cmbToGrp.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(765, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 20)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "تا گروه"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDateFrom
        '
        Me.txtDateFrom.FlatComboStyle = Component_Library.PopupComboBox.styles.OneButton
        Me.txtDateFrom.Location = New System.Drawing.Point(10, 18)
        Me.txtDateFrom.MaskType = Component_Library.MaskTextBox.Type.Date
        Me.txtDateFrom.MaxLength = 6
        Me.txtDateFrom.MoveWithEnter = False
        Me.txtDateFrom.Name = "txtDateFrom"
        Me.txtDateFrom.ReadOnly = False
        Me.txtDateFrom.Size = New System.Drawing.Size(110, 29)
        Me.txtDateFrom.TabIndex = 2
        '
        'txtDateTo
        '
        Me.txtDateTo.FlatComboStyle = Component_Library.PopupComboBox.styles.OneButton
        Me.txtDateTo.Location = New System.Drawing.Point(10, 49)
        Me.txtDateTo.MaskType = Component_Library.MaskTextBox.Type.Date
        Me.txtDateTo.MaxLength = 6
        Me.txtDateTo.MoveWithEnter = False
        Me.txtDateTo.Name = "txtDateTo"
        Me.txtDateTo.ReadOnly = False
        Me.txtDateTo.Size = New System.Drawing.Size(110, 29)
        Me.txtDateTo.TabIndex = 3
        '
        'txtFGrp
        '
        Me.txtFGrp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFGrp.BackColor = System.Drawing.Color.FloralWhite
        Me.txtFGrp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtFGrp.Enabled = False
        Me.txtFGrp.Location = New System.Drawing.Point(225, 21)
        Me.txtFGrp.Name = "txtFGrp"
        Me.txtFGrp.Size = New System.Drawing.Size(445, 21)
        Me.txtFGrp.TabIndex = 1
        Me.txtFGrp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(126, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 20)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "از تاریخ"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(125, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 20)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "تا تاریخ"
        '
        'cmbFGrp
        '
        Me.cmbFGrp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbFGrp.FlatComboStyle = Component_Library.PopupComboBox.styles.OneButton
        Me.cmbFGrp.Location = New System.Drawing.Point(672, 21)
        Me.cmbFGrp.MaskType = Component_Library.MaskTextBox.Type.Int
        Me.cmbFGrp.MaxLength = 3
        Me.cmbFGrp.MoveWithEnter = False
        Me.cmbFGrp.Name = "cmbFGrp"
        Me.cmbFGrp.ReadOnly = False
        Me.cmbFGrp.Size = New System.Drawing.Size(85, 29)
        Me.cmbFGrp.TabIndex = 0
        '
        'lbl
        '
        Me.lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl.AutoSize = True
        Me.lbl.Location = New System.Drawing.Point(765, 25)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(44, 20)
        Me.lbl.TabIndex = 62
        Me.lbl.Text = "از گروه"
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 424)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel3, Me.stbFlag})
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(840, 22)
        Me.StatusBar.TabIndex = 5
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Width = 373
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel2.MinWidth = 150
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        Me.StatusBarPanel2.Width = 150
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel3.MinWidth = 150
        Me.StatusBarPanel3.Name = "StatusBarPanel3"
        Me.StatusBarPanel3.Width = 150
        '
        'stbFlag
        '
        Me.stbFlag.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.stbFlag.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.stbFlag.MinWidth = 150
        Me.stbFlag.Name = "stbFlag"
        Me.stbFlag.Width = 150
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.Moccasin
        Me.btnOK.ForeColor = System.Drawing.Color.SaddleBrown
        Me.btnOK.Location = New System.Drawing.Point(661, 393)
        Me.btnOK.MaskType = Component_Library.MaskButton.Type.View
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOK.SchemeColor = Component_Library.MaskButton.Scheme.Skin
        Me.btnOK.Size = New System.Drawing.Size(172, 26)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "نمایش خلاصه  گروه های حسابداری"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'DataGridTextBoxColumnControl7
        '
        Me.DataGridTextBoxColumnControl7.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.None
        Me.DataGridTextBoxColumnControl7.DefaultValue = ""
        Me.DataGridTextBoxColumnControl7.Format = ""
        Me.DataGridTextBoxColumnControl7.FormatInfo = Nothing
        Me.DataGridTextBoxColumnControl7.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.Normal
        Me.DataGridTextBoxColumnControl7.MaxFixLength = 0
        Me.DataGridTextBoxColumnControl7.MaxFloatLength = 0
        Me.DataGridTextBoxColumnControl7.MaxLength = 32767
        Me.DataGridTextBoxColumnControl7.txt = ""
        Me.DataGridTextBoxColumnControl7.Width = 75
        '
        'lblTitle
        '
        Me.lblTitle.Color1 = System.Drawing.Color.Transparent
        Me.lblTitle.Color2 = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("SkinColor2", My.MySettings.Default, "tSkinColor2", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("SkinColor1", My.MySettings.Default, "tSkinColor1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "tFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Effect = Component_Library.CustomLabel.Effect3D.Gradient
        Me.lblTitle.Font = My.MySettings.Default.tFont
        Me.lblTitle.ForeColor = System.Drawing.Color.FloralWhite
        Me.lblTitle.LinearGradient = Component_Library.CustomLabel.LinearGradients.Vertical
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTitle.Shadow = System.Drawing.Color.SaddleBrown
        Me.lblTitle.Size = My.MySettings.Default.tSize
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "حسابداری"
        Me.lblTitle.TextAlign = My.MySettings.Default.tAlign
        '
        'grdGrpHsb
        '
        Me.grdGrpHsb.AlternatingBackColor = System.Drawing.Color.OldLace
        Me.grdGrpHsb.Anchor = CType((((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top) _
                    Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdGrpHsb.BackColor = System.Drawing.Color.LemonChiffon
        Me.grdGrpHsb.BackgroundColor = System.Drawing.Color.LightGray
        Me.grdGrpHsb.CaptionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.grdGrpHsb.CaptionForeColor = System.Drawing.Color.OldLace
        Me.grdGrpHsb.CaptionText = "حسابداری"
        Me.grdGrpHsb.ColumnResize = Component_Library.DataGridControl.resizeType.On
        Me.grdGrpHsb.DataMember = ""
        Me.grdGrpHsb.FlatMode = True
        Me.grdGrpHsb.ForeColor = System.Drawing.Color.SaddleBrown
        Me.grdGrpHsb.GridLineColor = System.Drawing.Color.Khaki
        Me.grdGrpHsb.HeaderBackColor = System.Drawing.Color.Sienna
        Me.grdGrpHsb.HeaderForeColor = System.Drawing.Color.PapayaWhip
        Me.grdGrpHsb.LinkColor = System.Drawing.Color.Teal
        Me.grdGrpHsb.Location = New System.Drawing.Point(8, 120)
        Me.grdGrpHsb.MoveWithEnter = True
        Me.grdGrpHsb.Name = "grdGrpHsb"
        Me.grdGrpHsb.ReadOnly = True
        Me.grdGrpHsb.RowHeaderWidth = 16
        Me.grdGrpHsb.SchemeColor = Component_Library.DataGridControl.Scheme.Skin
        Me.grdGrpHsb.SelectionBackColor = System.Drawing.Color.Orange
        Me.grdGrpHsb.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        Me.grdGrpHsb.SetColumnSize = Component_Library.DataGridControl.SetSizeType.UnChanged
        Me.grdGrpHsb.Size = New System.Drawing.Size(823, 230)
        Me.grdGrpHsb.TabIndex = 1
        Me.grdGrpHsb.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyleControl1, Me.DataGridTableStyleControl2})
        Me.grdGrpHsb.Tip = False
        '
        'DataGridTableStyleControl1
        '
        Me.DataGridTableStyleControl1.AllowSorting = False
        Me.DataGridTableStyleControl1.AlternatingBackColor = System.Drawing.Color.OldLace
        Me.DataGridTableStyleControl1.BackColor = System.Drawing.Color.LemonChiffon
        Me.DataGridTableStyleControl1.DataGrid = Me.grdGrpHsb
        Me.DataGridTableStyleControl1.ForeColor = System.Drawing.Color.SaddleBrown
        Me.DataGridTableStyleControl1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colRadif, Me.colNo, Me.colName, Me.colBed, Me.colBes, Me.colMande, Me.colIsBed})
        Me.DataGridTableStyleControl1.GridLineColor = System.Drawing.Color.Khaki
        Me.DataGridTableStyleControl1.HeaderBackColor = System.Drawing.Color.Sienna
        Me.DataGridTableStyleControl1.HeaderForeColor = System.Drawing.Color.PapayaWhip
        Me.DataGridTableStyleControl1.LinkColor = System.Drawing.Color.Teal
        Me.DataGridTableStyleControl1.RowHeaderWidth = 16
        Me.DataGridTableStyleControl1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Skin
        Me.DataGridTableStyleControl1.SelectionBackColor = System.Drawing.Color.Orange
        Me.DataGridTableStyleControl1.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        '
        'colRadif
        '
        Me.colRadif.Format = ""
        Me.colRadif.FormatInfo = Nothing
        Me.colRadif.HeaderText = "ردیف"
        Me.colRadif.MappingName = "ردیف"
        Me.colRadif.NullText = ""
        Me.colRadif.ReadOnly = True
        Me.colRadif.Width = 50
        '
        'colNo
        '
        Me.colNo.Format = ""
        Me.colNo.FormatInfo = Nothing
        Me.colNo.HeaderText = "کد"
        Me.colNo.MappingName = "کد"
        Me.colNo.NullText = ""
        Me.colNo.ReadOnly = True
        Me.colNo.Width = 75
        '
        'colName
        '
        Me.colName.Format = ""
        Me.colName.FormatInfo = Nothing
        Me.colName.HeaderText = "نام"
        Me.colName.MappingName = "نام"
        Me.colName.NullText = ""
        Me.colName.ReadOnly = True
        Me.colName.Width = 80
        '
        'colBed
        '
        Me.colBed.Format = ""
        Me.colBed.FormatInfo = Nothing
        Me.colBed.HeaderText = "جمع بدهکار"
        Me.colBed.MappingName = "جمع بدهکار"
        Me.colBed.NullText = ""
        Me.colBed.ReadOnly = True
        Me.colBed.Width = 130
        '
        'colBes
        '
        Me.colBes.Format = ""
        Me.colBes.FormatInfo = Nothing
        Me.colBes.HeaderText = "جمع بستانکار"
        Me.colBes.MappingName = "جمع بستانکار"
        Me.colBes.NullText = ""
        Me.colBes.ReadOnly = True
        Me.colBes.Width = 130
        '
        'colMande
        '
        Me.colMande.Format = ""
        Me.colMande.FormatInfo = Nothing
        Me.colMande.HeaderText = "مانده"
        Me.colMande.MappingName = "مانده"
        Me.colMande.NullText = ""
        Me.colMande.ReadOnly = True
        Me.colMande.Width = 130
        '
        'colIsBed
        '
        Me.colIsBed.Format = ""
        Me.colIsBed.FormatInfo = Nothing
        Me.colIsBed.HeaderText = "وضع"
        Me.colIsBed.MappingName = "وضع"
        Me.colIsBed.NullText = ""
        Me.colIsBed.ReadOnly = True
        Me.colIsBed.Width = 45
        '
        'DataGridTableStyleControl2
        '
        Me.DataGridTableStyleControl2.AllowSorting = False
        Me.DataGridTableStyleControl2.AlternatingBackColor = System.Drawing.Color.OldLace
        Me.DataGridTableStyleControl2.BackColor = System.Drawing.Color.LemonChiffon
        Me.DataGridTableStyleControl2.DataGrid = Me.grdGrpHsb
        Me.DataGridTableStyleControl2.ForeColor = System.Drawing.Color.SaddleBrown
        Me.DataGridTableStyleControl2.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colRow, Me.colCodeM, Me.colNameM, Me.colBedM, Me.colBesM, Me.colMandeM, Me.colTash})
        Me.DataGridTableStyleControl2.GridLineColor = System.Drawing.Color.Khaki
        Me.DataGridTableStyleControl2.HeaderBackColor = System.Drawing.Color.Sienna
        Me.DataGridTableStyleControl2.HeaderForeColor = System.Drawing.Color.PapayaWhip
        Me.DataGridTableStyleControl2.LinkColor = System.Drawing.Color.Teal
        Me.DataGridTableStyleControl2.RowHeaderWidth = 16
        Me.DataGridTableStyleControl2.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Skin
        Me.DataGridTableStyleControl2.SelectionBackColor = System.Drawing.Color.Orange
        Me.DataGridTableStyleControl2.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        '
        'colRow
        '
        Me.colRow.Format = ""
        Me.colRow.FormatInfo = Nothing
        Me.colRow.HeaderText = "ردیف"
        Me.colRow.MappingName = "Column1"
        Me.colRow.NullText = ""
        Me.colRow.Width = 40
        '
        'colCodeM
        '
        Me.colCodeM.Format = ""
        Me.colCodeM.FormatInfo = Nothing
        Me.colCodeM.HeaderText = "کد معین"
        Me.colCodeM.MappingName = "Code"
        Me.colCodeM.NullText = ""
        Me.colCodeM.Width = 75
        '
        'colNameM
        '
        Me.colNameM.Format = ""
        Me.colNameM.FormatInfo = Nothing
        Me.colNameM.HeaderText = "نام معین"
        Me.colNameM.MappingName = "Name"
        Me.colNameM.NullText = ""
        Me.colNameM.Width = 75
        '
        'colBedM
        '
        Me.colBedM.Format = ""
        Me.colBedM.FormatInfo = Nothing
        Me.colBedM.HeaderText = "جمع بدهکار"
        Me.colBedM.MappingName = "bed"
        Me.colBedM.Width = 130
        '
        'colBesM
        '
        Me.colBesM.Format = ""
        Me.colBesM.FormatInfo = Nothing
        Me.colBesM.HeaderText = "جمع بستانکار"
        Me.colBesM.MappingName = "bes"
        Me.colBesM.Width = 130
        '
        'colMandeM
        '
        Me.colMandeM.Format = ""
        Me.colMandeM.FormatInfo = Nothing
        Me.colMandeM.HeaderText = "مانده"
        Me.colMandeM.MappingName = "mande"
        Me.colMandeM.Width = 130
        '
        'colTash
        '
        Me.colTash.Format = ""
        Me.colTash.FormatInfo = Nothing
        Me.colTash.HeaderText = "وضع"
        Me.colTash.MappingName = "tash"
        Me.colTash.Width = 45
        '
        'pnlKala
        '
        Me.pnlKala.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlKala.Controls.Add(Me.btnSearch)
        Me.pnlKala.Controls.Add(Me.chkInText)
        Me.pnlKala.Controls.Add(Me.txtSearch)
        Me.pnlKala.Controls.Add(Me.lblSearch)
        Me.pnlKala.Controls.Add(Me.txtMande)
        Me.pnlKala.Controls.Add(Me.Label2)
        Me.pnlKala.Location = New System.Drawing.Point(8, 349)
        Me.pnlKala.Name = "pnlKala"
        Me.pnlKala.Size = New System.Drawing.Size(822, 40)
        Me.pnlKala.TabIndex = 68
        Me.pnlKala.TabStop = False
        Me.pnlKala.Visible = False
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.btnSearch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(82, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.btnSearch.Location = New System.Drawing.Point(384, 12)
        Me.btnSearch.MaskType = Component_Library.MaskButton.Type.View
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.SchemeColor = Component_Library.MaskButton.Scheme.Skin
        Me.btnSearch.Size = New System.Drawing.Size(80, 24)
        Me.btnSearch.TabIndex = 81
        Me.btnSearch.Text = "جستجو"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'chkInText
        '
        Me.chkInText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkInText.AutoSize = True
        Me.chkInText.BackColor = System.Drawing.Color.Transparent
        Me.chkInText.ForeColor = System.Drawing.Color.DarkRed
        Me.chkInText.Location = New System.Drawing.Point(276, 11)
        Me.chkInText.Name = "chkInText"
        Me.chkInText.Size = New System.Drawing.Size(105, 24)
        Me.chkInText.TabIndex = 82
        Me.chkInText.Text = "عین متن کالا"
        Me.chkInText.UseVisualStyleBackColor = False
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.FlatComboStyle = Component_Library.MaskTextBox.styles.OneButton
        Me.txtSearch.Location = New System.Drawing.Point(470, 13)
        Me.txtSearch.MaskType = Component_Library.MaskTextBox.Type.Num
        Me.txtSearch.MaxFixLength = 0
        Me.txtSearch.MaxFloatLength = 0
        Me.txtSearch.MaxValue = Nothing
        Me.txtSearch.MinValue = Nothing
        Me.txtSearch.MoveWithEnter = False
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(203, 27)
        Me.txtSearch.TabIndex = 80
        '
        'lblSearch
        '
        Me.lblSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSearch.AutoSize = True
        Me.lblSearch.BackColor = System.Drawing.Color.Transparent
        Me.lblSearch.ForeColor = System.Drawing.Color.DarkRed
        Me.lblSearch.Location = New System.Drawing.Point(677, 16)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(128, 20)
        Me.lblSearch.TabIndex = 79
        Me.lblSearch.Text = "جستجو برای کالا :"
        '
        'txtMande
        '
        Me.txtMande.BackColor = System.Drawing.Color.FloralWhite
        Me.txtMande.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMande.ForeColor = System.Drawing.Color.Red
        Me.txtMande.Location = New System.Drawing.Point(4, 13)
        Me.txtMande.Name = "txtMande"
        Me.txtMande.Size = New System.Drawing.Size(200, 21)
        Me.txtMande.TabIndex = 78
        Me.txtMande.Text = " "
        Me.txtMande.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(205, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 20)
        Me.Label2.TabIndex = 75
        Me.Label2.Text = "مانده کل : "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnOKPrsn
        '
        Me.btnOKPrsn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOKPrsn.BackColor = System.Drawing.Color.Moccasin
        Me.btnOKPrsn.ForeColor = System.Drawing.Color.SaddleBrown
        Me.btnOKPrsn.Location = New System.Drawing.Point(475, 393)
        Me.btnOKPrsn.MaskType = Component_Library.MaskButton.Type.View
        Me.btnOKPrsn.Name = "btnOKPrsn"
        Me.btnOKPrsn.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOKPrsn.SchemeColor = Component_Library.MaskButton.Scheme.Skin
        Me.btnOKPrsn.Size = New System.Drawing.Size(172, 26)
        Me.btnOKPrsn.TabIndex = 69
        Me.btnOKPrsn.Text = "گزارش تقکیک شده به کالاها"
        Me.btnOKPrsn.UseVisualStyleBackColor = False
        Me.btnOKPrsn.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(653, 394)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(3, 26)
        Me.Label1.TabIndex = 70
        '
        'misGrpHsbPrsn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(840, 446)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOKPrsn)
        Me.Controls.Add(Me.pnlKala)
        Me.Controls.Add(Me.grdGrpHsb)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpTitle)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "xFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = My.MySettings.Default.xFont
        Me.ForeColor = System.Drawing.Color.Maroon
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(426, 408)
        Me.Name = "misGrpHsbPrsn"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShowInTaskbar = False
        Me.Text = "حسابداری"
        Me.grpTitle.ResumeLayout(False)
        Me.grpTitle.PerformLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stbFlag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdGrpHsb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlKala.ResumeLayout(False)
        Me.pnlKala.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridTableStyleControl2 As Component_Library.DataGridTableStyleControl
    Friend WithEvents txtToGrp As System.Windows.Forms.Label
    Friend WithEvents cmbToGrp As Component_Library.PopupComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DataGridTableStyleControl1 As Component_Library.DataGridTableStyleControl
    Friend WithEvents colRadif As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colNo As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colName As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colBed As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colBes As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colIsBed As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colMande As Component_Library.FormattableTextBoxColumn
    Friend WithEvents grdGrpHsb As Component_Library.DataGridControl
    Friend WithEvents txtDateFrom As Component_Library.PopupComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDateTo As Component_Library.PopupComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblTitle As Component_Library.CustomLabel
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents stbFlag As System.Windows.Forms.StatusBarPanel
    Friend WithEvents btnOK As Component_Library.MaskButton
    Friend WithEvents grpTitle As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridTextBoxColumnControl7 As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents cmbFGrp As Component_Library.PopupComboBox
    Friend WithEvents txtFGrp As System.Windows.Forms.Label
    Friend WithEvents colCodeM As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colNameM As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colRow As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colBedM As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colBesM As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colMandeM As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colTash As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents pnlKala As System.Windows.Forms.GroupBox
    Friend WithEvents txtMande As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnOKPrsn As Component_Library.MaskButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSearch As Component_Library.MaskButton
    Friend WithEvents chkInText As System.Windows.Forms.CheckBox
    Friend WithEvents txtSearch As Component_Library.MaskTextBox
    Friend WithEvents lblSearch As System.Windows.Forms.Label
End Class
End Namespace
