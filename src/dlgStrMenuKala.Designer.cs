namespace الماس
{
    partial class dlgStrMenuKala : global::System.Windows.Forms.UserControl
    {
        [global::System.Diagnostics.DebuggerNonUserCode]
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        [global::System.Diagnostics.DebuggerStepThrough]
        private void InitializeComponent()
        {
            this.components = new global::System.ComponentModel.Container();
            this.grdKala = new global::Component_Library.DataGridControl();
            this.grdTableStyle1 = new global::Component_Library.DataGridTableStyleControl();
            this.colCode = new global::Component_Library.DataGridRowSelectedColumnControl();
            this.colName = new global::Component_Library.DataGridRowSelectedColumnControl();
            this.colFani = new global::Component_Library.DataGridRowSelectedColumnControl();
            this.colForoshM = new global::Component_Library.DataGridRowSelectedColumnControl();
            this.colForoshH = new global::Component_Library.DataGridRowSelectedColumnControl();
            this.grdTableStyle2 = new global::Component_Library.DataGridTableStyleControl();
            this.colAdress = new global::Component_Library.DataGridRowSelectedColumnControl();
            this.grdTableStyle3 = new global::Component_Library.DataGridTableStyleControl();
            this.colMojodi = new global::Component_Library.DataGridRowSelectedColumnControl();
            this.StatusBar1 = new global::System.Windows.Forms.StatusBar();
            this.grpBox = new global::System.Windows.Forms.GroupBox();
            this.chlFilter = new global::System.Windows.Forms.CheckBox();
            this.cmbGoroh = new global::Component_Library.CustomComboBox();
            this.rdbTitle = new global::System.Windows.Forms.RadioButton();
            this.Label1 = new global::System.Windows.Forms.Label();
            this.btnSearch = new global::Component_Library.MaskButton();
            this.txtValue = new global::Component_Library.MaskTextBox();
            this.chkInText = new global::System.Windows.Forms.CheckBox();
            this.rdbCode = new global::System.Windows.Forms.RadioButton();
            this.lblTitle = new global::System.Windows.Forms.Label();
            this.rdbFani = new global::System.Windows.Forms.RadioButton();
            this.GroupBox1 = new global::System.Windows.Forms.GroupBox();
            this.txtShrh = new global::Component_Library.MaskTextBox();
            this.TableLayoutPanel1 = new global::System.Windows.Forms.TableLayoutPanel();
            this.GroupBox2 = new global::System.Windows.Forms.GroupBox();
            this.Panel1 = new global::System.Windows.Forms.Panel();
            this.grpMab = new global::System.Windows.Forms.GroupBox();
            this.Label7 = new global::System.Windows.Forms.Label();
            this.txtMsrf = new global::System.Windows.Forms.Label();
            this.Label5 = new global::System.Windows.Forms.Label();
            this.txtModt = new global::System.Windows.Forms.Label();
            this.Label3 = new global::System.Windows.Forms.Label();
            this.txtNghd = new global::System.Windows.Forms.Label();
            this.Label2 = new global::System.Windows.Forms.Label();
            this.txtOmde = new global::System.Windows.Forms.Label();
            ((global::System.ComponentModel.ISupportInitialize)(this.grdKala)).BeginInit();
            this.grpBox.SuspendLayout();
            this.TableLayoutPanel1.SuspendLayout();
            this.GroupBox2.SuspendLayout();
            this.Panel1.SuspendLayout();
            this.grpMab.SuspendLayout();
            this.SuspendLayout();
            // 
            // grdKala
            // 
            this.grdKala.AlternatingBackColor = global::System.Drawing.Color.OldLace;
            this.grdKala.BackColor = global::System.Drawing.Color.OldLace;
            this.grdKala.BackgroundColor = global::System.Drawing.Color.LightGray;
            this.grdKala.CaptionBackColor = global::System.Drawing.Color.FromArgb(124, 217, 14);
            this.grdKala.CaptionForeColor = global::System.Drawing.Color.Honeydew;
            this.grdKala.ColumnResize = -1;
            this.grdKala.DataMember = "";
            this.grdKala.Dock = global::System.Windows.Forms.DockStyle.Top;
            this.grdKala.FlatMode = true;
            this.grdKala.ForeColor = global::System.Drawing.Color.FromArgb(156, 86, 84);
            this.grdKala.GridLineColor = global::System.Drawing.Color.Tan;
            this.grdKala.GridLineStyle = global::System.Windows.Forms.DataGridLineStyle.None;
            this.grdKala.HeaderBackColor = global::System.Drawing.Color.FromArgb(180, 168, 22);
            this.grdKala.HeaderForeColor = global::System.Drawing.Color.White;
            this.grdKala.LinkColor = global::System.Drawing.Color.Teal;
            this.grdKala.Location = new global::System.Drawing.Point(0, 0);
            this.grdKala.MoveWithEnter = false;
            this.grdKala.Name = "grdKala";
            this.grdKala.ParentRowsBackColor = global::System.Drawing.Color.Gainsboro;
            this.grdKala.ParentRowsForeColor = global::System.Drawing.Color.MidnightBlue;
            this.grdKala.ReadOnly = true;
            this.grdKala.RightToLeft = global::System.Windows.Forms.RightToLeft.Yes;
            this.grdKala.RowHeadersVisible = false;
            this.grdKala.RowHeaderWidth = 16;
            this.grdKala.SchemeColor = global::Component_Library.DataGridControl.Scheme.None;
            this.grdKala.SelectionBackColor = global::System.Drawing.Color.FromArgb(173, 173, 20);
            this.grdKala.SelectionForeColor = global::System.Drawing.Color.BlanchedAlmond;
            this.grdKala.SetColumnSize = 0;
            this.grdKala.Size = new global::System.Drawing.Size(809, 257);
            this.grdKala.TabIndex = 0;
            this.grdKala.TableStyles.AddRange(new global::System.Windows.Forms.DataGridTableStyle[] {
                this.grdTableStyle1,
                this.grdTableStyle2,
                this.grdTableStyle3});
            this.grdKala.Tip = false;
            // 
            // grdTableStyle1
            // 
            this.grdTableStyle1.AllowSorting = false;
            this.grdTableStyle1.AlternatingBackColor = global::System.Drawing.Color.GhostWhite;
            this.grdTableStyle1.BackColor = global::System.Drawing.Color.Honeydew;
            this.grdTableStyle1.DataGrid = this.grdKala;
            this.grdTableStyle1.ForeColor = global::System.Drawing.Color.DarkGreen;
            this.grdTableStyle1.GridColumnStyles.AddRange(new global::System.Windows.Forms.DataGridColumnStyle[] {
                this.colCode,
                this.colName,
                this.colFani,
                this.colForoshM,
                this.colForoshH});
            this.grdTableStyle1.GridLineColor = global::System.Drawing.Color.Gainsboro;
            this.grdTableStyle1.HeaderBackColor = global::System.Drawing.Color.Green;
            this.grdTableStyle1.HeaderForeColor = global::System.Drawing.Color.WhiteSmoke;
            this.grdTableStyle1.LinkColor = global::System.Drawing.Color.Teal;
            this.grdTableStyle1.RowHeaderWidth = 16;
            this.grdTableStyle1.SchemeColor = global::Component_Library.DataGridTableStyleControl.Scheme.Green;
            this.grdTableStyle1.SelectionBackColor = global::System.Drawing.Color.FromArgb(0, 172, 65);
            this.grdTableStyle1.SelectionForeColor = global::System.Drawing.Color.FromArgb(255, 255, 128);
            // 
            // colCode
            // 
            this.colCode.Alignment = global::System.Windows.Forms.HorizontalAlignment.Right;
            this.colCode.Format = "";
            this.colCode.FormatInfo = null;
            this.colCode.HeaderText = "کد";
            this.colCode.MappingName = "KCODE";
            this.colCode.Width = 79;
            // 
            // colName
            // 
            this.colName.Format = "";
            this.colName.FormatInfo = null;
            this.colName.HeaderText = "شرح";
            this.colName.MappingName = "KNAME";
            this.colName.Width = 300;
            // 
            // colFani
            // 
            this.colFani.Alignment = global::System.Windows.Forms.HorizontalAlignment.Right;
            this.colFani.Format = "";
            this.colFani.FormatInfo = null;
            this.colFani.MappingName = "KFANI";
            this.colFani.NullText = "";
            this.colFani.Width = 140;
            // 
            // colForoshM
            // 
            this.colForoshM.Format = "#,##0";
            this.colForoshM.FormatInfo = null;
            this.colForoshM.HeaderText = "فروش مصرف";
            this.colForoshM.MappingName = "KMSRFFRS";
            this.colForoshM.NullText = "0";
            this.colForoshM.Width = 75;
            // 
            // colForoshH
            // 
            this.colForoshH.Format = "#,##0";
            this.colForoshH.FormatInfo = null;
            this.colForoshH.HeaderText = "فروش همکار";
            this.colForoshH.MappingName = "KMSRFNGH";
            this.colForoshH.NullText = "0";
            this.colForoshH.Width = 75;
            // 
            // grdTableStyle2
            // 
            this.grdTableStyle2.AlternatingBackColor = global::System.Drawing.Color.GhostWhite;
            this.grdTableStyle2.BackColor = global::System.Drawing.Color.Honeydew;
            this.grdTableStyle2.DataGrid = this.grdKala;
            this.grdTableStyle2.ForeColor = global::System.Drawing.Color.DarkGreen;
            this.grdTableStyle2.GridColumnStyles.AddRange(new global::System.Windows.Forms.DataGridColumnStyle[] {
                this.colCode,
                this.colName,
                this.colFani,
                this.colAdress});
            this.grdTableStyle2.GridLineColor = global::System.Drawing.Color.Gainsboro;
            this.grdTableStyle2.HeaderBackColor = global::System.Drawing.Color.Green;
            this.grdTableStyle2.HeaderForeColor = global::System.Drawing.Color.WhiteSmoke;
            this.grdTableStyle2.LinkColor = global::System.Drawing.Color.Teal;
            this.grdTableStyle2.RowHeaderWidth = 16;
            this.grdTableStyle2.SchemeColor = global::Component_Library.DataGridTableStyleControl.Scheme.Green;
            this.grdTableStyle2.SelectionBackColor = global::System.Drawing.Color.FromArgb(0, 172, 65);
            this.grdTableStyle2.SelectionForeColor = global::System.Drawing.Color.FromArgb(255, 255, 128);
            // 
            // colAdress
            // 
            this.colAdress.Format = "";
            this.colAdress.FormatInfo = null;
            this.colAdress.HeaderText = "آدرس";
            this.colAdress.MappingName = "KADDR";
            this.colAdress.NullText = "";
            this.colAdress.Width = 250;
            // 
            // grdTableStyle3
            // 
            this.grdTableStyle3.AllowSorting = false;
            this.grdTableStyle3.AlternatingBackColor = global::System.Drawing.Color.GhostWhite;
            this.grdTableStyle3.BackColor = global::System.Drawing.Color.Honeydew;
            this.grdTableStyle3.DataGrid = this.grdKala;
            this.grdTableStyle3.ForeColor = global::System.Drawing.Color.DarkGreen;
            this.grdTableStyle3.GridColumnStyles.AddRange(new global::System.Windows.Forms.DataGridColumnStyle[] {
                this.colCode,
                this.colName,
                this.colFani,
                this.colMojodi,
                this.colForoshM,
                this.colForoshH});
            this.grdTableStyle3.GridLineColor = global::System.Drawing.Color.Gainsboro;
            this.grdTableStyle3.HeaderBackColor = global::System.Drawing.Color.Green;
            this.grdTableStyle3.HeaderForeColor = global::System.Drawing.Color.WhiteSmoke;
            this.grdTableStyle3.LinkColor = global::System.Drawing.Color.Teal;
            this.grdTableStyle3.RowHeaderWidth = 16;
            this.grdTableStyle3.SchemeColor = global::Component_Library.DataGridTableStyleControl.Scheme.Green;
            this.grdTableStyle3.SelectionBackColor = global::System.Drawing.Color.FromArgb(0, 172, 65);
            this.grdTableStyle3.SelectionForeColor = global::System.Drawing.Color.FromArgb(255, 255, 128);
            // 
            // colMojodi
            // 
            this.colMojodi.Format = "";
            this.colMojodi.FormatInfo = null;
            this.colMojodi.HeaderText = "موجودی";
            this.colMojodi.MappingName = "MOJODI";
            this.colMojodi.NullText = "0";
            this.colMojodi.Width = 80;
            // 
            // StatusBar1
            // 
            this.StatusBar1.Location = new global::System.Drawing.Point(0, 474);
            this.StatusBar1.Name = "StatusBar1";
            this.StatusBar1.Size = new global::System.Drawing.Size(815, 15);
            this.StatusBar1.TabIndex = 3;
            // 
            // grpBox
            // 
            this.grpBox.Anchor = ((global::System.Windows.Forms.AnchorStyles)(((global::System.Windows.Forms.AnchorStyles.Bottom | global::System.Windows.Forms.AnchorStyles.Left) | global::System.Windows.Forms.AnchorStyles.Right)));
            this.grpBox.Controls.Add(this.chlFilter);
            this.grpBox.Controls.Add(this.cmbGoroh);
            this.grpBox.Controls.Add(this.rdbTitle);
            this.grpBox.Controls.Add(this.Label1);
            this.grpBox.Controls.Add(this.btnSearch);
            this.grpBox.Controls.Add(this.txtValue);
            this.grpBox.Controls.Add(this.chkInText);
            this.grpBox.Controls.Add(this.rdbCode);
            this.grpBox.Controls.Add(this.lblTitle);
            this.grpBox.Controls.Add(this.rdbFani);
            this.grpBox.Controls.Add(this.GroupBox1);
            this.grpBox.ForeColor = global::System.Drawing.Color.FromArgb(0, 192, 0);
            this.grpBox.Location = new global::System.Drawing.Point(2, 374);
            this.grpBox.Name = "grpBox";
            this.grpBox.Size = new global::System.Drawing.Size(811, 95);
            this.grpBox.TabIndex = 2;
            this.grpBox.TabStop = false;
            this.grpBox.Text = "جستجو";
            // 
            // chlFilter
            // 
            this.chlFilter.Anchor = ((global::System.Windows.Forms.AnchorStyles)((global::System.Windows.Forms.AnchorStyles.Top | global::System.Windows.Forms.AnchorStyles.Right)));
            this.chlFilter.AutoSize = true;
            this.chlFilter.FlatStyle = global::System.Windows.Forms.FlatStyle.System;
            this.chlFilter.ForeColor = global::System.Drawing.Color.Black;
            this.chlFilter.Location = new global::System.Drawing.Point(199, 58);
            this.chlFilter.Name = "chlFilter";
            this.chlFilter.Size = new global::System.Drawing.Size(121, 25);
            this.chlFilter.TabIndex = 6;
            this.chlFilter.Text = "فیلتر";
            // 
            // cmbGoroh
            // 
            this.cmbGoroh.DropDownStyle = global::System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbGoroh.FlatComboStyle = global::Component_Library.CustomComboBox.styles.FlatGreen;
            this.cmbGoroh.FormattingEnabled = true;
            this.cmbGoroh.Location = new global::System.Drawing.Point(15, 22);
            this.cmbGoroh.Name = "cmbGoroh";
            this.cmbGoroh.Size = new global::System.Drawing.Size(180, 28);
            this.cmbGoroh.TabIndex = 4;
            // 
            // rdbTitle
            // 
            this.rdbTitle.Anchor = ((global::System.Windows.Forms.AnchorStyles)((global::System.Windows.Forms.AnchorStyles.Top | global::System.Windows.Forms.AnchorStyles.Right)));
            this.rdbTitle.AutoSize = true;
            this.rdbTitle.FlatStyle = global::System.Windows.Forms.FlatStyle.System;
            this.rdbTitle.ForeColor = global::System.Drawing.Color.Black;
            this.rdbTitle.Location = new global::System.Drawing.Point(731, 25);
            this.rdbTitle.Name = "rdbTitle";
            this.rdbTitle.RightToLeft = global::System.Windows.Forms.RightToLeft.Yes;
            this.rdbTitle.Size = new global::System.Drawing.Size(58, 25);
            this.rdbTitle.TabIndex = 0;
            this.rdbTitle.Text = "شرح";
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.ForeColor = global::System.Drawing.Color.Black;
            this.Label1.Location = new global::System.Drawing.Point(201, 27);
            this.Label1.Name = "Label1";
            this.Label1.Size = new global::System.Drawing.Size(33, 20);
            this.Label1.TabIndex = 6;
            this.Label1.Text = "گروه";
            // 
            // btnSearch
            // 
            this.btnSearch.Anchor = global::System.Windows.Forms.AnchorStyles.Left;
            this.btnSearch.BackColor = global::System.Drawing.Color.FromArgb(228, 252, 201);
            this.btnSearch.Font = new global::System.Drawing.Font("Tahoma", 9F, global::System.Drawing.FontStyle.Bold, global::System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnSearch.ForeColor = global::System.Drawing.Color.FromArgb(82, 141, 10);
            this.btnSearch.Location = new global::System.Drawing.Point(15, 57);
            this.btnSearch.MaskType = global::Component_Library.MaskButton.Type.None;
            this.btnSearch.Name = "btnSearch";
            this.btnSearch.RightToLeft = global::System.Windows.Forms.RightToLeft.Yes;
            this.btnSearch.SchemeColor = global::Component_Library.MaskButton.Scheme.Green;
            this.btnSearch.Size = new global::System.Drawing.Size(141, 26);
            this.btnSearch.TabIndex = 7;
            this.btnSearch.Text = "جستجو";
            this.btnSearch.UseVisualStyleBackColor = false;
            // 
            // txtValue
            // 
            this.txtValue.Anchor = ((global::System.Windows.Forms.AnchorStyles)(((global::System.Windows.Forms.AnchorStyles.Top | global::System.Windows.Forms.AnchorStyles.Left) | global::System.Windows.Forms.AnchorStyles.Right)));
            this.txtValue.BorderStyle = global::System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtValue.FlatComboStyle = global::Component_Library.MaskTextBox.styles.FlatGreen;
            this.txtValue.Location = new global::System.Drawing.Point(274, 22);
            this.txtValue.MaskType = global::Component_Library.MaskTextBox.Type.Digit;
            this.txtValue.MaxFixLength = 0;
            this.txtValue.MaxFloatLength = 0;
            this.txtValue.MaxLength = 0;
            this.txtValue.MaxValue = null;
            this.txtValue.MinValue = null;
            this.txtValue.MoveWithEnter = false;
            this.txtValue.Name = "txtValue";
            this.txtValue.Size = new global::System.Drawing.Size(356, 27);
            this.txtValue.TabIndex = 3;
            // 
            // chkInText
            // 
            this.chkInText.Anchor = ((global::System.Windows.Forms.AnchorStyles)((global::System.Windows.Forms.AnchorStyles.Top | global::System.Windows.Forms.AnchorStyles.Right)));
            this.chkInText.AutoSize = true;
            this.chkInText.FlatStyle = global::System.Windows.Forms.FlatStyle.System;
            this.chkInText.ForeColor = global::System.Drawing.Color.Black;
            this.chkInText.Location = new global::System.Drawing.Point(446, 59);
            this.chkInText.Name = "chkInText";
            this.chkInText.Size = new global::System.Drawing.Size(221, 25);
            this.chkInText.TabIndex = 5;
            this.chkInText.Text = "جستجو در متن";
            // 
            // rdbCode
            // 
            this.rdbCode.Anchor = ((global::System.Windows.Forms.AnchorStyles)((global::System.Windows.Forms.AnchorStyles.Top | global::System.Windows.Forms.AnchorStyles.Right)));
            this.rdbCode.AutoSize = true;
            this.rdbCode.FlatStyle = global::System.Windows.Forms.FlatStyle.System;
            this.rdbCode.ForeColor = global::System.Drawing.Color.Black;
            this.rdbCode.Location = new global::System.Drawing.Point(745, 46);
            this.rdbCode.Name = "rdbCode";
            this.rdbCode.RightToLeft = global::System.Windows.Forms.RightToLeft.Yes;
            this.rdbCode.Size = new global::System.Drawing.Size(44, 25);
            this.rdbCode.TabIndex = 1;
            this.rdbCode.Text = "کد";
            // 
            // lblTitle
            // 
            this.lblTitle.Anchor = ((global::System.Windows.Forms.AnchorStyles)((global::System.Windows.Forms.AnchorStyles.Top | global::System.Windows.Forms.AnchorStyles.Right)));
            this.lblTitle.AutoSize = true;
            this.lblTitle.ForeColor = global::System.Drawing.Color.Black;
            this.lblTitle.Location = new global::System.Drawing.Point(632, 27);
            this.lblTitle.Name = "lblTitle";
            this.lblTitle.Size = new global::System.Drawing.Size(50, 20);
            this.lblTitle.TabIndex = 4;
            this.lblTitle.Text = "شرح :";
            // 
            // rdbFani
            // 
            this.rdbFani.Anchor = ((global::System.Windows.Forms.AnchorStyles)((global::System.Windows.Forms.AnchorStyles.Top | global::System.Windows.Forms.AnchorStyles.Right)));
            this.rdbFani.AutoSize = true;
            this.rdbFani.FlatStyle = global::System.Windows.Forms.FlatStyle.System;
            this.rdbFani.ForeColor = global::System.Drawing.Color.Black;
            this.rdbFani.Location = new global::System.Drawing.Point(709, 65);
            this.rdbFani.Name = "rdbFani";
            this.rdbFani.RightToLeft = global::System.Windows.Forms.RightToLeft.Yes;
            this.rdbFani.Size = new global::System.Drawing.Size(80, 25);
            this.rdbFani.TabIndex = 2;
            this.rdbFani.Text = "کالای فنی";
            // 
            // GroupBox1
            // 
            this.GroupBox1.Anchor = ((global::System.Windows.Forms.AnchorStyles)((global::System.Windows.Forms.AnchorStyles.Top | global::System.Windows.Forms.AnchorStyles.Right)));
            this.GroupBox1.Location = new global::System.Drawing.Point(693, 30);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new global::System.Drawing.Size(2, 46);
            this.GroupBox1.TabIndex = 5;
            this.GroupBox1.TabStop = false;
            // 
            // txtShrh
            // 
            this.txtShrh.Anchor = ((global::System.Windows.Forms.AnchorStyles)(((global::System.Windows.Forms.AnchorStyles.Bottom | global::System.Windows.Forms.AnchorStyles.Left) | global::System.Windows.Forms.AnchorStyles.Right)));
            this.txtShrh.BorderStyle = global::System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtShrh.FlatComboStyle = global::Component_Library.MaskTextBox.styles.FlatGreen;
            this.txtShrh.Location = new global::System.Drawing.Point(16, 20);
            this.txtShrh.MaskType = global::Component_Library.MaskTextBox.Type.Digit;
            this.txtShrh.MaxFixLength = 0;
            this.txtShrh.MaxFloatLength = 0;
            this.txtShrh.MaxLength = 0;
            this.txtShrh.MaxValue = null;
            this.txtShrh.MinValue = null;
            this.txtShrh.MoveWithEnter = false;
            this.txtShrh.Multiline = true;
            this.txtShrh.Name = "txtShrh";
            this.txtShrh.ReadOnly = true;
            this.txtShrh.Size = new global::System.Drawing.Size(736, 26);
            this.txtShrh.TabIndex = 1;
            // 
            // TableLayoutPanel1
            // 
            this.TableLayoutPanel1.ColumnCount = 1;
            this.TableLayoutPanel1.ColumnStyles.Add(new global::System.Windows.Forms.ColumnStyle(global::System.Windows.Forms.SizeType.Percent, 100F));
            this.TableLayoutPanel1.Controls.Add(this.GroupBox2, 0, 1);
            this.TableLayoutPanel1.Controls.Add(this.Panel1, 0, 0);
            this.TableLayoutPanel1.Dock = global::System.Windows.Forms.DockStyle.Top;
            this.TableLayoutPanel1.Location = new global::System.Drawing.Point(0, 0);
            this.TableLayoutPanel1.Name = "TableLayoutPanel1";
            this.TableLayoutPanel1.RowCount = 2;
            this.TableLayoutPanel1.RowStyles.Add(new global::System.Windows.Forms.RowStyle(global::System.Windows.Forms.SizeType.Percent, 84.5679F));
            this.TableLayoutPanel1.RowStyles.Add(new global::System.Windows.Forms.RowStyle(global::System.Windows.Forms.SizeType.Percent, 15.4321F));
            this.TableLayoutPanel1.Size = new global::System.Drawing.Size(815, 368);
            this.TableLayoutPanel1.TabIndex = 0;
            // 
            // GroupBox2
            // 
            this.GroupBox2.Controls.Add(this.txtShrh);
            this.GroupBox2.Dock = global::System.Windows.Forms.DockStyle.Fill;
            this.GroupBox2.ForeColor = global::System.Drawing.Color.FromArgb(0, 192, 0);
            this.GroupBox2.Location = new global::System.Drawing.Point(3, 311);
            this.GroupBox2.Margin = new global::System.Windows.Forms.Padding(3, 0, 3, 3);
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.Size = new global::System.Drawing.Size(809, 54);
            this.GroupBox2.TabIndex = 10;
            this.GroupBox2.TabStop = false;
            this.GroupBox2.Text = "توضیحات";
            // 
            // Panel1
            // 
            this.Panel1.Controls.Add(this.grpMab);
            this.Panel1.Controls.Add(this.grdKala);
            this.Panel1.Dock = global::System.Windows.Forms.DockStyle.Fill;
            this.Panel1.Location = new global::System.Drawing.Point(3, 3);
            this.Panel1.Name = "Panel1";
            this.Panel1.Size = new global::System.Drawing.Size(809, 305);
            this.Panel1.TabIndex = 9;
            // 
            // grpMab
            // 
            this.grpMab.Controls.Add(this.Label7);
            this.grpMab.Controls.Add(this.txtMsrf);
            this.grpMab.Controls.Add(this.Label5);
            this.grpMab.Controls.Add(this.txtModt);
            this.grpMab.Controls.Add(this.Label3);
            this.grpMab.Controls.Add(this.txtNghd);
            this.grpMab.Controls.Add(this.Label2);
            this.grpMab.Controls.Add(this.txtOmde);
            this.grpMab.Dock = global::System.Windows.Forms.DockStyle.Bottom;
            this.grpMab.ForeColor = global::System.Drawing.Color.FromArgb(0, 192, 0);
            this.grpMab.Location = new global::System.Drawing.Point(0, 259);
            this.grpMab.Margin = new global::System.Windows.Forms.Padding(3, 3, 3, 0);
            this.grpMab.Name = "grpMab";
            this.grpMab.Size = new global::System.Drawing.Size(809, 46);
            this.grpMab.TabIndex = 4;
            this.grpMab.TabStop = false;
            this.grpMab.Text = "مبالغ";
            // 
            // Label7
            // 
            this.Label7.AutoSize = true;
            this.Label7.ForeColor = global::System.Drawing.Color.Black;
            this.Label7.Location = new global::System.Drawing.Point(126, 20);
            this.Label7.Name = "Label7";
            this.Label7.Size = new global::System.Drawing.Size(65, 20);
            this.Label7.TabIndex = 58;
            this.Label7.Text = "مصرف :";
            this.Label7.TextAlign = global::System.Drawing.ContentAlignment.TopRight;
            // 
            // txtMsrf
            // 
            this.txtMsrf.BackColor = global::System.Drawing.Color.FromArgb(245, 250, 231);
            this.txtMsrf.BorderStyle = global::System.Windows.Forms.BorderStyle.Fixed3D;
            this.txtMsrf.Location = new global::System.Drawing.Point(16, 17);
            this.txtMsrf.Name = "txtMsrf";
            this.txtMsrf.Size = new global::System.Drawing.Size(106, 21);
            this.txtMsrf.TabIndex = 57;
            this.txtMsrf.TextAlign = global::System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // Label5
            // 
            this.Label5.AutoSize = true;
            this.Label5.ForeColor = global::System.Drawing.Color.Black;
            this.Label5.Location = new global::System.Drawing.Point(365, 20);
            this.Label5.Name = "Label5";
            this.Label5.Size = new global::System.Drawing.Size(32, 20);
            this.Label5.TabIndex = 56;
            this.Label5.Text = "مدت :";
            this.Label5.TextAlign = global::System.Drawing.ContentAlignment.TopRight;
            // 
            // txtModt
            // 
            this.txtModt.BackColor = global::System.Drawing.Color.FromArgb(245, 250, 231);
            this.txtModt.BorderStyle = global::System.Windows.Forms.BorderStyle.Fixed3D;
            this.txtModt.Location = new global::System.Drawing.Point(221, 17);
            this.txtModt.Name = "txtModt";
            this.txtModt.Size = new global::System.Drawing.Size(138, 21);
            this.txtModt.TabIndex = 55;
            this.txtModt.TextAlign = global::System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // Label3
            // 
            this.Label3.AutoSize = true;
            this.Label3.ForeColor = global::System.Drawing.Color.Black;
            this.Label3.Location = new global::System.Drawing.Point(556, 20);
            this.Label3.Name = "Label3";
            this.Label3.Size = new global::System.Drawing.Size(35, 20);
            this.Label3.TabIndex = 54;
            this.Label3.Text = "نقد :";
            this.Label3.TextAlign = global::System.Drawing.ContentAlignment.TopRight;
            // 
            // txtNghd
            // 
            this.txtNghd.BackColor = global::System.Drawing.Color.FromArgb(245, 250, 231);
            this.txtNghd.BorderStyle = global::System.Windows.Forms.BorderStyle.Fixed3D;
            this.txtNghd.Location = new global::System.Drawing.Point(438, 17);
            this.txtNghd.Name = "txtNghd";
            this.txtNghd.Size = new global::System.Drawing.Size(115, 21);
            this.txtNghd.TabIndex = 53;
            this.txtNghd.TextAlign = global::System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // Label2
            // 
            this.Label2.Anchor = ((global::System.Windows.Forms.AnchorStyles)((global::System.Windows.Forms.AnchorStyles.Top | global::System.Windows.Forms.AnchorStyles.Right)));
            this.Label2.AutoSize = true;
            this.Label2.ForeColor = global::System.Drawing.Color.Black;
            this.Label2.Location = new global::System.Drawing.Point(755, 20);
            this.Label2.Name = "Label2";
            this.Label2.Size = new global::System.Drawing.Size(35, 20);
            this.Label2.TabIndex = 52;
            this.Label2.Text = "عمده :";
            this.Label2.TextAlign = global::System.Drawing.ContentAlignment.TopRight;
            // 
            // txtOmde
            // 
            this.txtOmde.Anchor = ((global::System.Windows.Forms.AnchorStyles)((global::System.Windows.Forms.AnchorStyles.Top | global::System.Windows.Forms.AnchorStyles.Right)));
            this.txtOmde.BackColor = global::System.Drawing.Color.FromArgb(245, 250, 231);
            this.txtOmde.BorderStyle = global::System.Windows.Forms.BorderStyle.Fixed3D;
            this.txtOmde.Location = new global::System.Drawing.Point(631, 17);
            this.txtOmde.Name = "txtOmde";
            this.txtOmde.Size = new global::System.Drawing.Size(121, 21);
            this.txtOmde.TabIndex = 51;
            this.txtOmde.TextAlign = global::System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // dlgStrMenuKala
            // 
            this.AutoScaleDimensions = new global::System.Drawing.SizeF(96F, 96F);
            this.AutoScaleMode = global::System.Windows.Forms.AutoScaleMode.Dpi;
            this.Controls.Add(this.TableLayoutPanel1);
            this.Controls.Add(this.grpBox);
            this.Controls.Add(this.StatusBar1);
            this.DataBindings.Add(new global::System.Windows.Forms.Binding("Font", global::الماس.My.MySettings.Default, "xFont", true, global::System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            this.Font = global::الماس.My.MySettings.Default.xFont;
            this.Name = "dlgStrMenuKala";
            this.RightToLeft = global::System.Windows.Forms.RightToLeft.Yes;
            this.Size = new global::System.Drawing.Size(815, 489);
            ((global::System.ComponentModel.ISupportInitialize)(this.grdKala)).EndInit();
            this.grpBox.ResumeLayout(false);
            this.grpBox.PerformLayout();
            this.TableLayoutPanel1.ResumeLayout(false);
            this.GroupBox2.ResumeLayout(false);
            this.GroupBox2.PerformLayout();
            this.Panel1.ResumeLayout(false);
            this.grpMab.ResumeLayout(false);
            this.grpMab.PerformLayout();
            this.ResumeLayout(false);
        }

        internal virtual global::Component_Library.MaskTextBox txtShrh {
            get {
                return this._txtShrh;
            }
            set {
                global::System.EventHandler value2 = new global::System.EventHandler(this.txtShrh_TextChanged);
                global::Component_Library.MaskTextBox txtShrh = this._txtShrh;
                if ((txtShrh != null))
                {
                    txtShrh.TextChanged -= value2;
                }
                this._txtShrh = value;
                txtShrh = this._txtShrh;
                if ((txtShrh != null))
                {
                    txtShrh.TextChanged += value2;
                }
            }
        }
        
        internal virtual global::System.Windows.Forms.TableLayoutPanel TableLayoutPanel1 {
            get {
                return this._TableLayoutPanel1;
            }
            set {
                global::System.Windows.Forms.PaintEventHandler value2 = new global::System.Windows.Forms.PaintEventHandler(this.TableLayoutPanel1_Paint);
                global::System.Windows.Forms.TableLayoutPanel tableLayoutPanel = this._TableLayoutPanel1;
                if ((tableLayoutPanel != null))
                {
                    tableLayoutPanel.Paint -= value2;
                }
                this._TableLayoutPanel1 = value;
                tableLayoutPanel = this._TableLayoutPanel1;
                if ((tableLayoutPanel != null))
                {
                    tableLayoutPanel.Paint += value2;
                }
            }
        }
        
        internal virtual global::Component_Library.DataGridRowSelectedColumnControl colAdress {
            get {
                return this._colAdress;
            }
            set {
                this._colAdress = value;
            }
        }
        
        internal virtual global::Component_Library.CustomComboBox cmbGoroh {
            get {
                return this._cmbGoroh;
            }
            set {
                global::System.EventHandler value2 = new global::System.EventHandler(this.cmbGoroh_SelectedIndexChanged);
                global::Component_Library.CustomComboBox cmbGoroh = this._cmbGoroh;
                if ((cmbGoroh != null))
                {
                    cmbGoroh.SelectedIndexChanged -= value2;
                }
                this._cmbGoroh = value;
                cmbGoroh = this._cmbGoroh;
                if ((cmbGoroh != null))
                {
                    cmbGoroh.SelectedIndexChanged += value2;
                }
            }
        }
        
        internal virtual global::System.Windows.Forms.Label Label1 {
            get {
                return this._Label1;
            }
            set {
                this._Label1 = value;
            }
        }
        
        internal virtual global::Component_Library.DataGridTableStyleControl grdTableStyle2 {
            get {
                return this._grdTableStyle2;
            }
            set {
                this._grdTableStyle2 = value;
            }
        }
        
        internal virtual global::Component_Library.DataGridRowSelectedColumnControl colCode {
            get {
                return this._colCode;
            }
            set {
                this._colCode = value;
            }
        }
        
        internal virtual global::Component_Library.DataGridRowSelectedColumnControl colName {
            get {
                return this._colName;
            }
            set {
                this._colName = value;
            }
        }
        
        internal virtual global::System.Windows.Forms.StatusBar StatusBar1 {
            get {
                return this._StatusBar1;
            }
            set {
                global::System.Windows.Forms.StatusBarPanelClickEventHandler value2 = new global::System.Windows.Forms.StatusBarPanelClickEventHandler(this.StatusBar1_PanelClick);
                global::System.Windows.Forms.StatusBar statusBar1 = this._StatusBar1;
                if ((statusBar1 != null))
                {
                    statusBar1.PanelClick -= value2;
                }
                this._StatusBar1 = value;
                statusBar1 = this._StatusBar1;
                if ((statusBar1 != null))
                {
                    statusBar1.PanelClick += value2;
                }
            }
        }
        
        internal virtual global::Component_Library.MaskButton btnSearch {
            get {
                return this._btnSearch;
            }
            set {
                global::System.EventHandler value2 = new global::System.EventHandler(this.btnSearch_Click);
                global::System.Windows.Forms.KeyEventHandler value3 = new global::System.Windows.Forms.KeyEventHandler(this.grdCode_KeyDown);
                global::Component_Library.MaskButton btnSearch = this._btnSearch;
                if ((btnSearch != null))
                {
                    btnSearch.Click -= value2;
                    btnSearch.KeyDown -= value3;
                }
                this._btnSearch = value;
                btnSearch = this._btnSearch;
                if ((btnSearch != null))
                {
                    btnSearch.Click += value2;
                    btnSearch.KeyDown += value3;
                }
            }
        }
        
        internal virtual global::Component_Library.MaskTextBox txtValue {
            get {
                return this._txtValue;
            }
            set {
                global::System.Windows.Forms.KeyEventHandler value2 = new global::System.Windows.Forms.KeyEventHandler(this.grpBox_KeyDown);
                global::System.EventHandler value3 = new global::System.EventHandler(this.txtValue_TextChanged);
                global::System.Windows.Forms.KeyEventHandler value4 = new global::System.Windows.Forms.KeyEventHandler(this.grdCode_KeyDown);
                global::Component_Library.MaskTextBox txtValue = this._txtValue;
                if ((txtValue != null))
                {
                    txtValue.KeyDown -= value2;
                    txtValue.TextChanged -= value3;
                    txtValue.KeyDown -= value4;
                }
                this._txtValue = value;
                txtValue = this._txtValue;
                if ((txtValue != null))
                {
                    txtValue.KeyDown += value2;
                    txtValue.TextChanged += value3;
                    txtValue.KeyDown += value4;
                }
            }
        }
        
        internal virtual global::System.Windows.Forms.CheckBox chkInText {
            get {
                return this._chkInText;
            }
            set {
                this._chkInText = value;
            }
        }
        
        internal virtual global::System.Windows.Forms.Label lblTitle {
            get {
                return this._lblTitle;
            }
            set {
                this._lblTitle = value;
            }
        }
        
        internal virtual global::Component_Library.DataGridTableStyleControl grdTableStyle1 {
            get {
                return this._grdTableStyle1;
            }
            set {
                this._grdTableStyle1 = value;
            }
        }
        
        internal virtual global::System.Windows.Forms.GroupBox grpBox {
            get {
                return this._grpBox;
            }
            set {
                global::System.Windows.Forms.KeyEventHandler value2 = new global::System.Windows.Forms.KeyEventHandler(this.grpBox_KeyDown);
                global::System.EventHandler value3 = new global::System.EventHandler(this.grpBox_Enter);
                global::System.Windows.Forms.GroupBox groupBox = this._grpBox;
                if ((groupBox != null))
                {
                    groupBox.KeyDown -= value2;
                    groupBox.Enter -= value3;
                }
                this._grpBox = value;
                groupBox = this._grpBox;
                if ((groupBox != null))
                {
                    groupBox.KeyDown += value2;
                    groupBox.Enter += value3;
                }
            }
        }
        
        internal virtual global::System.Windows.Forms.RadioButton rdbCode {
            get {
                return this._rdbCode;
            }
            set {
                global::System.EventHandler value2 = new global::System.EventHandler(this.RadioBox_CheckedChanged);
                global::System.Windows.Forms.KeyEventHandler value3 = new global::System.Windows.Forms.KeyEventHandler(this.grdCode_KeyDown);
                global::System.Windows.Forms.RadioButton rdbCode = this._rdbCode;
                if ((rdbCode != null))
                {
                    rdbCode.CheckedChanged -= value2;
                    rdbCode.KeyDown -= value3;
                }
                this._rdbCode = value;
                rdbCode = this._rdbCode;
                if ((rdbCode != null))
                {
                    rdbCode.CheckedChanged += value2;
                    rdbCode.KeyDown += value3;
                }
            }
        }
        
        internal virtual global::System.Windows.Forms.RadioButton rdbTitle {
            get {
                return this._rdbTitle;
            }
            set {
                global::System.EventHandler value2 = new global::System.EventHandler(this.RadioBox_CheckedChanged);
                global::System.Windows.Forms.KeyEventHandler value3 = new global::System.Windows.Forms.KeyEventHandler(this.grdCode_KeyDown);
                global::System.Windows.Forms.RadioButton rdbTitle = this._rdbTitle;
                if ((rdbTitle != null))
                {
                    rdbTitle.CheckedChanged -= value2;
                    rdbTitle.KeyDown -= value3;
                }
                this._rdbTitle = value;
                rdbTitle = this._rdbTitle;
                if ((rdbTitle != null))
                {
                    rdbTitle.CheckedChanged += value2;
                    rdbTitle.KeyDown += value3;
                }
            }
        }
        
        internal virtual global::System.Windows.Forms.GroupBox GroupBox1 {
            get {
                return this._GroupBox1;
            }
            set {
                this._GroupBox1 = value;
            }
        }
        
        internal virtual global::Component_Library.DataGridControl grdKala {
            get {
                return this._grdKala;
            }
            set {
                global::System.Windows.Forms.NavigateEventHandler value2 = new global::System.Windows.Forms.NavigateEventHandler(this.grdKala_Navigate);
                global::System.EventHandler value3 = new global::System.EventHandler(this.grdKala_DoubleClick);
                global::Component_Library.DataGridControl.CurrentRowChangeEventHandler value4 = new global::Component_Library.DataGridControl.CurrentRowChangeEventHandler(this.grdKala_CurrentRowChange);
                global::System.Windows.Forms.KeyPressEventHandler value5 = new global::System.Windows.Forms.KeyPressEventHandler(this.grdCode_KeyPress);
                global::System.Windows.Forms.KeyEventHandler value6 = new global::System.Windows.Forms.KeyEventHandler(this.grdCode_KeyDown);
                global::Component_Library.DataGridControl grdKala = this._grdKala;
                if ((grdKala != null))
                {
                    grdKala.Navigate -= value2;
                    grdKala.DoubleClick -= value3;
                    grdKala.CurrentRowChange -= value4;
                    grdKala.KeyPress -= value5;
                    grdKala.KeyDown -= value6;
                }
                this._grdKala = value;
                grdKala = this._grdKala;
                if ((grdKala != null))
                {
                    grdKala.Navigate += value2;
                    grdKala.DoubleClick += value3;
                    grdKala.CurrentRowChange += value4;
                    grdKala.KeyPress += value5;
                    grdKala.KeyDown += value6;
                }
            }
        }
        
        internal virtual global::Component_Library.DataGridRowSelectedColumnControl colFani {
            get {
                return this._colFani;
            }
            set {
                this._colFani = value;
            }
        }
        
        internal virtual global::System.Windows.Forms.RadioButton rdbFani {
            get {
                return this._rdbFani;
            }
            set {
                global::System.EventHandler value2 = new global::System.EventHandler(this.RadioBox_CheckedChanged);
                global::System.Windows.Forms.KeyEventHandler value3 = new global::System.Windows.Forms.KeyEventHandler(this.grdCode_KeyDown);
                global::System.Windows.Forms.RadioButton rdbFani = this._rdbFani;
                if ((rdbFani != null))
                {
                    rdbFani.CheckedChanged -= value2;
                    rdbFani.KeyDown -= value3;
                }
                this._rdbFani = value;
                rdbFani = this._rdbFani;
                if ((rdbFani != null))
                {
                    rdbFani.CheckedChanged += value2;
                    rdbFani.KeyDown += value3;
                }
            }
        }
        
        internal virtual global::Component_Library.DataGridRowSelectedColumnControl colForoshM {
            get {
                return this._colForoshM;
            }
            set {
                this._colForoshM = value;
            }
        }
        
        internal virtual global::Component_Library.DataGridRowSelectedColumnControl colForoshH {
            get {
                return this._colForoshH;
            }
            set {
                this._colForoshH = value;
            }
        }
        
        internal virtual global::Component_Library.DataGridTableStyleControl grdTableStyle3 {
            get {
                return this._grdTableStyle3;
            }
            set {
                this._grdTableStyle3 = value;
            }
        }
        
        internal virtual global::Component_Library.DataGridRowSelectedColumnControl colMojodi {
            get {
                return this._colMojodi;
            }
            set {
                this._colMojodi = value;
            }
        }
        
        internal virtual global::System.Windows.Forms.CheckBox chlFilter {
            get {
                return this._chlFilter;
            }
            set {
                global::System.EventHandler value2 = new global::System.EventHandler(this.chlFilter_CheckedChanged);
                global::System.Windows.Forms.CheckBox chlFilter = this._chlFilter;
                if ((chlFilter != null))
                {
                    chlFilter.CheckedChanged -= value2;
                }
                this._chlFilter = value;
                chlFilter = this._chlFilter;
                if ((chlFilter != null))
                {
                    chlFilter.CheckedChanged += value2;
                }
            }
        }
        
        internal virtual global::System.Windows.Forms.GroupBox grpMab {
            get {
                return this._grpMab;
            }
            set {
                this._grpMab = value;
            }
        }
        
        internal virtual global::System.Windows.Forms.Panel Panel1 {
            get {
                return this._Panel1;
            }
            set {
                this._Panel1 = value;
            }
        }
        
        internal virtual global::System.Windows.Forms.GroupBox GroupBox2 {
            get {
                return this._GroupBox2;
            }
            set {
                this._GroupBox2 = value;
            }
        }
        
        internal virtual global::System.Windows.Forms.Label Label7 {
            get {
                return this._Label7;
            }
            set {
                this._Label7 = value;
            }
        }
        
        internal virtual global::System.Windows.Forms.Label txtMsrf {
            get {
                return this._txtMsrf;
            }
            set {
                this._txtMsrf = value;
            }
        }
        
        internal virtual global::System.Windows.Forms.Label Label5 {
            get {
                return this._Label5;
            }
            set {
                this._Label5 = value;
            }
        }
        
        internal virtual global::System.Windows.Forms.Label txtModt {
            get {
                return this._txtModt;
            }
            set {
                this._txtModt = value;
            }
        }
        
        internal virtual global::System.Windows.Forms.Label Label3 {
            get {
                return this._Label3;
            }
            set {
                this._Label3 = value;
            }
        }
        
        internal virtual global::System.Windows.Forms.Label txtNghd {
            get {
                return this._txtNghd;
            }
            set {
                this._txtNghd = value;
            }
        }
        
        internal virtual global::System.Windows.Forms.Label Label2 {
            get {
                return this._Label2;
            }
            set {
                this._Label2 = value;
            }
        }
        
        internal virtual global::System.Windows.Forms.Label txtOmde {
            get {
                return this._txtOmde;
            }
            set {
                this._txtOmde = value;
            }
        }
        
        private global::System.ComponentModel.IContainer components;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("txtShrh")]
        private global::Component_Library.MaskTextBox _txtShrh;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("TableLayoutPanel1")]
        private global::System.Windows.Forms.TableLayoutPanel _TableLayoutPanel1;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("colAdress")]
        private global::Component_Library.DataGridRowSelectedColumnControl _colAdress;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("cmbGoroh")]
        private global::Component_Library.CustomComboBox _cmbGoroh;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("Label1")]
        private global::System.Windows.Forms.Label _Label1;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("grdTableStyle2")]
        private global::Component_Library.DataGridTableStyleControl _grdTableStyle2;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("colCode")]
        private global::Component_Library.DataGridRowSelectedColumnControl _colCode;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("colName")]
        private global::Component_Library.DataGridRowSelectedColumnControl _colName;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("StatusBar1")]
        private global::System.Windows.Forms.StatusBar _StatusBar1;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("btnSearch")]
        private global::Component_Library.MaskButton _btnSearch;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("txtValue")]
        private global::Component_Library.MaskTextBox _txtValue;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("chkInText")]
        private global::System.Windows.Forms.CheckBox _chkInText;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("lblTitle")]
        private global::System.Windows.Forms.Label _lblTitle;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("grdTableStyle1")]
        private global::Component_Library.DataGridTableStyleControl _grdTableStyle1;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("grpBox")]
        private global::System.Windows.Forms.GroupBox _grpBox;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("rdbCode")]
        private global::System.Windows.Forms.RadioButton _rdbCode;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("rdbTitle")]
        private global::System.Windows.Forms.RadioButton _rdbTitle;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("GroupBox1")]
        private global::System.Windows.Forms.GroupBox _GroupBox1;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("grdKala")]
        private global::Component_Library.DataGridControl _grdKala;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("colFani")]
        private global::Component_Library.DataGridRowSelectedColumnControl _colFani;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("rdbFani")]
        private global::System.Windows.Forms.RadioButton _rdbFani;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("colForoshM")]
        private global::Component_Library.DataGridRowSelectedColumnControl _colForoshM;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("colForoshH")]
        private global::Component_Library.DataGridRowSelectedColumnControl _colForoshH;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("grdTableStyle3")]
        private global::Component_Library.DataGridTableStyleControl _grdTableStyle3;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("colMojodi")]
        private global::Component_Library.DataGridRowSelectedColumnControl _colMojodi;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("chlFilter")]
        private global::System.Windows.Forms.CheckBox _chlFilter;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("grpMab")]
        private global::System.Windows.Forms.GroupBox _grpMab;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("Panel1")]
        private global::System.Windows.Forms.Panel _Panel1;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("GroupBox2")]
        private global::System.Windows.Forms.GroupBox _GroupBox2;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("Label7")]
        private global::System.Windows.Forms.Label _Label7;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("txtMsrf")]
        private global::System.Windows.Forms.Label _txtMsrf;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("Label5")]
        private global::System.Windows.Forms.Label _Label5;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("txtModt")]
        private global::System.Windows.Forms.Label _txtModt;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("Label3")]
        private global::System.Windows.Forms.Label _Label3;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("txtNghd")]
        private global::System.Windows.Forms.Label _txtNghd;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("Label2")]
        private global::System.Windows.Forms.Label _Label2;
        
        [global::System.Runtime.CompilerServices.AccessedThroughProperty("txtOmde")]
        private global::System.Windows.Forms.Label _txtOmde;
    }
}
