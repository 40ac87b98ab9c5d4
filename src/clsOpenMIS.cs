/*
 * Keeps at most one live instance of each of thirteen MDI child report and chart forms in static
 * fields, and opens or brings them forward by name. OpenForms matches the requested name against
 * strings from StringDecryptor.GetString. For a matching cached form it either creates the form,
 * parents it to clsGeneralModule.frmMain and shows it, or activates the instance already open.
 * Each property setter moves the MdiChild_Closing handler from the old form to the new one. When a
 * form closes without being cancelled, that handler disposes it and nulls its property, so the
 * next OpenForms call builds a fresh instance. One name opens an uncached modal dialog instead,
 * and an unknown name shows an information message.
 */
namespace الماس {
    using Class_Library;
    using Microsoft.VisualBasic.CompilerServices;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using مدیریت;
    using انبار;

    /// <summary>
    /// StandardModule marks this as a module-style holder, so all of its state is static and shared
    /// by every caller in the process.
    /// </summary>
    [StandardModule]
    internal sealed class clsOpenMIS {
        /// <summary>
        /// Each backing field holds the single open instance of one form, or null when that form is
        /// not open. Assign through the matching property rather than the field, so the Closing
        /// handler is attached and detached with the reference.
        /// </summary>
        private static misReminder _frmReminder;
        private static misAccChart _frmChartGrpHsab;
        private static misAccChart _frmChartHsab;
        private static misChartDiffDate _frmChartDateDP;
        private static misAccChartDiffHsab _frmChartDiffHsab;
        private static misChartDiffDate _frmChartKharidForosh;
        private static misAccChart _frmChartForoshPishbini;
        private static misAccChart _frmChartForosh;
        private static misAccChart _frmMISDiffGrpKala;
        private static strListAnbarGardani _rptMisMojodi;
        private static misMojodiKala _rptMisMojodiAnbar;
        private static misKalaTsh _misTashabohKala;
        private static misKalaFOC _frmKalaFOC;

