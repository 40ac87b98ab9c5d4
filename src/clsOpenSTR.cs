/*
 * Keeps one open MDI child window per warehouse screen key and maps a menu key string to the
 * matching screen or dialog. OpenForms turns a key into either a modeless child of
 * clsGeneralModule.frmMain or a modal dialog built fresh on each request. For most modeless keys,
 * the window is created on the first request and only activated after that. Each modeless window
 * is held in a static field behind a property whose setter moves the MdiChild_Closing subscription
 * from the old instance to the new one. When a tracked window closes, MdiChild_Closing finds which
 * field holds the sender, disposes the window and sets the field to null, so the next OpenForms
 * call for that key builds a new window. Adding a tracked screen takes four matching pieces: a
 * field, a property, a switch case and a closing branch.
 */
namespace الماس {
    using System.ComponentModel;
    using System.Windows.Forms;
    using Class_Library;
    using System.Diagnostics;
    using Microsoft.VisualBasic;
    using System.Data.SqlClient;
    using System.Runtime.CompilerServices;
    using SSP1126.PcPos.Net2;
    using Microsoft.Office.Interop.Excel;

    /// <summary>
    /// Every member shown is static, so the window references are shared by all callers for the
    /// life of the process. No instance state is involved.
    /// </summary>
    internal sealed class clsOpenSTR
    {

        /// <summary>
        /// Backing store for frmKala. Inside this class it is read and written only through the
        /// property, which keeps the Closing subscription in step with the reference.
        /// </summary>
        private static انبار.strKala withEventsField_frmKala;
        /// <summary>
        /// Tracked window for the "Kala" key. A null value means no live window, and OpenForms
        /// creates one on the next request.
        /// </summary>
        private static انبار.strKala frmKala
        {
            // The getter only returns the field. DebuggerNonUserCode makes the debugger step over
            // it by default.
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return withEventsField_frmKala;
            }

