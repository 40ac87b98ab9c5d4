Namespace الماس
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class misTarazPrsn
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtDateTo = New Component_Library.PopupComboBox
        Me.cmbKindSanad = New Component_Library.CustomComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbMarkaz = New Component_Library.PopupComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDateFrom = New Component_Library.PopupComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMarkaz = New System.Windows.Forms.Label
        Me.txtPrsn = New System.Windows.Forms.Label
        Me.cmbPrsn = New Component_Library.PopupComboBox
        Me.txtAnbar = New System.Windows.Forms.Label
        Me.cmbAnbar = New Component_Library.PopupComboBox
        Me.grdCbtPrsn = New Component_Library.DataGridControl
        Me.DataGridTableStyleControl1 = New Component_Library.DataGridTableStyleControl
        Me.colRadif = New Component_Library.DataGridRowSelectedColumnControl
        Me.colCode = New Component_Library.DataGridRowSelectedColumnControl
        Me.colName = New Component_Library.DataGridRowSelectedColumnControl
        Me.colBed = New Component_Library.DataGridRowSelectedColumnControl
        Me.colBes = New Component_Library.DataGridRowSelectedColumnControl
        Me.colMande = New Component_Library.DataGridRowSelectedColumnControl
        Me.colIsBed = New Component_Library.DataGridRowSelectedColumnControl
        Me.pnlHsb = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblBed = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblBes = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtMande = New System.Windows.Forms.Label
        Me.btnOK = New Component_Library.MaskButton
        Me.lblTitle = New Component_Library.CustomLabel
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdCbtPrsn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHsb.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtDateTo)
        Me.GroupBox1.Controls.Add(Me.cmbKindSanad)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cmbMarkaz)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtDateFrom)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtMarkaz)
        Me.GroupBox1.Controls.Add(Me.txtPrsn)
        Me.GroupBox1.Controls.Add(Me.cmbPrsn)
        Me.GroupBox1.Controls.Add(Me.txtAnbar)
        Me.GroupBox1.Controls.Add(Me.cmbAnbar)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 33)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(681, 101)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtDateTo
        '
        Me.txtDateTo.FlatComboStyle = Component_Library.PopupComboBox.styles.Flat
        Me.txtDateTo.Location = New System.Drawing.Point(12, 70)
        Me.txtDateTo.MaskType = Component_Library.MaskTextBox.Type.MaskedTextBox
        Me.txtDateTo.MaxLength = 6
        Me.txtDateTo.MoveWithEnter = False
        Me.txtDateTo.Name = "txtDateTo"
        Me.txtDateTo.ReadOnly = False
        Me.txtDateTo.Size = New System.Drawing.Size(110, 29)
        Me.txtDateTo.TabIndex = 5
        '
        'cmbKindSanad
        '
        Me.cmbKindSanad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKindSanad.FlatComboStyle = Component_Library.CustomComboBox.styles.Yellow
        Me.cmbKindSanad.FormattingEnabled = True
        Me.cmbKindSanad.Items.AddRange(New Object() {"قطعی", "غیر قطعی", "همه موارد"})
        Me.cmbKindSanad.Location = New System.Drawing.Point(12, 15)
        Me.cmbKindSanad.Name = "cmbKindSanad"
        Me.cmbKindSanad.Size = New System.Drawing.Size(146, 28)
        Me.cmbKindSanad.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(128, 73)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 20)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "تا"
        '
        'cmbMarkaz
        '
        Me.cmbMarkaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMarkaz.FlatComboStyle = Component_Library.PopupComboBox.styles.Flat
        Me.cmbMarkaz.Location = New System.Drawing.Point(519, 72)
        Me.cmbMarkaz.MaskType = Component_Library.MaskTextBox.Type.Number
        Me.cmbMarkaz.MaxLength = 6
        Me.cmbMarkaz.MoveWithEnter = False
        Me.cmbMarkaz.Name = "cmbMarkaz"
        Me.cmbMarkaz.ReadOnly = False
        Me.cmbMarkaz.Size = New System.Drawing.Size(91, 29)
        Me.cmbMarkaz.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(162, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 20)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "نوع سند"
        '
        'txtDateFrom
        '
        Me.txtDateFrom.FlatComboStyle = Component_Library.PopupComboBox.styles.Flat
        Me.txtDateFrom.Location = New System.Drawing.Point(12, 41)
        Me.txtDateFrom.MaskType = Component_Library.MaskTextBox.Type.MaskedTextBox
        Me.txtDateFrom.MaxLength = 6
        Me.txtDateFrom.MoveWithEnter = False
        Me.txtDateFrom.Name = "txtDateFrom"
        Me.txtDateFrom.ReadOnly = False
        Me.txtDateFrom.Size = New System.Drawing.Size(110, 29)
        Me.txtDateFrom.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(616, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "پرسنل"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(616, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "انبار"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(128, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 20)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "از تاریخ"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(615, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "مرکز"
        '
        'txtMarkaz
        '
        Me.txtMarkaz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMarkaz.BackColor = System.Drawing.Color.FloralWhite
        Me.txtMarkaz.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMarkaz.Enabled = False
        Me.txtMarkaz.Location = New System.Drawing.Point(280, 72)
        Me.txtMarkaz.Name = "txtMarkaz"
        Me.txtMarkaz.Size = New System.Drawing.Size(236, 21)
        Me.txtMarkaz.TabIndex = 11
        Me.txtMarkaz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPrsn
        '
        Me.txtPrsn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPrsn.BackColor = System.Drawing.Color.FloralWhite
        Me.txtPrsn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtPrsn.Enabled = False
        Me.txtPrsn.Location = New System.Drawing.Point(280, 19)
        Me.txtPrsn.Name = "txtPrsn"
        Me.txtPrsn.Size = New System.Drawing.Size(236, 21)
        Me.txtPrsn.TabIndex = 7
        Me.txtPrsn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbPrsn
        '
        Me.cmbPrsn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPrsn.FlatComboStyle = Component_Library.PopupComboBox.styles.Flat
        Me.cmbPrsn.Location = New System.Drawing.Point(519, 18)
        Me.cmbPrsn.MaskType = Component_Library.MaskTextBox.Type.Number
        Me.cmbPrsn.MaxLength = 6
        Me.cmbPrsn.MoveWithEnter = False
        Me.cmbPrsn.Name = "cmbPrsn"
        Me.cmbPrsn.ReadOnly = False
        Me.cmbPrsn.Size = New System.Drawing.Size(91, 29)
        Me.cmbPrsn.TabIndex = 0
        '
        'txtAnbar
        '
        Me.txtAnbar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAnbar.BackColor = System.Drawing.Color.FloralWhite
        Me.txtAnbar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtAnbar.Enabled = False
        Me.txtAnbar.Location = New System.Drawing.Point(280, 45)
        Me.txtAnbar.Name = "txtAnbar"
        Me.txtAnbar.Size = New System.Drawing.Size(236, 21)
        Me.txtAnbar.TabIndex = 9
        Me.txtAnbar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbAnbar
        '
        Me.cmbAnbar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAnbar.FlatComboStyle = Component_Library.PopupComboBox.styles.Flat
        Me.cmbAnbar.Location = New System.Drawing.Point(519, 44)
        Me.cmbAnbar.MaskType = Component_Library.MaskTextBox.Type.Number
        Me.cmbAnbar.MaxLength = 6
        Me.cmbAnbar.MoveWithEnter = False
        Me.cmbAnbar.Name = "cmbAnbar"
        Me.cmbAnbar.ReadOnly = False
        Me.cmbAnbar.Size = New System.Drawing.Size(91, 29)
        Me.cmbAnbar.TabIndex = 1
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
        Me.grdCbtPrsn.CaptionText = "Accounts Profile"
        Me.grdCbtPrsn.ColumnResize = 2
        Me.grdCbtPrsn.DataMember = ""
        Me.grdCbtPrsn.FlatMode = True
        Me.grdCbtPrsn.ForeColor = System.Drawing.Color.SaddleBrown
        Me.grdCbtPrsn.GridLineColor = System.Drawing.Color.Khaki
        Me.grdCbtPrsn.HeaderBackColor = System.Drawing.Color.Sienna
        Me.grdCbtPrsn.HeaderForeColor = System.Drawing.Color.PapayaWhip
        Me.grdCbtPrsn.LinkColor = System.Drawing.Color.Teal
        Me.grdCbtPrsn.Location = New System.Drawing.Point(8, 139)
        Me.grdCbtPrsn.MoveWithEnter = True
        Me.grdCbtPrsn.Name = "grdCbtPrsn"
        Me.grdCbtPrsn.RowHeaderWidth = 16
        Me.grdCbtPrsn.SchemeColor = Component_Library.DataGridControl.Scheme.OliveGreen
        Me.grdCbtPrsn.SelectionBackColor = System.Drawing.Color.Orange
        Me.grdCbtPrsn.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        Me.grdCbtPrsn.SetColumnSize = 0
        Me.grdCbtPrsn.Size = New System.Drawing.Size(685, 231)
        Me.grdCbtPrsn.TabIndex = 2
        Me.grdCbtPrsn.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyleControl1})
        Me.grdCbtPrsn.Tip = False
        '
        'DataGridTableStyleControl1
        '
        Me.DataGridTableStyleControl1.AlternatingBackColor = System.Drawing.Color.OldLace
        Me.DataGridTableStyleControl1.BackColor = System.Drawing.Color.LemonChiffon
        Me.DataGridTableStyleControl1.DataGrid = Me.grdCbtPrsn
        Me.DataGridTableStyleControl1.ForeColor = System.Drawing.Color.SaddleBrown
        Me.DataGridTableStyleControl1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colRadif, Me.colCode, Me.colName, Me.colBed, Me.colBes, Me.colMande, Me.colIsBed})
        Me.DataGridTableStyleControl1.GridLineColor = System.Drawing.Color.Khaki
        Me.DataGridTableStyleControl1.HeaderBackColor = System.Drawing.Color.Sienna
        Me.DataGridTableStyleControl1.HeaderForeColor = System.Drawing.Color.PapayaWhip
        Me.DataGridTableStyleControl1.LinkColor = System.Drawing.Color.Teal
        Me.DataGridTableStyleControl1.RowHeaderWidth = 16
        Me.DataGridTableStyleControl1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.OliveGreen
        Me.DataGridTableStyleControl1.SelectionBackColor = System.Drawing.Color.Orange
        Me.DataGridTableStyleControl1.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        '
        'colRadif
        '
        Me.colRadif.Format = ""
        Me.colRadif.FormatInfo = Nothing
        Me.colRadif.HeaderText = "ردیف"
        Me.colRadif.MappingName = "Radif"
        Me.colRadif.NullText = ""
        Me.colRadif.ReadOnly = True
        Me.colRadif.Width = 50
        '
        'colCode
        '
        Me.colCode.Format = ""
        Me.colCode.FormatInfo = Nothing
        Me.colCode.HeaderText = "کد حساب"
        Me.colCode.MappingName = "Code"
        Me.colCode.NullText = ""
        Me.colCode.ReadOnly = True
        Me.colCode.Width = 75
        '
        'colName
        '
        Me.colName.Format = ""
        Me.colName.FormatInfo = Nothing
        Me.colName.HeaderText = "نام"
        Me.colName.MappingName = "Name"
        Me.colName.NullText = ""
        Me.colName.ReadOnly = True
        Me.colName.Width = 58
        '
        'colBed
        '
        Me.colBed.Format = ""
        Me.colBed.FormatInfo = Nothing
        Me.colBed.HeaderText = "مانده اول دوره"
        Me.colBed.MappingName = "Bed"
        Me.colBed.NullText = ""
        Me.colBed.ReadOnly = True
        Me.colBed.Width = 130
        '
        'colBes
        '
        Me.colBes.Format = ""
        Me.colBes.FormatInfo = Nothing
        Me.colBes.HeaderText = "گردش دوره"
        Me.colBes.MappingName = "Bes"
        Me.colBes.NullText = ""
        Me.colBes.ReadOnly = True
        Me.colBes.Width = 130
        '
        'colMande
        '
        Me.colMande.Format = ""
        Me.colMande.FormatInfo = Nothing
        Me.colMande.HeaderText = "مانده آخر دوره"
        Me.colMande.MappingName = "Mande"
        Me.colMande.NullText = ""
        Me.colMande.ReadOnly = True
        Me.colMande.Width = 130
        '
        'colIsBed
        '
        Me.colIsBed.Format = ""
        Me.colIsBed.FormatInfo = Nothing
        Me.colIsBed.HeaderText = "IsBed"
        Me.colIsBed.MappingName = "IsBed"
        Me.colIsBed.NullText = ""
        Me.colIsBed.Width = 75
        '
        'pnlHsb
        '
        Me.pnlHsb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHsb.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlHsb.Location = New System.Drawing.Point(6, 369)
        Me.pnlHsb.Name = "pnlHsb"
        Me.pnlHsb.Size = New System.Drawing.Size(686, 48)
        Me.pnlHsb.TabIndex = 3
        Me.pnlHsb.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 23)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(680, 22)
        Me.TableLayoutPanel1.TabIndex = 6
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.lblBed)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(454, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(226, 22)
        Me.Panel1.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(132, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 20)
        Me.Label7.TabIndex = 79
        Me.Label7.Text = "مانده اول دوره"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBed
        '
        Me.lblBed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBed.BackColor = System.Drawing.Color.FloralWhite
        Me.lblBed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBed.ForeColor = System.Drawing.Color.Red
        Me.lblBed.Location = New System.Drawing.Point(-4, 3)
        Me.lblBed.Name = "lblBed"
        Me.lblBed.Size = New System.Drawing.Size(133, 21)
        Me.lblBed.TabIndex = 76
        Me.lblBed.Text = "."
        Me.lblBed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblBes)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(228, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(226, 22)
        Me.Panel2.TabIndex = 1
        '
        'lblBes
        '
        Me.lblBes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBes.BackColor = System.Drawing.Color.FloralWhite
        Me.lblBes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBes.ForeColor = System.Drawing.Color.Red
        Me.lblBes.Location = New System.Drawing.Point(-18, 3)
        Me.lblBes.Name = "lblBes"
        Me.lblBes.Size = New System.Drawing.Size(129, 21)
        Me.lblBes.TabIndex = 75
        Me.lblBes.Text = "."
        Me.lblBes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(114, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 20)
        Me.Label8.TabIndex = 78
        Me.Label8.Text = "گردش دوره"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.txtMande)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(228, 22)
        Me.Panel3.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(129, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 20)
        Me.Label9.TabIndex = 77
        Me.Label9.Text = "مانده دوره"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMande
        '
        Me.txtMande.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMande.BackColor = System.Drawing.Color.FloralWhite
        Me.txtMande.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMande.ForeColor = System.Drawing.Color.Red
        Me.txtMande.Location = New System.Drawing.Point(2, 3)
        Me.txtMande.Name = "txtMande"
        Me.txtMande.Size = New System.Drawing.Size(121, 21)
        Me.txtMande.TabIndex = 74
        Me.txtMande.Text = "."
        Me.txtMande.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.Moccasin
        Me.btnOK.ForeColor = System.Drawing.Color.SaddleBrown
        Me.btnOK.Location = New System.Drawing.Point(490, 424)
        Me.btnOK.MaskType = Component_Library.MaskButton.Type.None
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOK.SchemeColor = Component_Library.MaskButton.Scheme.OliveGreen
        Me.btnOK.Size = New System.Drawing.Size(200, 26)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "تهیه تراز آزمایشی"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'lblTitle
        '
        Me.lblTitle.Color1 = System.Drawing.Color.Transparent
        Me.lblTitle.Color2 = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Color1", My.MySettings.Default, "tColor1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Color2", My.MySettings.Default, "tColor2", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.DataBindings.Add(New System.Windows.Forms.Binding("Shadow", My.MySettings.Default, "tShadow", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Effect = Component_Library.CustomLabel.Effect3D.ShadowOut
        Me.lblTitle.Font = My.MySettings.Default.tFont
        Me.lblTitle.ForeColor = System.Drawing.Color.FloralWhite
        Me.lblTitle.LinearGradient = Component_Library.CustomLabel.LinearGradients.Wav
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTitle.Shadow = System.Drawing.Color.SaddleBrown
        Me.lblTitle.Size = My.MySettings.Default.tSize
        Me.lblTitle.TabIndex = 5
        Me.lblTitle.Text = "تراز آزمایشی"
        Me.lblTitle.TextAlign = My.MySettings.Default.tAlign
        '
        'misTarazPrsn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(699, 454)
        Me.Controls.Add(Me.grdCbtPrsn)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlHsb)
        Me.Controls.Add(Me.GroupBox1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Shadow", My.MySettings.Default, "tShadow", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = My.MySettings.Default.xFont
        Me.KeyPreview = True
        Me.Name = "misTarazPrsn"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "تراز آزمایشی"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdCbtPrsn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHsb.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbPrsn As Component_Library.PopupComboBox
    Friend WithEvents txtPrsn As System.Windows.Forms.Label
    Friend WithEvents cmbMarkaz As Component_Library.PopupComboBox
    Friend WithEvents txtMarkaz As System.Windows.Forms.Label
    Friend WithEvents cmbAnbar As Component_Library.PopupComboBox
    Friend WithEvents txtAnbar As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDateFrom As Component_Library.PopupComboBox
    Friend WithEvents txtDateTo As Component_Library.PopupComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbKindSanad As Component_Library.CustomComboBox
    Friend WithEvents grdCbtPrsn As Component_Library.DataGridControl
    Friend WithEvents DataGridTableStyleControl1 As Component_Library.DataGridTableStyleControl
    Friend WithEvents colRadif As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colCode As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colName As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colBed As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colBes As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colMande As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents pnlHsb As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblBed As System.Windows.Forms.Label
    Friend WithEvents lblBes As System.Windows.Forms.Label
    Friend WithEvents txtMande As System.Windows.Forms.Label
    Friend WithEvents btnOK As Component_Library.MaskButton
    Friend WithEvents colIsBed As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents lblTitle As Component_Library.CustomLabel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel

End Class
End Namespace
