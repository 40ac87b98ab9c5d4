Namespace الماس
Partial Class cbnKhadamat
    Inherits الماس.clsForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmdSetEditKhadamat = New System.Data.SqlClient.SqlCommand()
        Me.cmdDelKhadamat = New System.Data.SqlClient.SqlCommand()
        Me.cmdExportSanad = New System.Data.SqlClient.SqlCommand()
        Me.lblTitle = New Component_Library.CustomLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnNext = New Component_Library.MaskButton()
        Me.btnPreview = New Component_Library.MaskButton()
        Me.txtDP = New Component_Library.PopupComboBox()
        Me.grpTitle = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtMoshtariName = New Component_Library.MaskTextBox()
        Me.txtShrh = New Component_Library.MaskTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSerial = New Component_Library.MaskTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblMande = New System.Windows.Forms.Label()
        Me.txtMande = New System.Windows.Forms.Label()
        Me.txtMoshtari = New Component_Library.PopupComboBox()
        Me.lblDP = New System.Windows.Forms.Label()
        Me.txtDate = New Component_Library.PopupComboBox()
        Me.txtNo = New Component_Library.MaskTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSanad = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtMarkaz = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtKalaName = New Component_Library.MaskTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtKind = New Component_Library.MaskTextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtSerial2 = New Component_Library.MaskTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtMotealegh = New Component_Library.MaskTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtShrh2 = New Component_Library.MaskTextBox()
        Me.txtDateG = New Component_Library.PopupComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDateF = New Component_Library.PopupComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtFactor = New Component_Library.MaskTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtAcc = New Component_Library.PopupComboBox()
        Me.txtAccName = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtSum = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtGhatat = New Component_Library.MaskTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtOjrat = New Component_Library.MaskTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnNew = New Component_Library.MaskButton()
        Me.btnSanad = New Component_Library.MaskButton()
        Me.lblSpace = New System.Windows.Forms.Label()
        Me.lblSpace1 = New System.Windows.Forms.Label()
        Me.btnDelete = New Component_Library.MaskButton()
        Me.btnEdit = New Component_Library.MaskButton()
        Me.btnSave = New Component_Library.MaskButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtDateT = New Component_Library.PopupComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnSMS = New Component_Library.MaskButton()
        Me.grpTitle.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSetEditKhadamat
        '
        Me.cmdSetEditKhadamat.CommandText = "spr_cls_SetEditKhadamat"
        Me.cmdSetEditKhadamat.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdSetEditKhadamat.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("RetVal", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@Serial", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@DP", System.Data.SqlDbType.Int, 4)})
        '
        'cmdDelKhadamat
        '
        Me.cmdDelKhadamat.CommandText = "spr_cls_DelKhadamat"
        Me.cmdDelKhadamat.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdDelKhadamat.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("RetVal", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@TSerial", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@Year", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@DP", System.Data.SqlDbType.Int, 4)})
        '
        'cmdExportSanad
        '
        Me.cmdExportSanad.CommandText = "spr_cls_InsConvertToSanad"
        Me.cmdExportSanad.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdExportSanad.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("RetVal", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@NoSanad", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@Serial", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@Tedad", System.Data.SqlDbType.VarChar, 10), New System.Data.SqlClient.SqlParameter("@UserCode", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@AutoFicheNo", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@LoadSanadHazineh", System.Data.SqlDbType.Bit)})
        '
        'lblTitle
        '
        Me.lblTitle.Color1 = System.Drawing.Color.Transparent
        Me.lblTitle.Color2 = System.Drawing.Color.Peru
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Effect", Global.My.MySettings.Default, "tLabelEffect", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("LinearGradient", Global.My.MySettings.Default, "tGradientStyle", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Shadow", Global.My.MySettings.Default, "tLabelShadow", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Effect = Component_Library.CustomLabel.Effect3D.Emboss
        Me.lblTitle.Font = Global.My.MySettings.Default.tFont
        Me.lblTitle.ForeColor = System.Drawing.Color.PapayaWhip
        Me.lblTitle.LinearGradient = Component_Library.CustomLabel.LinearGradients.Silver1
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTitle.Shadow = System.Drawing.Color.DimGray
        Me.lblTitle.Size = New System.Drawing.Size(761, 34)
        Me.lblTitle.TabIndex = 71
        Me.lblTitle.Text = "خدمات جانبی"
        Me.lblTitle.TextAlign = Global.My.MySettings.Default.tAlign
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 530)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StatusStrip1.Size = New System.Drawing.Size(761, 22)
        Me.StatusStrip1.TabIndex = 73
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNext.Location = New System.Drawing.Point(503, 46)
        Me.btnNext.MaskType = Component_Library.MaskButton.Type.NONE
        Me.btnNext.Name = "btnNext"
        Me.btnNext.SchemeColor = Component_Library.MaskButton.Scheme.Warning
        Me.btnNext.Size = New System.Drawing.Size(32, 21)
        Me.btnNext.TabIndex = 65
        Me.btnNext.Text = "6"
        Me.ToolTip1.SetToolTip(Me.btnNext, "سند بعدی")
        '
        'btnPreview
        '
        Me.btnPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPreview.Location = New System.Drawing.Point(612, 46)
        Me.btnPreview.MaskType = Component_Library.MaskButton.Type.NONE
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.SchemeColor = Component_Library.MaskButton.Scheme.Warning
        Me.btnPreview.Size = New System.Drawing.Size(32, 21)
        Me.btnPreview.TabIndex = 65
        Me.btnPreview.Text = "5"
        Me.ToolTip1.SetToolTip(Me.btnPreview, "سند قبلی")
        '
        'txtDP
        '
        Me.txtDP.FlatComboStyle = Component_Library.PopupComboBox.styles.Under
        Me.txtDP.Location = New System.Drawing.Point(6, 46)
        Me.txtDP.MaskType = Component_Library.MaskTextBox.Type.Numeric
        Me.txtDP.MaxLength = 3
        Me.txtDP.MoveWithEnter = False
        Me.txtDP.Name = "txtDP"
        Me.txtDP.ReadOnly = False
        Me.txtDP.Size = New System.Drawing.Size(89, 29)
        Me.txtDP.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtDP, "دفتر روزنامه")
        '
        'grpTitle
        '
        Me.grpTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTitle.Controls.Add(Me.txtDP)
        Me.grpTitle.Controls.Add(Me.Label6)
        Me.grpTitle.Controls.Add(Me.txtMoshtariName)
        Me.grpTitle.Controls.Add(Me.txtShrh)
        Me.grpTitle.Controls.Add(Me.Label4)
        Me.grpTitle.Controls.Add(Me.txtSerial)
        Me.grpTitle.Controls.Add(Me.Label3)
        Me.grpTitle.Controls.Add(Me.lblMande)
        Me.grpTitle.Controls.Add(Me.btnNext)
        Me.grpTitle.Controls.Add(Me.btnPreview)
        Me.grpTitle.Controls.Add(Me.txtMande)
        Me.grpTitle.Controls.Add(Me.txtMoshtari)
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
        Me.grpTitle.Location = New System.Drawing.Point(12, 36)
        Me.grpTitle.Name = "grpTitle"
        Me.grpTitle.Size = New System.Drawing.Size(741, 136)
        Me.grpTitle.TabIndex = 0
        Me.grpTitle.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(99, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 20)
        Me.Label6.TabIndex = 73
        Me.Label6.Text = "نام صاحب حساب"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMoshtariName
        '
        Me.txtMoshtariName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMoshtariName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoshtariName.FlatComboStyle = Component_Library.MaskTextBox.styles.Under
        Me.txtMoshtariName.Location = New System.Drawing.Point(354, 77)
        Me.txtMoshtariName.MaskType = Component_Library.MaskTextBox.Type.AlfaNumeric
        Me.txtMoshtariName.MaxFixLength = 0
        Me.txtMoshtariName.MaxFloatLength = 0
        Me.txtMoshtariName.MaxLength = 50
        Me.txtMoshtariName.MaxValue = Nothing
        Me.txtMoshtariName.MinValue = Nothing
        Me.txtMoshtariName.MoveWithEnter = True
        Me.txtMoshtariName.Name = "txtMoshtariName"
        Me.txtMoshtariName.Size = New System.Drawing.Size(215, 27)
        Me.txtMoshtariName.TabIndex = 3
        '
        'txtShrh
        '
        Me.txtShrh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtShrh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShrh.FlatComboStyle = Component_Library.MaskTextBox.styles.Under
        Me.txtShrh.Location = New System.Drawing.Point(7, 106)
        Me.txtShrh.MaskType = Component_Library.MaskTextBox.Type.AlfaNumeric
        Me.txtShrh.MaxFixLength = 0
        Me.txtShrh.MaxFloatLength = 0
        Me.txtShrh.MaxLength = 0
        Me.txtShrh.MaxValue = Nothing
        Me.txtShrh.MinValue = Nothing
        Me.txtShrh.MoveWithEnter = True
        Me.txtShrh.Name = "txtShrh"
        Me.txtShrh.Size = New System.Drawing.Size(637, 27)
        Me.txtShrh.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(648, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 20)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "شرح سند"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSerial
        '
        Me.txtSerial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSerial.FlatComboStyle = Component_Library.MaskTextBox.styles.Under
        Me.txtSerial.Location = New System.Drawing.Point(7, 76)
        Me.txtSerial.MaskType = Component_Library.MaskTextBox.Type.AlfaNumeric
        Me.txtSerial.MaxFixLength = 0
        Me.txtSerial.MaxFloatLength = 0
        Me.txtSerial.MaxLength = 10
        Me.txtSerial.MaxValue = Nothing
        Me.txtSerial.MinValue = Nothing
        Me.txtSerial.MoveWithEnter = True
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSerial.Size = New System.Drawing.Size(88, 27)
        Me.txtSerial.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(99, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 20)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "شماره سریال"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMande
        '
        Me.lblMande.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMande.AutoSize = True
        Me.lblMande.Location = New System.Drawing.Point(300, 80)
        Me.lblMande.Name = "lblMande"
        Me.lblMande.Size = New System.Drawing.Size(34, 20)
        Me.lblMande.TabIndex = 68
        Me.lblMande.Text = "مانده"
        Me.lblMande.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMande
        '
        Me.txtMande.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMande.BackColor = System.Drawing.Color.FloralWhite
        Me.txtMande.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMande.Enabled = False
        Me.txtMande.Location = New System.Drawing.Point(202, 76)
        Me.txtMande.Name = "txtMande"
        Me.txtMande.Size = New System.Drawing.Size(96, 21)
        Me.txtMande.TabIndex = 9
        Me.txtMande.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMoshtari
        '
        Me.txtMoshtari.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMoshtari.FlatComboStyle = Component_Library.PopupComboBox.styles.Under
        Me.txtMoshtari.Location = New System.Drawing.Point(571, 76)
        Me.txtMoshtari.MaskType = Component_Library.MaskTextBox.Type.Numeric
        Me.txtMoshtari.MaxLength = 6
        Me.txtMoshtari.MoveWithEnter = True
        Me.txtMoshtari.Name = "txtMoshtari"
        Me.txtMoshtari.ReadOnly = False
        Me.txtMoshtari.Size = New System.Drawing.Size(73, 29)
        Me.txtMoshtari.TabIndex = 2
        '
        'lblDP
        '
        Me.lblDP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDP.AutoSize = True
        Me.lblDP.Location = New System.Drawing.Point(648, 80)
        Me.lblDP.Name = "lblDP"
        Me.lblDP.Size = New System.Drawing.Size(57, 20)
        Me.lblDP.TabIndex = 64
        Me.lblDP.Text = "صاحب حساب"
        Me.lblDP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDate
        '
        Me.txtDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDate.FlatComboStyle = Component_Library.PopupComboBox.styles.Under
        Me.txtDate.Location = New System.Drawing.Point(311, 46)
        Me.txtDate.MaskType = Component_Library.MaskTextBox.Type.Date
        Me.txtDate.MaxLength = 6
        Me.txtDate.MoveWithEnter = True
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ReadOnly = False
        Me.txtDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDate.Size = New System.Drawing.Size(110, 29)
        Me.txtDate.TabIndex = 1
        '
        'txtNo
        '
        Me.txtNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNo.FlatComboStyle = Component_Library.MaskTextBox.styles.Under
        Me.txtNo.Location = New System.Drawing.Point(537, 46)
        Me.txtNo.MaskType = Component_Library.MaskTextBox.Type.Numeric
        Me.txtNo.MaxFixLength = 0
        Me.txtNo.MaxFloatLength = 0
        Me.txtNo.MaxLength = 6
        Me.txtNo.MaxValue = Nothing
        Me.txtNo.MinValue = Nothing
        Me.txtNo.MoveWithEnter = True
        Me.txtNo.Name = "txtNo"
        Me.txtNo.Size = New System.Drawing.Size(72, 27)
        Me.txtNo.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(99, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 20)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "شماره سریال سند"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSanad
        '
        Me.txtSanad.BackColor = System.Drawing.Color.FloralWhite
        Me.txtSanad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSanad.Location = New System.Drawing.Point(7, 17)
        Me.txtSanad.Name = "txtSanad"
        Me.txtSanad.Size = New System.Drawing.Size(88, 21)
        Me.txtSanad.TabIndex = 8
        Me.txtSanad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(425, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.TabIndex = 57
        Me.Label2.Text = "شماره سند"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(648, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 20)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "تاریخ سند"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(648, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 20)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "مرکز[دو]"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMarkaz
        '
        Me.txtMarkaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMarkaz.BackColor = System.Drawing.Color.FloralWhite
        Me.txtMarkaz.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMarkaz.Location = New System.Drawing.Point(503, 17)
        Me.txtMarkaz.Name = "txtMarkaz"
        Me.txtMarkaz.Size = New System.Drawing.Size(141, 21)
        Me.txtMarkaz.TabIndex = 7
        Me.txtMarkaz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Wheat
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtKalaName)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.txtKind)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtSerial2)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtMotealegh)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtShrh2)
        Me.GroupBox1.Controls.Add(Me.txtDateG)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtDateF)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtFactor)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(12, 171)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(741, 207)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(647, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 20)
        Me.Label15.TabIndex = 85
        Me.Label15.Text = "نام کالا"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtKalaName
        '
        Me.txtKalaName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKalaName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKalaName.FlatComboStyle = Component_Library.MaskTextBox.styles.Under
        Me.txtKalaName.Location = New System.Drawing.Point(323, 22)
        Me.txtKalaName.MaskType = Component_Library.MaskTextBox.Type.AlfaNumeric
        Me.txtKalaName.MaxFixLength = 0
        Me.txtKalaName.MaxFloatLength = 0
        Me.txtKalaName.MaxLength = 50
        Me.txtKalaName.MaxValue = Nothing
        Me.txtKalaName.MinValue = Nothing
        Me.txtKalaName.MoveWithEnter = True
        Me.txtKalaName.Name = "txtKalaName"
        Me.txtKalaName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtKalaName.Size = New System.Drawing.Size(321, 27)
        Me.txtKalaName.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(647, 84)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(61, 20)
        Me.Label19.TabIndex = 83
        Me.Label19.Text = "نوع خدمات"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtKind
        '
        Me.txtKind.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKind.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKind.FlatComboStyle = Component_Library.MaskTextBox.styles.Under
        Me.txtKind.Location = New System.Drawing.Point(323, 82)
        Me.txtKind.MaskType = Component_Library.MaskTextBox.Type.AlfaNumeric
        Me.txtKind.MaxFixLength = 0
        Me.txtKind.MaxFloatLength = 0
        Me.txtKind.MaxValue = Nothing
        Me.txtKind.MinValue = Nothing
        Me.txtKind.MoveWithEnter = True
        Me.txtKind.Name = "txtKind"
        Me.txtKind.Size = New System.Drawing.Size(321, 27)
        Me.txtKind.TabIndex = 2
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(647, 54)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 20)
        Me.Label18.TabIndex = 81
        Me.Label18.Text = "سریال"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSerial2
        '
        Me.txtSerial2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSerial2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSerial2.FlatComboStyle = Component_Library.MaskTextBox.styles.Under
        Me.txtSerial2.Location = New System.Drawing.Point(323, 52)
        Me.txtSerial2.MaskType = Component_Library.MaskTextBox.Type.AlfaNumeric
        Me.txtSerial2.MaxFixLength = 0
        Me.txtSerial2.MaxFloatLength = 0
        Me.txtSerial2.MaxLength = 50
        Me.txtSerial2.MaxValue = Nothing
        Me.txtSerial2.MinValue = Nothing
        Me.txtSerial2.MoveWithEnter = True
        Me.txtSerial2.Name = "txtSerial2"
        Me.txtSerial2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSerial2.Size = New System.Drawing.Size(321, 27)
        Me.txtSerial2.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(647, 114)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(46, 20)
        Me.Label17.TabIndex = 79
        Me.Label17.Text = "لطفاً به"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMotealegh
        '
        Me.txtMotealegh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMotealegh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMotealegh.FlatComboStyle = Component_Library.MaskTextBox.styles.Under
        Me.txtMotealegh.Location = New System.Drawing.Point(7, 112)
        Me.txtMotealegh.MaskType = Component_Library.MaskTextBox.Type.AlfaNumeric
        Me.txtMotealegh.MaxFixLength = 0
        Me.txtMotealegh.MaxFloatLength = 0
        Me.txtMotealegh.MaxLength = 100
        Me.txtMotealegh.MaxValue = Nothing
        Me.txtMotealegh.MinValue = Nothing
        Me.txtMotealegh.MoveWithEnter = True
        Me.txtMotealegh.Name = "txtMotealegh"
        Me.txtMotealegh.Size = New System.Drawing.Size(637, 27)
        Me.txtMotealegh.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(647, 144)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 20)
        Me.Label16.TabIndex = 77
        Me.Label16.Text = "شرح"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtShrh2
        '
        Me.txtShrh2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtShrh2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShrh2.FlatComboStyle = Component_Library.MaskTextBox.styles.Under
        Me.txtShrh2.Location = New System.Drawing.Point(7, 142)
        Me.txtShrh2.MaskType = Component_Library.MaskTextBox.Type.AlfaNumeric
        Me.txtShrh2.MaxFixLength = 0
        Me.txtShrh2.MaxFloatLength = 0
        Me.txtShrh2.MaxLength = 0
        Me.txtShrh2.MaxValue = Nothing
        Me.txtShrh2.MinValue = Nothing
        Me.txtShrh2.MoveWithEnter = False
        Me.txtShrh2.Multiline = True
        Me.txtShrh2.Name = "txtShrh2"
        Me.txtShrh2.Size = New System.Drawing.Size(637, 51)
        Me.txtShrh2.TabIndex = 4
        '
        'txtDateG
        '
        Me.txtDateG.FlatComboStyle = Component_Library.PopupComboBox.styles.Under
        Me.txtDateG.Location = New System.Drawing.Point(7, 76)
        Me.txtDateG.MaskType = Component_Library.MaskTextBox.Type.Date
        Me.txtDateG.MaxLength = 6
        Me.txtDateG.MoveWithEnter = True
        Me.txtDateG.Name = "txtDateG"
        Me.txtDateG.ReadOnly = False
        Me.txtDateG.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDateG.Size = New System.Drawing.Size(100, 29)
        Me.txtDateG.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(121, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 20)
        Me.Label11.TabIndex = 75
        Me.Label11.Text = "تاریخ پایان گارانتی"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDateF
        '
        Me.txtDateF.FlatComboStyle = Component_Library.PopupComboBox.styles.Under
        Me.txtDateF.Location = New System.Drawing.Point(6, 47)
        Me.txtDateF.MaskType = Component_Library.MaskTextBox.Type.Date
        Me.txtDateF.MaxLength = 6
        Me.txtDateF.MoveWithEnter = True
        Me.txtDateF.Name = "txtDateF"
        Me.txtDateF.ReadOnly = False
        Me.txtDateF.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDateF.Size = New System.Drawing.Size(100, 29)
        Me.txtDateF.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(120, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 20)
        Me.Label10.TabIndex = 73
        Me.Label10.Text = "تاریخ فاکتور"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtFactor
        '
        Me.txtFactor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFactor.FlatComboStyle = Component_Library.MaskTextBox.styles.Under
        Me.txtFactor.Location = New System.Drawing.Point(6, 20)
        Me.txtFactor.MaskType = Component_Library.MaskTextBox.Type.Numeric
        Me.txtFactor.MaxFixLength = 0
        Me.txtFactor.MaxFloatLength = 0
        Me.txtFactor.MaxLength = 6
        Me.txtFactor.MaxValue = Nothing
        Me.txtFactor.MinValue = Nothing
        Me.txtFactor.MoveWithEnter = True
        Me.txtFactor.Name = "txtFactor"
        Me.txtFactor.Size = New System.Drawing.Size(64, 27)
        Me.txtFactor.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(79, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 20)
        Me.Label8.TabIndex = 71
        Me.Label8.Text = "شماره فاکتور خرید"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAcc
        '
        Me.txtAcc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAcc.FlatComboStyle = Component_Library.PopupComboBox.styles.Under
        Me.txtAcc.Location = New System.Drawing.Point(540, 18)
        Me.txtAcc.MaskType = Component_Library.MaskTextBox.Type.Numeric
        Me.txtAcc.MaxLength = 8
        Me.txtAcc.MoveWithEnter = True
        Me.txtAcc.Name = "txtAcc"
        Me.txtAcc.ReadOnly = False
        Me.txtAcc.Size = New System.Drawing.Size(104, 29)
        Me.txtAcc.TabIndex = 0
        '
        'txtAccName
        '
        Me.txtAccName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAccName.BackColor = System.Drawing.Color.FloralWhite
        Me.txtAccName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtAccName.Enabled = False
        Me.txtAccName.Location = New System.Drawing.Point(245, 18)
        Me.txtAccName.Name = "txtAccName"
        Me.txtAccName.Size = New System.Drawing.Size(292, 21)
        Me.txtAccName.TabIndex = 69
        Me.txtAccName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(647, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 20)
        Me.Label7.TabIndex = 68
        Me.Label7.Text = "کد مشتری"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.txtSum)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.txtGhatat)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.txtOjrat)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(12, 426)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(744, 53)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'txtSum
        '
        Me.txtSum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSum.BackColor = System.Drawing.Color.FloralWhite
        Me.txtSum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSum.Enabled = False
        Me.txtSum.Location = New System.Drawing.Point(7, 19)
        Me.txtSum.Name = "txtSum"
        Me.txtSum.Size = New System.Drawing.Size(147, 21)
        Me.txtSum.TabIndex = 76
        Me.txtSum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(160, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 20)
        Me.Label14.TabIndex = 75
        Me.Label14.Text = "مالی پایه"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtGhatat
        '
        Me.txtGhatat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGhatat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGhatat.FlatComboStyle = Component_Library.MaskTextBox.styles.Under
        Me.txtGhatat.Location = New System.Drawing.Point(245, 19)
        Me.txtGhatat.MaskType = Component_Library.MaskTextBox.Type.Price
        Me.txtGhatat.MaxFixLength = 0
        Me.txtGhatat.MaxFloatLength = 0
        Me.txtGhatat.MaxLength = 15
        Me.txtGhatat.MaxValue = Nothing
        Me.txtGhatat.MinValue = Nothing
        Me.txtGhatat.MoveWithEnter = True
        Me.txtGhatat.Name = "txtGhatat"
        Me.txtGhatat.Size = New System.Drawing.Size(141, 27)
        Me.txtGhatat.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(389, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 20)
        Me.Label13.TabIndex = 73
        Me.Label13.Text = "هزینه قطعات"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtOjrat
        '
        Me.txtOjrat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOjrat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOjrat.FlatComboStyle = Component_Library.MaskTextBox.styles.Under
        Me.txtOjrat.Location = New System.Drawing.Point(496, 19)
        Me.txtOjrat.MaskType = Component_Library.MaskTextBox.Type.Price
        Me.txtOjrat.MaxFixLength = 0
        Me.txtOjrat.MaxFloatLength = 0
        Me.txtOjrat.MaxLength = 15
        Me.txtOjrat.MaxValue = Nothing
        Me.txtOjrat.MinValue = Nothing
        Me.txtOjrat.MoveWithEnter = True
        Me.txtOjrat.Name = "txtOjrat"
        Me.txtOjrat.Size = New System.Drawing.Size(148, 27)
        Me.txtOjrat.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(648, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 20)
        Me.Label12.TabIndex = 71
        Me.Label12.Text = "هزینه اجرت"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.BackColor = System.Drawing.Color.MistyRose
        Me.btnNew.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnNew.Location = New System.Drawing.Point(458, 495)
        Me.btnNew.MaskType = Component_Library.MaskButton.Type.NONE
        Me.btnNew.Name = "btnNew"
        Me.btnNew.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnNew.SchemeColor = Component_Library.MaskButton.Scheme.Warning
        Me.btnNew.Size = New System.Drawing.Size(93, 27)
        Me.btnNew.TabIndex = 85
        Me.btnNew.Text = "جدید"
        Me.btnNew.UseVisualStyleBackColor = False
        Me.btnNew.Visible = False
        '
        'btnSanad
        '
        Me.btnSanad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSanad.BackColor = System.Drawing.Color.MistyRose
        Me.btnSanad.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSanad.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnSanad.Location = New System.Drawing.Point(293, 495)
        Me.btnSanad.MaskType = Component_Library.MaskButton.Type.NONE
        Me.btnSanad.Name = "btnSanad"
        Me.btnSanad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSanad.SchemeColor = Component_Library.MaskButton.Scheme.Warning
        Me.btnSanad.Size = New System.Drawing.Size(149, 27)
        Me.btnSanad.TabIndex = 86
        Me.btnSanad.Text = "انتقال به سند"
        Me.btnSanad.UseVisualStyleBackColor = False
        Me.btnSanad.Visible = False
        '
        'lblSpace
        '
        Me.lblSpace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpace.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpace.Location = New System.Drawing.Point(449, 494)
        Me.lblSpace.Name = "lblSpace"
        Me.lblSpace.Size = New System.Drawing.Size(2, 26)
        Me.lblSpace.TabIndex = 87
        Me.lblSpace.Visible = False
        '
        'lblSpace1
        '
        Me.lblSpace1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpace1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpace1.Location = New System.Drawing.Point(652, 494)
        Me.lblSpace1.Name = "lblSpace1"
        Me.lblSpace1.Size = New System.Drawing.Size(2, 26)
        Me.lblSpace1.TabIndex = 83
        Me.lblSpace1.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackColor = System.Drawing.Color.MistyRose
        Me.btnDelete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnDelete.Location = New System.Drawing.Point(554, 495)
        Me.btnDelete.MaskType = Component_Library.MaskButton.Type.NONE
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnDelete.SchemeColor = Component_Library.MaskButton.Scheme.Warning
        Me.btnDelete.Size = New System.Drawing.Size(93, 27)
        Me.btnDelete.TabIndex = 84
        Me.btnDelete.Text = "حذف"
        Me.btnDelete.UseVisualStyleBackColor = False
        Me.btnDelete.Visible = False
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.BackColor = System.Drawing.Color.MistyRose
        Me.btnEdit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnEdit.Location = New System.Drawing.Point(660, 495)
        Me.btnEdit.MaskType = Component_Library.MaskButton.Type.NONE
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnEdit.SchemeColor = Component_Library.MaskButton.Scheme.Warning
        Me.btnEdit.Size = New System.Drawing.Size(93, 27)
        Me.btnEdit.TabIndex = 81
        Me.btnEdit.Text = "اصلاح"
        Me.btnEdit.UseVisualStyleBackColor = False
        Me.btnEdit.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.MistyRose
        Me.btnSave.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnSave.Location = New System.Drawing.Point(660, 495)
        Me.btnSave.MaskType = Component_Library.MaskButton.Type.NONE
        Me.btnSave.Name = "btnSave"
        Me.btnSave.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSave.SchemeColor = Component_Library.MaskButton.Scheme.Warning
        Me.btnSave.Size = New System.Drawing.Size(93, 27)
        Me.btnSave.TabIndex = 82
        Me.btnSave.Text = "شروع"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.txtDateT)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.txtAccName)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txtAcc)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(12, 380)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(744, 46)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'txtDateT
        '
        Me.txtDateT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateT.FlatComboStyle = Component_Library.PopupComboBox.styles.Under
        Me.txtDateT.Location = New System.Drawing.Point(7, 15)
        Me.txtDateT.MaskType = Component_Library.MaskTextBox.Type.Date
        Me.txtDateT.MaxLength = 6
        Me.txtDateT.MoveWithEnter = True
        Me.txtDateT.Name = "txtDateT"
        Me.txtDateT.ReadOnly = False
        Me.txtDateT.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDateT.Size = New System.Drawing.Size(109, 29)
        Me.txtDateT.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(121, 19)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(69, 20)
        Me.Label20.TabIndex = 75
        Me.Label20.Text = "تاریخ ثبت"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnSMS
        '
        Me.btnSMS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSMS.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.btnSMS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSMS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(82, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.btnSMS.Location = New System.Drawing.Point(10, 497)
        Me.btnSMS.MaskType = Component_Library.MaskButton.Type.NONE
        Me.btnSMS.Name = "btnSMS"
        Me.btnSMS.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSMS.SchemeColor = Component_Library.MaskButton.Scheme.Warning
        Me.btnSMS.Size = New System.Drawing.Size(97, 25)
        Me.btnSMS.TabIndex = 88
        Me.btnSMS.Text = "ارسال پیامک"
        Me.btnSMS.UseVisualStyleBackColor = False
        Me.btnSMS.Visible = False
        '
        'cbnKhadamat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(761, 552)
        Me.Controls.Add(Me.btnSMS)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnSanad)
        Me.Controls.Add(Me.lblSpace)
        Me.Controls.Add(Me.lblSpace1)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grpTitle)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblTitle)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("LinearGradient", Global.My.MySettings.Default, "tControlsStyle", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = Global.My.MySettings.Default.xFont
        Me.ForeColor = System.Drawing.Color.MistyRose
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(426, 408)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(744, 440)
        Me.Name = "cbnKhadamat"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "خدمات"
        Me.grpTitle.ResumeLayout(False)
        Me.grpTitle.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
