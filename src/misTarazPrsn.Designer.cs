using Class_Library;
using CrystalDecisions.Shared;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Runtime.CompilerServices;
using System.Threading;
using System.Windows.Forms;

namespace الماس
{
	public partial class misTarazPrsn : clsForm
	{
		[MethodImpl(MethodImplOptions.NoInlining)]
		public misTarazPrsn() : base()
		{
			this.Load += new EventHandler(misTarazPrsn_Load);
			this.KeyDown += new KeyEventHandler(sysMISPrsnPriod_KeyDown);
			dtTrzPrsn = new DataTable("dtTrzPrsn");
			dvTrzPrsn = new DataView();
			sda = new SqlDataAdapter("", clsGeneralModule.DBYear);
			//This call is required by the Windows Form Designer.
			InitializeComponent();

		}
		private IContainer components;

		private DataTable dtTrzPrsn;
		private DataView dvTrzPrsn;
		private CurrencyManager cm;
		private SqlDataAdapter sda;

		private ToolStripItem indxRpt;
		private Thread newThread;

		private void misTarazPrsn_Load(object sender, EventArgs e)
		{
			WindowState = FormWindowState.Maximized;
			grdCbtPrsn.Tip = clsGeneralModule.Tip;
			CheckForAnbarCount();
			CheckForMarkazCount();
			cmbKindSanad.SelectedIndex = 0;
			SetDataTable();
		}

		private void SetDataTable()
		{
			dtTrzPrsn.Columns.Add("ردیف");
			dtTrzPrsn.Columns.Add("");
			dtTrzPrsn.Columns.Add("حساب");
			dtTrzPrsn.Columns.Add("بدهکار");
			dtTrzPrsn.Columns.Add("بستانکار");
			dtTrzPrsn.Columns.Add("مانده");
			dtTrzPrsn.Columns.Add("بسند");
			dvTrzPrsn.Table = dtTrzPrsn;
			dvTrzPrsn.AllowDelete = false;
			dvTrzPrsn.AllowNew = false;
			grdCbtPrsn.DataSource = dvTrzPrsn;
			grdCbtPrsn.TableStyles[0].MappingName = dvTrzPrsn.Table.TableName;
			grdCbtPrsn.SetColumnSize = 0;
			cm = (CurrencyManager)this.BindingContext[dvTrzPrsn];
		}