        /// <summary>
        /// Getters only read the field, so OpenForms relies on null to mean "not open" and on
        /// non-null to mean "open and safe to Activate".
        /// </summary>
        public static misReminder frmReminder { [MethodImpl(MethodImplOptions.NoInlining)] get {
                return _frmReminder;
            }
            // Synchronized on a static accessor locks on the class's Type, so two setter calls for
            // the same or different properties never interleave their unhook, assign and hook
            // steps.
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)] set {
                // A freshly built delegate still removes the earlier subscription, because
                // delegates to the same static method compare equal.
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_frmReminder != null) {
                    // Unhooking the outgoing form first stops a replaced or closed form from
                    // calling MdiChild_Closing again and nulling a newer instance.
                    _frmReminder.Closing -= handler;
                }
                _frmReminder = value;
                if (_frmReminder != null) {
                    // Only a non-null value gets the handler, so assigning null, as
                    // MdiChild_Closing does, leaves nothing subscribed.
                    _frmReminder.Closing += handler;
                }
            }
        }

        public static misAccChart frmChartGrpHsab { [MethodImpl(MethodImplOptions.NoInlining)] get {
                return _frmChartGrpHsab;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)] set {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_frmChartGrpHsab != null) {
                    _frmChartGrpHsab.Closing -= handler;
                }
                _frmChartGrpHsab = value;
                if (_frmChartGrpHsab != null) {
                    _frmChartGrpHsab.Closing += handler;
                }
            }
        }

        public static misAccChart frmChartHsab { [MethodImpl(MethodImplOptions.NoInlining)] get {
                return _frmChartHsab;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)] set {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_frmChartHsab != null) {
                    _frmChartHsab.Closing -= handler;
                }
                _frmChartHsab = value;
                if (_frmChartHsab != null) {
                    _frmChartHsab.Closing += handler;
                }
            }
        }

        public static misChartDiffDate frmChartDateDP { [MethodImpl(MethodImplOptions.NoInlining)] get {
                return _frmChartDateDP;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)] set {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_frmChartDateDP != null) {
                    _frmChartDateDP.Closing -= handler;
                }
                _frmChartDateDP = value;
                if (_frmChartDateDP != null) {
                    _frmChartDateDP.Closing += handler;
                }
            }
        }

        public static misAccChartDiffHsab frmChartDiffHsab { [MethodImpl(MethodImplOptions.NoInlining)] get {
                return _frmChartDiffHsab;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)] set {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_frmChartDiffHsab != null) {
                    _frmChartDiffHsab.Closing -= handler;
                }
                _frmChartDiffHsab = value;
                if (_frmChartDiffHsab != null) {
                    _frmChartDiffHsab.Closing += handler;
                }
            }
        }

        public static misChartDiffDate frmChartKharidForosh { [MethodImpl(MethodImplOptions.NoInlining)] get {
                return _frmChartKharidForosh;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)] set {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_frmChartKharidForosh != null) {
                    _frmChartKharidForosh.Closing -= handler;
                }
                _frmChartKharidForosh = value;
                if (_frmChartKharidForosh != null) {
                    _frmChartKharidForosh.Closing += handler;
                }
            }
        }

        public static misAccChart frmChartForoshPishbini { [MethodImpl(MethodImplOptions.NoInlining)] get {
                return _frmChartForoshPishbini;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)] set {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_frmChartForoshPishbini != null) {
                    _frmChartForoshPishbini.Closing -= handler;
                }
                _frmChartForoshPishbini = value;
                if (_frmChartForoshPishbini != null) {
                    _frmChartForoshPishbini.Closing += handler;
                }
            }
        }

        public static misAccChart frmChartForosh { [MethodImpl(MethodImplOptions.NoInlining)] get {
                return _frmChartForosh;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)] set {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_frmChartForosh != null) {
                    _frmChartForosh.Closing -= handler;
                }
                _frmChartForosh = value;
                if (_frmChartForosh != null) {
                    _frmChartForosh.Closing += handler;
                }
            }
        }

        public static misAccChart frmMISDiffGrpKala { [MethodImpl(MethodImplOptions.NoInlining)] get {
                return _frmMISDiffGrpKala;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)] set {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_frmMISDiffGrpKala != null) {
                    _frmMISDiffGrpKala.Closing -= handler;
                }
                _frmMISDiffGrpKala = value;
                if (_frmMISDiffGrpKala != null) {
                    _frmMISDiffGrpKala.Closing += handler;
                }
            }
        }

        public static strListAnbarGardani rptMisMojodi { [MethodImpl(MethodImplOptions.NoInlining)] get {
                return _rptMisMojodi;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)] set {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_rptMisMojodi != null) {
                    _rptMisMojodi.Closing -= handler;
                }
                _rptMisMojodi = value;
                if (_rptMisMojodi != null) {
                    _rptMisMojodi.Closing += handler;
                }
            }
        }

        public static misMojodiKala rptMisMojodiAnbar { [MethodImpl(MethodImplOptions.NoInlining)] get {
                return _rptMisMojodiAnbar;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)] set {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_rptMisMojodiAnbar != null) {
                    _rptMisMojodiAnbar.Closing -= handler;
                }
                _rptMisMojodiAnbar = value;
                if (_rptMisMojodiAnbar != null) {
                    _rptMisMojodiAnbar.Closing += handler;
                }
            }
        }

        public static misKalaTsh misTashabohKala { [MethodImpl(MethodImplOptions.NoInlining)] get {
                return _misTashabohKala;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)] set {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_misTashabohKala != null) {
                    _misTashabohKala.Closing -= handler;
                }
                _misTashabohKala = value;
                if (_misTashabohKala != null) {
                    _misTashabohKala.Closing += handler;
                }
            }
        }

        public static misKalaFOC frmKalaFOC { [MethodImpl(MethodImplOptions.NoInlining)] get {
                return _frmKalaFOC;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)] set {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if (_frmKalaFOC != null) {
                    _frmKalaFOC.Closing -= handler;
                }
                _frmKalaFOC = value;
                if (_frmKalaFOC != null) {
                    _frmKalaFOC.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Dispatches on the form name using a chain of exact string matches. Each cached branch
        /// returns right after Show on first open, so Activate runs only when the instance already
        /// exists. For example, a first call for the reminder entry creates misReminder and shows
        /// it. A second call, made while it is still open, just activates it. After the user closes
        /// it, a third call creates a new one.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void OpenForms(string NameOfForm) {
            // Used only by the modal branch further down, which builds a new dialog on every call.
            misRptSodZianOnTime time;
            string str = NameOfForm;
            // CompareString with false for its text-compare flag does a binary, case-sensitive
            // comparison and returns 0 on equality, so the name must match exactly.
            if (Operators.CompareString(str, StringDecryptor.GetString(0x2388), false) == 0) {
                if (rptMisMojodi == null) {
                    // The constructor argument selects which variant of strListAnbarGardani to
                    // build. The same pattern lets one form class back several cached entries, for
                    // example misAccChart with GrpHsab, Hsab, GrpKala, ForoshKala and
                    // ForoshPishbini.
                    rptMisMojodi = new strListAnbarGardani(strListAnbarGardani.frmName.Mojodi);
                    // MdiParent must be set before Show so that the form opens inside the main
                    // window rather than as a separate top-level window.
                    rptMisMojodi.MdiParent = clsGeneralModule.frmMain;
                    rptMisMojodi.Show();
                    return;
                }
                // Reached only when the form is already open. Activate brings it to the front
                // instead of opening a duplicate.
                rptMisMojodi.Activate();
            } else if (Operators.CompareString(str, StringDecryptor.GetString(0x23A6), false) == 0) {
                if (rptMisMojodiAnbar == null) {
                    rptMisMojodiAnbar = new misMojodiKala();
                    rptMisMojodiAnbar.MdiParent = clsGeneralModule.frmMain;
                    rptMisMojodiAnbar.Show();
                    return;
                }
                rptMisMojodiAnbar.Activate();
            } else if (Operators.CompareString(str, StringDecryptor.GetString(0x23CE), false) == 0) {
                if (frmChartGrpHsab == null) {
                    frmChartGrpHsab = new misAccChart(misAccChart.frmName.GrpHsab);
                    frmChartGrpHsab.MdiParent = clsGeneralModule.frmMain;
                    frmChartGrpHsab.Show();
                    return;
                }
                frmChartGrpHsab.Activate();
            } else if (Operators.CompareString(str, StringDecryptor.GetString(0x23F4), false) == 0) {
                if (frmChartHsab == null) {
                    frmChartHsab = new misAccChart(misAccChart.frmName.Hsab);
                    frmChartHsab.MdiParent = clsGeneralModule.frmMain;
                    frmChartHsab.Show();
                    return;
                }
                frmChartHsab.Activate();
            } else if (Operators.CompareString(str, StringDecryptor.GetString(0x2414), false) == 0) {
                if (frmChartDiffHsab == null) {
                    frmChartDiffHsab = new misAccChartDiffHsab();
                    frmChartDiffHsab.MdiParent = clsGeneralModule.frmMain;
                    frmChartDiffHsab.Show();
                    return;
                }
                frmChartDiffHsab.Activate();
            } else if (Operators.CompareString(str, StringDecryptor.GetString(0x2438), false) == 0) {
                if (frmChartDateDP == null) {
                    // misChartDiffDate backs two separate cached entries, this one and
                    // frmChartKharidForosh. They are told apart by the frmName value, and each
                    // keeps its own instance.
                    frmChartDateDP = new misChartDiffDate(misChartDiffDate.frmName.DaryaftPardakht);
                    frmChartDateDP.MdiParent = clsGeneralModule.frmMain;
                    frmChartDateDP.Show();
                    return;
                }
                frmChartDateDP.Activate();
            } else if (Operators.CompareString(str, StringDecryptor.GetString(0x2458), false) == 0) {
                if (frmReminder == null) {
                    frmReminder = new misReminder();
                    frmReminder.MdiParent = clsGeneralModule.frmMain;
                    frmReminder.Show();
                    return;
                }
                frmReminder.Activate();
            } else if (Operators.CompareString(str, StringDecryptor.GetString(0x2472), false) == 0) {
                // Unlike the other branches, this form is not cached or parented to the main
                // window. ShowDialog blocks until the user closes it, so repeated calls never
                // produce two instances at once.
                time = new misRptSodZianOnTime();
                time.ShowDialog();
                // Dispose is needed because a form shown with ShowDialog is not disposed when it
                // is closed.
                time.Dispose();
            } else if (Operators.CompareString(str, StringDecryptor.GetString(0x2496), false) == 0) {
                if (frmMISDiffGrpKala == null) {
                    frmMISDiffGrpKala = new misAccChart(misAccChart.frmName.GrpKala);
                    frmMISDiffGrpKala.MdiParent = clsGeneralModule.frmMain;
                    frmMISDiffGrpKala.Show();
                    return;
                }
                frmMISDiffGrpKala.Activate();
            } else if (Operators.CompareString(str, StringDecryptor.GetString(0x24C0), false) == 0) {
                if (misTashabohKala == null) {
                    misTashabohKala = new misKalaTsh();
                    misTashabohKala.MdiParent = clsGeneralModule.frmMain;
                    misTashabohKala.Show();
                    return;
                }
                misTashabohKala.Activate();
            } else if (Operators.CompareString(str, StringDecryptor.GetString(0x24E2), false) == 0) {
                if (frmChartForosh == null) {
                    frmChartForosh = new misAccChart(misAccChart.frmName.ForoshKala);
                    frmChartForosh.MdiParent = clsGeneralModule.frmMain;
                    frmChartForosh.Show();
                    return;
                }
                frmChartForosh.Activate();
            } else if (Operators.CompareString(str, StringDecryptor.GetString(0x250A), false) == 0) {
                if (frmChartKharidForosh == null) {
                    frmChartKharidForosh = new misChartDiffDate(misChartDiffDate.frmName.KharidForosh);
                    frmChartKharidForosh.MdiParent = clsGeneralModule.frmMain;
                    frmChartKharidForosh.Show();
                    return;
                }
                frmChartKharidForosh.Activate();
            } else if (Operators.CompareString(str, StringDecryptor.GetString(0x2536), false) == 0) {
                if (frmChartForoshPishbini == null) {
                    frmChartForoshPishbini = new misAccChart(misAccChart.frmName.ForoshPishbini);
                    frmChartForoshPishbini.MdiParent = clsGeneralModule.frmMain;
                    frmChartForoshPishbini.Show();
                    return;
                }
                frmChartForoshPishbini.Activate();
            } else if (Operators.CompareString(str, StringDecryptor.GetString(0x2566), false) == 0) {
                if (frmKalaFOC == null) {
                    frmKalaFOC = new misKalaFOC();
                    frmKalaFOC.MdiParent = clsGeneralModule.frmMain;
                    frmKalaFOC.Show();
                    return;
                }
                frmKalaFOC.Activate();
            } else {
                // Any name that matches none of the branches falls through to an information
                // message, and no form is opened.
                MessageBox.ShowMessage(StringDecryptor.GetString(0x175C), MessageBox.MessageDlgType.Information);
            }
        }

        /// <summary>
        /// Runs as the Closing handler of every cached form. It is subscribed only through the
        /// property setters, and it identifies the closing form by reference, comparing sender
        /// against each cached instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void MdiChild_Closing(object sender, CancelEventArgs e) {
            // If the close was cancelled, the form stays open and cached. Disposing it here would
            // leave a live reference to a disposed form that OpenForms would later try to
            // Activate.
            if (!e.Cancel) {
                // The comparisons are reference equality, and they can only match a currently
                // cached form. A sender that matches none of them is ignored.
                if (sender == frmReminder) {
                    frmReminder.Dispose();
                    // Assigning null through the setter also unhooks this handler from the closing
                    // form. Leaving the field set would make OpenForms call Activate on a disposed
                    // form instead of creating a new one.
                    frmReminder = null;
                } else if (sender == frmChartGrpHsab) {
                    frmChartGrpHsab.Dispose();
                    frmChartGrpHsab = null;
                } else if (sender == frmChartHsab) {
                    frmChartHsab.Dispose();
                    frmChartHsab = null;
                } else if (sender == frmChartDateDP) {
                    frmChartDateDP.Dispose();
                    frmChartDateDP = null;
                } else if (sender == frmChartDiffHsab) {
                    frmChartDiffHsab.Dispose();
                    frmChartDiffHsab = null;
                } else if (sender == frmChartKharidForosh) {
                    frmChartKharidForosh.Dispose();
                    frmChartKharidForosh = null;
                } else if (sender == frmChartForoshPishbini) {
                    frmChartForoshPishbini.Dispose();
                    frmChartForoshPishbini = null;
                } else if (sender == frmChartForosh) {
                    frmChartForosh.Dispose();
                    frmChartForosh = null;
                } else if (sender == frmMISDiffGrpKala) {
                    frmMISDiffGrpKala.Dispose();
                    frmMISDiffGrpKala = null;
                } else if (sender == rptMisMojodi) {
                    // The inventory report form follows the same dispose-then-null order as the
                    // charts, so that its entry in OpenForms reopens cleanly.
                    rptMisMojodi.Dispose();
                    rptMisMojodi = null;
                } else if (sender == rptMisMojodiAnbar) {
                    rptMisMojodiAnbar.Dispose();
                    rptMisMojodiAnbar = null;
                } else if (sender == misTashabohKala) {
                    misTashabohKala.Dispose();
                    misTashabohKala = null;
                } else if (sender == frmKalaFOC) {
                    frmKalaFOC.Dispose();
                    // This is the last cached form. A form that belongs to none of the thirteen
                    // properties, such as the modal dialog, is never subscribed, so it never
                    // reaches this handler.
                    frmKalaFOC = null;
                }
            }
        }
    }
}
