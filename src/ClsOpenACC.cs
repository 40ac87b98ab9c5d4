/*
 * Routes a form name to one accounting window or dialog. Names are compared against strings
 * returned by PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY for fixed indices. Nine windows are
 * kept as single MDI children of clsGeneralModule.frmMain, each in its own static field. Each
 * field's property setter moves the MdiChild_Closing subscription from the old form to the new
 * one. When a tracked form closes, MdiChild_Closing disposes it and sets its slot back to null
 * through the same property, so the next OpenForms call for that name builds a fresh instance.
 * Every other name opens a modal dialog that is disposed once it closes, and names that match
 * nothing produce an information message.
 */
using System.ComponentModel;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using مالی;
using Class_Library;
namespace الماس
{
	[StandardModule]
	internal sealed class clsOpenACC
	{
        /// <summary>
        /// Backing fields for the nine single-instance windows; null means that window is not open.
        /// Assign them only through their properties, otherwise the Closing handler is not attached
        /// and the slot is never cleared.
        /// </summary>
        private static accParamtr _frmSharh;
        private static accParamtr _frmBank;
        private static accParamtr _frmGrpHsb;
        private static accParamtr _frmArz;
        private static accParamtr _frmMrkz;
        private static accDefineCodes _frmDefineCodes;
        private static accSanadsShow _frmSanadsShow;
        private static accSanadsShow _frmRSanadsShow;
        private static accChecksShow _frmCheck;