		private void LoadDataTable()
		{
			try
			{
				string filterStart = "";
				string filter = filterStart;
				SqlCommand selectCommand = sda.SelectCommand;
				selectCommand.Parameters.Clear();
				if (cmbPrsn.Text != "")
				{
					filter = filter + "" + "@Prsn" + "";
					selectCommand.Parameters.AddWithValue("@Prsn", cmbPrsn.Text);
				}
				if (cmbMarkaz.Text != "")
				{
					filter = filter + "" + "@Markaz" + "";
					selectCommand.Parameters.AddWithValue("@Markaz", cmbMarkaz.Text);
				}
				if (Strings.InStr(txtDateFrom.Text, "", CompareMethod.Binary) == 0 && txtDateFrom.Text != "")
				{
					filter = filter + "" + "@DateFrom" + "";
					selectCommand.Parameters.AddWithValue("@DateFrom", txtDateFrom.Text);
				}
				if (Strings.InStr(txtDateTo.Text, "", CompareMethod.Binary) == 0 && txtDateTo.Text != "")
				{
					filter = filter + "" + "@DateTo" + "";
					selectCommand.Parameters.AddWithValue("@DateTo", txtDateTo.Text);
				}
				if (cmbKindSanad.SelectedIndex == 1)
				{
					filter += "";
				}
				if (cmbKindSanad.SelectedIndex == 2)
				{
					filter += "";
				}
				if (filter == filterStart)
				{
					filter = "";
				}
				else
				{
					filter = filter.Substring(0, filter.Length - 4);
				}
				string anbarFilter = "";
				if (cmbAnbar.Text != "")
				{
					anbarFilter = "" + "@Anbar" + "";
					selectCommand.Parameters.AddWithValue("@Anbar", cmbAnbar.Text);
				}
				selectCommand.CommandText = "" + anbarFilter + filter + "";
				dtTrzPrsn.Clear();
				sda.Fill(dtTrzPrsn);

				int radif = 1;
				long sumMande = 0L;
				long sumBed = 0L;
				long sumBes = 0L;
				foreach (DataRow row in dvTrzPrsn.Table.Rows)
				{
					row["ردیف"] = radif;
					radif++;
					sumBed = Conversions.ToLong(Operators.AddObject(sumBed, row["بدهکار"]));
					sumBes = Conversions.ToLong(Operators.AddObject(sumBes, row["بستانکار"]));
					object mande = Operators.SubtractObject(row["بدهکار"], row["بستانکار"]);
					sumMande = Conversions.ToLong(Operators.AddObject(sumMande, mande));
					row["مانده"] = Class_Library.Functions.Float2Money(Conversions.ToString(Math.Abs(clsGeneralModule.SetMoneyNumeric(Conversions.ToDouble(mande)))));
					row["بسند"] = Operators.ConditionalCompareObjectGreater(mande, 0, false) ? "" : (Operators.ConditionalCompareObjectEqual(mande, 0, false) ? "" : "");
					row["بدهکار"] = Class_Library.Functions.Float2Money(Conversions.ToString(row["بدهکار"]));
					row["بستانکار"] = Class_Library.Functions.Float2Money(Conversions.ToString(row["بستانکار"]));
				}

				txtMande.Text = sumMande < 0L
					? Class_Library.Functions.Float2Money(Conversions.ToString(Math.Abs(sumMande))) + ""
					: (sumMande == 0L ? "0" : Class_Library.Functions.Float2Money(Conversions.ToString(sumMande)) + "");
				lblBed.Text = sumBed < 0L
					? Class_Library.Functions.Float2Money(Conversions.ToString(clsGeneralModule.SetMoneyNumeric(Math.Abs(sumBed)))) + ""
					: (sumBed == 0L ? "0" : Class_Library.Functions.Float2Money(Conversions.ToString(clsGeneralModule.SetMoneyNumeric(Math.Abs(sumBed)))) + "");
				lblBes.Text = sumBes < 0L
					? Class_Library.Functions.Float2Money(Conversions.ToString(clsGeneralModule.SetMoneyNumeric(Math.Abs(sumBes)))) + ""
					: (sumBes == 0L ? "0" : Class_Library.Functions.Float2Money(Conversions.ToString(clsGeneralModule.SetMoneyNumeric(Math.Abs(sumBes)))) + "");
			}
			catch (Exception ex)
			{
				Class_Library.MessageBox.ShowMessage(ex.Message, Class_Library.MessageBox.MessageDlgType.Error);
			}
		}

		private void txtCode_DropDown(object sender, EventArgs e)
		{
			PopupMenuPrsn = new dlgAccMenuCode(dlgAccMenuCode.BankName.Moshtari, "", 2, cmbPrsn);
		}

		private void PopupMenuPrsn_Closed(object sender, EventArgs e)
		{
			if (PopupMenuPrsn.returnCode != "")
			{
				cmbPrsn.Text = PopupMenuPrsn.returnCode;
				txtPrsn.Text = PopupMenuPrsn.returnTitle;
				cmbAnbar.Focus();
			}
			PopupMenuPrsn.Dispose();
		}

		private void txtCode_Leave(object sender, EventArgs e)
		{
			if (cmbPrsn.Text == "")
			{
				txtPrsn.Text = "";
			}
			else
			{
				SqlCommand cmd = new SqlCommand("" + "@Code", clsGeneralModule.DBYear);
				cmd.Parameters.AddWithValue("@Code", cmbPrsn.Text);
				SqlDataReader reader = cmd.ExecuteReader();
				try
				{
					txtPrsn.Text = "";
					reader.Read();
					cmbPrsn.Text = Conversions.ToString(reader[0]);
					txtPrsn.Text = Conversions.ToString(reader[1]);
				}
				catch (Exception)
				{
				}
				reader.Close();
			}
		}

		private void cmbMarkaz_DropDown(object sender, EventArgs e)
		{
			PopupMenuMarkaz = new dlgAccMenuCode(dlgAccMenuCode.BankName.Markaz, "", 2, cmbMarkaz);
		}

		private void PopupMenuMarkaz_Closed(object sender, EventArgs e)
		{
			if (PopupMenuMarkaz.returnCode != "")
			{
				txtMarkaz.Text = PopupMenuMarkaz.returnTitle;
				cmbMarkaz.Text = PopupMenuMarkaz.returnCode;
				cmbKindSanad.Focus();
			}
			PopupMenuMarkaz.Dispose();
		}

