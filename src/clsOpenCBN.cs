/*
 * Keeps at most one open instance of each of twelve MDI child windows in static slots, so that
 * asking for a window again brings the existing one forward instead of creating a second copy.
 * OpenForms maps a string key to a slot. If the slot is empty it builds the form, parents it to
 * clsGeneralModule.frmMain and shows it; otherwise it activates the form already there. Each
 * slot's setter moves the MdiChild_Closing subscription from the old form to the new one. When a
 * registered form closes, that handler disposes it and empties its slot, so the next OpenForms
 * call for that key builds a fresh form.
 */
using System.ComponentModel;
using System.Windows.Forms;
using Class_Library;

namespace الماس {
    /// <summary>
    /// A static class, so the slots below are shared by the whole process rather than by any one
    /// caller.
    /// </summary>
    static class clsOpenCBN {

        //*** DP Show	
        static cbnDPShow _frmRDP;
        public static cbnDPShow frmRDP {
            get {
                return _frmRDP;
            }
            set {
                // A new delegate is built on every set, yet removal below still works because
                // delegates wrapping the same static method compare equal.
                CancelEventHandler MdiChildClosing = new CancelEventHandler(MdiChild_Closing);
                // Detaching from the outgoing form first keeps a form subscribed only once through
                // this setter; assigning the same form twice ends with exactly one subscription.
                if (_frmRDP != null)
                    _frmRDP.Closing -= MdiChildClosing;
                _frmRDP = value;
                // A null assignment, as MdiChild_Closing performs, leaves the slot empty with
                // nothing attached.
                if (_frmRDP != null) 
                    _frmRDP.Closing += MdiChildClosing;
            }
        }

        /// <summary>
        /// Filled by OpenForms("frmRecycleKh") with the RecycleKh mode of cbnDPShow.
        /// </summary>
        static cbnDPShow _frmRKhadamt;
        public static cbnDPShow frmRKhadamt {
            get {
                return _frmRKhadamt;
            }
            set {
                CancelEventHandler MdiChildClosing = new CancelEventHandler(MdiChild_Closing);
                if (_frmRKhadamt != null)
                    _frmRKhadamt.Closing -= MdiChildClosing;
                _frmRKhadamt = value;
                if (_frmRKhadamt != null)
                    _frmRKhadamt.Closing += MdiChildClosing;
            }
        }

        /// <summary>
        /// This slot and the next three are the same type as the two above. Only the
        /// cbnDPShow.frmName value that OpenForms passes to the constructor tells the six apart.
        /// </summary>
        static cbnDPShow _frmDShow;
        public static cbnDPShow frmDShow {
            get {
                return _frmDShow;
            }
            set {
                CancelEventHandler MdiChildClosing = new CancelEventHandler(MdiChild_Closing);
                if (_frmDShow != null)
                    _frmDShow.Closing -= MdiChildClosing;
                _frmDShow = value;
                if (_frmDShow != null)
                    _frmDShow.Closing += MdiChildClosing;
            }
        }
        static cbnDPShow _frmPShow;
        public static cbnDPShow frmPShow {
            get {
                return _frmPShow;
            }
            set {
                CancelEventHandler MdiChildClosing = new CancelEventHandler(MdiChild_Closing);
                if (_frmPShow != null)
                    _frmPShow.Closing -= MdiChildClosing;
                _frmPShow = value;
                if (_frmPShow != null)
                    _frmPShow.Closing += MdiChildClosing;
            }
        }
        static cbnDPShow _frmAShow;
        public static cbnDPShow frmAShow {
            get {
                return _frmAShow;
            }
            set {
                CancelEventHandler MdiChildClosing = new CancelEventHandler(MdiChild_Closing);
                if (_frmAShow != null)
                    _frmAShow.Closing -= MdiChildClosing;
                _frmAShow = value;
                if (_frmAShow != null)
                    _frmAShow.Closing += MdiChildClosing;
            }
        }
        static cbnDPShow _frmKhShow;
        public static cbnDPShow frmKhShow {
            get {
                return _frmKhShow;
            }
            set {
                CancelEventHandler MdiChildClosing = new CancelEventHandler(MdiChild_Closing);
                if (_frmKhShow != null)
                    _frmKhShow.Closing -= MdiChildClosing;
                _frmKhShow = value;
                if (_frmKhShow != null)
                    _frmKhShow.Closing += MdiChildClosing;
            }
        }

