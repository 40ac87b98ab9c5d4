/*
 * A modal dialog that asks for a number of up to six digits and checks it against the year
 * database. Clicking OK runs CheckInformation first, then CheckSanad, and sets DialogResult to OK
 * and closes only if both pass. On success, CheckSanad leaves the third column of the matched row
 * in txtSanad.Tag for the caller to read. Cancel closes through the form's CancelButton with
 * DialogResult.Cancel.
 */
namespace الماس
{
	using System;
	using System.Data;
	using System.Data.SqlClient;
	using System.Diagnostics;
	using System.Drawing;
	using System.Windows.Forms;
	using Class_Library;
	using Component_Library;
	using Microsoft.VisualBasic;
	using Microsoft.VisualBasic.CompilerServices;
	using System.Runtime.CompilerServices;
	using MessageBox = Class_Library.MessageBox;

	[Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public class dlgAccGetSanad : System.Windows.Forms.Form
	{
		[MethodImpl(MethodImplOptions.NoInlining)]
		private bool CheckInformation()
		{
			if (Operators.CompareString(this.txtSanad.Text, "", false) == 0) {
				MessageBox.ShowMessage(clsMessages.EnterX(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(75406)), MessageBox.MessageDlgType.Error);
				this.txtSanad.Focus();
			} else if (Conversions.ToDouble(this.txtSanad.Text) == this._sanad) {
				MessageBox.ShowMessage(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(87912), MessageBox.MessageDlgType.Error);
				this.txtSanad.Focus();
			} else {
				return true;
			}
			// Resetting to None keeps the dialog open if a DialogResult had already been set.
			this.DialogResult = System.Windows.Forms.DialogResult.None;
			return false;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private bool CheckSanad()
		{
			bool result;
			SqlCommand command = new SqlCommand(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(87986) + "@Sanad", clsGeneralModule.DBYear);
			// The entered text is passed as a parameter rather than concatenated into the SQL.
			command.Parameters.AddWithValue("@Sanad", this.txtSanad.Text);
			// The reader is opened inside the try, so a failure while opening it is handled
			// below.
			SqlDataReader sqlDataReader = null;
			try {
				sqlDataReader = command.ExecuteReader();
				if (!sqlDataReader.Read()) {
					MessageBox.ShowMessage(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(88234), MessageBox.MessageDlgType.Error);
					sqlDataReader.Close();
					this.txtSanad.Focus();
					result = false;
				} else if (Operators.ConditionalCompareObjectEqual(sqlDataReader.GetValue(0), true, false)) {
					MessageBox.ShowMessage(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(88296), MessageBox.MessageDlgType.Error);
					sqlDataReader.Close();
					this.txtSanad.Focus();
					result = false;
				} else {
					// Only the accepted path stores column 2. A rejected entry leaves any earlier
					// Tag value in place.
					this.txtSanad.Tag = RuntimeHelpers.GetObjectValue(sqlDataReader.GetValue(2));
					sqlDataReader.Close();
					result = true;
				}
			} catch (SqlException ex) {
				ProjectData.SetProjectError(ex);
				// Only errors raised with a message string (number 50000) are shown. Any other
				// SqlException fails silently with false.
				if (ex.Number == 50000) {
					MessageBox.ShowMessage(ex.Message, MessageBox.MessageDlgType.Error);
				}
				if (sqlDataReader != null) {
					sqlDataReader.Close();
				}
				result = false;
				ProjectData.ClearProjectError();
			}
			return result;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void btnOK_Click(object sender, EventArgs e)
		{
			if (!this.CheckInformation()) {
				return;
			}
			// Runs only after the local checks pass, so empty or unchanged input never reaches the
			// database.
			if (!this.CheckSanad()) {
				return;
			}
			this.DialogResult = System.Windows.Forms.DialogResult.OK;
			base.Close();
		}

		private مالی.accDefineCodes _frmDefineCode;

		private مالی.accDefineCodes frmDefineCode
		{
			[MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
			get
			{
				return this._frmDefineCode;
			}
			[MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining), DebuggerNonUserCode()]
			set
			{
				this._frmDefineCode = value;
			}
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		public dlgAccGetSanad(int sanad)
		{
			LOES243EbYKmKmg9PG.GnrIWmdSCJyrvlrpKd.qJGSecAz3Aw2c();
			this.InitializeComponent();
			// Stored after InitializeComponent; CheckInformation compares the entered value
			// against it.
			this._sanad = sanad;
		}

		[MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			if (disposing && this.components != null) {
				this.components.Dispose();
			}
			base.Dispose(disposing);
		}

		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.Label4 = new System.Windows.Forms.Label();
			this.btnOK = new Component_Library.MaskButton();
			this.btnCancel = new Component_Library.MaskButton();
			this.GroupBox1 = new System.Windows.Forms.GroupBox();
			this.txtSanad = new Component_Library.MaskTextBox();
			this.GroupBox1.SuspendLayout();
			this.SuspendLayout();
			//
			//Label4
			//
			this.Label4.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			this.Label4.AutoSize = true;
			this.Label4.ForeColor = System.Drawing.Color.Black;
			this.Label4.Location = new System.Drawing.Point(134, 31);
			this.Label4.Name = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(14074);
			this.Label4.Size = new System.Drawing.Size(65, 13);
			this.Label4.TabIndex = 42;
			this.Label4.Text = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(76830);
			//
			//btnOK
			//
			this.btnOK.Anchor = (System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right);
			this.btnOK.BackColor = System.Drawing.Color.FromArgb(192, 192, 255);
			this.btnOK.ForeColor = System.Drawing.Color.Navy;
			this.btnOK.Location = new System.Drawing.Point(156, 87);
			this.btnOK.MaskType = Component_Library.MaskButton.Type.None;
			this.btnOK.Name = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(86920);
			this.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.btnOK.SchemeColor = Component_Library.MaskButton.Scheme.Blue;
			this.btnOK.Size = new System.Drawing.Size(87, 23);
			this.btnOK.TabIndex = 9;
			this.btnOK.Text = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(86934);
			this.btnOK.UseVisualStyleBackColor = false;
			//
			//btnCancel
			//
			this.btnCancel.Anchor = (System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right);
			this.btnCancel.BackColor = System.Drawing.Color.FromArgb(192, 192, 255);
			this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.btnCancel.ForeColor = System.Drawing.Color.Navy;
			this.btnCancel.Location = new System.Drawing.Point(67, 87);
			this.btnCancel.MaskType = Component_Library.MaskButton.Type.None;
			this.btnCancel.Name = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(86948);
			this.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.btnCancel.SchemeColor = Component_Library.MaskButton.Scheme.Blue;
			this.btnCancel.Size = new System.Drawing.Size(87, 23);
			this.btnCancel.TabIndex = 10;
			this.btnCancel.Text = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(73036);
			this.btnCancel.UseVisualStyleBackColor = false;
			//
			//GroupBox1
			//
			this.GroupBox1.Anchor = (((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right));
			this.GroupBox1.Controls.Add(this.txtSanad);
			this.GroupBox1.Controls.Add(this.Label4);
			this.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(0, 70, 213);
			this.GroupBox1.Location = new System.Drawing.Point(10, 13);
			this.GroupBox1.Name = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(75322);
			this.GroupBox1.Size = new System.Drawing.Size(233, 64);
			this.GroupBox1.TabIndex = 0;
			this.GroupBox1.TabStop = false;
			this.GroupBox1.Text = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(87802);
			//
			//txtSanad
			//
			this.txtSanad.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			this.txtSanad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.txtSanad.FlatComboStyle = Component_Library.MaskTextBox.styles.FlatBlue;
			this.txtSanad.Location = new System.Drawing.Point(49, 28);
			this.txtSanad.MaskType = Component_Library.MaskTextBox.Type.Digit;
			this.txtSanad.MaxFixLength = 0;
			this.txtSanad.MaxFloatLength = 0;
			this.txtSanad.MaxLength = 6;
			this.txtSanad.MaxValue = null;
			this.txtSanad.MinValue = null;
			this.txtSanad.MoveWithEnter = false;
			this.txtSanad.Name = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(15152);
			this.txtSanad.Size = new System.Drawing.Size(78, 21);
			this.txtSanad.TabIndex = 43;
			//
			//dlgAccGetSanad
			//
			this.AcceptButton = this.btnOK;
			this.AutoScaleDimensions = new System.Drawing.SizeF(96f, 96f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
			this.CancelButton = this.btnCancel;
			this.ClientSize = new System.Drawing.Size(255, 125);
			this.Controls.Add(this.btnOK);
			this.Controls.Add(this.btnCancel);
			this.Controls.Add(this.GroupBox1);
			this.DataBindings.Add(new System.Windows.Forms.Binding(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(19288), الماس.My.MySettings.Default, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(19978), true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
			this.Font = الماس.My.MySettings.Default.xFont;
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(87856);
			this.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(87888);
			this.GroupBox1.ResumeLayout(false);
			this.GroupBox1.PerformLayout();
			this.ResumeLayout(false);
		}

		private System.Windows.Forms.GroupBox _GroupBox1;

		internal virtual System.Windows.Forms.GroupBox GroupBox1
		{
			[MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
			get
			{
				return this._GroupBox1;
			}
			[MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining), DebuggerNonUserCode()]
			set
			{
				this._GroupBox1 = value;
			}
		}

		private System.Windows.Forms.Label _Label4;

		internal virtual System.Windows.Forms.Label Label4
		{
			[MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
			get
			{
				return this._Label4;
			}
			[MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining), DebuggerNonUserCode()]
			set
			{
				this._Label4 = value;
			}
		}

		private Component_Library.MaskButton _btnOK;

		internal virtual Component_Library.MaskButton btnOK
		{
			[MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
			get
			{
				return this._btnOK;
			}
			[MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining), DebuggerNonUserCode()]
			set
			{
				// A fresh delegate for the same method and target compares equal, so -= detaches
				// the handler from the old button before the new one is wired. This keeps OK bound
				// to btnOK_Click whenever the control is replaced.
				EventHandler value2 = new EventHandler(this.btnOK_Click);
				if (this._btnOK != null) {
					this._btnOK.Click -= value2;
				}
				this._btnOK = value;
				if (this._btnOK != null) {
					this._btnOK.Click += value2;
				}
			}
		}

		private Component_Library.MaskButton _btnCancel;

		internal virtual Component_Library.MaskButton btnCancel
		{
			[MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
			get
			{
				return this._btnCancel;
			}
			[MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining), DebuggerNonUserCode()]
			set
			{
				this._btnCancel = value;
			}
		}

		private Component_Library.MaskTextBox _txtSanad;

		internal virtual Component_Library.MaskTextBox txtSanad
		{
			[MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
			get
			{
				return this._txtSanad;
			}
			[MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining), DebuggerNonUserCode()]
			set
			{
				this._txtSanad = value;
			}
		}

		private System.ComponentModel.IContainer components;
		/// <summary>
		/// The number the user must not re-enter.
		/// </summary>
		private int _sanad;
	}
}
