/*
 * Shows a searchable list of goods in a popup with a grid, lets the user pick one, and reports the
 * pick through the Closed event. A constructor stores the list kind, the optional store value and
 * the code prefix, then shows the popup. The Load handler builds and runs the query for that kind,
 * binds the grid and restores the saved search options. Typing, the search button and the F2/F3
 * keys move the grid position or set a row filter on the shared DataView. On selection the code
 * and title are stored, the options are saved and the popup closes, which raises Closed.
 */
using Component_Library;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;
using System.IO;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using الماس.My;

namespace الماس
{
	public partial class dlgStrMenuKala : UserControl
	{
		/// <summary>
		/// Each member picks a query in the Load handler; its integer value also names the settings
		/// section, so reordering members moves saved options to another section.
		/// </summary>
		public enum BankName
		{
			Kala,
			KalaKhrid,
			KalaForosh,
			KalaMoj,
			KalaFactor,
			HaveAnaliz,
			HaveNotAnaliz
		}

		public delegate void ClosedEventHandler(object sender, EventArgs e);

		/// <summary>
		/// Every constructor first sets this to KalaFactor; only those taking a BankName replace
		/// it.
		/// </summary>
		private BankName _BnkName;

		private System.Globalization.CultureInfo lan_en;

		private System.Globalization.CultureInfo lan_fa;

		/// <summary>
		/// Default view of the loaded table; the search code and the group combo both write its
		/// RowFilter, so each replaces the filter the other set.
		/// </summary>
		private DataView dv;

		private string _code;

		private string _codeLen;

		private string _anbar;

		/// <summary>
		/// Binding manager for dv; its Position is the view row index that the price fields and
		/// search moves use.
		/// </summary>
		private CurrencyManager cm;

		/// <summary>
		/// Index of the next match for repeated searches; btnSearch_Click advances it and
		/// txtValue_TextChanged sets it back to 0.
		/// </summary>
		private int i;

		private bool _showMojodi;

		/// <summary>
		/// Set together with returnTitle from the first two grid columns just before the popup
		/// closes, so both hold the chosen item when Closed fires.
		/// </summary>
		public string returnCode;

		public string returnTitle;

		private System.Data.SqlClient.SqlDataAdapter sdaKala;

		private DataSet DataSet1;

		[AccessedThroughProperty("popup")]
		private Popup _popup;

		/// <summary>
		/// Index into the grid's table styles: 0 is the base price layout, 1 adds the address
		/// column, 2 adds the stock column.
		/// </summary>
		private int indx;

		private string KLID;

		private ClosedEventHandler ClosedEvent;

		/// <summary>
		/// Raised from popup_DropDownClosed; each constructor also subscribes dlgStrMenuKala_Closed
		/// here.
		/// </summary>
		public event ClosedEventHandler Closed
		{
			add
			{
				ClosedEvent = (ClosedEventHandler)System.Delegate.Combine(ClosedEvent, value);
			}
			remove
			{
				ClosedEvent = (ClosedEventHandler)System.Delegate.Remove(ClosedEvent, value);
			}
		}

		/// <summary>
		/// The string is passed by reference as a VB-style string; flags value 1 is passed by the
		/// caller below.
		/// </summary>
		[DllImport("user32", EntryPoint = "LoadKeyboardLayoutA", CharSet = CharSet.Ansi, SetLastError = true, ExactSpelling = true)]
		private static extern int LoadKeyboardLayout([MarshalAs(UnmanagedType.VBByRefStr)] ref string pwszKLID, int flags);

		private Popup popup
		{
			get
			{
				return _popup;
			}
			// Swapping the popup unhooks the old one's DropDownClosed and hooks the new one, so
			// only the current popup raises Closed.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				Popup.DropDownClosedEventHandler value2 = new Popup.DropDownClosedEventHandler(popup_DropDownClosed);
				Popup popup = _popup;
				if ((popup != null))
				{
					popup.DropDownClosed -= value2;
				}
				_popup = value;
				popup = _popup;
				if ((popup != null))
				{
					popup.DropDownClosed += value2;
				}
			}
		}

		private void Button1_Click(object sender, EventArgs e)
		{
			FindForm().Invalidate();
		}