        /// <summary>
        /// The only slot whose opening in OpenForms is gated by clsGeneralModule.IsClosedYear().
        /// </summary>
        static نقد_و_بانک.cbnCheckStatus _frmCheckStatus;
        public static نقد_و_بانک.cbnCheckStatus frmCheckStatus {
            get {
                return _frmCheckStatus;
            }
            set {
                CancelEventHandler MdiChildClosing = new CancelEventHandler(MdiChild_Closing);
                if (_frmCheckStatus != null)
                    _frmCheckStatus.Closing -= MdiChildClosing;
                _frmCheckStatus = value;
                if (_frmCheckStatus != null)
                    _frmCheckStatus.Closing += MdiChildClosing;
            }
        }

        /// <summary>
        /// cbnGhest and cbnGhestShow are built without constructor arguments, unlike the cbnDPShow
        /// windows.
        /// </summary>
        static نقد_و_بانک.cbnGhest _frmGhest;
        public static نقد_و_بانک.cbnGhest frmGhest {
            get {
                return _frmGhest;
            }
            set {
                CancelEventHandler MdiChildClosing = new CancelEventHandler(MdiChild_Closing);
                if (_frmGhest != null)
                    _frmGhest.Closing -= MdiChildClosing;
                _frmGhest = value;
                if (_frmGhest != null)
                    _frmGhest.Closing += MdiChildClosing;
            }
        }
        static نقد_و_بانک.cbnGhestShow _frmGhestShow;
        public static نقد_و_بانک.cbnGhestShow frmGhestShow {
            get {
                return _frmGhestShow;
            }
            set {
                CancelEventHandler MdiChildClosing = new CancelEventHandler(MdiChild_Closing);
                if (_frmGhestShow != null)
                    _frmGhestShow.Closing -= MdiChildClosing;
                _frmGhestShow = value;
                if (_frmGhestShow != null)
                    _frmGhestShow.Closing += MdiChildClosing;
            }
        }


        /// <summary>
        /// The three sysMoveTo slots share one type and are told apart by the sysMoveTo.FormName
        /// value given at construction.
        /// </summary>
        static سیستمی.sysMoveTo _frmMoveCheckD;
        public static سیستمی.sysMoveTo frmMoveCheckD {
            get {
                return _frmMoveCheckD;
            }
            set {
                CancelEventHandler MdiChildClosing = new CancelEventHandler(MdiChild_Closing);
                if (_frmMoveCheckD != null)
                    _frmMoveCheckD.Closing -= MdiChildClosing;
                _frmMoveCheckD = value;
                if (_frmMoveCheckD != null)
                    _frmMoveCheckD.Closing += MdiChildClosing;
            }
        }
        static سیستمی.sysMoveTo _frmMoveCheckP;
        public static سیستمی.sysMoveTo frmMoveCheckP {
            get {
                return _frmMoveCheckP;
            }
            set {
                CancelEventHandler MdiChildClosing = new CancelEventHandler(MdiChild_Closing);
                if (_frmMoveCheckP != null)
                    _frmMoveCheckP.Closing -= MdiChildClosing;
                _frmMoveCheckP = value;
                if (_frmMoveCheckP != null)
                    _frmMoveCheckP.Closing += MdiChildClosing;
            }
        }
        static سیستمی.sysMoveTo _frmMoveGhest;
        public static سیستمی.sysMoveTo frmMoveGhest {
            get {
                return _frmMoveGhest;
            }
            set {
                CancelEventHandler MdiChildClosing = new CancelEventHandler(MdiChild_Closing);
                if (_frmMoveGhest != null)
                    _frmMoveGhest.Closing -= MdiChildClosing;
                _frmMoveGhest = value;
                if (_frmMoveGhest != null)
                    _frmMoveGhest.Closing += MdiChildClosing;
            }
        }

