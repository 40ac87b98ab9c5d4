/*
 * Handles the keyboard shortcuts, Enter-key navigation and per-line editing of a form whose lines
 * are rows of dtNghdBnk shown in grdNghdBnk. Key presses call the same handlers a button click
 * would. When the current grid row changes, the row's Type sets which columns are editable,
 * WriteLineInfo copies the row into the side controls, and colMab_txtLeave recomputes the cash,
 * check and overall totals. btnEdit_Click asks the database for permission before switching the
 * form into edit mode. mformName (Daryaft or Pardakht) selects between variants throughout.
 */
#pragma warning disable 109
#pragma warning disable 162
#pragma warning disable 219
#pragma warning disable 414
namespace الماس
{
	using System;
	using System.Windows.Forms;
	using VB = Microsoft.VisualBasic;
	using Microsoft.VisualBasic.CompilerServices;
	
	
	public partial class cbnDP : Class_Library.clsForm
	{
        #region منابع فرم
        //********************************* Insert: افزودن سطر جدید
        //********************************* F2: بردن فوکوس به گرید
        //********************************* F6: مانده حساب
        //********************************* Insert: جدید
        //********************************* Ctrl + V: ویرایش
        //********************************* Delete + Ctrl: حذف سطر گرید
        //********************************* Ctrl + Delete: حذف
        //********************************* Ctrl + E: ویرایش
        //********************************* Ctrl + S: ذخیره
        #endregion

		private void cbnDP_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			// Branches are tested in order and the first match wins, so Insert adds a grid row
			// whenever btnRowNew is visible and creates a new document only otherwise.
			if (e.KeyCode == Keys.Insert & btnRowNew.Visible)
			{
				// Handlers are called with null sender and arguments, so they must not read
				// either.
				btnRowNew_Click(null, null);
			}
			else if (e.KeyCode == Keys.Insert & btnNew.Visible & btnNew.Enabled)
			{
				btnNew_Click(null, null);
			}
			else if (e.Control & e.KeyCode == Keys.V & btnEdit.Visible)
			{
				btnEdit_Click(null, null);
			}
			else if (e.Control & e.KeyCode == Keys.Delete & btnRowDel.Visible)
			{
				// Ctrl+Delete removes the grid row when btnRowDel is visible; the whole-document
				// delete below is reached only when it is hidden.
				btnRowDel_Click(null, null);
			}
			else if (e.Control & e.KeyCode == Keys.Delete & btnDelete.Visible)
			{
				btnDelete_Click(null, null);
			}
			else if (e.Control & e.KeyCode == Keys.E & btnEdit.Visible)
			{
				btnEdit_Click(null, null);
			}
			else if (e.Control & e.KeyCode == Keys.S)
			{
				// Ctrl+S calls the save handler with no visibility or enabled check here.
				btnSave_Click(null, null);
			}
			else if (e.KeyCode == Keys.F2)
			{
				grdNghdBnk.Focus();
			}
			else if (e.KeyCode == Keys.F6)
			{
				btnMandeAcc_Click(null, null);
			}
			else if (sender == txtNo & e.KeyCode == Keys.Return)
			{
				// Enter in txtNo runs txtNo_Leave directly, as if focus had left the box.
				txtNo_Leave(null, null);
			}
			else if ((sender == txtSharh | sender == cmbKindC) & e.KeyCode == Keys.Return)
			{
				// Enter in the description or check-kind box goes to the amount box when it is
				// enabled, otherwise on to the next grid line.
				if (txtMabD.Enabled)
				{
					txtMabD.Focus();
				}
				else
				{
					// On the last row Enter appends a row; otherwise it focuses column 1 of the
					// next row. With 3 rows, index 2 appends and index 0 moves to row 1.
					if (grdNghdBnk.CurrentRowIndex == dtNghdBnk.Rows.Count - 1)
					{
						btnRowNew_Click(null, null);
					}
					else
					{
						grdNghdBnk.FocusCell(styleIndx, grdNghdBnk.CurrentRowIndex + 1, 1);
					}
				}
			}
			else if (sender == txtMabD & e.KeyCode == Keys.Return)
			{
				if (grdNghdBnk.CurrentRowIndex == dtNghdBnk.Rows.Count - 1)
				{
					btnRowNew_Click(null, null);
				}
				else
				{
					grdNghdBnk.FocusCell(styleIndx, grdNghdBnk.CurrentRowIndex + 1, 1);
				}
			}
			else if (sender == txtMoshtari && e.KeyCode == Keys.Return && txtMoshtari.Enabled)
			{
				// Enter in txtMoshtari moves into the grid at its first cell.
				grdNghdBnk.Focus();
				grdNghdBnk.FocusCell(0, 1);
			}
			else if (e.KeyCode == Keys.Next)
			{
				// Page Down (Keys.Next) calls btnPreview_Click and Page Up (Keys.Prior) calls
				// btnNext_Click.
				btnPreview_Click(null, null);
			}
			else if (e.KeyCode == Keys.Prior)
			{
				btnNext_Click(null, null);
			}
		}

