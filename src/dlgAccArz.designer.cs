#pragma warning disable  CS0109
using System;
using System.Windows.Forms;

namespace الماس
{
	public partial class dlgAccArz : Form
	{
		//Form overrides dispose to clean up the component list.
		[System.Diagnostics.DebuggerNonUserCode()]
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
		private Component_Library.MaskButton _btnOK;
		private Component_Library.MaskButton _btnCancel;
		private System.Windows.Forms.Label _Label1;
		private System.Windows.Forms.Label _Label2;
		private System.Windows.Forms.Label _Label3;
		private System.Windows.Forms.GroupBox _GroupBox1;
		private Component_Library.MaskTextBox _txtArz;
		private Component_Library.MaskTextBox _txtEqual;
		private Component_Library.CustomComboBox _cmbArzType;
		private Component_Library.MaskButton _btnNew;

		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.btnOK = new Component_Library.MaskButton();
			this.btnCancel = new Component_Library.MaskButton();
			this.txtArz = new Component_Library.MaskTextBox();
			this.txtEqual = new Component_Library.MaskTextBox();
			this.Label1 = new System.Windows.Forms.Label();
			this.Label2 = new System.Windows.Forms.Label();
			this.Label3 = new System.Windows.Forms.Label();
			this.GroupBox1 = new System.Windows.Forms.GroupBox();
			this.cmbArzType = new Component_Library.CustomComboBox();
			this.btnNew = new Component_Library.MaskButton();
			this.GroupBox1.SuspendLayout();
			this.SuspendLayout();
			//
			//btnOK
			//
			this.btnOK.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right));
			this.btnOK.BackColor = System.Drawing.Color.FromArgb((192), (192), (255));
			this.btnOK.ForeColor = System.Drawing.Color.Navy;
			this.btnOK.Location = new System.Drawing.Point(289, 130);
			this.btnOK.MaskType = Component_Library.MaskButton.Type.OK;
			this.btnOK.Name = "btnOK";
			this.btnOK.RightToLeft = RightToLeft.Yes;
			this.btnOK.SchemeColor = Component_Library.MaskButton.Scheme.Blue;
			this.btnOK.Size = new System.Drawing.Size(96, 26);
			this.btnOK.TabIndex = 1;
			this.btnOK.Text = "&تأیید";
			this.btnOK.UseVisualStyleBackColor = false;
			//
			//btnCancel
			//
			this.btnCancel.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right));
			this.btnCancel.BackColor = System.Drawing.Color.FromArgb((192), (192), (255));
			this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.btnCancel.ForeColor = System.Drawing.Color.Navy;
			this.btnCancel.Location = new System.Drawing.Point(188, 130);
			this.btnCancel.MaskType = Component_Library.MaskButton.Type.Cancel;
			this.btnCancel.Name = "btnCancel";
			this.btnCancel.RightToLeft = RightToLeft.Yes;
			this.btnCancel.SchemeColor = Component_Library.MaskButton.Scheme.Blue;
			this.btnCancel.Size = new System.Drawing.Size(96, 26);
			this.btnCancel.TabIndex = 2;
			this.btnCancel.Text = "&انصراف";
			this.btnCancel.UseVisualStyleBackColor = false;
			//
			//txtArz
			//
			this.txtArz.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.txtArz.BorderStyle = BorderStyle.FixedSingle;
			this.txtArz.FlatComboStyle = Component_Library.MaskTextBox.styles.FlatBlue;
			this.txtArz.Location = new System.Drawing.Point(7, 64);
			this.txtArz.MaskType = Component_Library.MaskTextBox.Type.MoneyNumeric;
			this.txtArz.MaxFixLength = 15;
			this.txtArz.MaxFloatLength = 4;
			this.txtArz.MaxValue = null;
			this.txtArz.MinValue = null;
			this.txtArz.MoveWithEnter = false;
			this.txtArz.Name = "txtArz";
			this.txtArz.Size = new System.Drawing.Size(289, 27);
			this.txtArz.TabIndex = 0;
			//
			//txtEqual
			//
			this.txtEqual.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.txtEqual.BorderStyle = BorderStyle.FixedSingle;
			this.txtEqual.FlatComboStyle = Component_Library.MaskTextBox.styles.FlatBlue;
			this.txtEqual.Location = new System.Drawing.Point(7, 34);
			this.txtEqual.MaskType = Component_Library.MaskTextBox.Type.Numeric;
			this.txtEqual.MaxFixLength = 6;
			this.txtEqual.MaxFloatLength = 8;
			this.txtEqual.MaxValue = null;
			this.txtEqual.MinValue = null;
			this.txtEqual.MoveWithEnter = false;
			this.txtEqual.Name = "txtEqual";
			this.txtEqual.Size = new System.Drawing.Size(104, 27);
			this.txtEqual.TabIndex = 1;
			//
			//Label1
			//
			this.Label1.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.Label1.AutoSize = true;
			this.Label1.ForeColor = System.Drawing.Color.Black;
			this.Label1.Location = new System.Drawing.Point(304, 37);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(46, 20);
			this.Label1.TabIndex = 11;
			this.Label1.Text = "ارز مبنا";
			this.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			//
			//Label2
			//
			this.Label2.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.Label2.AutoSize = true;
			this.Label2.ForeColor = System.Drawing.Color.Black;
			this.Label2.Location = new System.Drawing.Point(305, 68);
			this.Label2.Name = "Label2";
			this.Label2.Size = new System.Drawing.Size(54, 20);
			this.Label2.TabIndex = 12;
			this.Label2.Text = "برابری با";
			this.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			//
			//Label3
			//
			this.Label3.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.Label3.AutoSize = true;
			this.Label3.ForeColor = System.Drawing.Color.Black;
			this.Label3.Location = new System.Drawing.Point(117, 37);
			this.Label3.Name = "Label3";
			this.Label3.Size = new System.Drawing.Size(45, 20);
			this.Label3.TabIndex = 1;
			this.Label3.Text = "نوع ارز";
			this.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			//
			//GroupBox1
			//
			this.GroupBox1.Anchor = ((System.Windows.Forms.AnchorStyles.Left));
			this.GroupBox1.Controls.Add(this.cmbArzType);
			this.GroupBox1.Controls.Add(this.Label1);
			this.GroupBox1.Controls.Add(this.txtArz);
			this.GroupBox1.Controls.Add(this.Label2);
			this.GroupBox1.Controls.Add(this.txtEqual);
			this.GroupBox1.Controls.Add(this.Label3);
			this.GroupBox1.ForeColor = System.Drawing.Color.FromArgb((128), (128), (255));
			this.GroupBox1.Location = new System.Drawing.Point(7, 10);
			this.GroupBox1.Name = "GroupBox1";
			this.GroupBox1.Size = new System.Drawing.Size(379, 104);
			this.GroupBox1.TabIndex = 0;
			this.GroupBox1.TabStop = false;
			this.GroupBox1.Text = "تعریف ارز";
			//
			//cmbArzType
			//
			this.cmbArzType.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.cmbArzType.DropDownStyle = ComboBoxStyle.DropDownList;
			this.cmbArzType.FlatComboStyle = Component_Library.CustomComboBox.styles.FlatBlue;
			this.cmbArzType.Location = new System.Drawing.Point(174, 34);
			this.cmbArzType.Name = "cmbArzType";
			this.cmbArzType.Size = new System.Drawing.Size(122, 28);
			this.cmbArzType.TabIndex = 2;
			//
			//btnNew
			//
			this.btnNew.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right));
			this.btnNew.BackColor = System.Drawing.Color.FromArgb((192), (192), (255));
			this.btnNew.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.btnNew.ForeColor = System.Drawing.Color.Navy;
			this.btnNew.Location = new System.Drawing.Point(7, 130);
			this.btnNew.MaskType = Component_Library.MaskButton.Type.None;
			this.btnNew.Name = "btnNew";
			this.btnNew.RightToLeft = RightToLeft.Yes;
			this.btnNew.SchemeColor = Component_Library.MaskButton.Scheme.Blue;
			this.btnNew.Size = new System.Drawing.Size(101, 26);
			this.btnNew.TabIndex = 3;
			this.btnNew.Text = "&تعریف جدید";
			this.btnNew.UseVisualStyleBackColor = false;
			//
			//dlgAccArz
			//
			this.AcceptButton = this.btnOK;
			this.AutoScaleDimensions = new System.Drawing.SizeF(96.0f, 96.0f);
			this.AutoScaleMode = AutoScaleMode.Dpi;
			this.CancelButton = this.btnCancel;
			this.ClientSize = new System.Drawing.Size(396, 168);
			this.Controls.Add(this.btnNew);
			this.Controls.Add(this.GroupBox1);
			this.Controls.Add(this.btnOK);
			this.Controls.Add(this.btnCancel);
			this.DataBindings.Add(new System.Windows.Forms.Binding("Font", My.MySettings.Default, "xFont", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
			this.Font = My.MySettings.Default.xFont;
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "dlgAccArz";
			this.RightToLeft = RightToLeft.Yes;
			this.ShowInTaskbar = false;
			this.StartPosition = FormStartPosition.CenterParent;
			this.Text = "تعریف نوع ارز";
			this.GroupBox1.ResumeLayout(false);
			this.GroupBox1.PerformLayout();
			this.ResumeLayout(false);
		}
		internal virtual Component_Library.MaskButton btnOK
		{
			get
			{
				return _btnOK;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set
			{
				EventHandler eventHandler = btnOK_Click;
				if (_btnOK != null)
				{
					_btnOK.Click -= eventHandler;
				}
				_btnOK = value;
				if (_btnOK != null)
				{
					_btnOK.Click += eventHandler;
				}
			}
		}
		internal virtual Component_Library.MaskButton btnCancel
		{
			get
			{
				return _btnCancel;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set
			{
				_btnCancel = value;
			}
		}
		internal virtual System.Windows.Forms.Label Label1
		{
			get
			{
				return _Label1;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set
			{
				_Label1 = value;
			}
		}
		internal virtual System.Windows.Forms.Label Label2
		{
			get
			{
				return _Label2;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set
			{
				_Label2 = value;
			}
		}
		internal virtual System.Windows.Forms.Label Label3
		{
			get
			{
				return _Label3;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set
			{
				_Label3 = value;
			}
		}
		internal virtual System.Windows.Forms.GroupBox GroupBox1
		{
			get
			{
				return _GroupBox1;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set
			{
				_GroupBox1 = value;
			}
		}
		public virtual Component_Library.MaskTextBox txtArz
		{
			get
			{
				return _txtArz;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set
			{
				_txtArz = value;
			}
		}
		public virtual Component_Library.MaskTextBox txtEqual
		{
			get
			{
				return _txtEqual;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set
			{
				_txtEqual = value;
			}
		}
		public virtual Component_Library.CustomComboBox cmbArzType
		{
			get
			{
				return _cmbArzType;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set
			{
				EventHandler eventHandler = cmbArzType_SelectedIndexChanged;
				if (_cmbArzType != null)
				{
					_cmbArzType.SelectedIndexChanged -= eventHandler;
				}
				_cmbArzType = value;
				if (_cmbArzType != null)
				{
					_cmbArzType.SelectedIndexChanged += eventHandler;
				}
			}
		}
		internal virtual Component_Library.MaskButton btnNew
		{
			get
			{
				return _btnNew;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			set
			{
				EventHandler eventHandler = btnNew_Click;
				if (_btnNew != null)
				{
					_btnNew.Click -= eventHandler;
				}
				_btnNew = value;
				if (_btnNew != null)
				{
					_btnNew.Click += eventHandler;
				}
			}
		}
	}
}
