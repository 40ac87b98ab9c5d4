Namespace الماس
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class accChecksShow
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(accChecksShow))
        Me.grdHdr = New Component_Library.DataGridControl
        Me.DataGridTableStyleControl1 = New Component_Library.DataGridTableStyleControl
        Me.colNo = New Component_Library.DataGridRowSelectedColumnControl
        Me.colDate = New Component_Library.DataGridRowSelectedColumnControl
        Me.colMab = New Component_Library.DataGridRowSelectedColumnControl
        Me.colBank = New Component_Library.DataGridRowSelectedColumnControl
        Me.colKind = New Component_Library.DataGridRowSelectedColumnControl
        Me.colIsArz = New Component_Library.DataGridRowSelectedBoolColumn
        Me.colAcc = New Component_Library.DataGridRowSelectedColumnControl
        Me.colName = New Component_Library.DataGridRowSelectedColumnControl
        Me.btnDelete = New Component_Library.MaskButton
        Me.btnEdit = New Component_Library.MaskButton
        Me.btnAdd = New Component_Library.MaskButton
        Me.sdaHdr = New System.Data.SqlClient.SqlDataAdapter
        Me.SqlSelectCommand1 = New System.Data.SqlClient.SqlCommand
        Me.cmdDelCheck = New System.Data.SqlClient.SqlCommand
        Me.cmbField = New Component_Library.CustomComboBox
        Me.txtValue = New Component_Library.MaskTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSearch = New Component_Library.MaskButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.MaskTextBox1 = New Component_Library.MaskTextBox
        Me.ComboBox1 = New Component_Library.CustomComboBox
        Me.btnMisCheck = New Component_Library.MaskButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdStatus = New Component_Library.CustomComboBox
        CType(Me.grdHdr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdHdr
        '
        Me.grdHdr.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.grdHdr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdHdr.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grdHdr.BackgroundColor = System.Drawing.Color.LightGray
        Me.grdHdr.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.grdHdr.CaptionText = "چک های دریافتی"
        Me.grdHdr.ColumnResize = -1
        Me.grdHdr.DataMember = ""
        Me.grdHdr.FlatMode = True
        Me.grdHdr.ForeColor = System.Drawing.Color.MidnightBlue
        Me.grdHdr.GridLineColor = System.Drawing.Color.Gainsboro
        Me.grdHdr.HeaderBackColor = System.Drawing.Color.MidnightBlue
        Me.grdHdr.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.grdHdr.LinkColor = System.Drawing.Color.Navy
        Me.grdHdr.Location = New System.Drawing.Point(10, 39)
        Me.grdHdr.MoveWithEnter = False
        Me.grdHdr.Name = "grdHdr"
        Me.grdHdr.ReadOnly = True
        Me.grdHdr.RowHeaderWidth = 16
        Me.grdHdr.SchemeColor = Component_Library.DataGridControl.Scheme.Blue
        Me.grdHdr.SelectionBackColor = System.Drawing.Color.CadetBlue
        Me.grdHdr.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        Me.grdHdr.SetColumnSize = 0
        Me.grdHdr.Size = New System.Drawing.Size(662, 310)
        Me.grdHdr.TabIndex = 0
        Me.grdHdr.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyleControl1})
        Me.grdHdr.Tip = False
        '
        'DataGridTableStyleControl1
        '
        Me.DataGridTableStyleControl1.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.DataGridTableStyleControl1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridTableStyleControl1.DataGrid = Me.grdHdr
        Me.DataGridTableStyleControl1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.DataGridTableStyleControl1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colNo, Me.colDate, Me.colMab, Me.colBank, Me.colKind, Me.colIsArz, Me.colAcc, Me.colName})
        Me.DataGridTableStyleControl1.GridLineColor = System.Drawing.Color.Gainsboro
        Me.DataGridTableStyleControl1.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(168, Byte), Integer))
        Me.DataGridTableStyleControl1.HeaderForeColor = System.Drawing.Color.White
        Me.DataGridTableStyleControl1.LinkColor = System.Drawing.Color.Navy
        Me.DataGridTableStyleControl1.ReadOnly = True
        Me.DataGridTableStyleControl1.RowHeaderWidth = 16
        Me.DataGridTableStyleControl1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Blue
        Me.DataGridTableStyleControl1.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.DataGridTableStyleControl1.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        '
        'colNo
        '
        Me.colNo.Format = ""
        Me.colNo.FormatInfo = Nothing
        Me.colNo.HeaderText = "شماره"
        Me.colNo.MappingName = "nSanadNo"
        Me.colNo.NullText = ""
        Me.colNo.Width = 95
        '
        'colDate
        '
        Me.colDate.Format = ""
        Me.colDate.FormatInfo = Nothing
        Me.colDate.HeaderText = "تاریخ"
        Me.colDate.MappingName = "cSanadDate"
        Me.colDate.NullText = ""
        Me.colDate.Width = 60
        '
        'colMab
        '
        Me.colMab.Format = "F2"
        Me.colMab.FormatInfo = Nothing
        Me.colMab.HeaderText = "مبلغ"
        Me.colMab.MappingName = "nMabCheck"
        Me.colMab.NullText = ""
        Me.colMab.Width = 75
        '
        'colBank
        '
        Me.colBank.Format = ""
        Me.colBank.FormatInfo = Nothing
        Me.colBank.HeaderText = "بانک صادر کننده"
        Me.colBank.MappingName = "cBank"
        Me.colBank.NullText = ""
        Me.colBank.Width = 110
        '
        'colKind
        '
        Me.colKind.Format = ""
        Me.colKind.FormatInfo = Nothing
        Me.colKind.HeaderText = "نوع سند"
        Me.colKind.MappingName = "cSanadKindDesc"
        Me.colKind.NullText = ""
        Me.colKind.Width = 75
        '
        'colIsArz
        '
        Me.colIsArz.FalseValue = 0
        Me.colIsArz.HeaderText = "ع"
        Me.colIsArz.MappingName = "bIsArzeshi"
        Me.colIsArz.NullText = ""
        Me.colIsArz.NullValue = 1
        Me.colIsArz.TrueValue = 1
        Me.colIsArz.Width = 28
        '
        'colAcc
        '
        Me.colAcc.Format = ""
        Me.colAcc.FormatInfo = Nothing
        Me.colAcc.HeaderText = "نام طرف حساب"
        Me.colAcc.MappingName = "cAccName"
        Me.colAcc.NullText = ""
        Me.colAcc.Width = 73
        '
        'colName
        '
        Me.colName.Format = ""
        Me.colName.FormatInfo = Nothing
        Me.colName.HeaderText = "علامت تجاری"
        Me.colName.MappingName = "cAccNameE"
        Me.colName.NullText = ""
        Me.colName.Width = 124
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDelete.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.Navy
        Me.btnDelete.Location = New System.Drawing.Point(361, 414)
        Me.btnDelete.MaskType = Component_Library.MaskButton.Type.Normal
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnDelete.SchemeColor = Component_Library.MaskButton.Scheme.Blue
        Me.btnDelete.Size = New System.Drawing.Size(100, 26)
        Me.btnDelete.TabIndex = 39
        Me.btnDelete.Text = "حذف"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEdit.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.ForeColor = System.Drawing.Color.Navy
        Me.btnEdit.Location = New System.Drawing.Point(466, 414)
        Me.btnEdit.MaskType = Component_Library.MaskButton.Type.Normal
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnEdit.SchemeColor = Component_Library.MaskButton.Scheme.Blue
        Me.btnEdit.Size = New System.Drawing.Size(100, 26)
        Me.btnEdit.TabIndex = 38
        Me.btnEdit.Text = "جزئيات"
        Me.btnEdit.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAdd.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.Navy
        Me.btnAdd.Location = New System.Drawing.Point(570, 414)
        Me.btnAdd.MaskType = Component_Library.MaskButton.Type.Normal
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnAdd.SchemeColor = Component_Library.MaskButton.Scheme.Blue
        Me.btnAdd.Size = New System.Drawing.Size(100, 26)
        Me.btnAdd.TabIndex = 37
        Me.btnAdd.Text = "اضافه"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'sdaHdr
        '
        Me.sdaHdr.SelectCommand = Me.SqlSelectCommand1
        '
        'SqlSelectCommand1
        '
        Me.SqlSelectCommand1.CommandText = resources.GetString("SqlSelectCommand1.CommandText")
        Me.SqlSelectCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@ReturnValue", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing)})
        '
        'cmdDelCheck
        '
        Me.cmdDelCheck.CommandText = "aselISANADDelete @nSanadNo"
        Me.cmdDelCheck.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@ReturnValue", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@nSanadNo", System.Data.SqlDbType.BigInt, 4)})
        '
        'cmbField
        '
        Me.cmbField.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbField.FlatComboStyle = Component_Library.CustomComboBox.styles.Flat
        Me.cmbField.Items.AddRange(New Object() {"شماره", "تاریخ", "نام علامت تجاری"})
        Me.cmbField.Location = New System.Drawing.Point(429, 370)
        Me.cmbField.Name = "cmbField"
        Me.cmbField.Size = New System.Drawing.Size(112, 21)
        Me.cmbField.TabIndex = 1
        '
        'txtValue
        '
        Me.txtValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValue.FlatComboStyle = Component_Library.MaskTextBox.styles.Flat
        Me.txtValue.Location = New System.Drawing.Point(306, 370)
        Me.txtValue.MaskType = Component_Library.MaskTextBox.Type.Normal
        Me.txtValue.MaxFixLength = 0
        Me.txtValue.MaxFloatLength = 0
        Me.txtValue.MaxLength = 0
        Me.txtValue.MaxValue = Nothing
        Me.txtValue.MinValue = Nothing
        Me.txtValue.MoveWithEnter = False
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(120, 21)
        Me.txtValue.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(544, 374)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 16)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "جستجو بر اساس :"
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSearch.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.ForeColor = System.Drawing.Color.Navy
        Me.btnSearch.Location = New System.Drawing.Point(194, 368)
        Me.btnSearch.MaskType = Component_Library.MaskButton.Type.Normal
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSearch.SchemeColor = Component_Library.MaskButton.Scheme.Blue
        Me.btnSearch.Size = New System.Drawing.Size(106, 25)
        Me.btnSearch.TabIndex = 3
        Me.btnSearch.Text = "جستجو (F3)"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 351)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(664, 50)
        Me.GroupBox1.TabIndex = 48
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "عملیات مدیریتی"
        '
        'MaskTextBox1
        '
        Me.MaskTextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaskTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MaskTextBox1.FlatComboStyle = Component_Library.MaskTextBox.styles.Flat
        Me.MaskTextBox1.Location = New System.Drawing.Point(365, 368)
        Me.MaskTextBox1.MaskType = Component_Library.MaskTextBox.Type.Normal
        Me.MaskTextBox1.MaxFixLength = 0
        Me.MaskTextBox1.MaxFloatLength = 0
        Me.MaskTextBox1.MaxLength = 0
        Me.MaskTextBox1.MaxValue = Nothing
        Me.MaskTextBox1.MinValue = Nothing
        Me.MaskTextBox1.MoveWithEnter = False
        Me.MaskTextBox1.Name = "MaskTextBox1"
        Me.MaskTextBox1.Size = New System.Drawing.Size(80, 21)
        Me.MaskTextBox1.TabIndex = 45
        '
        'ComboBox1
        '
        Me.ComboBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FlatComboStyle = Component_Library.CustomComboBox.styles.Flat
        Me.ComboBox1.Items.AddRange(New Object() {"نام شبکه فروش", "نام دلالان"})
        Me.ComboBox1.Location = New System.Drawing.Point(453, 368)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(112, 21)
        Me.ComboBox1.TabIndex = 44
        '
        'btnMisCheck
        '
        Me.btnMisCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMisCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMisCheck.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMisCheck.ForeColor = System.Drawing.Color.Navy
        Me.btnMisCheck.Location = New System.Drawing.Point(10, 414)
        Me.btnMisCheck.MaskType = Component_Library.MaskButton.Type.Normal
        Me.btnMisCheck.Name = "btnMisCheck"
        Me.btnMisCheck.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnMisCheck.SchemeColor = Component_Library.MaskButton.Scheme.Blue
        Me.btnMisCheck.Size = New System.Drawing.Size(170, 26)
        Me.btnMisCheck.TabIndex = 49
        Me.btnMisCheck.Text = "سری چک ها"
        Me.btnMisCheck.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(613, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 77
        Me.Label3.Text = "وضعیت :"
        '
        'cmdStatus
        '
        Me.cmdStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmdStatus.FlatComboStyle = Component_Library.CustomComboBox.styles.Flat
        Me.cmdStatus.FormattingEnabled = True
        Me.cmdStatus.Items.AddRange(New Object() {"همه", "در طی سال جاری", "خارج از سال جاری"})
        Me.cmdStatus.Location = New System.Drawing.Point(361, 11)
        Me.cmdStatus.Name = "cmdStatus"
        Me.cmdStatus.Size = New System.Drawing.Size(248, 21)
        Me.cmdStatus.TabIndex = 76
        '
        'accChecksShow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(680, 454)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdStatus)
        Me.Controls.Add(Me.btnMisCheck)
        Me.Controls.Add(Me.cmbField)
        Me.Controls.Add(Me.txtValue)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.grdHdr)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MaskTextBox1)
        Me.Controls.Add(Me.ComboBox1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "FormColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = My.MySettings.Default.xFont
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(560, 400)
        Me.Name = "accChecksShow"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "چک های دریافتی"
        CType(Me.grdHdr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents colAcc As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents btnDelete As Component_Library.MaskButton
    Friend WithEvents btnEdit As Component_Library.MaskButton
    Friend WithEvents DataGridTableStyleControl1 As Component_Library.DataGridTableStyleControl
    Friend WithEvents btnAdd As Component_Library.MaskButton
    Friend WithEvents grdHdr As Component_Library.DataGridControl
    Friend WithEvents sdaHdr As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents colNo As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colDate As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents DsPrintSanad1 As مالی.dsPrintSanad
    Friend WithEvents cmdDelCheck As System.Data.SqlClient.SqlCommand
    Friend WithEvents colBank As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colMab As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colKind As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colName As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents cmbField As Component_Library.CustomComboBox
    Friend WithEvents txtValue As Component_Library.MaskTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSearch As Component_Library.MaskButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents MaskTextBox1 As Component_Library.MaskTextBox
    Friend WithEvents ComboBox1 As Component_Library.CustomComboBox
    Friend WithEvents colIsArz As Component_Library.DataGridRowSelectedBoolColumn
    Friend WithEvents btnMisCheck As Component_Library.MaskButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdStatus As Component_Library.CustomComboBox
End Class
End Namespace
