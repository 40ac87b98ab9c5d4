/*
 * Declares the fields and lifecycle of a Windows Forms form that derives from clsForm. It holds
 * private backing fields for its controls, SQL commands, grid columns and popups, plus working
 * state for editing records. The constructor attaches the form's own KeyDown, Load and Closing
 * handlers, resets the record numbers and edit flag, creates an empty table and view, and keeps
 * the passed form-name value. It then builds the controls through InitializeComponent. Dispose
 * releases the components container when disposing is true, then hands over to the base class.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Component_Library;

namespace الماس
{
    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated]
    public partial class cbnEnteghal : clsForm
    {
        /// <summary>
        /// Container for components that need disposal; it may be null, which is why Dispose checks
        /// it before disposing it.
        /// </summary>
        private IContainer components;

        /// <summary>
        /// Each AccessedThroughProperty attribute ties the private field below it to the property
        /// whose name it gives. The field holds the object, while code reads and assigns it through
        /// that property name. The same pattern repeats for every control, command, column and
        /// popup field that follows.
        /// </summary>
        [AccessedThroughProperty("StatusStrip1")]
        private StatusStrip _StatusStrip1;
        [AccessedThroughProperty("ToolStripStatusLabel1")]
        private ToolStripStatusLabel _ToolStripStatusLabel1;
        [AccessedThroughProperty("GroupBox2")]
        private GroupBox _GroupBox2;
        [AccessedThroughProperty("Panel2")]
        private Panel _Panel2;
        [AccessedThroughProperty("Label7")]
        private Label _Label7;
        [AccessedThroughProperty("txtBank")]
        private Label _txtBank;
        [AccessedThroughProperty("Label6")]
        private Label _Label6;
        [AccessedThroughProperty("txtCheck")]
        private Label _txtCheck;
        [AccessedThroughProperty("cmbKindC")]
        private CustomComboBox _cmbKindC;
        [AccessedThroughProperty("Label4")]
        private Label _Label4;
        [AccessedThroughProperty("Panel1")]
        private Panel _Panel1;
        [AccessedThroughProperty("Label9")]
        private Label _Label9;
        [AccessedThroughProperty("txtMarkaz")]
        private Label _txtMarkaz;
        [AccessedThroughProperty("Label1")]
        private Label _Label1;
        [AccessedThroughProperty("Label2")]
        private Label _Label2;
        [AccessedThroughProperty("Label15")]
        private Label _Label15;
        [AccessedThroughProperty("btnRowDel")]
        private MaskButton _btnRowDel;
        [AccessedThroughProperty("btnRowNew")]
        private MaskButton _btnRowNew;
        [AccessedThroughProperty("btnDelete")]
        private MaskButton _btnDelete;
        [AccessedThroughProperty("btnEdit")]
        private MaskButton _btnEdit;
        [AccessedThroughProperty("btnSave")]
        private MaskButton _btnSave;
        [AccessedThroughProperty("Label3")]
        private Label _Label3;
        [AccessedThroughProperty("grdNghdBnk")]
        private DataGridControl _grdNghdBnk;
        [AccessedThroughProperty("Label5")]
        private Label _Label5;
        [AccessedThroughProperty("txtSanad")]
        private Label _txtSanad;
        [AccessedThroughProperty("btnSanad")]
        private MaskButton _btnSanad;
        [AccessedThroughProperty("lblSpace")]
        private Label _lblSpace;
        [AccessedThroughProperty("txtNo")]
        private MaskTextBox _txtNo;
        [AccessedThroughProperty("txtDate")]
        private PopupComboBox _txtDate;
        [AccessedThroughProperty("DataGridTableStyleControl1")]
        private DataGridTableStyleControl _DataGridTableStyleControl1;
        [AccessedThroughProperty("txtRadif")]
        private Label _txtRadif;
        [AccessedThroughProperty("GroupBox3")]
        private GroupBox _GroupBox3;
        [AccessedThroughProperty("Label24")]
        private Label _Label24;
        [AccessedThroughProperty("lblSum")]
        private Label _lblSum;
        /// <summary>
        /// SqlCommand objects kept as fields on the form, each reached through its named property
        /// like the controls above.
        /// </summary>
        [AccessedThroughProperty("cmdEditHdr")]
        private SqlCommand _cmdEditHdr;
        [AccessedThroughProperty("cmdInsHdr")]
        private SqlCommand _cmdInsHdr;
        [AccessedThroughProperty("cmdDelITM")]
        private SqlCommand _cmdDelITM;
        [AccessedThroughProperty("cmdSetEditPayment")]
        private SqlCommand _cmdSetEditPayment;
        [AccessedThroughProperty("cmdDelPayment")]
        private SqlCommand _cmdDelPayment;
        [AccessedThroughProperty("colRecordNumber")]
        private DataGridTextBoxColumnControl _colRecordNumber;
        [AccessedThroughProperty("colCode1")]
        private DataGridTextBoxColumnControl _colCode1;
        [AccessedThroughProperty("colCodeName1")]
        private DataGridTextBoxColumnControl _colCodeName1;
        [AccessedThroughProperty("colMab")]
        private DataGridTextBoxColumnControl _colMab;
        [AccessedThroughProperty("colCode2")]
        private DataGridTextBoxColumnControl _colCode2;
        [AccessedThroughProperty("colCodeName2")]
        private DataGridTextBoxColumnControl _colCodeName2;
        [AccessedThroughProperty("Panel3")]
        private Panel _Panel3;
        [AccessedThroughProperty("lblArzSymbol")]
        private Label _lblArzSymbol;
        [AccessedThroughProperty("txtMabD")]
        private MaskTextBox _txtMabD;
        [AccessedThroughProperty("Label8")]
        private Label _Label8;
        [AccessedThroughProperty("Label10")]
        private Label _Label10;
        [AccessedThroughProperty("txtSharh")]
        private MaskTextBox _txtSharh;
        [AccessedThroughProperty("cmdExportSanad")]
        private SqlCommand _cmdExportSanad;
        [AccessedThroughProperty("btnNext")]
        private MaskButton _btnNext;
        [AccessedThroughProperty("btnPreview")]
        private MaskButton _btnPreview;
        [AccessedThroughProperty("btnNew")]
        private MaskButton _btnNew;
        [AccessedThroughProperty("grpTitle")]
        private GroupBox _grpTitle;
        [AccessedThroughProperty("grpRadif")]
        private GroupBox _grpRadif;
        [AccessedThroughProperty("lblTitle")]
        private CustomLabel _lblTitle;
        [AccessedThroughProperty("Label11")]
        private Label _Label11;
        [AccessedThroughProperty("txtDateC")]
        private Label _txtDateC;
        [AccessedThroughProperty("Timer2")]
        private Timer _Timer2;

        /// <summary>
        /// P_No and R_No are public so other code can read or set them; the constructor starts both
        /// at -1 rather than the int default of 0.
        /// </summary>
        public int P_No;
        public int R_No;
        /// <summary>
        /// Public edit flag, set to false in the constructor.
        /// </summary>
        public bool inEdit;
        private string lastCode;
        private string codeP1;
        private string codeP2;
        private short kind;
        /// <summary>
        /// dtNghdBnk and dvNghdBnk are created in the constructor, so neither is null after
        /// construction. The view starts with no Table and exposes no rows until one is assigned.
        /// </summary>
        private DataTable dtNghdBnk;
        private DataView dvNghdBnk;
        /// <summary>
        /// Starts false in the constructor.
        /// </summary>
        private bool timer_color;
        /// <summary>
        /// dis_no is public and is not set here, so it keeps the bool default of false.
        /// </summary>
        public bool dis_no;
        /// <summary>
        /// Holds the formName argument given to the constructor.
        /// </summary>
        public cbnEnteghal.frmName mformName;

        [AccessedThroughProperty("PopupCode1")]
        private dlgAccMenuAcc _PopupCode1;
        [AccessedThroughProperty("PopupCode2")]
        private dlgAccMenuAcc _PopupCode2;
        [AccessedThroughProperty("PopupCheck")]
        private dlgAccMenuCheck _PopupCheck;

        /// <summary>
        /// indxRpt and newThread are not assigned in this file and start as null.
        /// </summary>
        private ToolStripItem indxRpt;
        private System.Threading.Thread newThread;

        public cbnEnteghal(cbnEnteghal.frmName formName)
        {
            // These handlers attach to the form's own events, not to child controls, so they can
            // be wired before InitializeComponent creates the controls. Load runs the handler
            // named cbnDaryaft_Load.
            this.KeyDown += new KeyEventHandler(cbnEnteghal_KeyDown);
            Load += new EventHandler(cbnDaryaft_Load);
            Closing += new CancelEventHandler(cbnEnteghal_Closing);
            // Both record numbers start at -1, so a fresh form holds neither 0 nor a real value
            // from other code.
            P_No = -1;
            R_No = -1;
            inEdit = false;
            // The table is given the name "dtNghdBnk", the same name as the field that holds it.
            dtNghdBnk = new DataTable("dtNghdBnk");
            dvNghdBnk = new DataView();
            timer_color = false;
            mformName = formName;
            // Runs after the state fields are set, so anything InitializeComponent triggers sees
            // P_No, R_No, inEdit, the table, the view and mformName already initialised.
            InitializeComponent();
        }

        [System.Diagnostics.DebuggerNonUserCode]
        protected override void Dispose(bool disposing)
        {
            // components is disposed only on the disposing path and only when it is not null.
            // base.Dispose runs in both cases, so the base form's cleanup always happens.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
