/*
 * Validates the cbnDP entry before saving or closing, and copies edits from its text boxes into
 * the current row of dtNghdBnk, the table behind grdNghdBnk. CheckInformation first replays the
 * Leave handlers so pending edits reach the table. It then checks the date, the code in
 * txtMoshtari and each grid row, focusing the first bad field and returning false. cbnDP_Closing
 * offers to save, runs CheckInformation and btnSave_Click before letting the form close, and then
 * releases either the edited record or the reserved number. The Leave and KeyPress handlers look
 * up accounts in clsGeneralModule.DBYear and carry amount and currency data from dlgAccArzKol into
 * the row.
 */
using System;
using System.Data.SqlClient;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace الماس
{
public partial class cbnDP : clsForm {
	
	/// <summary>
	/// Returns true only when every check passes, and stops at the first failure with an error
	/// message and the focus moved to the field at fault.
	/// </summary>
	private bool CheckInformation()
		{
		// Called with null arguments so the text boxes are flushed into dtNghdBnk and
		// txtMoshtariTitle is refreshed; the checks below read those values, so these calls must
		// come first.
		txtMoshtari_Leave(null, null);
		colMab_txtLeave(null, null);
		txtSharh_Leave(null, null);
		txtMabD_Leave(null, null);
		grdNghdBnk_CurrentRowChange(null);
		
		//special check for wrong date
		if (Strings.InStr(txtDate.Text, "0000", Microsoft.VisualBasic.CompareMethod.Binary) > 0 | Strings.InStr(txtDate.Text, "0/00", Microsoft.VisualBasic.CompareMethod.Binary) > 0) {
			// A match anywhere in the text rejects the date, e.g. "1400/00/05" contains "0/00".
			Class_Library.MessageBox.ShowMessage(".ﺪﻴﻨﻟﺎﺳ ﻪﻴﺑ ﺮﻴﺧﺎﺗ ﺮﻳﺪﺼﻟ ﻪﻧﺎﺴﻧﺎﺑ", Class_Library.MessageBox.MessageDlgType.Error);
			txtDate.Focus();
			return false;
		}
		
		//date must be internal date
		if ((Operators.CompareString(txtDate.Text, clsGeneralModule.sysLogin.DateE, false) > 0 | Operators.CompareString(txtDate.Text, clsGeneralModule.sysLogin.DateF, false) < 0)) {
			// The check is an ordinal string comparison, so the date must fall between
			// sysLogin.DateF and sysLogin.DateE inclusive, and the texts must share one
			// fixed-width format for this to order correctly.
			Class_Library.MessageBox.ShowMessage("ﺮﻴﺧﺎﺗ ﻦﻴﺑ ﺪﻴﺑﺎﻴﻧ ﻲﻤﺘﺴﻴﻧ ﺎﻬﻨﻳﺪﺼﻟ ﻪﻧﺎﺴﻧﺎﺑ ﻪﻫ ﻪﻠﺼﺑﺍ", Class_Library.MessageBox.MessageDlgType.Error);
			txtDate.Focus();
			return false;
		}
		
		//for daryaft we need moshtari code
		if (mformName == frmName.Daryaft & Operators.CompareString(txtMoshtari.Text, "", false) == 0) {
			// Only the Daryaft and Pardakht modes require a code here; other modes skip these
			// checks.
			Class_Library.MessageBox.ShowMessage("ﻢﻨﻴﺒﺴﻧ ﻲﻠﺼﺑﺍ ﻪﻳﺩﺮﺧ ﻲﻤﻲﮑﻧﺎﺑ ﮏﻫﺍﺭﺪﺗ ﺪﻳﺎﺑ", Class_Library.MessageBox.MessageDlgType.Error);
			txtMoshtari.Focus();
			return false;
		}
		
		//for pardakht we need moshtari code
		if (mformName == frmName.Pardakht & Operators.CompareString(txtMoshtari.Text, "", false) == 0) {
			Class_Library.MessageBox.ShowMessage("ﻢﻨﻴﺒﺴﻧ ﻲﻠﺼﺑﺍ ﻪﺧﺎﺧﺩﺮﭘ ﻲﻤﻲﮑﻧﺎﺑ ﮏﻫﺍﺭﺪﺗ ﺪﻳﺎﺑ", Class_Library.MessageBox.MessageDlgType.Error);
			txtMoshtari.Focus();
			return false;
		}
		
		// An empty title after txtMoshtari_Leave means no acc_acc row matched the code, so an
		// unknown code is rejected even though the code box is filled.
		if (mformName == frmName.Daryaft & Operators.CompareString(txtMoshtariTitle.Text, "", false) == 0) {
			Class_Library.MessageBox.ShowMessage("ﺪﻨﺸﻧ ﻲﻓﺮﻌﻣ ﻢﻌﺘﻓ ﺎﻬﻨﻳﺪﺼﻟ ﻪﻴﺑ ﺪﻳﺎﺑ", Class_Library.MessageBox.MessageDlgType.Error);
			txtMoshtari.Focus();
			return false;
		}
		
		if (mformName == frmName.Pardakht & Operators.CompareString(txtMoshtariTitle.Text, "", false) == 0) {
			Class_Library.MessageBox.ShowMessage("ﺪﻨﺸﻧ ﻲﻓﺮﻌﻣ ﻎﻟﺎﺒﻣ ﺖﻴﻟﻮﻣ ﻢﻌﺘﻓ ﺎﻬﻨﻳﺪﺼﻟ ﻪﻴﺑ ﺪﻳﺎﺑ", Class_Library.MessageBox.MessageDlgType.Error);
			txtMoshtari.Focus();
			return false;
		}
		
		//we must delete the last line of dtNghdBnk if it is ""
		int ln = dtNghdBnk.Rows.Count - 1;
		// Drops a trailing row with an empty code and amount "0" so it does not fail the loop
		// below. Because of ln > 0, a sole row is never dropped and is judged like any other. The
		// grid cell at index ln is taken to match the table row at the same index.
		if ((ln > 0 && Operators.ConditionalCompareObjectEqual(grdNghdBnk[ln, nCode], "", false) && Operators.ConditionalCompareObjectEqual(grdNghdBnk[ln, nMab], "0", false))) {
				dtNghdBnk.Rows[ln].Delete();
			}
		
		//check dtNghdBnk
		int j;
		// The row count is read after the optional delete above.
		int loopTo = dtNghdBnk.Rows.Count - 1;
		for (j = 0; j <= loopTo; j++) {
			if (dtNghdBnk.Rows[j]["code"] == DBNull.Value) {
				Class_Library.MessageBox.ShowMessage("ﺪﻴﻨﻳﻮﻧﺎﺗ ﮏﻴﭽﻧﺍ ﺎﻳ ﻪﻨﻴﻫﺯ ﻩﺯﺎﻨ ﺪﻴﻫﺯ ﻪﻧﺎﺴﻧﺎﺑ ﻩﺭﺩ ﻩﺮﻴﺠﻧ ﺪﻨﺸﻧ ﻩﺯﺎﻨ ﻩﺮﻴﺠﻧ ﻲﻤﻨﻴﺒﺑ", Class_Library.MessageBox.MessageDlgType.Error);
				grdNghdBnk.FocusCell(j, nCode);
				return false;
			}
			if (Operators.ConditionalCompareObjectEqual(dtNghdBnk.Rows[j]["code"], "", false)) {
				Class_Library.MessageBox.ShowMessage("ﺪﻴﻨﻳﻮﻧﺎﺗ ﮏﻴﭽﻧﺍ ﺎﻳ ﻪﻨﻴﻫﺯ ﻩﺯﺎﻨ ﺪﻴﻫﺯ ﻪﻧﺎﺴﻧﺎﺑ ﻩﺭﺩ ﻩﺮﻴﺠﻧ ﺪﻨﺸﻧ ﻩﺯﺎﻨ ﻩﺮﻴﺠﻧ ﻲﻤﻨﻴﺒﺑ", Class_Library.MessageBox.MessageDlgType.Error);
				grdNghdBnk.FocusCell(j, nCode);
				return false;
			}
			// IIf turns DBNull into "" so a missing type_mof counts as empty. colCode_txtLeave
			// sets type_mof to "" when the code lookup fails.
			if (Operators.ConditionalCompareObjectEqual(Interaction.IIf(dtNghdBnk.Rows[j]["type_mof"] == DBNull.Value, "", dtNghdBnk.Rows[j]["type_mof"]), "", false)) {
				Class_Library.MessageBox.ShowMessage("ﺪﻴﻨﻳﻮﻧﺎﺗ ﮏﻴﭽﻧﺍ ﺎﻳ ﻪﻨﻴﻫﺯ ﻩﺯﺎﻨ ﺪﻴﻫﺯ ﻪﻧﺎﺴﻧﺎﺑ ﻩﺭﺩ ﻩﺭﺎﻨﻋ ﺪﻨﺸﻧ ﻩﺯﺎﻨ ﻩﺭﺎﻨﻋ ﻲﻤﻨﻴﺒﺑ", Class_Library.MessageBox.MessageDlgType.Error);
				grdNghdBnk.FocusCell(j, nCode);
				return false;
			}
			// In Daryaft and Pardakht modes, a row whose money_account equals 1 also needs a
			// tafzili_type, and the focus goes to the nCheck column instead.
			if (((mformName == frmName.Daryaft | mformName == frmName.Pardakht) && Operators.ConditionalCompareObjectEqual(dtNghdBnk.Rows[j]["money_account"], 1, false) && Operators.ConditionalCompareObjectEqual(Interaction.IIf(dtNghdBnk.Rows[j]["tafzili_type"] == DBNull.Value, "", dtNghdBnk.Rows[j]["tafzili_type"]), "", false))) {
				Class_Library.MessageBox.ShowMessage("ﺪﻴﻨﻳﻮﻧﺎﺗ ﮏﻴﭽﻧﺍ ﺎﻳ ﻪﻨﻴﻫﺯ ﻩﺯﺎﻨ ﺪﻴﻫﺯ ﻪﻧﺎﺴﻧﺎﺑ ﻩﺭﺩ ﻩﺭﺎﻨﻋ ﺪﻨﺸﻧ ﻩﺯﺎﻨ ﻩﺭﺎﻨﻋ ﻲﻤﻨﻴﺒﺑ", Class_Library.MessageBox.MessageDlgType.Error);
				grdNghdBnk.FocusCell(j, nCheck);
				return false;
			}
			// A DBNull amount becomes "" through ToString and is rejected as well; the test is an
			// exact text match.
			if ((Operators.CompareString(dtNghdBnk.Rows[j]["mabalegh"].ToString(), "0", false) == 0 | Operators.CompareString(dtNghdBnk.Rows[j]["mabalegh"].ToString(), "", false) == 0)) {
				Class_Library.MessageBox.ShowMessage("ﺪﻴﻨﻳﻮﻧﺎﺗ ﮏﻴﭽﻧﺍ ﺎﻳ ﻪﻨﻴﻫﺯ ﻩﺯﺎﻨ ﺪﻴﻫﺯ ﻪﻧﺎﺴﻧﺎﺑ ﻩﺭﺩ ﻩﺮﻴﻣ ﺪﻨﺸﻧ ﻩﺯﺎﻨ ﻩﺮﻴﻣ ﻲﻤﻨﻴﺒﺑ", Class_Library.MessageBox.MessageDlgType.Error);
				grdNghdBnk.FocusCell(j, nMab);
				return false;
			}
		}
		return true;
	}
	
	
	/// <summary>
	/// Prompts only when the grid is editable and its first row has a code; otherwise the form goes
	/// straight to the cleanup at the end.
	/// </summary>
	private void cbnDP_Closing(object sender, System.ComponentModel.CancelEventArgs e)
	{
		//there is a change
		if ((!grdNghdBnk.ReadOnly && Operators.CompareString(grdNghdBnk[0, nCode].ToString(), "", false) != 0)) {
			// When checkChanged is set, an extra message is shown before the save prompt; it does
			// not stop the close by itself.
			if ((checkChanged)) {
				Class_Library.MessageBox.ShowMessage("ﺪﻴﻨﻳﻮﻧﺎﺗ ﮏﻴﭼﺍ ﺎﻳ ﻪﻨﻴﻫﺯ ﻩﺯﺎﻨ ﺪﻴﻫﺯ ﻲﻤ ﻦﺴﻫﺎﻣﺮﻗ ﺖﺴﻴﺳﺎﻔﻨﻴﻣ", Class_Library.MessageBox.MessageDlgType.Error);
			}
			// Yes validates and then saves, and cancels the close if either step fails; No closes
			// without saving; Cancel keeps the form open. The early returns skip the cleanup below
			// while the form stays open.
			switch (Class_Library.MessageBox.ShowMessage("ﺖﻴﺑ ﻦﻳﺰﺨﺑ ﻲﺑﻮﺒﺻ ﻪﻧﺍﻮﻧ ﻒﻠﺘﺨﻣ ﻲﻌﻴﺑﺎﻧ ﺖﻴﻟﻮﻣ ﺎﻳﺍ ﺪﺸﺑ ﻲﻠﺻﺍ ﻪﻳﺩﺮﺧ ﺎﻳ ﻪﺧﺎﺧﺩﺮﭘ ﻲﻤﺑالﺎﻣ ﺖﺳﻮﻤﻌﻣ", Class_Library.MessageBox.MessageDlgType.YesNoCancel)) {
				case System.Windows.Forms.DialogResult.Yes:
					if (!(CheckInformation())) {
						e.Cancel = true;
						return;
					} else {
						// The result of btnSave_Click is read from lastSaveSucceeded afterwards.
						btnSave_Click(null, null);
						if (!lastSaveSucceeded) {
							e.Cancel = true;
							return;
						}
					}
					break;
				case System.Windows.Forms.DialogResult.No:
					break;
				case System.Windows.Forms.DialogResult.Cancel:
					e.Cancel = true;
					return;
			}
		}
		
		//delete last created row and Ghatei from DB
		if ((!(P_No == -1) & !grdNghdBnk.ReadOnly)) {
			// A P_No other than -1 means an existing record is open for editing; -1 means a new
			// entry whose reservation is released instead.
			ExitFromEditPayment();
		} else if ((P_No == -1 & !grdNghdBnk.ReadOnly)) {
			// The reservation key is "ACC_NGHD-" plus SetCode of kind with 2, and the number is
			// held in txtNo.Tag.
			clsGeneralModule.ExitFromReserv("ACC_NGHD-" + Class_Library.Functions.SetCode(Conversions.ToString((int)kind), 2), Conversions.ToString(txtNo.Tag));
		}
	}
	/// <summary>
	/// Sets status_ to NULL on the ACC_NGHD_FACT_PAY row matching P_No and kind, only when
	/// coding_userid equals the logged-in user. A null user id is sent as "", and any error is
	/// ignored so closing goes on.
	/// </summary>
	private void ExitFromEditPayment()
	{
		//when we come back
		SqlCommand cmd = new SqlCommand("Update ACC_NGHD_FACT_PAY  Set status_=NULL " + " where ID_=" + Conversions.ToString(P_No) + " and kind=" + Conversions.ToString((int)kind) + " and coding_userid=@userid", clsGeneralModule.DBYear);
		cmd.Parameters.AddWithValue("@userid", clsGeneralModule.sysLogin.UserID ?? "");
		try {
			cmd.ExecuteNonQuery();
		} catch (Exception ex) {
		}
	}
	/// <summary>
	/// An empty code clears only the title and leaves Tag and txtMande as they were.
	/// </summary>
	public void txtMoshtari_Leave(object sender, EventArgs e)
	{
		if (Operators.CompareString(txtMoshtari.Text, "", false) == 0) {
			txtMoshtariTitle.Text = "";
		} else {
			SqlCommand cmd = new SqlCommand("select * from acc_acc where code=@code", clsGeneralModule.DBYear);
			cmd.Parameters.AddWithValue("@code", txtMoshtari.Text ?? "");
			// ExecuteReader runs outside the try, so a failing query reaches the caller.
			SqlDataReader hesa = cmd.ExecuteReader();
			try {
				// Cleared first so that, when no row is found and the read throws into the empty
				// catch, the title, Tag and balance stay empty.
				txtMoshtariTitle.Text = "";
				txtMoshtari.Tag = "";
				txtMande.Text = "";
				hesa.Read();
				txtMoshtariTitle.Text = Strings.Trim(Conversions.ToString(hesa["title"]));
				txtMoshtari.Tag = hesa["id_"];
			} catch (Exception ex) {
			} finally {
				hesa.Close();
			}
			// Runs even after a failed lookup, then with an empty Tag.
			txtMande.Text = clsGeneralModule.MandeHesab(Conversions.ToString(txtMoshtari.Tag), txtDate.Text);
		}
	}
	/// <summary>
	/// The lookup runs only while codeP is set, and codeP is then cleared so that leaving again
	/// without a new code skips the query. On a miss, type_mof becomes "" and the old title is
	/// kept.
	/// </summary>
	private void colCode_txtLeave(object sender, EventArgs e)
	{
		if (Operators.CompareString(codeP, "", false) != 0) {
			SqlCommand cmd = new SqlCommand("select acc_acc.id_, acc_his.title from acc_acc, acc_his where acc_acc.code=@code", clsGeneralModule.DBYear);
			cmd.Parameters.AddWithValue("@code", (object)colCode.txt ?? "");
			// Daryaft accepts only type_ 9 accounts joined to acc_his by MOF; other modes also
			// accept type_ 13 accounts.
			if (mformName == frmName.Daryaft) {
				cmd.CommandText = cmd.CommandText + " and acc_acc.type_=9 and acc_acc.MOF=acc_his.code";
			} else {
				cmd.CommandText = cmd.CommandText + " and ( (acc_acc.type_=9 and acc_acc.MOF=acc_his.code) or (acc_acc.type_=13)) ";
			}
			SqlDataReader dr = cmd.ExecuteReader();
			try {
				dr.Read();
				dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["type_mof"] = dr[0];
				dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["title"] = dr[1];
			} catch (Exception ex) {
				dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["type_mof"] = "";
			} finally {
				dr.Close();
			}
			codeP = "";
			dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["id_number"] = DBNull.Value;
		}
		// A row with an empty code always ends with an empty type_mof, which CheckInformation then
		// rejects.
		if (Operators.CompareString(dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["code"].ToString(), "", false) == 0)
			dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["type_mof"] = "";
		WriteLineInfo();
	}
	private void txtSharh_Leave(object sender, EventArgs e)
	{
		dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["sharh"] = txtSharh.Text;
	}
	private void txtMabD_Leave(object sender, EventArgs e)
	{
		// An empty or "0" amount clears the amount and all currency columns to DBNull. Otherwise
		// the amount is stored, and the currency data comes from txtSharh.Tag (written by the
		// dialog below, with "" stored as DBNull) and from lblArzSymbol.
		if ((Operators.CompareString(txtMabD.Text, "", false) == 0 | Operators.CompareString(txtMabD.Text, "0", false) == 0)) {
			dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["bed_bed_kol"] = DBNull.Value;
			dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["info_arz"] = DBNull.Value;
			dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["arz_symbol"] = DBNull.Value;
			dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["arz_type_id"] = DBNull.Value;
		} else {
			dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["bed_bed_kol"] = txtMabD.ValueOfMoney();
			dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["info_arz"] = Interaction.IIf(Operators.ConditionalCompareObjectEqual(txtSharh.Tag, "", false), DBNull.Value, txtSharh.Tag);
			dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["arz_symbol"] = lblArzSymbol.Text;
			dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["arz_type_id"] = lblArzSymbol.Tag;
		}
	}
	
	/// <summary>
	/// Any key except Enter on an editable box is swallowed and opens the currency dialog, so the
	/// amount can only be entered there.
	/// </summary>
	private void txtMabD_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
	{
		
		//if it is readonly
		if ((txtMabD.ReadOnly | Strings.Asc(e.KeyChar) == 13))
			return;
		e.Handled = true;
		dlgAccArzKol d = new dlgAccArzKol();
		//if mablagh=0 then
		if ((Operators.CompareString(txtMabD.Text, "", false) == 0 | Operators.CompareString(txtMabD.Text, "0", false) == 0)) {
			d.txtArz.Text = "";
			//if there is a previous arz
		} else {
			// With no stored total, the current amount is offered as the foreign amount; otherwise
			// the total is shown with rate = total ÷ current nMab cell, e.g. 500 ÷ 100 gives "5".
			if (Conversions.ToBoolean(Operators.OrObject(Operators.CompareObjectEqual(txtSharh.Tag, "", false), Operators.CompareObjectEqual(txtSharh.Tag, "0", false)))) {
				d.txtArz.Text = txtMabD.Text;
			} else {
				d.txtArzKol.Text = Conversions.ToString(txtSharh.Tag);
				d.txtEqual.Text = Conversions.ToString(Operators.DivideObject(txtSharh.Tag, grdNghdBnk.get_CurrentItem(nMab)));
			}
			//this section for disable Arz Type Change
			d.ArzType = Conversions.ToString(lblArzSymbol.Tag);
		}
		// On OK the amount box gets the foreign amount if one was given, else the total. The rate,
		// currency and total are stored in the Tags for later edits and for txtMabD_Leave.
		if (d.ShowDialog() == System.Windows.Forms.DialogResult.OK) {
			if (Operators.CompareString(d.txtArz.Text, "", false) != 0) {
				txtMabD.Text = Class_Library.Functions.Money2Float(d.txtArz.Text);
			} else {
				txtMabD.Text = d.txtArzKol.Text;
			}
			txtMabD.Tag = d.txtEqual.Text;
			lblArzSymbol.Tag = d.cmbArzType.IteamTag();
			lblArzSymbol.Text = d.ArzSymbol;
			txtSharh.Tag = d.txtArzKol.ValueOfMoney();
			dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["equal"] = d.txtEqual.Text;
			if (Operators.CompareString(d.txtArz.Text, "", false) != 0) {
				// mabalegh is the foreign amount × rate (20 × 3 = 60) or the total ÷ rate (600 ÷ 3
				// = 200), passed through SetMoneyNumeric and formatted by Float2Money.
				dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["mabalegh"] = Class_Library.Functions.Float2Money(Conversions.ToString(clsGeneralModule.SetMoneyNumeric(Conversions.ToDouble(d.txtArz.Text) * Conversions.ToDouble(d.txtEqual.Text))));
			} else {
				dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["mabalegh"] = Class_Library.Functions.Float2Money(Conversions.ToString(clsGeneralModule.SetMoneyNumeric(Conversions.ToDouble(d.txtArzKol.Text) / Conversions.ToDouble(d.txtEqual.Text))));
			}
			// Called so the amount column's leave handling runs on the new value.
			colMab_txtLeave(null, null);
		}
		d = null;
	}
}
}
