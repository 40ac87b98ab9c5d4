namespace الماس {
    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class cbnEnteghal : clsForm
    {
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.grpTitle = new System.Windows.Forms.GroupBox();
            this.Panel1 = new System.Windows.Forms.Panel();
            this.txtDate = new Component_Library.PopupComboBox();
            this.txtNo = new Component_Library.MaskTextBox();
            this.btnNext = new Component_Library.MaskButton();
            this.Label5 = new System.Windows.Forms.Label();
            this.btnPreview = new Component_Library.MaskButton();
            this.txtSanad = new System.Windows.Forms.Label();
            this.Label3 = new System.Windows.Forms.Label();
            this.txtRadif = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.Label1 = new System.Windows.Forms.Label();
            this.Label9 = new System.Windows.Forms.Label();
            this.txtMarkaz = new System.Windows.Forms.Label();
            this.grdNghdBnk = new Component_Library.DataGridControl();
            this.DataGridTableStyleControl1 = new Component_Library.DataGridTableStyleControl();
            this.colRecordNumber = new Component_Library.DataGridTextBoxColumnControl();
            this.colCode1 = new Component_Library.DataGridTextBoxColumnControl();
            this.colCodeName1 = new Component_Library.DataGridTextBoxColumnControl();
            this.colMab = new Component_Library.DataGridTextBoxColumnControl();
            this.colCode2 = new Component_Library.DataGridTextBoxColumnControl();
            this.colCodeName2 = new Component_Library.DataGridTextBoxColumnControl();
            this.Label15 = new System.Windows.Forms.Label();
            this.btnRowDel = new Component_Library.MaskButton();
            this.btnRowNew = new Component_Library.MaskButton();
            this.btnDelete = new Component_Library.MaskButton();
            this.btnEdit = new Component_Library.MaskButton();
            this.btnSave = new Component_Library.MaskButton();
            this.btnSanad = new Component_Library.MaskButton();
            this.lblSpace = new System.Windows.Forms.Label();
            this.GroupBox3 = new System.Windows.Forms.GroupBox();
            this.lblSum = new System.Windows.Forms.Label();
            this.Label24 = new System.Windows.Forms.Label();
            this.cmdEditHdr = new System.Data.SqlClient.SqlCommand();
            this.cmdSetEditPayment = new System.Data.SqlClient.SqlCommand();
            this.cmdDelPayment = new System.Data.SqlClient.SqlCommand();
            this.cmdInsHdr = new System.Data.SqlClient.SqlCommand();
            this.cmdDelITM = new System.Data.SqlClient.SqlCommand();
            this.grpRadif = new System.Windows.Forms.GroupBox();
            this.Panel3 = new System.Windows.Forms.Panel();
            this.lblArzSymbol = new System.Windows.Forms.Label();
            this.txtMabD = new Component_Library.MaskTextBox();
            this.Label8 = new System.Windows.Forms.Label();
            this.Label10 = new System.Windows.Forms.Label();
            this.txtSharh = new Component_Library.MaskTextBox();
            this.cmdExportSanad = new System.Data.SqlClient.SqlCommand();
            this.btnNew = new Component_Library.MaskButton();
            this.lblTitle = new Component_Library.CustomLabel();
            this.GroupBox2 = new System.Windows.Forms.GroupBox();
            this.Panel2 = new System.Windows.Forms.Panel();
            this.Label11 = new System.Windows.Forms.Label();
            this.txtDateC = new System.Windows.Forms.Label();
            this.cmbKindC = new Component_Library.CustomComboBox();
            this.Label4 = new System.Windows.Forms.Label();
            this.Label6 = new System.Windows.Forms.Label();
            this.txtCheck = new System.Windows.Forms.Label();
            this.Label7 = new System.Windows.Forms.Label();
            this.txtBank = new System.Windows.Forms.Label();
            this.StatusStrip1 = new System.Windows.Forms.StatusStrip();
            this.ToolStripStatusLabel1 = new System.Windows.Forms.ToolStripStatusLabel();
            this.Timer2 = new System.Windows.Forms.Timer(this.components);
            this.grpTitle.SuspendLayout();
            this.Panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.grdNghdBnk).BeginInit();
            this.GroupBox3.SuspendLayout();
            this.grpRadif.SuspendLayout();
            this.Panel3.SuspendLayout();
            this.GroupBox2.SuspendLayout();
            this.Panel2.SuspendLayout();
            this.StatusStrip1.SuspendLayout();
            this.SuspendLayout();
            //
            //grpTitle
            //
            this.grpTitle.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.grpTitle.Controls.Add(this.Panel1);
            this.grpTitle.ForeColor = System.Drawing.Color.Black;
            this.grpTitle.Location = new System.Drawing.Point(8, 32);
            this.grpTitle.Name = "grpTitle";
            this.grpTitle.Size = new System.Drawing.Size(720, 88);
            this.grpTitle.TabIndex = 0;
            this.grpTitle.TabStop = false;
            //
            //Panel1
            //
            this.Panel1.Controls.Add(this.txtDate);
            this.Panel1.Controls.Add(this.txtNo);
            this.Panel1.Controls.Add(this.btnNext);
            this.Panel1.Controls.Add(this.Label5);
            this.Panel1.Controls.Add(this.btnPreview);
            this.Panel1.Controls.Add(this.txtSanad);
            this.Panel1.Controls.Add(this.Label3);
            this.Panel1.Controls.Add(this.txtRadif);
            this.Panel1.Controls.Add(this.Label2);
            this.Panel1.Controls.Add(this.Label1);
            this.Panel1.Controls.Add(this.Label9);
            this.Panel1.Controls.Add(this.txtMarkaz);
            this.Panel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.Panel1.Location = new System.Drawing.Point(3, 23);
            this.Panel1.Name = "Panel1";
            this.Panel1.Size = new System.Drawing.Size(714, 62);
            this.Panel1.TabIndex = 0;
            //
            //txtDate
            //
            this.txtDate.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.txtDate.FlatComboStyle = Component_Library.PopupComboBox.styles.FlatBrown;
            this.txtDate.Location = new System.Drawing.Point(278, 31);
            this.txtDate.MaskType = Component_Library.MaskTextBox.Type.LongDate;
            this.txtDate.MaxLength = 32767;
            this.txtDate.MoveWithEnter = false;
            this.txtDate.Name = "txtDate";
            this.txtDate.ReadOnly = false;
            this.txtDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.txtDate.Size = new System.Drawing.Size(110, 29);
            this.txtDate.TabIndex = 2;
            //
            //txtNo
            //
            this.txtNo.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.txtNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtNo.FlatComboStyle = Component_Library.MaskTextBox.styles.FlatBrown;
            this.txtNo.Location = new System.Drawing.Point(513, 31);
            this.txtNo.MaskType = Component_Library.MaskTextBox.Type.Digit;
            this.txtNo.MaxFixLength = 0;
            this.txtNo.MaxFloatLength = 0;
            this.txtNo.MaxLength = 6;
            this.txtNo.MaxValue = null;
            this.txtNo.MinValue = null;
            this.txtNo.MoveWithEnter = true;
            this.txtNo.Name = "txtNo";
            this.txtNo.Size = new System.Drawing.Size(72, 27);
            this.txtNo.TabIndex = 1;
            //
            //btnNext
            //
            this.btnNext.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.btnNext.Location = new System.Drawing.Point(479, 31);
            this.btnNext.MaskType = Component_Library.MaskButton.Type.None;
            this.btnNext.Name = "btnNext";
            this.btnNext.SchemeColor = Component_Library.MaskButton.Scheme.Brown;
            this.btnNext.Size = new System.Drawing.Size(32, 21);
            this.btnNext.TabIndex = 68;
            this.btnNext.Text = "»";
            //
            //Label5
            //
            this.Label5.AutoSize = true;
            this.Label5.Location = new System.Drawing.Point(80, 35);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(109, 20);
            this.Label5.TabIndex = 60;
            this.Label5.Text = "شماره سند جديد :";
            this.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight;
            //
            //btnPreview
            //
            this.btnPreview.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.btnPreview.Location = new System.Drawing.Point(587, 31);
            this.btnPreview.MaskType = Component_Library.MaskButton.Type.None;
            this.btnPreview.Name = "btnPreview";
            this.btnPreview.SchemeColor = Component_Library.MaskButton.Scheme.Brown;
            this.btnPreview.Size = new System.Drawing.Size(32, 21);
            this.btnPreview.TabIndex = 68;
            this.btnPreview.Text = "«";
            //
            //txtSanad
            //
            this.txtSanad.BackColor = System.Drawing.Color.FloralWhite;
            this.txtSanad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.txtSanad.Location = new System.Drawing.Point(8, 31);
            this.txtSanad.Name = "txtSanad";
            this.txtSanad.Size = new System.Drawing.Size(67, 21);
            this.txtSanad.TabIndex = 61;
            this.txtSanad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            //
            //Label3
            //
            this.Label3.AutoSize = true;
            this.Label3.Location = new System.Drawing.Point(80, 7);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(62, 20);
            this.Label3.TabIndex = 58;
            this.Label3.Text = "شماره ردیف :";
            this.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight;
            //
            //txtRadif
            //
            this.txtRadif.BackColor = System.Drawing.Color.FloralWhite;
            this.txtRadif.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.txtRadif.Location = new System.Drawing.Point(8, 4);
            this.txtRadif.Name = "txtRadif";
            this.txtRadif.Size = new System.Drawing.Size(67, 21);
            this.txtRadif.TabIndex = 59;
            this.txtRadif.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            //
            //Label2
            //
            this.Label2.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.Label2.AutoSize = true;
            this.Label2.Location = new System.Drawing.Point(391, 35);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(60, 20);
            this.Label2.TabIndex = 57;
            this.Label2.Text = "تاریخ سند :";
            this.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight;
            //
            //Label1
            //
            this.Label1.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.Label1.AutoSize = true;
            this.Label1.Location = new System.Drawing.Point(621, 35);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(63, 20);
            this.Label1.TabIndex = 56;
            this.Label1.Text = "شماره سند :";
            this.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight;
            //
            //Label9
            //
            this.Label9.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.Label9.AutoSize = true;
            this.Label9.Location = new System.Drawing.Point(621, 7);
            this.Label9.Name = "Label9";
            this.Label9.Size = new System.Drawing.Size(50, 20);
            this.Label9.TabIndex = 54;
            this.Label9.Text = "مرکز سند :";
            this.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight;
            //
            //txtMarkaz
            //
            this.txtMarkaz.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.txtMarkaz.BackColor = System.Drawing.Color.FloralWhite;
            this.txtMarkaz.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.txtMarkaz.Location = new System.Drawing.Point(507, 4);
            this.txtMarkaz.Name = "txtMarkaz";
            this.txtMarkaz.Size = new System.Drawing.Size(112, 21);
            this.txtMarkaz.TabIndex = 55;
            this.txtMarkaz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            //
            //grdNghdBnk
            //
            this.grdNghdBnk.AlternatingBackColor = System.Drawing.Color.OldLace;
            this.grdNghdBnk.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.grdNghdBnk.BackColor = System.Drawing.Color.OldLace;
            this.grdNghdBnk.BackgroundColor = System.Drawing.Color.LightGray;
            this.grdNghdBnk.CaptionBackColor = System.Drawing.Color.OldLace;
            this.grdNghdBnk.CaptionForeColor = System.Drawing.Color.SaddleBrown;
            this.grdNghdBnk.CaptionText = "فهرست ردیفهای سند :";
            this.grdNghdBnk.ColumnResize = -1;
            this.grdNghdBnk.DataMember = "";
            this.grdNghdBnk.FlatMode = true;
            this.grdNghdBnk.ForeColor = System.Drawing.Color.FromArgb(156, 86, 84);
            this.grdNghdBnk.GridLineColor = System.Drawing.Color.Tan;
            this.grdNghdBnk.HeaderBackColor = System.Drawing.Color.FromArgb(180, 168, 22);
            this.grdNghdBnk.HeaderForeColor = System.Drawing.Color.White;
            this.grdNghdBnk.LinkColor = System.Drawing.Color.Navy;
            this.grdNghdBnk.Location = new System.Drawing.Point(8, 127);
            this.grdNghdBnk.MoveWithEnter = false;
            this.grdNghdBnk.Name = "grdNghdBnk";
            this.grdNghdBnk.ReadOnly = true;
            this.grdNghdBnk.RowHeaderWidth = 16;
            this.grdNghdBnk.SchemeColor = Component_Library.DataGridControl.Scheme.None;
            this.grdNghdBnk.SelectionBackColor = System.Drawing.Color.FromArgb(173, 173, 20);
            this.grdNghdBnk.SelectionForeColor = System.Drawing.Color.BlanchedAlmond;
            this.grdNghdBnk.SetColumnSize = 0;
            this.grdNghdBnk.Size = new System.Drawing.Size(721, 136);
            this.grdNghdBnk.TabIndex = 2;
            this.grdNghdBnk.TableStyles.AddRange(new System.Windows.Forms.DataGridTableStyle[] { this.DataGridTableStyleControl1 });
            this.grdNghdBnk.Tip = false;
            //
            //DataGridTableStyleControl1
            //
            this.DataGridTableStyleControl1.AllowSorting = false;
            this.DataGridTableStyleControl1.AlternatingBackColor = System.Drawing.Color.FromArgb(254, 239, 214);
            this.DataGridTableStyleControl1.BackColor = System.Drawing.Color.OldLace;
            this.DataGridTableStyleControl1.DataGrid = this.grdNghdBnk;
            this.DataGridTableStyleControl1.ForeColor = System.Drawing.Color.SaddleBrown;
            this.DataGridTableStyleControl1.GridColumnStyles.AddRange(new System.Windows.Forms.DataGridColumnStyle[] {
            this.colRecordNumber,
            this.colCode1,
            this.colCodeName1,
            this.colMab,
            this.colCode2,
            this.colCodeName2});
            this.DataGridTableStyleControl1.GridLineColor = System.Drawing.Color.Gainsboro;
            this.DataGridTableStyleControl1.HeaderBackColor = System.Drawing.Color.FromArgb(121, 67, 0);
            this.DataGridTableStyleControl1.HeaderForeColor = System.Drawing.Color.WhiteSmoke;
            this.DataGridTableStyleControl1.LinkColor = System.Drawing.Color.Teal;
            this.DataGridTableStyleControl1.PreferredRowHeight = 20;
            this.DataGridTableStyleControl1.RowHeaderWidth = 16;
            this.DataGridTableStyleControl1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Brown;
            this.DataGridTableStyleControl1.SelectionBackColor = System.Drawing.Color.RosyBrown;
            this.DataGridTableStyleControl1.SelectionForeColor = System.Drawing.Color.BlanchedAlmond;
            //
            //colRecordNumber
            //
            this.colRecordNumber.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.None;
            this.colRecordNumber.DefaultValue = "";
            this.colRecordNumber.Format = "";
            this.colRecordNumber.FormatInfo = null;
            this.colRecordNumber.HeaderText = "ر";
            this.colRecordNumber.MappingName = "RN";
            this.colRecordNumber.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.None;
            this.colRecordNumber.MaxFixLength = 0;
            this.colRecordNumber.MaxFloatLength = 0;
            this.colRecordNumber.MaxLength = 32767;
            this.colRecordNumber.ReadOnly = true;
            this.colRecordNumber.txt = "";
            this.colRecordNumber.Width = 28;
            //
            //colCode1
            //
            this.colCode1.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Button;
            this.colCode1.DefaultValue = "";
            this.colCode1.Format = "";
            this.colCode1.FormatInfo = null;
            this.colCode1.HeaderText = "بستانکار";
            this.colCode1.MappingName = "clCode1";
            this.colCode1.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.Digit;
            this.colCode1.MaxFixLength = 0;
            this.colCode1.MaxFloatLength = 0;
            this.colCode1.MaxLength = 8;
            this.colCode1.NullText = "";
            this.colCode1.txt = "";
            this.colCode1.Width = 90;
            //
            //colCodeName1
            //
            this.colCodeName1.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.None;
            this.colCodeName1.DefaultValue = "";
            this.colCodeName1.Format = "";
            this.colCodeName1.FormatInfo = null;
            this.colCodeName1.HeaderText = "نام بستانکار";
            this.colCodeName1.MappingName = "clCdNm1";
            this.colCodeName1.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.None;
            this.colCodeName1.MaxFixLength = 0;
            this.colCodeName1.MaxFloatLength = 0;
            this.colCodeName1.MaxLength = 32767;
            this.colCodeName1.NullText = "";
            this.colCodeName1.ReadOnly = true;
            this.colCodeName1.txt = "";
            this.colCodeName1.Width = 180;
            //
            //colMab
            //
            this.colMab.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.None;
            this.colMab.DefaultValue = "0";
            this.colMab.Format = "";
            this.colMab.FormatInfo = null;
            this.colMab.HeaderText = "مبلغ(ريال)";
            this.colMab.MappingName = "arMab";
            this.colMab.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.Money;
            this.colMab.MaxFixLength = 0;
            this.colMab.MaxFloatLength = 0;
            this.colMab.MaxLength = 32767;
            this.colMab.NullText = "";
            this.colMab.txt = "0";
            this.colMab.Width = 75;
            //
            //colCode2
            //
            this.colCode2.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.Button;
            this.colCode2.DefaultValue = "";
            this.colCode2.Format = "";
            this.colCode2.FormatInfo = null;
            this.colCode2.HeaderText = "بدهکار";
            this.colCode2.MappingName = "clCode2";
            this.colCode2.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.Digit;
            this.colCode2.MaxFixLength = 0;
            this.colCode2.MaxFloatLength = 0;
            this.colCode2.MaxLength = 8;
            this.colCode2.NullText = "";
            this.colCode2.txt = "";
            this.colCode2.Width = 90;
            //
            //colCodeName2
            //
            this.colCodeName2.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.None;
            this.colCodeName2.DefaultValue = "";
            this.colCodeName2.Format = "";
            this.colCodeName2.FormatInfo = null;
            this.colCodeName2.HeaderText = "نام بدهکار";
            this.colCodeName2.MappingName = "clCdNm2";
            this.colCodeName2.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.None;
            this.colCodeName2.MaxFixLength = 0;
            this.colCodeName2.MaxFloatLength = 0;
            this.colCodeName2.MaxLength = 32767;
            this.colCodeName2.NullText = "";
            this.colCodeName2.ReadOnly = true;
            this.colCodeName2.txt = "";
            this.colCodeName2.Width = 221;
            //
            //Label15
            //
            this.Label15.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label15.Location = new System.Drawing.Point(626, 445);
            this.Label15.Name = "Label15";
            this.Label15.Size = new System.Drawing.Size(2, 26);
            this.Label15.TabIndex = 58;
            //
            //btnRowDel
            //
            this.btnRowDel.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.btnRowDel.BackColor = System.Drawing.Color.MistyRose;
            this.btnRowDel.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(178)));
            this.btnRowDel.ForeColor = System.Drawing.Color.MediumVioletRed;
            this.btnRowDel.Location = new System.Drawing.Point(432, 446);
            this.btnRowDel.MaskType = Component_Library.MaskButton.Type.None;
            this.btnRowDel.Name = "btnRowDel";
            this.btnRowDel.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btnRowDel.SchemeColor = Component_Library.MaskButton.Scheme.Brown;
            this.btnRowDel.Size = new System.Drawing.Size(93, 23);
            this.btnRowDel.TabIndex = 61;
            this.btnRowDel.Text = "حذف ردیف جاری";
            this.btnRowDel.UseVisualStyleBackColor = false;
            //
            //btnRowNew
            //
            this.btnRowNew.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.btnRowNew.BackColor = System.Drawing.Color.MistyRose;
            this.btnRowNew.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(178)));
            this.btnRowNew.ForeColor = System.Drawing.Color.MediumVioletRed;
            this.btnRowNew.Location = new System.Drawing.Point(528, 446);
            this.btnRowNew.MaskType = Component_Library.MaskButton.Type.None;
            this.btnRowNew.Name = "btnRowNew";
            this.btnRowNew.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btnRowNew.SchemeColor = Component_Library.MaskButton.Scheme.Brown;
            this.btnRowNew.Size = new System.Drawing.Size(93, 23);
            this.btnRowNew.TabIndex = 60;
            this.btnRowNew.Text = "ردیف جدید";
            this.btnRowNew.UseVisualStyleBackColor = false;
            //
            //btnDelete
            //
            this.btnDelete.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.btnDelete.BackColor = System.Drawing.Color.MistyRose;
            this.btnDelete.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(178)));
            this.btnDelete.ForeColor = System.Drawing.Color.MediumVioletRed;
            this.btnDelete.Location = new System.Drawing.Point(528, 446);
            this.btnDelete.MaskType = Component_Library.MaskButton.Type.None;
            this.btnDelete.Name = "btnDelete";
            this.btnDelete.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btnDelete.SchemeColor = Component_Library.MaskButton.Scheme.Brown;
            this.btnDelete.Size = new System.Drawing.Size(93, 23);
            this.btnDelete.TabIndex = 59;
            this.btnDelete.Text = "حذف";
            this.btnDelete.UseVisualStyleBackColor = false;
            this.btnDelete.Visible = false;
            //
            //btnEdit
            //
            this.btnEdit.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.btnEdit.BackColor = System.Drawing.Color.MistyRose;
            this.btnEdit.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(178)));
            this.btnEdit.ForeColor = System.Drawing.Color.MediumVioletRed;
            this.btnEdit.Location = new System.Drawing.Point(633, 446);
            this.btnEdit.MaskType = Component_Library.MaskButton.Type.None;
            this.btnEdit.Name = "btnEdit";
            this.btnEdit.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btnEdit.SchemeColor = Component_Library.MaskButton.Scheme.Brown;
            this.btnEdit.Size = new System.Drawing.Size(93, 23);
            this.btnEdit.TabIndex = 55;
            this.btnEdit.Text = "اصلاح";
            this.btnEdit.UseVisualStyleBackColor = false;
            this.btnEdit.Visible = false;
            //
            //btnSave
            //
            this.btnSave.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.btnSave.BackColor = System.Drawing.Color.MistyRose;
            this.btnSave.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(178)));
            this.btnSave.ForeColor = System.Drawing.Color.MediumVioletRed;
            this.btnSave.Location = new System.Drawing.Point(633, 446);
            this.btnSave.MaskType = Component_Library.MaskButton.Type.None;
            this.btnSave.Name = "btnSave";
            this.btnSave.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btnSave.SchemeColor = Component_Library.MaskButton.Scheme.Brown;
            this.btnSave.Size = new System.Drawing.Size(93, 23);
            this.btnSave.TabIndex = 56;
            this.btnSave.Text = "تائید سند";
            this.btnSave.UseVisualStyleBackColor = false;
            //
            //btnSanad
            //
            this.btnSanad.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.btnSanad.BackColor = System.Drawing.Color.MistyRose;
            this.btnSanad.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(178)));
            this.btnSanad.ForeColor = System.Drawing.Color.MediumVioletRed;
            this.btnSanad.Location = new System.Drawing.Point(275, 446);
            this.btnSanad.MaskType = Component_Library.MaskButton.Type.None;
            this.btnSanad.Name = "btnSanad";
            this.btnSanad.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btnSanad.SchemeColor = Component_Library.MaskButton.Scheme.Brown;
            this.btnSanad.Size = new System.Drawing.Size(145, 23);
            this.btnSanad.TabIndex = 66;
            this.btnSanad.Text = "چاپ سند";
            this.btnSanad.UseVisualStyleBackColor = false;
            this.btnSanad.Visible = false;
            //
            //lblSpace
            //
            this.lblSpace.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.lblSpace.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.lblSpace.Location = new System.Drawing.Point(426, 445);
            this.lblSpace.Name = "lblSpace";
            this.lblSpace.Size = new System.Drawing.Size(2, 26);
            this.lblSpace.TabIndex = 66;
            this.lblSpace.Visible = false;
            //
            //GroupBox3
            //
            this.GroupBox3.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.GroupBox3.Controls.Add(this.lblSum);
            this.GroupBox3.Controls.Add(this.Label24);
            this.GroupBox3.ForeColor = System.Drawing.Color.Peru;
            this.GroupBox3.Location = new System.Drawing.Point(8, 268);
            this.GroupBox3.Name = "GroupBox3";
            this.GroupBox3.Size = new System.Drawing.Size(248, 61);
            this.GroupBox3.TabIndex = 68;
            this.GroupBox3.TabStop = false;
            this.GroupBox3.Text = "جمع مبالغ سند:";
            //
            //lblSum
            //
            this.lblSum.BackColor = System.Drawing.Color.FloralWhite;
            this.lblSum.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblSum.ForeColor = System.Drawing.Color.Maroon;
            this.lblSum.Location = new System.Drawing.Point(14, 27);
            this.lblSum.Name = "lblSum";
            this.lblSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.lblSum.Size = new System.Drawing.Size(154, 20);
            this.lblSum.TabIndex = 38;
            this.lblSum.Text = "0";
            this.lblSum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            //
            //Label24
            //
            this.Label24.BackColor = System.Drawing.Color.FloralWhite;
            this.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label24.ForeColor = System.Drawing.Color.Black;
            this.Label24.Location = new System.Drawing.Point(8, 24);
            this.Label24.Name = "Label24";
            this.Label24.Size = new System.Drawing.Size(232, 25);
            this.Label24.TabIndex = 36;
            this.Label24.Text = " ";
            this.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            //
            //cmdEditHdr
            //
            this.cmdEditHdr.CommandText = "dbo.spm_NaghdBnkEditHdr";
            this.cmdEditHdr.CommandType = System.Data.CommandType.StoredProcedure;
            this.cmdEditHdr.Parameters.AddRange(new System.Data.SqlClient.SqlParameter[] {
            new System.Data.SqlClient.SqlParameter("@rdCd", System.Data.SqlDbType.BigInt, 4),
            new System.Data.SqlClient.SqlParameter("@cmCd", System.Data.SqlDbType.VarChar, 10),
            new System.Data.SqlClient.SqlParameter("@slTpCd", System.Data.SqlDbType.Int, 4),
            new System.Data.SqlClient.SqlParameter("@smDt", System.Data.SqlDbType.Int),
            new System.Data.SqlClient.SqlParameter("@irCd", System.Data.SqlDbType.TinyInt),
            new System.Data.SqlClient.SqlParameter("@arMab", System.Data.SqlDbType.Int),
            new System.Data.SqlClient.SqlParameter("@exTplCd", System.Data.SqlDbType.Int),
            new System.Data.SqlClient.SqlParameter("@isAtf", System.Data.SqlDbType.Bit),
            new System.Data.SqlClient.SqlParameter("@arConvRate", System.Data.SqlDbType.Float)});
            //
            //cmdSetEditPayment
            //
            this.cmdSetEditPayment.CommandText = "dbo.spm_EditPayment";
            this.cmdSetEditPayment.CommandType = System.Data.CommandType.StoredProcedure;
            this.cmdSetEditPayment.Parameters.AddRange(new System.Data.SqlClient.SqlParameter[] {
            new System.Data.SqlClient.SqlParameter("@returnValue", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, false, 0, 0, "", System.Data.DataRowVersion.Current, null),
            new System.Data.SqlClient.SqlParameter("@rdCd", System.Data.SqlDbType.BigInt, 4),
            new System.Data.SqlClient.SqlParameter("@irCd", System.Data.SqlDbType.TinyInt),
            new System.Data.SqlClient.SqlParameter("@slTpCd", System.Data.SqlDbType.Int, 4)});
            //
            //cmdDelPayment
            //
            this.cmdDelPayment.CommandText = "dbo.spm_DelPayment";
            this.cmdDelPayment.CommandType = System.Data.CommandType.StoredProcedure;
            this.cmdDelPayment.Parameters.AddRange(new System.Data.SqlClient.SqlParameter[] {
            new System.Data.SqlClient.SqlParameter("@returnValue", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, false, 0, 0, "", System.Data.DataRowVersion.Current, null),
            new System.Data.SqlClient.SqlParameter("@rdCd", System.Data.SqlDbType.BigInt, 4),
            new System.Data.SqlClient.SqlParameter("@irCd", System.Data.SqlDbType.TinyInt),
            new System.Data.SqlClient.SqlParameter("@slTpCd", System.Data.SqlDbType.Int, 4)});
            //
            //cmdInsHdr
            //
            this.cmdInsHdr.CommandText = "dbo.spm_NaghdBnkInsHdr";
            this.cmdInsHdr.CommandType = System.Data.CommandType.StoredProcedure;
            this.cmdInsHdr.Parameters.AddRange(new System.Data.SqlClient.SqlParameter[] {
            new System.Data.SqlClient.SqlParameter("@returnValue", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, false, 0, 0, "", System.Data.DataRowVersion.Current, null),
            new System.Data.SqlClient.SqlParameter("@rdCd", System.Data.SqlDbType.BigInt, 4),
            new System.Data.SqlClient.SqlParameter("@cmCd", System.Data.SqlDbType.VarChar, 10),
            new System.Data.SqlClient.SqlParameter("@slTpCd", System.Data.SqlDbType.Int, 4),
            new System.Data.SqlClient.SqlParameter("@smDt", System.Data.SqlDbType.Int),
            new System.Data.SqlClient.SqlParameter("@irCd", System.Data.SqlDbType.TinyInt),
            new System.Data.SqlClient.SqlParameter("@arMab", System.Data.SqlDbType.Int),
            new System.Data.SqlClient.SqlParameter("@exTplCd", System.Data.SqlDbType.Int),
            new System.Data.SqlClient.SqlParameter("@isAtf", System.Data.SqlDbType.Bit),
            new System.Data.SqlClient.SqlParameter("@arConvRate", System.Data.SqlDbType.Float)});
            //
            //cmdDelITM
            //
            this.cmdDelITM.CommandText = "dbo.spm_NaghdBnkDelITM";
            this.cmdDelITM.CommandType = System.Data.CommandType.StoredProcedure;
            this.cmdDelITM.Parameters.AddRange(new System.Data.SqlClient.SqlParameter[] {
            new System.Data.SqlClient.SqlParameter("@rdCd", System.Data.SqlDbType.Int),
            new System.Data.SqlClient.SqlParameter("@irCd", System.Data.SqlDbType.TinyInt)});
            //
            //grpRadif
            //
            this.grpRadif.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.grpRadif.Controls.Add(this.Panel3);
            this.grpRadif.ForeColor = System.Drawing.Color.Peru;
            this.grpRadif.Location = new System.Drawing.Point(262, 268);
            this.grpRadif.Name = "grpRadif";
            this.grpRadif.Size = new System.Drawing.Size(467, 91);
            this.grpRadif.TabIndex = 3;
            this.grpRadif.TabStop = false;
            this.grpRadif.Text = "شرح آخرین ردیف سند:";
            //
            //Panel3
            //
            this.Panel3.Controls.Add(this.lblArzSymbol);
            this.Panel3.Controls.Add(this.txtMabD);
            this.Panel3.Controls.Add(this.Label8);
            this.Panel3.Controls.Add(this.Label10);
            this.Panel3.Controls.Add(this.txtSharh);
            this.Panel3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.Panel3.Location = new System.Drawing.Point(3, 23);
            this.Panel3.Name = "Panel3";
            this.Panel3.Size = new System.Drawing.Size(461, 65);
            this.Panel3.TabIndex = 0;
            //
            //lblArzSymbol
            //
            this.lblArzSymbol.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.lblArzSymbol.ForeColor = System.Drawing.Color.Black;
            this.lblArzSymbol.Location = new System.Drawing.Point(176, 37);
            this.lblArzSymbol.Name = "lblArzSymbol";
            this.lblArzSymbol.Size = new System.Drawing.Size(16, 16);
            this.lblArzSymbol.TabIndex = 73;
            //
            //txtMabD
            //
            this.txtMabD.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.txtMabD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtMabD.FlatComboStyle = Component_Library.MaskTextBox.styles.FlatBrown;
            this.txtMabD.Location = new System.Drawing.Point(219, 34);
            this.txtMabD.MaskType = Component_Library.MaskTextBox.Type.MoneyNumeric;
            this.txtMabD.MaxFixLength = 15;
            this.txtMabD.MaxFloatLength = 2;
            this.txtMabD.MaxValue = null;
            this.txtMabD.MinValue = null;
            this.txtMabD.MoveWithEnter = false;
            this.txtMabD.Name = "txtMabD";
            this.txtMabD.Size = new System.Drawing.Size(179, 27);
            this.txtMabD.TabIndex = 72;
            //
            //Label8
            //
            this.Label8.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.Label8.AutoSize = true;
            this.Label8.ForeColor = System.Drawing.Color.Black;
            this.Label8.Location = new System.Drawing.Point(395, 37);
            this.Label8.Name = "Label8";
            this.Label8.Size = new System.Drawing.Size(55, 20);
            this.Label8.TabIndex = 67;
            this.Label8.Text = "مبلغ سند:";
            this.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight;
            //
            //Label10
            //
            this.Label10.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.Label10.AutoSize = true;
            this.Label10.ForeColor = System.Drawing.Color.Black;
            this.Label10.Location = new System.Drawing.Point(402, 9);
            this.Label10.Name = "Label10";
            this.Label10.Size = new System.Drawing.Size(40, 20);
            this.Label10.TabIndex = 62;
            this.Label10.Text = "شرح سند:";
            this.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight;
            //
            //txtSharh
            //
            this.txtSharh.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.txtSharh.BackColor = System.Drawing.Color.White;
            this.txtSharh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtSharh.FlatComboStyle = Component_Library.MaskTextBox.styles.FlatBrown;
            this.txtSharh.Location = new System.Drawing.Point(3, 6);
            this.txtSharh.MaskType = Component_Library.MaskTextBox.Type.None;
            this.txtSharh.MaxFixLength = 0;
            this.txtSharh.MaxFloatLength = 0;
            this.txtSharh.MaxLength = 60;
            this.txtSharh.MaxValue = null;
            this.txtSharh.MinValue = null;
            this.txtSharh.MoveWithEnter = false;
            this.txtSharh.Name = "txtSharh";
            this.txtSharh.Size = new System.Drawing.Size(396, 27);
            this.txtSharh.TabIndex = 0;
            //
            //cmdExportSanad
            //
            this.cmdExportSanad.CommandText = "dbo.spm_ExportNghdBnk";
            this.cmdExportSanad.CommandType = System.Data.CommandType.StoredProcedure;
            this.cmdExportSanad.Parameters.AddRange(new System.Data.SqlClient.SqlParameter[] {
            new System.Data.SqlClient.SqlParameter("@returnValue", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.ReturnValue, false, 0, 0, "", System.Data.DataRowVersion.Current, null),
            new System.Data.SqlClient.SqlParameter("@chsnmt", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.ReturnValue, false, 0, 0, "", System.Data.DataRowVersion.Current, null),
            new System.Data.SqlClient.SqlParameter("@rdCd", System.Data.SqlDbType.BigInt, 4),
            new System.Data.SqlClient.SqlParameter("@irCd", System.Data.SqlDbType.TinyInt, 4),
            new System.Data.SqlClient.SqlParameter("@cmCd", System.Data.SqlDbType.VarChar, 10),
            new System.Data.SqlClient.SqlParameter("@exTplCd", System.Data.SqlDbType.Int, 4),
            new System.Data.SqlClient.SqlParameter("@slTpCd", System.Data.SqlDbType.Int, 4),
            new System.Data.SqlClient.SqlParameter("@isAtf", System.Data.SqlDbType.Bit)});
            //
            //btnNew
            //
            this.btnNew.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.btnNew.BackColor = System.Drawing.Color.MistyRose;
            this.btnNew.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(178)));
            this.btnNew.ForeColor = System.Drawing.Color.MediumVioletRed;
            this.btnNew.Location = new System.Drawing.Point(433, 446);
            this.btnNew.MaskType = Component_Library.MaskButton.Type.None;
            this.btnNew.Name = "btnNew";
            this.btnNew.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btnNew.SchemeColor = Component_Library.MaskButton.Scheme.Brown;
            this.btnNew.Size = new System.Drawing.Size(93, 23);
            this.btnNew.TabIndex = 65;
            this.btnNew.Text = "سند جدید";
            this.btnNew.UseVisualStyleBackColor = false;
            this.btnNew.Visible = false;
            //
            //lblTitle
            //
            this.lblTitle.Color1 = System.Drawing.Color.Transparent;
            this.lblTitle.Color2 = System.Drawing.Color.Peru;
            this.lblTitle.DataBindings.Add(new System.Windows.Forms.Binding("TextAlign", الماس.My.MySettings.Default, "tAlign", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            this.lblTitle.DataBindings.Add(new System.Windows.Forms.Binding("Font", الماس.My.MySettings.Default, "tFont", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            this.lblTitle.DataBindings.Add(new System.Windows.Forms.Binding("Size", الماس.My.MySettings.Default, "tSize", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            this.lblTitle.Dock = System.Windows.Forms.DockStyle.Top;
            this.lblTitle.Effect = Component_Library.CustomLabel.Effect3D.Carved01;
            this.lblTitle.Font = الماس.My.MySettings.Default.tFont;
            this.lblTitle.ForeColor = System.Drawing.Color.PapayaWhip;
            this.lblTitle.LinearGradient = Component_Library.CustomLabel.LinearGradients.ForwardDiagonal;
            this.lblTitle.Location = new System.Drawing.Point(0, 0);
            this.lblTitle.Name = "lblTitle";
            this.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.lblTitle.Shadow = System.Drawing.Color.DimGray;
            this.lblTitle.Size = الماس.My.MySettings.Default.tSize;
            this.lblTitle.TabIndex = 73;
            this.lblTitle.Text = "انتقالات داخلی در سطح یک سند";
            this.lblTitle.TextAlign = الماس.My.MySettings.Default.tAlign;
            //
            //GroupBox2
            //
            this.GroupBox2.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.GroupBox2.Controls.Add(this.Panel2);
            this.GroupBox2.ForeColor = System.Drawing.Color.Peru;
            this.GroupBox2.Location = new System.Drawing.Point(8, 363);
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.Size = new System.Drawing.Size(720, 80);
            this.GroupBox2.TabIndex = 74;
            this.GroupBox2.TabStop = false;
            this.GroupBox2.Text = "سند مرجع درحالیکه بایستی تشتشیع گردد (برای ثبت تشتشیع داخلی 0 را انتخاب کنید) :" +
    "";
            //
            //Panel2
            //
            this.Panel2.Controls.Add(this.Label11);
            this.Panel2.Controls.Add(this.txtDateC);
            this.Panel2.Controls.Add(this.cmbKindC);
            this.Panel2.Controls.Add(this.Label4);
            this.Panel2.Controls.Add(this.Label6);
            this.Panel2.Controls.Add(this.txtCheck);
            this.Panel2.Controls.Add(this.Label7);
            this.Panel2.Controls.Add(this.txtBank);
            this.Panel2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.Panel2.Enabled = false;
            this.Panel2.ForeColor = System.Drawing.Color.Maroon;
            this.Panel2.Location = new System.Drawing.Point(3, 23);
            this.Panel2.Name = "Panel2";
            this.Panel2.Size = new System.Drawing.Size(714, 54);
            this.Panel2.TabIndex = 0;
            //
            //Label11
            //
            this.Label11.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.Label11.AutoSize = true;
            this.Label11.ForeColor = System.Drawing.Color.Black;
            this.Label11.Location = new System.Drawing.Point(392, 6);
            this.Label11.Name = "Label11";
            this.Label11.Size = new System.Drawing.Size(59, 20);
            this.Label11.TabIndex = 68;
            this.Label11.Text = "تاريخ سند:";
            this.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight;
            //
            //txtDateC
            //
            this.txtDateC.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.txtDateC.BackColor = System.Drawing.Color.FloralWhite;
            this.txtDateC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.txtDateC.Enabled = false;
            this.txtDateC.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtDateC.Location = new System.Drawing.Point(264, 3);
            this.txtDateC.Name = "txtDateC";
            this.txtDateC.Size = new System.Drawing.Size(123, 21);
            this.txtDateC.TabIndex = 69;
            this.txtDateC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            //
            //cmbKindC
            //
            this.cmbKindC.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.cmbKindC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbKindC.FlatComboStyle = Component_Library.CustomComboBox.styles.FlatBrown;
            this.cmbKindC.Items.AddRange(new object[] {
            "وصولی فروش داخلی",
            "پرداختی خریدداخلی",
            "چک واگذاری به ما",
            "سند فروش داخلی",
            "سند خرید داخلی",
            "چک واگذاری به غیر",
            "فاكتور فروش خارجی",
            "فاكتور خرید خارجی",
            "سند خارج از سامانه",
            ""});
            this.cmbKindC.Location = new System.Drawing.Point(8, 3);
            this.cmbKindC.Name = "cmbKindC";
            this.cmbKindC.Size = new System.Drawing.Size(145, 28);
            this.cmbKindC.TabIndex = 66;
            //
            //Label4
            //
            this.Label4.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.Label4.AutoSize = true;
            this.Label4.ForeColor = System.Drawing.Color.Black;
            this.Label4.Location = new System.Drawing.Point(158, 6);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(67, 20);
            this.Label4.TabIndex = 67;
            this.Label4.Text = "نوع سند مرجع:";
            this.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight;
            //
            //Label6
            //
            this.Label6.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.Label6.AutoSize = true;
            this.Label6.ForeColor = System.Drawing.Color.Black;
            this.Label6.Location = new System.Drawing.Point(630, 6);
            this.Label6.Name = "Label6";
            this.Label6.Size = new System.Drawing.Size(62, 20);
            this.Label6.TabIndex = 64;
            this.Label6.Text = "شماره سند:";
            this.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight;
            //
            //txtCheck
            //
            this.txtCheck.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.txtCheck.BackColor = System.Drawing.Color.FloralWhite;
            this.txtCheck.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.txtCheck.Enabled = false;
            this.txtCheck.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtCheck.Location = new System.Drawing.Point(492, 3);
            this.txtCheck.Name = "txtCheck";
            this.txtCheck.Size = new System.Drawing.Size(133, 21);
            this.txtCheck.TabIndex = 65;
            this.txtCheck.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            //
            //Label7
            //
            this.Label7.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.Label7.AutoSize = true;
            this.Label7.ForeColor = System.Drawing.Color.Black;
            this.Label7.Location = new System.Drawing.Point(630, 32);
            this.Label7.Name = "Label7";
            this.Label7.Size = new System.Drawing.Size(51, 20);
            this.Label7.TabIndex = 58;
            this.Label7.Text = "نام بانک:";
            this.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight;
            //
            //txtBank
            //
            this.txtBank.Anchor = (System.Windows.Forms.AnchorStyles)System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.txtBank.BackColor = System.Drawing.Color.FloralWhite;
            this.txtBank.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.txtBank.Enabled = false;
            this.txtBank.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtBank.Location = new System.Drawing.Point(264, 29);
            this.txtBank.Name = "txtBank";
            this.txtBank.Size = new System.Drawing.Size(361, 21);
            this.txtBank.TabIndex = 59;
            this.txtBank.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            //
            //StatusStrip1
            //
            this.StatusStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { this.ToolStripStatusLabel1 });
            this.StatusStrip1.Location = new System.Drawing.Point(0, 473);
            this.StatusStrip1.Name = "StatusStrip1";
            this.StatusStrip1.Size = new System.Drawing.Size(736, 22);
            this.StatusStrip1.TabIndex = 75;
            this.StatusStrip1.Text = "StatusStrip1";
            //
            //ToolStripStatusLabel1
            //
            this.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1";
            this.ToolStripStatusLabel1.Size = new System.Drawing.Size(121, 17);
            this.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1";
            //
            //Timer2
            //
            this.Timer2.Enabled = true;
            //
            //cbnEnteghal
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
            this.BackColor = System.Drawing.SystemColors.Control;
            this.ClientSize = new System.Drawing.Size(736, 495);
            this.Controls.Add(this.StatusStrip1);
            this.Controls.Add(this.GroupBox2);
            this.Controls.Add(this.lblTitle);
            this.Controls.Add(this.btnNew);
            this.Controls.Add(this.grpRadif);
            this.Controls.Add(this.GroupBox3);
            this.Controls.Add(this.btnSanad);
            this.Controls.Add(this.lblSpace);
            this.Controls.Add(this.Label15);
            this.Controls.Add(this.btnRowDel);
            this.Controls.Add(this.btnRowNew);
            this.Controls.Add(this.btnDelete);
            this.Controls.Add(this.btnEdit);
            this.Controls.Add(this.btnSave);
            this.Controls.Add(this.grdNghdBnk);
            this.Controls.Add(this.grpTitle);
            this.DataBindings.Add(new System.Windows.Forms.Binding("Font", الماس.My.MySettings.Default, "xFont", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            this.Font = الماس.My.MySettings.Default.xFont;
            this.ForeColor = System.Drawing.Color.Maroon;
            this.Location = new System.Drawing.Point(426, 408);
            this.MinimizeBox = false;
            this.MinimumSize = new System.Drawing.Size(744, 440);
            this.Name = "cbnEnteghal";
            this.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.ShowInTaskbar = false;
            this.Text = "انتقالات داخلی";
            this.grpTitle.ResumeLayout(false);
            this.Panel1.ResumeLayout(false);
            this.Panel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)this.grdNghdBnk).EndInit();
            this.GroupBox3.ResumeLayout(false);
            this.grpRadif.ResumeLayout(false);
            this.Panel3.ResumeLayout(false);
            this.Panel3.PerformLayout();
            this.GroupBox2.ResumeLayout(false);
            this.Panel2.ResumeLayout(false);
            this.Panel2.PerformLayout();
            this.StatusStrip1.ResumeLayout(false);
            this.StatusStrip1.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

    }
}
