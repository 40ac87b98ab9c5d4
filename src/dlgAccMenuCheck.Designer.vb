Namespace الماس
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAccMenuCheck
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Me.grdCode = New Component_Library.DataGridControl
        Me.grdTableStyle1 = New Component_Library.DataGridTableStyleControl
        Me.colCode = New Component_Library.DataGridRowSelectedColumnControl
        Me.colDate = New Component_Library.DataGridRowSelectedColumnControl
        Me.colMab = New Component_Library.DataGridRowSelectedColumnControl
        Me.colBnk = New Component_Library.DataGridRowSelectedColumnControl
        Me.colKindName = New Component_Library.DataGridRowSelectedColumnControl
        Me.colName = New Component_Library.DataGridRowSelectedColumnControl
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.grpBox = New System.Windows.Forms.GroupBox
        Me.cmbField = New Component_Library.CustomComboBox
        Me.txtValue = New Component_Library.MaskTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSearch = New Component_Library.MaskButton
        Me.colKala = New Component_Library.DataGridRowSelectedColumnControl
        Me.colName2 = New Component_Library.DataGridRowSelectedColumnControl
        Me.colNo = New Component_Library.DataGridRowSelectedColumnControl
        CType(Me.grdCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdCode
        '
        Me.grdCode.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.grdCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdCode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grdCode.BackgroundColor = System.Drawing.Color.LightGray
        Me.grdCode.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.grdCode.CaptionForeColor = System.Drawing.Color.Honeydew
        Me.grdCode.ColumnResize = -1
        Me.grdCode.DataMember = ""
        Me.grdCode.FlatMode = True
        Me.grdCode.ForeColor = System.Drawing.Color.MidnightBlue
        Me.grdCode.GridLineColor = System.Drawing.Color.Gainsboro
        Me.grdCode.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.grdCode.HeaderBackColor = System.Drawing.Color.MidnightBlue
        Me.grdCode.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.grdCode.LinkColor = System.Drawing.Color.Teal
        Me.grdCode.Location = New System.Drawing.Point(0, 0)
        Me.grdCode.MoveWithEnter = False
        Me.grdCode.Name = "grdCode"
        Me.grdCode.ParentRowsBackColor = System.Drawing.Color.Gainsboro
        Me.grdCode.ParentRowsForeColor = System.Drawing.Color.MidnightBlue
        Me.grdCode.ReadOnly = True
        Me.grdCode.RowHeadersVisible = False
        Me.grdCode.RowHeaderWidth = 16
        Me.grdCode.SchemeColor = Component_Library.DataGridControl.Scheme.Black160
        Me.grdCode.SetColumnSize = Nothing
        Me.grdCode.Size = New System.Drawing.Size(799, 320)
        Me.grdCode.TabIndex = 0
        Me.grdCode.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.grdTableStyle1})
        Me.grdCode.Tip = False
        '
        'grdTableStyle1
        '
        Me.grdTableStyle1.AllowSorting = False
        Me.grdTableStyle1.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.grdTableStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grdTableStyle1.DataGrid = Me.grdCode
        Me.grdTableStyle1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.grdTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colCode, Me.colDate, Me.colMab, Me.colBnk, Me.colKindName, Me.colName})
        Me.grdTableStyle1.GridLineColor = System.Drawing.Color.Gainsboro
        Me.grdTableStyle1.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(168, Byte), Integer))
        Me.grdTableStyle1.HeaderForeColor = System.Drawing.Color.White
        Me.grdTableStyle1.LinkColor = System.Drawing.Color.Navy
        Me.grdTableStyle1.RowHeaderWidth = 16
        Me.grdTableStyle1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Black250
        Me.grdTableStyle1.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.grdTableStyle1.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        '
        'colCode
        '
        Me.colCode.Format = ""
        Me.colCode.FormatInfo = Nothing
        Me.colCode.HeaderText = "کد حساب"
        Me.colCode.MappingName = "Acc_Code"
        Me.colCode.NullText = ""
        Me.colCode.Width = 150
        '
        'colDate
        '
        Me.colDate.Format = ""
        Me.colDate.FormatInfo = Nothing
        Me.colDate.HeaderText = "تاریخ"
        Me.colDate.MappingName = "Acc_Date"
        Me.colDate.NullText = ""
        Me.colDate.Width = 93
        '
        'colMab
        '
        Me.colMab.Format = "N0"
        Me.colMab.FormatInfo = Nothing
        Me.colMab.HeaderText = "تنخواهگردان"
        Me.colMab.MappingName = "Mab_Code"
        Me.colMab.NullText = ""
        Me.colMab.Width = 110
        '
        'colBnk
        '
        Me.colBnk.Format = ""
        Me.colBnk.FormatInfo = Nothing
        Me.colBnk.HeaderText = "حساب بانکی"
        Me.colBnk.MappingName = "Bnk_Shobe"
        Me.colBnk.NullText = ""
        Me.colBnk.Width = 103
        '
        'colKindName
        '
        Me.colKindName.Format = ""
        Me.colKindName.FormatInfo = Nothing
        Me.colKindName.HeaderText = "نوع"
        Me.colKindName.MappingName = "Acc_Kind"
        Me.colKindName.NullText = ""
        Me.colKindName.Width = 106
        '
        'colName
        '
        Me.colName.Format = ""
        Me.colName.FormatInfo = Nothing
        Me.colName.HeaderText = "شرح"
        Me.colName.MappingName = "Acc_Name"
        Me.colName.NullText = ""
        Me.colName.Width = 200
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 383)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(799, 15)
        Me.StatusBar1.TabIndex = 1
        '
        'grpBox
        '
        Me.grpBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpBox.Controls.Add(Me.cmbField)
        Me.grpBox.Controls.Add(Me.txtValue)
        Me.grpBox.Controls.Add(Me.Label1)
        Me.grpBox.Controls.Add(Me.btnSearch)
        Me.grpBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpBox.Location = New System.Drawing.Point(6, 321)
        Me.grpBox.Name = "grpBox"
        Me.grpBox.Size = New System.Drawing.Size(787, 56)
        Me.grpBox.TabIndex = 1
        Me.grpBox.TabStop = False
        Me.grpBox.Text = "جستجو"
        '
        'cmbField
        '
        Me.cmbField.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbField.FlatComboStyle = Component_Library.CustomComboBox.styles.OwnerDrawFixed
        Me.cmbField.Items.AddRange(New Object() {"کد حساب", "تاریخ", "شرح"})
        Me.cmbField.Location = New System.Drawing.Point(510, 23)
        Me.cmbField.Name = "cmbField"
        Me.cmbField.Size = New System.Drawing.Size(129, 28)
        Me.cmbField.TabIndex = 48
        '
        'txtValue
        '
        Me.txtValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValue.FlatComboStyle = Component_Library.MaskTextBox.styles.Flat
        Me.txtValue.Location = New System.Drawing.Point(328, 23)
        Me.txtValue.MaskType = Component_Library.MaskTextBox.Type.Text
        Me.txtValue.MaxFixLength = 0
        Me.txtValue.MaxFloatLength = 0
        Me.txtValue.MaxLength = 0
        Me.txtValue.MaxValue = Nothing
        Me.txtValue.MinValue = Nothing
        Me.txtValue.MoveWithEnter = False
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(176, 27)
        Me.txtValue.TabIndex = 49
        '
        'Label1
        '
        Me.Label1.AllowDrop = True
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(642, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 20)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "جستجو بر اساس : "
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSearch.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.ForeColor = System.Drawing.Color.Navy
        Me.btnSearch.Location = New System.Drawing.Point(221, 21)
        Me.btnSearch.MaskType = Component_Library.MaskButton.Type.Text
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSearch.SchemeColor = Component_Library.MaskButton.Scheme.Office2003
        Me.btnSearch.Size = New System.Drawing.Size(101, 25)
        Me.btnSearch.TabIndex = 50
        Me.btnSearch.Text = "جستجو"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'colKala
        '
        Me.colKala.Format = ""
        Me.colKala.FormatInfo = Nothing
        Me.colKala.HeaderText = "کالا"
        Me.colKala.MappingName = "Kala_Code"
        Me.colKala.Width = 75
        '
        'colName2
        '
        Me.colName2.Format = ""
        Me.colName2.FormatInfo = Nothing
        Me.colName2.HeaderText = "شرح"
        Me.colName2.MappingName = "Kala_name"
        Me.colName2.Width = 75
        '
        'colNo
        '
        Me.colNo.Format = ""
        Me.colNo.FormatInfo = Nothing
        Me.colNo.HeaderText = "شماره"
        Me.colNo.MappingName = "Kala_No"
        Me.colNo.Width = 75
        '
        'dlgAccMenuCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.grpBox)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.grdCode)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "xFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = My.MySettings.Default.xFont
        Me.Name = "dlgAccMenuCheck"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Size = New System.Drawing.Size(799, 398)
        CType(Me.grdCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBox.ResumeLayout(False)
        Me.grpBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdCode As Component_Library.DataGridControl
    Friend WithEvents colCode As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents grdTableStyle1 As Component_Library.DataGridTableStyleControl
    Friend WithEvents grpBox As System.Windows.Forms.GroupBox
    Friend WithEvents colKala As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colName2 As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colNo As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colDate As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colBnk As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colMab As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colName As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents cmbField As Component_Library.CustomComboBox
    Friend WithEvents txtValue As Component_Library.MaskTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSearch As Component_Library.MaskButton
    Friend WithEvents colKindName As Component_Library.DataGridRowSelectedColumnControl
End Class
End Namespace
