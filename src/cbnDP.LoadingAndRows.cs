/*
 * Loads a stored Daryaft, Pardakht or RecycleDP document into the form, starts a new blank
 * document, and manages the rows of the grid bound to dtNghdBnk. CopyPayment reads header fields,
 * looks up related factor numbers, sets lblTitle from mformName and inEdit, and then fills
 * dtNghdBnk through an adapter. NewSanad clears the table and adds a first row through
 * btnRowNew_Click. The row add and delete handlers keep column 0 as a 1-based row number. The
 * account and customer popups write their picks back when closed, and column_txtKeyDown maps keys
 * to the form's buttons and collects digit keys into codeP and CodeC.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Runtime.CompilerServices;

using System.Windows.Forms;

namespace الماس
{
	public partial class cbnDP : clsForm
	{
		//Copy An Exist Payment
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void CopyPayment(int no)
		{

			// Walks dtNghdBnk after Fill so each row's Price can be reformatted.
			IEnumerator rowEnumerator;

			// Header query filtered by the fields P_No and kind; the aliases Mark, Status and Step
			// are the names read below.
			System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand("SELECT  Fac.TafsiliCode, Fac.Code as Factor, Tafsil.Title as NameTafsili, " + "       Tafsil2.Title as NameMoshtari, Bank.Title as BankTitle, Bank.BranchTitle,  " + "       Bank.AccountNumber, Markaz.Title as NameMarkaz, Fac.*, Fac.AccCode as AccountID, Fac.MarkazCode as Mark, Fac.StatusCode as Status,  " + "       Fac.SanadStepCode as Step , T2.Title as AccGlobTitle , T3.Title as AccSubTitle  FROM VHD as Fac LEFT OUTER JOIN " + "       HA ON Fac.AccCode = HA.Code LEFT OUTER JOIN       HTafsiliTafsil as Tafsil ON Fac.TafsiliCode = Tafsil.No LEFT OUTER JOIN    " + "       StockBanks as Bank ON Fac.MatnTag = Bank.No  LEFT OUTER JOIN       HTafsiliTafsil as Tafsil2 ON Bank.TafsiliCode = Tafsil2.No LEFT OUTER JOIN  " + "       HMarkaz as Markaz ON Fac.MarkazCode = Markaz.No LEFT OUTER JOIN HTafsiliTafsil T2 on T2.No = Fac.GlobalAccCode LEFT OUTER JOIN       " + "		HTafsiliTafsil T3 on T3.No = Fac.SubsideAccCode    WHERE     (Fac.No = " + P_No.ToString() + ") AND Fac.Kind = " + Conversions.ToString(kind), clsGeneralModule.DBYear);

			if (mformName == frmName.RecycleDP)
			{
				// In RecycleDP mode the header comes from VDP by R_No instead, so every column
				// read below must also exist in that result.
				cmd.CommandText = "select * from VDP  WHERE   VDP.No=" + Conversions.ToString(R_No);
			}

			// One reader variable is reused for up to three queries on the same connection, and
			// each must be closed before the next ExecuteReader, since a connection allows one
			// open reader by default.
			var reader = cmd.ExecuteReader();
			try
			{
				// With no header row the method shows the message and returns from inside the try,
				// so the refresh calls after the try do not run.
				if (!reader.Read())
				{
					Class_Library.MessageBox.ShowMessage("حساب مورد نظر کد حسابداری ندارد", Class_Library.MessageBox.MessageDlgType.Error);
					reader.Close();
					return;
				}
				((System.Windows.Forms.TextBox)txtNo).Text = (Conversions.ToString(reader["No"]));
				// Tag keeps the loaded number as text, and NewSanad keeps the same Text/Tag pair.
				txtNo.Tag = ((System.Windows.Forms.TextBox)txtNo).Text;
				txtMarkaz.Text = reader["NameMarkaz"].ToString();
				// The display name goes in Text and the code in Tag.
				txtMarkaz.Tag = reader["Mark"].ToString();
				txtSanad.Text = reader["Status"].ToString();
				txtGhest.Text = reader["Step"].ToString();
				txtDate.Text = Conversions.ToString(reader["Date"]);
				txtMoshtari.Text = Conversions.ToString(reader["TafsiliCode"]);
				if (mformName == frmName.RecycleDP)
				{
					// VB object comparison, so a MatnTag of 1 picks the first title text and any
					// other value picks the second.
					if (Operators.ConditionalCompareObjectEqual(reader["MatnTag"], 1, false))
					{
						lblTitle.Text = "سند برگشتی دريافت به شماره " + ((System.Windows.Forms.TextBox)txtNo).Text;
					}
					else
					{
						lblTitle.Text = "سند برگشتی پرداخت به شماره " + ((System.Windows.Forms.TextBox)txtNo).Text;
					}
				}
				// Closed before the factor lookups reuse cmd on the same connection.
				reader.Close();

				if (mformName != frmName.RecycleDP)
				{
					// T_PDPRY is checked first; only when it has no row for this No and Kind is
					// T_DPRY tried, and when neither matches txtFactor ends up empty.
					cmd.CommandText = "SELECT Factor, Km FROM T_PDPRY WHERE (No = " + Conversions.ToString(P_No) + ") AND Kind = " + Conversions.ToString(kind);
					reader = cmd.ExecuteReader();
					if (reader.Read())
					{

						txtFactor.Text = reader["Factor"].ToString();
						lblKharidForosh.Text = "فروش اخذ شده از فاکتورهای";
					}
					else
					{
						reader.Close();

						// Any exception from the T_DPRY lookup is swallowed, which leaves
						// txtFactor as it was.
						try
						{
							cmd.CommandText = "SELECT Km FROM T_DPRY WHERE (No = " + Conversions.ToString(P_No) + ") AND Kind = " + Conversions.ToString(kind);
							reader = cmd.ExecuteReader();
							if (reader.Read())
							{
								txtFactor.Text = reader["Km"].ToString();
								lblKharidForosh.Text = "خريد اخذ شده از فاکتورهای";
							}
							else
							{
								txtFactor.Text = "";
							}
						}
						catch (System.Exception exc_factor)
						{
						}
					}
					// Closes whichever reader was opened last.
					reader.Close();

				}
				// In RecycleDP mode neither branch matches, so the title set from MatnTag above
				// stays.
				if (mformName == frmName.Daryaft)
				{
					if (inEdit)
					{
						lblTitle.Text = "ويرايش سند دريافت به شماره کل سند " + ((System.Windows.Forms.TextBox)txtNo).Text;
					}
					else
					{
						lblTitle.Text = "تکرار سند دريافت به شماره " + ((System.Windows.Forms.TextBox)txtNo).Text;
					}
				}
				else if (mformName == frmName.Pardakht)
				{
					if (inEdit)
					{
						lblTitle.Text = "ويرايش سند پرداخت به شماره " + ((System.Windows.Forms.TextBox)txtNo).Text;
					}
					else
					{
						lblTitle.Text = "تکرار سند پرداخت به شماره " + ((System.Windows.Forms.TextBox)txtNo).Text;
					}
				}
				// The aliases Price, Check and CodeHesab are the column names that
				// btnRowNew_Click, btnRowDel_Click and PopopCode_Closed write to.
				System.Data.SqlClient.SqlDataAdapter MyDA = new System.Data.SqlClient.SqlDataAdapter("SELECT  dbo.A_DP.Price AS[Price], dbo.A_DP.NaghdBank, dbo.A_DP.Mab, dbo.A_DP.No, dbo.A_DP.Date, dbo.A_DP.Kind, " + "dbo.A_DP.Nahvecheck AS [Check], " + "dbo.A_DP.Code AS CodeHesab,  dbo.A_DP.NoPayan, " + "dbo.A_DP.M_Date1, dbo.A_DP.M_Date2, dbo.A_DP.M_Date3, dbo.A_DP.Alarm, dbo.A_DP.XNumber, dbo.A_DP.AccSanadNumber, dbo.A_DP.Source, dbo.A_DP.Sharh,  " + "dbo.VA.Title,  dbo.A_DP.BankCode FROM  dbo.A_DP LEFT OUTER JOIN dbo.VA ON dbo.A_DP.Code = dbo.VA.Code WHERE  dbo.A_DP.No=" + Conversions.ToString(P_No) + "  and dbo.A_DP.Kind=" + Conversions.ToString(kind), clsGeneralModule.DBYear);
				if (mformName == frmName.RecycleDP)
				{
					MyDA.SelectCommand.CommandText = "SELECT     dbo.A_DP.Price AS[Price], dbo.A_DP.NaghdBank, dbo.A_DP.Mab, dbo.A_DP.No, dbo.A_DP.Date, dbo.A_DP.Kind, " + "dbo.A_DP.Nahvecheck AS [Check], " + "dbo.A_DP.Code AS CodeHesab,  dbo.A_DP.NoPayan, " + "dbo.A_DP.M_Date1, dbo.A_DP.M_Date2, dbo.A_DP.M_Date3, dbo.A_DP.Alarm, dbo.A_DP.XNumber, dbo.A_DP.AccSanadNumber, dbo.A_DP.Source, dbo.A_DP.Sharh,  " + "dbo.VA.Title,  dbo.A_DP.BankCode FROM   dbo.A_DP LEFT OUTER JOIN dbo.VA ON dbo.A_DP.Code = dbo.VA.Code  WHERE   dbo.A_DP.No=" + Conversions.ToString(R_No);
				}
				// Cleared first because Fill appends to existing rows, which would otherwise mix
				// in the previous document's rows.
				dtNghdBnk.Clear();
				MyDA.Fill(dtNghdBnk);
				rowEnumerator = ((IEnumerable)dtNghdBnk.Rows).GetEnumerator();
				while (rowEnumerator.MoveNext())
				{
					DataRow row = (DataRow)rowEnumerator.Current;
					// Each Price is replaced with the Float2Money result of its string form.
					row["Price"] = Class_Library.Functions.Float2Money(Conversions.ToString(row["Price"]));
				}
				checkChanged = false;


			}
			catch (System.Data.SqlClient.SqlException Exc)
			{
				// On a SqlException the reader is closed and the message shown, and execution then
				// continues to the refresh calls below.
				reader.Close();
				Class_Library.MessageBox.ShowMessage(Exc.Message, Class_Library.MessageBox.MessageDlgType.Error);
			}

			// These run after a successful load and after a caught SqlException, with null
			// senders, so these handlers must not rely on sender or args.
			txtMoshtari_Leave(null, null);
			colMab_txtLeave(null, null);
			grdNghdBnk_CurrentRowChange(null);
			EnableForm(inEdit);
		}

		//NewPyment Created
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void NewSanad()
		{
			// Emptying the table first makes btnRowNew_Click at the end skip its validation loop
			// and add row number 1.
			dtNghdBnk.Clear();

			P_No = -1;
			// inEdit is set before EnableForm and EnableBtn below.
			inEdit = true;
			// Only Daryaft and Pardakht set a title; any other mode keeps the previous lblTitle
			// text.
			switch (mformName)
			{
				case frmName.Daryaft:
					lblTitle.Text = "سند جديد دريافت";
					break;
				case frmName.Pardakht:
					lblTitle.Text = "سند جديد پرداخت";
					break;
			}
			txtMarkaz.Text = clsGeneralModule.sysLogin.MarkzName;
			txtMarkaz.Tag = clsGeneralModule.sysLogin.MarkzCode;
			((System.Windows.Forms.TextBox)txtNo).Text = Conversions.ToString(clsGeneralModule.Max("No", "A_DP", "Kind = " + Class_Library.Functions.SetCode(Conversions.ToString(kind), 2),
				clsGeneralModule.sysLogin.UserID, "MatnTag", Conversions.ToString(kind)));

			// txtNo.Text was just filled from clsGeneralModule.Max over A_DP rows of this kind,
			// with kind passed through SetCode(..., 2); the Tag mirrors it.
			txtNo.Tag = ((System.Windows.Forms.TextBox)txtNo).Text;
			((System.Windows.Forms.TextBox)txtMabD).Text = "";
			txtMabD.Tag = "";
			lblArzSymbol.Text = "";
			// Keeps the first 10 characters of today; a shorter string would make Substring throw.
			txtDate.Text = clsGeneralModule.sysInfo.today.Substring(0, 10);
			txtSanad.Text = "";
			txtGhest.Text = "";

			// When inFactor is set, the customer fields are kept and txtMoshtari_Leave reruns on
			// them instead of clearing them.
			if (!inFactor)
			{
				txtMoshtari.Text = "";
				txtMoshtariTitle.Text = "";
				txtMande.Text = "";
			}
			else
			{
				txtMoshtari_Leave(null, null);
			}
			txtFactor.Text = "";
			((System.Windows.Forms.TextBox)txtSharh).Text = "";
			lblMandeAcc.Text = "";
			lblSum.Text = "0";
			lblSumCheck.Text = "0";
			lblSumNaghd.Text = "0";
			checkChanged = false;
			EnableForm(true);
			EnableBtn(FormStatus.New);
			// Adds the first empty row, which also moves focus into the grid.
			btnRowNew_Click(null, null);

			// txtNo is enabled and focused last, taking focus back from the grid.
			txtNo.Enabled = true;
			txtNo.Focus();
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void btnRowNew_Click(object sender, System.EventArgs e)
		{
			// A hidden button makes this a no-op, also when reached from the Insert key.
			if (!btnRowNew.Visible)
			{
				return;
			}
			DataRow dr;
			if (dtNghdBnk.Rows.Count > 0)
			{
				// The text in the current cell's editor is committed to the grid first, so the
				// checks below see what was typed; colCode.txt and colMab.txt hold the editor text
				// for their columns.
				if (grdNghdBnk.CurrentCell.ColumnNumber == 1)
				{
					grdNghdBnk[grdNghdBnk.CurrentRowIndex, 1] = grdNghdBnk.get_CurrentItem(1);
				}
				else
					if (grdNghdBnk.CurrentCell.ColumnNumber == nCode)
					{
						grdNghdBnk[grdNghdBnk.CurrentRowIndex, nCode] = colCode.txt;
					}
					else
						if (grdNghdBnk.CurrentCell.ColumnNumber == nMab)
						{
							grdNghdBnk[grdNghdBnk.CurrentRowIndex, nMab] = colMab.txt;
						}

				int Loop1 = 0;

				var TempLoop1 = dtNghdBnk.Rows.Count - 1;
				// Each row gets DBNull replaced (column 1 and nCode to "", nMab to 0, and nMab ""
				// to 0); the first row with an empty column 1, an empty nCode or an nMab of 0 gets
				// focus and no row is added. For example, with 3 rows where row index 1 has nMab
				// "", that cell becomes 0 and focus goes to row 1, column nMab.
				for (Loop1 = Loop1; Loop1 <= TempLoop1; Loop1++)
				{
					if (grdNghdBnk[Loop1, 1] == System.DBNull.Value)
					{
						grdNghdBnk[Loop1, 1] = "";
					}
					if (grdNghdBnk[Loop1, nCode] == System.DBNull.Value)
					{
						grdNghdBnk[Loop1, nCode] = "";
					}
					if (grdNghdBnk[Loop1, nMab] == System.DBNull.Value)
					{
						grdNghdBnk[Loop1, nMab] = 0;
					}
					if (Operators.ConditionalCompareObjectEqual(grdNghdBnk[Loop1, nMab], "", false))
					{
						grdNghdBnk[Loop1, nMab] = 0;
					}
					if (Operators.ConditionalCompareObjectEqual(grdNghdBnk[Loop1, 1], "", false))
					{
						grdNghdBnk.Focus();
						grdNghdBnk.FocusCell(styleIndx, Loop1, 1);
						return;
					}
					if (Operators.ConditionalCompareObjectEqual(grdNghdBnk[Loop1, nCode], "", false))
					{
						grdNghdBnk.Focus();
						grdNghdBnk.FocusCell(styleIndx, Loop1, nCode);
						return;
					}
					if (Operators.ConditionalCompareObjectEqual(grdNghdBnk[Loop1, nMab], 0, false))
					{
						grdNghdBnk.Focus();
						grdNghdBnk.FocusCell(styleIndx, Loop1, nMab);
						return;
					}
				}
			}
			dr = dtNghdBnk.NewRow();
			// Column 0 holds the 1-based row number: with 2 rows the new row gets 3, and the
			// FocusCell below targets index 3 - 1 = 2, the new row.
			dr[0] = (object)((int)(dtNghdBnk.Rows.Count + 1));
			// codeP and CodeC, the keystroke buffers filled in column_txtKeyDown, restart empty
			// for the new row.
			codeP = "";
			CodeC = "";
			dr["Check"] = (object)"";
			// Price starts as the text "0" and NaghdBank as 0, while the other cells start as
			// empty text.
			dr["Price"] = (object)"0";
			dr["NaghdBank"] = (object)0;
			dr["Mab"] = (object)"";
			dr["CodeHesab"] = (object)"";
			dtNghdBnk.Rows.Add(dr);
			grdNghdBnk.Focus();
			grdNghdBnk.FocusCell(styleIndx, Conversions.ToInteger(Operators.SubtractObject(dr[0], 1))
				, 1);
			// The kind dropdown goes back to its first item for each new row.
			colKindDP.cmbList.SelectedIndex = 0;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void btnRowDel_Click(object sender, System.EventArgs e)
		{
			if (!btnRowDel.Visible)
			{
				return;
			}
			if (dtNghdBnk.Rows.Count == 0)
			{
				return;
			}
			int Loop = 0;
			// The last remaining row is blanked in place instead of deleted, so the grid always
			// keeps one row; every column named here must exist in dtNghdBnk or the row indexer
			// throws.
			if (dtNghdBnk.Rows.Count == 1)
			{
				var DataTable = dtNghdBnk;
				DataTable.Rows[0][0] = (object)1;
				DataTable.Rows[0]["CodeHesab"] = (object)"";
				DataTable.Rows[0]["Title"] = (object)"";
				DataTable.Rows[0]["NaghdBank"] = (object)"0";
				DataTable.Rows[0]["Mab"] = (object)"";
				DataTable.Rows[0]["Price"] = (object)"0";
				DataTable.Rows[0]["Source"] = (object)"";
				DataTable.Rows[0]["NoPayan"] = (object)"";
				DataTable.Rows[0]["Sharh"] = (object)"";
				DataTable.Rows[0]["XNumber"] = (object)"";
				DataTable.Rows[0]["M_Date1"] = (object)DBNull.Value;
				DataTable.Rows[0]["PaymentCode"] = (object)DBNull.Value;
				DataTable.Rows[0]["Check"] = (object)"";
				DataTable.Rows[0]["AccSanadNumber"] = (object)"";
				DataTable.Rows[0]["Alarm"] = (object)"";
				DataTable.Rows[0]["AccountNumber"] = (object)"";
				DataTable.Rows[0]["ArzSymbol"] = (object)"";
				//-----------------------------
				lblSumCheck.Text = "0";
				lblSumNaghd.Text = "0";
				lblSum.Text = "0";
				codeP = "";
				CodeC = "";
			}
			else
			{
				// AcceptChanges physically removes the deleted row, so later rows shift down one
				// index and are renumbered from there. For example, deleting index 1 of 4 rows
				// leaves indices 1 and 2, which get numbers 2 and 3.
				Loop = grdNghdBnk.CurrentCell.RowNumber;
				dtNghdBnk.Rows[Loop].Delete();
				dtNghdBnk.AcceptChanges();
				int firstRow = Loop;
				var lastRow = dtNghdBnk.Rows.Count - 1;
				for (Loop = firstRow; Loop <= lastRow; Loop++)
				{
					dtNghdBnk.Rows[Loop][0] = (object)(Loop + 1);
				}
			}
			// Runs after both the reset and the delete paths.
			colMab_txtLeave(null, null);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void txtMoshtari_DropDown(object sender, System.EventArgs e)
		{
			// The dialog is kept in PopupMoshtari so that PopupMoshtari_Closed can read its
			// returnCode and returnTitle.
			PopupMoshtari = new dlgAccMenuCode(dlgAccMenuCode.BankName.Moshtari, "", 0, txtMoshtari);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void colCode_btnClick(object sender, System.EventArgs e)
		{
			if (mformName == frmName.Daryaft)
			{
				// The dialog opens on colCode's TextBox and is kept in PopupCode for
				// PopopCode_Closed.
				PopupCode = new dlgAccMenuAcc("AccCredit", (object)colCode.TextBox);
			}
			else
			{
				PopupCode = new dlgAccMenuAcc("AccCredit", (object)colCode.TextBox);
			}
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void PopupMoshtari_Closed(object sender, System.EventArgs e)
		{
			// An empty returnTitle leaves the customer fields unchanged; the dialog is disposed
			// either way.
			if (Operators.CompareString(PopupMoshtari.returnTitle, "", false) != 0)
			{
				txtMoshtari.Text = PopupMoshtari.returnCode;
				txtMoshtariTitle.Text = PopupMoshtari.returnTitle;
			}
			PopupMoshtari.Dispose();
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void PopopCode_Closed(object sender, System.EventArgs e)
		{
			if (Operators.CompareString(PopupCode.returnTitle, "", false) != 0)
			{
				// The grid's current index is used directly as the table row index, so grid rows
				// must stay in table order.
				DataRow dr = dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex];
				// The title comes from Title() on the chosen code, not from returnTitle, and
				// BankCode is cleared for the new account.
				dr["Title"] = Title(PopupCode.returnCode);
				dr["CodeHesab"] = PopupCode.returnCode;
				dr["BankCode"] = System.DBNull.Value;
				// codeP and colCode.txt take the chosen code, so the commit in btnRowNew_Click
				// writes it to the cell.
				codeP = PopupCode.returnCode;
				colCode.txt = PopupCode.returnCode;
			}
			PopupCode.Dispose();
			// Runs whether or not a code was picked.
			WriteLineInfo();
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		public string Title(string codeACC)
		{
			System.Data.SqlClient.SqlDataReader MyReader = default;
			// An empty code returns "" without querying.
			if (Operators.CompareString(codeACC, "", false) == 0)
			{
				return "";
			}
			try
			{
				var Acc = codeACC;
				var t = new System.Data.SqlClient.SqlCommand("select title from HA where code=@Code", clsGeneralModule.DBYear);
				t.Parameters.AddWithValue("@Code", Acc);
				MyReader = t.ExecuteReader();
				// The result of Read is not checked; with no matching row, reading MyReader[0]
				// throws, and the catch turns that, like any other failure, into "".
				MyReader.Read();
				codeACC = Conversions.ToString(MyReader[0]);
			}
			catch (System.Exception exc)
			{
				codeACC = "";
			}
			finally
			{
				// The reader is closed on every path through the finally, including the early
				// failures.
				if (MyReader != null)
				{
					MyReader.Close();
				}
			}
			// codeACC now holds the title, or "" after a failure.
			return codeACC;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void column_txtKeyDown(object sender, KeyEventArgs e)
		{
			// The order of the branches decides what a shared key does: Insert adds a row while
			// btnRowNew is visible and starts a new document only otherwise, and Ctrl+Delete
			// deletes a row while btnRowDel is visible before btnDelete is ever considered.
			if (e.KeyCode == Keys.Insert & btnRowNew.Visible)
			{
				btnRowNew_Click(null, null);
			}
			else
				if (e.KeyCode == Keys.Insert & btnNew.Visible & btnNew.Enabled)
				{
					btnNew_Click(null, null);
				}
				else
					if (e.Control & e.KeyCode == Keys.Delete & btnRowDel.Visible)
					{
						btnRowDel_Click(null, null);
					}
					else
						if ((e.KeyCode == Keys.F10 | e.KeyCode == Keys.Space) & !grdNghdBnk.ReadOnly & !colCode.ReadOnly & (grdNghdBnk.CurrentCell.ColumnNumber == nCode))
						{
							colCode_btnClick(null, null);
						}
						else
							if ((e.KeyCode == Keys.F11 | e.KeyCode == Keys.Space) & !grdNghdBnk.ReadOnly & !colCheck.ReadOnly & (grdNghdBnk.CurrentCell.ColumnNumber == nCheck))
							{
								colCheck_btnClick(null, null);
							}
							else
								if (e.KeyCode == Keys.F4)
								{
									btnClose_Click(null, null);
								}
								else
									if (e.KeyCode == Keys.F6)
									{
										btnMandeAcc_Click(null, null);
									}
									else
										if (e.Control & e.KeyCode == Keys.E & btnEdit.Visible)
										{
											btnEdit_Click(null, null);
										}
										else
											if (e.Control & e.KeyCode == Keys.S)
											{
												btnSave_Click(null, null);
											}
											else
												if (e.Control & e.KeyCode == Keys.P)
												{
													btnPrint_Click();
												}
												else if (e.Control & e.KeyCode == Keys.V & btnEdit.Visible)
												{
													btnEdit_Click(null, null);
												}
												else if (e.Control & e.KeyCode == Keys.Delete & btnDelete.Visible)
												{
													btnDelete_Click(null, null);
												}
												else
												{

													// Digit keys in the code column are added to codeP
													// as KeyValue-48, so key 53 adds 5. Backspace, Enter
													// and Delete mark only the column they are pressed
													// in, also on read-only grids; Backspace (8) adds -40.
													if ((!colCode.ReadOnly && grdNghdBnk.CurrentCell.ColumnNumber == nCode && Class_Library.Functions.KeyIsNumber(e.KeyValue)) | (grdNghdBnk.CurrentCell.ColumnNumber == nCode && (e.KeyValue == 8 | e.KeyValue == 13 | e.KeyValue == 46)))
													{
														codeP += Conversions.ToString(e.KeyValue - 48);
													}
													else
														if ((!colCheck.ReadOnly && grdNghdBnk.CurrentCell.ColumnNumber == nCheck && Class_Library.Functions.KeyIsNumber(e.KeyValue)) | (grdNghdBnk.CurrentCell.ColumnNumber == nCheck && (e.KeyValue == 8 | e.KeyValue == 13 | e.KeyValue == 46)))
														{
															// The same rule applies in the check column with
															// CodeC, where Enter (13) adds -35 and Delete (46)
															// adds -2.
															CodeC += Conversions.ToString(e.KeyValue - 48);
														}

												}
		}
	}

}