        private static accParamtr frmSharh
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return _frmSharh;
            }
            // Synchronized on a static accessor locks on the class's Type, so two setters cannot
            // interleave their unsubscribe, swap and subscribe steps.
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // A new delegate instance is built on each call, yet the removal still matches the
                // one added earlier, because delegate equality compares target and method, not
                // identity.
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_frmSharh != null)
                {
                    // Detaching before the swap means a replaced or discarded form can no longer
                    // reach MdiChild_Closing and clear whatever slot holds the form at that time.
                    _frmSharh.Closing -= handler;
                }
                _frmSharh = value;
                if (_frmSharh != null)
                {
                    _frmSharh.Closing += handler;
                }
            }
        }

        private static accParamtr frmBank
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return _frmBank;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // The method-group conversion creates the same kind of delegate as the explicit
                // constructor used by the other setters, so add and remove still match.
                CancelEventHandler handler = MdiChild_Closing;
                if (_frmBank != null)
                {
                    _frmBank.Closing -= handler;
                }
                _frmBank = value;
                if (_frmBank != null)
                {
                    _frmBank.Closing += handler;
                }
            }
        }

        private static accParamtr frmGrpHsb
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return _frmGrpHsb;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_frmGrpHsb != null)
                {
                    _frmGrpHsb.Closing -= handler;
                }
                _frmGrpHsb = value;
                if (_frmGrpHsb != null)
                {
                    _frmGrpHsb.Closing += handler;
                }
            }
        }

        private static accParamtr frmArz
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return _frmArz;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_frmArz != null)
                {
                    _frmArz.Closing -= handler;
                }
                _frmArz = value;
                if (_frmArz != null)
                {
                    _frmArz.Closing += handler;
                }
            }
        }

        private static accParamtr frmMrkz
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return _frmMrkz;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_frmMrkz != null)
                {
                    _frmMrkz.Closing -= handler;
                }
                _frmMrkz = value;
                if (_frmMrkz != null)
                {
                    _frmMrkz.Closing += handler;
                }
            }
        }

        private static accDefineCodes frmDefineCodes
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return _frmDefineCodes;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_frmDefineCodes != null)
                {
                    _frmDefineCodes.Closing -= handler;
                }
                _frmDefineCodes = value;
                if (_frmDefineCodes != null)
                {
                    _frmDefineCodes.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Public so other code can read or replace the document-list window; assigning through
        /// this property keeps the Closing subscription correct.
        /// </summary>
        public static accSanadsShow frmSanadsShow
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return _frmSanadsShow;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_frmSanadsShow != null)
                {
                    _frmSanadsShow.Closing -= handler;
                }
                _frmSanadsShow = value;
                if (_frmSanadsShow != null)
                {
                    _frmSanadsShow.Closing += handler;
                }
            }
        }

        /// <summary>
        /// A second accSanadsShow slot, so this variant and the one in frmSanadsShow can be open at
        /// the same time without replacing each other.
        /// </summary>
        public static accSanadsShow frmRSanadsShow
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return _frmRSanadsShow;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_frmRSanadsShow != null)
                {
                    _frmRSanadsShow.Closing -= handler;
                }
                _frmRSanadsShow = value;
                if (_frmRSanadsShow != null)
                {
                    _frmRSanadsShow.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Unlike the accParamtr slots, this window takes no constructor argument, so only one
        /// configuration of it ever exists.
        /// </summary>
        private static accChecksShow frmCheck
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return _frmCheck;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_frmCheck != null)
                {
                    _frmCheck.Closing -= handler;
                }
                _frmCheck = value;
                if (_frmCheck != null)
                {
                    _frmCheck.Closing += handler;
                }
            }
        }

		/// <summary>
		/// Called with a form name; the else-if chain stops at the first match. CompareString with
		/// false as the third argument is a binary, case-sensitive comparison that returns 0 on
		/// equality, so a name that differs only in case falls through to the final message.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		public static void OpenForms(string NameOfForm)
		{
            string key = NameOfForm;
            if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x14f0), false) == 0)
            {
                // Modal branch: ShowDialog blocks until the user closes the dialog. A form shown
                // modally is hidden rather than disposed when it closes, so the explicit Dispose
                // releases it.
                accCheckDefine define = new accCheckDefine();
                define.ShowDialog();
                define.Dispose();
            }
            else if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x1510), false) == 0)
            {
                // Single-instance branch: if the slot is empty, the form is created and stored
                // through the property, which hooks Closing. MdiParent is set before Show so the
                // window opens inside the main form. If the form already exists, Activate brings
                // it to the front instead of opening a duplicate.
                if (frmSharh == null)
                {
                    // The five accParamtr slots differ only in the frmName value passed here,
                    // which picks the variant of the same form class.
                    frmSharh = new accParamtr(accParamtr.frmName.Shrh);
                    frmSharh.MdiParent = clsGeneralModule.frmMain;
                    frmSharh.Show();
                }
                else
                {
                    frmSharh.Activate();
                }
            }
            else if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x1524), false) == 0)
            {
                if (frmBank == null)
                {
                    frmBank = new accParamtr(accParamtr.frmName.Bnk);
                    frmBank.MdiParent = clsGeneralModule.frmMain;
                    frmBank.Show();
                }
                else
                {
                    frmBank.Activate();
                }
            }
            else if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x1536), false) == 0)
            {
                if (frmGrpHsb == null)
                {
                    frmGrpHsb = new accParamtr(accParamtr.frmName.GrpHsab);
                    frmGrpHsb.MdiParent = clsGeneralModule.frmMain;
                    frmGrpHsb.Show();
                }
                else
                {
                    frmGrpHsb.Activate();
                }
            }
            else if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x154c), false) == 0)
            {
                if (frmArz == null)
                {
                    frmArz = new accParamtr(accParamtr.frmName.Arz);
                    frmArz.MdiParent = clsGeneralModule.frmMain;
                    frmArz.Show();
                }
                else
                {
                    frmArz.Activate();
                }
            }
            else if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x155c), false) == 0)
            {
                if (frmMrkz == null)
                {
                    frmMrkz = new accParamtr(accParamtr.frmName.Mrkz);
                    frmMrkz.MdiParent = clsGeneralModule.frmMain;
                    frmMrkz.Show();
                }
                else
                {
                    frmMrkz.Activate();
                }
            }
            else if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x1570), false) == 0)
            {
                if (frmDefineCodes == null)
                {
                    // Same create-or-activate pattern; the constructor receives the DefineCode
                    // member of accDefineCodes.frmName.
                    frmDefineCodes = new accDefineCodes(accDefineCodes.frmName.DefineCode);
                    frmDefineCodes.MdiParent = clsGeneralModule.frmMain;
                    frmDefineCodes.Show();
                }
                else
                {
                    frmDefineCodes.Activate();
                }
            }
            else if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x1590), false) == 0)
            {
                if (frmSanadsShow == null)
                {
                    // The main form is passed to the constructor and is also set as MdiParent on
                    // the next line.
                    frmSanadsShow = new accSanadsShow(clsGeneralModule.frmMain);
                    frmSanadsShow.MdiParent = clsGeneralModule.frmMain;
                    frmSanadsShow.Show();
                }
                else
                {
                    frmSanadsShow.Activate();
                }
            }
            else if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x15ae), false) == 0)
            {
                if (frmRSanadsShow == null)
                {
                    // Identical to the frmSanadsShow branch except for the extra true argument.
                    // Because the result goes in a separate slot, a repeat request for this name
                    // activates this instance and never the other.
                    frmRSanadsShow = new accSanadsShow(clsGeneralModule.frmMain, true);
                    frmRSanadsShow.MdiParent = clsGeneralModule.frmMain;
                    frmRSanadsShow.Show();
                }
                else
                {
                    frmRSanadsShow.Activate();
                }
            }
            else if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x15ce), false) == 0)
            {
                if (frmCheck == null)
                {
                    frmCheck = new accChecksShow();
                    frmCheck.MdiParent = clsGeneralModule.frmMain;
                    frmCheck.Show();
                }
                else
                {
                    frmCheck.Activate();
                }
            }
            else if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x15ec), false) == 0)
            {
                dlgAccStatus status = new dlgAccStatus();
                status.ShowDialog();
                status.Dispose();
            }
            else if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x1602), false) == 0)
            {
                dlgAccSabt sabt = new dlgAccSabt();
                sabt.ShowDialog();
                sabt.Dispose();
            }
            else if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x1614), false) == 0)
            {
                // The sort dialog opens only if the user answers OK to the warning; any other
                // result leaves the method without showing it.
                if (Class_Library.MessageBox.ShowMessage(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x1626), Class_Library.MessageBox.MessageDlgType.Warning) == DialogResult.OK)
                {
                    dlgAccSort sort = new dlgAccSort();
                    sort.ShowDialog();
                    sort.Dispose();
                }
            }
            else if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x1700), false) == 0)
            {
                // When clsGeneralModule.IsClosedYear() returns true, the method returns with no
                // dialog and no message.
                if (clsGeneralModule.IsClosedYear())
                {
                    return;
                }
                dlgAccCloseAcc acc = new dlgAccCloseAcc();
                acc.ShowDialog();
                acc.Dispose();
            }
            else if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x171a), false) == 0)
            {
                dlgAccMoveCoding coding = new dlgAccMoveCoding();
                coding.ShowDialog();
                coding.Dispose();
            }
            else if (Operators.CompareString(key, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x1738), false) == 0)
            {
                dlgAccFirstSanad sanad = new dlgAccFirstSanad();
                sanad.ShowDialog();
                sanad.Dispose();
            }
            else
            {
                // Reached for any name that matched none of the branches above, including one that
                // differs only in letter case.
                Class_Library.MessageBox.ShowMessage(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(0x175c), Class_Library.MessageBox.MessageDlgType.Information);
            }
        }

        /// <summary>
        /// Closing handler for all nine tracked windows. If an earlier handler set e.Cancel, the
        /// form stays open and its slot is kept. Otherwise sender is compared by reference with
        /// each slot in turn. The first match is disposed, and its slot is set to null through the
        /// property, which also unsubscribes this handler. If sender matches no slot, nothing
        /// happens. Removing the handler while the event is being raised is allowed, because the
        /// invocation list already being run is an immutable delegate.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void MdiChild_Closing(object sender, CancelEventArgs e)
        {
            if (!e.Cancel)
            {
                if (Operators.ReferenceEquals(sender, frmCheck))
                {
                    // Dispose comes before the null assignment because the null assignment drops
                    // the only reference this module holds.
                    frmCheck.Dispose();
                    frmCheck = null;
                }
                else if (Operators.ReferenceEquals(sender, frmArz))
                {
                    frmArz.Dispose();
                    frmArz = null;
                }
                else if (Operators.ReferenceEquals(sender, frmSharh))
                {
                    frmSharh.Dispose();
                    frmSharh = null;
                }
                else if (Operators.ReferenceEquals(sender, frmBank))
                {
                    frmBank.Dispose();
                    frmBank = null;
                }
                else if (Operators.ReferenceEquals(sender, frmGrpHsb))
                {
                    frmGrpHsb.Dispose();
                    frmGrpHsb = null;
                }
                else if (Operators.ReferenceEquals(sender, frmMrkz))
                {
                    frmMrkz.Dispose();
                    frmMrkz = null;
                }
                else if (Operators.ReferenceEquals(sender, frmSanadsShow))
                {
                    frmSanadsShow.Dispose();
                    frmSanadsShow = null;
                }
                else if (Operators.ReferenceEquals(sender, frmDefineCodes))
                {
                    frmDefineCodes.Dispose();
                    frmDefineCodes = null;
                }
                else if (Operators.ReferenceEquals(sender, frmRSanadsShow))
                {
                    frmRSanadsShow.Dispose();
                    frmRSanadsShow = null;
                }
            }
        }
	}
}
