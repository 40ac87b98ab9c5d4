/*
 * Passes the A5 menu command to the active child window when it is a strFactor, and does nothing
 * otherwise.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace الماس
{
	public partial class sysMain : System.Windows.Forms.Form
	{
		public virtual strFactor frmFactor { get; set; }
		
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void A5ToolStripMenuItem1_Click(object sender, EventArgs e)
		{
			// The as cast gives null instead of throwing when another window is active.
			strFactor activeFactor = this.ActiveMdiChild as strFactor;
			if (activeFactor == null)
			{
				return;
			}
			this.frmFactor = activeFactor;
			this.frmFactor.A5ToolStripMenuItem_Click();
		}
	}
}
