Namespace الماس
Partial Class misPrsnKalaPriod
    Inherits clsForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.grpTitle = New System.Windows.Forms.GroupBox
        Me.pnlAnbar = New System.Windows.Forms.Panel
        Me.txtAnbar = New System.Windows.Forms.Label
        Me.cmbAnbar = New Component_Library.PopupComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtDateFrom = New Component_Library.PopupComboBox
        Me.txtDateTo = New Component_Library.PopupComboBox
        Me.txtPrsnName = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbPrsn = New Component_Library.PopupComboBox
        Me.lbl = New System.Windows.Forms.Label
        Me.grdCbtPrsn = New Component_Library.DataGridControl
        Me.DataGridTableStyleControl1 = New Component_Library.DataGridTableStyleControl
        Me.colRadif = New Component_Library.FormattableTextBoxColumn
        Me.colDate = New Component_Library.FormattableTextBoxColumn
        Me.colNo = New Component_Library.FormattableTextBoxColumn
        Me.colKind = New Component_Library.FormattableTextBoxColumn
        Me.colSharh = New Component_Library.FormattableTextBoxColumn
        Me.colBed = New Component_Library.FormattableTextBoxColumn
        Me.colBes = New Component_Library.FormattableTextBoxColumn
        Me.colMande = New Component_Library.FormattableTextBoxColumn
        Me.colIsBed = New Component_Library.FormattableTextBoxColumn
        Me.colCheck = New Component_Library.FormattableBooleanColumn
        Me.DataGridTableStyleControl2 = New Component_Library.DataGridTableStyleControl
        Me.colKala = New Component_Library.FormattableTextBoxColumn
        Me.colVNum = New Component_Library.FormattableTextBoxColumn
        Me.colVMab = New Component_Library.FormattableTextBoxColumn
        Me.colSNum = New Component_Library.FormattableTextBoxColumn
        Me.colSMab = New Component_Library.FormattableTextBoxColumn
        Me.colMNum = New Component_Library.FormattableTextBoxColumn
        Me.colMMab = New Component_Library.FormattableTextBoxColumn
        Me.DataGridTableStyleControl3 = New Component_Library.DataGridTableStyleControl
        Me.StatusBar = New System.Windows.Forms.StatusBar
        Me.btnOK = New Component_Library.MaskButton
        Me.DataGridTextBoxColumnControl7 = New Component_Library.DataGridTextBoxColumnControl
        Me.pnlHsb = New System.Windows.Forms.GroupBox
        Me.pnlModat = New System.Windows.Forms.Panel
        Me.txtAvgDiff = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnAvg = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblBed = New System.Windows.Forms.Label
        Me.lblBes = New System.Windows.Forms.Label
        Me.txtMande = New System.Windows.Forms.Label
        Me.pnlKala = New System.Windows.Forms.GroupBox
        Me.txtNumV = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtNumS = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtSumV = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtSumS = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtMAvg = New System.Windows.Forms.Label
        Me.txtNAvg = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTitle = New Component_Library.CustomLabel
        Me.btnExcel = New Component_Library.MaskButton
        Me.grpTitle.SuspendLayout()
        Me.pnlAnbar.SuspendLayout()
        CType(Me.grdCbtPrsn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHsb.SuspendLayout()
        Me.pnlModat.SuspendLayout()
        Me.pnlKala.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpTitle
        '
        Me.grpTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTitle.Controls.Add(Me.pnlAnbar)
        Me.grpTitle.Controls.Add(Me.txtDateFrom)
        Me.grpTitle.Controls.Add(Me.txtDateTo)
        Me.grpTitle.Controls.Add(Me.txtPrsnName)
        Me.grpTitle.Controls.Add(Me.Label4)
        Me.grpTitle.Controls.Add(Me.Label5)
        Me.grpTitle.Controls.Add(Me.cmbPrsn)
        Me.grpTitle.Controls.Add(Me.lbl)
        Me.grpTitle.ForeColor = System.Drawing.Color.DarkRed
        Me.grpTitle.Location = New System.Drawing.Point(8, 39)
        Me.grpTitle.Name = "grpTitle"
        Me.grpTitle.Size = New System.Drawing.Size(778, 75)
        Me.grpTitle.TabIndex = 0
        Me.grpTitle.TabStop = False
        Me.grpTitle.Text = "<<مشخصات مصرف کننده>>"
        '
        'pnlAnbar
        '
        Me.pnlAnbar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlAnbar.Controls.Add(Me.txtAnbar)
        Me.pnlAnbar.Controls.Add(Me.cmbAnbar)
        Me.pnlAnbar.Controls.Add(Me.Label8)
        Me.pnlAnbar.Location = New System.Drawing.Point(347, 44)
        Me.pnlAnbar.Name = "pnlAnbar"
        Me.pnlAnbar.Size = New System.Drawing.Size(407, 26)
        Me.pnlAnbar.TabIndex = 63
        Me.pnlAnbar.Visible = False
        '
        'txtAnbar
        '
        Me.txtAnbar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAnbar.BackColor = System.Drawing.Color.FloralWhite
        Me.txtAnbar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtAnbar.Enabled = False
        Me.txtAnbar.Location = New System.Drawing.Point(0, 3)
        Me.txtAnbar.Name = "txtAnbar"
        Me.txtAnbar.Size = New System.Drawing.Size(266, 21)
        Me.txtAnbar.TabIndex = 67
        Me.txtAnbar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbAnbar
        '
        Me.cmbAnbar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAnbar.FlatComboStyle = Component_Library.PopupComboBox.styles.[Default]
        Me.cmbAnbar.Location = New System.Drawing.Point(269, 2)
        Me.cmbAnbar.MaskType = Component_Library.MaskTextBox.Type.numString
        Me.cmbAnbar.MaxLength = 2
        Me.cmbAnbar.MoveWithEnter = True
        Me.cmbAnbar.Name = "cmbAnbar"
        Me.cmbAnbar.ReadOnly = False
        Me.cmbAnbar.Size = New System.Drawing.Size(88, 29)
        Me.cmbAnbar.TabIndex = 66
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(365, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 20)
        Me.Label8.TabIndex = 68
        Me.Label8.Text = "انبار:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDateFrom
        '
        Me.txtDateFrom.FlatComboStyle = Component_Library.PopupComboBox.styles.[Default]
        Me.txtDateFrom.Location = New System.Drawing.Point(139, 21)
        Me.txtDateFrom.MaskType = Component_Library.MaskTextBox.Type.Date
        Me.txtDateFrom.MaxLength = 6
        Me.txtDateFrom.MoveWithEnter = True
        Me.txtDateFrom.Name = "txtDateFrom"
        Me.txtDateFrom.ReadOnly = False
        Me.txtDateFrom.Size = New System.Drawing.Size(110, 29)
        Me.txtDateFrom.TabIndex = 1
        '
        'txtDateTo
        '
        Me.txtDateTo.FlatComboStyle = Component_Library.PopupComboBox.styles.[Default]
        Me.txtDateTo.Location = New System.Drawing.Point(6, 21)
        Me.txtDateTo.MaskType = Component_Library.MaskTextBox.Type.Date
        Me.txtDateTo.MaxLength = 6
        Me.txtDateTo.MoveWithEnter = True
        Me.txtDateTo.Name = "txtDateTo"
        Me.txtDateTo.ReadOnly = False
        Me.txtDateTo.Size = New System.Drawing.Size(110, 29)
        Me.txtDateTo.TabIndex = 2
        '
        'txtPrsnName
        '
        Me.txtPrsnName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPrsnName.BackColor = System.Drawing.Color.FloralWhite
        Me.txtPrsnName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtPrsnName.Enabled = False
        Me.txtPrsnName.Location = New System.Drawing.Point(347, 20)
        Me.txtPrsnName.Name = "txtPrsnName"
        Me.txtPrsnName.Size = New System.Drawing.Size(266, 21)
        Me.txtPrsnName.TabIndex = 1
        Me.txtPrsnName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(251, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 20)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = ":النام "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(116, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 20)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "از:"
        '
        'cmbPrsn
        '
        Me.cmbPrsn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPrsn.FlatComboStyle = Component_Library.PopupComboBox.styles.[Default]
        Me.cmbPrsn.Location = New System.Drawing.Point(616, 19)
        Me.cmbPrsn.MaskType = Component_Library.MaskTextBox.Type.numString
        Me.cmbPrsn.MaxLength = 8
        Me.cmbPrsn.MoveWithEnter = False
        Me.cmbPrsn.Name = "cmbPrsn"
        Me.cmbPrsn.ReadOnly = False
        Me.cmbPrsn.Size = New System.Drawing.Size(86, 29)
        Me.cmbPrsn.TabIndex = 0
        '
        'lbl
        '
        Me.lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl.AutoSize = True
        Me.lbl.Location = New System.Drawing.Point(711, 24)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(43, 20)
        Me.lbl.TabIndex = 62
        Me.lbl.Text = "کد پرسنل"
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grdCbtPrsn
        '
        Me.grdCbtPrsn.AlternatingBackColor = System.Drawing.Color.OldLace
        Me.grdCbtPrsn.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdCbtPrsn.BackColor = System.Drawing.Color.LemonChiffon
        Me.grdCbtPrsn.BackgroundColor = System.Drawing.Color.LightGray
        Me.grdCbtPrsn.CaptionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.grdCbtPrsn.CaptionForeColor = System.Drawing.Color.OldLace
        Me.grdCbtPrsn.CaptionText = "<<گروه حساب ها>>"
        Me.grdCbtPrsn.ColumnResize = -1
        Me.grdCbtPrsn.DataMember = ""
        Me.grdCbtPrsn.FlatMode = True
        Me.grdCbtPrsn.ForeColor = System.Drawing.Color.SaddleBrown
        Me.grdCbtPrsn.GridLineColor = System.Drawing.Color.Khaki
        Me.grdCbtPrsn.HeaderBackColor = System.Drawing.Color.Sienna
        Me.grdCbtPrsn.HeaderForeColor = System.Drawing.Color.PapayaWhip
        Me.grdCbtPrsn.LinkColor = System.Drawing.Color.Teal
        Me.grdCbtPrsn.Location = New System.Drawing.Point(8, 118)
        Me.grdCbtPrsn.MoveWithEnter = True
        Me.grdCbtPrsn.Name = "grdCbtPrsn"
        Me.grdCbtPrsn.RowHeaderWidth = 16
        Me.grdCbtPrsn.SchemeColor = Component_Library.DataGridControl.Scheme.TrackingDatabase
        Me.grdCbtPrsn.SelectionBackColor = System.Drawing.Color.Orange
        Me.grdCbtPrsn.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        Me.grdCbtPrsn.SetColumnSize = 0
        Me.grdCbtPrsn.Size = New System.Drawing.Size(779, 275)
        Me.grdCbtPrsn.TabIndex = 2
        Me.grdCbtPrsn.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyleControl1, Me.DataGridTableStyleControl2, Me.DataGridTableStyleControl3})
        Me.grdCbtPrsn.Tip = False
        '
        'DataGridTableStyleControl1
        '
        Me.DataGridTableStyleControl1.AllowSorting = False
        Me.DataGridTableStyleControl1.AlternatingBackColor = System.Drawing.Color.OldLace
        Me.DataGridTableStyleControl1.BackColor = System.Drawing.Color.LemonChiffon
        Me.DataGridTableStyleControl1.DataGrid = Me.grdCbtPrsn
        Me.DataGridTableStyleControl1.ForeColor = System.Drawing.Color.SaddleBrown
        Me.DataGridTableStyleControl1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colRadif, Me.colDate, Me.colNo, Me.colKind, Me.colSharh, Me.colBed, Me.colBes, Me.colMande, Me.colIsBed, Me.colCheck})
        Me.DataGridTableStyleControl1.GridLineColor = System.Drawing.Color.Khaki
        Me.DataGridTableStyleControl1.HeaderBackColor = System.Drawing.Color.Sienna
        Me.DataGridTableStyleControl1.HeaderForeColor = System.Drawing.Color.PapayaWhip
        Me.DataGridTableStyleControl1.LinkColor = System.Drawing.Color.Teal
        Me.DataGridTableStyleControl1.RowHeaderWidth = 16
        Me.DataGridTableStyleControl1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.TrackingDatabase
        Me.DataGridTableStyleControl1.SelectionBackColor = System.Drawing.Color.Orange
        Me.DataGridTableStyleControl1.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        '
        'colRadif
        '
        Me.colRadif.Format = ""
        Me.colRadif.FormatInfo = Nothing
        Me.colRadif.MappingName = "radif"
        Me.colRadif.NullText = ""
        Me.colRadif.ReadOnly = True
        Me.colRadif.Width = 50
        '
        'colDate
        '
        Me.colDate.Format = ""
        Me.colDate.FormatInfo = Nothing
        Me.colDate.HeaderText = "<< تاريخ >>"
        Me.colDate.MappingName = "tarikh"
        Me.colDate.NullText = ""
        Me.colDate.ReadOnly = True
        Me.colDate.Width = 85
        '
        'colNo
        '
        Me.colNo.Format = ""
        Me.colNo.FormatInfo = Nothing
        Me.colNo.HeaderText = "<< شماره >>"
        Me.colNo.MappingName = "shFact"
        Me.colNo.NullText = ""
        Me.colNo.ReadOnly = True
        Me.colNo.Width = 50
        '
        'colKind
        '
        Me.colKind.Format = ""
        Me.colKind.FormatInfo = Nothing
        Me.colKind.HeaderText = "<< نوع >>"
        Me.colKind.MappingName = "nou"
        Me.colKind.NullText = ""
        Me.colKind.ReadOnly = True
        Me.colKind.Width = 90
        '
        'colSharh
        '
        Me.colSharh.Format = ""
        Me.colSharh.FormatInfo = Nothing
        Me.colSharh.HeaderText = "<< شرح >>"
        Me.colSharh.MappingName = "prnSharh"
        Me.colSharh.NullText = ""
        Me.colSharh.ReadOnly = True
        Me.colSharh.Width = 75
        '
        'colBed
        '
        Me.colBed.Format = "#,###,###,###,###"
        Me.colBed.FormatInfo = Nothing
        Me.colBed.HeaderText = "<<بدهكار>>"
        Me.colBed.MappingName = "bed"
        Me.colBed.NullText = "0.00"
        Me.colBed.ReadOnly = True
        Me.colBed.Width = 110
        '
        'colBes
        '
        Me.colBes.Format = "#,###,###,###,###"
        Me.colBes.FormatInfo = Nothing
        Me.colBes.HeaderText = "<<بستانكار>>"
        Me.colBes.MappingName = "bes"
        Me.colBes.NullText = "0.00"
        Me.colBes.ReadOnly = True
        Me.colBes.Width = 110
        '
        'colMande
        '
        Me.colMande.Format = "#,###,###,###,###"
        Me.colMande.FormatInfo = Nothing
        Me.colMande.HeaderText = "<<باقيمانده>>"
        Me.colMande.MappingName = "mande"
        Me.colMande.NullText = "0.00"
        Me.colMande.ReadOnly = True
        Me.colMande.Width = 110
        '
        'colIsBed
        '
        Me.colIsBed.Format = ""
        Me.colIsBed.FormatInfo = Nothing
        Me.colIsBed.MappingName = "isbed"
        Me.colIsBed.NullText = ""
        Me.colIsBed.ReadOnly = True
        Me.colIsBed.Width = 35
        '
        'colCheck
        '
        Me.colCheck.FalseValue = CType("0.00", Object)
        Me.colCheck.HeaderText = "<< تسويه >>"
        Me.colCheck.MappingName = "resMos"
        Me.colCheck.NullText = "0.00"
        Me.colCheck.TrueValue = CType("True", Object)
        Me.colCheck.Width = 30
        '
        'DataGridTableStyleControl2
        '
        Me.DataGridTableStyleControl2.AlternatingBackColor = System.Drawing.Color.OldLace
        Me.DataGridTableStyleControl2.BackColor = System.Drawing.Color.LemonChiffon
        Me.DataGridTableStyleControl2.DataGrid = Me.grdCbtPrsn
        Me.DataGridTableStyleControl2.ForeColor = System.Drawing.Color.SaddleBrown
        Me.DataGridTableStyleControl2.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colRadif, Me.colDate, Me.colNo, Me.colKind, Me.colKala, Me.colVNum, Me.colVMab, Me.colSNum, Me.colSMab, Me.colMNum, Me.colMMab})
        Me.DataGridTableStyleControl2.GridLineColor = System.Drawing.Color.Khaki
        Me.DataGridTableStyleControl2.HeaderBackColor = System.Drawing.Color.Sienna
        Me.DataGridTableStyleControl2.HeaderForeColor = System.Drawing.Color.PapayaWhip
        Me.DataGridTableStyleControl2.LinkColor = System.Drawing.Color.Teal
        Me.DataGridTableStyleControl2.RowHeaderWidth = 16
        Me.DataGridTableStyleControl2.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.TrackingDatabase
        Me.DataGridTableStyleControl2.SelectionBackColor = System.Drawing.Color.Orange
        Me.DataGridTableStyleControl2.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        '
        'colKala
        '
        Me.colKala.Format = ""
        Me.colKala.FormatInfo = Nothing
        Me.colKala.HeaderText = "<< کالا >>"
        Me.colKala.MappingName = "kala"
        Me.colKala.NullText = ""
        Me.colKala.ReadOnly = True
        Me.colKala.Width = 120
        '
        'colVNum
        '
        Me.colVNum.Format = "0.00"
        Me.colVNum.FormatInfo = Nothing
        Me.colVNum.HeaderText = "تعداد"
        Me.colVNum.MappingName = "VNum"
        Me.colVNum.NullText = ""
        Me.colVNum.ReadOnly = True
        Me.colVNum.Width = 35
        '
        'colVMab
        '
        Me.colVMab.Format = "#,###,###,###,###"
        Me.colVMab.FormatInfo = Nothing
        Me.colVMab.HeaderText = "<<مبلغ>>"
        Me.colVMab.MappingName = "VMab"
        Me.colVMab.NullText = ""
        Me.colVMab.ReadOnly = True
        Me.colVMab.Width = 67
        '
        'colSNum
        '
        Me.colSNum.Format = ""
        Me.colSNum.FormatInfo = Nothing
        Me.colSNum.HeaderText = "تعداد"
        Me.colSNum.MappingName = "SNum"
        Me.colSNum.NullText = ""
        Me.colSNum.ReadOnly = True
        Me.colSNum.Width = 30
        '
        'colSMab
        '
        Me.colSMab.Format = "#,###,###,###,###"
        Me.colSMab.FormatInfo = Nothing
        Me.colSMab.HeaderText = "<<مبلغ>>"
        Me.colSMab.MappingName = "SMab"
        Me.colSMab.NullText = ""
        Me.colSMab.ReadOnly = True
        Me.colSMab.Width = 67
        '
        'colMNum
        '
        Me.colMNum.Format = ""
        Me.colMNum.FormatInfo = Nothing
        Me.colMNum.HeaderText = "تعداد"
        Me.colMNum.MappingName = "MNum"
        Me.colMNum.NullText = ""
        Me.colMNum.ReadOnly = True
        Me.colMNum.Width = 30
        '
        'colMMab
        '
        Me.colMMab.Format = "#,###,###,###,###"
        Me.colMMab.FormatInfo = Nothing
        Me.colMMab.HeaderText = "<<مبلغ>>"
        Me.colMMab.MappingName = "MMab"
        Me.colMMab.NullText = ""
        Me.colMMab.ReadOnly = True
        Me.colMMab.Width = 67
        '
        'DataGridTableStyleControl3
        '
        Me.DataGridTableStyleControl3.AllowSorting = False
        Me.DataGridTableStyleControl3.AlternatingBackColor = System.Drawing.Color.OldLace
        Me.DataGridTableStyleControl3.BackColor = System.Drawing.Color.LemonChiffon
        Me.DataGridTableStyleControl3.DataGrid = Me.grdCbtPrsn
        Me.DataGridTableStyleControl3.ForeColor = System.Drawing.Color.SaddleBrown
        Me.DataGridTableStyleControl3.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colRadif, Me.colDate, Me.colNo, Me.colKind, Me.colSharh, Me.colBed, Me.colBes, Me.colMande, Me.colIsBed, Me.colCheck})
        Me.DataGridTableStyleControl3.GridLineColor = System.Drawing.Color.Khaki
        Me.DataGridTableStyleControl3.HeaderBackColor = System.Drawing.Color.Sienna
        Me.DataGridTableStyleControl3.HeaderForeColor = System.Drawing.Color.PapayaWhip
        Me.DataGridTableStyleControl3.LinkColor = System.Drawing.Color.Teal
        Me.DataGridTableStyleControl3.RowHeaderWidth = 16
        Me.DataGridTableStyleControl3.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.TrackingDatabase
        Me.DataGridTableStyleControl3.SelectionBackColor = System.Drawing.Color.Orange
        Me.DataGridTableStyleControl3.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 528)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(794, 22)
        Me.StatusBar.TabIndex = 5
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.Moccasin
        Me.btnOK.ForeColor = System.Drawing.Color.SaddleBrown
        Me.btnOK.Location = New System.Drawing.Point(550, 495)
        Me.btnOK.MaskType = Component_Library.MaskButton.Type.Button
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOK.SchemeColor = Component_Library.MaskButton.Scheme.DataBase
        Me.btnOK.Size = New System.Drawing.Size(237, 25)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "پرينت"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'DataGridTextBoxColumnControl7
        '
        Me.DataGridTextBoxColumnControl7.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.numGridString
        Me.DataGridTextBoxColumnControl7.DefaultValue = ""
        Me.DataGridTextBoxColumnControl7.Format = ""
        Me.DataGridTextBoxColumnControl7.FormatInfo = Nothing
        Me.DataGridTextBoxColumnControl7.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.Default
        Me.DataGridTextBoxColumnControl7.MaxFixLength = 0
        Me.DataGridTextBoxColumnControl7.MaxFloatLength = 0
        Me.DataGridTextBoxColumnControl7.MaxLength = 32767
        Me.DataGridTextBoxColumnControl7.txt = ""
        Me.DataGridTextBoxColumnControl7.Width = 75
        '
        'pnlHsb
        '
        Me.pnlHsb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHsb.Controls.Add(Me.pnlModat)
        Me.pnlHsb.Controls.Add(Me.Label7)
        Me.pnlHsb.Controls.Add(Me.Label6)
        Me.pnlHsb.Controls.Add(Me.Label2)
        Me.pnlHsb.Controls.Add(Me.lblBed)
        Me.pnlHsb.Controls.Add(Me.lblBes)
        Me.pnlHsb.Controls.Add(Me.txtMande)
        Me.pnlHsb.Location = New System.Drawing.Point(7, 395)
        Me.pnlHsb.Name = "pnlHsb"
        Me.pnlHsb.Size = New System.Drawing.Size(778, 94)
        Me.pnlHsb.TabIndex = 66
        Me.pnlHsb.TabStop = False
        '
        'pnlModat
        '
        Me.pnlModat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlModat.Controls.Add(Me.txtAvgDiff)
        Me.pnlModat.Controls.Add(Me.Label14)
        Me.pnlModat.Controls.Add(Me.Label13)
        Me.pnlModat.Controls.Add(Me.btnAvg)
        Me.pnlModat.Location = New System.Drawing.Point(340, 14)
        Me.pnlModat.Name = "pnlModat"
        Me.pnlModat.Size = New System.Drawing.Size(415, 26)
        Me.pnlModat.TabIndex = 84
        '
        'txtAvgDiff
        '
        Me.txtAvgDiff.BackColor = System.Drawing.Color.FloralWhite
        Me.txtAvgDiff.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtAvgDiff.ForeColor = System.Drawing.Color.Red
        Me.txtAvgDiff.Location = New System.Drawing.Point(40, 3)
        Me.txtAvgDiff.Name = "txtAvgDiff"
        Me.txtAvgDiff.Size = New System.Drawing.Size(112, 21)
        Me.txtAvgDiff.TabIndex = 80
        Me.txtAvgDiff.Text = "0.00"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(14, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 20)
        Me.Label14.TabIndex = 83
        Me.Label14.Text = "روز"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(185, 7)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(135, 20)
        Me.Label13.TabIndex = 81
        Me.Label13.Text = "میزان عدم تراز روزانه:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnAvg
        '
        Me.btnAvg.Location = New System.Drawing.Point(156, 2)
        Me.btnAvg.Name = "btnAvg"
        Me.btnAvg.Size = New System.Drawing.Size(23, 23)
        Me.btnAvg.TabIndex = 82
        Me.btnAvg.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(252, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 20)
        Me.Label7.TabIndex = 79
        Me.Label7.Text = "مـــانده:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(252, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 20)
        Me.Label6.TabIndex = 78
        Me.Label6.Text = "جــــــــــمع :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(252, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 20)
        Me.Label2.TabIndex = 77
        Me.Label2.Text = "معــاملات :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBed
        '
        Me.lblBed.BackColor = System.Drawing.Color.FloralWhite
        Me.lblBed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBed.ForeColor = System.Drawing.Color.Red
        Me.lblBed.Location = New System.Drawing.Point(7, 66)
        Me.lblBed.Name = "lblBed"
        Me.lblBed.Size = New System.Drawing.Size(243, 21)
        Me.lblBed.TabIndex = 76
        Me.lblBed.Text = "0.00"
        '
        'lblBes
        '
        Me.lblBes.BackColor = System.Drawing.Color.FloralWhite
        Me.lblBes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBes.ForeColor = System.Drawing.Color.Red
        Me.lblBes.Location = New System.Drawing.Point(7, 39)
        Me.lblBes.Name = "lblBes"
        Me.lblBes.Size = New System.Drawing.Size(243, 21)
        Me.lblBes.TabIndex = 75
        Me.lblBes.Text = "0.00"
        '
        'txtMande
        '
        Me.txtMande.BackColor = System.Drawing.Color.FloralWhite
        Me.txtMande.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMande.ForeColor = System.Drawing.Color.Red
        Me.txtMande.Location = New System.Drawing.Point(7, 13)
        Me.txtMande.Name = "txtMande"
        Me.txtMande.Size = New System.Drawing.Size(243, 21)
        Me.txtMande.TabIndex = 74
        Me.txtMande.Text = "0.00"
        '
        'pnlKala
        '
        Me.pnlKala.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlKala.Controls.Add(Me.txtNumV)
        Me.pnlKala.Controls.Add(Me.Label12)
        Me.pnlKala.Controls.Add(Me.txtNumS)
        Me.pnlKala.Controls.Add(Me.Label11)
        Me.pnlKala.Controls.Add(Me.txtSumV)
        Me.pnlKala.Controls.Add(Me.Label10)
        Me.pnlKala.Controls.Add(Me.txtSumS)
        Me.pnlKala.Controls.Add(Me.Label9)
        Me.pnlKala.Controls.Add(Me.txtMAvg)
        Me.pnlKala.Controls.Add(Me.txtNAvg)
        Me.pnlKala.Controls.Add(Me.Label3)
        Me.pnlKala.Controls.Add(Me.Label1)
        Me.pnlKala.Location = New System.Drawing.Point(7, 395)
        Me.pnlKala.Name = "pnlKala"
        Me.pnlKala.Size = New System.Drawing.Size(778, 94)
        Me.pnlKala.TabIndex = 67
        Me.pnlKala.TabStop = False
        Me.pnlKala.Visible = False
        '
        'txtNumV
        '
        Me.txtNumV.BackColor = System.Drawing.Color.FloralWhite
        Me.txtNumV.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNumV.ForeColor = System.Drawing.Color.Red
        Me.txtNumV.Location = New System.Drawing.Point(440, 66)
        Me.txtNumV.Name = "txtNumV"
        Me.txtNumV.Size = New System.Drawing.Size(255, 21)
        Me.txtNumV.TabIndex = 86
        Me.txtNumV.Text = "0.00"
        Me.txtNumV.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(235, 69)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 20)
        Me.Label12.TabIndex = 85
        Me.Label12.Text = "تعداد فروش:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNumS
        '
        Me.txtNumS.BackColor = System.Drawing.Color.FloralWhite
        Me.txtNumS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNumS.ForeColor = System.Drawing.Color.Red
        Me.txtNumS.Location = New System.Drawing.Point(440, 39)
        Me.txtNumS.Name = "txtNumS"
        Me.txtNumS.Size = New System.Drawing.Size(255, 21)
        Me.txtNumS.TabIndex = 84
        Me.txtNumS.Text = "0.00"
        Me.txtNumS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(235, 42)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 20)
        Me.Label11.TabIndex = 83
        Me.Label11.Text = "تعداد خرید:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSumV
        '
        Me.txtSumV.BackColor = System.Drawing.Color.FloralWhite
        Me.txtSumV.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSumV.ForeColor = System.Drawing.Color.Red
        Me.txtSumV.Location = New System.Drawing.Point(7, 66)
        Me.txtSumV.Name = "txtSumV"
        Me.txtSumV.Size = New System.Drawing.Size(232, 21)
        Me.txtSumV.TabIndex = 82
        Me.txtSumV.Text = "0.00"
        Me.txtSumV.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(692, 69)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 20)
        Me.Label10.TabIndex = 81
        Me.Label10.Text = "جمع فروش:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSumS
        '
        Me.txtSumS.BackColor = System.Drawing.Color.FloralWhite
        Me.txtSumS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSumS.ForeColor = System.Drawing.Color.Red
        Me.txtSumS.Location = New System.Drawing.Point(7, 39)
        Me.txtSumS.Name = "txtSumS"
        Me.txtSumS.Size = New System.Drawing.Size(232, 21)
        Me.txtSumS.TabIndex = 80
        Me.txtSumS.Text = "0.00"
        Me.txtSumS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(692, 42)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 20)
        Me.Label9.TabIndex = 79
        Me.Label9.Text = "جمع خرید:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMAvg
        '
        Me.txtMAvg.BackColor = System.Drawing.Color.FloralWhite
        Me.txtMAvg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMAvg.ForeColor = System.Drawing.Color.Red
        Me.txtMAvg.Location = New System.Drawing.Point(7, 12)
        Me.txtMAvg.Name = "txtMAvg"
        Me.txtMAvg.Size = New System.Drawing.Size(232, 21)
        Me.txtMAvg.TabIndex = 78
        Me.txtMAvg.Text = "0.00"
        Me.txtMAvg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNAvg
        '
        Me.txtNAvg.BackColor = System.Drawing.Color.FloralWhite
        Me.txtNAvg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNAvg.ForeColor = System.Drawing.Color.Red
        Me.txtNAvg.Location = New System.Drawing.Point(440, 12)
        Me.txtNAvg.Name = "txtNAvg"
        Me.txtNAvg.Size = New System.Drawing.Size(255, 21)
        Me.txtNAvg.TabIndex = 77
        Me.txtNAvg.Text = "0.00"
        Me.txtNAvg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(692, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.TabIndex = 76
        Me.Label3.Text = "خرید ماهانه:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(235, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 20)
        Me.Label1.TabIndex = 75
        Me.Label1.Text = "فروش ماهانه:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTitle
        '
        Me.lblTitle.Color1 = System.Drawing.Color.Transparent
        Me.lblTitle.Color2 = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Color2", My.MySettings.Default, "heColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Color1", My.MySettings.Default, "tColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "lineGrad", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Effect = Component_Library.CustomLabel.Effect3D.Shadow
        Me.lblTitle.Font = My.MySettings.Default.tFont
        Me.lblTitle.ForeColor = System.Drawing.Color.FloralWhite
        Me.lblTitle.LinearGradient = Component_Library.CustomLabel.LinearGradients.VIBackwardDiagonal
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTitle.Shadow = System.Drawing.Color.SaddleBrown
        Me.lblTitle.Size = My.MySettings.Default.tSize
        Me.lblTitle.TabIndex = 68
        Me.lblTitle.Text = "اطلاعات مصارف و مصرف کننده ها"
        Me.lblTitle.TextAlign = My.MySettings.Default.tAlign
        '
        'btnExcel
        '
        Me.btnExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExcel.BackColor = System.Drawing.Color.Moccasin
        Me.btnExcel.ForeColor = System.Drawing.Color.SaddleBrown
        Me.btnExcel.Location = New System.Drawing.Point(7, 495)
        Me.btnExcel.MaskType = Component_Library.MaskButton.Type.Button
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnExcel.SchemeColor = Component_Library.MaskButton.Scheme.DataBase
        Me.btnExcel.Size = New System.Drawing.Size(117, 25)
        Me.btnExcel.TabIndex = 69
        Me.btnExcel.Text = "انتقال به اکسل"
        Me.btnExcel.UseVisualStyleBackColor = False
        Me.btnExcel.Visible = False
        '
        'misPrsnKalaPriod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(794, 550)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnExcel)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grdCbtPrsn)
        Me.Controls.Add(Me.grpTitle)
        Me.Controls.Add(Me.pnlHsb)
        Me.Controls.Add(Me.pnlKala)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "fColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = My.MySettings.Default.xFont
        Me.ForeColor = System.Drawing.Color.Maroon
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(426, 408)
        Me.Name = "misPrsnKalaPriod"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShowInTaskbar = False
        Me.Text = "اطلاعات مصارف و مصرف کننده ها"
        Me.grpTitle.ResumeLayout(False)
        Me.grpTitle.PerformLayout()
        Me.pnlAnbar.ResumeLayout(False)
        Me.pnlAnbar.PerformLayout()
        CType(Me.grdCbtPrsn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHsb.ResumeLayout(False)
        Me.pnlHsb.PerformLayout()
        Me.pnlModat.ResumeLayout(False)
        Me.pnlModat.PerformLayout()
        Me.pnlKala.ResumeLayout(False)
        Me.pnlKala.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
