Namespace الماس
Partial Class cbnCheckDP
    Inherits clsForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.grpTitle = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbKindC = New Component_Library.CustomComboBox()
        Me.txtAcc2 = New Component_Library.PopupComboBox()
        Me.btnNext = New Component_Library.MaskButton()
        Me.btnPreview = New Component_Library.MaskButton()
        Me.txtAccName2 = New System.Windows.Forms.Label()
        Me.lblAcc2 = New System.Windows.Forms.Label()
        Me.lblKindC = New System.Windows.Forms.Label()
        Me.txtAcc1 = New Component_Library.PopupComboBox()
        Me.txtAccName1 = New System.Windows.Forms.Label()
        Me.lblAcc1 = New System.Windows.Forms.Label()
        Me.txtDate = New Component_Library.PopupComboBox()
        Me.txtNo = New Component_Library.MaskTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSanad = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRadif = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtMarkaz = New System.Windows.Forms.Label()
        Me.StatusBar = New System.Windows.Forms.StatusBar()
        Me.cmdEditHdr = New System.Data.SqlClient.SqlCommand()
        Me.cmdSetEditPayment = New System.Data.SqlClient.SqlCommand()
        Me.cmdDelPayment = New System.Data.SqlClient.SqlCommand()
        Me.cmdInsHdr = New System.Data.SqlClient.SqlCommand()
        Me.cmdDelITM = New System.Data.SqlClient.SqlCommand()
        Me.cmdExportSanad = New System.Data.SqlClient.SqlCommand()
        Me.lblSpace = New System.Windows.Forms.Label()
        Me.lblSpace1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.grd1 = New Component_Library.DataGridControl()
        Me.DataGridTableStyleControl1 = New Component_Library.DataGridTableStyleControl()
        Me.colDate1 = New Component_Library.DataGridRowSelectedColumnControl()
        Me.colNo1 = New Component_Library.DataGridRowSelectedColumnControl()
        Me.colMab1 = New Component_Library.DataGridRowSelectedColumnControl()
        Me.colStatus1 = New Component_Library.DataGridRowSelectedColumnControl()
        Me.colHesab1 = New Component_Library.DataGridRowSelectedColumnControl()
        Me.colBank1 = New Component_Library.DataGridRowSelectedColumnControl()
        Me.DataGridTableStyleControl2 = New Component_Library.DataGridTableStyleControl()
        Me.colDName1 = New Component_Library.DataGridRowSelectedColumnControl()
        Me.grd2 = New Component_Library.DataGridControl()
        Me.DataGridTableStyleControl3 = New Component_Library.DataGridTableStyleControl()
        Me.colDate2 = New Component_Library.DataGridRowSelectedColumnControl()
        Me.colNo2 = New Component_Library.DataGridRowSelectedColumnControl()
        Me.colMab2 = New Component_Library.DataGridRowSelectedColumnControl()
        Me.colStatus2 = New Component_Library.DataGridRowSelectedColumnControl()
        Me.colHesab2 = New Component_Library.DataGridRowSelectedColumnControl()
        Me.colBank2 = New Component_Library.DataGridRowSelectedColumnControl()
        Me.DataGridTableStyleControl4 = New Component_Library.DataGridTableStyleControl()
        Me.colDName2 = New Component_Library.DataGridRowSelectedColumnControl()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbField = New Component_Library.CustomComboBox()
        Me.txtValue = New Component_Library.MaskTextBox()
        Me.btnSearch = New Component_Library.MaskButton()
        Me.lblTitle = New Component_Library.CustomLabel()
        Me.btnNew = New Component_Library.MaskButton()
        Me.btnSanad = New Component_Library.MaskButton()
        Me.btnDelete = New Component_Library.MaskButton()
        Me.btnEdit = New Component_Library.MaskButton()
        Me.btnSave = New Component_Library.MaskButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblSumCheck = New System.Windows.Forms.Label()
        Me.grpTitle.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.grd1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd2, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grpTitle.Size = New System.Drawing.Size(720, 146)
        Me.grpTitle.TabIndex = 0
        Me.grpTitle.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmbKindC)
        Me.Panel1.Controls.Add(Me.txtAcc2)
        Me.Panel1.Controls.Add(Me.btnNext)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.txtAccName2)
        Me.Panel1.Controls.Add(Me.lblAcc2)
        Me.Panel1.Controls.Add(Me.lblKindC)
        Me.Panel1.Controls.Add(Me.txtAcc1)
        Me.Panel1.Controls.Add(Me.txtAccName1)
        Me.Panel1.Controls.Add(Me.lblAcc1)
        Me.Panel1.Controls.Add(Me.txtDate)
        Me.Panel1.Controls.Add(Me.txtNo)
        Me.Panel1.Controls.Add(Me.Label5)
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
        Me.Panel1.Size = New System.Drawing.Size(714, 120)
        Me.Panel1.TabIndex = 0
        '
        'cmbKindC
        '
        Me.cmbKindC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKindC.FlatComboStyle = Component_Library.CustomComboBox.styles.Silver
        Me.cmbKindC.Items.AddRange(New Object() {"پرداختی", "دریافتی", "انتقال", "حواله"})
        Me.cmbKindC.Location = New System.Drawing.Point(8, 93)
        Me.cmbKindC.Name = "cmbKindC"
        Me.cmbKindC.Size = New System.Drawing.Size(117, 28)
        Me.cmbKindC.TabIndex = 5
        '
        'txtAcc2
        '
        Me.txtAcc2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAcc2.FlatComboStyle = Component_Library.PopupComboBox.styles.Silver
        Me.txtAcc2.Location = New System.Drawing.Point(458, 92)
        Me.txtAcc2.MaskType = Component_Library.MaskTextBox.Type.Number
        Me.txtAcc2.MaxLength = 8
        Me.txtAcc2.MoveWithEnter = False
        Me.txtAcc2.Name = "txtAcc2"
        Me.txtAcc2.ReadOnly = False
        Me.txtAcc2.Size = New System.Drawing.Size(103, 29)
        Me.txtAcc2.TabIndex = 4
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNext.Location = New System.Drawing.Point(456, 32)
        Me.btnNext.MaskType = Component_Library.MaskButton.Type.Button
        Me.btnNext.Name = "btnNext"
        Me.btnNext.SchemeColor = Component_Library.MaskButton.Scheme.LightBlue
        Me.btnNext.Size = New System.Drawing.Size(30, 21)
        Me.btnNext.TabIndex = 66
        Me.btnNext.TabStop = False
        Me.btnNext.Text = ">"
        '
        'btnPreview
        '
        Me.btnPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPreview.Location = New System.Drawing.Point(562, 32)
        Me.btnPreview.MaskType = Component_Library.MaskButton.Type.Button
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.SchemeColor = Component_Library.MaskButton.Scheme.LightBlue
        Me.btnPreview.Size = New System.Drawing.Size(30, 21)
        Me.btnPreview.TabIndex = 65
        Me.btnPreview.TabStop = False
        Me.btnPreview.Text = "<"
        '
        'txtAccName2
        '
        Me.txtAccName2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAccName2.BackColor = System.Drawing.Color.FloralWhite
        Me.txtAccName2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtAccName2.Location = New System.Drawing.Point(259, 93)
        Me.txtAccName2.Name = "txtAccName2"
        Me.txtAccName2.Size = New System.Drawing.Size(197, 21)
        Me.txtAccName2.TabIndex = 75
        Me.txtAccName2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAcc2
        '
        Me.lblAcc2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAcc2.AutoSize = True
        Me.lblAcc2.Location = New System.Drawing.Point(562, 97)
        Me.lblAcc2.Name = "lblAcc2"
        Me.lblAcc2.Size = New System.Drawing.Size(101, 20)
        Me.lblAcc2.TabIndex = 74
        Me.lblAcc2.Text = "حساب بانک :"
        Me.lblAcc2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblKindC
        '
        Me.lblKindC.AutoSize = True
        Me.lblKindC.Location = New System.Drawing.Point(127, 97)
        Me.lblKindC.Name = "lblKindC"
        Me.lblKindC.Size = New System.Drawing.Size(91, 20)
        Me.lblKindC.TabIndex = 69
        Me.lblKindC.Text = "نوع چک :"
        Me.lblKindC.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAcc1
        '
        Me.txtAcc1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAcc1.FlatComboStyle = Component_Library.PopupComboBox.styles.Silver
        Me.txtAcc1.Location = New System.Drawing.Point(458, 62)
        Me.txtAcc1.MaskType = Component_Library.MaskTextBox.Type.Number
        Me.txtAcc1.MaxLength = 8
        Me.txtAcc1.MoveWithEnter = False
        Me.txtAcc1.Name = "txtAcc1"
        Me.txtAcc1.ReadOnly = False
        Me.txtAcc1.Size = New System.Drawing.Size(103, 29)
        Me.txtAcc1.TabIndex = 3
        '
        'txtAccName1
        '
        Me.txtAccName1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAccName1.BackColor = System.Drawing.Color.FloralWhite
        Me.txtAccName1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtAccName1.Location = New System.Drawing.Point(259, 63)
        Me.txtAccName1.Name = "txtAccName1"
        Me.txtAccName1.Size = New System.Drawing.Size(197, 21)
        Me.txtAccName1.TabIndex = 66
        Me.txtAccName1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAcc1
        '
        Me.lblAcc1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAcc1.AutoSize = True
        Me.lblAcc1.Location = New System.Drawing.Point(562, 67)
        Me.lblAcc1.Name = "lblAcc1"
        Me.lblAcc1.Size = New System.Drawing.Size(98, 20)
        Me.lblAcc1.TabIndex = 64
        Me.lblAcc1.Text = "حساب مشتری :"
        Me.lblAcc1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDate
        '
        Me.txtDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDate.FlatComboStyle = Component_Library.PopupComboBox.styles.Silver
        Me.txtDate.Location = New System.Drawing.Point(259, 32)
        Me.txtDate.MaskType = Component_Library.MaskTextBox.Type.Time
        Me.txtDate.MaxLength = 32767
        Me.txtDate.MoveWithEnter = True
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
        Me.txtNo.FlatComboStyle = Component_Library.MaskTextBox.styles.Silver
        Me.txtNo.Location = New System.Drawing.Point(490, 32)
        Me.txtNo.MaskType = Component_Library.MaskTextBox.Type.Number
        Me.txtNo.MaxFixLength = 0
        Me.txtNo.MaxFloatLength = 0
        Me.txtNo.MaxLength = 6
        Me.txtNo.MaxValue = Nothing
        Me.txtNo.MinValue = Nothing
        Me.txtNo.MoveWithEnter = True
        Me.txtNo.Name = "txtNo"
        Me.txtNo.Size = New System.Drawing.Size(70, 27)
        Me.txtNo.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(80, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 20)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "شماره چک :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSanad
        '
        Me.txtSanad.BackColor = System.Drawing.Color.FloralWhite
        Me.txtSanad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSanad.Location = New System.Drawing.Point(8, 32)
        Me.txtSanad.Name = "txtSanad"
        Me.txtSanad.Size = New System.Drawing.Size(64, 21)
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
        Me.Label3.Text = "ردیف :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtRadif
        '
        Me.txtRadif.BackColor = System.Drawing.Color.FloralWhite
        Me.txtRadif.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtRadif.Location = New System.Drawing.Point(8, 4)
        Me.txtRadif.Name = "txtRadif"
        Me.txtRadif.Size = New System.Drawing.Size(64, 21)
        Me.txtRadif.TabIndex = 59
        Me.txtRadif.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(366, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.TabIndex = 57
        Me.Label2.Text = "تاریخ :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(596, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 20)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "مرکز هزینه :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(600, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 20)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "مرکز :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMarkaz
        '
        Me.txtMarkaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMarkaz.BackColor = System.Drawing.Color.FloralWhite
        Me.txtMarkaz.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMarkaz.Location = New System.Drawing.Point(456, 4)
        Me.txtMarkaz.Name = "txtMarkaz"
        Me.txtMarkaz.Size = New System.Drawing.Size(136, 21)
        Me.txtMarkaz.TabIndex = 0
        Me.txtMarkaz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 456)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(736, 22)
        Me.StatusBar.TabIndex = 57
        '
        'cmdEditHdr
        '
        Me.cmdEditHdr.CommandText = "EditCheck"
        Me.cmdEditHdr.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdEditHdr.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@P_Ref", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@P_Acc1", System.Data.SqlDbType.VarChar, 10), New System.Data.SqlClient.SqlParameter("@P_Markaz", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@P_Prsn", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@P_KIND", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@P_DATE", System.Data.SqlDbType.VarChar), New System.Data.SqlClient.SqlParameter("@P_Acc2", System.Data.SqlDbType.VarChar)})
        '
        'cmdSetEditPayment
        '
        Me.cmdSetEditPayment.CommandText = "SetEditPayment"
        Me.cmdSetEditPayment.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdSetEditPayment.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@P_No", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@Kind", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@User_ID", System.Data.SqlDbType.Int, 4)})
        '
        'cmdDelPayment
        '
        Me.cmdDelPayment.CommandText = "DeleteCheck"
        Me.cmdDelPayment.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdDelPayment.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@P_No", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@Kind", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@User_ID", System.Data.SqlDbType.Int, 4)})
        '
        'cmdInsHdr
        '
        Me.cmdInsHdr.CommandText = "AddCheck"
        Me.cmdInsHdr.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdInsHdr.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@P_Ref", System.Data.SqlDbType.BigInt, 4), New System.Data.SqlClient.SqlParameter("@P_Acc1", System.Data.SqlDbType.VarChar, 10), New System.Data.SqlClient.SqlParameter("@P_Markaz", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@P_Prsn", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@P_KIND", System.Data.SqlDbType.TinyInt), New System.Data.SqlClient.SqlParameter("@P_DATE", System.Data.SqlDbType.VarChar), New System.Data.SqlClient.SqlParameter("@P_Acc2", System.Data.SqlDbType.VarChar)})
        '
        'cmdDelITM
        '
        Me.cmdDelITM.CommandText = "DeletePaymentItems"
        Me.cmdDelITM.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdDelITM.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@P_Ref", System.Data.SqlDbType.Int), New System.Data.SqlClient.SqlParameter("@Kind", System.Data.SqlDbType.TinyInt)})
        '
        'cmdExportSanad
        '
        Me.cmdExportSanad.CommandText = "mlt_Check_SDNumber"
        Me.cmdExportSanad.CommandType = System.Data.CommandType.StoredProcedure
        Me.cmdExportSanad.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@P_ID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@Month", System.Data.SqlDbType.VarChar, 10), New System.Data.SqlClient.SqlParameter("@Kind", System.Data.SqlDbType.TinyInt, 4), New System.Data.SqlClient.SqlParameter("@P_NO", System.Data.SqlDbType.VarChar, 10), New System.Data.SqlClient.SqlParameter("@Markz", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@User_ID", System.Data.SqlDbType.Int, 4), New System.Data.SqlClient.SqlParameter("@acc", System.Data.SqlDbType.NVarChar, 20)})
        '
        'lblSpace
        '
        Me.lblSpace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpace.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpace.Location = New System.Drawing.Point(423, 423)
        Me.lblSpace.Name = "lblSpace"
        Me.lblSpace.Size = New System.Drawing.Size(2, 26)
        Me.lblSpace.TabIndex = 80
        Me.lblSpace.Visible = False
        '
        'lblSpace1
        '
        Me.lblSpace1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpace1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpace1.Location = New System.Drawing.Point(626, 423)
        Me.lblSpace1.Name = "lblSpace1"
        Me.lblSpace1.Size = New System.Drawing.Size(2, 26)
        Me.lblSpace1.TabIndex = 73
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.grd1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.grd2, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 216)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 56.82819!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 43.17181!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(720, 196)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'grd1
        '
        Me.grd1.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.grd1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grd1.BackgroundColor = System.Drawing.Color.LightGray
        Me.grd1.CaptionBackColor = System.Drawing.Color.OldLace
        Me.grd1.CaptionForeColor = System.Drawing.Color.SaddleBrown
        Me.grd1.ColumnResize = -1
        Me.grd1.DataMember = ""
        Me.grd1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd1.FlatMode = True
        Me.grd1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.grd1.GridLineColor = System.Drawing.Color.Gainsboro
        Me.grd1.HeaderBackColor = System.Drawing.Color.MidnightBlue
        Me.grd1.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.grd1.LinkColor = System.Drawing.Color.Navy
        Me.grd1.Location = New System.Drawing.Point(3, 3)
        Me.grd1.MoveWithEnter = True
        Me.grd1.Name = "grd1"
        Me.grd1.ReadOnly = True
        Me.grd1.RowHeaderWidth = 16
        Me.grd1.SchemeColor = Component_Library.DataGridControl.Scheme.LightBlue
        Me.grd1.SelectionBackColor = System.Drawing.Color.CadetBlue
        Me.grd1.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        Me.grd1.SetColumnSize = 0
        Me.grd1.Size = New System.Drawing.Size(714, 105)
        Me.grd1.TabIndex = 1
        Me.grd1.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyleControl1, Me.DataGridTableStyleControl2})
        Me.grd1.Tip = False
        '
        'DataGridTableStyleControl1
        '
        Me.DataGridTableStyleControl1.AllowSorting = False
        Me.DataGridTableStyleControl1.AlternatingBackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.DataGridTableStyleControl1.BackColor = System.Drawing.Color.OldLace
        Me.DataGridTableStyleControl1.DataGrid = Me.grd1
        Me.DataGridTableStyleControl1.ForeColor = System.Drawing.Color.SaddleBrown
        Me.DataGridTableStyleControl1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colDate1, Me.colNo1, Me.colMab1, Me.colStatus1, Me.colHesab1, Me.colBank1})
        Me.DataGridTableStyleControl1.GridLineColor = System.Drawing.Color.Gainsboro
        Me.DataGridTableStyleControl1.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridTableStyleControl1.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridTableStyleControl1.LinkColor = System.Drawing.Color.Teal
        Me.DataGridTableStyleControl1.RowHeaderWidth = 16
        Me.DataGridTableStyleControl1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.BlueOcean
        Me.DataGridTableStyleControl1.SelectionBackColor = System.Drawing.Color.RosyBrown
        Me.DataGridTableStyleControl1.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        '
        'colDate1
        '
        Me.colDate1.Format = ""
        Me.colDate1.FormatInfo = Nothing
        Me.colDate1.HeaderText = "تاریخ سر رسید"
        Me.colDate1.MappingName = "DueDate"
        Me.colDate1.NullText = ""
        Me.colDate1.Width = 73
        '
        'colNo1
        '
        Me.colNo1.Format = ""
        Me.colNo1.FormatInfo = Nothing
        Me.colNo1.HeaderText = "شماره"
        Me.colNo1.MappingName = "Code"
        Me.colNo1.NullText = ""
        Me.colNo1.Width = 79
        '
        'colMab1
        '
        Me.colMab1.Format = "#,0"
        Me.colMab1.FormatInfo = Nothing
        Me.colMab1.HeaderText = "مبلغ چک"
        Me.colMab1.MappingName = "Total"
        Me.colMab1.NullText = ""
        Me.colMab1.Width = 73
        '
        'colStatus1
        '
        Me.colStatus1.Format = ""
        Me.colStatus1.FormatInfo = Nothing
        Me.colStatus1.HeaderText = "وضعیت چک"
        Me.colStatus1.MappingName = "CheckStatus"
        Me.colStatus1.NullText = ""
        Me.colStatus1.Width = 73
        '
        'colHesab1
        '
        Me.colHesab1.Format = ""
        Me.colHesab1.FormatInfo = Nothing
        Me.colHesab1.HeaderText = "شماره حساب"
        Me.colHesab1.MappingName = "AccNo"
        Me.colHesab1.NullText = ""
        Me.colHesab1.Width = 73
        '
        'colBank1
        '
        Me.colBank1.Format = ""
        Me.colBank1.FormatInfo = Nothing
        Me.colBank1.HeaderText = "بانک"
        Me.colBank1.MappingName = "BankName"
        Me.colBank1.NullText = ""
        Me.colBank1.Width = 79
        '
        'DataGridTableStyleControl2
        '
        Me.DataGridTableStyleControl2.AllowSorting = False
        Me.DataGridTableStyleControl2.AlternatingBackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.DataGridTableStyleControl2.BackColor = System.Drawing.Color.OldLace
        Me.DataGridTableStyleControl2.DataGrid = Me.grd1
        Me.DataGridTableStyleControl2.ForeColor = System.Drawing.Color.SaddleBrown
        Me.DataGridTableStyleControl2.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colDate1, Me.colNo1, Me.colMab1, Me.colStatus1, Me.colDName1})
        Me.DataGridTableStyleControl2.GridLineColor = System.Drawing.Color.Gainsboro
        Me.DataGridTableStyleControl2.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridTableStyleControl2.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridTableStyleControl2.LinkColor = System.Drawing.Color.Teal
        Me.DataGridTableStyleControl2.RowHeaderWidth = 16
        Me.DataGridTableStyleControl2.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.BlueOcean
        Me.DataGridTableStyleControl2.SelectionBackColor = System.Drawing.Color.RosyBrown
        Me.DataGridTableStyleControl2.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        '
        'colDName1
        '
        Me.colDName1.Format = ""
        Me.colDName1.FormatInfo = Nothing
        Me.colDName1.HeaderText = "کد حساب"
        Me.colDName1.MappingName = "NAME"
        Me.colDName1.NullText = ""
        Me.colDName1.Width = 200
        '
        'grd2
        '
        Me.grd2.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.grd2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grd2.BackgroundColor = System.Drawing.Color.LightGray
        Me.grd2.CaptionBackColor = System.Drawing.Color.OldLace
        Me.grd2.CaptionForeColor = System.Drawing.Color.SaddleBrown
        Me.grd2.ColumnResize = -1
        Me.grd2.DataMember = ""
        Me.grd2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd2.FlatMode = True
        Me.grd2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.grd2.GridLineColor = System.Drawing.Color.Gainsboro
        Me.grd2.HeaderBackColor = System.Drawing.Color.MidnightBlue
        Me.grd2.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.grd2.LinkColor = System.Drawing.Color.Navy
        Me.grd2.Location = New System.Drawing.Point(3, 114)
        Me.grd2.MoveWithEnter = True
        Me.grd2.Name = "grd2"
        Me.grd2.ReadOnly = True
        Me.grd2.RowHeaderWidth = 16
        Me.grd2.SchemeColor = Component_Library.DataGridControl.Scheme.LightBlue
        Me.grd2.SelectionBackColor = System.Drawing.Color.CadetBlue
        Me.grd2.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        Me.grd2.SetColumnSize = 0
        Me.grd2.Size = New System.Drawing.Size(714, 79)
        Me.grd2.TabIndex = 2
        Me.grd2.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyleControl3, Me.DataGridTableStyleControl4})
        Me.grd2.Tip = False
        '
        'DataGridTableStyleControl3
        '
        Me.DataGridTableStyleControl3.AllowSorting = False
        Me.DataGridTableStyleControl3.AlternatingBackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.DataGridTableStyleControl3.BackColor = System.Drawing.Color.OldLace
        Me.DataGridTableStyleControl3.DataGrid = Me.grd2
        Me.DataGridTableStyleControl3.ForeColor = System.Drawing.Color.SaddleBrown
        Me.DataGridTableStyleControl3.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colDate2, Me.colNo2, Me.colMab2, Me.colStatus2, Me.colHesab2, Me.colBank2})
        Me.DataGridTableStyleControl3.GridLineColor = System.Drawing.Color.Gainsboro
        Me.DataGridTableStyleControl3.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridTableStyleControl3.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridTableStyleControl3.LinkColor = System.Drawing.Color.Teal
        Me.DataGridTableStyleControl3.RowHeaderWidth = 16
        Me.DataGridTableStyleControl3.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.BlueOcean
        Me.DataGridTableStyleControl3.SelectionBackColor = System.Drawing.Color.RosyBrown
        Me.DataGridTableStyleControl3.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        '
        'colDate2
        '
        Me.colDate2.Format = ""
        Me.colDate2.FormatInfo = Nothing
        Me.colDate2.HeaderText = "تاریخ سر رسید"
        Me.colDate2.MappingName = "DueDate"
        Me.colDate2.NullText = ""
        Me.colDate2.Width = 73
        '
        'colNo2
        '
        Me.colNo2.Format = ""
        Me.colNo2.FormatInfo = Nothing
        Me.colNo2.HeaderText = "شماره"
        Me.colNo2.MappingName = "Code"
        Me.colNo2.NullText = ""
        Me.colNo2.Width = 79
        '
        'colMab2
        '
        Me.colMab2.Format = "#,0"
        Me.colMab2.FormatInfo = Nothing
        Me.colMab2.HeaderText = "مبلغ چک"
        Me.colMab2.MappingName = "Total"
        Me.colMab2.NullText = ""
        Me.colMab2.Width = 73
        '
        'colStatus2
        '
        Me.colStatus2.Format = ""
        Me.colStatus2.FormatInfo = Nothing
        Me.colStatus2.HeaderText = "وضعیت چک"
        Me.colStatus2.MappingName = "CheckStatus"
        Me.colStatus2.NullText = ""
        Me.colStatus2.Width = 73
        '
        'colHesab2
        '
        Me.colHesab2.Format = ""
        Me.colHesab2.FormatInfo = Nothing
        Me.colHesab2.HeaderText = "شماره حساب"
        Me.colHesab2.MappingName = "AccNo"
        Me.colHesab2.NullText = ""
        Me.colHesab2.Width = 73
        '
        'colBank2
        '
        Me.colBank2.Format = ""
        Me.colBank2.FormatInfo = Nothing
        Me.colBank2.HeaderText = "بانک"
        Me.colBank2.MappingName = "BankName"
        Me.colBank2.NullText = ""
        Me.colBank2.Width = 79
        '
        'DataGridTableStyleControl4
        '
        Me.DataGridTableStyleControl4.AllowSorting = False
        Me.DataGridTableStyleControl4.AlternatingBackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.DataGridTableStyleControl4.BackColor = System.Drawing.Color.OldLace
        Me.DataGridTableStyleControl4.DataGrid = Me.grd2
        Me.DataGridTableStyleControl4.ForeColor = System.Drawing.Color.SaddleBrown
        Me.DataGridTableStyleControl4.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colDate2, Me.colNo2, Me.colMab2, Me.colStatus2, Me.colDName2})
        Me.DataGridTableStyleControl4.GridLineColor = System.Drawing.Color.Gainsboro
        Me.DataGridTableStyleControl4.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridTableStyleControl4.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridTableStyleControl4.LinkColor = System.Drawing.Color.Teal
        Me.DataGridTableStyleControl4.RowHeaderWidth = 16
        Me.DataGridTableStyleControl4.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.BlueOcean
        Me.DataGridTableStyleControl4.SelectionBackColor = System.Drawing.Color.RosyBrown
        Me.DataGridTableStyleControl4.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        '
        'colDName2
        '
        Me.colDName2.Format = ""
        Me.colDName2.FormatInfo = Nothing
        Me.colDName2.HeaderText = "کد حساب"
        Me.colDName2.MappingName = "NAME"
        Me.colDName2.NullText = ""
        Me.colDName2.Width = 200
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.DarkRed
        Me.Label4.Location = New System.Drawing.Point(604, 190)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 20)
        Me.Label4.TabIndex = 87
        Me.Label4.Text = "چک های :"
        '
        'cmbField
        '
        Me.cmbField.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbField.FlatComboStyle = Component_Library.CustomComboBox.styles.Silver
        Me.cmbField.Items.AddRange(New Object() {"شماره", "تاریخ سر رسید"})
        Me.cmbField.Location = New System.Drawing.Point(490, 187)
        Me.cmbField.Name = "cmbField"
        Me.cmbField.Size = New System.Drawing.Size(112, 28)
        Me.cmbField.TabIndex = 1
        '
        'txtValue
        '
        Me.txtValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValue.FlatComboStyle = Component_Library.MaskTextBox.styles.Silver
        Me.txtValue.Location = New System.Drawing.Point(294, 187)
        Me.txtValue.MaskType = Component_Library.MaskTextBox.Type.Any
        Me.txtValue.MaxFixLength = 0
        Me.txtValue.MaxFloatLength = 0
        Me.txtValue.MaxLength = 0
        Me.txtValue.MaxValue = Nothing
        Me.txtValue.MinValue = Nothing
        Me.txtValue.MoveWithEnter = False
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(193, 27)
        Me.txtValue.TabIndex = 2
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.BackColor = System.Drawing.Color.MistyRose
        Me.btnSearch.Font = New System.Drawing.Font("B Yekan", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnSearch.Location = New System.Drawing.Point(182, 186)
        Me.btnSearch.MaskType = Component_Library.MaskButton.Type.Button
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSearch.SchemeColor = Component_Library.MaskButton.Scheme.LightBlue
        Me.btnSearch.Size = New System.Drawing.Size(106, 24)
        Me.btnSearch.TabIndex = 3
        Me.btnSearch.Text = "جستجو در لیست"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'lblTitle
        '
        Me.lblTitle.Color1 = System.Drawing.Color.Transparent
        Me.lblTitle.Color2 = System.Drawing.Color.Peru
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Color2", My.MySettings.Default, "tColor2", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Color1", My.MySettings.Default, "tColor1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "tFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Effect = Component_Library.CustomLabel.Effect3D.Shadow_HL
        Me.lblTitle.Font = My.MySettings.Default.tFont
        Me.lblTitle.ForeColor = System.Drawing.Color.PapayaWhip
        Me.lblTitle.LinearGradient = Component_Library.CustomLabel.LinearGradients.Vertical
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTitle.Shadow = System.Drawing.Color.DimGray
        Me.lblTitle.Size = My.MySettings.Default.tSize
        Me.lblTitle.TabIndex = 82
        Me.lblTitle.TextAlign = My.MySettings.Default.tAlign
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.BackColor = System.Drawing.Color.MistyRose
        Me.btnNew.Font = New System.Drawing.Font("B Yekan", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnNew.Location = New System.Drawing.Point(432, 424)
        Me.btnNew.MaskType = Component_Library.MaskButton.Type.Button
        Me.btnNew.Name = "btnNew"
        Me.btnNew.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnNew.SchemeColor = Component_Library.MaskButton.Scheme.LightBlue
        Me.btnNew.Size = New System.Drawing.Size(93, 27)
        Me.btnNew.TabIndex = 77
        Me.btnNew.Text = "سند جدید"
        Me.btnNew.UseVisualStyleBackColor = False
        Me.btnNew.Visible = False
        '
        'btnSanad
        '
        Me.btnSanad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSanad.BackColor = System.Drawing.Color.MistyRose
        Me.btnSanad.Font = New System.Drawing.Font("B Yekan", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSanad.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnSanad.Location = New System.Drawing.Point(267, 424)
        Me.btnSanad.MaskType = Component_Library.MaskButton.Type.Button
        Me.btnSanad.Name = "btnSanad"
        Me.btnSanad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSanad.SchemeColor = Component_Library.MaskButton.Scheme.LightBlue
        Me.btnSanad.Size = New System.Drawing.Size(149, 27)
        Me.btnSanad.TabIndex = 78
        Me.btnSanad.Text = "ایجاد سند حسابداری"
        Me.btnSanad.UseVisualStyleBackColor = False
        Me.btnSanad.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackColor = System.Drawing.Color.MistyRose
        Me.btnDelete.Font = New System.Drawing.Font("B Yekan", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnDelete.Location = New System.Drawing.Point(528, 424)
        Me.btnDelete.MaskType = Component_Library.MaskButton.Type.Button
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnDelete.SchemeColor = Component_Library.MaskButton.Scheme.LightBlue
        Me.btnDelete.Size = New System.Drawing.Size(93, 27)
        Me.btnDelete.TabIndex = 74
        Me.btnDelete.Text = "حذف چک"
        Me.btnDelete.UseVisualStyleBackColor = False
        Me.btnDelete.Visible = False
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.BackColor = System.Drawing.Color.MistyRose
        Me.btnEdit.Font = New System.Drawing.Font("B Yekan", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnEdit.Location = New System.Drawing.Point(634, 424)
        Me.btnEdit.MaskType = Component_Library.MaskButton.Type.Button
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnEdit.SchemeColor = Component_Library.MaskButton.Scheme.LightBlue
        Me.btnEdit.Size = New System.Drawing.Size(93, 27)
        Me.btnEdit.TabIndex = 71
        Me.btnEdit.Text = "ویرایش چک"
        Me.btnEdit.UseVisualStyleBackColor = False
        Me.btnEdit.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.MistyRose
        Me.btnSave.Font = New System.Drawing.Font("B Yekan", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.btnSave.Location = New System.Drawing.Point(634, 424)
        Me.btnSave.MaskType = Component_Library.MaskButton.Type.Button
        Me.btnSave.Name = "btnSave"
        Me.btnSave.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSave.SchemeColor = Component_Library.MaskButton.Scheme.LightBlue
        Me.btnSave.Size = New System.Drawing.Size(93, 27)
        Me.btnSave.TabIndex = 72
        Me.btnSave.Text = "ثبت چک"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(170, 419)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 20)
        Me.Label6.TabIndex = 88
        Me.Label6.Text = "جمع :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSumCheck
        '
        Me.lblSumCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSumCheck.BackColor = System.Drawing.Color.FloralWhite
        Me.lblSumCheck.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSumCheck.Location = New System.Drawing.Point(8, 415)
        Me.lblSumCheck.Name = "lblSumCheck"
        Me.lblSumCheck.Size = New System.Drawing.Size(156, 21)
        Me.lblSumCheck.TabIndex = 89
        Me.lblSumCheck.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbnCheckDP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(736, 478)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblSumCheck)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbField)
        Me.Controls.Add(Me.txtValue)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnSanad)
        Me.Controls.Add(Me.lblSpace)
        Me.Controls.Add(Me.lblSpace1)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.grpTitle)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "xFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = My.MySettings.Default.xFont
        Me.ForeColor = System.Drawing.Color.Maroon
        Me.Location = New System.Drawing.Point(426, 408)
        Me.MinimumSize = New System.Drawing.Size(744, 440)
        Me.Name = "cbnCheckDP"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShowInTaskbar = False
        Me.Text = "ثبت چک"
        Me.grpTitle.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.grd1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
