/*
 * Loads group (parent) rows and per-item (child) rows from the year database into two DataTables,
 * links them by code, and shows both in one master-detail grid with their balances. On load,
 * SetDataTable builds the table schema, relation and binding once. btnOK and btnRefresh_Click fill
 * both tables, number the rows and compute debit minus credit per row. They record each child's
 * raw difference in childDiff before replacing the numeric columns with money text, and total the
 * parent balances into Mande. grdGrpHsb_DataSourceChanged then shows either Mande or the selected
 * parent's child sum, depending on which level the grid is showing.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Class_Library;
using System.Data.SqlClient;
namespace midevio
{
	public partial class misGrpHsbPrsn : clsForm
	{
		/// <summary>
		/// Holds the raw debit minus credit of each child row, keyed by row reference and filled
		/// during refresh. It is needed because the debit and credit cells hold formatted money
		/// text afterwards. The refresh clears it before refilling.
		/// </summary>
		private Dictionary<DataRow, long> childDiff = new Dictionary<DataRow, long>();

		private void strlistPrsnPeriod_Load(object sender, EventArgs e)
		{
			this.WindowState = FormWindowState.Maximized;
			grdGrpHsb.Tip = clsGeneralModule.Tip;
			// Runs once per form load; the columns, tables and relation it adds would clash if
			// they were added a second time.
			SetDataTable();
		}

		private void strlistPrsnGardani_KeyDown(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.F2) {
				grdGrpHsb.Focus();
			}
		}

		private void txtCode_DropDown(object sender, EventArgs e)
		{
			// Assigning through the PopupMenuGrp1 property wires the new dialog's Closed event to
			// PopupMenuGrp1_Closed.
			PopupMenuGrp1 = new dlgAccMenuCode(dlgAccMenuCode.BankName.GrpMoshtari, "", 2, sender);
		}

		private void txtToGrp_DropDown(object sender, EventArgs e)
		{
			PopupMenuGrp2 = new dlgAccMenuCode(dlgAccMenuCode.BankName.GrpMoshtari, "", 2, sender);
		}

		private void PopupMenuGrp1_Closed(object sender, EventArgs e)
		{
			// A code is copied only when the dialog returns a non-empty one. Putting the code in
			// Tag lets txtCode_Leave see that it matches and skip the database lookup. The dialog
			// is disposed whether or not a code came back.
			if (!string.IsNullOrEmpty(PopupMenuGrp1.returnCode)) {
				cmbFGrp.Text = PopupMenuGrp1.returnCode;
				txtFGrp.Text = PopupMenuGrp1.returnTitle;
				txtFGrp.Tag = cmbFGrp.Text;
				cmbToGrp.Focus();
			}
			PopupMenuGrp1.Dispose();
		}

		private void PopupMenuGrp2_Closed(object sender, EventArgs e)
		{
			if (!string.IsNullOrEmpty(PopupMenuGrp2.returnCode)) {
				cmbToGrp.Text = PopupMenuGrp2.returnCode;
				txtToGrp.Text = PopupMenuGrp2.returnTitle;
				txtToGrp.Tag = cmbToGrp.Text;
				txtDateFrom.Focus();
			}
			PopupMenuGrp2.Dispose();
		}

		private void txtCode_Leave(object sender, EventArgs e)
		{
			if (string.IsNullOrEmpty(cmbFGrp.Text)) {
				txtFGrp.Text = "";
				txtFGrp.Tag = "";
			} else if (Convert.ToString(txtFGrp.Tag) != cmbFGrp.Text) {
				SqlCommand cmd = new SqlCommand("", clsGeneralModule.DBYear);
				cmd.CommandText = string.Concat("", "@Code");
				cmd.Parameters.AddWithValue("@Code", cmbFGrp.Text);
				SqlDataReader dr = cmd.ExecuteReader();
				try {
					txtFGrp.Text = "";
					dr.Read();
					cmbFGrp.Text = Conversions.ToString(dr[0]);
					txtFGrp.Text = Conversions.ToString(dr[1]);
					txtFGrp.Tag = "";
					dr.Close();
				} catch (Exception) {
					txtFGrp.Text = "";
				}
				dr.Close();
			}
		}

		private void txtCodeT_Leave(object sender, EventArgs e)
		{
			if (string.IsNullOrEmpty(cmbToGrp.Text)) {
				txtToGrp.Text = "";
				txtToGrp.Tag = "";
			} else if (Convert.ToString(txtToGrp.Tag) != cmbToGrp.Text) {
				SqlCommand cmd = new SqlCommand("", clsGeneralModule.DBYear);
				cmd.CommandText = string.Concat("", "@Code");
				cmd.Parameters.AddWithValue("@Code", cmbToGrp.Text);
				SqlDataReader dr = cmd.ExecuteReader();
				try {
					txtToGrp.Text = "";
					dr.Read();
					cmbToGrp.Text = Conversions.ToString(dr[0]);
					txtToGrp.Text = Conversions.ToString(dr[1]);
					txtToGrp.Tag = "";
					dr.Close();
				} catch (Exception) {
					txtToGrp.Text = "";
				}
				dr.Close();
			}
		}

		public override void btnRefresh_Click()
		{
			this.Cursor = Cursors.WaitCursor;
			string strWhere = "";
			List<SqlParameter> whereParams = new List<SqlParameter>();
			// The group bounds are added only when their title labels have text, meaning a pick or
			// lookup succeeded; a code with no matching title adds no filter.
			if (txtFGrp.Text != "") {
				strWhere = string.Concat(strWhere, "", "@FromGrp", "");
				whereParams.Add(new SqlParameter("@FromGrp", cmbFGrp.Text));
			}
			if (txtToGrp.Text != "") {
				strWhere = string.Concat(strWhere, "", "@ToGrp", "");
				whereParams.Add(new SqlParameter("@ToGrp", cmbToGrp.Text));
			}
			if (Strings.InStr(txtDateFrom.Text, "", CompareMethod.Binary) == 0 && txtDateFrom.Text != "") {
				strWhere = string.Concat(strWhere, "", "@DateFrom", "");
				whereParams.Add(new SqlParameter("@DateFrom", txtDateFrom.Text));
			}
			if (Strings.InStr(txtDateTo.Text, "", CompareMethod.Binary) == 0 && txtDateTo.Text != "") {
				strWhere = string.Concat(strWhere, "", "@DateTo", "");
				whereParams.Add(new SqlParameter("@DateTo", txtDateTo.Text));
			}
			if (strWhere == "") {
				strWhere = "";
			} else {
				// Removes the last four characters of the assembled condition when at least one
				// clause was added.
				strWhere = strWhere.Substring(0, strWhere.Length - 4);
			}
			try {
				SqlDataAdapter da = new SqlDataAdapter("", clsGeneralModule.DBYear);
				// The parameters are attached once and serve both fills, because only CommandText
				// changes between them.
				foreach (SqlParameter prm in whereParams) {
					da.SelectCommand.Parameters.Add(prm);
				}
				da.SelectCommand.CommandText = string.Concat("", strWhere, "");
				// Children are cleared before parents and parents are filled before children, so
				// the constraint created with the CustOrders relation always finds a parent for
				// each child row.
				dtPrsn.Clear();
				dtGrpPrsn.Clear();
				da.Fill(dtGrpPrsn);
				da.SelectCommand.CommandText = string.Concat("", strWhere, "");
				da.Fill(dtPrsn);
				int row = 1;
				Mande = 0;
				childDiff.Clear();
				// Worked example: a parent row with debit 500 and credit 200 gives diff 300,
				// adding 300 to Mande. A later row with 100 and 400 gives diff -300, showing 300
				// in its balance cell and bringing Mande back to 0.
				foreach (DataRow dr in dtGrpPrsn.Rows) {
					dr["ردیف"] = row;
					row++;
					object diff = Operators.SubtractObject(dr["گردش بدهکار"], dr["گردش بستانکار"]);
					Mande = Conversions.ToLong(Operators.AddObject(Mande, diff));
					dr["بد"] = Operators.ConditionalCompareObjectGreater(diff, 0, false) ? "" : (Operators.ConditionalCompareObjectEqual(diff, 0, false) ? "" : "");
					// The balance cell shows the absolute value; the sign is kept only in the بد
					// column, which is set by comparing diff with zero.
					dr["مانده"] = Functions.Float2Money(Conversions.ToString(Math.Abs(clsGeneralModule.SetMoneyNumeric(Conversions.ToDouble(diff)))));
					// The debit and credit cells are overwritten with money text only after diff
					// has been taken from their numeric values, so this order must stay.
					dr["گردش بدهکار"] = Functions.Float2Money(Conversions.ToString(dr["گردش بدهکار"]));
					dr["گردش بستانکار"] = Functions.Float2Money(Conversions.ToString(dr["گردش بستانکار"]));
				}
				row = 1;
				foreach (DataRow dr in dtPrsn.Rows) {
					dr["ردیف"] = row;
					row++;
					object diff = Operators.SubtractObject(dr["بدهکار"], dr["بستانکار"]);
					childDiff[dr] = Conversions.ToLong(diff);
					dr["بد"] = Operators.ConditionalCompareObjectGreater(diff, 0, false) ? "" : (Operators.ConditionalCompareObjectEqual(diff, 0, false) ? "" : "");
					dr["بس"] = Functions.Float2Money(Conversions.ToString(Math.Abs(clsGeneralModule.SetMoneyNumeric(Conversions.ToDouble(diff)))));
					dr["بدهکار"] = Functions.Float2Money(Conversions.ToString(dr["بدهکار"]));
					dr["بستانکار"] = Functions.Float2Money(Conversions.ToString(dr["بستانکار"]));
				}
				// Shows the magnitude of the grand total; a negative Mande is negated first.
				txtMande.Text = Mande < 0 ? string.Concat(Functions.Float2Money(Conversion.Str(Mande * -1)), "") : (Mande == 0 ? "0" : string.Concat(Functions.Float2Money(Conversions.ToString(Mande)), ""));
			} catch (Exception ex) {
				Class_Library.MessageBox.ShowMessage(ex.Message, Class_Library.MessageBox.MessageDlgType.Error);
			}
			this.Cursor = Cursors.Default;
		}

		private void grdGrpHsb_DataSourceChanged(object sender, EventArgs e)
		{
			long sum = 0;
			// The DataMember equals the parent table name plus the relation name when the grid has
			// navigated into a parent's children.
			if (grdGrpHsb.DataMember.ToString() == "قلم كالا.CustOrders") {
				grdGrpHsb.SetColumnSize = 1;
				grdGrpHsb.Width = grdGrpHsb.Width - 1;
				// The filter is built from the code of the parent row currently selected, so
				// Select returns only that parent's child rows.
				string filter = Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject("", dtGrpPrsn.Rows[grdGrpHsb.CurrentRowIndex]["کد"]), ""));
				foreach (DataRow dr in dtPrsn.Select(filter)) {
					// This re-sums the raw debit minus credit of the child rows, as recorded during
					// the refresh before those columns were formatted as money text.
					long rowDiff;
					if (childDiff.TryGetValue(dr, out rowDiff)) {
						sum += rowDiff;
					}
				}
				txtMande.Text = sum < 0 ? Functions.Float2Money(Conversion.Str(sum * -1)) + "" : (sum == 0 ? "0" : Functions.Float2Money(Conversions.ToString(sum)) + "");
				btnOK.Text = "";
				btnOKPrsn.Visible = true;
			} else {
				// Back at parent level, the grand total Mande is restored and the people-report
				// button is hidden again.
				grdGrpHsb.SetColumnSize = 0;
				if (dtGrpPrsn.Rows.Count > 0) {
					grdGrpHsb.Width = grdGrpHsb.Width + 1;
				}
				txtMande.Text = Mande < 0 ? Functions.Float2Money(Conversion.Str(Mande * -1)) + "" : (Mande == 0 ? "0" : Functions.Float2Money(Conversions.ToString(Mande)) + "");
				btnOK.Text = "مشاهده گزارش";
				btnOKPrsn.Visible = false;
			}
		}

		private void btnOK_Click(object sender, EventArgs e)
		{
			btnRefresh_Click();
		}

		private void grdGrpHsb_DoubleClick(object sender, EventArgs e)
		{
			// Works only at child level. It opens a single shared report form on the main form,
			// passing column 1 of the current row. If that form already exists it is only
			// activated, and the new value is not passed.
			if (grdGrpHsb.DataMember.ToString() == "قلم كالا.CustOrders") {
				sysMain frm = clsGeneralModule.frmMain;
				if (frm.rptMISPeriodPerson == null) {
					frm.rptMISPeriodPerson = new misPrsnKalaPriod(misPrsnKalaPriod.frmName.MISPrsnPriod, Conversions.ToString(grdGrpHsb.get_CurrentItem(1)));
					frm.rptMISPeriodPerson.MdiParent = clsGeneralModule.frmMain;
					frm.rptMISPeriodPerson.Show();
				} else {
					frm.rptMISPeriodPerson.Activate();
				}
			}
		}

		private void btnOKPrsn_Click(object sender, EventArgs e)
		{
			// The double-click handler ignores its arguments, so nulls are passed.
			grdGrpHsb_DoubleClick(null, null);
		}

		private void txtSearch_TextChanged(object sender, EventArgs e)
		{
			if (grdGrpHsb.DataMember.ToString() != "قلم كالا.CustOrders") {
				return;
			}
			if (txtSearch.Text == "") {
				return;
			}
			string colSearch;
			try {
				// Text that parses as an integer searches the code column; any other text searches
				// the name column.
				Conversions.ToInteger(txtSearch.Text);
				colSearch = "کد";
			} catch (Exception) {
				colSearch = "نام";
			}
			try {
				// Sorting the default view by the search column is required so that
				// DefaultView.Find can locate the key. Find returns an index into that sorted
				// view, which moves cm, the CurrencyManager taken for dtPrsn in SetDataTable.
				dtPrsn.DefaultView.Sort = colSearch;
				string filterLike = string.Concat(colSearch, "", txtSearch.Text, "");
				string filterExact = string.Concat(colSearch, "", txtSearch.Text, "");
				filterLike += cmbFGrp.Text == "" ? "" : string.Concat("", cmbFGrp.Text);
				filterLike += cmbToGrp.Text == "" ? "" : string.Concat("", cmbToGrp.Text);
				filterExact += cmbFGrp.Text == "" ? "" : string.Concat("", cmbFGrp.Text);
				filterExact += cmbToGrp.Text == "" ? "" : string.Concat("", cmbToGrp.Text);
				DataRow[] rows;
				// The partial-match filter is used only when chkInText is both checked and
				// enabled.
				if (chkInText.Checked && chkInText.Enabled) {
					rows = dtPrsn.DefaultView.Table.Select(filterLike);
				} else {
					rows = dtPrsn.DefaultView.Table.Select(filterExact);
				}
				if (rows.Length > 0) {
					grdGrpHsb.UnSelect(grdGrpHsb.CurrentRowIndex);
					cm.Position = dtPrsn.DefaultView.Find(rows[0][colSearch]);
					grdGrpHsb.Select(cm.Position);
				}
			} catch (Exception) {
			}
		}

		private void btnSearch_Click(object sender, EventArgs e)
		{
			// Repeats the search in txtSearch_TextChanged, so a change to one must be made in
			// both.
			if (grdGrpHsb.DataMember.ToString() != "قلم كالا.CustOrders") {
				return;
			}
			if (txtSearch.Text == "") {
				return;
			}
			string colSearch;
			try {
				Conversions.ToInteger(txtSearch.Text);
				colSearch = "کد";
			} catch (Exception) {
				colSearch = "نام";
			}
			try {
				dtPrsn.DefaultView.Sort = colSearch;
				string filterLike = string.Concat(colSearch, "", txtSearch.Text, "");
				string filterExact = string.Concat(colSearch, "", txtSearch.Text, "");
				filterLike += cmbFGrp.Text == "" ? "" : string.Concat("", cmbFGrp.Text);
				filterLike += cmbToGrp.Text == "" ? "" : string.Concat("", cmbToGrp.Text);
				filterExact += cmbFGrp.Text == "" ? "" : string.Concat("", cmbFGrp.Text);
				filterExact += cmbToGrp.Text == "" ? "" : string.Concat("", cmbToGrp.Text);
				DataRow[] rows;
				if (chkInText.Checked && chkInText.Enabled) {
					rows = dtPrsn.DefaultView.Table.Select(filterLike);
				} else {
					rows = dtPrsn.DefaultView.Table.Select(filterExact);
				}
				if (rows.Length > 0) {
					grdGrpHsb.UnSelect(grdGrpHsb.CurrentRowIndex);
					cm.Position = dtPrsn.DefaultView.Find(rows[0][colSearch]);
					grdGrpHsb.Select(cm.Position);
				}
			} catch (Exception) {
			}
		}

		private void chkInText_CheckedChanged(object sender, EventArgs e)
		{
			i = 0;
		}

		private void grdGrpHsb_Navigate(object sender, NavigateEventArgs ne)
		{
		}

		private void txtDateFrom_Load(object sender, EventArgs e)
		{
		}

		private void lblTitle_Click(object sender, EventArgs e)
		{
		}
	}
}