		private void cmbMarkaz_Leave(object sender, EventArgs e)
		{
			if (cmbMarkaz.Text == "")
			{
				txtMarkaz.Text = "";
			}
			else
			{
				SqlCommand cmd = new SqlCommand("" + "@Code" + "", clsGeneralModule.DBBase);
				cmd.Parameters.AddWithValue("@Code", cmbMarkaz.Text);
				SqlDataReader reader = cmd.ExecuteReader();
				try
				{
					txtMarkaz.Text = "";
					reader.Read();
					cmbMarkaz.Text = Conversions.ToString(reader[0]);
					txtMarkaz.Text = Conversions.ToString(reader[1]);
				}
				catch (Exception)
				{
					txtMarkaz.Text = "";
				}
				reader.Close();
			}
		}

		private void txtCodeK_DropDown(object sender, EventArgs e)
		{
			PopupMenuAnbar = new dlgAccMenuCode(dlgAccMenuCode.BankName.Anbar, "", 2, cmbAnbar);
		}

		private void PopupMenu_Closed(object sender, EventArgs e)
		{
			if (PopupMenuAnbar.returnCode != "")
			{
				txtAnbar.Text = PopupMenuAnbar.returnTitle;
				cmbAnbar.Text = PopupMenuAnbar.returnCode;
				cmbMarkaz.Focus();
			}
			PopupMenuAnbar.Dispose();
		}

		private void cmbAnbar_Leave(object sender, EventArgs e)
		{
			if (cmbAnbar.Text == "")
			{
				txtAnbar.Text = "";
			}
			else
			{
				SqlCommand cmd = new SqlCommand("" + "@Code", clsGeneralModule.DBYear);
				cmd.Parameters.AddWithValue("@Code", cmbAnbar.Text);
				SqlDataReader reader = cmd.ExecuteReader();
				try
				{
					cmbAnbar.Text = "";
					reader.Read();
					txtAnbar.Text = Conversions.ToString(reader[0]);
					cmbAnbar.Text = Conversions.ToString(reader[1]);
				}
				catch (Exception)
				{
					txtAnbar.Text = "";
					cmbAnbar.Text = "";
				}
				reader.Close();
			}
		}

		private void CheckForAnbarCount()
		{
			SqlDataAdapter adapter = new SqlDataAdapter("", clsGeneralModule.DBYear);
			DataSet ds = new DataSet();
			try
			{
				adapter.Fill(ds);
				if (ds.Tables[0].Rows.Count == 1)
				{
					cmbAnbar.Text = Conversions.ToString(ds.Tables[0].Rows[0][0]);
					txtAnbar.Text = Conversions.ToString(ds.Tables[0].Rows[0][1]);
				}
			}
			catch (Exception)
			{
			}
		}

		private void CheckForMarkazCount()
		{
			SqlDataAdapter adapter = new SqlDataAdapter("", clsGeneralModule.DBBase);
			DataSet ds = new DataSet();
			try
			{
				adapter.Fill(ds);
				if (ds.Tables[0].Rows.Count == 1)
				{
					cmbMarkaz.Text = Conversions.ToString(ds.Tables[0].Rows[0][0]);
					txtMarkaz.Text = Conversions.ToString(ds.Tables[0].Rows[0][1]);
				}
			}
			catch (Exception)
			{
			}
		}

		private void btnOK_Click(object sender, EventArgs e)
		{
			LoadDataTable();
		}

		private void sysMISPrsnPriod_KeyDown(object sender, KeyEventArgs e)
		{
			if (e.Control & e.KeyCode == Keys.Return)
			{
				btnOK_Click(null, null);
			}
		}

		public override void btnPrint_Click()
		{
			if (!btnPrintEnabled | dvTrzPrsn.Table.DefaultView.Count == 0)
			{
				return;
			}
			if (!clsGeneralModule.sysAccess.U_List)
			{
				Class_Library.MessageBox.ShowMessage("", Class_Library.MessageBox.MessageDlgType.Error);
				return;
			}
			if (indxRpt != null)
			{
				return;
			}
			indxRpt = clsGeneralModule.frmMain.StartLoadReport("");
			OpenReport();
		}

