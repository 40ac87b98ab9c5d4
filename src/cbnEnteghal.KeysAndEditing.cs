using Component_Library;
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
        [MethodImpl(MethodImplOptions.NoInlining)] private void OpenDlgCheck()
        {
            DataRow Row;
            مالی.accCheck dlg = new مالی.accCheck(false);
            Row = dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex];
            مالی.accCheck dlg_prop = dlg;
            dlg_prop.useInDP = true;
            dlg_prop.cmbHsb.Text = Row["C_HESAB_COD"].ToString();
            if (dlg.ShowDialog() == System.Windows.Forms.DialogResult.OK)
            {
                    cbnEnteghal tmpForm = this;
                    bool val = tmpForm.IsUniqCheck(dlg.txtCheck.Text, grdNghdBnk.CurrentCell.RowNumber);
                    // If the cheque number fails the uniqueness check for this row, the dialog's
                    // values are dropped and the row stays as it was.
                    if (!val) return;
                    // An empty foreign amount is stored as DBNull rather than an empty string, so
                    // IsArz and other null checks treat the row as having no foreign amount. The
                    // refresh call afterwards copies the new cheque fields into the side controls
                    // and recomputes the total.
                    Row["CHK_SHE"] = dlg.txtCheck.Text;                    Row["CHK_SAR"] = dlg.txtDateC.Text;                    Row["BNC_LBL"] = dlg.txtBankName.Text;                    Row["TCHK_COD"] = dlg.cmbKindC.SelectedIndex;                    Row["MAB_ARZ"] = Interaction.IIf(Operators.CompareString(dlg.txtMabD.Text, "", false) == 0, DBNull.Value, dlg.txtMabD.Text);                    Row["ARZ_SYM"] = dlg.lblArzSymbol.Text;                    Row["MAB"] = dlg.txtMab.Text;                    Row["MAB_ARZ_TAG"] = dlg.txtMabD.Tag;                    Row["MAB_TAG"] = dlg.txtMab.Tag;                    grdNghdBnk_CurrentRowChange(null);                }
            // Runs whether the dialog was confirmed or cancelled. The early return above skips it
            // when the cheque number is rejected.
            dlg.Dispose();
        }
        
        /// <summary>
        /// Branches are tried in order and only the first match runs. Insert adds a row when that
        /// button is visible and otherwise starts a new voucher. Ctrl+Delete removes a row before
        /// it would delete the whole voucher.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)] private void column_txtKeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Insert & btnRowNew.Visible) btnRowNew_Click(null, null);
            else if (e.KeyCode == Keys.Insert & btnNew.Visible & btnNew.Enabled) btnNew_Click(null, null);
            else if (e.Control & e.KeyCode == Keys.Delete & btnRowDel.Visible) btnRowDel_Click(null, null);
            else if (((grdNghdBnk.CurrentCell.ColumnNumber == 1)) & (e.KeyCode == Keys.F10 | e.KeyCode == Keys.Space) && !grdNghdBnk.ReadOnly && !colCode1.ReadOnly) colCode1_btnClick(null, null);
            else if (((grdNghdBnk.CurrentCell.ColumnNumber == 4)) & (e.KeyCode == Keys.F10 | e.KeyCode == Keys.Space) && !grdNghdBnk.ReadOnly && !colCode2.ReadOnly) colCode2_btnClick(null, null);
            else if (e.KeyCode == Keys.F11 && mformName != frmName.Ashkhas && !grdNghdBnk.ReadOnly)
            {
                    DataRow Row;
                    Row = dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex];
                    PopupCheck = new dlgAccMenuCheck("حساب :" + Row["C_HESAB_COD"].ToString() + Constants.vbCrLf + " شماره چک :", sender);
                }
            else if (e.KeyCode == Keys.F8 && mformName != frmName.Ashkhas && !grdNghdBnk.ReadOnly) OpenDlgCheck();
            else if (e.KeyCode == Keys.F4) Close();
            else if (e.Control & e.KeyCode == Keys.E & btnEdit.Visible) btnEdit_Click(null, null);
            else if (e.Control & e.KeyCode == Keys.S) btnSave_Click(null, null);
            else if (e.Control & e.KeyCode == Keys.P) btnPrint_Click();
            else if (e.Control & e.KeyCode == Keys.V & btnEdit.Visible) btnEdit_Click(null, null);
            else if (e.Control & e.KeyCode == Keys.Delete & btnDelete.Visible) btnDelete_Click(null, null);
            else if ((!colCode1.ReadOnly && grdNghdBnk.CurrentCell.ColumnNumber == 1 && (Class_Library.Functions.KeyIsNumber(e.KeyValue) | e.KeyValue == 8 | e.KeyValue == 13 | e.KeyValue == 46)) { codeP1 = codeP1 + Conversions.ToString(e.KeyValue - 48); }
            else if ((!colCode2.ReadOnly && grdNghdBnk.CurrentCell.ColumnNumber == 4 && (Class_Library.Functions.KeyIsNumber(e.KeyValue) | e.KeyValue == 8 | e.KeyValue == 13 | e.KeyValue == 46)) { codeP2 = codeP2 + Conversions.ToString(e.KeyValue - 48); }
        }

        [MethodImpl(MethodImplOptions.NoInlining)] private void cbnEnteghal_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Insert & btnRowNew.Visible) btnRowNew_Click(null, null);
            else if (e.KeyCode == Keys.Insert & btnNew.Visible & btnNew.Enabled) btnNew_Click(null, null);
            else if (e.Control & e.KeyCode == Keys.V & btnEdit.Visible) btnEdit_Click(null, null);
            else if (e.Control & e.KeyCode == Keys.Delete & btnRowDel.Visible) btnRowDel_Click(null, null);
            else if (e.Control & e.KeyCode == Keys.Delete & btnDelete.Visible) btnDelete_Click(null, null);
            else if (e.Control & e.KeyCode == Keys.E & btnEdit.Visible) btnEdit_Click(null, null);
            else if (e.Control & e.KeyCode == Keys.S) btnSave_Click(null, null);
            else if (e.KeyCode == Keys.F2) grdNghdBnk.Focus();
            else if (sender == txtNo & e.KeyCode == Keys.Enter) txtNo_Leave(null, null);
            else if (e.KeyCode == Keys.Enter & (sender == txtSharh | sender == cmbKindC))
            {
                // Enter on the description or cheque kind moves to the foreign amount when that is
                // enabled. Otherwise it moves to the next row, and a new row is added when the
                // current one is the last.
                if (txtMabD.Enabled) txtMabD.Focus();
                else if (grdNghdBnk.CurrentRowIndex == dtNghdBnk.Rows.Count - 1) btnRowNew_Click(null, null);
                else grdNghdBnk.FocusCell(grdNghdBnk.CurrentRowIndex + 1, 1);
            }
            else if (sender == txtMabD & e.KeyCode == Keys.Enter | sender == txtSharh & e.KeyCode == Keys.Enter & txtMabD.ReadOnly)
            {
                if (grdNghdBnk.CurrentRowIndex == dtNghdBnk.Rows.Count - 1) btnRowNew_Click(null, null);
                else grdNghdBnk.FocusCell(grdNghdBnk.CurrentRowIndex + 1, 1);
            }
            else if (sender == txtDate && e.KeyCode == Keys.Enter && txtDate.Enabled)
            {
                    // Enter on the date moves into the grid at the first code column of the first
                    // row.
                    grdNghdBnk.Focus();
                    grdNghdBnk.FocusCell(0, 1);
                }
            else if (e.KeyCode == Keys.Next) btnPreview_Click(null, null);
            else if (e.KeyCode == Keys.Prior) btnNext_Click(null, null);
        }

        [MethodImpl(MethodImplOptions.NoInlining)] public override void btnHelp_Click()
        {
            // Form kinds not listed here open no help.
            switch (mformName)
            {
                case frmName.Ashkhas:
                    {
                        Help.ShowHelp(this, clsGeneralModule.HelpURL, "ACCOUNTING/intro.htm#p2");
                        break;
                    }
                case frmName.Hesabha:
                    {
                        Help.ShowHelp(this, clsGeneralModule.HelpURL, "ACCOUNTING/intro.htm#p3");
                        break;
                    }
                case frmName.PCheckM:
                    {
                        Help.ShowHelp(this, clsGeneralModule.HelpURL, "ACCOUNTING/intro.htm#p6");
                        break;
                    }
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)] private void grdNghdBnk_EnterKeyPressed(ref Message msg, Keys keyData)
        {
            // Enter on an empty code cell opens the lookup instead of moving on. Column 4 and any
            // later column send focus to the description field.
            if (grdNghdBnk.CurrentCell.ColumnNumber == 1 & Operators.CompareString(colCode1.txt, "", false) == 0) 
            {
                grdNghdBnk.FocusCell(grdNghdBnk.CurrentRowIndex, 1);
                colCode1.TextBox.Focus();
                colCode1_btnClick(null, null);
            }
            else if (grdNghdBnk.CurrentCell.ColumnNumber == 4 & Operators.CompareString(colCode2.txt, "", false) == 0) 
            {
                grdNghdBnk.FocusCell(grdNghdBnk.CurrentRowIndex, 4);
                colCode2.TextBox.Focus();
                colCode2_btnClick(null, null);
            }
            else if (grdNghdBnk.CurrentCell.ColumnNumber >= 4) txtSharh.Focus();
            else grdNghdBnk.FocusCell(grdNghdBnk.CurrentRowIndex, grdNghdBnk.CurrentCell.ColumnNumber + 1);
        }

        [MethodImpl(MethodImplOptions.NoInlining)] private void grdNghdBnk_CurrentRowChange(EventArgs e)
        {
            // CurrentRowIndex is -1 when the grid has no current row. Returning early avoids
            // indexing the table with it.
            if (grdNghdBnk.CurrentRowIndex == -1) return;
            DataRow Row = dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex];
            txtSharh.Text = dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["SHE_MOE"].ToString();
            lblArzSymbol.Text = Row["ARZ_SYM"].ToString();
            lblArzSymbol.Tag = Row["MAB_ARZ_TAG"].ToString();
            txtMabD.Text = Row["MAB_ARZ"].ToString();
            txtMabD.Tag = Row["MAB_TAG"].ToString();
            txtSharh.Tag = Row["TSHE_COD"].ToString();
            txtCheck.Text = Row["CHK_SHE"].ToString();
            txtDateC.Text = Row["CHK_SAR"].ToString();
            txtBank.Text = Row["BNC_LBL"].ToString();
            // An empty cheque kind maps to -1, which clears the combo selection instead of keeping
            // the previous row's kind.
            cmbKindC.SelectedIndex = Conversions.ToInteger(Interaction.IIf(Operators.CompareString(Row["TCHK_COD"].ToString(), "", false) == 0, -1, Row["TCHK_COD"].ToString()));
            // A row that carries a cheque number has its amount and foreign-amount fields locked.
            // The cheque kind can be chosen only when the grid is editable and the row has a
            // cheque number. The total is refreshed on every row change.
            colMab.ReadOnly = Operators.CompareString(txtCheck.Text, "", false) != 0;            txtMabD.ReadOnly = Operators.CompareString(txtCheck.Text, "", false) != 0;            cmbKindC.Enabled = !(grdNghdBnk.ReadOnly | Operators.CompareString(Row["CHK_SHE"].ToString(), "", false) == 0);            colMab_txtLeave(null, null);
        }

        [MethodImpl(MethodImplOptions.NoInlining)] private void colMab_txtLeave(object sender, EventArgs e)
        {
            DataRow Row;
            // The total covers every row in the table, not just the current one. For example, rows
            // of 1,000 and 2,500 give 3,500.
            double Tmpsum = 0d;
            try
            {
                foreach (DataRow Row_tangetVar in dtNghdBnk.Rows)
                {
                    Row = Row_tangetVar;
                    Tmpsum += Conversions.ToDouble(Class_Library.Functions.Money2Float(Conversions.ToString(Row["MAB"])));
                }
                // If any amount fails to convert, the exception is swallowed and lblSum keeps its
                // previous text.
                lblSum.Text = Class_Library.Functions.Float2Money(Conversions.ToString(Tmpsum));
            }
            catch (Exception ex)
            {
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)] private void btnEdit_Click(object sender, EventArgs e)
        {
            // These checks run in order. The closed-year, disabled-button and last-voucher checks
            // return without a message of their own, and only a missing edit right is reported
            // here.
            if (!btnEdit.Enabled) return;
            if (clsGeneralModule.IsClosedYear()) return;
            if (!clsGeneralModule.sysAccess.U_Edit)
            {
                Class_Library.MessageBox.ShowMessage("شما مجوز ویرایش ندارید.", Class_Library.MessageBox.MessageDlgType.Error);
                return;
            }
            if (!clsGeneralModule.AccessToEditLastSanads(txtDate.Text)) return;
            cmdSetEditPayment.Parameters["@No"].Value = P_No;            cmdSetEditPayment.Parameters["@MarkazNo"].Value = kind;            cmdSetEditPayment.Parameters["@UserCod"].Value = clsGeneralModule.sysLogin.UserID;            cmdSetEditPayment.ExecuteNonQuery();
            // The first parameter is read back as a result code once the command has run. 1 means
            // editing may start, 2 means the cheque voucher is held by another voucher, and 0
            // means the voucher does not exist. Any other value leaves the form unchanged and
            // shows no message.
            object EditNo = cmdSetEditPayment.Parameters[0].Value;
            if (Operators.ConditionalCompareObjectEqual(EditNo, 1, false))
            {
                inEdit = true;
                EnableForm(inEdit);
                EnableBtn(cbnEnteghal.FormStatus.Edit);
                if (mformName == frmName.Ashkhas) lblTitle.Text = "سند تغییر سند اشخاص شماره " + txtNo.Text;
                else if (mformName == frmName.Hesabha) lblTitle.Text = "سند تغییر سند حسابها شماره " + txtNo.Text;
                else lblTitle.Text = "سند تغییر سند چک شماره " + txtNo.Text;
                txtMarkaz.Text = clsGeneralModule.sysLogin.MarkzName;
                txtMarkaz.Tag = clsGeneralModule.sysLogin.MarkzCode;
                txtNo.Focus();
            }
            else if (Operators.ConditionalCompareObjectEqual(EditNo, 2, false)) Class_Library.MessageBox.ShowMessage("این سند چک از سند دیگر حفظ شده نمی تواند تغییر کند.", Class_Library.MessageBox.MessageDlgType.Error);
            else if (Operators.ConditionalCompareObjectEqual(EditNo, 0, false)) Class_Library.MessageBox.ShowMessage("سند موجود نیست.", Class_Library.MessageBox.MessageDlgType.Error);
        }

        [MethodImpl(MethodImplOptions.NoInlining)] private void btnDelete_Click(object sender, EventArgs e)
        {
            if (clsGeneralModule.IsClosedYear()) return;
            if (!btnDelete.Enabled) return;
            if (!clsGeneralModule.sysAccess.U_Del)
            {
                Class_Library.MessageBox.ShowMessage("شما مجوز حذف ندارید.", Class_Library.MessageBox.MessageDlgType.Error);
                return;
            }
            if (Class_Library.MessageBox.ShowMessage(clsMessages.Question_DelPayment(Conversions.ToString(P_No)), Class_Library.MessageBox.MessageDlgType.Warning) == System.Windows.Forms.DialogResult.OK)
            {
                    // Deleting runs in its own transaction. NewSanad runs only after a successful
                    // commit, so on failure the form keeps showing the voucher.
                    SqlTransaction transaction = clsGeneralModule.DBYear.BeginTransaction();
                    cmdDelPayment.Transaction = transaction;
                    try
                    {
                        cmdDelPayment.Parameters["@No"].Value = txtNo.Text;
                        cmdDelPayment.Parameters["@MarkazNo"].Value = kind;
                        cmdDelPayment.Parameters["@UserCod"].Value = clsGeneralModule.sysLogin.UserID;
                        cmdDelPayment.ExecuteNonQuery();
                        transaction.Commit();
                        NewSanad();
                    }
                    catch (System.Data.SqlClient.SqlException ex)
                    {
                        System.Data.SqlClient.SqlException ex0 = ex;
                        switch (ex0.Number)
                        {
                            // Error 547 is reported to the user as a missing voucher.
                            case 547:
                                {
                                    Class_Library.MessageBox.ShowMessage("سند موجود نیست.", Class_Library.MessageBox.MessageDlgType.Error);
                                    break;
                                }
                            // Error 50000 is shown with the server's message text as it is.
                            case 50000:
                                {
                                    Class_Library.MessageBox.ShowMessage(ex.Message, Class_Library.MessageBox.MessageDlgType.Error);
                                    break;
                                }

                            default:
                                {
                                    // Any other SQL error shows its number in front of the
                                    // message. Errors that are not SqlException are not caught
                                    // here.
                                    Class_Library.MessageBox.ShowMessage(Conversions.ToString(ex.Number) + ex.Message, Class_Library.MessageBox.MessageDlgType.Error);
                                    break;
                                }
                        }
                        // The rollback runs only after the message box has been closed.
                        transaction.Rollback();
                    }
                    finally
                    {
                        transaction.Dispose();
                    }
                }
        }

        /// <summary>
        /// Returns true as soon as any row has a foreign amount that is neither DBNull nor an empty
        /// string. An empty table gives false.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)] private bool IsArz()
        {
            DataRow Row;
            foreach (DataRow Row_tangetVar in dtNghdBnk.Rows)
            {                Row = Row_tangetVar;                if (Row["MAB_ARZ"] != DBNull.Value && Operators.ConditionalCompareObjectNotEqual(Row["MAB_ARZ"], "", false))                {                    return true;                }            }
            return false;
        }
    }
}
