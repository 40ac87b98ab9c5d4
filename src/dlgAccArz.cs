/*
 * A currency dialog: the user picks a currency type and enters an amount and its equivalent. The
 * constructor reads every row of tblAccArz into cmbArzType and into two lists kept in the same row
 * order, so a combo index also selects that row's equivalent and symbol. On load, a caller-set
 * ArzType selects its matching item, and each selection copies the stored equivalent into
 * txtEqual. OK validates the fields and returns the chosen row's symbol in ArzSymbol.
 */
using System;
using System.Collections;
using System.Data;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;

using Class_Library;
using Component_Library;
using System.Data.SqlClient;
using MessageBox = Class_Library.MessageBox;

namespace الماس
{
	public partial class dlgAccArz
	{
		/// <summary>
		/// Holds each row's equivalent, at the same index as its combo item.
		/// </summary>
		private ArrayList aryEzual;
		private ArrayList arySymbol;
		public string ArzType;
		public string ArzSymbol;
		//********************************* btnOK_Click
		private void btnOK_Click(object sender, EventArgs e)
		{
			if (!CheckInformation())
				return;
			// This index is valid because CheckInformation rejects an empty combo text.
			ArzSymbol = Conversions.ToString(arySymbol[cmbArzType.SelectedIndex]);
			this.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.Close();
		}
		//********************************* CheckInformation
		private bool CheckInformation()
		{
			// Checks the fields in order; the first empty one gets an error message and focus, and
			// the method returns false.
			if (Operators.CompareString(cmbArzType.Text, "", false) == 0)
			{
				MessageBox.ShowMessage("نوع ارز وارد نشده است.", MessageBox.MessageDlgType.Error);
				cmbArzType.Focus();
			}
			else if (Operators.CompareString(txtArz.Text, "", false) == 0)
			{
				MessageBox.ShowMessage("مبلغ ارز وارد نشده است.", MessageBox.MessageDlgType.Error);
				txtArz.Focus();

			}
			else if (Operators.CompareString(txtEqual.Text, "", false) == 0)
			{
				MessageBox.ShowMessage("معادل ارز وارد نشده است.", MessageBox.MessageDlgType.Error);
				txtEqual.Focus();

			}
			else
			{
				return true;
			}
			return false;
		}
		//********************************* dlgAccArz_Load
		private void dlgAccArz_Load(object sender, EventArgs e)
		{
			// Changing SelectedIndex fires cmbArzType_SelectedIndexChanged, which overwrites
			// txtEqual. Saving the text first lets a value set before the dialog opened be put
			// back.
			string OldEzual = txtEqual.Text;
			if (Operators.CompareString(ArzType, "", false) != 0)
			{
				cmbArzType.SelectedIndex = cmbArzType.FindTag(ArzType);
				if (Operators.CompareString(OldEzual, "", false) != 0)
				{
					txtEqual.Text = OldEzual;
				}
			}
			else if (cmbArzType.Items.Count > 0)
			{
				cmbArzType.SelectedIndex = 0;
			}
			txtArz.Focus();
		}
		//******************************* btnNew_Click
		private void btnNew_Click(object sender, EventArgs e)
		{
			if (!clsGeneralModule.sysAccess.U_ADD)
			{
				MessageBox.ShowMessage("کاربر جاری اجازه انجام این عمل را ندارد.", MessageBox.MessageDlgType.Error);
				return;
			}
			var with_1 = new مالی.dlgAccArzDefine(null);
			with_1.Text = "تعریف ارز";
			with_1.ShowDialog();
			with_1.Dispose();
			with_1 = null;
			// btnNew has DialogResult Cancel, so without this reset the click would also close the
			// dialog.
			DialogResult = DialogResult.None;
			dlgAccArz_Load(null, null);
		}
		//********************************* cmbArzType_SelectedIndexChanged
		private void cmbArzType_SelectedIndexChanged(object sender, EventArgs e)
		{
			txtEqual.Text = Conversions.ToString(aryEzual[cmbArzType.SelectedIndex]);
		}
		public dlgAccArz()
		{
			Load += new EventHandler(dlgAccArz_Load);
			aryEzual = new ArrayList();
			arySymbol = new ArrayList();
			InitializeComponent();
			// The combo is filled after InitializeComponent because cmbArzType does not exist
			// before it runs.
			var Da = new SqlDataAdapter("SELECT * FROM tblAccArz", clsGeneralModule.DBBase);
			DataRow Dr;
			var Rs = new DataSet();
			Rs.Clear();
			aryEzual.Clear();
			arySymbol.Clear();
			cmbArzType.Items.Clear();
			Da.Fill(Rs);
			foreach (DataRow tempLoopVar_Dr in Rs.Tables[0].Rows)
			{
				Dr = tempLoopVar_Dr;
				aryEzual.Add(RuntimeHelpers.GetObjectValue(Dr["برابر"]));
				arySymbol.Add(RuntimeHelpers.GetObjectValue(Dr["Symbol"]));
				cmbArzType.AddItem(RuntimeHelpers.GetObjectValue(Dr["نوع"]), Conversions.ToString(Dr["شماره"]));
			}
		}
	}
}