        /// <summary>
        /// Each key follows the same create-or-activate pattern. For example,
        /// OpenForms("frmDaryaftShow") with frmDShow null builds and shows a DaryaftShow window. A
        /// second call finds frmDShow set and only activates it. After the user closes it,
        /// MdiChild_Closing nulls the slot, so a third call builds a new one.
        /// </summary>
        public static void OpenForms(string NameOfForm) {
            switch (NameOfForm) {
                case "frmDaryaftShow":
                    // This null test is what makes the window single-instance. A slot is emptied
                    // only by MdiChild_Closing or by direct assignment.
                    if (frmDShow == null) {
                        // frmMain is passed to the constructor as well as being set as MdiParent
                        // on the next line.
                        frmDShow = new cbnDPShow(cbnDPShow.frmName.DaryaftShow, clsGeneralModule.frmMain);
                        // MdiParent is assigned before Show so the window first appears inside the
                        // main window.
                        frmDShow.MdiParent = clsGeneralModule.frmMain;
                        frmDShow.Show();
                    } else {
                        frmDShow.Activate();
                    }
                    break;
                case "frmPardakhtShow":
                    if (frmPShow == null) {
                        frmPShow = new cbnDPShow(cbnDPShow.frmName.PardakhtShow, clsGeneralModule.frmMain);
                        frmPShow.MdiParent = clsGeneralModule.frmMain;
                        frmPShow.Show();
                    } else {
                        frmPShow.Activate();
                    }
                    break;
                case "frmAshkhasShow":
                    if (frmAShow == null) {
                        frmAShow = new cbnDPShow(cbnDPShow.frmName.AshkhasShow, clsGeneralModule.frmMain);
                        frmAShow.MdiParent = clsGeneralModule.frmMain;
                        frmAShow.Show();
                    } else {
                        frmAShow.Activate();
                    }
                    break;
                case "frmKhadamatShow":
                    if (frmKhShow == null) {
                        frmKhShow = new cbnDPShow(cbnDPShow.frmName.KhadamatShow, clsGeneralModule.frmMain);
                        frmKhShow.MdiParent = clsGeneralModule.frmMain;
                        frmKhShow.Show();
                    } else {
                        frmKhShow.Activate();
                    }
                    break;
                case "frmCheckStatus":
                    // When IsClosedYear() returns true, nothing happens, not even activating a
                    // check-status window that is already open.
                    if (clsGeneralModule.IsClosedYear() == true) return;
                    if (frmCheckStatus == null) {
                        frmCheckStatus = new نقد_و_بانک.cbnCheckStatus();
                        frmCheckStatus.MdiParent = clsGeneralModule.frmMain;
                        frmCheckStatus.Show();
                    } else {
                        frmCheckStatus.Activate();
                    }
                    break;
                case "frmMoveCheckD":
                    if (frmMoveCheckD == null) {
                        // The FormName argument picks which variant of sysMoveTo this slot holds;
                        // frmMoveCheckP below gets MoveCheckP.
                        frmMoveCheckD = new سیستمی.sysMoveTo(سیستمی.sysMoveTo.FormName.MoveCheckD);
                        frmMoveCheckD.MdiParent = clsGeneralModule.frmMain;
                        frmMoveCheckD.Show();
                    } else {
                        frmMoveCheckD.Activate();
                    }
                    break;
                case "frmMoveCheckP":
                    if (frmMoveCheckP == null) {
                        frmMoveCheckP = new سیستمی.sysMoveTo(سیستمی.sysMoveTo.FormName.MoveCheckP);
                        frmMoveCheckP.MdiParent = clsGeneralModule.frmMain;
                        frmMoveCheckP.Show();
                    } else {
                        frmMoveCheckP.Activate();
                    }
                    break;
                case "frmMoveGhest":
                    if (frmMoveGhest == null) {
                        // This key uses FormName.Ghest, not a name matching the slot.
                        frmMoveGhest = new سیستمی.sysMoveTo(سیستمی.sysMoveTo.FormName.Ghest);
                        frmMoveGhest.MdiParent = clsGeneralModule.frmMain;
                        frmMoveGhest.Show();
                    } else {
                        frmMoveGhest.Activate();
                    }
                    break;
                // The two recycle keys fill frmRDP and frmRKhadamt, reusing cbnDPShow with the
                // RecycleDP and RecycleKh modes.
                case "frmRecycleDP":
                    if (frmRDP == null) {
                        frmRDP = new cbnDPShow(cbnDPShow.frmName.RecycleDP, clsGeneralModule.frmMain);
                        frmRDP.MdiParent = clsGeneralModule.frmMain;
                        frmRDP.Show();
                    } else {
                        frmRDP.Activate();
                    }
                    break;
                case "frmRecycleKh":
                    if (frmRKhadamt == null) {
                        frmRKhadamt = new cbnDPShow(cbnDPShow.frmName.RecycleKh, clsGeneralModule.frmMain);
                        frmRKhadamt.MdiParent = clsGeneralModule.frmMain;
                        frmRKhadamt.Show();
                    } else {
                        frmRKhadamt.Activate();
                    }
                    break;
                // Opens the cbnGhest form in the frmGhest slot, which is a different slot from
                // frmMoveGhest.
                case "frmGhest":
                    if (frmGhest == null) {
                        frmGhest = new نقد_و_بانک.cbnGhest();
                        frmGhest.MdiParent = clsGeneralModule.frmMain;
                        frmGhest.Show();
                    } else {
                        frmGhest.Activate();
                    }
                    break;
                case "frmGhestShow":
                    if (frmGhestShow == null) {
                        frmGhestShow = new نقد_و_بانک.cbnGhestShow();
                        frmGhestShow.MdiParent = clsGeneralModule.frmMain;
                        frmGhestShow.Show();
                    } else {
                        frmGhestShow.Activate();
                    }
                    break;
                // Reached by any unlisted key. C# string switches compare ordinally and
                // case-sensitively, so "frmghest" lands here too, as does a null NameOfForm. It
                // shows an information message and opens nothing.
                default:
                    Class_Library.MessageBox.ShowMessage("این فرم وجود ندارد", Class_Library.MessageBox.MessageDlgType.Information);
                    break;
            }
        }