		/// <summary>
		/// Runs when the popup closes: restores the main form's default picture and, when the
		/// keyboardlang setting is true, loads the keyboard layout named by the string.
		/// </summary>
		private void dlgStrMenuKala_Closed(object sender, EventArgs e)
		{
			clsGeneralModule.frmMain.picFentedor.Image = clsGeneralModule.frmMain.ImgFentedor;
			if (Conversions.ToBoolean(clsGeneralModule.Prn_Msg.rowStr["keyboardlang"]))
			{
				string text = "00000429";
				LoadKeyboardLayout(ref text, 1);
			}
		}

		/// <summary>
		/// Load handler; builds the query for _BnkName, fills DataSet1, binds the grid and restores
		/// search options.
		/// </summary>
		private void AccMenuCode_Load(object sender, EventArgs e)
		{
			grdKala.Tip = clsGeneralModule.Tip;
			clsCalendar.Dv_ok = false;
			if (!clsCalendar.Dv_ok)
			{
				switch (_BnkName)
				{
				case BankName.Kala:
					sdaKala.SelectCommand.CommandText = "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,KEMTIAZ,NULL AS KKOD,NULL AS KADDR,VAZN,CODEGROH FROM KALA";
					indx = 1;
					grdKala.SetColumnSize = indx;
					break;
				case BankName.KalaMoj:
					// Quotes in the prefix are doubled before it is put into the LIKE text. Four
					// queries are possible: code "" with length 0 gives all rows; code "" with
					// length 6 adds LEN(KCODE)=6; code "12" with length 0 adds KCODE LIKE '12%';
					// both set gives both conditions.
					string codeText = (_code ?? "").Replace("'", "''");
					sdaKala.SelectCommand.CommandText = Conversions.ToString(RuntimeHelpers.GetObjectValue(Interaction.IIf(Operators.CompareString(_code, "", false) == 0, RuntimeHelpers.GetObjectValue(Interaction.IIf(Conversions.ToDouble(_codeLen) == 0.0, "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,KEMTIAZ,NULL AS KKOD,NULL AS KADDR,VAZN,CODEGROH FROM KALA", "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,KEMTIAZ,NULL AS KKOD,NULL AS KADDR,VAZN,CODEGROH FROM KALA WHERE LEN(KCODE)=" + _codeLen)), RuntimeHelpers.GetObjectValue(Interaction.IIf(Conversions.ToDouble(_codeLen) == 0.0, "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,KEMTIAZ,NULL AS KKOD,NULL AS KADDR,VAZN,CODEGROH FROM KALA WHERE KCODE LIKE '" + codeText + "%'", "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,KEMTIAZ,NULL AS KKOD,NULL AS KADDR,VAZN,CODEGROH FROM KALA WHERE LEN(KCODE)=" + _codeLen + " AND KCODE LIKE '" + codeText + "%'")))));
					indx = 1;
					grdKala.SetColumnSize = indx;
					GroupBox2.Visible = false;
					TableLayoutPanel1.RowCount = 1;
					break;
				case BankName.KalaFactor:
					if (_showMojodi)
					{
						// The store value goes in as the @anbar parameter; because indx becomes 2,
						// the stock layout is used.
						sdaKala.SelectCommand.CommandText = "exec spn_GetKalaMojudi " + "@anbar" + ",0,'',null";
						sdaKala.SelectCommand.Parameters.AddWithValue("@anbar", _anbar);
						indx = 2;
					}
					else
					{
						sdaKala.SelectCommand.CommandText = "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,KEMTIAZ,NULL AS KKOD,NULL AS KADDR,VAZN,CODEGROH FROM KALA";
					}
					break;
				case BankName.KalaKhrid:
					if (_showMojodi)
					{
						// The WHERE clause is appended on a new line after the procedure call
						// text.
						sdaKala.SelectCommand.CommandText = "exec spn_GetKalaMojudi " + "@anbar" + ",0,'',null" + Constants.vbCrLf + "WHERE KNOE<>1 AND KNOE<>2";
						sdaKala.SelectCommand.Parameters.AddWithValue("@anbar", _anbar);
						indx = 2;
					}
					else
					{
						sdaKala.SelectCommand.CommandText = "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,KEMTIAZ,NULL AS KKOD,NULL AS KADDR,VAZN,CODEGROH FROM KALA WHERE KNOE<>1 AND KNOE<>2";
					}
					break;
				case BankName.KalaForosh:
					if (_showMojodi)
					{
						sdaKala.SelectCommand.CommandText = "exec spn_GetKalaMojudi " + "@anbar" + ",0,'',null" + Constants.vbCrLf + "WHERE KNOE<>1";
						sdaKala.SelectCommand.Parameters.AddWithValue("@anbar", _anbar);
						indx = 2;
					}
					else
					{
						sdaKala.SelectCommand.CommandText = "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,KEMTIAZ,NULL AS KKOD,NULL AS KADDR,VAZN,CODEGROH FROM KALA WHERE KNOE<>1";
					}
					break;
				case BankName.HaveAnaliz:
					// Constants stand in for KEMTIAZ, VAZN and CODEGROH so the row shape matches
					// the other queries.
					sdaKala.SelectCommand.CommandText = "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,1 AS KEMTIAZ,NULL AS KKOD,NULL AS KADDR,1 AS VAZN,NULL AS CODEGROH FROM       KALA_ANALYST_CODE";
					break;
				case BankName.HaveNotAnaliz:
					sdaKala.SelectCommand.CommandText = "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,1 AS KEMTIAZ,NULL AS KKOD,NULL AS KADDR,1 AS VAZN,CODEGROH FROM       KALA WHERE KCODE NOT IN (SELECT KCODE FROM KALA_ANALYST_CODE)";
					break;
				}
				SqlCommand sqlCommand = sdaKala.SelectCommand;
				// Every query gets a blank row appended by UNION, so its column list must stay
				// union-compatible: fourteen columns in the order
				// KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,KEMTIAZ,KKOD,KADDR,VAZN,CODEGROH.
				// Adding a column to one query means adding a placeholder here too.
				sqlCommand.CommandText = sqlCommand.CommandText + " UNION SELECT 0,'', NULL,0,0,0,0,0,0,0,NULL,0,0,0";
				grdKala.CaptionText = "لیست کالاها";
				colCode.HeaderText = "کد";
				colName.HeaderText = "شرح";
				colFani.HeaderText = "کالای فنی";
				// Load later reads Tables[1] for the group list only when the command text returns a
				// second result set; the single SELECTs shown here yield only one table.
				sdaKala.Fill(DataSet1, "KALA");
				clsCalendar.DataSet_kala = DataSet1;
				clsCalendar.Dv_ok = true;
				clsCalendar.indx_p = (byte)indx;
			}
			else
			{
				indx = clsCalendar.indx_p;
				DataSet1 = clsCalendar.DataSet_kala;
			}
			// Only the first table is bound; its DataView is the object every search and filter
			// below reads and changes.
			dv = DataSet1.Tables[0].DefaultView;
			grdKala.DataSource = dv;
			// Pointing the chosen style at the table name (KALA) makes the grid show that style's
			// columns.
			grdKala.TableStyles[indx].MappingName = dv.Table.TableName;
			if (DataSet1.Tables.Count > 1)
				foreach (DataRow dataRow in DataSet1.Tables[1].Rows)
				{
					cmbGoroh.AddItem(RuntimeHelpers.GetObjectValue(dataRow["GTITLE"]), Conversions.ToString(dataRow["GCODE"]));
				}
			// Load_SearchInfo must come after cm is set: checking a radio button runs
			// RadioBox_CheckedChanged, which sorts Tables[0] and reads cm.Position.
			cm = (CurrencyManager)BindingContext[dv];
			Load_SearchInfo();
			grdKala_CurrentRowChange(null);
			// The address layout hides the price box and lets the grid fill the panel, trimming
			// the code and name columns and widening the address column by 90.
			if (indx == 1)
			{
				grpMab.Visible = false;
				grdKala.Dock = DockStyle.Fill;
				colCode.Width -= 40;
				colName.Width -= 20;
				colAdress.Width += 90;
			}
			// Runs for every layout, so the name column always ends at width 200.
			colName.Width = 200;
		}