		/// <summary>
		/// Opens the help topic for the current form kind; other mformName values show nothing.
		/// </summary>
		public override void btnHelp_Click()
		{
			switch (mformName)
			{
				case frmName.Daryaft:
					System.Windows.Forms.Help.ShowHelp(this, Class_Library.clsGeneralModule.HelpURL, "edit.Topics.deryaft.htm");
					break;
				case frmName.Pardakht:
					System.Windows.Forms.Help.ShowHelp(this, Class_Library.clsGeneralModule.HelpURL, "edit.Topics.pardakht.htm");
					break;
			}
		}
		
		private void grdNghdBnk_EnterKeyPressed(ref System.Windows.Forms.Message msg, Keys keyData)
		{
			int nCol = grdNghdBnk.CurrentCell.ColumnNumber;
			// An empty code cell keeps focus on that cell and runs its column button handler
			// instead of moving right.
			if (nCol == nCode && Operators.CompareString(colCode.txt, "", false) == 0)
			{
				grdNghdBnk.FocusCell(styleIndx, grdNghdBnk.CurrentRowIndex, nCode);
				colCode.TextBox.Focus();
				colCode_btnClick(null, null);
			}
			else if (nCol == nCheck && Operators.CompareString(colCheck.txt, "", false) == 0 & !colCheck.ReadOnly)
			{
				grdNghdBnk.FocusCell(styleIndx, grdNghdBnk.CurrentRowIndex, nCheck);
				colCheck.TextBox.Focus();
				colCheck_btnClick(null, null);
			}
			else if (mformName == frmName.Daryaft && Operators.ConditionalCompareObjectEqual(dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["Type"], 1, false) && nCol >= 2)
			{
				txtSharh.Focus();
			}
			else if (mformName == frmName.Daryaft && Operators.ConditionalCompareObjectEqual(dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["Type"], 0, false) && nCol >= 7)
			{
				dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["Mablagh"] = colMab.txt;
				txtSharh.Focus();
			}
			else if (mformName == frmName.Pardakht && Operators.ConditionalCompareObjectEqual(dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["Type"], 1, false) && nCol >= nCheck)
			{
				txtSharh.Focus();
			}
			else if ((mformName == frmName.Pardakht & nCol >= 7))
			{
				dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["Mablagh"] = colMab.txt;
				txtSharh.Focus();
			}
			else
			{
				// Otherwise Enter moves one column right in the same row.
				grdNghdBnk.FocusCell(styleIndx, grdNghdBnk.CurrentRowIndex, grdNghdBnk.CurrentCell.ColumnNumber + 1);
			}
		}
		
