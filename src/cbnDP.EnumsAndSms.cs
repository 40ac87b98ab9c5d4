/*
 * Adds form-mode and screen-kind enums, the SMS button handler, a blinking timer and empty event
 * handlers to the cbnDP form. The SMS handler looks up the customer's mobile and name for the
 * current voucher. It builds a message text with the account balance and inserts it into
 * tblSmsMessages as unsent. The timer handler alternates btnSanad's colour on each tick.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Class_Library;
using Component_Library;

namespace الماس
{
	public partial class cbnDP : clsForm
	{
		private enum FormStatus: int
		{
			Show = 0,
			New = 1,
			Edit = 2
		}

		/// <summary>
		/// btnSMS_Click uses Daryaft to pick the receipt label; any other value gets the payment
		/// label.
		/// </summary>
		public enum frmName: int
		{
			Daryaft = 0,
			Pardakht = 1,
			RecycleDP = 2
		}

		private void btnSMS_Click(object sender, System.EventArgs e)
		{
			try
			{
				DataSet MyDS = new DataSet();
				//'---آدرس شماره تلفن مشتری را پیدا می کند.
				SqlDataAdapter MyCommand = new SqlDataAdapter("SELECT tblSanad_P.D_No, tblSanad_P.Mashtari,tblMoshtari.Address,tblmoshtari.mobile,tblMoshtari.Name FROM tblMoshtari, tblFamily, tblSanad_P , tblSanad_P_K WHERE tblSanad_P.P_No = @P_No AND tblSanad_P_K.kind = @kind AND tblSanad_P.Mashtari = tblMoshtari.Code AND tblMoshtari.Code = @Moshtari AND tblSanad_P_K.P_No = tblSanad_P.P_No AND tblMoshtari.Kind_Cod = tblFamily.Code", clsGeneralModule.DBYear);
				// Filters by voucher number, kind and the customer code typed in txtMoshtari, then
				// reads mobile and Name from the first returned row.
				MyCommand.SelectCommand.Parameters.AddWithValue("@P_No", P_No);
				MyCommand.SelectCommand.Parameters.AddWithValue("@kind", (int) kind);
				MyCommand.SelectCommand.Parameters.AddWithValue("@Moshtari", txtMoshtari.Text);
				MyCommand.Fill(MyDS);

				// A DBNull mobile also gives an empty string from ToString, so it stops here too,
				// before any row is inserted.
				if (Operators.CompareString(MyDS.Tables[0].Rows[0]["mobile"].ToString(), "", false) == 0)
				{
					Class_Library.MessageBox.ShowMessage("اين مشتري فاقد شماره تلفن همراه مي باشد", Class_Library.MessageBox.MessageDlgType.Error);
					return;
				}

				// The message text is the company name, a receipt or payment label, then the
				// voucher number, sum, date and customer name. It ends with the balance from
				// MandeHesab for the customer code in txtMoshtari.Tag as of txtDate.
				string sendMessage = Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject((object) (clsGeneralModule.sysLogin.CompanyName + " - "), Interaction.IIf(mformName == frmName.Daryaft, (object) (" دریافت صندوق"), (object) (" پرداخت صندوق"))), (object) " شماره:"), (object) txtNo.Text), (object) " مبلغ:"), (object) lblSum.Text), (object) " به تاریخ:"), (object) txtDate.Text), (object) " به:"), MyDS.Tables[0].Rows[0]["Name"]), (object) " مانده ی حساب"), (object) clsGeneralModule.MandeHesab(Conversions.ToString(txtMoshtari.Tag), txtDate.Text)));
				//'-------درج در ليست پيامک های ارسال نشده
				string sDate = clsGeneralModule.sysInfo.today.Substring(0, 10) + " ساعت: " + Conversions.ToString(DateTime.Now.Hour) + " - دقیقه: ";
				DateTime local = DateTime.Now;
				// The stage marker is 1 when txtDate compares greater than today's date string,
				// otherwise 0.
				string caption = Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(sendMessage + " - تاریخ ارسال:", Interaction.IIf(Operators.CompareString(txtDate.Text, clsGeneralModule.sysInfo.today, false) > 0, (object) " - مرحله 1 ", (object) " - مرحله 0 ")), (object) (" - " + txtDate.Text + " - ")), MyDS.Tables[0].Rows[0]["Name"]));
				SqlCommand MyCommand7 = new SqlCommand("INSERT INTO tblSmsMessages(Send,TellNo, Caption, MsgDate) VALUES(0 , @TellNo, @Caption, @MsgDate)", clsGeneralModule.DBYear);
				MyCommand7.Parameters.AddWithValue("@TellNo", MyDS.Tables[0].Rows[0]["mobile"].ToString());
				MyCommand7.Parameters.AddWithValue("@Caption", caption);
				MyCommand7.Parameters.AddWithValue("@MsgDate", sDate + Conversions.ToString(local.Minute));
				// Send is stored as 0 so the row counts as unsent. Unlike Fill, ExecuteNonQuery
				// does not open a closed connection, so DBYear must already be open.
				MyCommand7.ExecuteNonQuery();

				Class_Library.MessageBox.ShowMessage("این پیامک بعد از تاریخ ارسال برای مشتری ارسال خواهد شد.", Class_Library.MessageBox.MessageDlgType.Information);
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				// Only SqlException is caught and shown; any other exception, such as no matching
				// row, leaves the handler.
				ProjectData.SetProjectError(ex);
				var myex = ex;
				Class_Library.MessageBox.ShowMessage(myex.Message, Class_Library.MessageBox.MessageDlgType.Error);
				ProjectData.ClearProjectError();
			}
		}

		/// <summary>
		/// Empty handler with no effect.
		/// </summary>
		private void txtMabD_TextChanged(object sender, System.EventArgs e)
		{
		}

		private void Timer1_Tick(object sender, System.EventArgs e)
		{
			// Each tick resets the interval to 700 ms and flips timer_color, so btnSanad
			// alternates between brown and orange.
			Timer1.Interval = 700;
			if (timer_color == true)
			{
				btnSanad.SchemeColor = MaskButton.Scheme.Brown;
				timer_color = false;
			}
			else
			{
				btnSanad.SchemeColor = MaskButton.Scheme.Orange;
				timer_color = true;
			}
		}

		private void Label8_Click(object sender, System.EventArgs e)
		{
		}

		private void txtSharh_TextChanged(object sender, System.EventArgs e)
		{
		}

		private void Label10_Click(object sender, System.EventArgs e)
		{
		}
	} // End of Class cbnDP
} // End of Namespace