        /// <summary>
        /// Attached to every registered form by the property setters, so it runs when any of the
        /// twelve windows is closing.
        /// </summary>
        public static void MdiChild_Closing(object sender, System.ComponentModel.CancelEventArgs e) {
            // If an earlier handler already cancelled the close, the form stays open, so its slot
            // must keep pointing to it.
            if (e.Cancel) return;
            // The cast to object forces a reference comparison against each slot in turn, and the
            // first match wins. A sender held in no slot falls through every branch and is left
            // untouched.
            if (sender == (object)frmRDP) {
                // Dispose runs first. The null assignment then goes through the setter, which
                // detaches this handler from the disposed form before emptying the slot.
                frmRDP.Dispose();
                frmRDP = null;
            } else if (sender == (object)frmRKhadamt) {
                frmRKhadamt.Dispose();
                frmRKhadamt = null;
            } else if (sender == (object)frmDShow) {
                frmDShow.Dispose();
                frmDShow = null;
            } else if (sender == (object)frmPShow) {
                frmPShow.Dispose();
                frmPShow = null;
            } else if (sender == (object)frmAShow) {
                frmAShow.Dispose();
                frmAShow = null;
            } else if (sender == (object)frmKhShow) {
                frmKhShow.Dispose();
                frmKhShow = null;
            } else if (sender == (object)frmCheckStatus) {
                frmCheckStatus.Dispose();
                frmCheckStatus = null;
            } else if (sender == (object)frmGhest) {
                frmGhest.Dispose();
                frmGhest = null;
            } else if (sender == (object)frmGhestShow) {
                frmGhestShow.Dispose();
                frmGhestShow = null;
            } else if (sender == (object)frmMoveCheckD) {
                frmMoveCheckD.Dispose();
                frmMoveCheckD = null;
            } else if (sender == (object)frmMoveCheckP) {
                frmMoveCheckP.Dispose();
                frmMoveCheckP = null;
            } else if (sender == (object)frmMoveGhest) {
                frmMoveGhest.Dispose();
                frmMoveGhest = null;
            }

        }


    }
}
