/*
 * Builds and drives the main window's navigation and status areas. PopulateMenu walks a
 * self-referencing table of system objects from a given parent id, adding a drop-down menu item
 * and a matching TreeView node for each row the user may see, then recursing into that row's
 * children. Menu clicks, tree double-clicks and keyboard shortcuts all funnel into OpenForms or
 * the toolbar handlers with a stored URL or name. Reports signal progress through the status
 * strip: StartLoadReport adds a status item and starts both timers, EndLoadReport queues that
 * item, and Timer1 removes it on its next tick.
 */
using System;
using System.Data;
using System.Drawing;
using System.IO;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using PRyNfW6mjuaTGj2S0j;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace الماس
{
	public partial class sysMain : Form
	{
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void PopulateMenu(int inParentId, TreeNode inTreeNode, ToolStripMenuItem mnu, DataTable dtSysObjects)
		{
			// Keeps runs of consecutive separator rows down to one separator; reset whenever a
			// real item is added. It starts false, so a separator row can still be the first entry
			// of a drop-down.
			bool separatorAdded = false;
			// URL tags of menu items that are shown but disabled when ProgramID is "DGUC"; matched
			// against the item's Tag with Array.IndexOf.
			string[] exceptionsItems = new string[62]
			{
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(5468),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(5452),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(5360),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(5634),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(5652),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(5612),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(159826),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(159856),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(159894),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(9654),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(159926),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(159960),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(9680),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(9972),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(9622),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(6424),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(159994),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160030),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160064),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160104),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160146),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160172),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160204),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160232),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160260),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160296),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160322),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160354),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160390),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160416),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160444),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160472),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160494),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160524),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160558),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160588),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160632),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160664),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160710),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160738),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160768),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160172),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160802),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160838),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10172),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10210),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10502),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10472),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10432),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10396),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10338),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10368),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10280),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10246),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10538),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10578),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160866),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160894),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160922),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10876),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10722),
			x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160962)
			};
			// Children of the current level only, e.g. inParentId 5 gives the filter "ParentId=5";
			// the recursion below descends one level per call.
			DataRow[] array = dtSysObjects.Select("ParentId=" + Conversions.ToString(inParentId));
			DataRow[] array2 = array;
			foreach (DataRow dataRow in array2)
			{
				// Rows with PlGrp "h" are hidden from everyone but administrators, before any type
				// or access check.
				if (Conversions.ToBoolean(Operators.AndObject(Operators.NotObject(clsGeneralModule.sysLogin.IsAdministrator), Operators.CompareObjectEqual(dataRow["PlGrp"], "h", TextCompare: false))))
				{
					continue;
				}
				// A "|" row is a separator and never becomes a tree node or a recursion point.
				if (Operators.CompareString(Strings.Trim(dataRow["Type"].ToString()), "|", TextCompare: false) == 0)
				{
					if (!separatorAdded)
					{
						ToolStripSeparator value = new ToolStripSeparator();
						mnu.DropDownItems.Add(value);
						separatorAdded = true;
					}
				}
				else if (InHGD(Conversions.ToString(dataRow["ObjId"])))
				{
					separatorAdded = false;
					ToolStripMenuItem toolStripMenuItem = new ToolStripMenuItem();
					toolStripMenuItem.Text = Conversions.ToString(dataRow["Text"]);
					// The URL is what MenuItem_Click and OpenForms receive later, so the Tag must
					// hold it as a string.
					toolStripMenuItem.Tag = dataRow["URL"].ToString();
					if (dataRow["Picture"] != DBNull.Value)
					{
						// An empty picture blob makes SetPic return null, leaving the item without
						// an image.
						toolStripMenuItem.Image = SetPic((byte[])dataRow["Picture"]);
						toolStripMenuItem.ImageTransparentColor = Color.Fuchsia;
					}
					mnu.DropDownItems.Add(toolStripMenuItem);
					// Runs after the item is added, so excepted items stay visible and only their
					// Enabled state changes.
					if (Operators.CompareString(clsGeneralModule.ProgramID, "DGUC", TextCompare: false) == 0 && Array.IndexOf(exceptionsItems, toolStripMenuItem.Tag) >= 0)
					{
						toolStripMenuItem.Enabled = false;
					}
					// Type "a" items get no click handler; they still hold children through the
					// recursion below.
					if (Operators.CompareString(Strings.Trim(dataRow["Type"].ToString()), "a", TextCompare: false) != 0)
					{
						toolStripMenuItem.Click += MenuItem_Click;
					}
					TreeNode treeNode = new TreeNode(dataRow["Text"].ToString());
					treeNode.Tag = dataRow["URL"].ToString();
					// Type picks the tree icon: "v" 2, "m" 3, "p" 4; any other type keeps the
					// node's default ImageIndex, which TreeView_DoubleClick compares with -1
					// before opening anything.
					string a = Strings.Trim(dataRow["Type"].ToString());
					if (Operators.CompareString(a, "v", TextCompare: false) == 0)
					{
						treeNode.ImageIndex = 2;
						treeNode.SelectedImageIndex = 2;
					}
					else if (Operators.CompareString(a, "m", TextCompare: false) == 0)
					{
						treeNode.ImageIndex = 3;
						treeNode.SelectedImageIndex = 3;
					}
					else if (Operators.CompareString(a, "p", TextCompare: false) == 0)
					{
						treeNode.ImageIndex = 4;
						treeNode.SelectedImageIndex = 4;
					}
					inTreeNode.Nodes.Add(treeNode);
					// Recurses with this row's ObjId as the new parent, filling both the new menu
					// item and the new node with the same children.
					PopulateMenu(Conversions.ToInteger(dataRow["ObjId"]), treeNode, toolStripMenuItem, dtSysObjects);
				}
			}
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private Image SetPic(byte[] arrPicture)
		{
			// The stream is left open because Image.FromStream needs its source stream for the
			// life of the image.
			MemoryStream stream = new MemoryStream(arrPicture);
			if (stream.Length == 0L)
			{
				return null;
			}
			return Image.FromStream(stream);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private bool InHGD(string id)
		{
            // Administrators see every object; others need an exact, case-sensitive match of the
            // id in U_HGD.
            if (clsGeneralModule.sysLogin.IsAdministrator)
			{
				return true;
			}
			string[] u_HGD = clsGeneralModule.sysAccess.U_HGD;
			foreach (string text in u_HGD)
			{
				if (Operators.CompareString(text, id, TextCompare: false) == 0)
				{
					return true;
				}
			}
			return false;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void FileExit_Click(object sender, EventArgs e) {
            Application.Exit();
        }

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void TreeView_DoubleClick(object sender, EventArgs e)
		{
			// Only nodes with a set ImageIndex open a form, so nodes of types other than "v", "m"
			// and "p" do nothing on double-click.
			if (TreeView.SelectedNode != null && TreeView.SelectedNode.Tag != DBNull.Value && TreeView.SelectedNode.ImageIndex != -1)
			{
				OpenForms(Conversions.ToString(TreeView.SelectedNode.Tag));
			}
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void TreeView_KeyDown(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Return)
			{
				// Enter reuses the double-click path, so the same node checks apply.
				TreeView_DoubleClick(null, e);
			}
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void frmMain_KeyDown(object sender, KeyEventArgs e)
		{
			switch (e.KeyCode)
			{
				case Keys.F12:
					// F12 toggles between borderless and sizable; both branches maximize, so the
					// window fills the screen either way.
					if (FormBorderStyle == FormBorderStyle.None)
					{
						FormBorderStyle = FormBorderStyle.Sizable;
						WindowState = FormWindowState.Maximized;
					}
					else
					{
						FormBorderStyle = FormBorderStyle.None;
						WindowState = FormWindowState.Maximized;
					}
					break;
				case Keys.F4:
					tsbClose_Click(null, null);
					break;
				case Keys.F1:
					btnHelp_Click(null, null);
					break;
				default:
					// Ctrl+L and Ctrl+O open fixed forms by name, Ctrl+P prints, and Ctrl+1 to
					// Ctrl+8 act as clicks on toolbar buttons tsb0 to tsb7.
					if (e.Control && e.KeyCode == Keys.L)
					{
						OpenForms(x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10638));
					}
					else if (e.Control && e.KeyCode == Keys.O)
					{
						OpenForms(x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10930));
					}
					else if (e.Control && e.KeyCode == Keys.P)
					{
						btnPrint_Click(null, null);
					}
					else if (e.Control && e.KeyCode == Keys.D1)
					{
						tsb_Click(tsb0, null);
					}
					else if (e.Control && e.KeyCode == Keys.D2)
					{
						tsb_Click(tsb1, null);
					}
					else if (e.Control && e.KeyCode == Keys.D3)
					{
						tsb_Click(tsb2, null);
					}
					else if (e.Control && e.KeyCode == Keys.D4)
					{
						tsb_Click(tsb3, null);
					}
					else if (e.Control && e.KeyCode == Keys.D5)
					{
						tsb_Click(tsb4, null);
					}
					else if (e.Control && e.KeyCode == Keys.D6)
					{
						tsb_Click(tsb5, null);
					}
					else if (e.Control && e.KeyCode == Keys.D7)
					{
						tsb_Click(tsb6, null);
					}
					else
					{
						// Any other key combination leaves without action.
						if (!(e.Control && e.KeyCode == Keys.D8))
						{
							break;
						}
						tsb_Click(tsb7, null);
					}
					break;
			}
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void PictureBox1_Click(object sender, EventArgs e) {
            // With Splitter1 visible this swaps the two panels: open and visible becomes
            // collapsed, and the next click reverses it. Splitter1 itself is never changed here.
            pnlColsed.Visible = Splitter1.Visible == pnlOpend.Visible;
            pnlOpend.Visible = !pnlColsed.Visible;
        }

		[MethodImpl(MethodImplOptions.NoInlining)]
		public void SetStatusBar() {
			// Fills fixed slots in pairs of caption and value, so the strip must already hold at
			// least 10 items, or 12 for administrators, or the index throws.
			StatusStrip1.Items[0].Text = x2e4SAFyXo7xT4t2H1.x18ZyIKtY(62770);
			StatusStrip1.Items[1].Text = clsGeneralModule.sysLogin.UserName;
			StatusStrip1.Items[2].Text = x2e4SAFyXo7xT4t2H1.x18ZyIKtY(94732);
			StatusStrip1.Items[3].Text = clsGeneralModule.sysLogin.MarkzName;
			StatusStrip1.Items[4].Text = x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161144);
			StatusStrip1.Items[5].Text = clsGeneralModule.sysLogin.DaftarName;
			StatusStrip1.Items[6].Text = x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161158);
			StatusStrip1.Items[7].Text = clsGeneralModule.sysLogin.CompanyName;
			StatusStrip1.Items[8].Text = x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161184);
			StatusStrip1.Items[9].Text = clsGeneralModule.sysLogin.YearMali;
			// Non-administrators never get the database slots written, so items 10 and 11 keep
			// whatever text they had.
			if (!clsGeneralModule.sysLogin.IsAdministrator)
			{
				return;
			}
			StatusStrip1.Items[10].Text = x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161206);
			StatusStrip1.Items[11].Text = clsGeneralModule.sysLogin.DBName;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		public void SetToolBar() {
			// Each button label comes from the VB program-settings registry area, in a section
			// made of the user id plus a fixed suffix, so each user has their own labels; a
			// missing value gives an empty label.
			tsb0.Text = Interaction.GetSetting(clsGeneralModule.ProgramRegEdit, clsGeneralModule.sysLogin.UserID + x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161234), x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2548), "");
			tsb1.Text = Interaction.GetSetting(clsGeneralModule.ProgramRegEdit, clsGeneralModule.sysLogin.UserID + x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161234), x2e4SAFyXo7xT4t2H1.x18ZyIKtY(27128), "");
			tsb2.Text = Interaction.GetSetting(clsGeneralModule.ProgramRegEdit, clsGeneralModule.sysLogin.UserID + x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161234), x2e4SAFyXo7xT4t2H1.x18ZyIKtY(61368), "");
			tsb3.Text = Interaction.GetSetting(clsGeneralModule.ProgramRegEdit, clsGeneralModule.sysLogin.UserID + x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161234), x2e4SAFyXo7xT4t2H1.x18ZyIKtY(81284), "");
			tsb4.Text = Interaction.GetSetting(clsGeneralModule.ProgramRegEdit, clsGeneralModule.sysLogin.UserID + x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161234), x2e4SAFyXo7xT4t2H1.x18ZyIKtY(81290), "");
			tsb5.Text = Interaction.GetSetting(clsGeneralModule.ProgramRegEdit, clsGeneralModule.sysLogin.UserID + x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161234), x2e4SAFyXo7xT4t2H1.x18ZyIKtY(63086), "");
			tsb6.Text = Interaction.GetSetting(clsGeneralModule.ProgramRegEdit, clsGeneralModule.sysLogin.UserID + x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161234), x2e4SAFyXo7xT4t2H1.x18ZyIKtY(81296), "");
			tsb7.Text = Interaction.GetSetting(clsGeneralModule.ProgramRegEdit, clsGeneralModule.sysLogin.UserID + x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161234), x2e4SAFyXo7xT4t2H1.x18ZyIKtY(81302), "");
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		public ToolStripItem StartLoadReport(string rptName)
		{
			// The new status item is appended at the end, which is why the return below reads the
			// last index.
			StatusStrip1.Items.Add(x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161244) + rptName + x2e4SAFyXo7xT4t2H1.x18ZyIKtY(13800));
			ToolStripProgressBar1.Visible = true;
			Timer1.Enabled = true;
			Timer2.Enabled = true;
			return StatusStrip1.Items[StatusStrip1.Items.Count - 1];
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		public void EndLoadReport(ToolStripItem toolStrip)
		{
			// Holds one finished item at a time; a second call before Timer1 ticks replaces the
			// first, which then stays on the strip.
			endReport = toolStrip;
			// Only the bar is hidden here; the timers keep running until Timer1 stops them.
			ToolStripProgressBar1.Visible = false;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void Timer1_Tick(object sender, EventArgs e)
		{
			if (endReport != null)
			{
				// Removal is deferred to the timer tick instead of happening in EndLoadReport.
				StatusStrip1.Items.Remove(endReport);
				endReport = null;
				// Timers stop only when 20 or more items remain after the removal; below that they
				// keep ticking.
				if (StatusStrip1.Items.Count >= 20)
				{
					ToolStripProgressBar1.Visible = false;
					Timer1.Enabled = false;
					Timer2.Enabled = false;
				}
			}
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void Timer2_Tick(object sender, EventArgs e)
		{
			if (ToolStripProgressBar1.Visible)
			{
				// Wraps to 0 at the maximum so PerformStep keeps cycling the bar instead of
				// stalling full.
				if (ToolStripProgressBar1.Value == ToolStripProgressBar1.Maximum)
				{
					ToolStripProgressBar1.Value = 0;
				}
				ToolStripProgressBar1.PerformStep();
			}
		}
	}
}