		/// <summary>
		/// Refreshes the main form's picture and the price fields for the row at cm.Position.
		/// </summary>
		private void grdKala_CurrentRowChange(EventArgs e)
		{
			try
			{
				// When the image bytes can't be read as a byte array, or are empty, the main form
				// shows its default picture.
				if (((byte[])dv[cm.Position]["KIMAGE"]).Length > 0)
				{
					clsGeneralModule.frmMain.picFentedor.Image = SetPic();
				}
				else
				{
					clsGeneralModule.frmMain.picFentedor.Image = clsGeneralModule.frmMain.ImgFentedor;
				}
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				Exception ex2 = ex;
				clsGeneralModule.frmMain.picFentedor.Image = clsGeneralModule.frmMain.ImgFentedor;
				ProjectData.ClearProjectError();
			}
			// Price fields are cleared together if any of their columns is missing, which the
			// HaveAnaliz queries can cause.
			try
			{
				// KAYAZ is read only when the table has it, so a missing column blanks the
				// description without clearing the prices.
				txtShrh.Text = dv.Table.Columns.Contains("KAYAZ") ? dv[cm.Position]["KAYAZ"].ToString() : "";
				txtOmde.Text = Class_Library.Functions.Float2Money(dv[cm.Position]["KOMDE"].ToString());
				txtNghd.Text = Class_Library.Functions.Float2Money(dv[cm.Position]["KMOTFRS"].ToString());
				txtModt.Text = Class_Library.Functions.Float2Money(dv[cm.Position]["KMOTVASET"].ToString());
				txtMsrf.Text = Class_Library.Functions.Float2Money(dv[cm.Position]["KMOTMSRF"].ToString());
			}
			catch (Exception ex3)
			{
				ProjectData.SetProjectError(ex3);
				Exception ex4 = ex3;
				txtOmde.Text = "";
				txtNghd.Text = "";
				txtModt.Text = "";
				txtMsrf.Text = "";
				ProjectData.ClearProjectError();
			}
		}

