/*
 * Saves a payment document's header and its item rows in one database transaction, checks the form
 * before saving, and offers to save when the form closes. btnSave_Click checks permission, button
 * state, fiscal-year status and CheckInformation. It then inserts or updates the header, rewrites
 * every item row with its cheque records, and commits. lastSaveSucceeded carries the result to
 * cbnEnteghal_Closing, which calls CheckInformation and btnSave_Click itself when the user chooses
 * to save. P_No is -1 for an unsaved document and holds its number afterwards, and that value
 * picks the insert or edit path.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace الماس
{

    public partial class cbnEnteghal : clsForm
    {
        /// <summary>
        /// Set true only after the transaction commits. cbnEnteghal_Closing reads it after calling
        /// btnSave_Click to decide whether the close may go on.
        /// </summary>
        private bool lastSaveSucceeded;

        /// <summary>
        /// Any early return leaves lastSaveSucceeded false. Only SqlException is caught; any other
        /// exception leaves the handler after the finally block runs.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        private void btnSave_Click(object sender, EventArgs e)
        {
            // Reset first so that a guard returning early counts as a failed save for the closing
            // handler.
            lastSaveSucceeded = false;
            // A new document (P_No of -1) needs add permission. Editing an existing one is not
            // checked here.
            if (P_No == -1 && clsGeneralModule.sysAccess.U_ADD == false)
            {
                Class_Library.MessageBox.ShowMessage("شما مجوز ثبت سند را ندارید", Class_Library.MessageBox.MessageDlgType.Error);
                return;
            }

            // The handler is also called directly from cbnEnteghal_Closing, not only by a click,
            // so the button state is checked again here.
            if (btnSave.Enabled == false)
            {
                return;
            }

            if (clsGeneralModule.IsClosedYear())
            {
                return;
            }

            if (CheckInformation() == false)
            {
                return;
            }
            var cmdSelNghdBnk = new SqlCommand();
            int sanadNo;
            // The header commands, the item delete and the item insert command all share this
            // transaction, so the single Commit below applies their changes together.
            var trans = clsGeneralModule.DBYear.BeginTransaction();
            cmdInsHdr.Transaction = trans;
            cmdEditHdr.Transaction = trans;
            cmdDelITM.Transaction = trans;
            cmdSelNghdBnk.Transaction = trans;

            {
                var withBlock = cmdSelNghdBnk;
                withBlock.Connection = clsGeneralModule.DBYear;
                withBlock.CommandText = "";
            }
            try
            {
                if (P_No == -1)
                {
                    // An empty number box sends -1 in place of a number.
                    cmdInsHdr.Parameters["@sanadNo"].Value = Interaction.IIf(((TextBox)txtNo).Text == "", -1, ((TextBox)txtNo).Text);
                    cmdInsHdr.Parameters["@Date"].Value = txtDate.Text;
                    cmdInsHdr.Parameters["@markaz"].Value = txtMarkaz.Tag;
                    cmdInsHdr.Parameters["@UserID"].Value = clsGeneralModule.sysLogin.UserID;
                    cmdInsHdr.Parameters["@kind"].Value = kind;
                    // On insert, CBN_BON and CBN_BRN are both null. Only the edit path fills
                    // CBN_BRN, from txtSanad.
                    cmdInsHdr.Parameters["@CBN_BON"].Value = System.DBNull.Value;
                    cmdInsHdr.Parameters["@CBN_BRN"].Value = System.DBNull.Value;
                    cmdInsHdr.Parameters["@IS_ARZ"].Value = IsArz();
                    cmdInsHdr.Parameters["@SUM"].Value = Class_Library.Functions.Money2Float(lblSum.Text);
                    cmdInsHdr.ExecuteNonQuery();

                    // This reads the first parameter in the collection, so that must be the one
                    // the insert command fills with the saved number.
                    sanadNo = Conversions.ToInteger(cmdInsHdr.Parameters[0].Value);
                }
                else
                {
                    // Edit path: the header is updated in place, then every item of this number
                    // and kind is deleted so the loop below can insert the grid's rows afresh.
                    cmdEditHdr.Parameters["@sanadNo"].Value = ((TextBox)txtNo).Text;
                    cmdEditHdr.Parameters["@Date"].Value = txtDate.Text;
                    cmdEditHdr.Parameters["@markaz"].Value = txtMarkaz.Tag;
                    cmdEditHdr.Parameters["@UserID"].Value = clsGeneralModule.sysLogin.UserID;
                    cmdEditHdr.Parameters["@kind"].Value = kind;
                    cmdEditHdr.Parameters["@CBN_BON"].Value = System.DBNull.Value;
                    // A blank txtSanad is stored as null rather than as an empty string.
                    cmdEditHdr.Parameters["@CBN_BRN"].Value = Interaction.IIf(StringType.StrCmp(txtSanad.Text, "", false) == 0, System.DBNull.Value, txtSanad.Text);
                    cmdEditHdr.Parameters["@IS_ARZ"].Value = IsArz();
                    cmdEditHdr.Parameters["@SUM"].Value = Class_Library.Functions.Money2Float(lblSum.Text);
                    cmdEditHdr.ExecuteNonQuery();

                    cmdDelITM.Parameters["@sanadNo"].Value = P_No;
                    cmdDelITM.Parameters["@kind"].Value = kind;

                    // Item rows for an edited document are keyed by the existing number P_No.
                    sanadNo = P_No;

                    cmdDelITM.ExecuteNonQuery();

                }
                // Each grid row becomes one CBNITEMS row. A row with a cheque date also gets
                // cheque records.
                foreach (DataRow R in dtNghdBnk.Rows)
                {
                    // A blank CBI_AVALDORE is written back into the row as 0, so the grid's data
                    // changes as well as the inserted value.
                    if (StringType.StrCmp(R["CBI_AVALDORE"].ToString(), "", false) == 0)
                    {
                        R["CBI_AVALDORE"] = 0;
                    }

                    // A blank amount or cheque date goes to the database as null. Any other value
                    // is sent in its string form.
                    object amnt;
                    if (StringType.StrCmp(R["CK_AMOUNT"].ToString(), "", false) == 0)
                    {
                        amnt = System.DBNull.Value;
                    }
                    else
                    {
                        amnt = Conversions.ToString(R["CK_AMOUNT"]);
                    }

                    object serDate;
                    if (StringType.StrCmp(R["CBI_SERDATE"].ToString(), "", false) == 0)
                    {
                        serDate = System.DBNull.Value;
                    }
                    else
                    {
                        serDate = Conversions.ToString(R["CBI_SERDATE"]);
                    }

                    // The same command object is reused for every row and for the cheque batch, so
                    // the parameters are cleared on each pass.
                    cmdSelNghdBnk.Parameters.Clear();
                    cmdSelNghdBnk.Parameters.AddWithValue("@no", sanadNo);
                    cmdSelNghdBnk.Parameters.AddWithValue("@kind", (int)kind);
                    cmdSelNghdBnk.Parameters.AddWithValue("@acc", R["CBI_ACC"]);
                    cmdSelNghdBnk.Parameters.AddWithValue("@code", R["CBI_CODE"]);
                    // CBI_BED holds formatted money text, and Money2Float turns it into a number
                    // before the insert.
                    cmdSelNghdBnk.Parameters.AddWithValue("@bed", Class_Library.Functions.Money2Float(Conversions.ToString(R["CBI_BED"])));
                    cmdSelNghdBnk.Parameters.AddWithValue("@value", R["CBI_VALUE"]);
                    cmdSelNghdBnk.Parameters.AddWithValue("@shCheque", R["CBI_SHCHEQUE"]);
                    cmdSelNghdBnk.Parameters.AddWithValue("@kharc", R["CBI_KHARC"]);
                    cmdSelNghdBnk.Parameters.AddWithValue("@avaldore", R["CBI_AVALDORE"]);
                    cmdSelNghdBnk.Parameters.AddWithValue("@amount", amnt);
                    cmdSelNghdBnk.Parameters.AddWithValue("@serDate", serDate);
                    cmdSelNghdBnk.CommandText = "INSERT CBNITEMS(CBI_NO, CBI_KIND, CBI_ACC, CBI_CODE, CBI_BED, CBI_VALUE, CBI_SHCHEQUE, CBI_KHARC, CBI_AVALDORE, CBI_AMOUNT, CBI_SERDATE) " + "VALUES(@no, @kind, @acc, @code, @bed, @value, @shCheque, @kharc, @avaldore, @amount, @serDate)";
                    cmdSelNghdBnk.ExecuteNonQuery();
                    // Clearing the text matters. The cheque step below appends to CommandText, and
                    // without this the item insert would run again in that batch.
                    cmdSelNghdBnk.CommandText = "";

                    // A null cheque date counts as empty, so only rows that have a date reach the
                    // cheque inserts.
                    if (Operators.ConditionalCompareObjectNotEqual(Interaction.IIf(R["CBI_SERDATE"] == System.DBNull.Value, "", R["CBI_SERDATE"]), "", false))
                    {
                        cmdSelNghdBnk.Parameters.Clear();
                        cmdSelNghdBnk.Parameters.AddWithValue("@date", txtDate.Text);
                        cmdSelNghdBnk.Parameters.AddWithValue("@serDate", R["CBI_SERDATE"]);
                        cmdSelNghdBnk.Parameters.AddWithValue("@chequeNo", R["CBI_SHCHEQUE"]);
                        cmdSelNghdBnk.Parameters.AddWithValue("@vazn", R["CBI_VAZNID"]);

                        // For CBI_VAZNID values "0", "2", "30" or "31", a CHEQUE_TABLE row is
                        // inserted as well. For any other value, the batch holds only the CHEQUE
                        // insert.
                        if (Conversions.ToBoolean(Operators.OrObject(Operators.OrObject(Operators.OrObject(Operators.CompareObjectEqual(R["CBI_VAZNID"], "0", false), Operators.CompareObjectEqual(R["CBI_VAZNID"], "2", false)), Operators.CompareObjectEqual(R["CBI_VAZNID"], "31", false)), Operators.CompareObjectEqual(R["CBI_VAZNID"], "30", false))))
                        {
                            cmdSelNghdBnk.CommandText = "INSERT CHEQUE_TABLE VALUES('CBN', @date, @serDate);";
                        }

                        var withBlock1 = cmdSelNghdBnk;
                        // Appending puts both statements in one batch that shares the parameters
                        // set above.
                        withBlock1.CommandText = withBlock1.CommandText + " INSERT CHEQUE (CQ_NO, CQ_TYPE, CQ_PRDATE) VALUES (@chequeNo, @vazn, @serDate)";
                        cmdSelNghdBnk.ExecuteNonQuery();
                    }
                }

                // After Commit the database work is finished. The steps below update the form and
                // call the release helpers.
                trans.Commit();

                if (P_No == -1)
                {

                    Class_Library.MessageBox.ShowMessage("سند پرداخت به شماره " + ((TextBox)txtNo).Text + " با موفقیت ثبت گردید", Class_Library.MessageBox.MessageDlgType.Information);
                    // Storing the new number makes a later save on this form take the edit path.
                    P_No = sanadNo;
                }
                else
                {

                    Class_Library.MessageBox.ShowMessage("سند پرداخت به شماره " + ((TextBox)txtNo).Text + " با موفقیت ویرایش گردید", Class_Library.MessageBox.MessageDlgType.Information);
                }

                // Set right after the commit, so a failure in the steps below still counts as a
                // saved document.
                lastSaveSucceeded = true;

                ExitFromEditPayment();

                // The key is "NGH" followed by kind formatted by SetCode with 2, paired with the
                // number in txtNo.Tag. cbnEnteghal_Closing builds the same key for an unsaved
                // form.
                clsGeneralModule.ExitFromReserv("NGH" + Class_Library.Functions.SetCode(Conversions.ToString(kind), 2), Conversions.ToString(txtNo.Tag));

                try
                {
                    // When automatic vouchers are on, btnSanad_Click runs at once. Any exception
                    // it throws is swallowed so the save still stands, and the finally block
                    // always disables the form and sets the buttons to the Show state.
                    if (clsGeneralModule.KindVahed.K_Auto == true)
                    {
                        btnSanad_Click(null, null);
                    }
                }
                catch (Exception ex)
                {
                    Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);
                    Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
                }
                finally
                {
                    EnableForm(false);
                    EnableBtn(cbnEnteghal.FormStatus.Show);
                }

                // The title shows the saved number, with a caption picked by mformName: Ashkhas,
                // Hesabha, or any other value.
                if (mformName == cbnEnteghal.frmName.Ashkhas)
                {
                    ((System.Windows.Forms.Label)lblTitle).Text = "پرداخت دستی اشخاص شماره  " + ((TextBox)txtNo).Text;
                }
                else if (mformName == cbnEnteghal.frmName.Hesabha)
                {
                    ((System.Windows.Forms.Label)lblTitle).Text = "پرداخت دستی حساب‌ها شماره  " + ((TextBox)txtNo).Text;
                }
                else
                {
                    ((System.Windows.Forms.Label)lblTitle).Text = "تعدیل حساب‌ها بر اساس ارز شماره  " + ((TextBox)txtNo).Text;
                }
            }
            catch (SqlException ex)
            {
                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError((Exception)ex);
                var se = ex;
                switch (Conversions.ToInteger(se.Number))
                {
                    // 2627 is SQL Server's unique-key violation, here a document number that is
                    // already stored. Focus moves to txtSanad.
                    case 2627:
                        {
                            Class_Library.MessageBox.ShowMessage("شماره سند وارد شده قبلا در سیستم ثبت شده", Class_Library.MessageBox.MessageDlgType.Error);
                            txtSanad.Focus();
                            trans.Rollback();
                            break;
                        }

                    // 50000 is the number SQL Server gives a RAISERROR with a message text, so
                    // that text is shown as is and focus goes to the item grid.
                    case 50000:
                        {
                            Class_Library.MessageBox.ShowMessage(se.Message, Class_Library.MessageBox.MessageDlgType.Error);
                            grdNghdBnk.Focus();
                            trans.Rollback();
                            break;
                        }

                    default:
                        {
                            // Any other SQL error is shown with its number and message.
                            Interaction.MsgBox(Conversions.ToString(se.Number) + ": " + se.Message, MsgBoxStyle.OkOnly);
                            break;
                        }
                }

                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }
            finally
            {
                trans.Dispose();
            }
        }

        /// <summary>
        /// Returns false at the first problem found, after showing a message and focusing the field
        /// or cell at fault. True means the date and every item row passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        private bool CheckInformation()
        {
            // The leave and row-change handlers are called directly so that they process the field
            // being edited before the checks below read the data.
            colMab_txtLeave(null, null);
            txtSharh_Leave(null, null);
            txtMabD_Leave(null, null);
            grdNghdBnk_CurrentRowChange(null);
            // A date that contains "/00/" or "/0//" anywhere is rejected, for example
            // "1402/00/10".
            if (Strings.InStr(txtDate.Text, "/00/", Microsoft.VisualBasic.CompareMethod.Binary) > 0 | Strings.InStr(txtDate.Text, "/0//", Microsoft.VisualBasic.CompareMethod.Binary) > 0)
            {
                Class_Library.MessageBox.ShowMessage("تاریخ درست وارد فرمایید.", Class_Library.MessageBox.MessageDlgType.Error);
                txtDate.Focus();
                return false;
            }

            // The range check compares strings, so it orders dates correctly only when the text,
            // DateF and DateE share one zero-padded layout. For example, "1402/05/01" falls
            // between "1402/01/01" and "1402/12/29".
            if (StringType.StrCmp(txtDate.Text, clsGeneralModule.sysLogin.DateE, false) > 0 | StringType.StrCmp(txtDate.Text, clsGeneralModule.sysLogin.DateF, false) < 0)
            {
                Class_Library.MessageBox.ShowMessage("تاریخ وارد شده خارج از سال مالی شما می باشد.", Class_Library.MessageBox.MessageDlgType.Error);
                txtDate.Focus();
                return false;
            }

            // With two or more rows, a last row whose column 1 is empty and whose column 3 is "0"
            // is dropped as the grid's blank entry row. A single row is never dropped here.
            int r = dtNghdBnk.Rows.Count - 1;
            if (r > 0)
            {
                if (Operators.ConditionalCompareObjectEqual(grdNghdBnk[r, 1], "", false) && Operators.ConditionalCompareObjectEqual(grdNghdBnk[r, 3], "0", false))
                {
                    dtNghdBnk.Rows[r].Delete();
                }
            }

            // The loop bound is read after the possible deletion above.
            int loopTo = dtNghdBnk.Rows.Count - 1;
            r = 0;
            for (r = 0; r <= loopTo; r++)
            {
                // For each row the checks run in this order, and only the first problem is
                // reported: value, CK_NAME, cheque number, CK_TYPE, then a zero CBI_BED.
                if (dtNghdBnk.Rows[r]["CBI_VALUE"] == System.DBNull.Value)
                {
                    Class_Library.MessageBox.ShowMessage("سطر صفر توسط سیستم رد شده لطفا دوباره سطر را وارد نمایید", Class_Library.MessageBox.MessageDlgType.Error);
                    grdNghdBnk.FocusCell(r, 1);
                    return false;
                }
                else if (Operators.ConditionalCompareObjectEqual(dtNghdBnk.Rows[r]["CBI_VALUE"], "", false))
                {
                    Class_Library.MessageBox.ShowMessage("سطر صفر توسط سیستم رد شده لطفا دوباره سطر را وارد نمایید", Class_Library.MessageBox.MessageDlgType.Error);
                    grdNghdBnk.FocusCell(r, 1);
                    return false;
                }
                else if (Operators.ConditionalCompareObjectEqual(Interaction.IIf(dtNghdBnk.Rows[r]["CK_NAME"] == System.DBNull.Value, "", dtNghdBnk.Rows[r]["CK_NAME"]), "", false))
                {
                    Class_Library.MessageBox.ShowMessage("حسابي كه براي مبلغ وارد شده مشخص كرده ايد فاقد عنوان حسابداري است ", Class_Library.MessageBox.MessageDlgType.Error);
                    grdNghdBnk.FocusCell(r, 1);
                    return false;
                }
                else if (dtNghdBnk.Rows[r]["CBI_SHCHEQUE"] == System.DBNull.Value)
                {
                    Class_Library.MessageBox.ShowMessage("سطر صفر توسط سیستم رد شده لطفا دوباره سطر را وارد نمایید", Class_Library.MessageBox.MessageDlgType.Error);
                    grdNghdBnk.FocusCell(r, 4);
                    return false;
                }
                else if (Operators.ConditionalCompareObjectEqual(dtNghdBnk.Rows[r]["CBI_SHCHEQUE"], "", false))
                {
                    Class_Library.MessageBox.ShowMessage("سطر صفر توسط سیستم رد شده لطفا دوباره سطر را وارد نمایید", Class_Library.MessageBox.MessageDlgType.Error);
                    grdNghdBnk.FocusCell(r, 4);
                    return false;
                }
                else if (Operators.ConditionalCompareObjectEqual(Interaction.IIf(dtNghdBnk.Rows[r]["CK_TYPE"] == System.DBNull.Value, "", dtNghdBnk.Rows[r]["CK_TYPE"]), "", false))
                {
                    Class_Library.MessageBox.ShowMessage("حسابي كه براي مبلغ وارد شده مشخص كرده ايد فاقد عنوان حسابداري است ", Class_Library.MessageBox.MessageDlgType.Error);
                    grdNghdBnk.FocusCell(r, 4);
                    return false;
                }
                else if (Conversions.ToLong(dtNghdBnk.Rows[r]["CBI_BED"]) == (long)0)
                {
                    Class_Library.MessageBox.ShowMessage("در سندی که می خواهید حسابداری گردد،یکی از اقلام دارای مبلغ صفر می باشد", Class_Library.MessageBox.MessageDlgType.Error);
                    grdNghdBnk.FocusCell(r, 3);
                    return false;
                }
            }

            return true;
        }

        /// <summary>
        /// Offers to save when the editable grid has content in its first row. A cancelled, invalid
        /// or failed save keeps the form open. Otherwise the edit or number hold is released
        /// through the same helpers btnSave_Click uses.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        private void cbnEnteghal_Closing(object sender, CancelEventArgs e)
        {
            // The prompt appears only when the grid is editable and row 0, column 1 holds text.
            if (grdNghdBnk.ReadOnly == false && StringType.StrCmp(grdNghdBnk[0, 1].ToString(), "", false) != 0)
            {
                switch (Class_Library.MessageBox.ShowMessage("تغییرات صورت گرفته در صورت خروج ذخیره گردد؟", Class_Library.MessageBox.MessageDlgType.YesNoCancel))
                {
                    case System.Windows.Forms.DialogResult.Yes:
                        {
                            // Validation runs here first so an invalid form stays open without
                            // starting a save. btnSave_Click then validates a second time.
                            if (CheckInformation() == false)
                            {
                                e.Cancel = true;
                            }
                            else
                            {
                                btnSave_Click(null, null);
                                // btnSave_Click returns nothing, so lastSaveSucceeded is how a
                                // failed save keeps the form open.
                                if (lastSaveSucceeded == false)
                                {
                                    e.Cancel = true;
                                    return;
                                }
                            }

                            break;
                        }

                    // No closes the form without saving.
                    case System.Windows.Forms.DialogResult.No:
                        {
                            break;
                        }

                    case System.Windows.Forms.DialogResult.Cancel:
                        {
                            e.Cancel = true;
                            return;
                        }
                }
            }

            // An existing document still being edited calls ExitFromEditPayment. A new one
            // releases its number with the key btnSave_Click uses. A read-only grid calls neither.
            if ((P_No != -1 & grdNghdBnk.ReadOnly == false))
            {
                ExitFromEditPayment();
            }
            else if ((P_No == -1 & grdNghdBnk.ReadOnly == false))
            {
                clsGeneralModule.ExitFromReserv("NGH" + Class_Library.Functions.SetCode(Conversions.ToString(kind), 2), Conversions.ToString(txtNo.Tag));
            }
        }
    }
}
