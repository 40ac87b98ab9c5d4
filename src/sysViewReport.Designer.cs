using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Data.SqlClient;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using CrystalDecisions.Windows.Forms;

namespace الماس
{
	[DesignerGenerated]
	public class sysViewReport : System.Windows.Forms.Form
	{
		[System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.NoInlining)]
		public sysViewReport(string CommandString)
		{
			
			this.KeyDown += frmViewReport_KeyDown;
			this.Load += frmViewReport_Load;
			this.CmdString = CommandString;
			this.InitializeComponent();
		}
		
		[System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.NoInlining)]
		[DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
            if (disposing && components != null)
            {
                components.Dispose();
            }
		    base.Dispose(disposing);
		}
		
		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		
		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[MethodImpl(MethodImplOptions.NoInlining)]
		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(sysViewReport));
            this.btnPrint = new System.Windows.Forms.Button();
            this.ImageList1 = new System.Windows.Forms.ImageList(this.components);
            this.btnClose = new System.Windows.Forms.Button();
            this.CrView = new CrystalDecisions.Windows.Forms.CrystalReportViewer();
            this.SuspendLayout();
            // 
            // btnPrint
            // 
            this.btnPrint.ForeColor = System.Drawing.Color.Transparent;
            this.btnPrint.ImageIndex = 0;
            this.btnPrint.ImageList = this.ImageList1;
            this.btnPrint.Location = new System.Drawing.Point(212, 2);
            this.btnPrint.Name = "btnPrint";
            this.btnPrint.Size = new System.Drawing.Size(29, 23);
            this.btnPrint.TabIndex = 4;
            // 
            // ImageList1
            // 
            this.ImageList1.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("ImageList1.ImageStream")));
            this.ImageList1.TransparentColor = System.Drawing.Color.Magenta;
            this.ImageList1.Images.SetKeyName(0, "");
            // 
            // btnClose
            // 
            this.btnClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnClose.Font = new System.Drawing.Font("B Nazanin", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(178)));
            this.btnClose.Location = new System.Drawing.Point(514, 2);
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new System.Drawing.Size(56, 23);
            this.btnClose.TabIndex = 5;
            this.btnClose.Text = " بازگشت";
            // 
            // CrView
            // 
            this.CrView.ActiveViewIndex = 0;
            this.CrView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.CrView.DisplayGroupTree = false;
            this.CrView.Dock = System.Windows.Forms.DockStyle.Fill;
            this.CrView.Location = new System.Drawing.Point(0, 0);
            this.CrView.Name = "CrView";
            this.CrView.ReportSource = "";
            this.CrView.ShowCloseButton = false;
            this.CrView.ShowExportButton = false;
            this.CrView.ShowGroupTreeButton = false;
            this.CrView.ShowPrintButton = false;
            this.CrView.ShowRefreshButton = false;
            this.CrView.Size = new System.Drawing.Size(578, 424);
            this.CrView.TabIndex = 3;
            // 
            // frmViewReport
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit;
            this.ClientSize = new System.Drawing.Size(578, 424);
            this.Controls.Add(this.btnPrint);
            this.Controls.Add(this.btnClose);
            this.Controls.Add(this.CrView);
            this.KeyPreview = true;
            this.Name = "frmViewReport";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.ResumeLayout(false);

		}
		internal virtual System.Windows.Forms.Button btnPrint {
			[MethodImpl(MethodImplOptions.NoInlining)]
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return this._btnPrint; }
			[MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
            set
            {

                EventHandler value2 = this.btnPrint_Click;
                if (this._btnPrint != null)
                {
                    this._btnPrint.Click -= value2;
                }
                this._btnPrint = value;
                if (this._btnPrint != null)
                {
                    this._btnPrint.Click += value2;
                }
            }
		}
		
		[AccessedThroughProperty("btnPrint")]
		private System.Windows.Forms.Button _btnPrint;
		internal virtual System.Windows.Forms.ImageList ImageList1 {
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			[DebuggerNonUserCode()]
			get { return this._ImageList1; }
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set { this._ImageList1 = value; }
		}
		
		[AccessedThroughProperty("ImageList1")]
		private System.Windows.Forms.ImageList _ImageList1;
		internal virtual System.Windows.Forms.Button btnClose {
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			[DebuggerNonUserCode()]
			get { return this._btnClose; }
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
            set
            {

                EventHandler value2 = this.btnClose_Click;
                if (this._btnClose != null)
                {
                    this._btnClose.Click -= value2;
                }
                this._btnClose = value;
                if (this._btnClose != null)
                {
                    this._btnClose.Click += value2;
                }
            }
		}
		
		[AccessedThroughProperty("btnClose")]
		private System.Windows.Forms.Button _btnClose;
		public virtual CrystalDecisions.Windows.Forms.CrystalReportViewer CrView {
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
			[DebuggerNonUserCode()]
			get { return this._CrView; }
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
            set
            {

                PaintEventHandler value2 = this.CrView_Paint;
                if (this._CrView != null)
                {
                    this._CrView.Paint -= value2;
                }
                this._CrView = value;
                if (this._CrView != null)
                {
                    this._CrView.Paint += value2;
                }
            }
		}
		
		[AccessedThroughProperty("CrView")]
		private CrystalDecisions.Windows.Forms.CrystalReportViewer _CrView;
		public string CmdString;

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
		private void btnClose_Click(object sender, EventArgs e)
		{
			this.Close();
		}

		
		[System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.NoInlining)]
		private void btnPrint_Click(object sender, EventArgs e)
		{
            try
            {
                CrView.PrintReport();
                if (Operators.CompareString(CmdString, "", false) != 0)
                {
                    SqlCommand SqlCmd = new SqlCommand(CmdString, clsGeneralModule.DBYear);
                    SqlCmd.ExecuteNonQuery();
                }
                return;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception ex2 = ex;
                ProjectData.ClearProjectError();
                return;
            }
		}

        [MethodImpl(MethodImplOptions.NoInlining)]
        private void frmViewReport_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.Control & e.KeyCode == Keys.P)
            {
                this.btnPrint_Click(null, null);
                return;
            }
            if (e.KeyCode == Keys.F4)
            {
                base.Close();
            }
        }

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private void frmViewReport_Load(object sender, EventArgs e)
        {
            CrView.ShowExportButton = true;
            if (this.CrView.ShowExportButton)
            {
                this.btnPrint.Left = 234;
            }
            CrView.Zoom(120);
            return;
        }

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private void CrView_Paint(object sender, PaintEventArgs e)
        {
            StatusBar statusBar = new StatusBar();
            statusBar = (StatusBar)this.CrView.Controls[3];
            statusBar.Panels[0].Text = statusBar.Panels[0].Text.Replace("Close", "بستن");
            statusBar.Panels[1].Text = statusBar.Panels[1].Text.Replace("Print", "چاپ");
            statusBar.Panels[2].Text = statusBar.Panels[2].Text.Replace("Export", "خروجي");
            return;
        }
    }
}