		/// <summary>
		/// Writes the chosen index into Type and its text into EssTypeName, then sets column-wide
		/// read-only flags. It is also called on every row change with the row's stored values, so
		/// the flags follow the current row.
		/// </summary>
		private void colType_cmbTextChanged(int selectedIndex, string text)
		{
			// A read-only grid returns before anything is written to the row.
			if (grdNghdBnk.ReadOnly)
			{
				return;
			}
			
			dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["Type"] = selectedIndex;
			dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["EssTypeName"] = text;
			
			switch (mformName)
			{
				case frmName.Daryaft:
					colDate.ReadOnly = true;
					colStatus.ReadOnly = true;
					
					// Index 0 unlocks the amount, locks the check column and clears the row's
					// check fields; any other index reverses this and styles txtMabD like
					// txtNoJary. The Pardakht branch does the same but leaves colCode untouched.
					if (selectedIndex == 0)
					{
						colCheck.ReadOnly = true;
						colCode.ReadOnly = false;
						colMab.ReadOnly = false;
						txtMabD.ReadOnly = false;
						txtMabD.BackColor = txtSharh.BackColor;
						ClearCheckInfo((short)grdNghdBnk.CurrentCell.RowNumber);
					}
					else
					{
						colCheck.ReadOnly = false;
						colCode.ReadOnly = true;
						colMab.ReadOnly = true;
						txtMabD.ReadOnly = true;
						txtMabD.BackColor = txtNoJary.BackColor;
					}
					break;
				case frmName.Pardakht:
					colDate.ReadOnly = true;
					colStatus.ReadOnly = true;
					if (selectedIndex == 0)
					{
						colCheck.ReadOnly = true;
						colMab.ReadOnly = false;
						txtMabD.ReadOnly = false;
						txtMabD.BackColor = txtSharh.BackColor;
						ClearCheckInfo((short)grdNghdBnk.CurrentCell.RowNumber);
					}
					else
					{
						colCheck.ReadOnly = false;
						colMab.ReadOnly = true;
						txtMabD.ReadOnly = true;
						txtMabD.BackColor = txtNoJary.BackColor;
					}
					break;
			}
		}
		
		/// <summary>
		/// Resets the check-related fields of row i; EssKindChk becomes "-", which WriteLineInfo
		/// treats like empty when deciding whether to query the balance.
		/// </summary>
		private void ClearCheckInfo(short i)
		{
			var table = dtNghdBnk;
			table.Rows[i]["KindChkRow"] = System.DBNull.Value;
			table.Rows[i]["EssKindChk"] = "-";
			table.Rows[i]["ChkMob"] = "";
			table.Rows[i]["LineDesc"] = "";
			table.Rows[i]["NoJari"] = "";
			table.Rows[i]["JaryName"] = System.DBNull.Value;
			table.Rows[i]["KindChk"] = System.DBNull.Value;
		}
		
		private void WriteLineInfo()
		{
			System.Data.DataRow R = dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex];
			txtNoJary.Text = R["NoJari"].ToString();
			txtBank.Text = R["ChkMob"].ToString();
			txtSharh.Text = R["LineDesc"].ToString();
			lblArzSymbol.Text = R["LineArzYYYY"].ToString();
			lblArzSymbol.Tag = R["ArzCode"].ToString();
			txtMabD.Text = R["Mablagh"].ToString();
			txtSharh.Tag = R["LineMarkaz"].ToString();
			// An empty KindChk gives -1, clearing the selection; otherwise the text is converted
			// to an index, so "2" selects item 2.
			cmbKindC.SelectedIndex = Conversions.ToInteger(VB.Interaction.IIf(Operators.CompareString(R["KindChk"].ToString(), "", false) == 0, -1, R["KindChk"].ToString()));
			
			// DBNull converts to "", so a null KindChkRow also disables the combo.
			if (grdNghdBnk.ReadOnly | Operators.CompareString(R["KindChkRow"].ToString(), "", false) == 0)
			{
				cmbKindC.Enabled = false;
			}
			else
			{
				cmbKindC.Enabled = true;
			}
			
			// For Pardakht, the stored procedure runs only when JaryName is set and differs from
			// the fixed value compared here, EssKindChk is neither empty nor "-", and LineHesaab
			// is non-empty; its first two columns go into JaryName and KindChk.
			if (mformName == frmName.Pardakht && !(R["JaryName"] == System.DBNull.Value | Operators.CompareString(R["JaryName"].ToString(), "۳", false) == 0) && Operators.CompareString(R["EssKindChk"].ToString(), "", false) != 0 && Operators.CompareString(R["EssKindChk"].ToString(), "-", false) != 0 & Operators.CompareString(R["LineHesaab"].ToString(), "", false) != 0)
			{
				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand("exec HasSufficientBalance @EssKindChk,-1", Class_Library.clsGeneralModule.DBYear);
				cmd.Parameters.AddWithValue("@EssKindChk", R["EssKindChk"]);
				System.Data.SqlClient.SqlDataReader dr = cmd.ExecuteReader();
				try
				{
					// If no row comes back, reading dr[0] throws, and the catch sets JaryName to
					// DBNull while leaving KindChk as it was.
					dr.Read();
					R["JaryName"] = dr[0];
					R["KindChk"] = dr[1];
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					Exception err = ex;
					R["JaryName"] = System.DBNull.Value;
					ProjectData.ClearProjectError();
				}
				finally
				{
					dr.Close();
				}
			}
			
