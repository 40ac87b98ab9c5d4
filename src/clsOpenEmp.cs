/*
 * Opens and tracks the application's windows by menu command name, and passes toolbar actions on
 * to the active MDI child. OpenForms maps each command string to one of two behaviours: a modal
 * dialog that is shown and then disposed, or an MDI child held in a static property, so that
 * asking for it again activates the open window instead of making a second one. Each property
 * setter hooks MdiChild_Closing onto the form it stores. That handler disposes the closing form
 * and sets its property back to null, which unhooks the handler and lets OpenForms create a new
 * window next time. DelHghMonth and ExportFiled run stored procedures on clsGeneralModule.DBEMP
 * inside a transaction and report the result in a message box.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

using Class_Library;
using حقوق_و_دستمزد;
using MessageBox = Class_Library.MessageBox;



namespace الماس
{
    /// <summary>
    /// All state is static, so each tracked window exists at most once per process through these
    /// properties, whichever menu or caller asks for it. The null-or-instance state of every
    /// backing field is the only record of whether that window is open. That state stays correct
    /// only if every assignment goes through the property setter and never writes the backing field
    /// directly.
    /// </summary>
    internal static class clsOpenEmp
    {

        /// <summary>
        /// Holds the empPersonly window opened in tpName.Personl mode by mnuPrsnlInf_prsnlinf01, or
        /// null when none is open. Several fields share the empPersonly type, one per mode, so
        /// different modes of the same form class can be open side by side while each mode stays
        /// single.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empPersonly _frmPersonly;

        /// <summary>
        /// Reading and writing this property is how OpenForms and MdiChild_Closing manage the
        /// window. Assigning through it, not through the field, keeps the Closing subscription
        /// matched to whichever instance is stored.
        /// </summary>
        public static حقوق_و_دستمزد.empPersonly frmPersonly
        {
            // The getter takes no lock. A read that runs during a setter on another thread may see
            // either the old or the new instance.
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmPersonly;
            }

            // MethodImplOptions.Synchronized on a static member locks on the declaring type. As a
            // result, setters of all the properties in this class serialize against one another,
            // not only against themselves.
            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                // A new delegate is built on every call. Removing it from the old form still works
                // because delegates to the same static method compare equal, so -= takes off the
                // one added when that form was stored.
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmPersonly != null))
                {
                    // The previous form is unhooked first so it can no longer call
                    // MdiChild_Closing after it stops being the tracked instance. Otherwise,
                    // closing a replaced form would find no match in the handler, or would null
                    // out the new one if it were the same object.
                    _frmPersonly.Closing -= handler;
                }
            
                // Assigning null here, as MdiChild_Closing does, leaves the field empty with no
                // handler attached. That empty field is the state OpenForms checks before creating
                // a window.
                _frmPersonly = value;
                if ((_frmPersonly != null))
                {
                    // The new form is hooked only when it is not null. If the same instance is
                    // assigned again, it is first removed and then added, so it still ends with
                    // exactly one subscription and the handler is not called twice on close.
                    _frmPersonly.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empPersonly window opened in tpName.Takfol mode by mnuPrsnlInf_prsnlinf02.
        /// MdiChild_Closing sets it back to null when that window closes.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empPersonly _frmTakfol;

        public static حقوق_و_دستمزد.empPersonly frmTakfol
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmTakfol;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmTakfol != null))
                {
                    _frmTakfol.Closing -= handler;
                }
            
                _frmTakfol = value;
                if ((_frmTakfol != null))
                {
                    _frmTakfol.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empPersonly window in tpName.Morkhsi mode, opened by mnuPrsnlInf_prsnlinf03.
        /// It is separate from _frmKindMorkhsi, which holds an empParamtr window.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empPersonly _frmMorkhsi;

        public static حقوق_و_دستمزد.empPersonly frmMorkhsi
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmMorkhsi;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmMorkhsi != null))
                {
                    _frmMorkhsi.Closing -= handler;
                }
            
                _frmMorkhsi = value;
                if ((_frmMorkhsi != null))
                {
                    _frmMorkhsi.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empPersonly window in tpName.Mamoriat mode for mnuPrsnlInf_prsnlinf04. It is
        /// independent of _frmKindMamoriat, so both Mamoriat windows can be open at once.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empPersonly _frmMamoriat;

        public static حقوق_و_دستمزد.empPersonly frmMamoriat
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmMamoriat;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmMamoriat != null))
                {
                    _frmMamoriat.Closing -= handler;
                }
            
                _frmMamoriat = value;
                if ((_frmMamoriat != null))
                {
                    _frmMamoriat.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empPersonly window in tpName.Tahsil mode for mnuPrsnlInf_prsnlinf05. Null
        /// means OpenForms will create a new one on the next request.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empPersonly _frmTahsil;

        public static حقوق_و_دستمزد.empPersonly frmTahsil
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmTahsil;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmTahsil != null))
                {
                    _frmTahsil.Closing -= handler;
                }
            
                _frmTahsil = value;
                if ((_frmTahsil != null))
                {
                    _frmTahsil.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empPersonly window in tpName.Amozesh mode for mnuPrsnlInf_prsnlinf06.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empPersonly _frmAmozesh;

        public static حقوق_و_دستمزد.empPersonly frmAmozesh
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmAmozesh;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmAmozesh != null))
                {
                    _frmAmozesh.Closing -= handler;
                }
            
                _frmAmozesh = value;
                if ((_frmAmozesh != null))
                {
                    _frmAmozesh.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empPersonly window in tpName.Lbaskar mode for mnuPrsnlInf_prsnlinf07. The
        /// empParamtr window in KindLbaskar mode is tracked separately in _frmKindLbaskar.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empPersonly _frmLbaskar;

        public static حقوق_و_دستمزد.empPersonly frmLbaskar
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmLbaskar;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmLbaskar != null))
                {
                    _frmLbaskar.Closing -= handler;
                }
            
                _frmLbaskar = value;
                if ((_frmLbaskar != null))
                {
                    _frmLbaskar.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empParamtr window in frmName.Post mode for mnuPrmtrSy_pryf01. Like every
        /// empParamtr field here, it keeps one instance of the shared form class per mode.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empParamtr _frmKindPost;

        public static حقوق_و_دستمزد.empParamtr frmKindPost
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmKindPost;
            }

            // Same hook-unhook sequence as the other setters. Because the handler is shared,
            // correctness depends on MdiChild_Closing comparing the sender against this property.
            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmKindPost != null))
                {
                    _frmKindPost.Closing -= handler;
                }
            
                _frmKindPost = value;
                if ((_frmKindPost != null))
                {
                    _frmKindPost.Closing += handler;
                }
            
            }
        }

        /// <summary>
        /// Holds the empParamtr window in frmName.Morkhsi mode for mnuPrmtrSy_pryf02.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empParamtr _frmKindMorkhsi;

        public static حقوق_و_دستمزد.empParamtr frmKindMorkhsi
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmKindMorkhsi;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmKindMorkhsi != null))
                {
                    _frmKindMorkhsi.Closing -= handler;
                }
            
                _frmKindMorkhsi = value;
                if ((_frmKindMorkhsi != null))
                {
                    _frmKindMorkhsi.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empParamtr window in frmName.Mamoriat mode for mnuPrmtrSy_pryf03.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empParamtr _frmKindMamoriat;

        public static حقوق_و_دستمزد.empParamtr frmKindMamoriat
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmKindMamoriat;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmKindMamoriat != null))
                {
                    _frmKindMamoriat.Closing -= handler;
                }
            
                _frmKindMamoriat = value;
                if ((_frmKindMamoriat != null))
                {
                    _frmKindMamoriat.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empParamtr window in frmName.Maharat mode for mnuPrmtrSy_pryf06.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empParamtr _frmKindMaharat;

        public static حقوق_و_دستمزد.empParamtr frmKindMaharat
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmKindMaharat;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmKindMaharat != null))
                {
                    _frmKindMaharat.Closing -= handler;
                }
            
                _frmKindMaharat = value;
                if ((_frmKindMaharat != null))
                {
                    _frmKindMaharat.Closing += handler;
                }
            
            }
        }

        /// <summary>
        /// Holds the empParamtr window created with frmName.Mardak for mnuPrmtrSy_pryf07.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empParamtr _frmKindMadrak;

        public static حقوق_و_دستمزد.empParamtr frmKindMadrak
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmKindMadrak;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmKindMadrak != null))
                {
                    _frmKindMadrak.Closing -= handler;
                }
            
                _frmKindMadrak = value;
                if ((_frmKindMadrak != null))
                {
                    _frmKindMadrak.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empParamtr window in frmName.Takhasos mode for mnuPrmtrSy_pryf04.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empParamtr _frmKindTakhasos;

        public static حقوق_و_دستمزد.empParamtr frmKindTakhasos
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmKindTakhasos;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmKindTakhasos != null))
                {
                    _frmKindTakhasos.Closing -= handler;
                }
            
                _frmKindTakhasos = value;
                if ((_frmKindTakhasos != null))
                {
                    _frmKindTakhasos.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empParamtr window in frmName.Moavaghe mode for mnuPrmtrSy_pryf05.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empParamtr _frmMoavaghe;

        public static حقوق_و_دستمزد.empParamtr frmMoavaghe
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmMoavaghe;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmMoavaghe != null))
                {
                    _frmMoavaghe.Closing -= handler;
                }
            
                _frmMoavaghe = value;
                if ((_frmMoavaghe != null))
                {
                    _frmMoavaghe.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empParamtr window in frmName.Vam mode for mnuPrmtrSy_pryf08. The per-person
        /// window of type empVamPerson lives in _frmVamPerson.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empParamtr _frmVam;

        public static حقوق_و_دستمزد.empParamtr frmVam
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmVam;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmVam != null))
                {
                    _frmVam.Closing -= handler;
                }
            
                _frmVam = value;
                if ((_frmVam != null))
                {
                    _frmVam.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empParamtr window in frmName.Bank mode for mnuPrmtrSy_pryf09.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empParamtr _frmBank;

        public static حقوق_و_دستمزد.empParamtr frmBank
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmBank;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmBank != null))
                {
                    _frmBank.Closing -= handler;
                }
            
                _frmBank = value;
                if ((_frmBank != null))
                {
                    _frmBank.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empParamtr window in frmName.Vahed mode for mnuPrmtrSy_pryf10.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empParamtr _frmVahed;

        public static حقوق_و_دستمزد.empParamtr frmVahed
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmVahed;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmVahed != null))
                {
                    _frmVahed.Closing -= handler;
                }
            
                _frmVahed = value;
                if ((_frmVahed != null))
                {
                    _frmVahed.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empParamtr window in frmName.Markz mode for mnuPrmtrSy_pryf11.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empParamtr _frmMarkz;

        public static حقوق_و_دستمزد.empParamtr frmMarkz
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmMarkz;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmMarkz != null))
                {
                    _frmMarkz.Closing -= handler;
                }
            
                _frmMarkz = value;
                if ((_frmMarkz != null))
                {
                    _frmMarkz.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empParamtr window in frmName.KindLbaskar mode for mnuPrmtrSy_pryf12.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empParamtr _frmKindLbaskar;

        public static حقوق_و_دستمزد.empParamtr frmKindLbaskar
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmKindLbaskar;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmKindLbaskar != null))
                {
                    _frmKindLbaskar.Closing -= handler;
                }
            
                _frmKindLbaskar = value;
                if ((_frmKindLbaskar != null))
                {
                    _frmKindLbaskar.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empParamtr window in frmName.Estekhdam mode. Unlike the other empParamtr
        /// fields, it is opened from the mnuKarkard_karkrd07 command.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empParamtr _frmEstekhdam;

        public static حقوق_و_دستمزد.empParamtr frmEstekhdam
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmEstekhdam;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmEstekhdam != null))
                {
                    _frmEstekhdam.Closing -= handler;
                }
            
                _frmEstekhdam = value;
                if ((_frmEstekhdam != null))
                {
                    _frmEstekhdam.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empParamtr window in frmName.Enfsal mode for mnuPrmtrSy_pryf17. Its branch is
        /// the last one tested in OpenForms.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empParamtr _frmEnfsal;

        public static حقوق_و_دستمزد.empParamtr frmEnfsal
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmEnfsal;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmEnfsal != null))
                {
                    _frmEnfsal.Closing -= handler;
                }
            
                _frmEnfsal = value;
                if ((_frmEnfsal != null))
                {
                    _frmEnfsal.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Holds the empKarkrd2 window for mnuKarkard_karkrd02. That form is built with no mode
        /// argument, so this field alone decides whether it is open.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empKarkrd2 _frmKarkrd2;

        public static حقوق_و_دستمزد.empKarkrd2 frmKarkrd2
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmKarkrd2;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmKarkrd2 != null))
                {
                    _frmKarkrd2.Closing -= handler;
                }
            
                _frmKarkrd2 = value;
                if ((_frmKarkrd2 != null))
                {
                    _frmKarkrd2.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empVamPerson window opened by mnuPrmtrSy_pryf13. It is created with no mode
        /// argument.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empVamPerson _frmVamPerson;

        public static حقوق_و_دستمزد.empVamPerson frmVamPerson
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmVamPerson;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmVamPerson != null))
                {
                    _frmVamPerson.Closing -= handler;
                }
            
                _frmVamPerson = value;
                if ((_frmVamPerson != null))
                {
                    _frmVamPerson.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empHokm window opened by mnuPrsnlInf_prsnlinf08. It is created with no mode
        /// argument.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empHokm _frmHokm;

        public static حقوق_و_دستمزد.empHokm frmHokm
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmHokm;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmHokm != null))
                {
                    _frmHokm.Closing -= handler;
                }
            
                _frmHokm = value;
                if ((_frmHokm != null))
                {
                    _frmHokm.Closing += handler;
                }
            
            }
        }

        /// <summary>
        /// Holds the empHghParamt window in frmName.Filed mode for mnuKarkard_karkrd05. The four
        /// empHghParamt fields each keep one mode of that class.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empHghParamt _frmFiled;

        public static حقوق_و_دستمزد.empHghParamt frmFiled
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmFiled;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmFiled != null))
                {
                    _frmFiled.Closing -= handler;
                }
            
                _frmFiled = value;
                if ((_frmFiled != null))
                {
                    _frmFiled.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empHghParamt window in frmName.Maliyat mode for mnuKarkard_karkrd06.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empHghParamt _frmMaliat;

        public static حقوق_و_دستمزد.empHghParamt frmMaliat
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmMaliat;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmMaliat != null))
                {
                    _frmMaliat.Closing -= handler;
                }
            
                _frmMaliat = value;
                if ((_frmMaliat != null))
                {
                    _frmMaliat.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empHghParamt window in frmName.Mazaya mode for mnuKarkard_karkrd08.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empHghParamt _frmMazaya;

        public static حقوق_و_دستمزد.empHghParamt frmMazaya
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmMazaya;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmMazaya != null))
                {
                    _frmMazaya.Closing -= handler;
                }
            
                _frmMazaya = value;
                if ((_frmMazaya != null))
                {
                    _frmMazaya.Closing += handler;
                }
            
            }
        }
        
        /// <summary>
        /// Holds the empHghParamt window in frmName.Karkard mode for mnuKarkard_karkrd01. It is
        /// unrelated to _frmKarkrd2, which is a different form class.
        /// </summary>
        private static 
        حقوق_و_دستمزد.empHghParamt _frmKarkrd1;

        public static حقوق_و_دستمزد.empHghParamt frmKarkrd1
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            get
            {
                return _frmKarkrd1;
            }

            [MethodImpl(MethodImplOptions.Synchronized | MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = new CancelEventHandler(MdiChild_Closing);
                if ((_frmKarkrd1 != null))
                {
                    _frmKarkrd1.Closing -= handler;
                }
            
                _frmKarkrd1 = value;
                if ((_frmKarkrd1 != null))
                {
                    _frmKarkrd1.Closing += handler;
                }
            
            }
        }
        /// <summary>
        /// Dispatches a menu command name. Tracked windows are created once and then only
        /// activated. Report and setup dialogs are shown modally and disposed on return. Two names
        /// run DelHghMonth or ExportFiled, and any other name produces an information message. The
        /// method returns after the chosen action, so a modal branch blocks the caller until its
        /// dialog closes.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void OpenForms(string NameOfForm)
        {
            // The names are matched with string.Compare and ignoreCase false. That comparison is
            // case-sensitive and culture-aware, so a name differing only in case falls through to
            // the final else.
            string tStr = NameOfForm;
            // This branch asks for confirmation first and opens dlgSetPaymentFiles only when the
            // answer is OK. Any other result leaves everything unchanged.
            if (string.Compare(tStr, "mnuFile_ls_dlgf", false) == 0)
            {
                //رفتن به روال آماده سازی فایل حقوق
                if (MessageBox.ShowMessage("آيا براي آماده سازي فايل ، مطمئن هستيد؟", MessageBox.MessageDlgType.Question) == System.Windows.Forms.DialogResult.OK)
                {
                    // ShowDialog blocks until the dialog closes. A form shown modally is not
                    // disposed on close, so the explicit Dispose afterwards releases it. The same
                    // show-then-dispose pair is used for every modal dialog below.
                    حقوق_و_دستمزد.dlgSetPaymentFiles dlgf = new حقوق_و_دستمزد.dlgSetPaymentFiles();
                    dlgf.ShowDialog();
                    dlgf.Dispose();
                } 
            }

            else if (string.Compare(tStr, "mnuFile_ls_hd", false) == 0)
            {
                 // رفتن به روال حذف ماه جاری
                DelHghMonth();
            }

            else if (string.Compare(tStr, "mnuFile_ls_export", false) == 0)
            {
                // رفتن به روال صادر کردن فایل ماه
                ExportFiled();
            }

            else if (string.Compare(tStr, "mnuKarkard_karkrd02", false) == 0)
            {
                //حضور و غیاب 
                if (frmKarkrd2 == null)
                {
                    // This is the create path for a tracked window. Assigning through the property
                    // hooks MdiChild_Closing before the form is shown, so even an immediate close
                    // clears the field.
                    frmKarkrd2 = new حقوق_و_دستمزد.empKarkrd2();
                    // MdiParent is set before Show so the window opens inside
                    // clsGeneralModule.frmMain rather than as a separate top-level form.
                    frmKarkrd2.MdiParent = clsGeneralModule.frmMain;
                    frmKarkrd2.Show();
                }
                else
                {
                    // The window is already open, so it is brought to the front instead of being
                    // duplicated. This relies on MdiChild_Closing having nulled the field when the
                    // previous instance closed.
                    frmKarkrd2.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuKarkard_karkrd01", false) == 0)
            { //کارکرد
                if (frmKarkrd1 == null)
                {
                    // The frmName argument selects which mode the shared empHghParamt class runs
                    // in. This instance is kept in frmKarkrd1, apart from the Filed, Maliyat and
                    // Mazaya instances.
                    frmKarkrd1 = new حقوق_و_دستمزد.empHghParamt(empHghParamt.frmName.Karkard);
                    frmKarkrd1.MdiParent = clsGeneralModule.frmMain;
                    frmKarkrd1.Show();
                }
                else
                {
                    frmKarkrd1.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuKarkard_karkrd05", false) == 0)
            {
                if (frmFiled == null)
                {
                    // Same create path, with empHghParamt in Filed mode.
                    frmFiled = new حقوق_و_دستمزد.empHghParamt(empHghParamt.frmName.Filed);
                    frmFiled.MdiParent = clsGeneralModule.frmMain;
                    frmFiled.Show();
                }
                else
                {
                    frmFiled.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuKarkard_karkrd06", false) == 0)
            {
                if (frmMaliat == null)
                {
                    // Same create path, with empHghParamt in Maliyat mode.
                    frmMaliat = new حقوق_و_دستمزد.empHghParamt(empHghParamt.frmName.Maliyat);
                    frmMaliat.MdiParent = clsGeneralModule.frmMain;
                    frmMaliat.Show();
                }
                else
                {
                    frmMaliat.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuKarkard_karkrd07", false) == 0)
            {
                if (frmEstekhdam == null)
                {
                    // This command sits under the mnuKarkard group but opens the empParamtr class
                    // in Estekhdam mode. Because the instance is stored in frmEstekhdam, opening
                    // it again from here only activates it.
                    frmEstekhdam = new حقوق_و_دستمزد.empParamtr(empParamtr.frmName.Estekhdam);
                    frmEstekhdam.MdiParent = clsGeneralModule.frmMain;
                    frmEstekhdam.Show();
                }
                else
                {
                    frmEstekhdam.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuKarkard_karkrd08", false) == 0)
            {    //کسر و مزایای مقطوع
                if (frmMazaya == null)
                {
                    // Same create path, with empHghParamt in Mazaya mode.
                    frmMazaya = new حقوق_و_دستمزد.empHghParamt(empHghParamt.frmName.Mazaya);
                    frmMazaya.MdiParent = clsGeneralModule.frmMain;
                    frmMazaya.Show();
                }
                else
                {
                    frmMazaya.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuPrsnlInf_prsnlinf01", false) == 0)
            { 
                if (frmPersonly == null)
                {
                    // The tpName value picks the mode of empPersonly. Each of the seven modes
                    // below has its own property, so opening Takfol while Personl is open creates
                    // a second, independent window.
                    frmPersonly = new حقوق_و_دستمزد.empPersonly(empPersonly.tpName.Personl);
                    frmPersonly.MdiParent = clsGeneralModule.frmMain;
                    frmPersonly.Show();
                }
                else
                {
                    frmPersonly.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuPrsnlInf_prsnlinf02", false) == 0)
            {
                if (frmTakfol == null)
                {
                    // The Takfol instance goes into frmTakfol. Its closing is handled by the
                    // matching branch in MdiChild_Closing.
                    frmTakfol = new حقوق_و_دستمزد.empPersonly(empPersonly.tpName.Takfol);
                    frmTakfol.MdiParent = clsGeneralModule.frmMain;
                    frmTakfol.Show();
                }
                else
                {
                    frmTakfol.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuPrsnlInf_prsnlinf03", false) == 0)
            {
                if (frmMorkhsi == null)
                {
                    // The Morkhsi-mode empPersonly goes into frmMorkhsi, not frmKindMorkhsi.
                    frmMorkhsi = new حقوق_و_دستمزد.empPersonly(empPersonly.tpName.Morkhsi);
                    frmMorkhsi.MdiParent = clsGeneralModule.frmMain;
                    frmMorkhsi.Show();
                }
                else
                {
                    frmMorkhsi.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuPrsnlInf_prsnlinf04", false) == 0)
            {
                if (frmMamoriat == null)
                {
                    // The Mamoriat-mode empPersonly goes into frmMamoriat.
                    frmMamoriat = new حقوق_و_دستمزد.empPersonly(empPersonly.tpName.Mamoriat);
                    frmMamoriat.MdiParent = clsGeneralModule.frmMain;
                    frmMamoriat.Show();
                }
                else
                {
                    frmMamoriat.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuPrsnlInf_prsnlinf05", false) == 0)
            {
                if (frmTahsil == null)
                {
                    // The Tahsil-mode empPersonly goes into frmTahsil.
                    frmTahsil = new حقوق_و_دستمزد.empPersonly(empPersonly.tpName.Tahsil);
                    frmTahsil.MdiParent = clsGeneralModule.frmMain;
                    frmTahsil.Show();
                }
                else
                {
                    frmTahsil.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuPrsnlInf_prsnlinf06", false) == 0)
            {
                if (frmAmozesh == null)
                {
                    // The Amozesh-mode empPersonly goes into frmAmozesh.
                    frmAmozesh = new حقوق_و_دستمزد.empPersonly(empPersonly.tpName.Amozesh);
                    frmAmozesh.MdiParent = clsGeneralModule.frmMain;
                    frmAmozesh.Show();
                }
                else
                {
                    frmAmozesh.Activate();
                }
            }
            
            else if (string.Compare(tStr, "mnuPrsnlInf_prsnlinf07", false) == 0)
            {
                if (frmLbaskar == null)
                {
                    // The Lbaskar-mode empPersonly goes into frmLbaskar.
                    frmLbaskar = new حقوق_و_دستمزد.empPersonly(empPersonly.tpName.Lbaskar);
                    frmLbaskar.MdiParent = clsGeneralModule.frmMain;
                    frmLbaskar.Show();
                }
                else
                {
                    frmLbaskar.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuPrsnlInf_prsnlinf08", false) == 0)
            {
                if (frmHokm == null)
                {
                    // empHokm takes no mode argument, so frmHokm alone keeps it to a single
                    // instance.
                    frmHokm = new حقوق_و_دستمزد.empHokm();
                    frmHokm.MdiParent = clsGeneralModule.frmMain;
                    frmHokm.Show();
                }
                else
                {
                    frmHokm.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuPrmtrSy_pryf01", false) == 0)
            { //پست سازمانی
                if (frmKindPost == null)
                {
                    // The mnuPrmtrSy_pryf commands open the empParamtr class in different frmName
                    // modes, each tracked in its own property with the same create-or-activate
                    // rule.
                    frmKindPost = new حقوق_و_دستمزد.empParamtr(empParamtr.frmName.Post);
                    frmKindPost.MdiParent = clsGeneralModule.frmMain;
                    frmKindPost.Show();
                }
                else
                {
                    frmKindPost.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuPrmtrSy_pryf02", false) == 0)
            { //انواع مرخصی
                if (frmKindMorkhsi == null)
                {
                    // Morkhsi mode of empParamtr, stored in frmKindMorkhsi.
                    frmKindMorkhsi = new حقوق_و_دستمزد.empParamtr(empParamtr.frmName.Morkhsi);
                    frmKindMorkhsi.MdiParent = clsGeneralModule.frmMain;
                    frmKindMorkhsi.Show();
                }
                else
                {
                    frmKindMorkhsi.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuPrmtrSy_pryf03", false) == 0)
            { //انواع مأموریت
                if (frmKindMamoriat == null)
                {
                    // Mamoriat mode of empParamtr, stored in frmKindMamoriat.
                    frmKindMamoriat = new حقوق_و_دستمزد.empParamtr(empParamtr.frmName.Mamoriat);
                    frmKindMamoriat.MdiParent = clsGeneralModule.frmMain;
                    frmKindMamoriat.Show();
                }
                else
                {
                    frmKindMamoriat.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuPrmtrSy_pryf04", false) == 0)
            { //انواع تخصص
                if (frmKindTakhasos == null)
                {
                    // Takhasos mode of empParamtr, stored in frmKindTakhasos.
                    frmKindTakhasos = new حقوق_و_دستمزد.empParamtr(empParamtr.frmName.Takhasos);
                    frmKindTakhasos.MdiParent = clsGeneralModule.frmMain;
                    frmKindTakhasos.Show();
                }
                else
                {
                    frmKindTakhasos.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuPrmtrSy_pryf05", false) == 0)
            {
                if (frmMoavaghe == null)
                {
                    // Moavaghe mode of empParamtr, stored in frmMoavaghe.
                    frmMoavaghe = new حقوق_و_دستمزد.empParamtr(empParamtr.frmName.Moavaghe);
                    frmMoavaghe.MdiParent = clsGeneralModule.frmMain;
                    frmMoavaghe.Show();
                }
                else
                {
                    frmMoavaghe.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuPrmtrSy_pryf06", false) == 0)
            { //انواع مهارت
                if (frmKindMaharat == null)
                {
                    // Maharat mode of empParamtr, stored in frmKindMaharat.
                    frmKindMaharat = new حقوق_و_دستمزد.empParamtr(empParamtr.frmName.Maharat);
                    frmKindMaharat.MdiParent = clsGeneralModule.frmMain;
                    frmKindMaharat.Show();
                }
                else
                {
                    frmKindMaharat.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuPrmtrSy_pryf07", false) == 0)
            {
                if (frmKindMadrak == null)
                {
                    // The Mardak mode value is passed as it stands, and the instance is stored in
                    // frmKindMadrak.
                    frmKindMadrak = new حقوق_و_دستمزد.empParamtr(empParamtr.frmName.Mardak);
                    frmKindMadrak.MdiParent = clsGeneralModule.frmMain;
                    frmKindMadrak.Show();
                }
                else
                {
                    frmKindMadrak.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuPrmtrSy_pryf08", false) == 0)
            { //انواع وام
                if (frmVam == null)
                {
                    // Vam mode of empParamtr, stored in frmVam.
                    frmVam = new حقوق_و_دستمزد.empParamtr(empParamtr.frmName.Vam);
                    frmVam.MdiParent = clsGeneralModule.frmMain;
                    frmVam.Show();
                }
                else
                {
                    frmVam.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuPrmtrSy_pryf09", false) == 0)
            { 
                if (frmBank == null)
                {
                    // Bank mode of empParamtr, stored in frmBank.
                    frmBank = new حقوق_و_دستمزد.empParamtr(empParamtr.frmName.Bank);
                    frmBank.MdiParent = clsGeneralModule.frmMain;
                    frmBank.Show();
                }
                else
                {
                    frmBank.Activate();
                }
            }
            
            else if (string.Compare(tStr, "mnuPrmtrSy_pryf10", false) == 0)
            { //واحد سازمانی
                if (frmVahed == null)
                {
                    // Vahed mode of empParamtr, stored in frmVahed.
                    frmVahed = new حقوق_و_دستمزد.empParamtr(empParamtr.frmName.Vahed);
                    frmVahed.MdiParent = clsGeneralModule.frmMain;
                    frmVahed.Show();
                }
                else
                {
                    frmVahed.Activate();
                }
            }
            
            else if (string.Compare(tStr, "mnuPrmtrSy_pryf11", false) == 0)
            { //مرکز هزینه
                if (frmMarkz == null)
                {
                    // Markz mode of empParamtr, stored in frmMarkz.
                    frmMarkz = new حقوق_و_دستمزد.empParamtr(empParamtr.frmName.Markz);
                    frmMarkz.MdiParent = clsGeneralModule.frmMain;
                    frmMarkz.Show();
                }
                else
                {
                    frmMarkz.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuPrmtrSy_pryf12", false) == 0)
            {
                if (frmKindLbaskar == null)
                {
                    // KindLbaskar mode of empParamtr, stored in frmKindLbaskar.
                    frmKindLbaskar = new حقوق_و_دستمزد.empParamtr(empParamtr.frmName.KindLbaskar);
                    frmKindLbaskar.MdiParent = clsGeneralModule.frmMain;
                    frmKindLbaskar.Show();
                }
                else
                {
                    frmKindLbaskar.Activate();
                }
            }

            else if (string.Compare(tStr, "mnuPrmtrSy_pryf13", false) == 0)
            {
                if (frmVamPerson == null)
                {
                    // empVamPerson has no mode argument and is tracked in frmVamPerson.
                    frmVamPerson = new حقوق_و_دستمزد.empVamPerson();
                    frmVamPerson.MdiParent = clsGeneralModule.frmMain;
                    frmVamPerson.Show();
                }
                else
                {
                    frmVamPerson.Activate();
                }
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg01", false) == 0)
            {
                // From here on, the report commands open modal dialogs that are not tracked.
                // Running the same command again after the dialog closes always builds a new
                // instance.
                حقوق_و_دستمزد.dlgHghMonth frmInHgh = new حقوق_و_دستمزد.dlgHghMonth(dlgHghMonth.frmName.InMonth);
                frmInHgh.ShowDialog();
                frmInHgh.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg02", false) == 0)
            {
                // The same dlgHghMonth class is used in ActiveMonth mode instead of InMonth.
                حقوق_و_دستمزد.dlgHghMonth frmActiveHgh = new حقوق_و_دستمزد.dlgHghMonth(dlgHghMonth.frmName.ActiveMonth);
                frmActiveHgh.ShowDialog();
                frmActiveHgh.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg03", false) == 0)
            {
                // rptEmpParamtr4 in Lebas mode. A local variable is enough because the form is
                // disposed before the branch ends.
                حقوق_و_دستمزد.rptEmpParamtr4 frmEmpParamtr4 = new حقوق_و_دستمزد.rptEmpParamtr4(rptEmpParamtr4.frmName.Lebas);
                frmEmpParamtr4.ShowDialog();
                frmEmpParamtr4.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg05", false) == 0)
            {
                // rptEmpParamtr1 in Mamoriat mode.
                حقوق_و_دستمزد.rptEmpParamtr1 frmEmpParamtr1 = new حقوق_و_دستمزد.rptEmpParamtr1(rptEmpParamtr1.frmName.Mamoriat);
                frmEmpParamtr1.ShowDialog();
                frmEmpParamtr1.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg06", false) == 0)
            {
                // rptEmpParamtr2 in ChrtSazman mode. The next branch uses the same class in AmrP
                // mode.
                حقوق_و_دستمزد.rptEmpParamtr2 frmEmpParamtr2chartsazman = new حقوق_و_دستمزد.rptEmpParamtr2(rptEmpParamtr2.frmName.ChrtSazman);
                frmEmpParamtr2chartsazman.ShowDialog();
                frmEmpParamtr2chartsazman.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg07", false) == 0)
            {
                // rptEmpParamtr2 in AmrP mode.
                حقوق_و_دستمزد.rptEmpParamtr2 frmEmpParamtr2Empap = new حقوق_و_دستمزد.rptEmpParamtr2(rptEmpParamtr2.frmName.AmrP);
                frmEmpParamtr2Empap.ShowDialog();
                frmEmpParamtr2Empap.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg08", false) == 0)
            {
                // rptEmpVamPerson takes no mode argument.
                حقوق_و_دستمزد.rptEmpVamPerson frmEmpVamPerson = new حقوق_و_دستمزد.rptEmpVamPerson();
                frmEmpVamPerson.ShowDialog();
                frmEmpVamPerson.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg11", false) == 0)
            {
                // rptEmpPersonly in InfPrson mode. The following branch uses Prson mode.
                حقوق_و_دستمزد.rptEmpPersonly fmrEmpPersonly1 = new حقوق_و_دستمزد.rptEmpPersonly(rptEmpPersonly.frmName.InfPrson);
                fmrEmpPersonly1.ShowDialog();
                fmrEmpPersonly1.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg12", false) == 0)
            {
                // rptEmpPersonly in Prson mode.
                حقوق_و_دستمزد.rptEmpPersonly fmrEmpPersonly2 = new حقوق_و_دستمزد.rptEmpPersonly(rptEmpPersonly.frmName.Prson);
                fmrEmpPersonly2.ShowDialog();
                fmrEmpPersonly2.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg14", false) == 0)
            {
                // dlgEmpHghMorkhasy takes no mode argument.
                حقوق_و_دستمزد.dlgEmpHghMorkhasy frmEmpHghMorkhasy = new حقوق_و_دستمزد.dlgEmpHghMorkhasy();
                frmEmpHghMorkhasy.ShowDialog();
                frmEmpHghMorkhasy.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg15", false) == 0)
            {
                // rptHghParamtr1 serves the commands from rhg15 to rhg23, one frmName mode per
                // command. Here the mode is Mosaede.
                حقوق_و_دستمزد.rptHghParamtr1 frmHghParamtrmosaede = new حقوق_و_دستمزد.rptHghParamtr1(rptHghParamtr1.frmName.Mosaede);
                frmHghParamtrmosaede.ShowDialog();
                frmHghParamtrmosaede.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg16", false) == 0)
            {
                // rptHghParamtr1 in ShabKar mode.
                حقوق_و_دستمزد.rptHghParamtr1 frmHghParamtrshabkar = new حقوق_و_دستمزد.rptHghParamtr1(rptHghParamtr1.frmName.ShabKar);
                frmHghParamtrshabkar.ShowDialog();
                frmHghParamtrshabkar.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg17", false) == 0)
            {
                // rptHghParamtr1 in NobatKar mode.
                حقوق_و_دستمزد.rptHghParamtr1 frmHghParamtrnobatkar = new حقوق_و_دستمزد.rptHghParamtr1(rptHghParamtr1.frmName.NobatKar);
                frmHghParamtrnobatkar.ShowDialog();
                frmHghParamtrnobatkar.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg18", false) == 0)
            {
                // rptHghParamtr1 in Tatilkari mode.
                حقوق_و_دستمزد.rptHghParamtr1 frmHghParamtrtatilkari = new حقوق_و_دستمزد.rptHghParamtr1(rptHghParamtr1.frmName.Tatilkari);
                frmHghParamtrtatilkari.ShowDialog();
                frmHghParamtrtatilkari.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg19", false) == 0)
            {
                // rptHghParamtr1 in Karkrd mode.
                حقوق_و_دستمزد.rptHghParamtr1 frmHghParamtrkarkard = new حقوق_و_دستمزد.rptHghParamtr1(rptHghParamtr1.frmName.Karkrd);
                frmHghParamtrkarkard.ShowDialog();
                frmHghParamtrkarkard.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg20", false) == 0)
            {
                // rptHghParamtr1 in Hesabdary mode.
                حقوق_و_دستمزد.rptHghParamtr1 frmHghParamtrhesabdary = new حقوق_و_دستمزد.rptHghParamtr1(rptHghParamtr1.frmName.Hesabdary);
                frmHghParamtrhesabdary.ShowDialog();
                frmHghParamtrhesabdary.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg21", false) == 0)
            {
                // rptHghParamtr1 in Hoghoogh mode.
                حقوق_و_دستمزد.rptHghParamtr1 frmHghParamtrhoghogh = new حقوق_و_دستمزد.rptHghParamtr1(rptHghParamtr1.frmName.Hoghoogh);
                frmHghParamtrhoghogh.ShowDialog();
                frmHghParamtrhoghogh.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg22", false) == 0)
            {
                // rptHghParamtr1 in Bimeh mode.
                حقوق_و_دستمزد.rptHghParamtr1 frmHghParamtrBime = new حقوق_و_دستمزد.rptHghParamtr1(rptHghParamtr1.frmName.Bimeh);
                frmHghParamtrBime.ShowDialog();
                frmHghParamtrBime.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg23", false) == 0)
            {
                // rptHghParamtr1 in Maliyat mode. This is the last of the rptHghParamtr1 commands.
                حقوق_و_دستمزد.rptHghParamtr1 frmHghParamtrmaliyat = new حقوق_و_دستمزد.rptHghParamtr1(rptHghParamtr1.frmName.Maliyat);
                frmHghParamtrmaliyat.ShowDialog();
                frmHghParamtrmaliyat.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg24", false) == 0)
            {
                // rptHghBnk takes no mode argument.
                حقوق_و_دستمزد.rptHghBnk frmHghBnk = new حقوق_و_دستمزد.rptHghBnk();
                frmHghBnk.ShowDialog();
                frmHghBnk.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg25", false) == 0)
            {
                // rptEmpParamtr3 serves the rhg25 to rhg27 commands. This one uses FishVije mode.
                حقوق_و_دستمزد.rptEmpParamtr3 frmRptHghParamtr13 = new حقوق_و_دستمزد.rptEmpParamtr3(rptEmpParamtr3.frmName.FishVije);
                frmRptHghParamtr13.ShowDialog();
                frmRptHghParamtr13.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg26", false) == 0)
            {
                // rptEmpParamtr3 in FishHoghogh mode.
                حقوق_و_دستمزد.rptEmpParamtr3 frmRptHghParamtr13hoghogh = new حقوق_و_دستمزد.rptEmpParamtr3(rptEmpParamtr3.frmName.FishHoghogh);
                frmRptHghParamtr13hoghogh.ShowDialog();
                frmRptHghParamtr13hoghogh.Dispose();
            }

            else if (string.Compare(tStr, "mnuRptHgh_sap_rhg27", false) == 0)
            {
                // rptEmpParamtr3 in VFiledHoghogh mode.
                حقوق_و_دستمزد.rptEmpParamtr3 frmRptHghParamtr13VFHgh = new حقوق_و_دستمزد.rptEmpParamtr3(rptEmpParamtr3.frmName.VFiledHoghogh);
                frmRptHghParamtr13VFHgh.ShowDialog();
                frmRptHghParamtr13VFHgh.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptMzy_sap_mzy01", false) == 0)
            {
                // rptEmpMazaya is opened with frmName.none for mzy01. The next two commands use
                // Kol and Status.
                حقوق_و_دستمزد.rptEmpMazaya frmRptEmpMazaya = new حقوق_و_دستمزد.rptEmpMazaya(rptEmpMazaya.frmName.none);
                frmRptEmpMazaya.ShowDialog();
                frmRptEmpMazaya.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptMzy_sap_mzy02", false) == 0)
            {
                // rptEmpMazaya in Kol mode.
                حقوق_و_دستمزد.rptEmpMazaya frmRptEmpMazaya = new حقوق_و_دستمزد.rptEmpMazaya(rptEmpMazaya.frmName.Kol);
                frmRptEmpMazaya.ShowDialog();
                frmRptEmpMazaya.Dispose();
            }
            
            else if (string.Compare(tStr, "mnuRptMzy_sap_mzy03", false) == 0)
            {
                // rptEmpMazaya in Status mode.
                حقوق_و_دستمزد.rptEmpMazaya frmRptEmpMazaya = new حقوق_و_دستمزد.rptEmpMazaya(rptEmpMazaya.frmName.Status);
                frmRptEmpMazaya.ShowDialog();
                frmRptEmpMazaya.Dispose();
            }

            else if (string.Compare(tStr, "mnuRptEmp_sap_emp04", false) == 0)
            {
                // rptEmpSavabgh takes no mode argument.
                حقوق_و_دستمزد.rptEmpSavabgh frmEmpSavabgh = new حقوق_و_دستمزد.rptEmpSavabgh();
                frmEmpSavabgh.ShowDialog();
                frmEmpSavabgh.Dispose();
            }

            else if (string.Compare(tStr, "mnuPrmtrSy_pryf17", false) == 0)
            {
                if (frmEnfsal == null)
                {
                    // Enfsal mode of empParamtr, stored in frmEnfsal. This is the last tracked
                    // window created here.
                    frmEnfsal = new حقوق_و_دستمزد.empParamtr(empParamtr.frmName.Enfsal);
                    frmEnfsal.MdiParent = clsGeneralModule.frmMain;
                    frmEnfsal.Show();
                }
                else
                {
                    frmEnfsal.Activate();
                }
            }
            else
            {
                // Reached for any name not matched above, including null or a name that differs in
                // case. It only shows an information message and opens nothing.
                MessageBox.ShowMessage("این بخش در نسخه فعلی وجود ندارد", MessageBox.MessageDlgType.Information);
            }
        }

        /// <summary>
        /// Shared Closing handler attached by every property setter. It finds which tracked window
        /// raised the event by reference comparison, disposes it, and clears its property. Clearing
        /// the property is what lets OpenForms create a fresh instance next time.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void MdiChild_Closing(object sender, CancelEventArgs e)
        {
            // If an earlier Closing handler, such as the form's own, has already set Cancel, the
            // window stays open. Its property must then keep pointing at it, so the method leaves
            // it untouched.
            if (e.Cancel)
                return;

            // Casting the property to object makes this a reference comparison. Only the exact
            // instance stored in that property matches, even when other fields hold forms of the
            // same class.
            if (sender == (object)frmEstekhdam) {
                // The stored form is disposed from inside its own Closing event.
                frmEstekhdam.Dispose();
                // Assigning null through the setter also removes this handler from the form,
                // because the setter unhooks the old value before storing null.
                frmEstekhdam = null;
            }
            else if (sender == (object)frmMazaya) {
                frmMazaya.Dispose();
                frmMazaya = null;
            }
            else if (sender == (object)frmFiled) {
                frmFiled.Dispose();
                frmFiled = null;
            }
            else if (sender == (object)frmPersonly) {
                frmPersonly.Dispose();
                frmPersonly = null;
            }
            else if (sender == (object)frmTakfol) {
                frmTakfol.Dispose();
                frmTakfol = null;
            }
            else if (sender == (object)frmMorkhsi) {
                frmMorkhsi.Dispose();
                frmMorkhsi = null;
            }
            else if (sender == (object)frmMamoriat) {
                frmMamoriat.Dispose();
                frmMamoriat = null;
            }
            else if (sender == (object)frmTahsil) {
                frmTahsil.Dispose();
                frmTahsil = null;
            }
            else if (sender == (object)frmMaliat) {
                frmMaliat.Dispose();
                frmMaliat = null;
            }
            else if (sender == (object)frmEnfsal) {
                frmEnfsal.Dispose();
                frmEnfsal = null;
            }
            else if (sender == (object)frmAmozesh) {
                frmAmozesh.Dispose();
                frmAmozesh = null;
            }
            else if (sender == (object)frmKindPost) {
                // The branches need not follow the declaration order, since at most one property
                // can hold a given sender.
                frmKindPost.Dispose();
                frmKindPost = null;
            }
            else if (sender == (object)frmKindMamoriat) {
                frmKindMamoriat.Dispose();
                frmKindMamoriat = null;
            }
            else if (sender == (object)frmKindMorkhsi) {
                frmKindMorkhsi.Dispose();
                frmKindMorkhsi = null;
            }
            else if (sender == (object)frmKindTakhasos) {
                frmKindTakhasos.Dispose();
                frmKindTakhasos = null;
            }
            else if (sender == (object)frmMoavaghe) {
                frmMoavaghe.Dispose();
                frmMoavaghe = null;
            }
            else if (sender == (object)frmLbaskar) {
                frmLbaskar.Dispose();
                frmLbaskar = null;
            }
            else if (sender == (object)frmHokm) {
                frmHokm.Dispose();
                frmHokm = null;
            }
            else if (sender == (object)frmKindMadrak) {
                frmKindMadrak.Dispose();
                frmKindMadrak = null;
            }
            else if (sender == (object)frmKindMaharat) {
                frmKindMaharat.Dispose();
                frmKindMaharat = null;
            }
            else if (sender == (object)frmVam) {
                frmVam.Dispose();
                frmVam = null;
            }
            else if (sender == (object)frmBank) {
                frmBank.Dispose();
                frmBank = null;
            }
            else if (sender == (object)frmVahed) {
                frmVahed.Dispose();
                frmVahed = null;
            }
            else if (sender == (object)frmMarkz) {
                frmMarkz.Dispose();
                frmMarkz = null;
            }
            else if (sender == (object)frmKindLbaskar) {
                frmKindLbaskar.Dispose();
                frmKindLbaskar = null;
            }
            else if (sender == (object)frmKarkrd2) {
                frmKarkrd2.Dispose();
                frmKarkrd2 = null;
            }
            else if (sender == (object)frmKarkrd1) {
                frmKarkrd1.Dispose();
                frmKarkrd1 = null;
            }
            else if (sender == (object)frmVamPerson) {
                // If the sender matches none of the properties, no branch runs and nothing is
                // disposed or cleared.
                frmVamPerson.Dispose();
                frmVamPerson = null;
            }
        }

        /// <summary>
        /// Copies My.MySettings.Default.xFont into GeneralModule.SetFont. Any exception from
        /// reading the setting or assigning it is caught and discarded, so the caller sees no
        /// error.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void SetFontEmp(Font value)
        {
            try
            {
                GeneralModule.SetFont = My.MySettings.Default.xFont;
            }
            catch (System.Exception ex)
            {
            }
        }
        
        /// <summary>
        /// Forwards a refresh request to the active MDI child of My.MyProject.Forms.sysMain. The
        /// child must be a clsForm. If there is no active child, or it is of another type, the cast
        /// or call throws, the exception is swallowed, and nothing happens.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void EmpRefresh_Click()
        {
            try
            {
                // The cast is explicit, so an active child of another form type raises
                // InvalidCastException rather than yielding null. Both this and a null child end
                // up in the empty catch.
                var child = (clsForm)My.MyProject.Forms.sysMain.ActiveMdiChild;
                child.btnRefresh_Click();
            }
            catch (System.Exception ex)
            {
            }
        }
        
        /// <summary>
        /// Same forwarding pattern as EmpRefresh_Click, calling btnPrint_Click on the active
        /// clsForm child. Failures are silently ignored.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void EmpPrint_Click()
        {
            try
            {
                var child = (clsForm)My.MyProject.Forms.sysMain.ActiveMdiChild;
                child.btnPrint_Click();
            }
            catch (System.Exception ex)
            {
            }
        }
        /// <summary>
        /// Same forwarding pattern, calling btnHelp_Click on the active clsForm child. Failures are
        /// silently ignored.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void EmpHelp_Click()
        {
            try{
                var child = (clsForm)My.MyProject.Forms.sysMain.ActiveMdiChild;
                child.btnHelp_Click();
            }
            catch (System.Exception ex){}
        }
        /// <summary>
        /// Mirrors the active child's button flags onto the main window's print and refresh
        /// buttons. There is no try block, so it requires sysMain to have an active MDI child that
        /// is a clsForm. Otherwise the cast or the property reads throw to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void EmpMdiChildActivate_Click()
        {
            var child = (clsForm)My.MyProject.Forms.sysMain.ActiveMdiChild;
            // Both print buttons take their Enabled state from btnPrintEnabled, while their
            // Visible states come from separate flags, btnPrintVisible and btnPrint2Visible.
            My.MyProject.Forms.sysMain.btnPrint.Enabled = child.btnPrintEnabled;
            My.MyProject.Forms.sysMain.btnPrint.Visible = child.btnPrintVisible;
            My.MyProject.Forms.sysMain.btnPrint2.Enabled = child.btnPrintEnabled;
            My.MyProject.Forms.sysMain.btnPrint2.Visible = child.btnPrint2Visible;
            // Only the refresh button's Enabled state is copied; its visibility is left as it is.
            My.MyProject.Forms.sysMain.btnRefresh.Enabled = child.btnRefreshEnabled;
        }

        /// <summary>
        /// Deletes the active month's data in two phases. First it counts rows to refuse when the
        /// month has not been prepared. Then, after a warning confirmation, it runs a stored
        /// procedure in a transaction and reloads the active and input month/year values. The
        /// single SqlCommand is reused for both phases.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        private static void DelHghMonth()
        {
            int intTotal = 0;
            // COUNT of a column counts only non-null cBnkCod values in hgh_013_Filed. A result of
            // 0 or 1 is treated as "not prepared"; for example, a count of 1 still blocks
            // deletion, while 2 lets it continue.
            System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand("SELECT 	COUNT(cBnkCod) FROM hgh_013_Filed", clsGeneralModule.DBEMP);
            System.Data.SqlClient.SqlDataReader dr = null;

            try
            {
                // A COUNT query always returns exactly one row, so the single Read positions on it
                // without checking the result.
                dr = cmd.ExecuteReader();
                dr.Read();
                // intTotal starts at 0 and changes only if the read succeeds. A SqlException here
                // therefore leaves it at 0, and the check below returns without deleting.
                intTotal = Conversions.ToInteger(dr[0]);
                // The error message is shown inside the try, and the method stops at the second
                // intTotal check. The two tests must agree, because only the second one ends the
                // method.
                if (intTotal <= 1)
                {
                    MessageBox.ShowMessage(" حقوق این ماه هنوز آماده سازی نشده است ", MessageBox.MessageDlgType.Error);
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                // Database errors from the count are shown to the user and then handled as a count
                // of 0.
                MessageBox.ShowMessage(ex.Message, MessageBox.MessageDlgType.Error);
            }
            finally
            {
                // The reader must be closed before the same connection runs the delete command
                // below. An open reader would block that command on the connection.
                if (dr != null)
                    dr.Close();
            }
            

            // A count of 0 or 1 ends the method here, covering both the "not prepared" message and
            // a failed count.
            if (intTotal <= 1)
                return;
            else
            {
                // The month name shown is based on MonthEmpActive + 1, while the procedure below
                // receives MonthEmpActive itself. For example, with MonthEmpActive 5,
                // GetMonthName("6") is displayed and @intMonth is 5. Any answer other than OK
                // skips the deletion.
                if (MessageBox.ShowMessage("آيا مطمئن هستيد كه مي خواهيد حقوق ماه " + "'" + Class_Library.clsDate.GetMonthName(Conversions.ToString(GeneralModule.MonthEmpActive + 1)) + "'" + " را حذف نماييد؟", MessageBox.MessageDlgType.Warning) == System.Windows.Forms.DialogResult.OK)
                {
                    // Reusing cmd keeps the same connection. The command had no parameters before,
                    // so adding @intYear and @intMonth here does not clash with the count query.
                    cmd.CommandText = "Execute Syrizo_AccSysAls02hgh_007_MajrThirat @intYear = @intYear, @intMonth = @intMonth";
                    // @intYear takes YearEmpActive unchanged, unlike ExportFiled, which adds 1 to
                    // the year.
                    cmd.Parameters.AddWithValue("@intYear", GeneralModule.YearEmpActive);
                    cmd.Parameters.AddWithValue("@intMonth", GeneralModule.MonthEmpActive);
                    System.Data.SqlClient.SqlTransaction tr = default(System.Data.SqlClient.SqlTransaction);
                    try
                    {
                        // The transaction is started on the shared connection.
                        tr = clsGeneralModule.DBEMP.BeginTransaction();
                        // SqlClient requires a command on a connection with a pending local
                        // transaction to be enlisted in it. Without this line ExecuteNonQuery
                        // throws.
                        cmd.Transaction = tr;
                        cmd.ExecuteNonQuery();
                        // Commit comes before the month/year refresh, so the reloaded values
                        // already reflect the deletion.
                        tr.Commit();
                        // GetMonthYearActive and then GetMonthYearIn reload the module-wide month
                        // and year values. Later calls to DelHghMonth or ExportFiled then work on
                        // the new active period.
                        GeneralModule.GetMonthYearActive();
                        GeneralModule.GetMonthYearIn();
                        MessageBox.ShowMessage("حذف ماه با موفقیت انجام شد", MessageBox.MessageDlgType.Information);
                    }
                    catch (System.Data.SqlClient.SqlException ex)
                    {
                        // On a SqlException the message is shown first and the transaction is then
                        // rolled back. The active month/year values are not reloaded in this case.
                        MessageBox.ShowMessage(ex.Message, MessageBox.MessageDlgType.Error);
                        tr.Rollback();
                    }
                    finally
                    {
                        // The transaction is disposed whether the command committed or rolled
                        // back.
                        tr.Dispose();
                    }
                }
            }
            
        }

        /// <summary>
        /// Runs the export procedure for the active period inside a transaction and reports
        /// success. A SQL Server duplicate-key error gets its own message, and any other SQL error
        /// shows its text. The year passed is one more than YearEmpActive.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        private static void ExportFiled()
        {
            // The command text calls the procedure without EXEC, which SQL Server accepts when the
            // call is the first statement of the batch. The command keeps the default
            // CommandType.Text, so the named parameters are bound in that batch.
            var cmd = new System.Data.SqlClient.SqlCommand("Syrizo_AccSysAls02hgh_000_FileExport @YearNo = @YearNo, @MonthNo = @MonthNo", clsGeneralModule.DBEMP);
            // For example, with YearEmpActive 3 and MonthEmpActive 7, @YearNo is 4 and @MonthNo is
            // 7.
            cmd.Parameters.AddWithValue("@YearNo", GeneralModule.YearEmpActive + 1);
            cmd.Parameters.AddWithValue("@MonthNo", GeneralModule.MonthEmpActive);
            System.Data.SqlClient.SqlTransaction tr = default(System.Data.SqlClient.SqlTransaction);
            try
            {
                // The transaction wraps the single procedure call so that a failure inside the
                // procedure can be rolled back as a whole.
                tr = clsGeneralModule.DBEMP.BeginTransaction();
                cmd.Transaction = tr;
                cmd.ExecuteNonQuery();
                // Only after a successful commit is the success message shown; unlike DelHghMonth,
                // no month/year values are reloaded.
                tr.Commit();
                MessageBox.ShowMessage("آماده سازی حقوق ماه بعد با موفقیت انجام شد", MessageBox.MessageDlgType.Information);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                // Error 2627 is SQL Server's violation of a primary key or unique constraint. It
                // is reported with a fixed message instead of the server text, and the rollback
                // below still runs.
                if (ex.Number == 2627)
                {
                    MessageBox.ShowMessage("فايل ماه بعد براي اين ماه آماده سازي شده است", MessageBox.MessageDlgType.Error);
                }
                else
                {
                    MessageBox.ShowMessage(ex.Message, MessageBox.MessageDlgType.Error);
                }
                // The rollback runs for every SqlException, whether or not the error was 2627.
                tr.Rollback();
            }
            finally
            {
                // The transaction is disposed after either commit or rollback.
                tr.Dispose();
            }
        }
    }



}