		/// <summary>
		/// Reads the image bytes of the grid's current cell row and decodes them; zero bytes give
		/// null.
		/// </summary>
		private System.Drawing.Image SetPic()
		{
			byte[] buffer = (byte[])dv[grdKala.CurrentCell.RowNumber]["KIMAGE"];
			System.IO.MemoryStream memoryStream = new System.IO.MemoryStream(buffer);
			if (memoryStream.Length == 0L)
			{
				return null;
			}
			return System.Drawing.Image.FromStream(memoryStream);
		}

		/// <summary>
		/// Takes the code and title from columns 0 and 1 of the current row, saves the search
		/// options, then closes the popup. Any failure is swallowed and leaves the popup open.
		/// </summary>
		private void grdKala_DoubleClick(object sender, EventArgs e)
		{
			try
			{
				returnCode = Conversions.ToString(grdKala.get_CurrentItem(0));
				returnTitle = Conversions.ToString(grdKala.get_CurrentItem(1));
				Save_SearchInfo();
				popup.Close();
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				Exception ex2 = ex;
				ProjectData.ClearProjectError();
			}
		}

		/// <summary>
		/// Copies the delegate to a local before the null check, so a handler removed in between
		/// can't cause a null call.
		/// </summary>
		private void popup_DropDownClosed(object Sender, EventArgs e)
		{
			ClosedEventHandler closedEvent = ClosedEvent;
			if (closedEvent != null)
			{
				closedEvent(RuntimeHelpers.GetObjectValue(Sender), e);
			}
		}

