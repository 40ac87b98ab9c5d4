/*
 * Handles a cash-and-bank document form that opens, reports on and analyses payment records of one
 * kind. Loading a document by number, the report query and the record check all filter table
 * payment by the form's kind value and the current number P_No. The row table dtNghdBnk, bound to
 * grid grdNghdBnk, feeds the average-due-date dialog and the account balance lookup. Each action
 * first checks the user's rights in clsGeneralModule.sysAccess, and every query runs on the shared
 * connection clsGeneralModule.DBYear.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Fentedor
{
	public partial class cbnDP : Class_Library.clsForm
	{

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void btnNew_Click(System.Object sender, System.EventArgs e)
		{
			// The non-short-circuit | evaluates both flags, and the handler does nothing if the
			// button is either disabled or hidden.
			if (!btnNew.Enabled | !btnNew.Visible)
				return;
			// Users without the add right get an error message, and NewSanad is not called.
			if (clsGeneralModule.sysAccess.U_ADD == false)
			{
				Class_Library.MessageBox.ShowMessage("کاربر گرامي شما مجوز جديد نمودن سند را نداريد" + "." + ("\r" + "لطفاً با مديريت سيستم تماس حاصل نماييد"), Class_Library.MessageBox.MessageDlgType.Error);
				return;
			}
			NewSanad();
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void txtNo_Leave(System.Object sender, System.EventArgs e)
		{
			// Runs only when the typed number differs from the one stored in Tag. A number with no
			// matching record leaves the form unchanged. Otherwise the current edit is closed, the
			// reservation keyed by "CbnDP-" plus the SetCode form of kind is released for the old
			// number, and the new record is copied in and shown read-only.
			if (Conversions.ToBoolean(Operators.AndObject(Operators.CompareObjectNotEqual(txtNo.Text, txtNo.Tag, false), P_No >= -1)))
			{
				if (!ExistPayment(txtNo.Text))
					return;
				ExitFromEditPayment();
				clsGeneralModule.ExitFromReserv("CbnDP-" + Class_Library.Functions.SetCode(Conversions.ToString(kind), 2), Conversions.ToString(txtNo.Tag));
				inEdit = false;
				P_No = Conversions.ToInteger(txtNo.Text);
				CopyPayment(P_No);
				EnableBtn(FormStatus.Show);
			}
			else if (Conversions.ToBoolean(Operators.AndObject(Operators.CompareObjectNotEqual(txtNo.Text, txtNo.Tag, false), P_No == -1)))
			{
				clsGeneralModule.ExitFromReserv("CbnDP-" + Class_Library.Functions.SetCode(Conversions.ToString(kind), 2), Conversions.ToString(txtNo.Tag));
			}

		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		public bool ExistPayment(string no)
		{
			SqlDataReader sqlRead = null;
			// An empty number counts as not found and never reaches the database.
			if (Operators.CompareString(no, "", false) == 0)
				return false;
			SqlCommand sqlCmd = new SqlCommand("SELECT COUNT(*) FROM payment WHERE No=@No AND K_Payment=" + Conversions.ToString(kind), clsGeneralModule.DBYear);
			sqlCmd.Parameters.AddWithValue("@No", no);
			bool arguments_ReturnValue;
			try
			{
				sqlRead = sqlCmd.ExecuteReader();
				sqlRead.Read();
				// COUNT(*) is nonzero only when a payment with this number and kind exists.
				if (Conversions.ToBoolean(sqlRead[0]))
				{
					arguments_ReturnValue = true;
					return arguments_ReturnValue;
				}
			}
			catch (Exception e)
			{
				ProjectData.SetProjectError(e);
				Exception ex = e;
				ProjectData.ClearProjectError();
			}
			finally
			{
				if (sqlRead != null)
					sqlRead.Close();
			}
			arguments_ReturnValue = false;
			return arguments_ReturnValue;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void lblTitle_TextChanged(System.Object sender, System.EventArgs e)
		{
			// Keeps the window caption equal to the title label.
			Text = lblTitle.Text;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		public override void btnPrint_Click()
		{
			// Returns early when printing is disabled. Users without the list right get an error
			// message instead of the report.
			if (btnPrintEnabled == false)
				return;
			if (clsGeneralModule.sysAccess.U_List == false)
			{
				Class_Library.MessageBox.ShowMessage("کاربر گرامي شما مجوز مشاهده و چاپ اسناد را نداريد" + "."  + ("\r" + "لطفاً با مديريت سيستم تماس حاصل نماييد"), Class_Library.MessageBox.MessageDlgType.Error);
				return;
			}
			OpenReport();
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		public void OpenReport()
		{
			try
			{
				SqlDataAdapter sqlAdap = new SqlDataAdapter("", clsGeneralModule.DBYear);
				DataSet ds = new DataSet();
				CrystalDecisions.Shared.ParameterValues pValues = new CrystalDecisions.Shared.ParameterValues();
				CrystalDecisions.Shared.ParameterDiscreteValue pValue = new CrystalDecisions.Shared.ParameterDiscreteValue();
				CrystalDecisions.CrystalReports.Engine.ReportDocument rpt = null;

				// Receipts use K_Payment 1 with rptCbnDaryaft and payments use 2 with
				// rptCbnPardakht. If mformName matches neither case, rpt stays null, the
				// data-source call throws, and the catch shows the error.
				switch (mformName)
				{
					case frmName.Daryaft:
						{
							sqlAdap.SelectCommand.CommandText = "SELECT * FROM qryCbnDaryaft WHERE (qryCbnDaryaft.K_Payment = " + Conversions.ToString(1) + ") AND (qryCbnDaryaft.No = " + Conversions.ToString(P_No) + ")";
							rpt = new نقد_و_بانک.rptCbnDaryaft();
							break;
						}
					case frmName.Pardakht:
						{
							sqlAdap.SelectCommand.CommandText = "SELECT * FROM qryCbnPardakht WHERE (qryCbnPardakht.K_Payment = " + Conversions.ToString(2) + ") AND (qryCbnPardakht.No = " + Conversions.ToString(P_No) + ")";
							rpt = new نقد_و_بانک.rptCbnPardakht();
							break;
						}
				}

				sqlAdap.Fill(ds);
				// Only the first report table is bound, to the first table the query fills.
				rpt.Database.Tables[0].SetDataSource(ds.Tables[0]);
				// Set Value for parameter for DataReport
				pValue.Value = P_No;
				pValues.Add(pValue);
				rpt.DataDefinition.ParameterFields["No"].ApplyCurrentValues(pValues);

				pValue.Value = txtDate.Text;
				pValues.Add(pValue);
				rpt.DataDefinition.ParameterFields["prmDate"].ApplyCurrentValues(pValues);

				pValue.Value = txtMarkaz.Text;
				pValues.Add(pValue);
				rpt.DataDefinition.ParameterFields["prmMarkaz"].ApplyCurrentValues(pValues);

				pValue.Value = txtMoshtariTitle.Text;
				pValues.Add(pValue);
				rpt.DataDefinition.ParameterFields["prmMoshtari"].ApplyCurrentValues(pValues);

				bool useMsgInPrint = Conversions.ToBoolean(clsGeneralModule.Prn_Msg.rowStr["UseMsgInPrint"]);
				string nowDate = clsGeneralModule.GetDate();
				// IIf evaluates both branches, so ShToMi runs even when UseMsgInPrint is off. The
				// date-time suffix is added when either print flag is set.
				pValue.Value = Operators.ConcatenateObject(Interaction.IIf(useMsgInPrint, Class_Library.clsDate.ShToMi(ref nowDate), ""), Interaction.IIf(Conversions.ToBoolean(Operators.OrObject(clsGeneralModule.Prn_Msg.rowStr["UsePrnDateInPrint"], clsGeneralModule.Prn_Msg.rowStr["UseMsgInPrint"])), " - " + clsGeneralModule.DateTime(), ""));
				pValues.Add(pValue);
				rpt.DataDefinition.ParameterFields["ReportMsg"].ApplyCurrentValues(pValues);

				pValue.Value = RuntimeHelpers.GetObjectValue(Interaction.IIf(Conversions.ToBoolean(clsGeneralModule.Prn_Msg.rowCbn["UseHeaderRowCbn"]), clsGeneralModule.sysLogin.CompanyName, ""));
				pValues.Add(pValue);
				rpt.DataDefinition.ParameterFields["CompanyName"].ApplyCurrentValues(pValues);

				pValue.Value = clsGeneralModule.KindVahed.K_Float;
				pValues.Add(pValue);
				rpt.DataDefinition.ParameterFields["prmK_Float"].ApplyCurrentValues(pValues);

				// When the logo setting is off, an empty path is passed so the report gets a value
				// either way.
				if (Conversions.ToBoolean(clsGeneralModule.Prn_Msg.rowCbn["UseLogoHeaderCbn"]))
				{
					pValue.Value = RuntimeHelpers.GetObjectValue(clsGeneralModule.Prn_Msg.rowCbn["LogoPathCbn"]);
				}
				else
				{
					pValue.Value = "";
				}

				pValues.Add(pValue);
				rpt.DataDefinition.ParameterFields["Logo"].ApplyCurrentValues(pValues);

				if (Conversions.ToBoolean(clsGeneralModule.Prn_Msg.rowCbn["UseSignFooterCbn"]))
				{
					pValue.Value = RuntimeHelpers.GetObjectValue(clsGeneralModule.Prn_Msg.rowCbn["SignPathCbn"]);
				}
				else
				{
					pValue.Value = "";
				}

				pValues.Add(pValue);
				rpt.DataDefinition.ParameterFields["Sign"].ApplyCurrentValues(pValues);

				var rptForm = new sysViewReport("");
				rptForm.CrView.ReportSource = rpt;
				rptForm.Text = Conversions.ToString(Interaction.IIf(mformName == frmName.Daryaft, "گزارش سند نقد و بانک دریافت", "گزارش سند نقد و بانک پرداخت"));
				// The viewer is modal and is disposed once closed.
				rptForm.ShowDialog();
				rptForm.Dispose();
				rptForm = null;
			}
			catch (Exception eee)
			{
				ProjectData.SetProjectError(eee);
				Exception ex = eee;
				Interaction.MsgBox(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Critical, "خطا در هنگام باز کردن گزارش");
				ProjectData.ClearProjectError();
			}
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void btnRaas_Click(System.Object sender, System.EventArgs e)
		{
			// An unfilled date mask means no date was entered, so the user is sent back to the
			// date box.
			if (Strings.InStr(txtDate.Text, "____/__/__", Constants.vbBinaryCompare) > 0)
			{
				Class_Library.MessageBox.ShowMessage("لطفاً تاريخ سند را وارد نماييد", Class_Library.MessageBox.MessageDlgType.Error);
				txtDate.Focus();
				return;
			}
			try
			{
				long nj = 0;
				int tmp;
				// Each row's amount is weighted by the days from the document date to the row's
				// date. Rows whose marker column equals 0 get weight 1, and so do dates on or
				// before the document date.
				foreach (DataRow l in dtNghdBnk.Rows)
				{
					if (Operators.ConditionalCompareObjectEqual(l["ДнЭнЙ"], 0, false))
					{
						tmp = 1;
					}
					else
					{
						// ShToMi takes the string by ref, and whatever it leaves there is written
						// back to the text box or row.
						string sanadDate = txtDate.Text;
						DateTime fromDate = Class_Library.clsDate.ShToMi(ref sanadDate);
						txtDate.Text = sanadDate;
						string rowDate = Conversions.ToString(l["ИЪТ" + "ЙО"]);
						DateTime toDate = Class_Library.clsDate.ShToMi(ref rowDate);
						l["ИЪТ" + "ЙО"] = rowDate;
						tmp = (int)DateAndTime.DateDiff(DateInterval.Day, fromDate, toDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1);
						if (tmp <= 0)
						{
							tmp = 1;
						}
					}
					nj += Class_Library.Functions.Money2Int(Conversions.ToString(l["ЙОдЙЗЙ"])) * tmp;
				}
				نقد_و_بانک.dlgCbnRaas dlgCbnRaas = new نقد_و_بانک.dlgCbnRaas();
				dlgCbnRaas.lblSumMab.Text = lblSum.Text;
				// The result is the amount-weighted average of days. Example: 100 at weight 1 and
				// 300 at 9 days give nj = 100 + 2700 = 2800, and 2800 / 400 = 7 days.
				int days = (int)Math.Round((double)nj / (double)Class_Library.Functions.Money2Int(lblSum.Text));
				dlgCbnRaas.lblDays.Text = Conversions.ToString(days);
				string startDate = txtDate.Text;
				DateTime dueDate = Class_Library.clsDate.ShToMi(ref startDate);
				txtDate.Text = startDate;
				// Day one is the document date itself, so 7 days gives a due date six days later.
				dueDate = dueDate.AddDays(days - 1);
				dlgCbnRaas.lblDate.Text = Class_Library.clsDate.MiToSh(dueDate.Year, dueDate.Month, dueDate.Day);
				dlgCbnRaas.ShowDialog();
				dlgCbnRaas.Dispose();
			}
			catch (Exception eee)
			{
				// Errors such as a zero total or a bad date are swallowed, and no dialog is shown.
				ProjectData.SetProjectError(eee);
				Exception ex = eee;
				ProjectData.ClearProjectError();
			}
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void cmbKindC_Leave(System.Object sender, System.EventArgs e)
		{
			// Stores the combo's selected index in the current grid row.
			dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["КЙО"] = cmbKindC.SelectedIndex;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void btnMandeAcc_Click(System.Object sender, System.EventArgs e)
		{
			// Uses the row's Acc_Code and falls back to the grid cell in column nCode. If both are
			// empty, nothing is looked up.
			string accCode = Conversions.ToString(RuntimeHelpers.GetObjectValue(Interaction.IIf(dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["Acc_Code"] == DBNull.Value, "", RuntimeHelpers.GetObjectValue(dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["Acc_Code"]))));
			if (Operators.CompareString(accCode, "", false) == 0)
			{
				if (grdNghdBnk[grdNghdBnk.CurrentRowIndex, nCode] == DBNull.Value)
					return;
				if (Operators.ConditionalCompareObjectEqual(grdNghdBnk[grdNghdBnk.CurrentRowIndex, nCode], "", false))
					return;
				accCode = Conversions.ToString(grdNghdBnk[grdNghdBnk.CurrentRowIndex, nCode]);
			}
			// The date literal and the two zeros are passed to the database function unchanged,
			// with only the account code as a parameter.
			SqlCommand sqlCmd = new SqlCommand("SELECT dbo.Acc_MandeTafsili('30/10/1886', @AccCode, 0, 0)", clsGeneralModule.DBYear);
			sqlCmd.Parameters.AddWithValue("@AccCode", accCode);
			SqlDataReader sqlRead = sqlCmd.ExecuteReader();
			try
			{
				sqlRead.Read();
				lblMandeAcc.Text = Class_Library.Functions.Float2Money(clsGeneralModule.SetMoneyNumeric(Conversions.ToDouble(sqlRead[0])).ToString());
				// Zero or positive balances get one suffix and a green color. For negative
				// balances the first character of the formatted text is dropped before a different
				// suffix and a pink color are added.
				if (Operators.ConditionalCompareObjectGreaterEqual(sqlRead[0], 0, false))
				{
					lblMandeAcc.Text = lblMandeAcc.Text + " " + "ОЙЭЭЭЭЭЭЭИЗК  ";
					lblMandeAcc.ForeColor = Color.LimeGreen;
				}
				else
				{
					lblMandeAcc.Text = lblMandeAcc.Text.Substring(1, lblMandeAcc.Text.Length - 1) + " " + "ДНСЗЙ  ";
					lblMandeAcc.ForeColor = Color.DeepPink;
				}
				// Tag records which account the shown balance belongs to.
				lblMandeAcc.Tag = accCode;
			}
			catch (Exception eee)
			{
				ProjectData.SetProjectError(eee);
				// A read or format failure shows asterisks instead of a balance.
				lblMandeAcc.Text = "*******";
				ProjectData.ClearProjectError();
			}
			finally
			{
				sqlRead.Close();
			}
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void btnGhest_Click(System.Object sender, System.EventArgs e)
		{
			dlgCbnGhest cbnGhest = new dlgCbnGhest();
			cbnGhest.moshtari = txtMoshtari.Text;
			// Only an OK result links an installment. Setting txtGhest.Text also fires
			// txtGhest_TextChanged, which shows the box and its label.
			if (cbnGhest.ShowDialog() == DialogResult.OK)
			{
				txtGhest.Text = cbnGhest.returnNo;
				SqlCommand sqlCmd;
				try
				{
					// Marks the matching K_Payment 2 rows for this cheque number and customer as
					// coming from this document's number.
					sqlCmd = new SqlCommand("UPDATE payment SET FromPays=@FromPays WHERE K_Payment=2 AND No_Cheq=@NoCheq AND Moshtari_Code=@MoshtariCode", clsGeneralModule.DBYear);
					sqlCmd.Parameters.AddWithValue("@FromPays", txtNo.Text);
					sqlCmd.Parameters.AddWithValue("@NoCheq", txtGhest.Text);
					sqlCmd.Parameters.AddWithValue("@MoshtariCode", txtMoshtari.Text);
					sqlCmd.ExecuteNonQuery();
					// The button and spacer are hidden only after the update succeeds. On an
					// SqlException the message is shown and the button stays available.
					btnGhest.Visible = false;
					lblSpace2.Visible = false;
				}
				catch (SqlException eee)
				{
					ProjectData.SetProjectError(eee);
					SqlException ex = eee;
					Class_Library.MessageBox.ShowMessage(ex.Message, Class_Library.MessageBox.MessageDlgType.Error);
					ProjectData.ClearProjectError();
				}
			}
			cbnGhest.Dispose();
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void txtGhest_TextChanged(System.Object sender, System.EventArgs e)
		{
			// The installment box and its label are shown only while the box holds a value.
			if (Operators.CompareString(txtGhest.Text, "", false) == 0)
			{
				txtGhest.Visible = false;
				lblGhest.Visible = false;
			}
			else
			{
				txtGhest.Visible = true;
				lblGhest.Visible = true;
			}
		}
	}
}