			if (mformName == frmName.Pardakht)
			{
				// Every status-strip item is shown, with EssKindChk, JaryName and the formatted
				// KindChk, when JaryName is non-empty and not the fixed value; otherwise all items
				// are hidden.
				if (!(Operators.CompareString(R["JaryName"].ToString(), "", false) == 0) & !(Operators.CompareString(R["JaryName"].ToString(), "۳", false) == 0))
				{
					for (int i = 0, loopTo = StatusStrip1.Items.Count - 1; i <= loopTo; i++)
						StatusStrip1.Items[i].Visible = true;
					tssDate.Text = R["EssKindChk"].ToString();
					tssCount.Text = R["JaryName"].ToString();
					tssMab.Text = Class_Library.Functions.Float2Money(R["KindChk"].ToString());
				}
				else
				{
					for (int i = 0, loopTo1 = StatusStrip1.Items.Count - 1; i <= loopTo1; i++)
						StatusStrip1.Items[i].Visible = false;
				}
			}
			// Ends by recomputing the totals for the updated line.
			colMab_txtLeave(null, null);
		}
		
		private void grdNghdBnk_CurrentRowChange(System.EventArgs e)
		{
			// An index of -1 means no row is current.
			if (grdNghdBnk.CurrentRowIndex == -1)
			{
				return;
			}
			// The label is cleared and its Tag holds the line's LineHesaab, with DBNull stored as
			// "".
			string line = Conversions.ToString(VB.Interaction.IIf(dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["LineHesaab"] == System.DBNull.Value, "", dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["LineHesaab"]));
			lblMandeAcc.Text = "";
			lblMandeAcc.Tag = line;
			// This runs before WriteLineInfo so that a Type 0 row has its check fields cleared
			// before they are copied into the side controls.
			colType_cmbTextChanged(Conversions.ToInteger(dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["Type"]), Conversions.ToString(dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["EssTypeName"]));
			WriteLineInfo();
			txtMabD.Tag = dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["NoKind"].ToString();
		}
		
		private void btnClose_Click(object sender, System.EventArgs e)
		{
			Close();
		}
		
		/// <summary>
		/// Reads the first row joining Arz to Tanzimat on intArz, returns its Mablagh as text and
		/// sets the currency label's text and tag. With no row or an error it returns "" and leaves
		/// the label unchanged.
		/// </summary>
		private string Get_Arz()
		{
			string x = "";
			System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand("SELECT dbo.Arz.Mablagh, dbo.Arz.NmadArz, dbo.Tanzimat.fvcDefaultMoadel FROM dbo.Arz, dbo.Tanzimat WHERE (dbo.Tanzimat.intArz = dbo.Arz.CodeArz)", Class_Library.clsGeneralModule.DBBase);
			System.Data.SqlClient.SqlDataReader dr = cmd.ExecuteReader();
			try
			{
				dr.Read();
				x = Conversions.ToString(dr[0]);
				lblArzSymbol.Text = Conversions.ToString(dr[1]);
				lblArzSymbol.Tag = dr[2];
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				Exception err = ex;
				ProjectData.ClearProjectError();
			}
			finally
			{
				dr.Close();
			}
			return x;
		}
		
		private void colMab_txtLeave(object sender, System.EventArgs e)
		{
			try
			{
				// When TedadArz and RialYaArz are both set and the amount is positive, txtMabD
				// gets amount × rate rounded to 2 places; 100 at rate 1.5 gives 150. If Get_Arz
				// returns "", the conversion throws and the totals below are skipped.
				if (Conversions.ToBoolean(Operators.AndObject(Class_Library.clsGeneralModule.Prn_Msg.rowStr["TedadArz"], VB.Conversion.Val(colMab.txt) > 0)) && Conversions.ToBoolean(Class_Library.clsGeneralModule.Prn_Msg.rowStr["RialYaArz"]))
				{
					txtMabD.Text = Conversions.ToString(System.Math.Round(System.Convert.ToDouble(colMab.txt) * System.Convert.ToDouble(Get_Arz()), 2));
				}


				double SumNaghd = 0;
				double SumCheck = 0;
				// Type 0 rows add to the cash sum and all other rows to the check sum. Rows (0,
				// 1,000), (1, 2,500), (0, 500) give cash 1,500, check 2,500 and total 4,000.
				foreach (System.Data.DataRow R in dtNghdBnk.Rows)
				{
					if (Operators.ConditionalCompareObjectEqual(R["Type"], 0, false))
					{
						SumNaghd += Conversions.ToDouble(Class_Library.Functions.Money2Float(Conversions.ToString(R["Mablagh"])));
					}
					else
					{
						SumCheck += Conversions.ToDouble(Class_Library.Functions.Money2Float(Conversions.ToString(R["Mablagh"])));
					}
				}

				lblSumNaghd.Text = Class_Library.Functions.Float2Money(Conversions.ToString(Class_Library.clsGeneralModule.SetMoneyNumeric(SumNaghd)));
				lblSumCheck.Text = Class_Library.Functions.Float2Money(Conversions.ToString(Class_Library.clsGeneralModule.SetMoneyNumeric(SumCheck)));
				lblSum.Text = Class_Library.Functions.Float2Money(Conversions.ToString(Class_Library.clsGeneralModule.SetMoneyNumeric(SumNaghd + SumCheck)));
			}
			catch (Exception ex)
			{
				// Any exception leaves the total labels as they were.
				ProjectData.SetProjectError(ex);
				Exception err = ex;
				ProjectData.ClearProjectError();
			}
		}
		
		private void btnEdit_Click(object sender, System.EventArgs e)
		{
			if (Class_Library.clsGeneralModule.IsClosedYear())
			{
				return;
			}
			
			// This also checks Enabled, which the keyboard shortcuts do not.
			if (!btnEdit.Enabled | !btnEdit.Visible)
			{
				return;
			}
			
			if (!Class_Library.clsGeneralModule.sysAccess.U_Edit)
			{
				Class_Library.MessageBox.ShowMessage("شما مجوز استفاده از تابع ویرایش را ندارید.", Class_Library.MessageBox.MessageDlgType.Error);
				return;
			}
			
			if (Class_Library.clsGeneralModule.IsClosedYear())
			{
				return;
			}
			
			// Editing also depends on access to documents of the date in txtDate.
			if (!Class_Library.clsGeneralModule.AccessToEditLastSanads(txtDate.Text))
			{
				return;
			}
			
			cmdSetEditPayment.Parameters["@P_No"].Value = P_No;
			cmdSetEditPayment.Parameters["@Kind"].Value = kind;
			cmdSetEditPayment.Parameters["@UserCode"].Value = Class_Library.clsGeneralModule.sysLogin.UserID;
			cmdSetEditPayment.ExecuteNonQuery();
			// The outcome is read from the first parameter after execution: 1 enters edit mode, 2
			// and 0 show error messages, and any other value does nothing.
			switch (Conversions.ToInteger(cmdSetEditPayment.Parameters[0].Value))
			{
				case 1:
					// inEdit is set before EnableForm so that the form is enabled with the edit
					// state already recorded.
					inEdit = true;
					EnableForm(inEdit);
					EnableBtn(FormStatus.Edit);
					switch (mformName)
					{
						case frmName.Daryaft:
							lblTitle.Text = "ویرایش دریافت شماره " + txtNo.Text;
							break;
						case frmName.Pardakht:
							lblTitle.Text = "ویرایش پرداخت شماره " + txtNo.Text;
							break;
					}
					txtMarkaz.Text = Class_Library.clsGeneralModule.sysLogin.MarkzName;
					txtMarkaz.Tag = Class_Library.clsGeneralModule.sysLogin.MarkzCode;
					txtNo.Focus();
					break;
				case 2:
					Class_Library.MessageBox.ShowMessage("این سند مالی تایید شده است و قابل ویرایش نیست.", Class_Library.MessageBox.MessageDlgType.Error);
					break;
				case 0:
					Class_Library.MessageBox.ShowMessage("این سند توسط شخص دیگری در حال ویرایش است.", Class_Library.MessageBox.MessageDlgType.Error);
					break;
			}
		}
	}
	
}
