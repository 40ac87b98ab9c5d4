using Component_Library;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Data.SqlClient;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace الماس
{
	[DesignerGenerated]
	public class dlgCbnGhest : Form
	{
		private System.ComponentModel.IContainer components;

		internal Component_Library.MaskButton btnOK;

		internal Component_Library.MaskButton btnCancel;

		internal Component_Library.DataGridControl grd;

		internal Component_Library.DataGridTableStyleControl DataGridTableStyleControl1;

		internal Component_Library.DataGridRowSelectedColumnControl GH_No;

		internal Component_Library.DataGridRowSelectedColumnControl GH_Date;

		internal Component_Library.DataGridRowSelectedColumnControl GH_Mab;

		internal Component_Library.DataGridRowSelectedColumnControl Gh_Shrh;

		public string moshtari;

		public string returnNo;

		[DebuggerNonUserCode]
		public dlgCbnGhest()
		{
			base.Load += new EventHandler(this.dlgCbnGhest_Load);
			InitializeComponent();
		}

		[DebuggerNonUserCode]
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		[DebuggerStepThrough]
		private void InitializeComponent()
		{
			this.btnOK = new Component_Library.MaskButton();
			this.btnCancel = new Component_Library.MaskButton();
			this.grd = new Component_Library.DataGridControl();
			this.DataGridTableStyleControl1 = new Component_Library.DataGridTableStyleControl();
			this.GH_No = new Component_Library.DataGridRowSelectedColumnControl();
			this.GH_Date = new Component_Library.DataGridRowSelectedColumnControl();
			this.GH_Mab = new Component_Library.DataGridRowSelectedColumnControl();
			this.Gh_Shrh = new Component_Library.DataGridRowSelectedColumnControl();
			((System.ComponentModel.ISupportInitialize)this.grd).BeginInit();
			base.SuspendLayout();
			this.btnOK.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			this.btnOK.BackColor = Color.FromArgb(192, 192, 255);
			this.btnOK.ForeColor = Color.Navy;
			this.btnOK.Location = new Point(706, 264);
			this.btnOK.MaskType = Component_Library.MaskButton.Type.OK;
			this.btnOK.Name = "btnOK";
			this.btnOK.RightToLeft = RightToLeft.Yes;
			this.btnOK.SchemeColor = Component_Library.MaskButton.Scheme.Brown;
			this.btnOK.Size = new Size(96, 22);
			this.btnOK.TabIndex = 1;
			this.btnOK.Text = "تایید";
			this.btnOK.UseVisualStyleBackColor = false;
			this.btnOK.Click += new EventHandler(this.btnOK_Click);
			this.btnCancel.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			this.btnCancel.BackColor = Color.FromArgb(192, 192, 255);
			this.btnCancel.DialogResult = DialogResult.Cancel;
			this.btnCancel.ForeColor = Color.Navy;
			this.btnCancel.Location = new Point(605, 264);
			this.btnCancel.MaskType = Component_Library.MaskButton.Type.Cancel;
			this.btnCancel.Name = "btnCancel";
			this.btnCancel.RightToLeft = RightToLeft.Yes;
			this.btnCancel.SchemeColor = Component_Library.MaskButton.Scheme.Brown;
			this.btnCancel.Size = new Size(96, 22);
			this.btnCancel.TabIndex = 2;
			this.btnCancel.Text = "انصراف";
			this.btnCancel.UseVisualStyleBackColor = false;
			this.grd.AlternatingBackColor = Color.OldLace;
			this.grd.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
			this.grd.BackColor = Color.OldLace;
			this.grd.BackgroundColor = Color.LightGray;
			this.grd.CaptionBackColor = Color.OldLace;
			this.grd.CaptionForeColor = Color.SaddleBrown;
			this.grd.ColumnResize = 3;
			this.grd.DataMember = "";
			this.grd.FlatMode = true;
			this.grd.ForeColor = Color.FromArgb(156, 86, 84);
			this.grd.GridLineColor = Color.Tan;
			this.grd.HeaderBackColor = Color.FromArgb(180, 168, 22);
			this.grd.HeaderForeColor = Color.White;
			this.grd.LinkColor = Color.Navy;
			this.grd.Location = new Point(7, 8);
			this.grd.MoveWithEnter = false;
			this.grd.Name = "grd";
			this.grd.ReadOnly = true;
			this.grd.RowHeaderWidth = 16;
			this.grd.SchemeColor = Component_Library.DataGridControl.Scheme.None;
			this.grd.SelectionBackColor = Color.FromArgb(173, 173, 20);
			this.grd.SelectionForeColor = Color.BlanchedAlmond;
			this.grd.SetColumnSize = 0;
			this.grd.Size = new Size(796, 248);
			this.grd.TabIndex = 3;
			this.grd.TableStyles.AddRange(new DataGridTableStyle[1] { this.DataGridTableStyleControl1 });
			this.grd.Tip = false;
			this.DataGridTableStyleControl1.AlternatingBackColor = Color.FromArgb(254, 239, 214);
			this.DataGridTableStyleControl1.BackColor = Color.OldLace;
			this.DataGridTableStyleControl1.DataGrid = this.grd;
			this.DataGridTableStyleControl1.ForeColor = Color.SaddleBrown;
			this.DataGridTableStyleControl1.GridColumnStyles.AddRange(new DataGridColumnStyle[4] { this.GH_No, this.GH_Date, this.GH_Mab, this.Gh_Shrh });
			this.DataGridTableStyleControl1.GridLineColor = Color.Gainsboro;
			this.DataGridTableStyleControl1.HeaderBackColor = Color.FromArgb(121, 67, 0);
			this.DataGridTableStyleControl1.HeaderForeColor = Color.WhiteSmoke;
			this.DataGridTableStyleControl1.LinkColor = Color.Teal;
			this.DataGridTableStyleControl1.RowHeaderWidth = 16;
			this.DataGridTableStyleControl1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Brown;
			this.DataGridTableStyleControl1.SelectionBackColor = Color.Sienna;
			this.DataGridTableStyleControl1.SelectionForeColor = Color.BlanchedAlmond;
			this.GH_No.Format = "";
			this.GH_No.FormatInfo = null;
			this.GH_No.HeaderText = "شماره قبض";
			this.GH_No.MappingName = "GH_No";
			this.GH_No.NullText = "";
			this.GH_No.Width = 75;
			this.GH_Date.Format = "";
			this.GH_Date.FormatInfo = null;
			this.GH_Date.HeaderText = "تاریخ قبض";
			this.GH_Date.MappingName = "GH_Date";
			this.GH_Date.NullText = "";
			this.GH_Date.Width = 90;
			this.GH_Mab.Format = "";
			this.GH_Mab.FormatInfo = null;
			this.GH_Mab.HeaderText = "مبـلغ قبض";
			this.GH_Mab.MappingName = "GH_Mabla";
			this.GH_Mab.NullText = "";
			this.GH_Mab.Width = 150;
			this.Gh_Shrh.Format = "";
			this.Gh_Shrh.FormatInfo = null;
			this.Gh_Shrh.HeaderText = "شـــــــــــرح";
			this.Gh_Shrh.MappingName = "Gh_Shrh";
			this.Gh_Shrh.NullText = "";
			this.Gh_Shrh.Width = 440;
			base.AcceptButton = this.btnOK;
			base.AutoScaleDimensions = new SizeF(96f, 96f);
			base.AutoScaleMode = AutoScaleMode.Dpi;
			base.CancelButton = this.btnCancel;
			base.ClientSize = new Size(812, 296);
			base.Controls.Add(this.grd);
			base.Controls.Add(this.btnOK);
			base.Controls.Add(this.btnCancel);
			base.DataBindings.Add(new Binding("Font", الماس.My.MySettings.Default, "xFont", true, DataSourceUpdateMode.OnPropertyChanged));
			base.Font = الماس.My.MySettings.Default.xFont;
			base.FormBorderStyle = FormBorderStyle.FixedDialog;
			base.MaximizeBox = false;
			base.MinimizeBox = false;
			base.Name = "dlgCbnGhest";
			base.RightToLeft = RightToLeft.Yes;
			base.ShowInTaskbar = false;
			base.StartPosition = FormStartPosition.CenterParent;
			this.Text = "مشخصات قبوض انبار";
			((System.ComponentModel.ISupportInitialize)this.grd).EndInit();
			base.ResumeLayout(false);
		}

		private void dlgCbnGhest_Load(object sender, EventArgs e)
		{
			DataTable table = new DataTable();
			SqlDataAdapter adapter = new SqlDataAdapter("" + "@moshtari", clsGeneralModule.DBYear);
			adapter.SelectCommand.Parameters.AddWithValue("@moshtari", (object)moshtari ?? DBNull.Value);
			adapter.Fill(table);
			this.grd.DataSource = table;
			if (table.Rows.Count == 0)
			{
				this.btnOK.Enabled = false;
			}
		}

		private void btnOK_Click(object sender, EventArgs e)
		{
			returnNo = Conversions.ToString(this.grd.get_CurrentItem(0));
			base.DialogResult = DialogResult.OK;
			Close();
		}
	}
}
