/*
 * Saves one document as a header plus detail rows inside a single transaction on
 * clsGeneralModule.DBYear. For a new document (P_No of -1) it inserts the header and reads the new
 * number back; otherwise it updates the header and deletes the old detail rows. Either way it then
 * inserts every row of dtNghdBnk and adds rows to #tmpJournal. After the commit it adopts the new
 * number, releases the number reservation, may trigger btnSanad_Click, and resets the form state.
 * SQL errors are reported by error number.
 */
using Class_Library;
using Component_Library;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Data.SqlClient;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using MessageBox = Class_Library.MessageBox;

namespace الماس
{
	public partial class cbnDP : clsForm
	{
		/// <summary>
		/// Reset to false at the start of every click, and set to true only after a commit or when
		/// the invoice-linked path accepts the dialog.
		/// </summary>
		private bool lastSaveSucceeded;

		private void btnSave_Click(object sender, EventArgs e)
		{
			lastSaveSucceeded = false;
			// P_No of -1 marks a document not yet stored, so creating one requires the U_ADD
			// right.
			if (P_No == -1 && ! clsGeneralModule.sysAccess.U_ADD)
			{
				MessageBox.ShowMessage("شما مجاز به ایجاد سند نمی باشید", MessageBox.MessageDlgType.Error);
				return;
			}

			// In invoice-linked mode with the edit button showing, save writes nothing to the
			// database. It rejects a document whose txtFactor differs from a non-empty F_No or
			// Kh_No, and otherwise just closes the dialog with OK.
			if (btnEdit.Visible & inFactor)
			{
				if (Operators.CompareString(F_No, "", false) != 0 & txtFactor.Text != "" & txtFactor.Text != F_No)
				{
					MessageBox.ShowMessage("سند انتخاب شده مربوط به فاکتور " + txtFactor.Text + " می باشد \r\n  لطفاً سند مورد نظر را انتخاب کنید ", MessageBox.MessageDlgType.Error);
					return;
				}
				else if (Operators.CompareString(Kh_No, "", false) != 0 & txtFactor.Text != "" & txtFactor.Text != Kh_No)
				{
					MessageBox.ShowMessage("سند انتخاب شده مربوط به فاکتور " + txtFactor.Text + " می باشد \r\n  لطفاً سند مورد نظر را انتخاب کنید ", MessageBox.MessageDlgType.Error);
					return;
				}
				else
				{
					DialogResult = System.Windows.Forms.DialogResult.OK;
					lastSaveSucceeded = true;
					return;
				}
			}

			if (!btnSave.Enabled | !btnSave.Visible)
			{
				return;
			}

			if (clsGeneralModule.IsClosedYear())
			{
				return;
			}

			if (!CheckInformation())
			{
				return;
			}

			SqlCommand cmdInsTmpJournal = new SqlCommand("", clsGeneralModule.DBYear);
      SqlTransaction tr;
      int tmpNO;
      // Every command run below is given this transaction, because SqlClient refuses to execute a
      // command on a connection with a pending local transaction unless the command's Transaction
      // is set.
      tr = clsGeneralModule.DBYear.BeginTransaction();
			// Set transaction object for commands.
			cmdInsHdr.Transaction = tr;
			cmdEditHdr.Transaction = tr;
			cmdInsITM.Transaction = tr;
			cmdDelITM.Transaction = tr;
			cmdInsTmpJournal.Transaction = tr;

			try
			{
				// trying to save data.

				// executing main command.
				if (P_No == -1)
				{
					// An empty number box sends -1, so "" becomes -1 while "125" is passed through
					// as text.
					cmdInsHdr.Parameters["@HdrNo"].Value = RuntimeHelpers.GetObjectValue(Interaction.IIf(txtNo.Text == "", -1, txtNo.Text));
					cmdInsHdr.Parameters["@Date"].Value = txtDate.Text;
					cmdInsHdr.Parameters["@Markaz"].Value = RuntimeHelpers.GetObjectValue(txtMarkaz.Tag);
					cmdInsHdr.Parameters["@UserID"].Value = clsGeneralModule.sysLogin.UserID;
					cmdInsHdr.Parameters["@Kind"].Value = kind;
					cmdInsHdr.Parameters["@AccNo"].Value = txtMoshtari.Text;
					cmdInsHdr.Parameters["@SanadNo"].Value = DBNull.Value;
					cmdInsHdr.Parameters["@isArz"].Value = IsArz();
					cmdInsHdr.Parameters["@sum"].Value = Functions.Money2Float(lblSum.Text);
					cmdInsHdr.ExecuteNonQuery();
					// The new header number is taken from the command's first parameter after
					// execution, and every detail row is then keyed to it.
					tmpNO = Conversions.ToInteger(cmdInsHdr.Parameters[0].Value);
				}
				else
				{
					cmdEditHdr.Parameters["@HdrNo"].Value = txtNo.Text;
					cmdEditHdr.Parameters["@Date"].Value = txtDate.Text;
					cmdEditHdr.Parameters["@Markaz"].Value = RuntimeHelpers.GetObjectValue(txtMarkaz.Tag);
					cmdEditHdr.Parameters["@UserID"].Value = clsGeneralModule.sysLogin.UserID;
					cmdEditHdr.Parameters["@Kind"].Value = kind;
					cmdEditHdr.Parameters["@AccNo"].Value = txtMoshtari.Text;
					cmdEditHdr.Parameters["@SanadNo"].Value = RuntimeHelpers.GetObjectValue(Interaction.IIf(txtSanad.Text == "", DBNull.Value, txtSanad.Text));
					cmdEditHdr.Parameters["@isArz"].Value = IsArz();
					cmdEditHdr.Parameters["@sum"].Value = Functions.Money2Float(lblSum.Text);
					cmdEditHdr.ExecuteNonQuery();

					// deleting DitData.
					cmdDelITM.Parameters["@HdrNo"].Value = P_No;
					cmdDelITM.Parameters["@Kind"].Value = kind;
					tmpNO = P_No;

					// Deleting all detail rows for P_No and kind before the loop makes an edit
					// replace the grid's rows rather than merge with them.
					cmdDelITM.ExecuteNonQuery();
				}

        
				foreach (DataRow tmpRow in dtNghdBnk.Rows)
				{
					// The 0 is written back into the DataTable row itself, not only into the
					// parameter.
					if (Information.IsDBNull(tmpRow["Costlvl"]))
					{
						tmpRow["Costlvl"] = 0;
					}
					if (Information.IsDBNull(tmpRow["CheckCondition"]))
					{
						tmpRow["CheckCondition"] = 0;
					}

					// adding DtlData.
					cmdInsITM.Parameters["@HdrNo"].Value = tmpNO;
					cmdInsITM.Parameters["@Kind"].Value = kind;
					cmdInsITM.Parameters["@Item"].Value = RuntimeHelpers.GetObjectValue(tmpRow["SNo"]);
					// CheckLevel equal to "0" gives IsCash false, and any other value gives true.
					cmdInsITM.Parameters["@IsCash"].Value = RuntimeHelpers.GetObjectValue(Interaction.IIf(Operators.ConditionalCompareObjectEqual(tmpRow["CheckLevel"], "0", false), false, true));
					if (Information.IsDBNull(tmpRow["No"]))
					{
						// A null cheque number is stored as 0, but the row still skips the journal
						// step below, because DBNull.ToString() is empty.
						cmdInsITM.Parameters["@NoCheck"].Value = 0;
					}
					else
					{
						cmdInsITM.Parameters["@NoCheck"].Value = Convert.ToInt64(RuntimeHelpers.GetObjectValue(tmpRow["No"]));
					}
					cmdInsITM.Parameters["@nvsDate"].Value = tmpRow["Date"].ToString();
					cmdInsITM.Parameters["@Sum"].Value = Functions.Money2Float(Conversions.ToString(tmpRow["Debit"]));
					cmdInsITM.Parameters["@NoBank"].Value = RuntimeHelpers.GetObjectValue(tmpRow["NoBank"]);
					cmdInsITM.Parameters["@SaveDate"].Value = RuntimeHelpers.GetObjectValue(tmpRow["Costlvl"]);
					cmdInsITM.Parameters["@vrvDate"].Value = RuntimeHelpers.GetObjectValue(tmpRow["CheckCondition"]);
					cmdInsITM.Parameters["@Comment"].Value = RuntimeHelpers.GetObjectValue(Interaction.IIf(Operators.CompareString(tmpRow["Comments"].ToString(), "", false) == 0, DBNull.Value, tmpRow["Comments"]));
					cmdInsITM.Parameters["@tracecode"].Value = RuntimeHelpers.GetObjectValue(tmpRow["TraceCode"]);
					cmdInsITM.Parameters["@AccBnk"].Value = RuntimeHelpers.GetObjectValue(txtMoshtari.Tag);
					cmdInsITM.ExecuteNonQuery();


					// Only rows with a number add #tmpJournal entries: the title and trace code,
					// each paired with that number.
					if (Operators.CompareString(tmpRow["No"].ToString(), "", false) != 0)
					{
						cmdInsTmpJournal.Parameters.Clear();
						cmdInsTmpJournal.Parameters.AddWithValue("@JournalTitle", txtMoshtariTitle.Text);
						cmdInsTmpJournal.Parameters.AddWithValue("@JournalNo", RuntimeHelpers.GetObjectValue(tmpRow["No"]));
						cmdInsTmpJournal.Parameters.AddWithValue("@JournalTrace", RuntimeHelpers.GetObjectValue(tmpRow["TraceCode"]));
						cmdInsTmpJournal.Parameters.AddWithValue("@JournalDate", txtDate.Text);
						cmdInsTmpJournal.CommandText = "insert into #tmpJournal values(@JournalTitle, @JournalNo);";
						cmdInsTmpJournal.CommandText += "insert into #tmpJournal values(@JournalTrace, @JournalNo);";

						try
						{
							// The date entry is added only for TraceCode 0, 3, 5, 7 or 8. If this
							// comparison throws, the exception is swallowed, so only the date
							// entry is lost and the other two inserts still run.
							if (Operators.ConditionalCompareObjectEqual(tmpRow["TraceCode"], 0, false) || Operators.ConditionalCompareObjectEqual(tmpRow["TraceCode"], 3, false) || Operators.ConditionalCompareObjectEqual(tmpRow["TraceCode"], 5, false) || Operators.ConditionalCompareObjectEqual(tmpRow["TraceCode"], 7, false) || Operators.ConditionalCompareObjectEqual(tmpRow["TraceCode"], 8, false))
							{
								cmdInsTmpJournal.CommandText += "insert into #tmpJournal values(@JournalDate, @JournalNo);";
							}
						}
						catch (Exception)
						{
						}
						cmdInsTmpJournal.ExecuteNonQuery();
					}
				}


				// Everything before this point is undone if a SqlException is caught and the
				// handler rolls back.
				tr.Commit();
				lastSaveSucceeded = true;

				if (P_No == -1)
				{
					MessageBox.ShowMessage("سند به شماره مدرک  " + txtNo.Text + " با موفقیت صادر شد", MessageBox.MessageDlgType.Information);
          // P_No changes only after the commit, so a failed save leaves the form still treating
          // the document as new.
          this.P_No = tmpNO;
				}
				else
				{
					MessageBox.ShowMessage("سند به شماره مدرک " + txtNo.Text + " با موفقیت بروز رسانی شد", MessageBox.MessageDlgType.Information);
				}

				ExitFromEditPayment();

				// allows to change no.
				clsGeneralModule.ExitFromReserv("Bank-" + Functions.SetCode( Conversions.ToString(kind), 2), Conversions.ToString(txtNo.Tag));

				try
				{
					// Automatic posting runs after the commit, so an exception from it cannot undo
					// the save. That exception is swallowed, and the finally block still resets
					// the form.
					if (clsGeneralModule.KindVahed.K_Auto)
					{
						btnSanad_Click(null, null);
					}
				}
				catch (Exception)
				{
				}
				finally
				{
					EnableForm(false);
					EnableBtn(FormStatus.Show);

					if (inFactor)
					{
						DialogResult = System.Windows.Forms.DialogResult.OK;
					}

				}

				if (mformName == frmName.Daryaft)
				{
					lblTitle.Text = "ثبت دریافت شماره " + txtNo.Text;
				}
				else if (mformName == frmName.Pardakht)
				{
					lblTitle.Text = "ثبت پرداخت شماره " + txtNo.Text;
				}

        checkChanged = true;

      }
			catch (SqlException sqlEx)
			{
				switch (sqlEx.Number)
				{
					// SQL Server error 2627 is a unique-key violation; the transaction is rolled
					// back and focus moves to txtSanad.
					case 2627:
						MessageBox.ShowMessage("شماره دفترکل وارد شده تکراری می باشد \r\n" + "لطفاً شماره دفترکل دیگری را انتخاب نمائید", MessageBox.MessageDlgType.Error);
						txtSanad.Focus();
						tr.Rollback();
						break;

					// Error 50000 is the number used by RAISERROR with a message text, so the
					// server's message is shown as is and the transaction is rolled back.
					case 50000:
						MessageBox.ShowMessage(sqlEx.Message, MessageBox.MessageDlgType.Error);
						grdNghdBnk.Focus();
						tr.Rollback();
						break;

					default:
						Interaction.MsgBox(Conversions.ToString(sqlEx.Number) + ":" + sqlEx.Message, MsgBoxStyle.OkOnly);
						break;
				}

			}
			finally
			{
				// The transaction is disposed whether the save committed, rolled back or threw a
				// non-SQL exception.
				tr.Dispose();
			}
		}
	}
}