		private void OpenReport()
		{
			try
			{
				DataSet ds = new DataSet();
				sda.Fill(ds);
				sysViewReport frmView;
				ParameterDiscreteValue discreteValue;
				ParameterValues values = new ParameterValues();
				discreteValue = new ParameterDiscreteValue();
				مالی.rptAccTarazPrsn report = new مالی.rptAccTarazPrsn();
				report.Database.Tables[0].SetDataSource(ds.Tables[0]);
				discreteValue.Value = txtMarkaz.Text;
				values.Add(discreteValue);
				report.DataDefinition.ParameterFields[""].ApplyCurrentValues(values);
				discreteValue.Value = "";
				values.Add(discreteValue);
				report.DataDefinition.ParameterFields[""].ApplyCurrentValues(values);
				discreteValue.Value = "";
				values.Add(discreteValue);
				report.DataDefinition.ParameterFields[""].ApplyCurrentValues(values);
				discreteValue.Value = clsGeneralModule.KindVahed.K_Float;
				values.Add(discreteValue);
				report.DataDefinition.ParameterFields[""].ApplyCurrentValues(values);
				discreteValue.Value = "";
				values.Add(discreteValue);
				report.DataDefinition.ParameterFields[""].ApplyCurrentValues(values);
				discreteValue.Value = Strings.InStr(txtDateTo.Text, "", CompareMethod.Binary) == 0 ? txtDateTo.Text : "";
				values.Add(discreteValue);
				report.DataDefinition.ParameterFields[""].ApplyCurrentValues(values);
				discreteValue.Value = Conversions.ToBoolean(clsGeneralModule.Prn_Msg.rowStr[""]) ? (object)clsGeneralModule.sysLogin.CompanyName : "";
				values.Add(discreteValue);
				report.DataDefinition.ParameterFields[""].ApplyCurrentValues(values);
				if (Operators.ConditionalCompareObjectEqual(clsGeneralModule.Prn_Msg.rowAcc[""], true, false))
				{
					discreteValue.Value = clsGeneralModule.Prn_Msg.rowAcc[""];
				}
				else
				{
					discreteValue.Value = "";
				}
				values.Add(discreteValue);
				report.DataDefinition.ParameterFields[""].ApplyCurrentValues(values);
				if (Operators.ConditionalCompareObjectEqual(clsGeneralModule.Prn_Msg.rowAcc[""], true, false))
				{
					discreteValue.Value = clsGeneralModule.Prn_Msg.rowAcc[""];
				}
				else
				{
					discreteValue.Value = "";
				}
				values.Add(discreteValue);
				report.DataDefinition.ParameterFields[""].ApplyCurrentValues(values);
				frmView = new sysViewReport("");
				frmView.CrView.ReportSource = report;
				frmView.Text = "";
				clsGeneralModule.frmMain.EndLoadReport(indxRpt);
				indxRpt = null;
				frmView.ShowDialog();
				frmView.Dispose();
				frmView = null;
			}
			catch (Exception ex)
			{
				clsGeneralModule.frmMain.EndLoadReport(indxRpt);
				indxRpt = null;
				Interaction.MsgBox(ex.Message, MsgBoxStyle.Critical, "");
			}
			newThread = null;
		}

		private void grdCbtPrsn_DoubleClick(object sender, EventArgs e)
		{
			sysMain frmMain = clsGeneralModule.frmMain;
			if (frmMain.rptMISPeriodPerson == null)
			{
				frmMain.rptMISPeriodPerson = new misPrsnKalaPriod(misPrsnKalaPriod.frmName.MISPrsnPriod, Conversions.ToString(grdCbtPrsn.get_CurrentItem(1)));
				frmMain.rptMISPeriodPerson.MdiParent = clsGeneralModule.frmMain;
				frmMain.rptMISPeriodPerson.Show();
			}
			else
			{
				frmMain.rptMISPeriodPerson.Activate();
			}
			frmMain = null;
		}

		private void cmbKindSanad_KeyDown(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Return)
			{
				txtDateFrom.Focus();
			}
		}

		private void txtDateFrom_KeyDown(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Return)
			{
				txtDateTo.Focus();
			}
		}

		private void txtDateTo_KeyDown(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Return)
			{
				grdCbtPrsn.Focus();
			}
		}
	}
}
