using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using Component_Library;
namespace الماس
{
	[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public partial class sysMain : System.Windows.Forms.Form
	{

		//Form overrides dispose to clean up the component list.
		[DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			try {
				if (disposing && components != null) {
					components.Dispose();
				}
			}
			finally {
				base.Dispose(disposing);
			}
		}

		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.Timer Timer1;
		internal System.Windows.Forms.Timer Timer2;
		internal System.Windows.Forms.ToolTip ToolTip1;
		internal System.Windows.Forms.PictureBox PictureBox1;
		internal System.Windows.Forms.Splitter Splitter1;
		internal System.Windows.Forms.Panel pnlColsed;
		internal System.Windows.Forms.PictureBox PictureBox2;
		internal System.Windows.Forms.Panel pnlOpend;
		internal System.Windows.Forms.StatusStrip StatusStrip1;
		internal TreeViewControl TreeView;
		internal System.Windows.Forms.ImageList ImgTreeView;
		internal System.Data.DataView dvMenu;
		internal System.Windows.Forms.MenuStrip MenuStrip1;
		internal System.Windows.Forms.ToolStrip ToolStrip1;
		internal System.Windows.Forms.ToolStripButton btnClose;
		internal System.Windows.Forms.ToolStripSeparator ToolStripSeparator1;
		internal System.Windows.Forms.ToolStripButton btnPrint;
		internal System.Windows.Forms.ToolStripButton btnRefresh;
		internal System.Windows.Forms.ToolStripSplitButton btnPrint2;
		internal System.Windows.Forms.ToolStripSplitButton btnPrint3;
		internal System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel1;
		internal System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel2;
		internal System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel3;
		internal System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel4;
		internal System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel5;
		internal System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel6;
		internal System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel7;
		internal System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel8;
		internal System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel9;
		internal System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel10;
		internal System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel12;
		internal System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel13;
		internal System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel16;
		internal System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel14;
		internal System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabelِDate;
		internal System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel15;
		internal System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabeltime;
		internal System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel11;
		internal System.Windows.Forms.ToolStripProgressBar ToolStripProgressBar1;
		internal System.Windows.Forms.ToolStripSeparator toolStripSeparator;
		internal System.Windows.Forms.ToolStripButton tsb0;
		internal System.Windows.Forms.ToolStripButton tsb1;
		internal System.Windows.Forms.ToolStripButton tsb2;
		internal System.Windows.Forms.ToolStripButton tsb3;
		internal System.Windows.Forms.ToolStripButton tsb4;
		internal System.Windows.Forms.ToolStripSeparator ToolStripSeparator3;
		internal System.Windows.Forms.ToolStripButton tsb5;
		internal System.Windows.Forms.ToolStripButton tsb6;
		internal System.Windows.Forms.ToolStripButton tsb7;
		internal System.Windows.Forms.ToolStripSeparator ToolStripSeparator4;
		internal System.Windows.Forms.ToolStripMenuItem فاکتورفروشToolStripMenuItem;
		internal System.Windows.Forms.ToolStripMenuItem فاکتورفروشاستانداردToolStripMenuItem;
		internal System.Windows.Forms.ToolStripMenuItem فاکتورفروشاستاندارد2ToolStripMenuItem;
		internal System.Windows.Forms.ToolStripMenuItem حوالهانبارToolStripMenuItem;
		internal System.Windows.Forms.ToolStripMenuItem فاکتور8سانتیاستانداردToolStripMenuItem;
		internal System.Windows.Forms.ToolStripMenuItem فاکتورارزیToolStripMenuItem;
		internal System.Windows.Forms.ToolStripMenuItem چاپفاکتوروحوالهToolStripMenuItem;
		internal System.Windows.Forms.PictureBox picFentedor;
		internal System.Windows.Forms.ToolStripMenuItem برگهToolStripMenuItem;
		internal System.Windows.Forms.ToolStripMenuItem برگهبانکToolStripMenuItem;
		internal System.Windows.Forms.ToolStripButton btnHelp;
		internal System.Windows.Forms.NotifyIcon NotifyIcon1;
		internal System.Windows.Forms.ContextMenuStrip ContextMenuStrip1;
		internal System.Windows.Forms.ToolStripMenuItem tmnAbout;
		internal System.Windows.Forms.ToolStripMenuItem tmnLockSystem;
		internal System.Windows.Forms.ToolStripSeparator ToolStripSeparator2;
		internal System.Windows.Forms.ToolStripMenuItem tmnExit;
		internal System.Windows.Forms.ToolStripButton btnExcel;
		internal System.Windows.Forms.Timer Timer3;
		internal System.Windows.Forms.ToolStripMenuItem A5ToolStripMenuItem1;
		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.
		//Do not modify it using the code editor.
		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(sysMain));
            this.TreeView = new TreeViewControl();
            this.ImgTreeView = new System.Windows.Forms.ImageList(this.components);
            this.dvMenu = new System.Data.DataView();
            this.pnlOpend = new System.Windows.Forms.Panel();
            this.picFentedor = new System.Windows.Forms.PictureBox();
            this.PictureBox1 = new System.Windows.Forms.PictureBox();
            this.Splitter1 = new System.Windows.Forms.Splitter();
            this.pnlColsed = new System.Windows.Forms.Panel();
            this.PictureBox2 = new System.Windows.Forms.PictureBox();
            this.StatusStrip1 = new System.Windows.Forms.StatusStrip();
            this.ToolStripStatusLabel1 = new System.Windows.Forms.ToolStripStatusLabel();
            this.ToolStripStatusLabel2 = new System.Windows.Forms.ToolStripStatusLabel();
            this.ToolStripStatusLabel3 = new System.Windows.Forms.ToolStripStatusLabel();
            this.ToolStripStatusLabel4 = new System.Windows.Forms.ToolStripStatusLabel();
            this.ToolStripStatusLabel5 = new System.Windows.Forms.ToolStripStatusLabel();
            this.ToolStripStatusLabel6 = new System.Windows.Forms.ToolStripStatusLabel();
            this.ToolStripStatusLabel7 = new System.Windows.Forms.ToolStripStatusLabel();
            this.ToolStripStatusLabel8 = new System.Windows.Forms.ToolStripStatusLabel();
            this.ToolStripStatusLabel9 = new System.Windows.Forms.ToolStripStatusLabel();
            this.ToolStripStatusLabel10 = new System.Windows.Forms.ToolStripStatusLabel();
            this.ToolStripStatusLabel12 = new System.Windows.Forms.ToolStripStatusLabel();
            this.ToolStripStatusLabel13 = new System.Windows.Forms.ToolStripStatusLabel();
            this.ToolStripStatusLabel16 = new System.Windows.Forms.ToolStripStatusLabel();
            this.ToolStripStatusLabel14 = new System.Windows.Forms.ToolStripStatusLabel();
            this.ToolStripStatusLabelِDate = new System.Windows.Forms.ToolStripStatusLabel();
            this.ToolStripStatusLabel15 = new System.Windows.Forms.ToolStripStatusLabel();
            this.ToolStripStatusLabeltime = new System.Windows.Forms.ToolStripStatusLabel();
            this.ToolStripStatusLabel11 = new System.Windows.Forms.ToolStripStatusLabel();
            this.ToolStripProgressBar1 = new System.Windows.Forms.ToolStripProgressBar();
            this.Timer1 = new System.Windows.Forms.Timer(this.components);
            this.Timer2 = new System.Windows.Forms.Timer(this.components);
            this.ToolStrip1 = new System.Windows.Forms.ToolStrip();
            this.btnClose = new System.Windows.Forms.ToolStripButton();
            this.ToolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            this.btnPrint = new System.Windows.Forms.ToolStripButton();
            this.btnRefresh = new System.Windows.Forms.ToolStripButton();
            this.btnPrint2 = new System.Windows.Forms.ToolStripSplitButton();
            this.فاکتورفروشToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.فاکتورفروشاستانداردToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.فاکتورفروشاستاندارد2ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.حوالهانبارToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.فاکتور8سانتیاستانداردToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.فاکتورارزیToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.چاپفاکتوروحوالهToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.btnPrint3 = new System.Windows.Forms.ToolStripSplitButton();
            this.برگهToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.برگهبانکToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.btnExcel = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator = new System.Windows.Forms.ToolStripSeparator();
            this.tsb0 = new System.Windows.Forms.ToolStripButton();
            this.tsb1 = new System.Windows.Forms.ToolStripButton();
            this.tsb2 = new System.Windows.Forms.ToolStripButton();
            this.tsb3 = new System.Windows.Forms.ToolStripButton();
            this.tsb4 = new System.Windows.Forms.ToolStripButton();
            this.ToolStripSeparator3 = new System.Windows.Forms.ToolStripSeparator();
            this.tsb5 = new System.Windows.Forms.ToolStripButton();
            this.tsb6 = new System.Windows.Forms.ToolStripButton();
            this.tsb7 = new System.Windows.Forms.ToolStripButton();
            this.ToolStripSeparator4 = new System.Windows.Forms.ToolStripSeparator();
            this.btnHelp = new System.Windows.Forms.ToolStripButton();
            this.MenuStrip1 = new System.Windows.Forms.MenuStrip();
            this.ToolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.NotifyIcon1 = new System.Windows.Forms.NotifyIcon(this.components);
            this.ContextMenuStrip1 = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.tmnAbout = new System.Windows.Forms.ToolStripMenuItem();
            this.tmnLockSystem = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripSeparator2 = new System.Windows.Forms.ToolStripSeparator();
            this.tmnExit = new System.Windows.Forms.ToolStripMenuItem();
            this.Timer3 = new System.Windows.Forms.Timer(this.components);
            this.A5ToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            ((System.ComponentModel.ISupportInitialize)this.dvMenu).BeginInit();
            this.pnlOpend.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.picFentedor).BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.PictureBox1).BeginInit();
            this.pnlColsed.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.PictureBox2).BeginInit();
            this.StatusStrip1.SuspendLayout();
            this.ToolStrip1.SuspendLayout();
            this.ContextMenuStrip1.SuspendLayout();
            this.SuspendLayout();
            //
            //TreeView
            //
            this.TreeView.Anchor = (AnchorStyles)((int)AnchorStyles.Top | (int)AnchorStyles.Bottom | (int)AnchorStyles.Left | (int)AnchorStyles.Right);
            this.TreeView.CheckedParentsChild = false;
            this.TreeView.ImageIndex = 0;
            this.TreeView.ImageList = this.ImgTreeView;
            this.TreeView.Indent = 27;
            this.TreeView.ItemHeight = 24;
            this.TreeView.Location = new System.Drawing.Point(8, 0);
            this.TreeView.Mirrored = true;
            this.TreeView.Name = "TreeView";
            this.TreeView.ReadOnly = false;
            this.TreeView.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.TreeView.SelectedImageIndex = 1;
            this.TreeView.Size = new System.Drawing.Size(240, 381);
            this.TreeView.TabIndex = 14;
            //
            //ImgTreeView
            //
            this.ImgTreeView.ImageStream = ((System.Windows.Forms.ImageListStreamer)resources.GetObject("ImgTreeView.ImageStream"));
            this.ImgTreeView.TransparentColor = Color.Transparent;
            this.ImgTreeView.Images.SetKeyName(0, "");
            this.ImgTreeView.Images.SetKeyName(1, "");
            this.ImgTreeView.Images.SetKeyName(2, "");
            this.ImgTreeView.Images.SetKeyName(3, "");
            this.ImgTreeView.Images.SetKeyName(4, "");
            //
            //pnlOpend
            //
            this.pnlOpend.BackColor = Color.White;
            this.pnlOpend.Controls.Add(this.picFentedor);
            this.pnlOpend.Controls.Add(this.PictureBox1);
            this.pnlOpend.Controls.Add(this.TreeView);
            this.pnlOpend.Dock = System.Windows.Forms.DockStyle.Right;
            this.pnlOpend.Font = new System.Drawing.Font("B Nazanin", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Conversions.ToByte("178"));
            this.pnlOpend.Location = new System.Drawing.Point(610, 49);
            this.pnlOpend.Name = "pnlOpend";
            this.pnlOpend.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.pnlOpend.Size = new System.Drawing.Size(248, 582);
            this.pnlOpend.TabIndex = 15;
            //
            //picFentedor
            //
            this.picFentedor.Cursor = Cursors.Hand;
            this.picFentedor.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.picFentedor.ErrorImage = null;
            this.picFentedor.Image = (System.Drawing.Image)resources.GetObject("picFentedor.Image");
            this.picFentedor.Location = new System.Drawing.Point(8, 383);
            this.picFentedor.Name = "picFentedor";
            this.picFentedor.Size = new System.Drawing.Size(240, 199);
            this.picFentedor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.picFentedor.TabIndex = 28;
            this.picFentedor.TabStop = false;
            this.ToolTip1.SetToolTip(this.picFentedor, "مشاهده سایت نرم افزار الماس");
            //
            //PictureBox1
            //
            this.PictureBox1.Cursor = Cursors.Hand;
            this.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left;
            this.PictureBox1.Image = (System.Drawing.Image)resources.GetObject("PictureBox1.Image");
            this.PictureBox1.Location = new System.Drawing.Point(0, 0);
            this.PictureBox1.Name = "PictureBox1";
            this.PictureBox1.Size = new System.Drawing.Size(8, 582);
            this.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage;
            this.PictureBox1.TabIndex = 27;
            this.PictureBox1.TabStop = false;
            //
            //Splitter1
            //
            this.Splitter1.Dock = System.Windows.Forms.DockStyle.Right;
            this.Splitter1.Font = new System.Drawing.Font("B Nazanin", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Conversions.ToByte("178"));
            this.Splitter1.Location = new System.Drawing.Point(607, 49);
            this.Splitter1.Name = "Splitter1";
            this.Splitter1.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.Splitter1.Size = new System.Drawing.Size(3, 582);
            this.Splitter1.TabIndex = 23;
            this.Splitter1.TabStop = false;
            //
            //pnlColsed
            //
            this.pnlColsed.BackColor = Color.White;
            this.pnlColsed.Controls.Add(this.PictureBox2);
            this.pnlColsed.Dock = System.Windows.Forms.DockStyle.Right;
            this.pnlColsed.Font = new System.Drawing.Font("B Nazanin", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Conversions.ToByte("178"));
            this.pnlColsed.Location = new System.Drawing.Point(599, 49);
            this.pnlColsed.Name = "pnlColsed";
            this.pnlColsed.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.pnlColsed.Size = new System.Drawing.Size(8, 582);
            this.pnlColsed.TabIndex = 25;
            this.pnlColsed.Visible = false;
            //
            //PictureBox2
            //
            this.PictureBox2.Cursor = Cursors.Hand;
            this.PictureBox2.Dock = System.Windows.Forms.DockStyle.Left;
            this.PictureBox2.Image = (System.Drawing.Image)resources.GetObject("PictureBox2.Image");
            this.PictureBox2.Location = new System.Drawing.Point(0, 0);
            this.PictureBox2.Name = "PictureBox2";
            this.PictureBox2.Size = new System.Drawing.Size(8, 582);
            this.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage;
            this.PictureBox2.TabIndex = 26;
            this.PictureBox2.TabStop = false;
            //
            //StatusStrip1
            //
            this.StatusStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { this.ToolStripStatusLabel1, this.ToolStripStatusLabel2, this.ToolStripStatusLabel3, this.ToolStripStatusLabel4, this.ToolStripStatusLabel5, this.ToolStripStatusLabel6, this.ToolStripStatusLabel7, this.ToolStripStatusLabel8, this.ToolStripStatusLabel9, this.ToolStripStatusLabel10, this.ToolStripStatusLabel12, this.ToolStripStatusLabel13, this.ToolStripStatusLabel16, this.ToolStripStatusLabel14, this.ToolStripStatusLabelِDate, this.ToolStripStatusLabel15, this.ToolStripStatusLabeltime, this.ToolStripStatusLabel11, this.ToolStripProgressBar1 });
            this.StatusStrip1.Location = new System.Drawing.Point(0, 631);
            this.StatusStrip1.Name = "StatusStrip1";
            this.StatusStrip1.Size = new System.Drawing.Size(858, 22);
            this.StatusStrip1.TabIndex = 27;
            this.StatusStrip1.Text = "StatusStrip1";
            //
            //ToolStripStatusLabel1
            //
            this.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1";
            this.ToolStripStatusLabel1.Size = new System.Drawing.Size(25, 17);
            this.ToolStripStatusLabel1.Text = "کد:";
            //
            //ToolStripStatusLabel2
            //
            this.ToolStripStatusLabel2.ForeColor = ColorTranslator.FromHtml("#C00000");
            this.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2";
            this.ToolStripStatusLabel2.Size = new System.Drawing.Size(25, 17);
            this.ToolStripStatusLabel2.Text = "1001";
            //
            //ToolStripStatusLabel3
            //
            this.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3";
            this.ToolStripStatusLabel3.Size = new System.Drawing.Size(25, 17);
            this.ToolStripStatusLabel3.Text = "نام:";
            //
            //ToolStripStatusLabel4
            //
            this.ToolStripStatusLabel4.ForeColor = ColorTranslator.FromHtml("#C00000");
            this.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4";
            this.ToolStripStatusLabel4.Size = new System.Drawing.Size(25, 17);
            this.ToolStripStatusLabel4.Text = " علی";
            //
            //ToolStripStatusLabel5
            //
            this.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5";
            this.ToolStripStatusLabel5.Size = new System.Drawing.Size(25, 17);
            this.ToolStripStatusLabel5.Text = " سمت : ";
            //
            //ToolStripStatusLabel6
            //
            this.ToolStripStatusLabel6.ForeColor = ColorTranslator.FromHtml("#C00000");
            this.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6";
            this.ToolStripStatusLabel6.Size = new System.Drawing.Size(25, 17);
            this.ToolStripStatusLabel6.Text = "مدیر";
            //
            //ToolStripStatusLabel7
            //
            this.ToolStripStatusLabel7.ActiveLinkColor = Color.FromArgb(0, 0, 0, 0);
            this.ToolStripStatusLabel7.Name = "ToolStripStatusLabel7";
            this.ToolStripStatusLabel7.Size = new System.Drawing.Size(25, 17);
            this.ToolStripStatusLabel7.Text = "واحد : ";
            //
            //ToolStripStatusLabel8
            //
            this.ToolStripStatusLabel8.ForeColor = ColorTranslator.FromHtml("#C00000");
            this.ToolStripStatusLabel8.Name = "ToolStripStatusLabel8";
            this.ToolStripStatusLabel8.Size = new System.Drawing.Size(25, 17);
            this.ToolStripStatusLabel8.Text = "سیستم";
            //
            //ToolStripStatusLabel9
            //
            this.ToolStripStatusLabel9.Name = "ToolStripStatusLabel9";
            this.ToolStripStatusLabel9.Size = new System.Drawing.Size(25, 17);
            this.ToolStripStatusLabel9.Text = "دسترسی:";
            //
            //ToolStripStatusLabel10
            //
            this.ToolStripStatusLabel10.ForeColor = ColorTranslator.FromHtml("#C00000");
            this.ToolStripStatusLabel10.Name = "ToolStripStatusLabel10";
            this.ToolStripStatusLabel10.Size = new System.Drawing.Size(25, 17);
            this.ToolStripStatusLabel10.Text = "کامل";
            //
            //ToolStripStatusLabel12
            //
            this.ToolStripStatusLabel12.Name = "ToolStripStatusLabel12";
            this.ToolStripStatusLabel12.Size = new System.Drawing.Size(0, 17);
            //
            //ToolStripStatusLabel13
            //
            this.ToolStripStatusLabel13.ForeColor = ColorTranslator.FromHtml("#C00000");
            this.ToolStripStatusLabel13.Name = "ToolStripStatusLabel13";
            this.ToolStripStatusLabel13.Size = new System.Drawing.Size(0, 17);
            //
            //ToolStripStatusLabel16
            //
            this.ToolStripStatusLabel16.AutoSize = false;
            this.ToolStripStatusLabel16.Name = "ToolStripStatusLabel16";
            this.ToolStripStatusLabel16.Size = new System.Drawing.Size(200, 17);
            //
            //ToolStripStatusLabel14
            //
            this.ToolStripStatusLabel14.Name = "ToolStripStatusLabel14";
            this.ToolStripStatusLabel14.Size = new System.Drawing.Size(34, 17);
            this.ToolStripStatusLabel14.Text = "تاریخ :";
            //
            //ToolStripStatusLabelِDate
            //
            this.ToolStripStatusLabelِDate.ForeColor = ColorTranslator.FromHtml("#0000C0");
            this.ToolStripStatusLabelِDate.Name = "ToolStripStatusLabelِDate";
            this.ToolStripStatusLabelِDate.Size = new System.Drawing.Size(12, 17);
            this.ToolStripStatusLabelِDate.Text = "-";
            //
            //ToolStripStatusLabel15
            //
            this.ToolStripStatusLabel15.Name = "ToolStripStatusLabel15";
            this.ToolStripStatusLabel15.Size = new System.Drawing.Size(41, 17);
            this.ToolStripStatusLabel15.Text = "ساعت :";
            //
            //ToolStripStatusLabeltime
            //
            this.ToolStripStatusLabeltime.ForeColor = ColorTranslator.FromHtml("#0000C0");
            this.ToolStripStatusLabeltime.Name = "ToolStripStatusLabeltime";
            this.ToolStripStatusLabeltime.Size = new System.Drawing.Size(30, 17);
            this.ToolStripStatusLabeltime.Text = "-------";
            //
            //ToolStripStatusLabel11
            //
            this.ToolStripStatusLabel11.AutoSize = false;
            this.ToolStripStatusLabel11.Name = "ToolStripStatusLabel11";
            this.ToolStripStatusLabel11.Size = new System.Drawing.Size(40, 17);
            //
            //ToolStripProgressBar1
            //
            this.ToolStripProgressBar1.BackColor = SystemColors.ActiveCaption;
            this.ToolStripProgressBar1.ForeColor = Color.DodgerBlue;
            this.ToolStripProgressBar1.MarqueeAnimationSpeed = 120;
            this.ToolStripProgressBar1.Maximum = 120;
            this.ToolStripProgressBar1.Name = "ToolStripProgressBar1";
            this.ToolStripProgressBar1.Size = new System.Drawing.Size(120, 16);
            this.ToolStripProgressBar1.Visible = false;
            //
            //Timer1
            //
            this.Timer1.Interval = 1000;
            //
            //Timer2
            //
            this.Timer2.Interval = 50;
            //
            //ToolStrip1
            //
            this.ToolStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { this.btnClose, this.ToolStripSeparator1, this.btnPrint, this.btnRefresh, this.btnPrint2, this.btnPrint3, this.btnExcel, this.toolStripSeparator, this.tsb0, this.tsb1, this.tsb2, this.tsb3, this.tsb4, this.ToolStripSeparator3, this.tsb5, this.tsb6, this.tsb7, this.ToolStripSeparator4, this.btnHelp });
            this.ToolStrip1.Location = new System.Drawing.Point(0, 24);
            this.ToolStrip1.Name = "ToolStrip1";
            this.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.ToolStrip1.Size = new System.Drawing.Size(858, 25);
            this.ToolStrip1.TabIndex = 32;
            this.ToolStrip1.Text = "ToolStrip1";
            //
            //btnClose
            //
            this.btnClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnClose.Image = (System.Drawing.Image)resources.GetObject("btnClose.Image");
            this.btnClose.ImageTransparentColor = Color.Magenta;
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new System.Drawing.Size(23, 22);
            this.btnClose.Text = "بازگشت";
            //
            //ToolStripSeparator1
            //
            this.ToolStripSeparator1.Name = "ToolStripSeparator1";
            this.ToolStripSeparator1.Size = new System.Drawing.Size(6, 25);
            //
            //btnPrint
            //
            this.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnPrint.Enabled = false;
            this.btnPrint.Image = (System.Drawing.Image)resources.GetObject("btnPrint.Image");
            this.btnPrint.ImageTransparentColor = Color.Magenta;
            this.btnPrint.Name = "btnPrint";
            this.btnPrint.Size = new System.Drawing.Size(23, 22);
            this.btnPrint.Text = "چاپ";
            //
            //btnRefresh
            //
            this.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnRefresh.Enabled = false;
            this.btnRefresh.Image = (System.Drawing.Image)resources.GetObject("btnRefresh.Image");
            this.btnRefresh.ImageTransparentColor = Color.Magenta;
            this.btnRefresh.Name = "btnRefresh";
            this.btnRefresh.Size = new System.Drawing.Size(23, 22);
            this.btnRefresh.Text = "بروز رسانی";
            //
            //btnPrint2
            //
            this.btnPrint2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnPrint2.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] { this.فاکتورفروشToolStripMenuItem, this.فاکتورفروشاستانداردToolStripMenuItem, this.فاکتورفروشاستاندارد2ToolStripMenuItem, this.حوالهانبارToolStripMenuItem, this.فاکتور8سانتیاستانداردToolStripMenuItem, this.فاکتورارزیToolStripMenuItem, this.چاپفاکتوروحوالهToolStripMenuItem, this.A5ToolStripMenuItem1 });
            this.btnPrint2.Enabled = false;
            this.btnPrint2.Image = (System.Drawing.Image)resources.GetObject("btnPrint2.Image");
            this.btnPrint2.ImageTransparentColor = Color.Magenta;
            this.btnPrint2.Name = "btnPrint2";
            this.btnPrint2.Size = new System.Drawing.Size(32, 22);
            this.btnPrint2.Text = "فاکتور";
            this.btnPrint2.Visible = false;
            //
            //فاکتورفروشToolStripMenuItem
            //
            this.فاکتورفروشToolStripMenuItem.Name = "فاکتورفروشToolStripMenuItem";
            this.فاکتورفروشToolStripMenuItem.Size = new System.Drawing.Size(189, 22);
            this.فاکتورفروشToolStripMenuItem.Text = "فاکتور فروش";
            //
            //فاکتورفروشاستانداردToolStripMenuItem
            //
            this.فاکتورفروشاستانداردToolStripMenuItem.Name = "فاکتورفروشاستانداردToolStripMenuItem";
            this.فاکتورفروشاستانداردToolStripMenuItem.Size = new System.Drawing.Size(189, 22);
            this.فاکتورفروشاستانداردToolStripMenuItem.Text = "فاکتور فروش استاندارد";
            //
            //فاکتورفروشاستاندارد2ToolStripMenuItem
            //
            this.فاکتورفروشاستاندارد2ToolStripMenuItem.Name = "فاکتورفروشاستاندارد2ToolStripMenuItem";
            this.فاکتورفروشاستاندارد2ToolStripMenuItem.Size = new System.Drawing.Size(189, 22);
            this.فاکتورفروشاستاندارد2ToolStripMenuItem.Text = "فاکتور فروش استاندارد 2";
            //
            //حوالهانبارToolStripMenuItem
            //
            this.حوالهانبارToolStripMenuItem.Name = "حوالهانبارToolStripMenuItem";
            this.حوالهانبارToolStripMenuItem.Size = new System.Drawing.Size(189, 22);
            this.حوالهانبارToolStripMenuItem.Text = "حواله انبار";
            //
            //فاکتور8سانتیاستانداردToolStripMenuItem
            //
            this.فاکتور8سانتیاستانداردToolStripMenuItem.Name = "فاکتور8سانتیاستانداردToolStripMenuItem";
            this.فاکتور8سانتیاستانداردToolStripMenuItem.Size = new System.Drawing.Size(189, 22);
            this.فاکتور8سانتیاستانداردToolStripMenuItem.Text = "فاکتور 8 سانتی استاندارد";
            //
            //فاکتورارزیToolStripMenuItem
            //
            this.فاکتورارزیToolStripMenuItem.Name = "فاکتورارزیToolStripMenuItem";
            this.فاکتورارزیToolStripMenuItem.Size = new System.Drawing.Size(189, 22);
            this.فاکتورارزیToolStripMenuItem.Text = "فاکتور ارزی";
            //
            //چاپفاکتوروحوالهToolStripMenuItem
            //
            this.چاپفاکتوروحوالهToolStripMenuItem.Name = "چاپفاکتوروحوالهToolStripMenuItem";
            this.چاپفاکتوروحوالهToolStripMenuItem.Size = new System.Drawing.Size(189, 22);
            this.چاپفاکتوروحوالهToolStripMenuItem.Text = "چاپ فاکتور و حواله";
            //
            //btnPrint3
            //
            this.btnPrint3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnPrint3.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] { this.برگهToolStripMenuItem, this.برگهبانکToolStripMenuItem });
            this.btnPrint3.Enabled = false;
            this.btnPrint3.Image = (System.Drawing.Image)resources.GetObject("btnPrint3.Image");
            this.btnPrint3.ImageTransparentColor = Color.Magenta;
            this.btnPrint3.Name = "btnPrint3";
            this.btnPrint3.Size = new System.Drawing.Size(32, 22);
            this.btnPrint3.Text = "فاکتور";
            this.btnPrint3.Visible = false;
            //
            //برگهToolStripMenuItem
            //
            this.برگهToolStripMenuItem.Name = "برگهToolStripMenuItem";
            this.برگهToolStripMenuItem.Size = new System.Drawing.Size(196, 22);
            this.برگهToolStripMenuItem.Text = "چاپ برگه تسویه حساب";
            //
            //برگهبانکToolStripMenuItem
            //
            this.برگهبانکToolStripMenuItem.Name = "برگهبانکToolStripMenuItem";
            this.برگهبانکToolStripMenuItem.Size = new System.Drawing.Size(196, 22);
            this.برگهبانکToolStripMenuItem.Text = "چاپ برگه تسویه بانکی";
            //
            //btnExcel
            //
            this.btnExcel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnExcel.Image = (System.Drawing.Image)resources.GetObject("btnExcel.Image");
            this.btnExcel.ImageTransparentColor = Color.Magenta;
            this.btnExcel.Name = "btnExcel";
            this.btnExcel.Size = new System.Drawing.Size(23, 22);
            this.btnExcel.Text = "انتقال به اكسل";
            this.btnExcel.Visible = false;
            //
            //toolStripSeparator
            //
            this.toolStripSeparator.Name = "toolStripSeparator";
            this.toolStripSeparator.Size = new System.Drawing.Size(6, 25);
            //
            //tsb0
            //
            this.tsb0.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tsb0.Image = (System.Drawing.Image)resources.GetObject("tsb0.Image");
            this.tsb0.ImageTransparentColor = Color.Magenta;
            this.tsb0.Name = "tsb0";
            this.tsb0.Size = new System.Drawing.Size(23, 22);
            this.tsb0.Text = "انتقال به اكسل";
            //
            //tsb1
            //
            this.tsb1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tsb1.Image = (System.Drawing.Image)resources.GetObject("tsb1.Image");
            this.tsb1.ImageTransparentColor = Color.Magenta;
            this.tsb1.Name = "tsb1";
            this.tsb1.Size = new System.Drawing.Size(23, 22);
            this.tsb1.Text = "ویرایش";
            //
            //tsb2
            //
            this.tsb2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tsb2.Image = (System.Drawing.Image)resources.GetObject("tsb2.Image");
            this.tsb2.ImageTransparentColor = Color.Magenta;
            this.tsb2.Name = "tsb2";
            this.tsb2.Size = new System.Drawing.Size(23, 22);
            this.tsb2.Text = "ذخیره";
            //
            //tsb3
            //
            this.tsb3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tsb3.Image = (System.Drawing.Image)resources.GetObject("tsb3.Image");
            this.tsb3.ImageTransparentColor = Color.Magenta;
            this.tsb3.Name = "tsb3";
            this.tsb3.Size = new System.Drawing.Size(23, 22);
            this.tsb3.Text = "حذف ";
            //
            //tsb4
            //
            this.tsb4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tsb4.Image = (System.Drawing.Image)resources.GetObject("tsb4.Image");
            this.tsb4.ImageTransparentColor = Color.Magenta;
            this.tsb4.Name = "tsb4";
            this.tsb4.Size = new System.Drawing.Size(23, 22);
            this.tsb4.Text = "ابطال ";
            //
            //ToolStripSeparator3
            //
            this.ToolStripSeparator3.Name = "ToolStripSeparator3";
            this.ToolStripSeparator3.Size = new System.Drawing.Size(6, 25);
            //
            //tsb5
            //
            this.tsb5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tsb5.Image = (System.Drawing.Image)resources.GetObject("tsb5.Image");
            this.tsb5.ImageTransparentColor = Color.Magenta;
            this.tsb5.Name = "tsb5";
            this.tsb5.Size = new System.Drawing.Size(23, 22);
            this.tsb5.Text = "انتقال به اكسل";
            //
            //tsb6
            //
            this.tsb6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tsb6.Image = (System.Drawing.Image)resources.GetObject("tsb6.Image");
            this.tsb6.ImageTransparentColor = Color.Magenta;
            this.tsb6.Name = "tsb6";
            this.tsb6.Size = new System.Drawing.Size(23, 22);
            this.tsb6.Text = "ویرایش";
            //
            //tsb7
            //
            this.tsb7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tsb7.Image = (System.Drawing.Image)resources.GetObject("tsb7.Image");
            this.tsb7.ImageTransparentColor = Color.Magenta;
            this.tsb7.Name = "tsb7";
            this.tsb7.Size = new System.Drawing.Size(23, 22);
            this.tsb7.Text = "ذخیره";
            //
            //ToolStripSeparator4
            //
            this.ToolStripSeparator4.Name = "ToolStripSeparator4";
            this.ToolStripSeparator4.Size = new System.Drawing.Size(6, 25);
            //
            //btnHelp
            //
            this.btnHelp.Image = (System.Drawing.Image)resources.GetObject("btnHelp.Image");
            this.btnHelp.ImageTransparentColor = Color.Magenta;
            this.btnHelp.Name = "btnHelp";
            this.btnHelp.Size = new System.Drawing.Size(125, 22);
            this.btnHelp.Text = "راهنمای الماس وب";
            //
            //MenuStrip1
            //
            this.MenuStrip1.Font = new System.Drawing.Font("BMitra", 12f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, Conversions.ToByte("178"));
            this.MenuStrip1.Location = new System.Drawing.Point(0, 0);
            this.MenuStrip1.Name = "MenuStrip1";
            this.MenuStrip1.Size = new System.Drawing.Size(858, 24);
            this.MenuStrip1.TabIndex = 30;
            this.MenuStrip1.Text = "MenuStrip1";
            //
            //NotifyIcon1
            //
            this.NotifyIcon1.ContextMenuStrip = this.ContextMenuStrip1;
            this.NotifyIcon1.Visible = true;
            //
            //ContextMenuStrip1
            //
            this.ContextMenuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { this.tmnAbout, this.tmnLockSystem, this.ToolStripSeparator2, this.tmnExit });
            this.ContextMenuStrip1.Name = "ContextMenuStrip1";
            this.ContextMenuStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.ContextMenuStrip1.Size = new System.Drawing.Size(166, 76);
            //
            //tmnAbout
            //
            this.tmnAbout.Name = "tmnAbout";
            this.tmnAbout.Size = new System.Drawing.Size(165, 22);
            this.tmnAbout.Text = "در باره نرم افزار الماس";
            //
            //tmnLockSystem
            //
            this.tmnLockSystem.Name = "tmnLockSystem";
            this.tmnLockSystem.Size = new System.Drawing.Size(165, 22);
            this.tmnLockSystem.Text = "ایجاد کلید موقت سیستم";
            //
            //ToolStripSeparator2
            //
            this.ToolStripSeparator2.Name = "ToolStripSeparator2";
            this.ToolStripSeparator2.Size = new System.Drawing.Size(162, 6);
            //
            //tmnExit
            //
            this.tmnExit.Name = "tmnExit";
            this.tmnExit.Size = new System.Drawing.Size(165, 22);
            this.tmnExit.Text = "خروج از سیستم";
            //
            //Timer3
            //
            this.Timer3.Enabled = true;
            this.Timer3.Interval = 30000;
            //
            //A5ToolStripMenuItem1
            //
            this.A5ToolStripMenuItem1.Name = "A5ToolStripMenuItem1";
            this.A5ToolStripMenuItem1.Size = new System.Drawing.Size(189, 22);
            this.A5ToolStripMenuItem1.Text = "فاکتور 5 سانتی استاندارد";
            //
            //sysMain
            //
            this.AutoScaleBaseSize = new System.Drawing.Size(7, 21);
            this.BackColor = SystemColors.Control;
            this.ClientSize = new System.Drawing.Size(858, 653);
            this.Controls.Add(this.pnlColsed);
            this.Controls.Add(this.Splitter1);
            this.Controls.Add(this.pnlOpend);
            this.Controls.Add(this.ToolStrip1);
            this.Controls.Add(this.StatusStrip1);
            this.Controls.Add(this.MenuStrip1);
            this.Font = new System.Drawing.Font("BMitra", 9.75f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, Conversions.ToByte("178"));
            this.IsMdiContainer = true;
            this.KeyPreview = true;
            this.MainMenuStrip = this.MenuStrip1;
            this.Name = "sysMain";
            this.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "نرم افزار الماس";
            ((System.ComponentModel.ISupportInitialize)this.dvMenu).EndInit();
            this.pnlOpend.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)this.picFentedor).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.PictureBox1).EndInit();
            this.pnlColsed.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)this.PictureBox2).EndInit();
            this.StatusStrip1.ResumeLayout(false);
            this.StatusStrip1.PerformLayout();
            this.ToolStrip1.ResumeLayout(false);
            this.ToolStrip1.PerformLayout();
            this.ContextMenuStrip1.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

		}
	}
}
