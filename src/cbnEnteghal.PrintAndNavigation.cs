/*
 * Handles record navigation, report printing and some helpers for the cbnEnteghal form, all
 * working against the Namayandegi table of the year database, filtered by the form's kind.
 * Navigation handlers (previous, next, typed number) release any unsaved edit or reservation, set
 * P_No and reload the form through CopyPayment before resetting the buttons. Printing goes in
 * order: btnPrint_Click registers a loading report in indxRpt, then OpenReport fills and shows the
 * Crystal report and clears indxRpt. The SQL helpers return command text for callers to run; they
 * execute nothing themselves.
 */
using System;
using System.Collections;
using System.Data;
using System.Data.SqlClient;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Class_Library;
using Component_Library;
using CrystalDecisions.CrystalReports.Engine;
using نقد_و_بانک;
using MessageBox = Class_Library.MessageBox;

namespace الماس
{
    public partial class cbnEnteghal : clsForm
    {
        [MethodImpl(MethodImplOptions.NoInlining)]
        private string InsertInto(int s_sanad, int radif, string acc, string shrh, string mabBed, string mabBes, string ArzBed, string ArzBes, string ArzType)
        {
            return Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject("INSERT INTO [#TMP] Values(" + Conversions.ToString(s_sanad) + "," + Conversions.ToString(radif) + "," + acc + "," + Strings.Chr(39) + SqlText(shrh) + Strings.Chr(39) + "," + Functions.Money2Float(mabBed) + "," + Functions.Money2Float(mabBes) + "," + Conversions.ToString(P_No) + "," + Conversions.ToString(kind) + "," + ArzBed + "," + ArzBes + ",", Interaction.IIf(Operators.CompareString(ArzType, "", false) == 0, 0, "'" + SqlText(ArzType) + "'")), ")"));
        }

        /// <summary>
        /// Escapes text for a single-quoted SQL literal by doubling each apostrophe, so O'Neil
        /// becomes O''Neil. Null becomes an empty string, so the literal is '' rather than a
        /// failure.
        /// </summary>
        private static string SqlText(string value)
        {
            return value == null ? "" : value.Replace("'", "''");
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        private string UpdateCheckSanads(string s_sanad)
        {
            DataRow current;
            string text = "";
            IEnumerator enumerator = default(IEnumerator);
            try
            {
                enumerator = dtNghdBnk.Rows.GetEnumerator();
                while (enumerator.MoveNext())
                {
                    current = (DataRow)enumerator.Current;
                    // Rows with an empty Payment_Spec are skipped. Rows "12", "" and "15" build
                    // "12,15,", and the trailing comma is cut below to give IN (12,15).
                    if (Operators.CompareString(current["Payment_Spec"].ToString(), "", false) != 0)
                    {
                        text = text + current["Payment_Spec"].ToString() + ",";
                    }
                }
            }
            finally
            {
                if (enumerator is IDisposable)
                {
                    (enumerator as IDisposable).Dispose();
                }
            }
            if (Operators.CompareString(text, "", false) == 0)
            {
                return "";
            }
            return "Update Sanad SET Spec = 'انتقالی به سند شماره " + s_sanad + " صندوق - بانک' Where selected_kind = 14 and pay_No IN (" + text.Substring(0, text.Length - 1) + ")";
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        private void grdNghdBnk_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.Control & e.KeyCode == Keys.Delete & btnRowDel.Visible)
            {
                btnRowDel_Click(null, null);
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        private void btnPreview_Click(object sender, EventArgs e)
        {
            // With both the typed number and the saved Tag empty there is no position to move
            // from.
            if (Conversions.ToBoolean(Operators.AndObject(Operators.CompareString(txtNo.Text, "", false) == 0, Operators.CompareObjectEqual(txtNo.Tag, "", false))))
            {
                return;
            }
            if (Operators.CompareString(txtNo.Text, "", false) == 0)
            {
                // An empty box falls back to the number kept in Tag, so navigation starts from the
                // last loaded record.
                txtNo.Text = Conversions.ToString(txtNo.Tag);
            }
            SqlCommand sqlCommand = new SqlCommand("Select Max(Nm_No) from Namayandegi Where Nm_Kind = " + Conversions.ToString(kind) + "  and Nm_No < @No", clsGeneralModule.DBYear);
            sqlCommand.Parameters.AddWithValue("@No", txtNo.Text);
            SqlDataReader sqlDataReader = sqlCommand.ExecuteReader();
            try
            {
                sqlDataReader.Read();
                // With no earlier record, Max returns NULL, the conversion throws, and the catch
                // only closes the reader, so the form stays on the current record.
                int num = Conversions.ToInteger(sqlDataReader[0]);
                sqlDataReader.Close();
                // An existing record open in an editable grid has its edit ended. An unsaved new
                // record (P_No -1) instead has its reserved number released under the key "P-"
                // plus the two-digit kind code.
                if (P_No != -1 & !grdNghdBnk.ReadOnly)
                {
                    ExitFromEditPayment();
                }
                else if (P_No == -1 & !grdNghdBnk.ReadOnly)
                {
                    clsGeneralModule.ExitFromReserv("P-" + Functions.SetCode(Conversions.ToString(kind), 2), Conversions.ToString(txtNo.Tag));
                }
                P_No = num;
                inEdit = false;
                CopyPayment(P_No);
                // inEdit was just set to false, so the expression evaluates to 0, which is
                // FormStatus.Show.
                EnableBtn((FormStatus)(-(inEdit ? 1 : 0)));
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception ex2 = ex;
                sqlDataReader.Close();
                ProjectData.ClearProjectError();
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        private void btnNext_Click(object sender, EventArgs e)
        {
            if (Conversions.ToBoolean(Operators.AndObject(Operators.CompareString(txtNo.Text, "", false) == 0, Operators.CompareObjectEqual(txtNo.Tag, "", false))))
            {
                return;
            }
            if (Operators.CompareString(txtNo.Text, "", false) == 0)
            {
                txtNo.Text = Conversions.ToString(txtNo.Tag);
            }
            SqlCommand sqlCommand = new SqlCommand("Select Min(Nm_No) from Namayandegi Where Nm_Kind = " + Conversions.ToString(kind) + " and Nm_No > @No", clsGeneralModule.DBYear);
            sqlCommand.Parameters.AddWithValue("@No", txtNo.Text);
            SqlDataReader sqlDataReader = sqlCommand.ExecuteReader();
            try
            {
                sqlDataReader.Read();
                int num = Conversions.ToInteger(sqlDataReader[0]);
                sqlDataReader.Close();
                if (P_No != -1 & !grdNghdBnk.ReadOnly)
                {
                    ExitFromEditPayment();
                }
                else if (P_No == -1 & !grdNghdBnk.ReadOnly)
                {
                    clsGeneralModule.ExitFromReserv("P-" + Functions.SetCode(Conversions.ToString(kind), 2), Conversions.ToString(txtNo.Tag));
                }
                P_No = num;
                inEdit = false;
                CopyPayment(P_No);
                EnableBtn((FormStatus)(-(inEdit ? 1 : 0)));
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception ex2 = ex;
                sqlDataReader.Close();
                ProjectData.ClearProjectError();
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        private void btnNew_Click(object sender, EventArgs e)
        {
            // The guard means callers other than a real click, such as a shortcut, cannot start a
            // record while the button is hidden or disabled.
            if (!(btnNew.Enabled & btnNew.Visible))
            {
                return;
            }
            if (!clsGeneralModule.sysAccess.U_ADD)
            {
                MessageBox.ShowMessage("شما به قسمت مورد نظر دسترسی ندارید.", MessageBox.MessageDlgType.Error);
            }
            else
            {
                NewSanad();
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        private void txtNo_Leave(object sender, EventArgs e)
        {
            // ExistPayment runs only when the number changed and P_No is -1 or more, because &&
            // short-circuits.
            if (Conversions.ToBoolean(Operators.AndObject(Operators.CompareObjectNotEqual(txtNo.Text, txtNo.Tag, false), P_No >= -1)) && ExistPayment(txtNo.Text))
            {
                ExitFromEditPayment();
                clsGeneralModule.ExitFromReserv("P-" + Functions.SetCode(Conversions.ToString(kind), 2), Conversions.ToString(txtNo.Tag));
                inEdit = false;
                P_No = Conversions.ToInteger(txtNo.Text);
                CopyPayment(P_No);
                EnableBtn(FormStatus.Show);
            }
            else if (Conversions.ToBoolean(Operators.AndObject(Operators.CompareObjectNotEqual(txtNo.Text, txtNo.Tag, false), P_No == -1)))
            {
                clsGeneralModule.ExitFromReserv("P-" + Functions.SetCode(Conversions.ToString(kind), 2), Conversions.ToString(txtNo.Tag));
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public bool ExistPayment(string no)
        {
            SqlDataReader sqlDataReader = default(SqlDataReader);
            if (Operators.CompareString(no, "", false) == 0)
            {
                return false;
            }
            SqlCommand sqlCommand = new SqlCommand("Select Nck_No from Namayandegi Where Nm_No = @No and Nm_Kind = " + Conversions.ToString(kind), clsGeneralModule.DBYear);
            sqlCommand.Parameters.AddWithValue("@No", no);
            try
            {
                sqlDataReader = sqlCommand.ExecuteReader();
                sqlDataReader.Read();
                if (Conversions.ToBoolean(sqlDataReader[0]))
                {
                    return true;
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception ex2 = ex;
                ProjectData.ClearProjectError();
            }
            finally
            {
                sqlDataReader.Close();
            }
            return false;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        private void lblTitle_TextChanged(object sender, EventArgs e)
        {
            // Keeps the window caption equal to the title label.
            base.Text = lblTitle.Text;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public override void btnPrint_Click()
        {
            // indxRpt stays non-null while a report is loading, so a second press during loading
            // does nothing.
            if (!btnPrintEnabled | indxRpt != null)
            {
                return;
            }
            if (!clsGeneralModule.sysAccess.U_List)
            {
                MessageBox.ShowMessage("شما به قسمت گزارشات این برنامه دسترسی ندارید.", MessageBox.MessageDlgType.Error);
                return;
            }
            // The caption depends on mformName: Ashkhas and PCheckM each have their own, and every
            // other value (Hesabha, Recycle) uses the third.
            indxRpt = clsGeneralModule.frmMain.StartLoadReport(Conversions.ToString(Interaction.IIf(mformName == frmName.Ashkhas, "گزارش خاص انتقال", RuntimeHelpers.GetObjectValue(Interaction.IIf(mformName == frmName.PCheckM, "گزارش خاص انتقال - جاری به مدت", "گزارش خاص انتقال - حواله به حواله در حساب")))));
            OpenReport();
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public void OpenReport()
        {
            DataSet dataSet;
            sysViewReport sysViewReport;
            CrystalDecisions.Shared.ParameterDiscreteValue parameterDiscreteValue;
            CrystalDecisions.Shared.ParameterValues parameterValues;
            rptCbnEnteghal rptCbnEnteghal;
            SqlDataAdapter sqlDataAdapter;
            try
            {
                dataSet = new DataSet();
                rptCbnEnteghal = new rptCbnEnteghal();
                parameterValues = new CrystalDecisions.Shared.ParameterValues();
                parameterDiscreteValue = new CrystalDecisions.Shared.ParameterDiscreteValue();
                // P_No and kind are integers, so they are concatenated straight into the query.
                sqlDataAdapter = new SqlDataAdapter("Select NM_Date,NM_Bank,Shb_Name,Shb_Code,NM_CNo,NM_CDate,Nm_Tdy,Nm_Type,Acc_Code,Acc_Spec,Nm_MabK,Nm_Mab,Nm_Spec From Namayandegi Where Nm_No =" + Conversions.ToString(P_No) + " and Nm_Kind = " + Conversions.ToString(kind), clsGeneralModule.DBYear);
                sqlDataAdapter.Fill(dataSet);
                ((ReportDocument)rptCbnEnteghal).Database.Tables[0].SetDataSource(dataSet.Tables[0]);
                // One ParameterDiscreteValue and one ParameterValues are reused for every
                // parameter. Each block clears the collection before adding the value, so a
                // parameter never receives the previous value as well.
                parameterDiscreteValue.Value = P_No;
                parameterValues.Add(parameterDiscreteValue);
                ((ReportDocument)rptCbnEnteghal).DataDefinition.ParameterFields["Nm_No"].ApplyCurrentValues(parameterValues);
                parameterDiscreteValue.Value = txtDate.Text;
                parameterValues.Clear();
                parameterValues.Add(parameterDiscreteValue);
                ((ReportDocument)rptCbnEnteghal).DataDefinition.ParameterFields["NM_Date"].ApplyCurrentValues(parameterValues);
                parameterDiscreteValue.Value = clsGeneralModule.KindVahed.K_Float;
                parameterValues.Clear();
                parameterValues.Add(parameterDiscreteValue);
                ((ReportDocument)rptCbnEnteghal).DataDefinition.ParameterFields["P_Vahed"].ApplyCurrentValues(parameterValues);
                parameterDiscreteValue.Value = txtMarkaz.Text;
                parameterValues.Clear();
                parameterValues.Add(parameterDiscreteValue);
                ((ReportDocument)rptCbnEnteghal).DataDefinition.ParameterFields["Markaz_Name"].ApplyCurrentValues(parameterValues);
                // The R_Caption chosen for Ashkhas differs from the window caption used in
                // btnPrint_Click; the other two cases match it.
                parameterDiscreteValue.Value = RuntimeHelpers.GetObjectValue(Interaction.IIf(mformName == frmName.Ashkhas, "لیست حواله  های تعیین شبانی", RuntimeHelpers.GetObjectValue(Interaction.IIf(mformName == frmName.PCheckM, "گزارش خاص انتقال - جاری به مدت", "گزارش خاص انتقال - حواله به حواله در حساب"))));
                parameterValues.Clear();
                parameterValues.Add(parameterDiscreteValue);
                ((ReportDocument)rptCbnEnteghal).DataDefinition.ParameterFields["R_Caption"].ApplyCurrentValues(parameterValues);
                parameterDiscreteValue.Value = colCodeName1.HeaderText;
                parameterValues.Clear();
                parameterValues.Add(parameterDiscreteValue);
                ((ReportDocument)rptCbnEnteghal).DataDefinition.ParameterFields["Col1"].ApplyCurrentValues(parameterValues);
                parameterDiscreteValue.Value = colCodeName2.HeaderText;
                parameterValues.Clear();
                parameterValues.Add(parameterDiscreteValue);
                ((ReportDocument)rptCbnEnteghal).DataDefinition.ParameterFields["Col2"].ApplyCurrentValues(parameterValues);
                // parameterDiscreteValue2 is the same object as parameterDiscreteValue, so setting
                // its Value feeds the PrintDate parameter below.
                CrystalDecisions.Shared.ParameterDiscreteValue parameterDiscreteValue2 = parameterDiscreteValue;
                bool project = Conversions.ToBoolean(clsGeneralModule.Prn_Msg.rowStr["prn_NikName"]);
                string text = clsGeneralModule.GetDate();
                // If prn_NikName is set, today's date from GetDate passed through ShToMi starts
                // the text. The print date-time suffix is added when either prn_Date or
                // prn_NikName is true. With both false, PrintDate is "".
                parameterDiscreteValue2.Value = Operators.ConcatenateObject(RuntimeHelpers.GetObjectValue(Interaction.IIf(project, Class_Library.clsDate.ShToMi(ref text), "")), Interaction.IIf(Conversions.ToBoolean(Operators.OrObject(clsGeneralModule.Prn_Msg.rowStr["prn_Date"], clsGeneralModule.Prn_Msg.rowStr["prn_NikName"])), "   تاریخ چاپ  " + clsGeneralModule.DateTime(), ""));
                parameterValues.Clear();
                parameterValues.Add(parameterDiscreteValue);
                ((ReportDocument)rptCbnEnteghal).DataDefinition.ParameterFields["PrintDate"].ApplyCurrentValues(parameterValues);
                parameterDiscreteValue.Value = RuntimeHelpers.GetObjectValue(Interaction.IIf(Conversions.ToBoolean(clsGeneralModule.Prn_Msg.rowCbn["prn_Name"]), RuntimeHelpers.GetObjectValue(clsGeneralModule.sysLogin.CompanyName), ""));
                parameterValues.Clear();
                parameterValues.Add(parameterDiscreteValue);
                ((ReportDocument)rptCbnEnteghal).DataDefinition.ParameterFields["PrintName"].ApplyCurrentValues(parameterValues);
                if (Conversions.ToBoolean(clsGeneralModule.Prn_Msg.rowCbn["prn_Sanad"]))
                {
                    parameterDiscreteValue.Value = RuntimeHelpers.GetObjectValue(clsGeneralModule.Prn_Msg.rowCbn["prn_SanadName"]);
                }
                else
                {
                    parameterDiscreteValue.Value = "";
                }
                parameterValues.Clear();
                parameterValues.Add(parameterDiscreteValue);
                ((ReportDocument)rptCbnEnteghal).DataDefinition.ParameterFields["PrintSanad"].ApplyCurrentValues(parameterValues);
                if (Conversions.ToBoolean(clsGeneralModule.Prn_Msg.rowCbn["prn_Rator"]))
                {
                    parameterDiscreteValue.Value = RuntimeHelpers.GetObjectValue(clsGeneralModule.Prn_Msg.rowCbn["prn_RatorName"]);
                }
                else
                {
                    parameterDiscreteValue.Value = "";
                }
                parameterValues.Clear();
                parameterValues.Add(parameterDiscreteValue);
                ((ReportDocument)rptCbnEnteghal).DataDefinition.ParameterFields["PrintRator"].ApplyCurrentValues(parameterValues);
                sysViewReport = new sysViewReport("");
                sysViewReport.CrView.ReportSource = rptCbnEnteghal;
                sysViewReport.Text = Conversions.ToString(Interaction.IIf(mformName == frmName.Ashkhas, "گزارش خاص انتقال", RuntimeHelpers.GetObjectValue(Interaction.IIf(mformName == frmName.PCheckM, "گزارش خاص انتقال - جاری به مدت", "گزارش خاص انتقال - حواله به حواله در حساب"))));
                // The loading entry is closed before ShowDialog, because the modal viewer blocks
                // until the user closes it.
                clsGeneralModule.frmMain.EndLoadReport(indxRpt);
                indxRpt = null;
                sysViewReport.ShowDialog();
                sysViewReport.Dispose();
                sysViewReport = null;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception ex2 = ex;
                clsGeneralModule.frmMain.EndLoadReport(indxRpt);
                indxRpt = null;
                Interaction.MsgBox(ex2.Message, MsgBoxStyle.Critical, "VList");
                ProjectData.ClearProjectError();
            }
            // Runs after both the success and the error path.
            newThread = null;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        private void cmbKindC_Leave(object sender, EventArgs e)
        {
            // Writes the combo's index into Nck_Type of the data row at the grid's current index.
            // This assumes grid rows and dtNghdBnk rows are in the same order.
            dtNghdBnk.Rows[grdNghdBnk.CurrentRowIndex]["Nck_Type"] = cmbKindC.SelectedIndex;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        private void Timer2_Tick(object sender, EventArgs e)
        {
            Timer2.Interval = 700;
            if (timer_color)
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

        [MethodImpl(MethodImplOptions.NoInlining)]
        private void grpTitle_Enter(object sender, EventArgs e)
        {
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        private void grdNghdBnk_Navigate(object sender, NavigateEventArgs ne)
        {
        }


        /// <summary>
        /// Chooses among the report captions in btnPrint_Click and OpenReport. Only Ashkhas and
        /// PCheckM have their own text.
        /// </summary>
        public enum frmName
        {
            Ashkhas,
            Hesabha,
            PCheckM,
            Recycle
        }

        /// <summary>
        /// Passed to EnableBtn. Show is 0, the value the navigation handlers produce after clearing
        /// inEdit.
        /// </summary>
        private enum FormStatus
        {
            Show,
            New,
            Edit
        }
    }
}