		/// <summary>
		/// Key handler for the grid, the search button, txtValue and the radio buttons: Escape
		/// closes, Enter picks the current row, F3 searches, F2 switches the search field.
		/// </summary>
		private void grdCode_KeyDown(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Escape)
			{
				popup.Close();
				return;
			}
			if (e.KeyCode == Keys.Return)
			{
				grdKala_DoubleClick(RuntimeHelpers.GetObjectValue(null), null);
				return;
			}
			if (e.KeyCode == Keys.F3)
			{
				btnSearch_Click(RuntimeHelpers.GetObjectValue(null), null);
				return;
			}
			if (e.KeyCode == Keys.F2)
			{
				ChangeSearchOption();
			}
		}

		/// <summary>
		/// Sets the input rules for the chosen field: code allows 6 digits with no substring
		/// search, title allows 30 characters, the technical field allows 15 with English input.
		/// </summary>
		private void RadioBox_CheckedChanged(object sender, EventArgs e)
		{
			if (rdbCode.Checked)
			{
				chkInText.Enabled = false;
				txtValue.MaskType = MaskTextBox.Type.Digit;
				txtValue.MaxLength = 6;
				// Sorting the view by the searched column is required, because the searches locate
				// rows with DefaultView.Find, which looks up by the sort key.
				DataSet1.Tables[0].DefaultView.Sort = "KCODE";
				lblTitle.Text = rdbCode.Text + " :";
				InputLanguage.CurrentInputLanguage = InputLanguage.FromCulture(lan_fa);
			}
			else if (rdbTitle.Checked)
			{
				chkInText.Enabled = true;
				txtValue.MaskType = MaskTextBox.Type.None;
				txtValue.MaxLength = 30;
				DataSet1.Tables[0].DefaultView.Sort = "KNAME";
				lblTitle.Text = rdbTitle.Text + " :";
				InputLanguage.CurrentInputLanguage = InputLanguage.FromCulture(lan_fa);
			}
			else
			{
				chkInText.Enabled = true;
				txtValue.MaskType = MaskTextBox.Type.None;
				txtValue.MaxLength = 15;
				DataSet1.Tables[0].DefaultView.Sort = "KFANI";
				lblTitle.Text = rdbFani.Text + " :";
				InputLanguage.CurrentInputLanguage = InputLanguage.FromCulture(lan_en);
			}
			grdKala_CurrentRowChange(null);
			grdKala.Focus();
		}

		/// <summary>
		/// Does nothing when the box is empty.
		/// </summary>
		private void btnSearch_Click(object sender, EventArgs e)
		{
			if (Operators.CompareString(txtValue.Text, "", false) == 0)
			{
				return;
			}
			// The field follows the radio buttons: code, then title, otherwise the technical
			// field.
			string objectValue = Conversions.ToString(Interaction.IIf(rdbCode.Checked, "KCODE", RuntimeHelpers.GetObjectValue(Interaction.IIf(rdbTitle.Checked, "KNAME", "KFANI"))));
			string text;
			if (chkInText.Checked && chkInText.Enabled)
			{
				// In title mode with substring search, typing ab gives KNAME like '%ab%';
				// otherwise the value must match exactly, e.g. KCODE='1001'.
				text = Conversions.ToString(Operators.AddObject(Operators.AddObject(objectValue + " like '%", txtValue.Text.Replace("'", "''")), "%'"));
			}
			else
			{
				text = Conversions.ToString(Operators.AddObject(Operators.AddObject(objectValue + "='", txtValue.Text.Replace("'", "''")), "'"));
			}
			// Without the filter, repeated F3 presses step through the matches using field i. When
			// i reaches the match count, i resets to 0 and the next press starts over. With the
			// filter, the view is narrowed instead.
			if (!chlFilter.Checked)
			{
				DataTable dataTable = DataSet1.Tables[0];
				DataRow[] array = dataTable.Select(text);
				if (array.Length > 0 & i < array.Length)
				{
					grdKala.UnSelect(grdKala.CurrentRowIndex);
					// Find looks up the match's key in the sorted view and returns its view row,
					// which becomes the grid position.
					cm.Position = dataTable.DefaultView.Find(RuntimeHelpers.GetObjectValue(array[i][objectValue]));
					grdKala.Select(cm.Position);
					i++;
				}
				else if (array.Length > 0)
				{
					i = 0;
				}
				dataTable = null;
			}
			else
			{
				// In filter mode the view shows only matching rows, replacing any group filter.
				dv.RowFilter = text;
			}
			grdKala.Focus();
		}

		/// <summary>
		/// Builds an AND of LIKE tests, one for each '+'-separated part, after replacing the Arabic
		/// letter yeh with the Persian yeh. For example, KNAME and "a+b" give KNAME like '%a%' AND
		/// KNAME like '%b%'.
		/// </summary>
		public string serchTitleSplit(string fild, string txt)
		{
			char[] separator = new char[]
			{
				'+'
			};
			string[] array = txt.Split(separator);
			string text = null;
			string[] array2 = array;
			for (int i = 0; i < array2.Length; i++)
			{
				string text2 = array2[i];
				text = string.Concat(new string[]
				{
					text,
					fild,
					" like '%",
					text2.Replace("ي", "ی"),
					"%' AND "
				});
			}
			// Removes the last "AND " (4 characters) and leaves the trailing space. An empty part,
			// such as text ending in '+', gives '%%', which every non-null value matches.
			text = text.Substring(0, text.Length - 4);
			return text;
		}

		/// <summary>
		/// Live search on each edit; substring mode uses serchTitleSplit, so every '+' part must
		/// match. An empty box returns early, so clearing it leaves any earlier RowFilter in place.
		/// </summary>
		private void txtValue_TextChanged(object sender, EventArgs e)
		{
			if (Operators.CompareString(txtValue.Text, "", false) == 0)
			{
				return;
			}
			string objectValue = Conversions.ToString(Interaction.IIf(rdbCode.Checked, "KCODE", RuntimeHelpers.GetObjectValue(Interaction.IIf(rdbTitle.Checked, "KNAME", "KFANI"))));
			string text;
			if (chkInText.Checked && chkInText.Enabled)
			{
				text = serchTitleSplit(objectValue, txtValue.Text.Replace("'", "''"));
			}
			else
			{
				text = Conversions.ToString(Operators.AddObject(Operators.AddObject(objectValue + "='", txtValue.Text.Replace("'", "''")), "'"));
			}
			if (!chlFilter.Checked)
			{
				try
				{
					DataTable dataTable = DataSet1.Tables[0];
					DataRow[] array = dataTable.Select(text);
					if (array.Length > 0)
					{
						grdKala.UnSelect(grdKala.CurrentRowIndex);
						// Moves to match i when it is in range, otherwise to the first match, then
						// sets i to 0 so the next F3 starts from the beginning.
						cm.Position = dataTable.DefaultView.Find(RuntimeHelpers.GetObjectValue(array[i < array.Length ? i : 0][objectValue]));
						grdKala.Select(cm.Position);
						i = 0;
					}
					dataTable = null;
					return;
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					Exception ex2 = ex;
					// An expression that DataTable.Select rejects is reported in a message box
					// instead of being thrown.
					Interaction.MsgBox(ex2.Message, MsgBoxStyle.OkOnly, null);
					ProjectData.ClearProjectError();
					return;
				}
			}
			dv.RowFilter = text;
		}

		/// <summary>
		/// The control's own key handler; it handles the same keys as grdCode_KeyDown except Enter.
		/// </summary>
		private void dlgAccMenuCode_KeyDown(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Escape)
			{
				popup.Close();
				return;
			}
			if (e.KeyCode == Keys.F3)
			{
				btnSearch_Click(RuntimeHelpers.GetObjectValue(null), null);
				return;
			}
			if (e.KeyCode == Keys.F2)
			{
				ChangeSearchOption();
			}
		}

		/// <summary>
		/// Cycles code to technical field to title to code; setting Checked runs
		/// RadioBox_CheckedChanged, which applies the new mode.
		/// </summary>
		private void ChangeSearchOption()
		{
			if (rdbCode.Checked)
			{
				rdbFani.Checked = true;
				return;
			}
			if (rdbTitle.Checked)
			{
				rdbCode.Checked = true;
				return;
			}
			rdbTitle.Checked = true;
		}

		/// <summary>
		/// Enter in the search box picks the current grid row.
		/// </summary>
		private void grpBox_KeyDown(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Return)
			{
				grdKala_DoubleClick(RuntimeHelpers.GetObjectValue(null), null);
			}
		}

		/// <summary>
		/// Typing in the grid goes into txtValue, which runs the live search. Backspace removes the
		/// last character, digits are always added, and other characters are added only outside
		/// code mode.
		/// </summary>
		private void grdCode_KeyPress(object sender, KeyPressEventArgs e)
		{
			switch (e.KeyChar)
			{
			case '\b':
				if (txtValue.Text.Length > 0)
				{
					txtValue.Text = txtValue.Text.Substring(0, txtValue.Text.Length - 1);
				}
				break;
			case '0':
			case '1':
			case '2':
			case '3':
			case '4':
			case '5':
			case '6':
			case '7':
			case '8':
			case '9':
				txtValue.Text += Conversions.ToString(e.KeyChar);
				break;
			default:
				if (!rdbCode.Checked)
				{
					txtValue.Text += Conversions.ToString(e.KeyChar);
				}
				break;
			}
		}

		/// <summary>
		/// Saves the options under section "SearchOption" plus the list kind's number, e.g.
		/// "SearchOption4" for KalaFactor, with Option 0 for code, 1 for title and 2 for the
		/// technical field.
		/// </summary>
		private void Save_SearchInfo()
		{
			Interaction.SaveSetting(clsGeneralModule.ProgramRegEdit, "SearchOption" + Conversions.ToString((int)_BnkName), "Option", Conversions.ToString(Interaction.IIf(rdbCode.Checked, 0, Interaction.IIf(rdbTitle.Checked, 1, 2))));
			Interaction.SaveSetting(clsGeneralModule.ProgramRegEdit, "SearchOption" + Conversions.ToString((int)_BnkName), "InText", Conversions.ToString(chkInText.Checked));
			Interaction.SaveSetting(clsGeneralModule.ProgramRegEdit, "SearchOption" + Conversions.ToString((int)_BnkName), "chlFilter", Conversions.ToString(chlFilter.Checked));
		}

		/// <summary>
		/// Restores what Save_SearchInfo wrote; with nothing saved the defaults are code search, no
		/// substring search and no filter, and any Option other than 0 or 1 selects the technical
		/// field.
		/// </summary>
		private void Load_SearchInfo()
		{
			int num = Conversions.ToInteger(Interaction.GetSetting(clsGeneralModule.ProgramRegEdit, "SearchOption" + Conversions.ToString((int)_BnkName), "Option", "0"));
			if (num == 0)
			{
				rdbCode.Checked = true;
			}
			else if (num == 1)
			{
				rdbTitle.Checked = true;
			}
			else
			{
				rdbFani.Checked = true;
			}
			chkInText.Checked = Conversions.ToBoolean(Interaction.GetSetting(clsGeneralModule.ProgramRegEdit, "SearchOption" + Conversions.ToString((int)_BnkName), "InText", "False"));
			chlFilter.Checked = Conversions.ToBoolean(Interaction.GetSetting(clsGeneralModule.ProgramRegEdit, "SearchOption" + Conversions.ToString((int)_BnkName), "chlFilter", "False"));
		}

		/// <summary>
		/// Shows only the selected group's rows, replacing any search filter; the group list is
		/// filled only when the load returns a second table.
		/// </summary>
		private void cmbGoroh_SelectedIndexChanged(object sender, EventArgs e)
		{
			dv.RowFilter = "CODEGROH = " + cmbGoroh.IteamTag(cmbGoroh.SelectedIndex);
		}

		private void StatusBar1_PanelClick(object sender, StatusBarPanelClickEventArgs e)
		{
		}

		private void grpBox_Enter(object sender, EventArgs e)
		{
		}

		private void grdKala_Navigate(object sender, NavigateEventArgs ne)
		{
		}

		private void chlFilter_CheckedChanged(object sender, EventArgs e)
		{
		}

		private void TableLayoutPanel1_Paint(object sender, PaintEventArgs e)
		{
		}

		private void txtShrh_TextChanged(object sender, EventArgs e)
		{
		}

		/// <summary>
		/// Creates the control and its popup, which is shown at once; the list kind stays
		/// KalaFactor without stock.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		public dlgStrMenuKala(object parent)
		{
			KeyDown += dlgAccMenuCode_KeyDown;
			Closed += dlgStrMenuKala_Closed;
			Load += AccMenuCode_Load;
			_BnkName = BankName.KalaFactor;
			lan_en = new System.Globalization.CultureInfo("en-US");
			lan_fa = new System.Globalization.CultureInfo("fa-IR");
			_showMojodi = false;
			sdaKala = new System.Data.SqlClient.SqlDataAdapter("", clsGeneralModule.DBYear);
			DataSet1 = new DataSet();
			indx = 0;
			InitializeComponent();
			popup = new Popup(this, (Control)parent);
			popup.Resizable = true;
			popup.Show();
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		public dlgStrMenuKala(object parent, string anbar, bool showMojodi)
		{
			KeyDown += dlgAccMenuCode_KeyDown;
			Closed += dlgStrMenuKala_Closed;
			Load += AccMenuCode_Load;
			_BnkName = BankName.KalaFactor;
			lan_en = new System.Globalization.CultureInfo("en-US");
			lan_fa = new System.Globalization.CultureInfo("fa-IR");
			_showMojodi = false;
			sdaKala = new System.Data.SqlClient.SqlDataAdapter("", clsGeneralModule.DBYear);
			DataSet1 = new DataSet();
			indx = 0;
			InitializeComponent();
			_showMojodi = showMojodi;
			// An empty store value becomes "1" before it is used as @anbar.
			_anbar = Conversions.ToString(Interaction.IIf(Operators.CompareString(anbar, "", false) == 0, "1", anbar));
			popup = new Popup(this, (Control)parent);
			popup.Resizable = true;
			popup.Show();
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		public dlgStrMenuKala(BankName bName, object parent)
		{
			KeyDown += dlgAccMenuCode_KeyDown;
			Closed += dlgStrMenuKala_Closed;
			Load += AccMenuCode_Load;
			_BnkName = BankName.KalaFactor;
			lan_en = new System.Globalization.CultureInfo("en-US");
			lan_fa = new System.Globalization.CultureInfo("fa-IR");
			_showMojodi = false;
			sdaKala = new System.Data.SqlClient.SqlDataAdapter("", clsGeneralModule.DBYear);
			DataSet1 = new DataSet();
			indx = 0;
			InitializeComponent();
			_BnkName = bName;
			popup = new Popup(this, (Control)parent);
			popup.Resizable = true;
			popup.Show();
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		public dlgStrMenuKala(BankName bName, object parent, string anbar, bool showMojodi)
		{
			KeyDown += dlgAccMenuCode_KeyDown;
			Closed += dlgStrMenuKala_Closed;
			Load += AccMenuCode_Load;
			_BnkName = BankName.KalaFactor;
			lan_en = new System.Globalization.CultureInfo("en-US");
			lan_fa = new System.Globalization.CultureInfo("fa-IR");
			_showMojodi = false;
			sdaKala = new System.Data.SqlClient.SqlDataAdapter("", clsGeneralModule.DBYear);
			DataSet1 = new DataSet();
			indx = 0;
			InitializeComponent();
			_BnkName = bName;
			_showMojodi = showMojodi;
			_anbar = Conversions.ToString(Interaction.IIf(Operators.CompareString(anbar, "", false) == 0, "1", anbar));
			popup = new Popup(this, (Control)parent);
			popup.Resizable = true;
			popup.Show();
		}

		/// <summary>
		/// Only this constructor sets the code prefix and length that the KalaMoj query needs, and
		/// it sets them before InitializeComponent.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		public dlgStrMenuKala(BankName bName, string code, int codeLen, object parent)
		{
			KeyDown += dlgAccMenuCode_KeyDown;
			Closed += dlgStrMenuKala_Closed;
			Load += AccMenuCode_Load;
			_BnkName = BankName.KalaFactor;
			lan_en = new System.Globalization.CultureInfo("en-US");
			lan_fa = new System.Globalization.CultureInfo("fa-IR");
			_showMojodi = false;
			sdaKala = new System.Data.SqlClient.SqlDataAdapter("", clsGeneralModule.DBYear);
			DataSet1 = new DataSet();
			indx = 0;
			_BnkName = bName;
			_code = code;
			_codeLen = Conversions.ToString(codeLen);
			InitializeComponent();
			popup = new Popup(this, (Control)parent);
			popup.Resizable = true;
			popup.Show();
		}
	}
}
