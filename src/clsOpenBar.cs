/*
 * Opens bar module windows and forwards main-window toolbar actions to the active MDI child. The
 * single input/output window follows the same create-or-activate pattern as the accounting module.
 * Its property setter moves the MdiChild_Closing subscription between forms, and the handler
 * disposes the form and clears its slot on close. The report windows are modal and are disposed
 * after they close. The toolbar helpers cast sysMain.ActiveMdiChild to a shared form base type and
 * call its button methods. Every helper except BarMdiChildActivate_Click swallows any exception,
 * so a missing or unrelated active child makes the click do nothing.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;
using Fentedor_Bar;
using Class_Library;

namespace الماس
{
    [StandardModule]
    internal sealed class clsOpenBar
    {
        private static barInputOutput _frmInputOutput;

        public static barInputOutput frmInputOutput
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return _frmInputOutput;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // Swaps the Closing subscription from the old form to the new one under the type
                // lock taken by Synchronized; delegate equality lets the freshly built handler
                // remove the earlier one.
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_frmInputOutput != null)
                {
                    _frmInputOutput.Closing -= handler;
                }
                _frmInputOutput = value;
                if (_frmInputOutput != null)
                {
                    _frmInputOutput.Closing += handler;
                }
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void OpenForms(string NameOfForm)
        {
            string key = NameOfForm;
            // Binary, case-sensitive name match. Only the first branch keeps a persistent window;
            // the other three open modal dialogs.
            if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x17b4), false) == 0)
            {
                if (frmInputOutput == null)
                {
                    // The form is created in its New mode, attached to the main form before Show,
                    // and stored through the property so its Closing event is hooked.
                    frmInputOutput = new barInputOutput(barInputOutput.Type.New);
                    frmInputOutput.MdiParent = clsGeneralModule.frmMain;
                    frmInputOutput.Show();
                }
                else
                {
                    frmInputOutput.Activate();
                }
            }
            else if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x17d4), false) == 0)
            {
                barRptSafi safi = new barRptSafi();
                safi.ShowDialog();
                safi.Dispose();
            }
            else if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x17ec), false) == 0)
            {
                // The same report class serves both directions; the frmName value passed here
                // picks the input report, and the next branch passes rptOutput.
                barRptIO gio = new barRptIO(barRptIO.frmName.rptInput);
                gio.ShowDialog();
                gio.Dispose();
            }
            else if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x1806), false) == 0)
            {
                barRptIO gio2 = new barRptIO(barRptIO.frmName.rptOutput);
                gio2.ShowDialog();
                gio2.Dispose();
            }
            else
            {
                // Uses the same unknown-name message index as the accounting module.
                Class_Library.MessageBox.ShowMessage(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x175c), Class_Library.MessageBox.MessageDlgType.Information);
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void MdiChild_Closing(object sender, CancelEventArgs e)
        {
            // Reference comparison; when the slot is already null, a non-null sender never
            // matches, so a stale form cannot clear a newer slot.
            if (!e.Cancel && (sender == (object)frmInputOutput))
            {
                frmInputOutput.Dispose();
                frmInputOutput = null;
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void SetFontBar(Font value)
        {
            // Copies My.MySettings.Default.xFont into Fentedor_Bar.GeneralModule.SetFont. Any
            // exception is recorded in the Visual Basic Err state and cleared at once, so it is
            // discarded.
            try
            {
                Fentedor_Bar.GeneralModule.SetFont = My.MySettings.Default.xFont;
            }
            catch (Exception exception1)
            {
                Exception exception = exception1;
                ProjectData.SetProjectError(exception);
                ProjectData.ClearProjectError();
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void BarRefresh_Click()
        {
            // A null active child raises NullReferenceException and a child of another type raises
            // InvalidCastException; both are caught and dropped, so the click does nothing.
            try
            {
                ((Fentedor_Bar.clsForm)My.MyProject.Forms.sysMain.ActiveMdiChild).btnRefresh_Click();
            }
            catch (Exception exception1)
            {
                Exception exception = exception1;
                ProjectData.SetProjectError(exception);
                ProjectData.ClearProjectError();
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void BarPrint_Click()
        {
            try
            {
                // Print and Help cast the active child to the حقوق_و_دستمزد.clsForm base, while
                // Refresh casts to Fentedor_Bar.clsForm; a child must derive from the matching
                // type for the click to have any effect.
                حقوق_و_دستمزد.clsForm form = (حقوق_و_دستمزد.clsForm)My.MyProject.Forms.sysMain.ActiveMdiChild;
                form.btnPrint_Click();
            }
            catch (Exception exception1)
            {
                Exception exception = exception1;
                ProjectData.SetProjectError(exception);
                ProjectData.ClearProjectError();
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void BarHelp_Click()
        {
            try
            {
                حقوق_و_دستمزد.clsForm form = (حقوق_و_دستمزد.clsForm)My.MyProject.Forms.sysMain.ActiveMdiChild;
                form.btnHelp_Click();
            }
            catch (Exception exception1)
            {
                Exception exception = exception1;
                ProjectData.SetProjectError(exception);
                ProjectData.ClearProjectError();
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void BarMdiChildActivate_Click()
        {
            // No try block here, so a null or differently typed active child throws to the caller.
            // Both print buttons take their Enabled state from btnPrintEnabled, but their Visible
            // states come from separate properties. Refresh has only its Enabled state copied.
            حقوق_و_دستمزد.clsForm activeMdiChild = (حقوق_و_دستمزد.clsForm)My.MyProject.Forms.sysMain.ActiveMdiChild;
            My.MyProject.Forms.sysMain.btnPrint.Enabled = activeMdiChild.btnPrintEnabled;
            My.MyProject.Forms.sysMain.btnPrint.Visible = activeMdiChild.btnPrintVisible;
            My.MyProject.Forms.sysMain.btnPrint2.Enabled = activeMdiChild.btnPrintEnabled;
            My.MyProject.Forms.sysMain.btnPrint2.Visible = activeMdiChild.btnPrint2Visible;
            My.MyProject.Forms.sysMain.btnRefresh.Enabled = activeMdiChild.btnRefreshEnabled;
        }
    }
}
