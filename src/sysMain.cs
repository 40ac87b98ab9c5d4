/*
 * Declares the main application window: fields for its tree view, panels, status labels, timers,
 * toolbar buttons, menus, tray icon and context menu, plus fields for other forms and reports it
 * keeps open. The constructor attaches the keyboard, drag-feedback, closing, load and
 * MDI-child-activation handlers. It then creates the exit and window menu items and stores itself
 * in clsGeneralModule.frmMain, all before InitializeComponent builds the controls. Dispose saves
 * the window's environment settings to an XML file beside the executable, releases the component
 * container and then asks the whole application to exit. A native keyboard-layout loader from
 * user32 is also declared.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.IO;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;
using Fentedor_2;
using Fentedor_4;
using Fentedor_5;
using Fentedor_3;
using Fentedor_CLL;
using Fentedor_FOL;
using Fentedor_Bar;
using Fentedor_6;
using Fentedor_7;
using Fentedor_RGC;
using Fentedor_COI;
using Component_Library;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;
using CrystalDecisions.Windows.Forms;
using Excel = Microsoft.Office.Interop.Excel;
using SSP1126.PcPos.Net2;
using EXCEPTION_EVENTARGS = Fentedor_2.EXCEPTION_EVENTARGS;
using FONT_EVENTARGS = Fentedor_2.FONT_EVENTARGS;
using KEYPRESS_ARGUMENT = Fentedor_2.KEYPRESS_ARGUMENT;
using KEYUP_ARGUMENT = Fentedor_2.KEYUP_ARGUMENT;
using MOUSE_ARGUMENT = Fentedor_2.MOUSE_ARGUMENT;
using MSGPASS_ARGUMENT = Fentedor_2.MSGPASS_ARGUMENT;
using Module = System.Reflection.Module;
using file = System.IO.File;
using utl = Fentedor_2.System2Module;
using differ = Fentedor_2.Differences;
using dt = Fentedor_2.Date_Time;
using _List = Fentedor_CLL.Lists_Class;
using clscmb = Fentedor_FOL.ControlCombo;

namespace الماس
{
    [DesignerGenerated()]
    public partial class sysMain : Form
    {

        // Form overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            // Settings are saved first, while the form and its controls are still undisposed. The
            // target path is the application's startup folder followed by EnvSettings.XML.
            var es = new clsEnvironmentSettings();
            es.SaveSettings(this, Application.StartupPath + @"\EnvSettings.XML");
            // disposing is false when the call comes from a finalizer, and then managed objects
            // must not be touched. components stays null when the designer created no
            // container-owned components.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            // The base class is disposed only after the container's components are released, as in
            // the standard designer dispose pattern.
            base.Dispose(disposing);
            // Disposing this window ends the application. Any exception from Application.Exit is
            // caught and discarded, so Dispose still returns normally.
            try
            {
                Application.Exit();
            }
            catch (Exception ex)
            {

            }
        }

        /// <summary>
        /// Designer-created controls and timers follow, each in an underscore-prefixed private
        /// field.
        /// </summary>
        private System.Data.DataView _dvMenu;

        private System.Windows.Forms.ImageList _ImgTreeView;

        private System.Windows.Forms.Splitter _Splitter1;

        private Component_Library.TreeViewControl _TreeView;

        private System.Windows.Forms.Panel _pnlOpend;

        private System.Windows.Forms.Panel _pnlColsed;

        private System.Windows.Forms.PictureBox _PictureBox2;

        private System.Windows.Forms.PictureBox _PictureBox1;

        private System.Windows.Forms.StatusStrip _StatusStrip1;

        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel1;

        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel2;

        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel3;

        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel4;

        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel5;

        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel6;

        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel7;

        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel8;

        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel9;

        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel10;

        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel11;

        private System.Windows.Forms.Timer _Timer1;

        private System.Windows.Forms.ToolStripProgressBar _ToolStripProgressBar1;

        private System.Windows.Forms.Timer _Timer2;

        private System.Windows.Forms.ToolStrip _ToolStrip1;

        private System.Windows.Forms.MenuStrip _MenuStrip1;

        private System.Windows.Forms.PictureBox _picFentedor;

        private System.Windows.Forms.ToolStripButton _tsb0;

        private System.Windows.Forms.ToolStripButton _tsb1;

        private System.Windows.Forms.ToolStripButton _tsb2;

        private System.Windows.Forms.ToolStripButton _tsb3;

        private System.Windows.Forms.ToolStripButton _tsb4;

        private System.Windows.Forms.ToolStripButton _tsb5;

        private System.Windows.Forms.ToolStripButton _tsb6;

        private System.Windows.Forms.ToolStripButton _tsb7;

        private System.Windows.Forms.ToolTip _ToolTip1;

        private System.Windows.Forms.ToolStripSeparator _toolStripSeparator;

        private System.Windows.Forms.ToolStripButton _btnPrint;

        private System.Windows.Forms.ToolStripButton _btnClose;

        private System.Windows.Forms.ToolStripSeparator _ToolStripSeparator1;

        private System.Windows.Forms.ToolStripButton _btnRefresh;

        private System.Windows.Forms.ToolStripSplitButton _btnPrint2;

        private System.Windows.Forms.ToolStripMenuItem _حوالهانبارToolStripMenuItem;

        private System.Windows.Forms.ToolStripMenuItem _فاکتورفروشToolStripMenuItem;

        private System.Windows.Forms.NotifyIcon _NotifyIcon1;

        private System.Windows.Forms.ContextMenuStrip _ContextMenuStrip1;

        private System.Windows.Forms.ToolStripMenuItem _tmnLockSystem;

        private System.Windows.Forms.ToolStripSeparator _ToolStripSeparator2;

        private System.Windows.Forms.ToolStripMenuItem _tmnExit;

        private System.Windows.Forms.ToolStripMenuItem _tmnAbout;

        private System.Windows.Forms.ToolStripMenuItem _فاکتورارزیToolStripMenuItem;

        private System.Windows.Forms.ToolStripSeparator _ToolStripSeparator3;

        private System.Windows.Forms.ToolStripButton _btnHelp;

        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel12;

        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel13;

        private System.Windows.Forms.ToolStripButton _btnExcel;

        private System.Windows.Forms.ToolStripSeparator _ToolStripSeparator4;

        private System.Windows.Forms.ToolStripMenuItem _فاکتورفروشاستانداردToolStripMenuItem;

        private System.Windows.Forms.ToolStripMenuItem _فاکتورفروشاستاندارد2ToolStripMenuItem;

        private System.Windows.Forms.ToolStripMenuItem _فاکتور8سانتیاستانداردToolStripMenuItem;

        private System.Windows.Forms.ToolStripSplitButton _btnPrint3;

        private System.Windows.Forms.ToolStripMenuItem _برگهToolStripMenuItem;

        private System.Windows.Forms.ToolStripMenuItem _برگهبانکToolStripMenuItem;

        private System.Windows.Forms.ToolStripMenuItem _چاپفاکتوروحوالهToolStripMenuItem;

        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel16;

        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel14;

        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabelِDate;

        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel15;

        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabeltime;

        private System.Windows.Forms.Timer _Timer3;

        private System.Windows.Forms.ToolStripMenuItem _A5ToolStripMenuItem1;

        /// <summary>
        /// ImgFentedor is the only public field declared here, so other classes can read or replace
        /// the image directly.
        /// </summary>
        public Image ImgFentedor;

        private System.Windows.Forms.ToolStripMenuItem _mnuExit;

        private System.Windows.Forms.ToolStripMenuItem _mnuWindow;

        private System.Windows.Forms.ToolStripItem endReport;

        /// <summary>
        /// The fields from here on keep references typed by other classes of the program. Each
        /// field holds its own instance, even where types repeat: _frmD and _frmP are both cbnDP,
        /// and _frmAshkhas, _frmHesabha and _frmPCheckM are all cbnEnteghal.
        /// </summary>
        private سیستمی.sysSearchInSanads _frmSearchSharh;

        private accSanad _frmSanad;

        private strFactor _frmFactor;

        private cbnDP _frmD;

        private cbnDP _frmP;

        private cbnKhadamat _frmKh;

        private cbnEnteghal _frmAshkhas;

        private cbnCheckDP _frmCheckDP;

        private cbnEnteghal _frmHesabha;

        private cbnEnteghal _frmPCheckM;

        /// <summary>
        /// _rptMISPeriodKala, _rptMISPeriodPerson and _rptMISPeriodACC share the misPrsnKalaPriod
        /// type but are three separate fields, so three instances can exist at once.
        /// </summary>
        private misPrsnKalaPriod _rptMISPeriodKala;

        private misPrsnKalaPriod _rptMISPeriodPerson;

        private misGrpHsbPrsn _rptMISPeriodGrp;

        private misPrsnKalaPriod _rptMISPeriodACC;

        private مدیریت.misDay _rptMISDay;

        private مدیریت.misCheck _rptMisCheck;

        private misTarazPrsn _rptMISTarazPrsn;

        private مدیریت.misManageCheck _rptAccMangeCheck;

        private مالی.accDefineCodes _rptMISCodes;

        // Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// NoInlining stops the JIT from inlining the constructor, so it always keeps its own frame
        /// on the call stack.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public sysMain()
        {
            // Handlers are attached before InitializeComponent runs. Load and MdiChildActivate
            // fire only later, once the form is shown or a child window is activated.
            this.KeyDown += frmMain_KeyDown;
            this.GiveFeedback += sysMain_GiveFeedback;
            this.Closing += sysMain_Closing;
            Load += frmMain_Load;
            this.MdiChildActivate += sysMain_MdiChildActivate;
            // mnuExit and mnuWindow receive fresh menu items before InitializeComponent, so they
            // are already non-null while the designer code runs.
            mnuExit = new ToolStripMenuItem();
            mnuWindow = new ToolStripMenuItem();
            // The form is registered in clsGeneralModule.frmMain before its controls exist. Any
            // code reached from InitializeComponent can therefore already find the main form
            // through that member, even though the controls are not yet built.
            clsGeneralModule.frmMain = this;
            InitializeComponent();
        }

        #region "Reports"
        #endregion "Reports"

        /// <summary>
        /// Imports the ANSI entry point LoadKeyboardLayoutA from user32. VBByRefStr marshals the
        /// identifier string by reference in the Visual Basic manner, and SetLastError lets
        /// Marshal.GetLastWin32Error report why a call failed. The first argument is a
        /// keyboard-layout identifier string, and flags selects how the layout is loaded and
        /// activated. The int result carries the layout handle, which is zero on failure.
        /// </summary>
        [DllImport("user32", EntryPoint = "LoadKeyboardLayoutA", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
        private static extern int LoadKeyboardLayout([MarshalAs(UnmanagedType.VBByRefStr)] ref string pwszKLID, int flags);
    }
}
