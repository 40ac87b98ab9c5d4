/*
 * Defines a base form whose menu-button state (the enabled and visible flags for three print
 * buttons, the refresh and help flags, and one menu caption) sits in private fields behind public
 * properties. Each flag setter stores its value and then calls the main form's child-activation
 * handler with null arguments, so the main form's buttons refresh after the change. The caption
 * setter instead writes straight to a menu item on the main form. Derived forms override the empty
 * click methods, and the help click opens the shared help address.
 */
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace الماس
{
	[DesignerGenerated]
	public class clsForm : System.Windows.Forms.Form
	{
		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;

		/// <summary>
		/// Backing fields for the properties below; only the property setters notify the main form.
		/// </summary>
		private bool mbtnPrintEnabled;
		private bool mbtnPrintVisible;
		private bool mbtnPrint2Enabled;
		private bool mbtnPrint2Visible;
		private bool mbtnPrint3Enabled;
		private bool mbtnPrint3Visible;
		private string mbtnHavaleName;
		private bool mbtnRefreshEnabled;
		private bool mbtnHelpEnabled;

		[MethodImpl(MethodImplOptions.NoInlining)]
		public clsForm()
		{
			//This call is required by the Windows Form Designer.
			InitializeComponent();

			// Initialize all menu button properties
			mbtnPrintEnabled = true;
			mbtnPrintVisible = true;
			mbtnPrint2Enabled = false;
			mbtnPrint2Visible = false;
			mbtnPrint3Enabled = false;
			mbtnPrint3Visible = false;
			mbtnHavaleName = "حواله انبار";
			mbtnRefreshEnabled = false;
			mbtnHelpEnabled = false;

		}

		//Form overrides dispose to clean up the component list.
		[MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			// The components field may be null when the designer has added no components, hence
			// the check.
			if (disposing && components != null) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		//Required by the Windows Form Designer

		[MethodImpl(MethodImplOptions.NoInlining), DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.SuspendLayout();
			//clsForm
			this.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(292, 266);
			this.Font = new System.Drawing.Font("Arial", 8.25f);
			this.Name = "clsForm";
			this.Text = "clsForm";
			this.ResumeLayout(false);
		}

		public bool btnPrintEnabled {
			[MethodImpl(MethodImplOptions.NoInlining)]
			get { return mbtnPrintEnabled; }
			[MethodImpl(MethodImplOptions.NoInlining)]
			set {
				mbtnPrintEnabled = value;
				// Passing null sender and args reuses the main form's MDI activation handler as a
				// refresh, so every flag setter needs clsGeneralModule.frmMain to be set.
				clsGeneralModule.frmMain.sysMain_MdiChildActivate(null, null);
			}
		}

		public bool btnPrintVisible {
			[MethodImpl(MethodImplOptions.NoInlining)]
			get { return mbtnPrintVisible; }
			[MethodImpl(MethodImplOptions.NoInlining)]
			set {
				mbtnPrintVisible = value;
				clsGeneralModule.frmMain.sysMain_MdiChildActivate(null, null);
			}
		}

		public bool btnPrint2Enabled {
			[MethodImpl(MethodImplOptions.NoInlining)]
			get { return mbtnPrint2Enabled; }
			[MethodImpl(MethodImplOptions.NoInlining)]
			set {
				mbtnPrint2Enabled = value;
				clsGeneralModule.frmMain.sysMain_MdiChildActivate(null, null);
			}
		}

		public bool btnPrint2Visible {
			[MethodImpl(MethodImplOptions.NoInlining)]
			get { return mbtnPrint2Visible; }
			[MethodImpl(MethodImplOptions.NoInlining)]
			set {
				mbtnPrint2Visible = value;
				clsGeneralModule.frmMain.sysMain_MdiChildActivate(null, null);
			}
		}

		public bool btnPrint3Enabled {
			[MethodImpl(MethodImplOptions.NoInlining)]
			get { return mbtnPrint3Enabled; }
			[MethodImpl(MethodImplOptions.NoInlining)]
			set {
				mbtnPrint3Enabled = value;
				clsGeneralModule.frmMain.sysMain_MdiChildActivate(null, null);
			}
		}

		public bool btnPrint3Visible {
			[MethodImpl(MethodImplOptions.NoInlining)]
			get { return mbtnPrint3Visible; }
			[MethodImpl(MethodImplOptions.NoInlining)]
			set {
				mbtnPrint3Visible = value;
				clsGeneralModule.frmMain.sysMain_MdiChildActivate(null, null);
			}
		}

		public string btnHavaleName {
			[MethodImpl(MethodImplOptions.NoInlining)]
			get { return mbtnHavaleName; }
			[MethodImpl(MethodImplOptions.NoInlining)]
			set {
				mbtnHavaleName = value;
				// Unlike the flag setters, this one writes the caption straight to the main form's
				// menu item, and it does so even when this form is not the active child.
				clsGeneralModule.frmMain.حوالهانبارToolStripMenuItem.Text = value;
			}
		}

		public bool btnRefreshEnabled {
			[MethodImpl(MethodImplOptions.NoInlining)]
			get { return mbtnRefreshEnabled; }
			[MethodImpl(MethodImplOptions.NoInlining)]
			set {
				mbtnRefreshEnabled = value;
				clsGeneralModule.frmMain.sysMain_MdiChildActivate(null, null);
			}
		}

		public bool btnHelpEnabled {
			[MethodImpl(MethodImplOptions.NoInlining)]
			get { return mbtnHelpEnabled; }
			[MethodImpl(MethodImplOptions.NoInlining)]
			set {
				mbtnHelpEnabled = value;
				clsGeneralModule.frmMain.sysMain_MdiChildActivate(null, null);
			}
		}

		/// <summary>
		/// Does nothing here; derived forms override it to print.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		public virtual void btnPrint_Click()
		{
		}

		/// <summary>
		/// Does nothing here; derived forms override it to refresh.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		public virtual void btnRefresh_Click()
		{
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		public virtual void btnHelp_Click()
		{
			// Opens help at clsGeneralModule.HelpURL with this form as the parent.
			Help.ShowHelp(this, clsGeneralModule.HelpURL);
		}
	}
}
