using CrystalDecisions.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace الماس
{
	[DesignerGenerated]
	public class Get_Hesab : Form
	{
		private System.ComponentModel.IContainer components;

		internal Label Label1;

		internal Label Label3;

		internal Component_Library.MaskButton btnEdit;

		internal System.Windows.Forms.TextBox txtNumber;

		internal System.Windows.Forms.TextBox txtName;

		[DebuggerNonUserCode]
		public Get_Hesab()
		{
			InitializeComponent();
		}

		[DebuggerNonUserCode]
		protected override void Dispose(bool disposing)
		{
			try
			{
				if (disposing && components != null)
				{
					components.Dispose();
				}
			}
			finally
			{
				base.Dispose(disposing);
			}
		}

		[DebuggerStepThrough]
		private void InitializeComponent()
		{
			this.Label1 = new Label();
			this.Label3 = new Label();
			this.btnEdit = new Component_Library.MaskButton();
			this.txtNumber = new System.Windows.Forms.TextBox();
			this.txtName = new System.Windows.Forms.TextBox();
			base.SuspendLayout();
			this.Label1.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.Label1.AutoSize = true;
			this.Label1.Location = new System.Drawing.Point(355, 28);
			this.Label1.Margin = new Padding(4, 0, 4, 0);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(100, 18);
			this.Label1.TabIndex = 58;
			this.Label1.Text = "نوع کالا";
			this.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight;
			this.Label3.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.Label3.AutoSize = true;
			this.Label3.Location = new System.Drawing.Point(355, 76);
			this.Label3.Margin = new Padding(4, 0, 4, 0);
			this.Label3.Name = "Label3";
			this.Label3.Size = new System.Drawing.Size(122, 18);
			this.Label3.TabIndex = 58;
			this.Label3.Text = "نام کالا";
			this.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight;
			this.btnEdit.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			this.btnEdit.BackColor = Color.MistyRose;
			this.btnEdit.Font = new Font("Tahoma", 9f, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.btnEdit.ForeColor = Color.MediumVioletRed;
			this.btnEdit.Location = new System.Drawing.Point(193, 124);
			this.btnEdit.MaskType = Component_Library.MaskButton.Type.None;
			this.btnEdit.Name = "btnEdit";
			this.btnEdit.RightToLeft = RightToLeft.Yes;
			this.btnEdit.SchemeColor = Component_Library.MaskButton.Scheme.Brown;
			this.btnEdit.Size = new System.Drawing.Size(93, 27);
			this.btnEdit.TabIndex = 72;
			this.btnEdit.Text = "تایید";
			this.btnEdit.UseVisualStyleBackColor = false;
			this.btnEdit.Click += new EventHandler(this.btnEdit_Click);
			this.txtNumber.Location = new System.Drawing.Point(36, 25);
			this.txtNumber.Name = "txtNumber";
			this.txtNumber.Size = new System.Drawing.Size(315, 26);
			this.txtNumber.TabIndex = 73;
			this.txtName.Location = new System.Drawing.Point(36, 72);
			this.txtName.Name = "txtName";
			this.txtName.Size = new System.Drawing.Size(315, 26);
			this.txtName.TabIndex = 73;
			base.AutoScaleDimensions = new SizeF(8f, 18f);
			base.AutoScaleMode = AutoScaleMode.Font;
			base.ClientSize = new System.Drawing.Size(482, 163);
			base.Controls.Add(this.txtName);
			base.Controls.Add(this.txtNumber);
			base.Controls.Add(this.btnEdit);
			base.Controls.Add(this.Label3);
			base.Controls.Add(this.Label1);
			base.Font = new Font("Tahoma", 11.25f, FontStyle.Regular, GraphicsUnit.Point, 178);
			base.FormBorderStyle = FormBorderStyle.FixedSingle;
			base.Margin = new Padding(4);
			base.MaximizeBox = false;
			base.MinimizeBox = false;
			base.Name = "Get_Hesab";
			base.RightToLeft = RightToLeft.Yes;
			base.ResumeLayout(false);
			base.PerformLayout();
		}

		private void btnEdit_Click(object sender, EventArgs e)
		{
			Close();
		}
	}
}
