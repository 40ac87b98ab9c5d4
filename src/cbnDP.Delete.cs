/*
 * Deletes the payment document shown on the form inside one transaction on the fiscal-year
 * connection, then removes its bank-sourced cheque rows from nghdbnk. On the Pardakht form it also
 * collects cheques whose chq_bnkst is 0 or 3 and lists them after the commit. IsArz scans the same
 * dtNghdBnk table for any row carrying a Code other than "1".
 */
using System.Data.SqlClient;
using System.Windows.Forms;
using System;
using Component_Library;
using الماس;

namespace الماس {
    public partial class cbnDP:clsForm {

        private void btnDelete_Click(object sender, System.EventArgs e)
        {
            if (clsGeneralModule.IsClosedYear())
                return;
            // Stops here unless the button is both enabled and visible, so a call that does not
            // come from a usable button does nothing.
            if (!(btnDelete.Enabled & btnDelete.Visible))
                return;
            if (!clsGeneralModule.sysAccess.U_Del)
            {
                Class_Library.MessageBox.ShowMessage(PcPos_WinFormV.Resource.Resources.Access_Denied, Class_Library.MessageBox.MessageDlgType.Error);
                return;
            }
            if (!clsGeneralModule.sysLogin.IsAdministrator && clsGeneralModule.IsClosedYear())
                return;

            if (Class_Library.MessageBox.ShowMessage(clsMessages.Question_DelPayment(P_No.ToString()), Class_Library.MessageBox.MessageDlgType.Warning) == DialogResult.OK)
            {
                SqlCommand cmd = new SqlCommand("", clsGeneralModule.DBYear);
                string cheque_nums = "";

                // Both commands are enlisted in the same transaction because SqlClient rejects a
                // command on a connection that has a pending transaction unless that command is
                // given the transaction.
                SqlTransaction trans = clsGeneralModule.DBYear.BeginTransaction();
                cmdDelPayment.Transaction = trans;
                cmd.Transaction = trans;

                try
                {
                    cmdDelPayment.Parameters["@No"].Value = txtNo.Text;
                    cmdDelPayment.Parameters["@kind"].Value = kind;
                    cmdDelPayment.Parameters["@user"].Value = clsGeneralModule.sysLogin.UserID;
                    cmdDelPayment.ExecuteNonQuery();
                    //حذف چک از دریافتنی های بانک
                    foreach (System.Data.DataRow dr in dtNghdBnk.Rows)
                    {
                        // Only on the Pardakht form, and only for rows with status 0 or 3, the id
                        // is appended as a quoted, comma-terminated item; for example, ids 12 and
                        // 15 build "'12','15',".
                        if ((mformName == frmName.Pardakht) && (dr["nghdId"].ToString() != ""))
                        {
                            if (((Convert.ToInt32(dr["chq_bnkst"]) == 0) | (Convert.ToInt32(dr["chq_bnkst"]) == 3)))
                            {
                                cheque_nums += "'" + dr["nghdId"].ToString() + "',";
                            }
                        }

                        // Only rows whose source is "bnk" are deleted from nghdbnk. The parameters
                        // are cleared each time because the one command is reused for every row.
                        if ((dr["nghdId"].ToString() != "") & (dr["source"].ToString() == "bnk"))
                        {
                            try
                            {
                                cmd.CommandText = " delete from nghdbnk where nghdId = @nghdId";
                                cmd.Parameters.Clear();
                                cmd.Parameters.AddWithValue("@nghdId", dr["nghdId"]);
                                cmd.ExecuteNonQuery();
                            }
                            catch (Exception ex)
                            {
                            }
                        }
                    }
                    trans.Commit();

                    // The collected cheque list is shown only after the commit has succeeded.
                    if (cheque_nums != "")
                        Class_Library.MessageBox.ShowMessage("تسویه حساب برای قبوض پر داخت با شماره های " + cheque_nums.Substring(0, cheque_nums.Length - 2) + " چک انجام شده است.", Class_Library.MessageBox.MessageDlgType.Error);

                    NewSanad();
                }
                catch (SqlException ex)
                {
                    // 547 is SQL Server's constraint-conflict error. 50000 is the number RAISERROR
                    // uses for a custom message, so that text is shown as-is. Any other error
                    // shows its number followed by its text.
                    switch (ex.Number)
                    {
                        case 547:
                            Class_Library.MessageBox.ShowMessage(PcPos_WinFormV.Resource.Resources.Semantick_Error, Class_Library.MessageBox.MessageDlgType.Error);
                            break;

                        case 50000:
                            Class_Library.MessageBox.ShowMessage(ex.Message, Class_Library.MessageBox.MessageDlgType.Error);
                            break;

                        default:
                            Class_Library.MessageBox.ShowMessage(ex.Number + ex.Message, Class_Library.MessageBox.MessageDlgType.Error);
                            break;
                    }
                    // Only a SqlException reaches this rollback. The finally block disposes the
                    // transaction on every path.
                    trans.Rollback();
                    return;
                }
                finally
                {
                    trans.Dispose();
                }
            }
        }

        /// <summary>
        /// Returns true at the first row whose Code is not DBNull, not empty and not "1". An empty
        /// table, or one where every code is null, empty or "1", gives false.
        /// </summary>
        private bool IsArz()
        {
            foreach (System.Data.DataRow dr in dtNghdBnk.Rows)
            {
                if (dr["Code"] != System.DBNull.Value)
                {
                    if (dr["Code"].ToString() != "" && dr["Code"].ToString() != "1")
                    {
                        return true;
                    }
                }
            }
            return false;
        }
    }
}
