using System;
using System.Windows.Forms;
using Component_Library;
namespace midevio
{
	[Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public partial class misGrpHsbPrsn
	{
		//‎Form overrides dispose to clean up the component list.
		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}
		public misGrpHsbPrsn() {
			Load += new EventHandler(strlistPrsnPeriod_Load);
			Mande = 0;
			dtGrpPrsn = new System.Data.DataTable("قلم كالا");
			dtPrsn = new System.Data.DataTable("كالا");
			myDataSet = new System.Data.DataSet("DataSet1");
			InitializeComponent();
		}
		private void SetDataTable()
		{
			dtGrpPrsn.Columns.Add("ردیف");
			dtGrpPrsn.Columns.Add("کد");
			dtGrpPrsn.Columns.Add("نام");
			dtGrpPrsn.Columns.Add("گردش بدهکار");
			dtGrpPrsn.Columns.Add("گردش بستانکار");
			dtGrpPrsn.Columns.Add("بد");
			dtGrpPrsn.Columns.Add("مانده");
			dtPrsn.Columns.Add("ردیف");
			dtPrsn.Columns.Add("کد کالا");
			dtPrsn.Columns.Add("کد");
			dtPrsn.Columns.Add("نام");
			dtPrsn.Columns.Add("بدهکار");
			dtPrsn.Columns.Add("بستانکار");
			dtPrsn.Columns.Add("بد");
			dtPrsn.Columns.Add("بس");
			myDataSet.Tables.Add(dtGrpPrsn);
			myDataSet.Tables.Add(dtPrsn);
			System.Data.DataRelation relCustOrder;
			relCustOrder = new System.Data.DataRelation("CustOrders", dtGrpPrsn.Columns["کد"], dtPrsn.Columns["کد کالا"]);
			myDataSet.Relations.Add(relCustOrder);
			grdGrpHsb.TableStyles[0].MappingName = dtGrpPrsn.TableName;
			grdGrpHsb.TableStyles[1].MappingName = dtPrsn.TableName;
			BindingManagerBase bm;
			bm = this.BindingContext[myDataSet];
			System.ComponentModel.PropertyDescriptorCollection pdc;
			pdc = bm.GetItemProperties();
			grdGrpHsb.SetDataBinding(myDataSet, myDataSet.Tables[0].TableName);
			this.btnRefreshEnabled = true;
			cm = (CurrencyManager)this.BindingContext[dtPrsn];
		}
		private long Mande;
		private System.Drawing.Brush disabledBackBrush;
		private System.Drawing.Brush currentRowBackBrush;
		private System.Data.DataTable dtGrpPrsn;
		private System.Data.DataTable dtPrsn;
		private System.Data.DataSet myDataSet;
		private CurrencyManager cm;
		int i;

		int nEndNum;
		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;

		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.grpTitle = new System.Windows.Forms.GroupBox();
			this.txtToGrp = new System.Windows.Forms.Label();
			this.cmbToGrp = new Component_Library.PopupComboBox();
			this.Label3 = new System.Windows.Forms.Label();
			this.txtDateFrom = new Component_Library.PopupComboBox();
			this.txtDateTo = new Component_Library.PopupComboBox();
			this.txtFGrp = new System.Windows.Forms.Label();
			this.Label4 = new System.Windows.Forms.Label();
			this.Label5 = new System.Windows.Forms.Label();
			this.cmbFGrp = new Component_Library.PopupComboBox();
			this.lbl = new System.Windows.Forms.Label();
			this.StatusBar = new System.Windows.Forms.StatusBar();
			this.StatusBarPanel1 = new System.Windows.Forms.StatusBarPanel();
			this.StatusBarPanel2 = new System.Windows.Forms.StatusBarPanel();
			this.StatusBarPanel3 = new System.Windows.Forms.StatusBarPanel();
			this.stbFlag = new System.Windows.Forms.StatusBarPanel();
			this.btnOK = new Component_Library.MaskButton();
			this.DataGridTextBoxColumnControl7 = new Component_Library.DataGridTextBoxColumnControl();
			this.lblTitle = new Component_Library.CustomLabel();
			this.grdGrpHsb = new Component_Library.DataGridControl();
			this.DataGridTableStyleControl1 = new Component_Library.DataGridTableStyleControl();
			this.colRadif = new Component_Library.FormattableTextBoxColumn();
			this.colNo = new Component_Library.FormattableTextBoxColumn();
			this.colName = new Component_Library.FormattableTextBoxColumn();
			this.colBed = new Component_Library.FormattableTextBoxColumn();
			this.colBes = new Component_Library.FormattableTextBoxColumn();
			this.colMande = new Component_Library.FormattableTextBoxColumn();
			this.colIsBed = new Component_Library.FormattableTextBoxColumn();
			this.DataGridTableStyleControl2 = new Component_Library.DataGridTableStyleControl();
			this.colRow = new Component_Library.DataGridRowSelectedColumnControl();
			this.colCodeM = new Component_Library.DataGridRowSelectedColumnControl();
			this.colNameM = new Component_Library.DataGridRowSelectedColumnControl();
			this.colBedM = new Component_Library.DataGridRowSelectedColumnControl();
			this.colBesM = new Component_Library.DataGridRowSelectedColumnControl();
			this.colMandeM = new Component_Library.DataGridRowSelectedColumnControl();
			this.colTash = new Component_Library.DataGridRowSelectedColumnControl();
			this.pnlKala = new System.Windows.Forms.GroupBox();
			this.btnSearch = new Component_Library.MaskButton();
			this.chkInText = new System.Windows.Forms.CheckBox();
			this.txtSearch = new Component_Library.MaskTextBox();
			this.lblSearch = new System.Windows.Forms.Label();
			this.txtMande = new System.Windows.Forms.Label();
			this.Label2 = new System.Windows.Forms.Label();
			this.btnOKPrsn = new Component_Library.MaskButton();
			this.Label1 = new System.Windows.Forms.Label();
			this.grpTitle.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)StatusBarPanel1).BeginInit();
			((System.ComponentModel.ISupportInitialize)StatusBarPanel2).BeginInit();
			((System.ComponentModel.ISupportInitialize)StatusBarPanel3).BeginInit();
			((System.ComponentModel.ISupportInitialize)stbFlag).BeginInit();
			((System.ComponentModel.ISupportInitialize)grdGrpHsb).BeginInit();
			this.pnlKala.SuspendLayout();
			this.SuspendLayout();
			//
			//grpTitle
			//
			this.grpTitle.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
			this.grpTitle.Controls.Add(this.txtToGrp);
			this.grpTitle.Controls.Add(this.cmbToGrp);
			this.grpTitle.Controls.Add(this.Label3);
			this.grpTitle.Controls.Add(this.txtDateFrom);
			this.grpTitle.Controls.Add(this.txtDateTo);
			this.grpTitle.Controls.Add(this.txtFGrp);
			this.grpTitle.Controls.Add(this.Label4);
			this.grpTitle.Controls.Add(this.Label5);
			this.grpTitle.Controls.Add(this.cmbFGrp);
			this.grpTitle.Controls.Add(this.lbl);
			this.grpTitle.ForeColor = System.Drawing.Color.Black;
			this.grpTitle.Location = new System.Drawing.Point(8, 36);
			this.grpTitle.Name = "grpTitle";
			this.grpTitle.Size = new System.Drawing.Size(824, 79);
			this.grpTitle.TabIndex = 0;
			this.grpTitle.TabStop = false;
			//
			//txtToGrp
			//
			this.txtToGrp.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
			this.txtToGrp.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(250)))), ((int)(((byte)(240)))));
			this.txtToGrp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.txtToGrp.Enabled = false;
			this.txtToGrp.Location = new System.Drawing.Point(225, 49);
			this.txtToGrp.Name = "txtToGrp";
			this.txtToGrp.Size = new System.Drawing.Size(445, 21);
			this.txtToGrp.TabIndex = 64;
			this.txtToGrp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//cmbToGrp
			//
			this.cmbToGrp.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Right);
			this.cmbToGrp.FlatComboStyle = Component_Library.PopupComboBox.styles.FlatOrange;
			this.cmbToGrp.Location = new System.Drawing.Point(672, 49);
			this.cmbToGrp.MaskType = Component_Library.MaskTextBox.Type.Digit;
			this.cmbToGrp.MaxLength = 3;
			this.cmbToGrp.MoveWithEnter = false;
			this.cmbToGrp.Name = "cmbToGrp";
			this.cmbToGrp.ReadOnly = false;
			this.cmbToGrp.Size = new System.Drawing.Size(85, 29);
			this.cmbToGrp.TabIndex = 1;
			//
			//Label3
			//
			this.Label3.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Right);
			this.Label3.AutoSize = true;
			this.Label3.Location = new System.Drawing.Point(765, 53);
			this.Label3.Name = "Label3";
			this.Label3.Size = new System.Drawing.Size(44, 20);
			this.Label3.TabIndex = 65;
			this.Label3.Text = "تاقلم";
			this.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight;
			//
			//txtDateFrom
			//
			this.txtDateFrom.FlatComboStyle = Component_Library.PopupComboBox.styles.FlatOrange;
			this.txtDateFrom.Location = new System.Drawing.Point(10, 18);
			this.txtDateFrom.MaskType = Component_Library.MaskTextBox.Type.LongDate;
			this.txtDateFrom.MaxLength = 6;
			this.txtDateFrom.MoveWithEnter = false;
			this.txtDateFrom.Name = "txtDateFrom";
			this.txtDateFrom.ReadOnly = false;
			this.txtDateFrom.Size = new System.Drawing.Size(110, 29);
			this.txtDateFrom.TabIndex = 2;
			//
			//txtDateTo
			//
			this.txtDateTo.FlatComboStyle = Component_Library.PopupComboBox.styles.FlatOrange;
			this.txtDateTo.Location = new System.Drawing.Point(10, 49);
			this.txtDateTo.MaskType = Component_Library.MaskTextBox.Type.LongDate;
			this.txtDateTo.MaxLength = 6;
			this.txtDateTo.MoveWithEnter = false;
			this.txtDateTo.Name = "txtDateTo";
			this.txtDateTo.ReadOnly = false;
			this.txtDateTo.Size = new System.Drawing.Size(110, 29);
			this.txtDateTo.TabIndex = 3;
			//
			//txtFGrp
			//
			this.txtFGrp.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
			this.txtFGrp.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(250)))), ((int)(((byte)(240)))));
			this.txtFGrp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.txtFGrp.Enabled = false;
			this.txtFGrp.Location = new System.Drawing.Point(225, 21);
			this.txtFGrp.Name = "txtFGrp";
			this.txtFGrp.Size = new System.Drawing.Size(445, 21);
			this.txtFGrp.TabIndex = 1;
			this.txtFGrp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label4
			//
			this.Label4.AutoSize = true;
			this.Label4.ForeColor = System.Drawing.Color.Black;
			this.Label4.Location = new System.Drawing.Point(126, 21);
			this.Label4.Name = "Label4";
			this.Label4.Size = new System.Drawing.Size(48, 20);
			this.Label4.TabIndex = 11;
			this.Label4.Text = "کد اول";
			//
			//Label5
			//
			this.Label5.AutoSize = true;
			this.Label5.ForeColor = System.Drawing.Color.Black;
			this.Label5.Location = new System.Drawing.Point(125, 52);
			this.Label5.Name = "Label5";
			this.Label5.Size = new System.Drawing.Size(48, 20);
			this.Label5.TabIndex = 15;
			this.Label5.Text = "کد آخر";
			//
			//cmbFGrp
			//
			this.cmbFGrp.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Right);
			this.cmbFGrp.FlatComboStyle = Component_Library.PopupComboBox.styles.FlatOrange;
			this.cmbFGrp.Location = new System.Drawing.Point(672, 21);
			this.cmbFGrp.MaskType = Component_Library.MaskTextBox.Type.Digit;
			this.cmbFGrp.MaxLength = 3;
			this.cmbFGrp.MoveWithEnter = false;
			this.cmbFGrp.Name = "cmbFGrp";
			this.cmbFGrp.ReadOnly = false;
			this.cmbFGrp.Size = new System.Drawing.Size(85, 29);
			this.cmbFGrp.TabIndex = 0;
			//
			//lbl
			//
			this.lbl.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Right);
			this.lbl.AutoSize = true;
			this.lbl.Location = new System.Drawing.Point(765, 25);
			this.lbl.Name = "lbl";
			this.lbl.Size = new System.Drawing.Size(44, 20);
			this.lbl.TabIndex = 62;
			this.lbl.Text = "از قلم";
			this.lbl.TextAlign = System.Drawing.ContentAlignment.TopRight;
			//
			//StatusBar
			//
			this.StatusBar.Location = new System.Drawing.Point(0, 424);
			this.StatusBar.Name = "StatusBar";
			this.StatusBar.Panels.AddRange((System.Windows.Forms.StatusBarPanel[])new System.Windows.Forms.StatusBarPanel[] {
				this.StatusBarPanel1,
				this.StatusBarPanel2,
				this.StatusBarPanel3,
				this.stbFlag
			});
			this.StatusBar.ShowPanels = true;
			this.StatusBar.Size = new System.Drawing.Size(840, 22);
			this.StatusBar.TabIndex = 5;
			//
			//StatusBarPanel1
			//
			this.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring;
			this.StatusBarPanel1.Name = "StatusBarPanel1";
			this.StatusBarPanel1.Width = 373;
			//
			//StatusBarPanel2
			//
			this.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents;
			this.StatusBarPanel2.MinWidth = 150;
			this.StatusBarPanel2.Name = "StatusBarPanel2";
			this.StatusBarPanel2.Width = 150;
			//
			//StatusBarPanel3
			//
			this.StatusBarPanel3.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents;
			this.StatusBarPanel3.MinWidth = 150;
			this.StatusBarPanel3.Name = "StatusBarPanel3";
			this.StatusBarPanel3.Width = 150;
			//
			//stbFlag
			//
			this.stbFlag.Alignment = System.Windows.Forms.HorizontalAlignment.Center;
			this.stbFlag.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents;
			this.stbFlag.MinWidth = 150;
			this.stbFlag.Name = "stbFlag";
			this.stbFlag.Width = 150;
			//
			//btnOK
			//
			this.btnOK.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Right);
			this.btnOK.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(228)))), ((int)(((byte)(181)))));
			this.btnOK.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(139)))), ((int)(((byte)(69)))), ((int)(((byte)(19)))));
			this.btnOK.Location = new System.Drawing.Point(661, 393);
			this.btnOK.MaskType = Component_Library.MaskButton.Type.None;
			this.btnOK.Name = "btnOK";
			this.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.btnOK.SchemeColor = Component_Library.MaskButton.Scheme.Orange;
			this.btnOK.Size = new System.Drawing.Size(172, 26);
			this.btnOK.TabIndex = 3;
			this.btnOK.Text = "مشاهده گزارش";
			this.btnOK.UseVisualStyleBackColor = false;
			//
			//DataGridTextBoxColumnControl7
			//
			this.DataGridTextBoxColumnControl7.CellType = Component_Library.DataGridTextBoxColumnControl.txtType.None;
			this.DataGridTextBoxColumnControl7.DefaultValue = "";
			this.DataGridTextBoxColumnControl7.Format = "";
			this.DataGridTextBoxColumnControl7.FormatInfo = null;
			this.DataGridTextBoxColumnControl7.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.None;
			this.DataGridTextBoxColumnControl7.MaxFixLength = 0;
			this.DataGridTextBoxColumnControl7.MaxFloatLength = 0;
			this.DataGridTextBoxColumnControl7.MaxLength = 32767;
			this.DataGridTextBoxColumnControl7.txt = "";
			this.DataGridTextBoxColumnControl7.Width = 75;
			//
			//lblTitle
			//
			this.lblTitle.Color1 = System.Drawing.Color.Transparent;
			this.lblTitle.Color2 = System.Drawing.Color.FromArgb(((int)(((byte)(234)))), ((int)(((byte)(179)))), ((int)(((byte)(64)))));
			this.lblTitle.DataBindings.Add(new System.Windows.Forms.Binding("Color1", global::midevio.My.MySettings.Default, "tColor1", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
			this.lblTitle.DataBindings.Add(new System.Windows.Forms.Binding("Color2", global::midevio.My.MySettings.Default, "tColor2", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
			this.lblTitle.DataBindings.Add(new System.Windows.Forms.Binding("ForeColor", global::midevio.My.MySettings.Default, "tColor", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
			this.lblTitle.Dock = System.Windows.Forms.DockStyle.Top;
			this.lblTitle.Effect = Component_Library.CustomLabel.Effect3D.Carved01;
			this.lblTitle.Font = global::midevio.My.MySettings.Default.tFont;
			this.lblTitle.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(250)))), ((int)(((byte)(240)))));
			this.lblTitle.LinearGradient = Component_Library.CustomLabel.LinearGradients.ForwardDiagonal;
			this.lblTitle.Location = new System.Drawing.Point(0, 0);
			this.lblTitle.Name = "lblTitle";
			this.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.lblTitle.Shadow = System.Drawing.Color.FromArgb(((int)(((byte)(139)))), ((int)(((byte)(69)))), ((int)(((byte)(19)))));
			this.lblTitle.Size = global::midevio.My.MySettings.Default.tSize;
			this.lblTitle.TabIndex = 0;
			this.lblTitle.Text = "گزارش بس بد قلم کالا بر حسب اشخاص";
			this.lblTitle.TextAlign = global::midevio.My.MySettings.Default.tAlign;
			//
			//grdGrpHsb
			//
			this.grdGrpHsb.AlternatingBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(253)))), ((int)(((byte)(245)))), ((int)(((byte)(230)))));
			this.grdGrpHsb.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right);
			this.grdGrpHsb.BackColor = System.Drawing.Color.LemonChiffon;
			this.grdGrpHsb.BackgroundColor = System.Drawing.Color.LightGray;
			this.grdGrpHsb.CaptionBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(204)))), ((int)(((byte)(1)))));
			this.grdGrpHsb.CaptionForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(253)))), ((int)(((byte)(245)))), ((int)(((byte)(230)))));
			this.grdGrpHsb.CaptionText = "کد و نام قلم کالا";
			this.grdGrpHsb.ColumnResize = 2;
			this.grdGrpHsb.DataMember = "";
			this.grdGrpHsb.FlatMode = true;
			this.grdGrpHsb.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(139)))), ((int)(((byte)(69)))), ((int)(((byte)(19)))));
			this.grdGrpHsb.GridLineColor = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(230)))), ((int)(((byte)(140)))));
			this.grdGrpHsb.HeaderBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(160)))), ((int)(((byte)(82)))), ((int)(((byte)(45)))));
			this.grdGrpHsb.HeaderForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(239)))), ((int)(((byte)(213)))));
			this.grdGrpHsb.LinkColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(128)))), ((int)(((byte)(128)))));
			this.grdGrpHsb.Location = new System.Drawing.Point(8, 120);
			this.grdGrpHsb.MoveWithEnter = true;
			this.grdGrpHsb.Name = "grdGrpHsb";
			this.grdGrpHsb.ReadOnly = true;
			this.grdGrpHsb.RowHeaderWidth = 16;
			this.grdGrpHsb.SchemeColor = Component_Library.DataGridControl.Scheme.Orange;
			this.grdGrpHsb.SelectionBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(165)))), ((int)(((byte)(0)))));
			this.grdGrpHsb.SelectionForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(235)))), ((int)(((byte)(205)))));
			this.grdGrpHsb.SetColumnSize = 0;
			this.grdGrpHsb.Size = new System.Drawing.Size(823, 230);
			this.grdGrpHsb.TabIndex = 1;
			this.grdGrpHsb.TableStyles.AddRange((System.Windows.Forms.DataGridTableStyle[])new System.Windows.Forms.DataGridTableStyle[] {
				this.DataGridTableStyleControl1,
				this.DataGridTableStyleControl2
			});
			this.grdGrpHsb.Tip = false;
			//
			//DataGridTableStyleControl1
			//
			this.DataGridTableStyleControl1.AllowSorting = false;
			this.DataGridTableStyleControl1.AlternatingBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(253)))), ((int)(((byte)(245)))), ((int)(((byte)(230)))));
			this.DataGridTableStyleControl1.BackColor = System.Drawing.Color.LemonChiffon;
			this.DataGridTableStyleControl1.DataGrid = this.grdGrpHsb;
			this.DataGridTableStyleControl1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(139)))), ((int)(((byte)(69)))), ((int)(((byte)(19)))));
			this.DataGridTableStyleControl1.GridColumnStyles.AddRange((System.Windows.Forms.DataGridColumnStyle[])new System.Windows.Forms.DataGridColumnStyle[] {
				this.colRadif,
				this.colNo,
				this.colName,
				this.colBed,
				this.colBes,
				this.colMande,
				this.colIsBed
			});
			this.DataGridTableStyleControl1.GridLineColor = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(230)))), ((int)(((byte)(140)))));
			this.DataGridTableStyleControl1.HeaderBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(160)))), ((int)(((byte)(82)))), ((int)(((byte)(45)))));
			this.DataGridTableStyleControl1.HeaderForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(239)))), ((int)(((byte)(213)))));
			this.DataGridTableStyleControl1.LinkColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(128)))), ((int)(((byte)(128)))));
			this.DataGridTableStyleControl1.RowHeaderWidth = 16;
			this.DataGridTableStyleControl1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Orange;
			this.DataGridTableStyleControl1.SelectionBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(165)))), ((int)(((byte)(0)))));
			this.DataGridTableStyleControl1.SelectionForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(235)))), ((int)(((byte)(205)))));
			//
			//colRadif
			//
			this.colRadif.Format = "";
			this.colRadif.FormatInfo = null;
			this.colRadif.HeaderText = "ردیف";
			this.colRadif.MappingName = "ردیف";
			this.colRadif.NullText = "";
			this.colRadif.ReadOnly = true;
			this.colRadif.Width = 50;
			//
			//colNo
			//
			this.colNo.Format = "";
			this.colNo.FormatInfo = null;
			this.colNo.HeaderText = "کد";
			this.colNo.MappingName = "کد";
			this.colNo.NullText = "";
			this.colNo.ReadOnly = true;
			this.colNo.Width = 75;
			//
			//colName
			//
			this.colName.Format = "";
			this.colName.FormatInfo = null;
			this.colName.HeaderText = "نام";
			this.colName.MappingName = "نام";
			this.colName.NullText = "";
			this.colName.ReadOnly = true;
			this.colName.Width = 80;
			//
			//colBed
			//
			this.colBed.Format = "";
			this.colBed.FormatInfo = null;
			this.colBed.HeaderText = "گردش بدهکار";
			this.colBed.MappingName = "گردش بدهکار";
			this.colBed.NullText = "";
			this.colBed.ReadOnly = true;
			this.colBed.Width = 130;
			//
			//colBes
			//
			this.colBes.Format = "";
			this.colBes.FormatInfo = null;
			this.colBes.HeaderText = "گردش بستانکار";
			this.colBes.MappingName = "گردش بستانکار";
			this.colBes.NullText = "";
			this.colBes.ReadOnly = true;
			this.colBes.Width = 130;
			//
			//colMande
			//
			this.colMande.Format = "";
			this.colMande.FormatInfo = null;
			this.colMande.HeaderText = "مانده";
			this.colMande.MappingName = "مانده";
			this.colMande.NullText = "";
			this.colMande.ReadOnly = true;
			this.colMande.Width = 130;
			//
			//colIsBed
			//
			this.colIsBed.Format = "";
			this.colIsBed.FormatInfo = null;
			this.colIsBed.HeaderText = "بد";
			this.colIsBed.MappingName = "بد";
			this.colIsBed.NullText = "";
			this.colIsBed.ReadOnly = true;
			this.colIsBed.Width = 45;
			//
			//DataGridTableStyleControl2
			//
			this.DataGridTableStyleControl2.AllowSorting = false;
			this.DataGridTableStyleControl2.AlternatingBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(253)))), ((int)(((byte)(245)))), ((int)(((byte)(230)))));
			this.DataGridTableStyleControl2.BackColor = System.Drawing.Color.LemonChiffon;
			this.DataGridTableStyleControl2.DataGrid = this.grdGrpHsb;
			this.DataGridTableStyleControl2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(139)))), ((int)(((byte)(69)))), ((int)(((byte)(19)))));
			this.DataGridTableStyleControl2.GridColumnStyles.AddRange((System.Windows.Forms.DataGridColumnStyle[])new System.Windows.Forms.DataGridColumnStyle[] {
				this.colRow,
				this.colCodeM,
				this.colNameM,
				this.colBedM,
				this.colBesM,
				this.colMandeM,
				this.colTash
			});
			this.DataGridTableStyleControl2.GridLineColor = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(230)))), ((int)(((byte)(140)))));
			this.DataGridTableStyleControl2.HeaderBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(160)))), ((int)(((byte)(82)))), ((int)(((byte)(45)))));
			this.DataGridTableStyleControl2.HeaderForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(239)))), ((int)(((byte)(213)))));
			this.DataGridTableStyleControl2.LinkColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(128)))), ((int)(((byte)(128)))));
			this.DataGridTableStyleControl2.RowHeaderWidth = 16;
			this.DataGridTableStyleControl2.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Orange;
			this.DataGridTableStyleControl2.SelectionBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(165)))), ((int)(((byte)(0)))));
			this.DataGridTableStyleControl2.SelectionForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(235)))), ((int)(((byte)(205)))));
			//
			//colRow
			//
			this.colRow.Format = "";
			this.colRow.FormatInfo = null;
			this.colRow.HeaderText = "ردیف";
			this.colRow.MappingName = "ردیف";
			this.colRow.NullText = "";
			this.colRow.Width = 40;
			//
			//colCodeM
			//
			this.colCodeM.Format = "";
			this.colCodeM.FormatInfo = null;
			this.colCodeM.HeaderText = "کد کالا";
			this.colCodeM.MappingName = "کد";
			this.colCodeM.NullText = "";
			this.colCodeM.Width = 75;
			//
			//colNameM
			//
			this.colNameM.Format = "";
			this.colNameM.FormatInfo = null;
			this.colNameM.HeaderText = "نام کال";
			this.colNameM.MappingName = "نام";
			this.colNameM.NullText = "";
			this.colNameM.Width = 75;
			//
			//colBedM
			//
			this.colBedM.Format = "";
			this.colBedM.FormatInfo = null;
			this.colBedM.HeaderText = "گردش بدهکار";
			this.colBedM.MappingName = "بدهکار";
			this.colBedM.Width = 130;
			//
			//colBesM
			//
			this.colBesM.Format = "";
			this.colBesM.FormatInfo = null;
			this.colBesM.HeaderText = "گردش بستانکار";
			this.colBesM.MappingName = "بستانکار";
			this.colBesM.Width = 130;
			//
			//colMandeM
			//
			this.colMandeM.Format = "";
			this.colMandeM.FormatInfo = null;
			this.colMandeM.HeaderText = "مانده";
			this.colMandeM.MappingName = "بس";
			this.colMandeM.Width = 130;
			//
			//colTash
			//
			this.colTash.Format = "";
			this.colTash.FormatInfo = null;
			this.colTash.HeaderText = "بد";
			this.colTash.MappingName = "بد";
			this.colTash.Width = 45;
			//
			//pnlKala
			//
			this.pnlKala.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right);
			this.pnlKala.Controls.Add(this.btnSearch);
			this.pnlKala.Controls.Add(this.chkInText);
			this.pnlKala.Controls.Add(this.txtSearch);
			this.pnlKala.Controls.Add(this.lblSearch);
			this.pnlKala.Controls.Add(this.txtMande);
			this.pnlKala.Controls.Add(this.Label2);
			this.pnlKala.Location = new System.Drawing.Point(8, 349);
			this.pnlKala.Name = "pnlKala";
			this.pnlKala.Size = new System.Drawing.Size(822, 40);
			this.pnlKala.TabIndex = 68;
			this.pnlKala.TabStop = false;
			this.pnlKala.Visible = false;
			//
			//btnSearch
			//
			this.btnSearch.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Right);
			this.btnSearch.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(228)))), ((int)(((byte)(252)))), ((int)(((byte)(201)))));
			this.btnSearch.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(82)))), ((int)(((byte)(141)))), ((int)(((byte)(10)))));
			this.btnSearch.Location = new System.Drawing.Point(384, 12);
			this.btnSearch.MaskType = Component_Library.MaskButton.Type.None;
			this.btnSearch.Name = "btnSearch";
			this.btnSearch.SchemeColor = Component_Library.MaskButton.Scheme.Orange;
			this.btnSearch.Size = new System.Drawing.Size(80, 24);
			this.btnSearch.TabIndex = 81;
			this.btnSearch.Text = "جستجو";
			this.btnSearch.UseVisualStyleBackColor = false;
			//
			//chkInText
			//
			this.chkInText.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Right);
			this.chkInText.AutoSize = true;
			this.chkInText.BackColor = System.Drawing.Color.Transparent;
			this.chkInText.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(139)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.chkInText.Location = new System.Drawing.Point(276, 11);
			this.chkInText.Name = "chkInText";
			this.chkInText.Size = new System.Drawing.Size(105, 24);
			this.chkInText.TabIndex = 82;
			this.chkInText.Text = "قسمتی از رشته";
			this.chkInText.UseVisualStyleBackColor = false;
			//
			//txtSearch
			//
			this.txtSearch.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Right);
			this.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.txtSearch.FlatComboStyle = Component_Library.MaskTextBox.styles.FlatOrange;
			this.txtSearch.Location = new System.Drawing.Point(470, 13);
			this.txtSearch.MaskType = Component_Library.MaskTextBox.Type.None;
			this.txtSearch.MaxFixLength = 0;
			this.txtSearch.MaxFloatLength = 0;
			this.txtSearch.MaxValue = null;
			this.txtSearch.MinValue = null;
			this.txtSearch.MoveWithEnter = false;
			this.txtSearch.Name = "txtSearch";
			this.txtSearch.Size = new System.Drawing.Size(203, 27);
			this.txtSearch.TabIndex = 80;
			//
			//lblSearch
			//
			this.lblSearch.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Right);
			this.lblSearch.AutoSize = true;
			this.lblSearch.BackColor = System.Drawing.Color.Transparent;
			this.lblSearch.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(139)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.lblSearch.Location = new System.Drawing.Point(677, 16);
			this.lblSearch.Name = "lblSearch";
			this.lblSearch.Size = new System.Drawing.Size(128, 20);
			this.lblSearch.TabIndex = 79;
			this.lblSearch.Text = "جستجو بر حسب کد کالا";
			//
			//txtMande
			//
			this.txtMande.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(250)))), ((int)(((byte)(240)))));
			this.txtMande.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.txtMande.ForeColor = System.Drawing.Color.Red;
			this.txtMande.Location = new System.Drawing.Point(4, 13);
			this.txtMande.Name = "txtMande";
			this.txtMande.Size = new System.Drawing.Size(200, 21);
			this.txtMande.TabIndex = 78;
			this.txtMande.Text = "0";
			this.txtMande.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label2
			//
			this.Label2.AutoSize = true;
			this.Label2.Location = new System.Drawing.Point(205, 18);
			this.Label2.Name = "Label2";
			this.Label2.Size = new System.Drawing.Size(67, 20);
			this.Label2.TabIndex = 75;
			this.Label2.Text = "مانده تاقلم";
			this.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight;
			//
			//btnOKPrsn
			//
			this.btnOKPrsn.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Right);
			this.btnOKPrsn.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(228)))), ((int)(((byte)(181)))));
			this.btnOKPrsn.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(139)))), ((int)(((byte)(69)))), ((int)(((byte)(19)))));
			this.btnOKPrsn.Location = new System.Drawing.Point(475, 393);
			this.btnOKPrsn.MaskType = Component_Library.MaskButton.Type.None;
			this.btnOKPrsn.Name = "btnOKPrsn";
			this.btnOKPrsn.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.btnOKPrsn.SchemeColor = Component_Library.MaskButton.Scheme.Orange;
			this.btnOKPrsn.Size = new System.Drawing.Size(172, 26);
			this.btnOKPrsn.TabIndex = 69;
			this.btnOKPrsn.Text = "مشاهده گزارش اشخاص";
			this.btnOKPrsn.UseVisualStyleBackColor = false;
			this.btnOKPrsn.Visible = false;
			//
			//Label1
			//
			this.Label1.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Right);
			this.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.Label1.Location = new System.Drawing.Point(653, 394);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(3, 26);
			this.Label1.TabIndex = 70;
			//
			//misGrpHsbPrsn
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(96f, 96f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
			this.BackColor = System.Drawing.SystemColors.Control;
			this.ClientSize = new System.Drawing.Size(840, 446);
			this.Controls.Add(this.Label1);
			this.Controls.Add(this.btnOKPrsn);
			this.Controls.Add(this.pnlKala);
			this.Controls.Add(this.grdGrpHsb);
			this.Controls.Add(this.lblTitle);
			this.Controls.Add(this.StatusBar);
			this.Controls.Add(this.btnOK);
			this.Controls.Add(this.grpTitle);
			this.DataBindings.Add(new System.Windows.Forms.Binding("ForeColor", global::midevio.My.MySettings.Default, "tColor2", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
			this.Font = global::midevio.My.MySettings.Default.xFont;
			this.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(128)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.KeyPreview = true;
			this.Location = new System.Drawing.Point(426, 408);
			this.Name = "misGrpHsbPrsn";
			this.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.ShowInTaskbar = false;
			this.Text = "گزارش بس بد قلم کالا بر حسب اشخاص";
			this.grpTitle.ResumeLayout(false);
			this.grpTitle.PerformLayout();
			((System.ComponentModel.ISupportInitialize)StatusBarPanel1).EndInit();
			((System.ComponentModel.ISupportInitialize)StatusBarPanel2).EndInit();
			((System.ComponentModel.ISupportInitialize)StatusBarPanel3).EndInit();
			((System.ComponentModel.ISupportInitialize)stbFlag).EndInit();
			((System.ComponentModel.ISupportInitialize)grdGrpHsb).EndInit();
			this.pnlKala.ResumeLayout(false);
			this.pnlKala.PerformLayout();
			this.ResumeLayout(false);
		}
		internal virtual Component_Library.DataGridTableStyleControl DataGridTableStyleControl2 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _DataGridTableStyleControl2;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_DataGridTableStyleControl2 = value;
			}
		}
		private Component_Library.DataGridTableStyleControl _DataGridTableStyleControl2;

		internal virtual System.Windows.Forms.Label txtToGrp {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _txtToGrp;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_txtToGrp = value;
			}
		}
		private System.Windows.Forms.Label _txtToGrp;

		internal virtual Component_Library.PopupComboBox cmbToGrp {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _cmbToGrp;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				PopupComboBox.DropDownEventHandler obj1;
				EventHandler obj2;
				obj2 = new EventHandler(this.txtCodeT_Leave);
				obj1 = new PopupComboBox.DropDownEventHandler(this.txtToGrp_DropDown);
				if (_cmbToGrp != null) {
					_cmbToGrp.Leave -= obj2;
					_cmbToGrp.DropDown -= obj1;
				}
				_cmbToGrp = value;
				if (_cmbToGrp != null) {
					_cmbToGrp.Leave += obj2;
					_cmbToGrp.DropDown += obj1;
				}
			}
		}
		private Component_Library.PopupComboBox _cmbToGrp;

		internal virtual System.Windows.Forms.Label Label3 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _Label3;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_Label3 = value;
			}
		}
		private System.Windows.Forms.Label _Label3;

		internal virtual Component_Library.DataGridTableStyleControl DataGridTableStyleControl1 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _DataGridTableStyleControl1;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_DataGridTableStyleControl1 = value;
			}
		}
		private Component_Library.DataGridTableStyleControl _DataGridTableStyleControl1;

		internal virtual Component_Library.FormattableTextBoxColumn colRadif {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _colRadif;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_colRadif = value;
			}
		}
		private Component_Library.FormattableTextBoxColumn _colRadif;

		internal virtual Component_Library.FormattableTextBoxColumn colNo {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _colNo;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_colNo = value;
			}
		}
		private Component_Library.FormattableTextBoxColumn _colNo;

		internal virtual Component_Library.FormattableTextBoxColumn colName {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _colName;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_colName = value;
			}
		}
		private Component_Library.FormattableTextBoxColumn _colName;

		internal virtual Component_Library.FormattableTextBoxColumn colBed {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _colBed;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_colBed = value;
			}
		}
		private Component_Library.FormattableTextBoxColumn _colBed;

		internal virtual Component_Library.FormattableTextBoxColumn colBes {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _colBes;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_colBes = value;
			}
		}
		private Component_Library.FormattableTextBoxColumn _colBes;

		internal virtual Component_Library.FormattableTextBoxColumn colIsBed {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _colIsBed;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_colIsBed = value;
			}
		}
		private Component_Library.FormattableTextBoxColumn _colIsBed;

		internal virtual Component_Library.FormattableTextBoxColumn colMande {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _colMande;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_colMande = value;
			}
		}
		private Component_Library.FormattableTextBoxColumn _colMande;

		internal virtual Component_Library.DataGridControl grdGrpHsb {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _grdGrpHsb;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				System.Windows.Forms.NavigateEventHandler obj1;
				EventHandler obj2;
				EventHandler obj3;
				obj3 = new EventHandler(this.grdGrpHsb_DataSourceChanged);
				obj2 = new EventHandler(this.grdGrpHsb_DoubleClick);
				obj1 = new System.Windows.Forms.NavigateEventHandler(this.grdGrpHsb_Navigate);
				if (_grdGrpHsb != null) {
					_grdGrpHsb.Navigate -= obj1;
					_grdGrpHsb.DoubleClick -= obj2;
					_grdGrpHsb.DataSourceChanged -= obj3;
				}
				_grdGrpHsb = value;
				if (_grdGrpHsb != null) {
					_grdGrpHsb.Navigate += obj1;
					_grdGrpHsb.DoubleClick += obj2;
					_grdGrpHsb.DataSourceChanged += obj3;
				}
			}
		}
		private Component_Library.DataGridControl _grdGrpHsb;

		internal virtual Component_Library.PopupComboBox txtDateFrom {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _txtDateFrom;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				EventHandler obj1;
				obj1 = new EventHandler(this.txtDateFrom_Load);
				if (_txtDateFrom != null) {
					_txtDateFrom.Load -= obj1;
				}
				_txtDateFrom = value;
				if (_txtDateFrom != null) {
					_txtDateFrom.Load += obj1;
				}
			}
		}
		private Component_Library.PopupComboBox _txtDateFrom;

		internal virtual System.Windows.Forms.Label Label4 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _Label4;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_Label4 = value;
			}
		}
		private System.Windows.Forms.Label _Label4;

		internal virtual Component_Library.PopupComboBox txtDateTo {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _txtDateTo;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_txtDateTo = value;
			}
		}
		private Component_Library.PopupComboBox _txtDateTo;

		internal virtual System.Windows.Forms.Label Label5 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _Label5;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_Label5 = value;
			}
		}
		private System.Windows.Forms.Label _Label5;

		internal virtual Component_Library.CustomLabel lblTitle {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _lblTitle;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				EventHandler obj1;
				obj1 = new EventHandler(this.lblTitle_Click);
				if (_lblTitle != null) {
					_lblTitle.Click -= obj1;
				}
				_lblTitle = value;
				if (_lblTitle != null) {
					_lblTitle.Click += obj1;
				}
			}
		}
		private Component_Library.CustomLabel _lblTitle;

		internal virtual System.Windows.Forms.StatusBar StatusBar {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _StatusBar;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_StatusBar = value;
			}
		}
		private System.Windows.Forms.StatusBar _StatusBar;

		internal virtual System.Windows.Forms.StatusBarPanel StatusBarPanel1 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _StatusBarPanel1;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_StatusBarPanel1 = value;
			}
		}
		private System.Windows.Forms.StatusBarPanel _StatusBarPanel1;

		internal virtual System.Windows.Forms.StatusBarPanel StatusBarPanel2 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _StatusBarPanel2;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_StatusBarPanel2 = value;
			}
		}
		private System.Windows.Forms.StatusBarPanel _StatusBarPanel2;

		internal virtual System.Windows.Forms.StatusBarPanel StatusBarPanel3 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _StatusBarPanel3;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_StatusBarPanel3 = value;
			}
		}
		private System.Windows.Forms.StatusBarPanel _StatusBarPanel3;

		internal virtual System.Windows.Forms.StatusBarPanel stbFlag {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _stbFlag;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_stbFlag = value;
			}
		}
		private System.Windows.Forms.StatusBarPanel _stbFlag;

		internal virtual Component_Library.MaskButton btnOK {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _btnOK;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				EventHandler obj1;
				obj1 = new EventHandler(this.btnOK_Click);
				if (_btnOK != null) {
					_btnOK.Click -= obj1;
				}
				_btnOK = value;
				if (_btnOK != null) {
					_btnOK.Click += obj1;
				}
			}
		}
		private Component_Library.MaskButton _btnOK;

		internal virtual System.Windows.Forms.GroupBox grpTitle {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _grpTitle;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_grpTitle = value;
			}
		}
		private System.Windows.Forms.GroupBox _grpTitle;

		internal virtual Component_Library.DataGridTextBoxColumnControl DataGridTextBoxColumnControl7 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _DataGridTextBoxColumnControl7;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_DataGridTextBoxColumnControl7 = value;
			}
		}
		private Component_Library.DataGridTextBoxColumnControl _DataGridTextBoxColumnControl7;

		internal virtual System.Windows.Forms.Label lbl {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _lbl;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_lbl = value;
			}
		}
		private System.Windows.Forms.Label _lbl;

		internal virtual Component_Library.PopupComboBox cmbFGrp {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _cmbFGrp;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				PopupComboBox.DropDownEventHandler obj1;
				PopupComboBox.KeyDownEventHandler obj2;
				EventHandler obj3;
				obj1 = new PopupComboBox.DropDownEventHandler(this.txtCode_DropDown);
				obj2 = new PopupComboBox.KeyDownEventHandler(this.strlistPrsnGardani_KeyDown);
				obj3 = new EventHandler(this.txtCode_Leave);
				if (_cmbFGrp != null) {
					_cmbFGrp.DropDown -= obj1;
					_cmbFGrp.KeyDown -= obj2;
					_cmbFGrp.Leave -= obj3;
				}
				_cmbFGrp = value;
				if (_cmbFGrp != null) {
					_cmbFGrp.DropDown += obj1;
					_cmbFGrp.KeyDown += obj2;
					_cmbFGrp.Leave += obj3;
				}
			}
		}
		private Component_Library.PopupComboBox _cmbFGrp;

		internal virtual System.Windows.Forms.Label txtFGrp {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _txtFGrp;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				System.Windows.Forms.KeyEventHandler obj1;
				obj1 = new System.Windows.Forms.KeyEventHandler(this.strlistPrsnGardani_KeyDown);
				if (_txtFGrp != null) {
					_txtFGrp.KeyDown -= obj1;
				}
				_txtFGrp = value;
				if (_txtFGrp != null) {
					_txtFGrp.KeyDown += obj1;
				}
			}
		}
		private System.Windows.Forms.Label _txtFGrp;

		internal virtual Component_Library.DataGridRowSelectedColumnControl colCodeM {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _colCodeM;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_colCodeM = value;
			}
		}
		private Component_Library.DataGridRowSelectedColumnControl _colCodeM;

		internal virtual Component_Library.DataGridRowSelectedColumnControl colNameM {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _colNameM;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_colNameM = value;
			}
		}
		private Component_Library.DataGridRowSelectedColumnControl _colNameM;

		internal virtual Component_Library.DataGridRowSelectedColumnControl colRow {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _colRow;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_colRow = value;
			}
		}
		private Component_Library.DataGridRowSelectedColumnControl _colRow;

		internal virtual Component_Library.DataGridRowSelectedColumnControl colBedM {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _colBedM;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_colBedM = value;
			}
		}
		private Component_Library.DataGridRowSelectedColumnControl _colBedM;

		internal virtual Component_Library.DataGridRowSelectedColumnControl colBesM {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _colBesM;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_colBesM = value;
			}
		}
		private Component_Library.DataGridRowSelectedColumnControl _colBesM;

		internal virtual Component_Library.DataGridRowSelectedColumnControl colMandeM {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _colMandeM;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_colMandeM = value;
			}
		}
		private Component_Library.DataGridRowSelectedColumnControl _colMandeM;

		internal virtual Component_Library.DataGridRowSelectedColumnControl colTash {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _colTash;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_colTash = value;
			}
		}
		private Component_Library.DataGridRowSelectedColumnControl _colTash;

		internal virtual System.Windows.Forms.GroupBox pnlKala {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _pnlKala;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_pnlKala = value;
			}
		}
		private System.Windows.Forms.GroupBox _pnlKala;

		internal virtual System.Windows.Forms.Label txtMande {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _txtMande;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_txtMande = value;
			}
		}
		private System.Windows.Forms.Label _txtMande;

		internal virtual System.Windows.Forms.Label Label2 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _Label2;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_Label2 = value;
			}
		}
		private System.Windows.Forms.Label _Label2;

		internal virtual Component_Library.MaskButton btnOKPrsn {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _btnOKPrsn;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				EventHandler obj1;
				obj1 = new EventHandler(this.btnOKPrsn_Click);
				if (_btnOKPrsn != null) {
					_btnOKPrsn.Click -= obj1;
				}
				_btnOKPrsn = value;
				if (_btnOKPrsn != null) {
					_btnOKPrsn.Click += obj1;
				}
			}
		}
		private Component_Library.MaskButton _btnOKPrsn;

		internal virtual System.Windows.Forms.Label Label1 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _Label1;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_Label1 = value;
			}
		}
		private System.Windows.Forms.Label _Label1;

		internal virtual Component_Library.MaskButton btnSearch {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _btnSearch;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				EventHandler obj1;
				obj1 = new EventHandler(this.btnSearch_Click);
				if (_btnSearch != null) {
					_btnSearch.Click -= obj1;
				}
				_btnSearch = value;
				if (_btnSearch != null) {
					_btnSearch.Click += obj1;
				}
			}
		}
		private Component_Library.MaskButton _btnSearch;

		internal virtual System.Windows.Forms.CheckBox chkInText {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _chkInText;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				EventHandler obj1;
				obj1 = new EventHandler(this.chkInText_CheckedChanged);
				if (_chkInText != null) {
					_chkInText.CheckedChanged -= obj1;
				}
				_chkInText = value;
				if (_chkInText != null) {
					_chkInText.CheckedChanged += obj1;
				}
			}
		}
		private System.Windows.Forms.CheckBox _chkInText;

		internal virtual Component_Library.MaskTextBox txtSearch {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _txtSearch;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				EventHandler obj1;
				obj1 = new EventHandler(this.txtSearch_TextChanged);
				if (_txtSearch != null) {
					_txtSearch.TextChanged -= obj1;
				}
				_txtSearch = value;
				if (_txtSearch != null) {
					_txtSearch.TextChanged += obj1;
				}
			}
		}
		private Component_Library.MaskTextBox _txtSearch;

		internal virtual System.Windows.Forms.Label lblSearch {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _lblSearch;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				_lblSearch = value;
			}
		}
		private System.Windows.Forms.Label _lblSearch;

		private dlgAccMenuCode PopupMenuGrp1 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _PopupMenuGrp1;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				dlgAccMenuCode.ClosedEventHandler obj1;
				obj1 = new dlgAccMenuCode.ClosedEventHandler(this.PopupMenuGrp1_Closed);
				if (_PopupMenuGrp1 != null) {
					_PopupMenuGrp1.Closed -= obj1;
				}
				_PopupMenuGrp1 = value;
				if (_PopupMenuGrp1 != null) {
					_PopupMenuGrp1.Closed += obj1;
				}
			}
		}
		private dlgAccMenuCode _PopupMenuGrp1;

		private dlgAccMenuCode PopupMenuGrp2 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get {
				return _PopupMenuGrp2;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set {
				dlgAccMenuCode.ClosedEventHandler obj1;
				obj1 = new dlgAccMenuCode.ClosedEventHandler(this.PopupMenuGrp2_Closed);
				if (_PopupMenuGrp2 != null) {
					_PopupMenuGrp2.Closed -= obj1;
				}
				_PopupMenuGrp2 = value;
				if (_PopupMenuGrp2 != null) {
					_PopupMenuGrp2.Closed += obj1;
				}
			}
		}
		private dlgAccMenuCode _PopupMenuGrp2;
	}
}