            // Synchronized on a static accessor locks on the clsOpenSTR type, so no two of these
            // property setters can run at the same time. The getters take no lock.
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // A new delegate is built on every call. Removing it from the old form still works
                // because delegate removal matches the target and method, and here both are the
                // same static MdiChild_Closing.
                CancelEventHandler handler = MdiChild_Closing;
                // Unhook from the outgoing form first. Otherwise a replaced window, or one just
                // cleared to null by MdiChild_Closing, would keep calling the handler when it
                // later closes.
                if ((withEventsField_frmKala != null))
                {
                    withEventsField_frmKala.Closing -= handler;
                }
                // Assigning the same form again removes and then re-adds the handler, so it stays
                // subscribed exactly once. Assigning null leaves nothing subscribed.
                withEventsField_frmKala = value;
                if ((withEventsField_frmKala != null))
                {
                    withEventsField_frmKala.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Backing store for frmMojodi.
        /// </summary>
        private static انبار.strMojodi withEventsField_frmMojodi;
        /// <summary>
        /// Tracked window for the "Mojodi" key. This property is public, so code outside this class
        /// can read or replace the window; its setter keeps the same unhook-then-hook order.
        /// </summary>
        public static انبار.strMojodi frmMojodi
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return withEventsField_frmMojodi;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = MdiChild_Closing;
                if ((withEventsField_frmMojodi != null))
                {
                    withEventsField_frmMojodi.Closing -= handler;
                }
                withEventsField_frmMojodi = value;
                if ((withEventsField_frmMojodi != null))
                {
                    withEventsField_frmMojodi.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Backing store for frmAnbar.
        /// </summary>
        private static انبار.strAnbar withEventsField_frmAnbar;
        /// <summary>
        /// Tracked window for the "Anbar" key. It is cleared by the matching branch in
        /// MdiChild_Closing.
        /// </summary>
        private static انبار.strAnbar frmAnbar
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return withEventsField_frmAnbar;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = MdiChild_Closing;
                if ((withEventsField_frmAnbar != null))
                {
                    withEventsField_frmAnbar.Closing -= handler;
                }
                withEventsField_frmAnbar = value;
                if ((withEventsField_frmAnbar != null))
                {
                    withEventsField_frmAnbar.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Backing store for frmMoshtari, typed as strMoshtaris.
        /// </summary>
        private static انبار.strMoshtaris withEventsField_frmMoshtari;
        /// <summary>
        /// Tracked window for the "Moshtari" key.
        /// </summary>
        private static انبار.strMoshtaris frmMoshtari
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return withEventsField_frmMoshtari;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = MdiChild_Closing;
                if ((withEventsField_frmMoshtari != null))
                {
                    withEventsField_frmMoshtari.Closing -= handler;
                }
                withEventsField_frmMoshtari = value;
                if ((withEventsField_frmMoshtari != null))
                {
                    withEventsField_frmMoshtari.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Backing store for frmKAFactor.
        /// </summary>
        private static انبار.strKAFactor withEventsField_frmKAFactor;
        /// <summary>
        /// Tracked window for the "KAFactor" key.
        /// </summary>
        private static انبار.strKAFactor frmKAFactor
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return withEventsField_frmKAFactor;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = MdiChild_Closing;
                if ((withEventsField_frmKAFactor != null))
                {
                    withEventsField_frmKAFactor.Closing -= handler;
                }
                withEventsField_frmKAFactor = value;
                if ((withEventsField_frmKAFactor != null))
                {
                    withEventsField_frmKAFactor.Closing += handler;
                }
            }
        }

        /// <summary>
        /// frmGrpMoshtari, frmVahed and frmMantaghe hold the same strParamtrVorodi type. Separate
        /// fields let each constructor variant keep its own single instance, and MdiChild_Closing
        /// tells them apart by reference.
        /// </summary>
        private static انبار.strParamtrVorodi withEventsField_frmGrpKala;
        /// <summary>
        /// Tracked window for the "GrpKala" key. It is built with strParamtrVorodi.frmName.GrpKala.
        /// </summary>
        private static انبار.strParamtrVorodi frmGrpKala
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return withEventsField_frmGrpKala;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = MdiChild_Closing;
                if ((withEventsField_frmGrpKala != null))
                {
                    withEventsField_frmGrpKala.Closing -= handler;
                }
                withEventsField_frmGrpKala = value;
                if ((withEventsField_frmGrpKala != null))
                {
                    withEventsField_frmGrpKala.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Backing store for the GrpMoshtari variant of strParamtrVorodi.
        /// </summary>
        private static انبار.strParamtrVorodi withEventsField_frmGrpMoshtari;
        /// <summary>
        /// Tracked window for the "GrpMoshtari" key. It is built with
        /// strParamtrVorodi.frmName.GrpMoshtari.
        /// </summary>
        private static انبار.strParamtrVorodi frmGrpMoshtari
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return withEventsField_frmGrpMoshtari;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = MdiChild_Closing;
                if ((withEventsField_frmGrpMoshtari != null))
                {
                    withEventsField_frmGrpMoshtari.Closing -= handler;
                }
                withEventsField_frmGrpMoshtari = value;
                if ((withEventsField_frmGrpMoshtari != null))
                {
                    withEventsField_frmGrpMoshtari.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Backing store for frmFactorsShow. Its strFactorShow type is referenced without the انبار
        /// prefix, unlike most forms here.
        /// </summary>
        private static strFactorShow withEventsField_frmFactorsShow;
        /// <summary>
        /// Tracked window for the "KhFactors" key. It is created with clsGeneralModule.frmMain
        /// passed to the constructor as well as set as MdiParent.
        /// </summary>
        public static strFactorShow frmFactorsShow
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return withEventsField_frmFactorsShow;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = MdiChild_Closing;
                if ((withEventsField_frmFactorsShow != null))
                {
                    withEventsField_frmFactorsShow.Closing -= handler;
                }
                withEventsField_frmFactorsShow = value;
                if ((withEventsField_frmFactorsShow != null))
                {
                    withEventsField_frmFactorsShow.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Backing store for frmRFactorShow. It shares the strFactorShow type with frmFactorsShow
        /// but is a separate field, so both windows can be open at once.
        /// </summary>
        private static strFactorShow withEventsField_frmRFactorShow;
        /// <summary>
        /// Tracked window for the "KhFactorsR" key. It is built with an extra true argument to the
        /// strFactorShow constructor.
        /// </summary>
        public static strFactorShow frmRFactorShow
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return withEventsField_frmRFactorShow;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = MdiChild_Closing;
                if ((withEventsField_frmRFactorShow != null))
                {
                    withEventsField_frmRFactorShow.Closing -= handler;
                }
                withEventsField_frmRFactorShow = value;
                if ((withEventsField_frmRFactorShow != null))
                {
                    withEventsField_frmRFactorShow.Closing += handler;
                }
            }
        }


        /// <summary>
        /// Backing store for frmSefaresh.
        /// </summary>
        private static انبار.strSefaresh withEventsField_frmSefaresh;
        /// <summary>
        /// Holds the most recent "Sefaresh" window. OpenForms replaces it on every request instead
        /// of reusing it. When it closes, MdiChild_Closing also refreshes frmSabtSefaresh.
        /// </summary>
        public static انبار.strSefaresh frmSefaresh
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return withEventsField_frmSefaresh;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = MdiChild_Closing;
                if ((withEventsField_frmSefaresh != null))
                {
                    withEventsField_frmSefaresh.Closing -= handler;
                }
                withEventsField_frmSefaresh = value;
                if ((withEventsField_frmSefaresh != null))
                {
                    withEventsField_frmSefaresh.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Backing store for frmSabtSefaresh.
        /// </summary>
        private static انبار.strSabtSefaresh withEventsField_frmSabtSefaresh;
        /// <summary>
        /// Tracked window for the "SabtSefaresh" key. MdiChild_Closing reads it to call
        /// btnRefresh_Click when a frmSefaresh window closes.
        /// </summary>
        public static انبار.strSabtSefaresh frmSabtSefaresh
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return withEventsField_frmSabtSefaresh;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = MdiChild_Closing;
                if ((withEventsField_frmSabtSefaresh != null))
                {
                    withEventsField_frmSabtSefaresh.Closing -= handler;
                }
                withEventsField_frmSabtSefaresh = value;
                if ((withEventsField_frmSabtSefaresh != null))
                {
                    withEventsField_frmSabtSefaresh.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Backing store for frmAnalizTolid.
        /// </summary>
        private static انبار.strAnalizTolid withEventsField_frmAnalizTolid;
        /// <summary>
        /// Tracked window for the "AnalizSefaresh" key. The key and the property name differ, so
        /// search by key when tracing a menu entry.
        /// </summary>
        private static انبار.strAnalizTolid frmAnalizTolid
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return withEventsField_frmAnalizTolid;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = MdiChild_Closing;
                if ((withEventsField_frmAnalizTolid != null))
                {
                    withEventsField_frmAnalizTolid.Closing -= handler;
                }
                withEventsField_frmAnalizTolid = value;
                if ((withEventsField_frmAnalizTolid != null))
                {
                    withEventsField_frmAnalizTolid.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Backing store for the Vahed variant of strParamtrVorodi.
        /// </summary>
        private static انبار.strParamtrVorodi withEventsField_frmVahed;
        /// <summary>
        /// Tracked window for the "Vahed" key. It is built with strParamtrVorodi.frmName.Vahed.
        /// </summary>
        private static انبار.strParamtrVorodi frmVahed
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return withEventsField_frmVahed;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = MdiChild_Closing;
                if ((withEventsField_frmVahed != null))
                {
                    withEventsField_frmVahed.Closing -= handler;
                }
                withEventsField_frmVahed = value;
                if ((withEventsField_frmVahed != null))
                {
                    withEventsField_frmVahed.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Backing store for frmTshKala.
        /// </summary>
        private static انبار.strTshKala withEventsField_frmTshKala;
        /// <summary>
        /// Tracked window for the "Tashim" key.
        /// </summary>
        private static انبار.strTshKala frmTshKala
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return withEventsField_frmTshKala;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = MdiChild_Closing;
                if ((withEventsField_frmTshKala != null))
                {
                    withEventsField_frmTshKala.Closing -= handler;
                }
                withEventsField_frmTshKala = value;
                if ((withEventsField_frmTshKala != null))
                {
                    withEventsField_frmTshKala.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Backing store for the Mantaghe variant of strParamtrVorodi.
        /// </summary>
        private static انبار.strParamtrVorodi withEventsField_frmMantaghe;
        /// <summary>
        /// Tracked window for the "Mantaghe" key. It is built with the enum value frmName.Mantagh,
        /// whose spelling differs from the key.
        /// </summary>
        private static انبار.strParamtrVorodi frmMantaghe
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return withEventsField_frmMantaghe;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = MdiChild_Closing;
                if ((withEventsField_frmMantaghe != null))
                {
                    withEventsField_frmMantaghe.Closing -= handler;
                }
                withEventsField_frmMantaghe = value;
                if ((withEventsField_frmMantaghe != null))
                {
                    withEventsField_frmMantaghe.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Backing store for frmAnbarGardani.
        /// </summary>
        private static انبار.strListAnbarGardani withEventsField_frmAnbarGardani;
        /// <summary>
        /// Tracked window for the "AnbarGardani" key. It is built with
        /// strListAnbarGardani.frmName.None.
        /// </summary>
        public static انبار.strListAnbarGardani frmAnbarGardani
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return withEventsField_frmAnbarGardani;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = MdiChild_Closing;
                if ((withEventsField_frmAnbarGardani != null))
                {
                    withEventsField_frmAnbarGardani.Closing -= handler;
                }
                withEventsField_frmAnbarGardani = value;
                if ((withEventsField_frmAnbarGardani != null))
                {
                    withEventsField_frmAnbarGardani.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Backing store for frmCalcMojEnd.
        /// </summary>
        private static انبار.strCalcMojEnd withEventsField_frmCalcMojEnd;
        /// <summary>
        /// Public window reference with the same setter pattern. MdiChild_Closing disposes it and
        /// clears it when it is the closing sender.
        /// </summary>
        public static انبار.strCalcMojEnd frmCalcMojEnd
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return withEventsField_frmCalcMojEnd;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = MdiChild_Closing;
                if ((withEventsField_frmCalcMojEnd != null))
                {
                    withEventsField_frmCalcMojEnd.Closing -= handler;
                }
                withEventsField_frmCalcMojEnd = value;
                if ((withEventsField_frmCalcMojEnd != null))
                {
                    withEventsField_frmCalcMojEnd.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Backing store for frmMoveMojodi.
        /// </summary>
        private static انبار.strMoveMojodi withEventsField_frmMoveMojodi;
        /// <summary>
        /// Tracked window for the "MoveMojodi" key. It is public like frmMojodi.
        /// </summary>
        public static انبار.strMoveMojodi frmMoveMojodi
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode]
            get
            {
                return withEventsField_frmMoveMojodi;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                CancelEventHandler handler = MdiChild_Closing;
                if ((withEventsField_frmMoveMojodi!= null))
                {
                    withEventsField_frmMoveMojodi.Closing -= handler;
                }
                withEventsField_frmMoveMojodi = value;
                if ((withEventsField_frmMoveMojodi != null))
                {
                    withEventsField_frmMoveMojodi.Closing += handler;
                }
            }
        }

        /// <summary>
        /// Opens or brings forward the screen named by NameOfForm. Modeless keys check their field,
        /// create and show the window under clsGeneralModule.frmMain when the field is null, and
        /// otherwise call Activate. Report and calculation keys show a modal dialog and return only
        /// after the user closes it.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void OpenForms(string NameOfForm)
        {
            // The string switch matches ordinally and is case-sensitive. A null or unrecognised
            // key, such as "kala", falls through to default.
            switch (NameOfForm)
            {
                case "GrpKala"://انبار
                    {
                        // The field is null when the window was never opened or when
                        // MdiChild_Closing has already cleared it.
                        if (clsOpenSTR.frmGrpKala == null)
                        {
                            // Assigning through the property subscribes MdiChild_Closing before
                            // Show, so even a window closed right away still resets the field.
                            clsOpenSTR.frmGrpKala = new انبار.strParamtrVorodi(انبار.strParamtrVorodi.frmName.GrpKala);
                            // Setting MdiParent before Show makes the window open inside the main
                            // form instead of as a separate top-level window.
                            clsOpenSTR.frmGrpKala.MdiParent = clsGeneralModule.frmMain;
                            clsOpenSTR.frmGrpKala.Show();
                        }
                        else
                        {
                            // A repeated request, such as calling OpenForms("GrpKala") twice,
                            // reaches this branch and brings the existing window to the front
                            // instead of making a second one.
                            clsOpenSTR.frmGrpKala.Activate();
                        }
                        break;
                    }

                case "Tashim"://انبار
                    {
                        if (clsOpenSTR.frmTshKala == null)
                        {
                            clsOpenSTR.frmTshKala = new انبار.strTshKala();
                            clsOpenSTR.frmTshKala.MdiParent = clsGeneralModule.frmMain;
                            clsOpenSTR.frmTshKala.Show();
                        }
                        else
                        {
                            clsOpenSTR.frmTshKala.Activate();
                        }
                        break;
                    }
                case "Sefaresh"://انبار
                    {
                        // When clsGeneralModule.IsClosedYear() is true, the method returns without
                        // opening anything and without any message from this code.
                        if (clsGeneralModule.IsClosedYear())
                            return;
                        // A new window is built on every request. The setter unhooks the previous
                        // instance, so an earlier "Sefaresh" window that is still open no longer
                        // reaches MdiChild_Closing, and the field points only at the newest one.
                        clsOpenSTR.frmSefaresh = new انبار.strSefaresh();
                        clsOpenSTR.frmSefaresh.MdiParent = clsGeneralModule.frmMain;
                        clsOpenSTR.frmSefaresh.Show();
                        break;
                    }

                case "SabtSefaresh"://انبار
                    {
                        if (clsOpenSTR.frmSabtSefaresh == null)
                        {
                            clsOpenSTR.frmSabtSefaresh = new انبار.strSabtSefaresh();
                            clsOpenSTR.frmSabtSefaresh.MdiParent = clsGeneralModule.frmMain;
                            clsOpenSTR.frmSabtSefaresh.Show();
                        }
                        else
                        {
                            clsOpenSTR.frmSabtSefaresh.Activate();
                        }
                        break;
                    }

                case "MoveMojodi"://انبار
                    {
                        // The same single-instance check as the other modeless keys applies.
                        if ((clsOpenSTR.frmMoveMojodi == null))
                        {
                            clsOpenSTR.frmMoveMojodi = new انبار.strMoveMojodi();
                            clsOpenSTR.frmMoveMojodi.MdiParent = clsGeneralModule.frmMain;
                            clsOpenSTR.frmMoveMojodi.Show();
                        }
                        else
                        {
                            clsOpenSTR.frmMoveMojodi.Activate();
                        }
                        break;
                    }
                case "KhFactors"://انبار
                    {
                        // A single window serves "KhFactors". "KhFactorsR" uses its own field even
                        // though the type is the same.
                        if ((clsOpenSTR.frmFactorsShow == null))
                        {
                            // frmMain is passed to the constructor as well as assigned as
                            // MdiParent on the next line.
                            clsOpenSTR.frmFactorsShow = new strFactorShow(clsGeneralModule.frmMain);
                            clsOpenSTR.frmFactorsShow.MdiParent = clsGeneralModule.frmMain;
                            clsOpenSTR.frmFactorsShow.Show();
                        }
                        else
                        {
                            clsOpenSTR.frmFactorsShow.Activate();
                        }
                        break;
                    }


                case "KAFactor"://انبار
                    {
                        // Single-instance pattern: create, parent, show, or else activate.
                        if (clsOpenSTR.frmKAFactor == null)
                        {
                            clsOpenSTR.frmKAFactor = new انبار.strKAFactor();
                            clsOpenSTR.frmKAFactor.MdiParent = clsGeneralModule.frmMain;
                            clsOpenSTR.frmKAFactor.Show();
                        }
                        else
                        {
                            clsOpenSTR.frmKAFactor.Activate();
                        }
                        break;
                    }
                case "Kala"://انبار
                    {
                        if (clsOpenSTR.frmKala == null)
                        {
                            clsOpenSTR.frmKala = new انبار.strKala();
                            clsOpenSTR.frmKala.MdiParent = clsGeneralModule.frmMain;
                            clsOpenSTR.frmKala.Show();
                        }
                        else
                        {
                            clsOpenSTR.frmKala.Activate();
                        }
                        break;
                    }
                case "Mojodi"://انبار
                    {
                        if (clsOpenSTR.frmMojodi == null)
                        {
                            clsOpenSTR.frmMojodi = new انبار.strMojodi();
                            clsOpenSTR.frmMojodi.MdiParent = clsGeneralModule.frmMain;
                            clsOpenSTR.frmMojodi.Show();
                        }
                        else
                        {
                            clsOpenSTR.frmMojodi.Activate();
                        }
                        break;
                    }

                case "GrpMoshtari"://انبار
                    {
                        // Checks only frmGrpMoshtari, so a GrpKala or Vahed window of the same
                        // type being open does not block this one.
                        if (clsOpenSTR.frmGrpMoshtari == null)
                        {
                            clsOpenSTR.frmGrpMoshtari = new انبار.strParamtrVorodi(انبار.strParamtrVorodi.frmName.GrpMoshtari);
                            clsOpenSTR.frmGrpMoshtari.MdiParent = clsGeneralModule.frmMain;
                            clsOpenSTR.frmGrpMoshtari.Show();
                        }
                        else
                        {
                            clsOpenSTR.frmGrpMoshtari.Activate();
                        }
                        break;
                    }

                case "Moshtari"://انبار
                    {
                        if (clsOpenSTR.frmMoshtari == null)
                        {
                            clsOpenSTR.frmMoshtari = new انبار.strMoshtaris();
                            clsOpenSTR.frmMoshtari.MdiParent = clsGeneralModule.frmMain;
                            clsOpenSTR.frmMoshtari.Show();
                        }
                        else
                        {
                            clsOpenSTR.frmMoshtari.Activate();
                        }
                        break;
                    }

                case "Vahed"://انبار
                    {
                        if (clsOpenSTR.frmVahed == null)
                        {
                            clsOpenSTR.frmVahed = new انبار.strParamtrVorodi(انبار.strParamtrVorodi.frmName.Vahed);
                            clsOpenSTR.frmVahed.MdiParent = clsGeneralModule.frmMain;
                            clsOpenSTR.frmVahed.Show();
                        }
                        else
                        {
                            clsOpenSTR.frmVahed.Activate();
                        }
                        break;
                    }
                case "Mantaghe"://انبار
                    {
                        if (clsOpenSTR.frmMantaghe == null)
                        {
                            // The enum value is frmName.Mantagh while the key is "Mantaghe". Keep
                            // them paired here when renaming either.
                            clsOpenSTR.frmMantaghe = new انبار.strParamtrVorodi(انبار.strParamtrVorodi.frmName.Mantagh);
                            clsOpenSTR.frmMantaghe.MdiParent = clsGeneralModule.frmMain;
                            clsOpenSTR.frmMantaghe.Show();
                        }
                        else
                        {
                            clsOpenSTR.frmMantaghe.Activate();
                        }
                        break;
                    }

                case "Anbar"://انبار
                    {
                        if (clsOpenSTR.frmAnbar == null)
                        {
                            clsOpenSTR.frmAnbar = new انبار.strAnbar();
                            clsOpenSTR.frmAnbar.MdiParent = clsGeneralModule.frmMain;
                            clsOpenSTR.frmAnbar.Show();
                        }
                        else
                        {
                            clsOpenSTR.frmAnbar.Activate();
                        }
                        break;
                    }
                case "AnalizSefaresh"://انبار
                    {
                        if (clsOpenSTR.frmAnalizTolid == null)
                        {
                            clsOpenSTR.frmAnalizTolid = new انبار.strAnalizTolid();
                            clsOpenSTR.frmAnalizTolid.MdiParent = clsGeneralModule.frmMain;
                            clsOpenSTR.frmAnalizTolid.Show();
                        }
                        else
                        {
                            clsOpenSTR.frmAnalizTolid.Activate();
                        }
                        break;
                    }
                case "CalcMojEnd"://انبار
                    {
                        // Modal dialog for "CalcMojEnd". It is built fresh, and ShowDialog blocks
                        // until it closes.
                        انبار.dlgStrCalcMojEnd dlg = new انبار.dlgStrCalcMojEnd();
                        dlg.ShowDialog();
                        // A form shown with ShowDialog is not disposed when it closes, so Dispose
                        // is called explicitly once ShowDialog returns.
                        dlg.Dispose();
                        break;
                    }
                case "AnbarGardani"://انبار
                    {
                        if (clsOpenSTR.frmAnbarGardani == null)
                        {
                            clsOpenSTR.frmAnbarGardani = new انبار.strListAnbarGardani(انبار.strListAnbarGardani.frmName.None);
                            clsOpenSTR.frmAnbarGardani.MdiParent = clsGeneralModule.frmMain;
                            clsOpenSTR.frmAnbarGardani.Show();
                        }
                        else
                        {
                            clsOpenSTR.frmAnbarGardani.Activate();
                        }
                        break;
                    }
                case "RptAnbarGardani":
                    {
                        // Modal report dialogs are created per request and never stored in a
                        // field, so repeated requests open a new dialog each time.
                        انبار.rptfrmStrAnbarGardani dlg = new انبار.rptfrmStrAnbarGardani();
                        dlg.ShowDialog();
                        break;
                    }
                case "RptAnbarGardaniHds":
                    {
                        انبار.rptfrmStrAnbarList dlg = new انبار.rptfrmStrAnbarList();
                        dlg.ShowDialog();
                        break;
                    }
                case "KhFactorsR"://انبار
                    {
                        if ((clsOpenSTR.frmRFactorShow == null))
                        {
                            // The true argument is the only difference from the "KhFactors"
                            // construction.
                            clsOpenSTR.frmRFactorShow = new strFactorShow(clsGeneralModule.frmMain, true);
                            clsOpenSTR.frmRFactorShow.MdiParent = clsGeneralModule.frmMain;
                            clsOpenSTR.frmRFactorShow.Show();
                        }
                        else
                        {
                            clsOpenSTR.frmRFactorShow.Activate();
                        }
                        break;
                    }
                case "RptMizanForosh":
                    {
                        // One dialog type serves most report keys. The RptName value passed to the
                        // constructor selects the report.
                        انبار.rptfrmStrMIS dlg = new انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.RptMizanForosh);
                        dlg.ShowDialog();
                        break;
                    }
                case "RptTarazKalaPrsn":
                    {
                        انبار.rptfrmStrMIS dlg = new انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.RptMISHsbPrsn);
                        dlg.ShowDialog();
                        break;
                    }
                case "RptMISForosh":
                    {
                        انبار.rptfrmStrMIS dlg = new انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.RptMISForosh);
                        dlg.ShowDialog();
                        break;
                    }
                case "RptMISForoshSeda":
                    {
                        // The key "RptMISForoshSeda" maps to RptName.RptDiffKhridFrshPishbini.
                        // Keys and enum names do not follow one rule, so this switch is the only
                        // mapping.
                        انبار.rptfrmStrMIS dlg = new انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.RptDiffKhridFrshPishbini);
                        dlg.ShowDialog();
                        break;
                    }
                case "RptMISKhMah":
                    {
                        انبار.rptfrmStrMIS dlg = new انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.RptKhMonth);
                        dlg.ShowDialog();
                        break;
                    }
                case "RptMISFMah":
                    {
                        انبار.rptfrmStrMIS dlg = new انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.RptFMonth);
                        dlg.ShowDialog();
                        break;
                    }
                case "RptMISForoshPrsn":
                    {
                        // This key uses a different dialog type, rptfrmStrMISForoshPrsn, with its
                        // own RptName enum.
                        var dlg = new انبار.rptfrmStrMISForoshPrsn(انبار.rptfrmStrMISForoshPrsn.RptName.RptForoshPrsn);
                        dlg.ShowDialog();
                        break;
                    }
                case "RptprfrmStrMIS":
                    {
                        // The key "RptprfrmStrMIS" selects RptName.RptKharidForosh.
                        انبار.rptfrmStrMIS dlg = new انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.RptKharidForosh);
                        dlg.ShowDialog();
                        break;
                    }
                case "RptAddRemKala":
                    {
                        // The key "RptAddRemKala" selects RptName.RptSodKala.
                        انبار.rptfrmStrMIS dlg = new انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.RptSodKala);
                        dlg.ShowDialog();
                        break;
                    }
                case "RptDiffForKharKalaFrshSefar":
                    {
                        // The key "RptDiffForKharKalaFrshSefar" selects RptName.RptDiffForsoh.
                        انبار.rptfrmStrMIS dlg = new انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.RptDiffForsoh);
                        dlg.ShowDialog();
                        break;
                    }
                case "RptSefareshKala":
                    {
                        انبار.rptfrmStrMIS dlg = new انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.RptSefareshKala);
                        dlg.ShowDialog();
                        break;
                    }
                case "RptSefareshMonth":
                    {
                        انبار.rptfrmStrMIS dlg = new انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.RptSefareshMonth);
                        dlg.ShowDialog();
                        break;
                    }
                default:
                    {
                        // An unknown key shows an information message through
                        // Class_Library.MessageBox. Nothing is opened and no exception is thrown.
                        Class_Library.MessageBox.ShowMessage("فرم مورد نظر یافت نشد", Class_Library.MessageBox.MessageDlgType.Information);
                        break;
                    }
            }
        }

        /// <summary>
        /// Closing handler shared by every tracked window. The property setters attach it. It finds
        /// the field that holds the closing sender, disposes that window and nulls the field so
        /// OpenForms creates a new one next time.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void MdiChild_Closing(object sender, CancelEventArgs e)
        {
            // If an earlier Closing handler has set Cancel, the window stays open. Returning here
            // keeps its field set, so OpenForms goes on activating it instead of building a
            // duplicate.
            if ((e.Cancel))
            {
                return;
            }
            // Each field is compared to the sender by reference, and the first match wins. A
            // sender that matches no field, such as a replaced "Sefaresh" window, is left as it
            // is.
            if (sender == clsOpenSTR.frmFactorsShow)
            {
                // Dispose is called through the field before it is cleared. Setting the property
                // to null then unhooks this handler from the disposed window.
                clsOpenSTR.frmFactorsShow.Dispose();
                clsOpenSTR.frmFactorsShow = null;
            }
            else if (sender == clsOpenSTR.frmSefaresh)
            {
                // Clearing the field here lets a "Sefaresh" window be reopened. The refresh below
                // runs only after this one is disposed.
                clsOpenSTR.frmSefaresh.Dispose();
                clsOpenSTR.frmSefaresh = null;
                // frmSabtSefaresh is refreshed only when it is open. If it is null, nothing else
                // happens.
                if ((clsOpenSTR.frmSabtSefaresh != null))
                {
                    // btnRefresh_Click is called directly on the open frmSabtSefaresh instance.
                    clsOpenSTR.frmSabtSefaresh.btnRefresh_Click();
                }
            }
            else if (sender == clsOpenSTR.frmSabtSefaresh)
            {
                clsOpenSTR.frmSabtSefaresh.Dispose();
                clsOpenSTR.frmSabtSefaresh = null;
            }
            else if (sender == clsOpenSTR.frmAnbar)
            {
                clsOpenSTR.frmAnbar.Dispose();
                clsOpenSTR.frmAnbar = null;
            }
            else if (sender == clsOpenSTR.frmKAFactor)
            {
                clsOpenSTR.frmKAFactor.Dispose();
                clsOpenSTR.frmKAFactor = null;
            }
            else if (sender == clsOpenSTR.frmKala)
            {
                clsOpenSTR.frmKala.Dispose();
                clsOpenSTR.frmKala = null;
            }
            else if (sender == clsOpenSTR.frmMoshtari)
            {
                clsOpenSTR.frmMoshtari.Dispose();
                clsOpenSTR.frmMoshtari = null;
            }
            else if (sender == clsOpenSTR.frmMojodi)
            {
                clsOpenSTR.frmMojodi.Dispose();
                clsOpenSTR.frmMojodi = null;
            }
            else if (sender == clsOpenSTR.frmCalcMojEnd)
            {
                clsOpenSTR.frmCalcMojEnd.Dispose();
                clsOpenSTR.frmCalcMojEnd = null;
            }
            else if (sender == clsOpenSTR.frmAnalizTolid)
            {
                clsOpenSTR.frmAnalizTolid.Dispose();
                clsOpenSTR.frmAnalizTolid = null;
            }
            else if (sender == clsOpenSTR.frmAnbarGardani)
            {
                clsOpenSTR.frmAnbarGardani.Dispose();
                clsOpenSTR.frmAnbarGardani = null;
            }
            else if (sender == clsOpenSTR.frmVahed)
            {
                // frmVahed, frmGrpKala, frmGrpMoshtari and frmMantaghe share a type, so only the
                // reference comparison decides which of them is cleared.
                clsOpenSTR.frmVahed.Dispose();
                clsOpenSTR.frmVahed = null;
            }
            else if (sender == clsOpenSTR.frmGrpKala)
            {
                clsOpenSTR.frmGrpKala.Dispose();
                clsOpenSTR.frmGrpKala = null;
            }
            else if (sender == clsOpenSTR.frmGrpMoshtari)
            {
                clsOpenSTR.frmGrpMoshtari.Dispose();
                clsOpenSTR.frmGrpMoshtari = null;
            }
            else if (sender == clsOpenSTR.frmMantaghe)
            {
                clsOpenSTR.frmMantaghe.Dispose();
                clsOpenSTR.frmMantaghe = null;
            }
            else if (sender == clsOpenSTR.frmTshKala)
            {
                clsOpenSTR.frmTshKala.Dispose();
                clsOpenSTR.frmTshKala = null;
            }
            else if (sender == clsOpenSTR.frmRFactorShow)
            {
                // This branch clears only the "KhFactorsR" window. The "KhFactors" window is
                // handled by the first branch.
                clsOpenSTR.frmRFactorShow.Dispose();
                clsOpenSTR.frmRFactorShow = null;
            }
            else if (sender == clsOpenSTR.frmMoveMojodi)
            {
                // The last branch. A window tracked in a new field needs its own branch here, or
                // its reference stays set after it closes and OpenForms would try to activate a
                // disposed form.
                clsOpenSTR.frmMoveMojodi.Dispose();
                clsOpenSTR.frmMoveMojodi = null;
            }
        }
    }
}
