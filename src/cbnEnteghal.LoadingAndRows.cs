/*
 * Loads a stored voucher and its lines into the form, and manages the grid rows of a voucher being
 * entered. CopyPayment reads the header from one view and the lines from another into dtNghdBnk.
 * In Recycle mode it switches to the recycle views. It then refreshes the sum, the current-row
 * editors and enablement. NewSanad clears that table, sets P_No to -1 and adds a first empty row
 * through btnRowNew_Click, with rows numbered from 1 in column 0 and the count mirrored in
 * txtRadif. Popup dialogs write chosen account codes, and the titles Title resolves for them, back
 * into the current grid row.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace الماس
{
	public partial class cbnEnteghal : clsForm
	{
		/// <summary>
		/// Looks up the voucher by the P_No and kind fields, or by R_No alone in Recycle mode, and
		/// loads header controls and lines.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void CopyPayment(int no)
		{
			SqlCommand cmdBnk = new SqlCommand("SELECT     Markaz_Code, No, Markaz_Name, SanadNo, Date FROM  vwNoghdBnk" + " WHERE     (Pno = " + this.P_No.ToString() + ") AND NoType = " + Conversions.ToString((int)this.kind), clsGeneralModule.DBYear);
			// In Recycle mode the query drops the NoType filter and selects NoType instead, so the
			// archive title below can be chosen from it.
			if (this.mformName == cbnEnteghal.frmName.Recycle)
			{
				cmdBnk.CommandText = "SELECT     Markaz_Code, No, Markaz_Name, SanadNo, Date, NoType FROM  vwNoghdBnkRecycle" + " WHERE     Pno = " + Conversions.ToString(this.R_No);
			}
			SqlDataReader rdTemp = cmdBnk.ExecuteReader();
			try
			{
				// When no header row matches, an error is shown and the form keeps whatever it
				// showed before.
				if (!rdTemp.Read())
				{
					Class_Library.MessageBox.ShowMessage("متاسفم! سند فعلی یافت نشد", Class_Library.MessageBox.MessageDlgType.Error);
					rdTemp.Close();
					return;
				}
				this.txtNo.Text = Conversions.ToString(rdTemp["No"]);
				// Tag keeps the loaded number so txtNo_Leave and the navigation handlers can tell
				// when the user has typed a different one.
				this.txtNo.Tag = this.txtNo.Text;
				this.txtMarkaz.Text = rdTemp["Markaz_Name"].ToString();
				// The center name is shown while its code rides along in Tag.
				this.txtMarkaz.Tag = rdTemp["Markaz_Code"].ToString();
				// A null SanadNo shows as an empty box rather than the text of DBNull.
				this.txtSanad.Text = Conversions.ToString(RuntimeHelpers.GetObjectValue(Interaction.IIf(rdTemp["SanadNo"] == DBNull.Value, "", rdTemp["SanadNo"])));
				this.txtDate.Text = Conversions.ToString(rdTemp["Date"]);
				if (this.mformName == cbnEnteghal.frmName.Recycle)
				{
					// NoType values 3 and 6 each get their own archive title, and any other value
					// falls to the third.
					if (Operators.ConditionalCompareObjectEqual(rdTemp["NoType"], 3, false))
					{
						this.lblTitle.Text = "سند بايگاني واريز حسابهای بانکی شماره " + this.txtNo.Text;
					}
					else if (Operators.ConditionalCompareObjectEqual(rdTemp["NoType"], 6, false))
					{
						this.lblTitle.Text = "سند بايگاني برداشت از حسابهای بانکی شماره " + this.txtNo.Text;
					}
					else
					{
						this.lblTitle.Text = "سند بايگاني انتقال حسابهای بانکی شماره " + this.txtNo.Text;
					}
				}
				// The reader is closed before the line query, which runs on the same DBYear
				// connection.
				rdTemp.Close();
				// Non-recycle modes get an edit or view title depending on inEdit, and Recycle has
				// no case here, so its title from above stays.
				switch (this.mformName)
				{
				case cbnEnteghal.frmName.Ashkhas:
					if (this.inEdit)
					{
						this.lblTitle.Text = "{ ویرایش ] ثبت وارياز برداشت اشخاص شماره " + this.txtNo.Text;
					}
					else
					{
						this.lblTitle.Text = "{ مشاهده ] ثبت وارياز برداشت اشخاص شماره " + this.txtNo.Text;
					}
					break;
				case cbnEnteghal.frmName.Hesabha:
					if (this.inEdit)
					{
						this.lblTitle.Text = "{ ویرایش ] ثبت وارياز برداشت از حسابهای بانكی شماره " + this.txtNo.Text;
					}
					else
					{
						this.lblTitle.Text = "{ مشاهده ] ثبت وارياز برداشت از حسابهای بانكی شماره " + this.txtNo.Text;
					}
					break;
				case cbnEnteghal.frmName.PCheckM:
					if (this.inEdit)
					{
						this.lblTitle.Text = "{ ویرایش ] ثبت وصول و پرداخت چكهای شخصی شماره " + this.txtNo.Text;
					}
					else
					{
						this.lblTitle.Text = "{ مشاهده ] ثبت وصول و پرداخت چكهای شخصی شماره " + this.txtNo.Text;
					}
					break;
				}
				cmdBnk = new SqlCommand("SELECT     TafsiliCode, CostsKindName, Code2, Moein2Title, Description, Mab, RadifBno, BnotHesabCheckKindTitle" + " FROM         vwS_Noghd_Bnotik WHERE NoKind=" + Conversions.ToString(this.P_No) + " AND NoType =" + Conversions.ToString((int)this.kind) + " ORDER BY RadifBno", clsGeneralModule.DBYear);
				if (this.mformName == cbnEnteghal.frmName.Recycle)
				{
					cmdBnk.CommandText = "SELECT     TafsiliCode, CostsKindName, Code2, Moein2Title, Description, Mab, RadifBno, BnotHesabCheckKindTitle" + " FROM         vwS_Noghd_Bnotik_Recycle  WHERE NoKind=" + Conversions.ToString(this.R_No) + " ORDER BY RadifBno";
				}
				// Clearing first stops Fill from appending to the rows of a previously shown
				// voucher.
				this.dtNghdBnk.Clear();
				new SqlDataAdapter(cmdBnk).Fill(this.dtNghdBnk);
				// Each loaded row gets its amount reformatted as money text and both account
				// titles looked up, one Title query per code, so a voucher with 5 lines makes 10
				// extra queries.
				foreach (object obj in this.dtNghdBnk.Rows)
				{
					DataRow r = (DataRow)obj;
					r["Mab"] = Class_Library.Functions.Float2Money(Conversions.ToString(r["Mab"]));
					r["Title1"] = this.Title(Conversions.ToString(r["Code1."]));
					r["Title2"] = this.Title(Conversions.ToString(r["Code2."]));
				}
				this.txtRadif.Text = Conversions.ToString(this.dtNghdBnk.Rows.Count);
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				rdTemp.Close();
				Class_Library.MessageBox.ShowMessage(ex.Message, Class_Library.MessageBox.MessageDlgType.Error);
				ProjectData.ClearProjectError();
				return;
			}
			// Recompute the sum, sync the row editors and set enablement only after a successful
			// load.
			this.colMab_txtLeave(null, null);
			this.grdNghdBnk_CurrentRowChange(null);
			this.EnableForm(this.inEdit);
		}

		/// <summary>
		/// Resets the form for a new voucher, and P_No = -1 marks the unsaved state that the
		/// navigation handlers and txtNo_Leave test for.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void NewSanad()
		{
			this.dtNghdBnk.Clear();
			this.P_No = -1;
			this.inEdit = true;
			if (this.mformName == cbnEnteghal.frmName.Ashkhas)
			{
				this.lblTitle.Text = "ثبت واريز ٬ برداشت اشخاص بابت واريزهاي نقدي و چكهاي شخصي";
			}
			else if (this.mformName == cbnEnteghal.frmName.Hesabha)
			{
				this.lblTitle.Text = "ثبت واريز٬ برداشت از حسابهاي بانكي";
			}
			else
			{
				this.lblTitle.Text = "ثبت وصول٬ پرداخت چكهاي شخصي";
			}
			this.txtMarkaz.Text = clsGeneralModule.sysLogin.MarkzName;
			this.txtMarkaz.Tag = clsGeneralModule.sysLogin.MarkzCode;
			// The proposed number comes from Max, keyed by the kind and the user id, and Tag keeps
			// it so the navigation handlers can pass it to ExitFromReserv if the user moves away.
			this.txtNo.Text = Conversions.ToString(clsGeneralModule.Max("No", "Select", "No|" + Class_Library.Functions.SetCode(Conversions.ToString((int)this.kind), 2), clsGeneralModule.sysLogin.UserID, "NoType", Conversions.ToString((int)this.kind)));
			this.txtNo.Tag = this.txtNo.Text;
			this.txtMabD.Text = "";
			this.txtMabD.Tag = "";
			this.lblArzSymbol.Text = "";
			// Only the first ten characters of sysInfo.today are used as the date.
			this.txtDate.Text = clsGeneralModule.sysInfo.today.Substring(0, 10);
			this.txtSanad.Text = "";
			this.txtSharh.Text = "";
			this.txtRadif.Text = "0";
			this.lblSum.Text = "0";
			this.EnableForm(true);
			this.EnableBtn(cbnEnteghal.FormStatus.New);
			// Starts the grid with one empty line; the table was just cleared, so the validation
			// loop in btnRowNew_Click is skipped.
			this.btnRowNew_Click(null, null);
			this.txtNo.Enabled = true;
			this.txtNo.Focus();
		}

		/// <summary>
		/// Adds a line only when every existing line has both codes and a nonzero amount; otherwise
		/// it focuses the first incomplete cell and returns.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void btnRowNew_Click(object sender, EventArgs e)
		{
			// First pushes the text being typed in the current code or amount editor into the grid
			// so the checks below see it.
			if (this.dtNghdBnk.Rows.Count > 0)
			{
				if (this.grdNghdBnk.CurrentCell.ColumnNumber == 1)
				{
					this.grdNghdBnk[this.grdNghdBnk.CurrentRowIndex, 1] = this.colCode1.txt;
				}
				else if (this.grdNghdBnk.CurrentCell.ColumnNumber == 4)
				{
					this.grdNghdBnk[this.grdNghdBnk.CurrentRowIndex, 4] = this.colCode2.txt;
				}
				else if (this.grdNghdBnk.CurrentCell.ColumnNumber == 3)
				{
					this.grdNghdBnk[this.grdNghdBnk.CurrentRowIndex, 3] = this.colMab.txt;
				}
				int first = 0;
				int last = this.dtNghdBnk.Rows.Count - 1;
				int i;
				// Nulls become "" in the code columns and 0 in the amount column, and the first
				// row found missing code 1, then code 2, then a nonzero amount gets the focus; for
				// example a row with both codes and amount "" becomes 0 and column 3 is focused.
				for (i = first; i <= last; i++)
				{
					if (this.grdNghdBnk[i, 1] == DBNull.Value)
					{
						this.grdNghdBnk[i, 1] = "";
					}
					if (this.grdNghdBnk[i, 1] == DBNull.Value)
					{
						this.grdNghdBnk[i, 1] = "";
					}
					if (this.grdNghdBnk[i, 4] == DBNull.Value)
					{
						this.grdNghdBnk[i, 4] = "";
					}
					if (this.grdNghdBnk[i, 3] == DBNull.Value)
					{
						this.grdNghdBnk[i, 3] = 0;
					}
					if (Operators.ConditionalCompareObjectEqual(this.grdNghdBnk[i, 3], "", false))
					{
						this.grdNghdBnk[i, 3] = 0;
					}
					if (Operators.ConditionalCompareObjectEqual(this.grdNghdBnk[i, 1], "", false))
					{
						this.grdNghdBnk.Focus();
						this.grdNghdBnk.FocusCell(i, 1);
						return;
					}
					if (Operators.ConditionalCompareObjectEqual(this.grdNghdBnk[i, 1], "", false))
					{
						this.grdNghdBnk.Focus();
						this.grdNghdBnk.FocusCell(i, 1);
						return;
					}
					if (Operators.ConditionalCompareObjectEqual(this.grdNghdBnk[i, 4], "", false))
					{
						this.grdNghdBnk.Focus();
						this.grdNghdBnk.FocusCell(i, 4);
						return;
					}
					if (Operators.ConditionalCompareObjectEqual(this.grdNghdBnk[i, 3], 0, false))
					{
						this.grdNghdBnk.Focus();
						this.grdNghdBnk.FocusCell(i, 3);
						return;
					}
				}
			}
			DataRow rw = this.dtNghdBnk.NewRow();
			// Column 0 holds the one-based line number, so with three rows the new one gets 4.
			rw[0] = this.dtNghdBnk.Rows.Count + 1;
			this.codeP1 = "";
			this.codeP2 = "";
			rw["Mab"] = "0";
			rw["Code1."] = "";
			rw["Code2."] = "";
			this.dtNghdBnk.Rows.Add(rw);
			Label txtRadif = this.txtRadif;
			txtRadif.Text = Conversions.ToString(Conversions.ToDouble(txtRadif.Text) + 1.0);
			this.grdNghdBnk.Focus();
			// The new row's number minus one is its zero-based grid index, so column 1 of that row
			// gets the focus.
			this.grdNghdBnk.FocusCell(0, Conversions.ToInteger(Operators.SubtractObject(rw[0], 1)), 1);
			this.colCode1.TextBox.Focus();
		}

		/// <summary>
		/// With a single row it blanks that row instead of deleting it, so the grid never becomes
		/// empty. Otherwise it removes the current row and renumbers the rows after it.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void btnRowDel_Click(object sender, EventArgs e)
		{
			if (this.dtNghdBnk.Rows.Count == 0)
			{
				return;
			}
			if (this.dtNghdBnk.Rows.Count == 1)
			{
				DataTable dt = this.dtNghdBnk;
				dt.Rows[0][0] = 1;
				dt.Rows[0]["Code1."] = "";
				dt.Rows[0]["Title1"] = "";
				dt.Rows[0]["Code2."] = "";
				dt.Rows[0]["Title2"] = "";
				dt.Rows[0]["Mab"] = "0";
				dt.Rows[0]["Arz"] = 0;
				dt.Rows[0]["Description"] = "";
				dt.Rows[0]["ArzSymbol"] = "";
				dt.Rows[0]["CheckDate"] = "";
				dt.Rows[0]["ShCheck"] = "";
				dt.Rows[0]["BankShobe"] = "";
				dt.Rows[0]["NoKind"] = -1;
				this.grdNghdBnk_CurrentRowChange(null);
				this.lblSum.Text = "0";
				this.codeP1 = "";
				this.codeP2 = "";
			}
			else
			{
				int i = this.grdNghdBnk.CurrentCell.RowNumber;
				this.dtNghdBnk.Rows[i].Delete();
				// AcceptChanges drops the deleted row from Rows so Count and the indexes used for
				// renumbering reflect only the remaining rows.
				this.dtNghdBnk.AcceptChanges();
				int first = i;
				int last = this.dtNghdBnk.Rows.Count - 1;
				// Only rows from the removed position onward shift; deleting index 1 of 4 leaves
				// new indexes 1 and 2 renumbered to 2 and 3.
				for (i = first; i <= last; i++)
				{
					this.dtNghdBnk.Rows[i][0] = i + 1;
				}
			}
			Label txtRadif = this.txtRadif;
			txtRadif.Text = Conversions.ToString(Conversions.ToDouble(txtRadif.Text) - 1.0);
			// Recomputes the sum after the removal.
			this.colMab_txtLeave(null, null);
		}

		/// <summary>
		/// In Ashkhas mode the code is picked from a dialog opened with a fixed caption; other
		/// modes open it with BankName.Onvan. Either dialog is bound to the column's text box.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void colCode1_btnClick(object sender, EventArgs e)
		{
			if (this.mformName == cbnEnteghal.frmName.Ashkhas)
			{
				this.PopupCode1 = new dlgAccMenuAcc("تفصيلي اشخاص", this.colCode1.TextBox);
				return;
			}
			this.PopupCode1 = new dlgAccMenuAcc(dlgAccMenuAcc.BankName.Onvan, "", 0, this.colCode1.TextBox);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void colCode2_btnClick(object sender, EventArgs e)
		{
			if (this.mformName == cbnEnteghal.frmName.Ashkhas)
			{
				this.PopupCode2 = new dlgAccMenuAcc("تفصيلي اشخاص", this.colCode2.TextBox);
				return;
			}
			this.PopupCode2 = new dlgAccMenuAcc(dlgAccMenuAcc.BankName.Onvan, "", 0, this.colCode2.TextBox);
		}

		/// <summary>
		/// An empty returnTitle means nothing was chosen, so the row is left unchanged; the dialog
		/// is disposed in both cases.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void PopopCode1_Closed(object sender, EventArgs e)
		{
			if (Operators.CompareString(this.PopupCode1.returnTitle, "", false) != 0)
			{
				// The chosen code is written to the table row with its title looked up through
				// Title, and the column editor text is synced to it.
				DataRow r = this.dtNghdBnk.Rows[this.grdNghdBnk.CurrentRowIndex];
				r["Title1"] = this.Title(this.PopupCode1.returnCode);
				r["Code1."] = this.PopupCode1.returnCode;
				this.colCode1.txt = this.PopupCode1.returnCode;
			}
			this.PopupCode1.Dispose();
		}

		/// <summary>
		/// Same handling as PopopCode1_Closed for the second code column.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void PopopCode2_Closed(object sender, EventArgs e)
		{
			if (Operators.CompareString(this.PopupCode2.returnTitle, "", false) != 0)
			{
				DataRow r = this.dtNghdBnk.Rows[this.grdNghdBnk.CurrentRowIndex];
				r["Title2"] = this.Title(this.PopupCode2.returnCode);
				r["Code2."] = this.PopupCode2.returnCode;
				this.colCode2.txt = this.PopupCode2.returnCode;
			}
			this.PopupCode2.Dispose();
		}

		/// <summary>
		/// Returns the trimmed Title of the A_Accounting row with this Code, or "" when none
		/// exists, since reading column 0 after a false Read throws and the catch supplies "".
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		public string Title(string codeACC)
		{
			SqlDataReader rdTitle = null;
			try
			{
				SqlCommand cmdTitle = new SqlCommand("SELECT Title FROM A_Accounting WHERE (Code=@Code)", clsGeneralModule.DBYear);
				cmdTitle.Parameters.AddWithValue("@Code", codeACC);
				rdTitle = cmdTitle.ExecuteReader();
				rdTitle.Read();
				codeACC = Strings.Trim(Conversions.ToString(rdTitle[0]));
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				codeACC = "";
				ProjectData.ClearProjectError();
			}
			finally
			{
				// The reader is closed whether or not a title was found.
				if (rdTitle != null)
				{
					rdTitle.Close();
				}
			}
			return codeACC;
		}

		/// <summary>
		/// Returns false and shows an error when any row other than row already holds the same
		/// nonempty ShCheck. For example, rows {"", "123", "456"} with check "123" give false for
		/// row 2 and true for row 1.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private bool IsUniqCheck(string check, int row)
		{
			int first = 0;
			int last = this.dtNghdBnk.Rows.Count - 1;
			for (int i = first; i <= last; i++)
			{
				if (i != row)
				{
					if (Operators.CompareString(this.dtNghdBnk.Rows[i]["ShCheck"].ToString(), "", false) != 0)
					{
						if (Operators.CompareString(this.dtNghdBnk.Rows[i]["ShCheck"].ToString(), check, false) == 0)
						{
							Class_Library.MessageBox.ShowMessage("اين شماره چك قبلا سند زده شده است", Class_Library.MessageBox.MessageDlgType.Error);
							this.grdNghdBnk.Focus();
							return false;
						}
					}
				}
			}
			return true;
		}

		/// <summary>
		/// Copies the picked check's number, date, bank, kind, currency fields and amount into the
		/// current row, only when a number came back that no other row uses.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void PopupCheck_Closed(object sender, EventArgs e)
		{
			if (Operators.CompareString(this.PopupCheck.returnCode, "", false) != 0 && this.IsUniqCheck(this.PopupCheck.returnCode, this.grdNghdBnk.CurrentCell.RowNumber))
			{
				this.dtNghdBnk.Rows[this.grdNghdBnk.CurrentRowIndex]["ShCheck"] = this.PopupCheck.returnCode;
				this.dtNghdBnk.Rows[this.grdNghdBnk.CurrentRowIndex]["CheckDate"] = this.PopupCheck.returnDate;
				this.dtNghdBnk.Rows[this.grdNghdBnk.CurrentRowIndex]["BankShobe"] = this.PopupCheck.returnBankShobe;
				// NoKind and Mab pass through Int2Money before being stored.
				this.dtNghdBnk.Rows[this.grdNghdBnk.CurrentRowIndex]["NoKind"] = Class_Library.Functions.Int2Money(this.PopupCheck.returnKind);
				this.dtNghdBnk.Rows[this.grdNghdBnk.CurrentRowIndex]["Arz"] = this.PopupCheck.returnArzMab;
				this.dtNghdBnk.Rows[this.grdNghdBnk.CurrentRowIndex]["ArzSymbol"] = this.PopupCheck.returnArzSymbol;
				this.dtNghdBnk.Rows[this.grdNghdBnk.CurrentRowIndex]["ArzType"] = this.PopupCheck.returnArzType;
				this.dtNghdBnk.Rows[this.grdNghdBnk.CurrentRowIndex]["ArzCoefficient"] = this.PopupCheck.returnArzEqual;
				this.dtNghdBnk.Rows[this.grdNghdBnk.CurrentRowIndex]["Mab"] = Class_Library.Functions.Int2Money(this.PopupCheck.returnMab);
				// Refreshes the row editors so they show the values just written.
				this.grdNghdBnk_CurrentRowChange(null);
			}
			this.PopupCheck.Dispose();
		}
	}
}
