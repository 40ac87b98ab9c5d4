using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using COMExcelFinal;
using Component_Library;
using Microsoft.Office.Interop;

namespace الماس
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class cbnDP : clsForm
    {
        private System.ComponentModel.IContainer components;

        public int P_No = -1;
        public int R_No = -1;
        public bool inFactor = false;
        public string F_No;
        public string Kh_No;
        public bool inEdit = false;
        public short kind;
        private string lastCode;
        private string codeP;
        private string CodeC;
        private short styleIndx;
        private bool timer_color = false;
        public bool dis_no;
        public frmName mformName;
        private System.Data.DataTable dtNghdBnk = new System.Data.DataTable("dtNghdBnk");
        private System.Data.DataView dvNghdBnk = new System.Data.DataView();
        private short nStatus;
        private short nCheck;
        private short nDate;
        private short nMab;
        private short nKind;
        private short nCode;
        private short nCodeName;
        private bool checkChanged = false;
        private bool checkMsg = false;
        private bool checkPopup = false;

        public cbnDP(frmName formName)
        {
            Closing += cbnDP_Closing;
            KeyDown += cbnDP_KeyDown;
            Load += cbnDaryaft_Load;
            mformName = formName;
            InitializeComponent();
            if (mformName == frmName.RecycleDP)
            {
                DataGridTableStyleControl1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Orange;
                DataGridTableStyleControl2.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Orange;
                lblTitle.Color2 = System.Drawing.Color.FromArgb(234, 179, 64);
                lblTitle.Shadow = System.Drawing.Color.SaddleBrown;
                lblTitle.ForeColor = System.Drawing.Color.FloralWhite;
                btnClose.SchemeColor = Component_Library.MaskButton.Scheme.Orange;
                grpCheck.ForeColor = System.Drawing.Color.Chocolate;
                grpSum.ForeColor = System.Drawing.Color.Chocolate;
                grpRadif.ForeColor = System.Drawing.Color.Chocolate;
                lblSum.ForeColor = System.Drawing.Color.Orange;
                lblSumCheck.ForeColor = System.Drawing.Color.Orange;
                lblSumNaghd.ForeColor = System.Drawing.Color.Orange;
                txtMarkaz.BackColor = System.Drawing.Color.OldLace;
                txtMabD.BackColor = System.Drawing.Color.OldLace;
                txtSanad.BackColor = System.Drawing.Color.OldLace;
                txtGhest.BackColor = System.Drawing.Color.OldLace;
                txtFactor.BackColor = System.Drawing.Color.OldLace;
                txtSanad.BackColor = System.Drawing.Color.OldLace;
                txtMande.BackColor = System.Drawing.Color.OldLace;
                txtMoshtariTitle.BackColor = System.Drawing.Color.OldLace;
                txtBank.BackColor = System.Drawing.Color.OldLace;
                txtNoJary.BackColor = System.Drawing.Color.OldLace;
            }
        }

        // Form overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        [System.Runtime.CompilerServices.AccessedThroughProperty("Label19")]
        private System.Windows.Forms.Label _Label19;
        [System.Runtime.CompilerServices.AccessedThroughProperty("lblSumNaghd")]
        private System.Windows.Forms.Label _lblSumNaghd;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Label21")]
        private System.Windows.Forms.Label _Label21;
        [System.Runtime.CompilerServices.AccessedThroughProperty("lblSumCheck")]
        private System.Windows.Forms.Label _lblSumCheck;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Label24")]
        private System.Windows.Forms.Label _Label24;
        [System.Runtime.CompilerServices.AccessedThroughProperty("lblSum")]
        private System.Windows.Forms.Label _lblSum;
        [System.Runtime.CompilerServices.AccessedThroughProperty("grpSum")]
        private System.Windows.Forms.GroupBox _grpSum;
        [System.Runtime.CompilerServices.AccessedThroughProperty("colSerial")]
        private Component_Library.DataGridTextBoxColumnControl _colSerial;

        internal virtual Component_Library.DataGridTextBoxColumnControl colSerial
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _colSerial;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _colSerial = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("DataGridTableStyleControl3")]
        private Component_Library.DataGridTableStyleControl _DataGridTableStyleControl3;

        internal virtual Component_Library.DataGridTableStyleControl DataGridTableStyleControl3
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _DataGridTableStyleControl3;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _DataGridTableStyleControl3 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("ToolTip1")]
        private System.Windows.Forms.ToolTip _ToolTip1;

        internal virtual System.Windows.Forms.ToolTip ToolTip1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _ToolTip1;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ToolTip1 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("btnRaas")]
        private System.Windows.Forms.Button _btnRaas;

        internal virtual System.Windows.Forms.Button btnRaas
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _btnRaas;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnRaas != null)
                {
                    _btnRaas.Click -= btnRaas_Click;
                }
                _btnRaas = value;
                if (_btnRaas != null)
                {
                    _btnRaas.Click += btnRaas_Click;
                }
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("StatusStrip1")]
        private System.Windows.Forms.StatusStrip _StatusStrip1;

        internal virtual System.Windows.Forms.StatusStrip StatusStrip1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _StatusStrip1;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _StatusStrip1 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("ToolStripStatusLabel1")]
        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel1;

        internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _ToolStripStatusLabel1;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripStatusLabel1 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("tssDate")]
        private System.Windows.Forms.ToolStripStatusLabel _tssDate;

        internal virtual System.Windows.Forms.ToolStripStatusLabel tssDate
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _tssDate;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tssDate = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("ToolStripStatusLabel3")]
        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel3;

        internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel3
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _ToolStripStatusLabel3;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripStatusLabel3 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("tssCount")]
        private System.Windows.Forms.ToolStripStatusLabel _tssCount;

        internal virtual System.Windows.Forms.ToolStripStatusLabel tssCount
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _tssCount;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tssCount = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("tssMab")]
        private System.Windows.Forms.ToolStripStatusLabel _tssMab;

        internal virtual System.Windows.Forms.ToolStripStatusLabel tssMab
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _tssMab;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tssMab = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("cmbKindC")]
        private Component_Library.CustomComboBox _cmbKindC;

        internal virtual Component_Library.CustomComboBox cmbKindC
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmbKindC;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _cmbKindC = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("Label6")]
        private System.Windows.Forms.Label _Label6;

        internal virtual System.Windows.Forms.Label Label6
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label6;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label6 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("Panel4")]
        private System.Windows.Forms.Panel _Panel4;

        internal virtual System.Windows.Forms.Panel Panel4
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Panel4;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Panel4 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("Label9")]
        private System.Windows.Forms.Label _Label9;

        internal virtual System.Windows.Forms.Label Label9
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label9;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label9 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("txtMarkaz")]
        private System.Windows.Forms.Label _txtMarkaz;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Label1")]
        private System.Windows.Forms.Label _Label1;

        internal virtual System.Windows.Forms.Label Label1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label1;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label1 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("Label2")]
        private System.Windows.Forms.Label _Label2;

        internal virtual System.Windows.Forms.Label Label2
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label2;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label2 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("btnRowDel")]
        private Component_Library.MaskButton _btnRowDel;

        internal virtual Component_Library.MaskButton btnRowDel
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _btnRowDel;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _btnRowDel = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("btnRowNew")]
        private Component_Library.MaskButton _btnRowNew;

        internal virtual Component_Library.MaskButton btnRowNew
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _btnRowNew;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _btnRowNew = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("btnClose")]
        private Component_Library.MaskButton _btnClose;
        [System.Runtime.CompilerServices.AccessedThroughProperty("btnDelete")]
        private Component_Library.MaskButton _btnDelete;

        internal virtual Component_Library.MaskButton btnDelete
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _btnDelete;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnDelete != null)
                {
                    _btnDelete.Click -= btnDelete_Click;
                }
                _btnDelete = value;
                if (_btnDelete != null)
                {
                    _btnDelete.Click += btnDelete_Click;
                }
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("btnEdit")]
        private Component_Library.MaskButton _btnEdit;

        internal virtual Component_Library.MaskButton btnEdit
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _btnEdit;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnEdit != null)
                {
                    _btnEdit.Click -= btnEdit_Click;
                }
                _btnEdit = value;
                if (_btnEdit != null)
                {
                    _btnEdit.Click += btnEdit_Click;
                }
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("btnSave")]
        private Component_Library.MaskButton _btnSave;

        internal virtual Component_Library.MaskButton btnSave
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _btnSave;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnSave != null)
                {
                    _btnSave.Click -= btnSave_Click;
                }
                _btnSave = value;
                if (_btnSave != null)
                {
                    _btnSave.Click += btnSave_Click;
                }
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("grdNghdBnk")]
        private Component_Library.DataGridControl _grdNghdBnk;

        internal virtual Component_Library.DataGridControl grdNghdBnk
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _grdNghdBnk;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_grdNghdBnk != null)
                {
                    _grdNghdBnk.Paint -= grdNghdBnk_Paint;
                }
                _grdNghdBnk = value;
                if (_grdNghdBnk != null)
                {
                    _grdNghdBnk.Paint += grdNghdBnk_Paint;
                }
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("Label5")]
        private System.Windows.Forms.Label _Label5;

        internal virtual System.Windows.Forms.Label Label5
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label5;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label5 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("txtSanad")]
        private System.Windows.Forms.Label _txtSanad;
        [System.Runtime.CompilerServices.AccessedThroughProperty("btnSanad")]
        private Component_Library.MaskButton _btnSanad;

        internal virtual Component_Library.MaskButton btnSanad
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _btnSanad;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _btnSanad = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("lblSpace")]
        private System.Windows.Forms.Label _lblSpace;

        internal virtual System.Windows.Forms.Label lblSpace
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _lblSpace;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _lblSpace = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("txtNo")]
        private Component_Library.MaskTextBox _txtNo;

        internal virtual Component_Library.MaskTextBox txtNo
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txtNo;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _txtNo = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("txtDate")]
        private Component_Library.PopupComboBox _txtDate;

        internal virtual Component_Library.PopupComboBox txtDate
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txtDate;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _txtDate = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("lblMande")]
        private System.Windows.Forms.Label _lblMande;

        internal virtual System.Windows.Forms.Label lblMande
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _lblMande;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _lblMande = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("txtMande")]
        private System.Windows.Forms.Label _txtMande;
        [System.Runtime.CompilerServices.AccessedThroughProperty("lblDP")]
        private System.Windows.Forms.Label _lblDP;

        internal virtual System.Windows.Forms.Label lblDP
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _lblDP;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _lblDP = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("lblKharidForosh")]
        private System.Windows.Forms.Label _lblKharidForosh;

        internal virtual System.Windows.Forms.Label lblKharidForosh
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _lblKharidForosh;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _lblKharidForosh = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("DataGridTableStyleControl1")]
        private Component_Library.DataGridTableStyleControl _DataGridTableStyleControl1;
        [System.Runtime.CompilerServices.AccessedThroughProperty("DataGridTableStyleControl2")]
        private Component_Library.DataGridTableStyleControl _DataGridTableStyleControl2;
        [System.Runtime.CompilerServices.AccessedThroughProperty("txtMoshtari")]
        private Component_Library.PopupComboBox _txtMoshtari;

        internal virtual Component_Library.PopupComboBox txtMoshtari
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txtMoshtari;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _txtMoshtari = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("txtMoshtariTitle")]
        private System.Windows.Forms.Label _txtMoshtariTitle;
        [System.Runtime.CompilerServices.AccessedThroughProperty("colRecordNumber")]
        private Component_Library.DataGridTextBoxColumnControl _colRecordNumber;

        internal virtual Component_Library.DataGridTextBoxColumnControl colRecordNumber
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _colRecordNumber;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _colRecordNumber = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("colCode")]
        private Component_Library.DataGridTextBoxColumnControl _colCode;

        internal virtual Component_Library.DataGridTextBoxColumnControl colCode
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _colCode;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _colCode = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("colCodeName")]
        private Component_Library.DataGridTextBoxColumnControl _colCodeName;

        internal virtual Component_Library.DataGridTextBoxColumnControl colCodeName
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _colCodeName;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _colCodeName = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("colCheck")]
        private Component_Library.DataGridTextBoxColumnControl _colCheck;

        internal virtual Component_Library.DataGridTextBoxColumnControl colCheck
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _colCheck;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _colCheck = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("colKindDP")]
        private Component_Library.DataGridTextBoxColumnControl _colKindDP;

        internal virtual Component_Library.DataGridTextBoxColumnControl colKindDP
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _colKindDP;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _colKindDP = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("colDate")]
        private Component_Library.DataGridTextBoxColumnControl _colDate;

        internal virtual Component_Library.DataGridTextBoxColumnControl colDate
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _colDate;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _colDate = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("colMab")]
        private Component_Library.DataGridTextBoxColumnControl _colMab;

        internal virtual Component_Library.DataGridTextBoxColumnControl colMab
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _colMab;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _colMab = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("colStatus")]
        private Component_Library.DataGridTextBoxColumnControl _colStatus;

        internal virtual Component_Library.DataGridTextBoxColumnControl colStatus
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _colStatus;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _colStatus = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("grpCheck")]
        private System.Windows.Forms.GroupBox _grpCheck;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Label4")]
        private System.Windows.Forms.Label _Label4;

        internal virtual System.Windows.Forms.Label Label4
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label4;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label4 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("Label7")]
        private System.Windows.Forms.Label _Label7;

        internal virtual System.Windows.Forms.Label Label7
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label7;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label7 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("txtBank")]
        private System.Windows.Forms.Label _txtBank;
        [System.Runtime.CompilerServices.AccessedThroughProperty("txtNoJary")]
        private System.Windows.Forms.Label _txtNoJary;
        [System.Runtime.CompilerServices.AccessedThroughProperty("cmdEditHdr")]
        private SqlCommand _cmdEditHdr;

        internal virtual SqlCommand cmdEditHdr
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmdEditHdr;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _cmdEditHdr = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("cmdInsITM")]
        private SqlCommand _cmdInsITM;

        internal virtual SqlCommand cmdInsITM
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmdInsITM;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _cmdInsITM = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("cmdInsHdr")]
        private SqlCommand _cmdInsHdr;

        internal virtual SqlCommand cmdInsHdr
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmdInsHdr;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _cmdInsHdr = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("cmdDelITM")]
        private SqlCommand _cmdDelITM;

        internal virtual SqlCommand cmdDelITM
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmdDelITM;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _cmdDelITM = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("cmdSetEditPayment")]
        private SqlCommand _cmdSetEditPayment;

        internal virtual SqlCommand cmdSetEditPayment
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmdSetEditPayment;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _cmdSetEditPayment = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("txtFactor")]
        private System.Windows.Forms.Label _txtFactor;
        [System.Runtime.CompilerServices.AccessedThroughProperty("cmdDelPayment")]
        private SqlCommand _cmdDelPayment;

        internal virtual SqlCommand cmdDelPayment
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmdDelPayment;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _cmdDelPayment = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("Label10")]
        private System.Windows.Forms.Label _Label10;

        internal virtual System.Windows.Forms.Label Label10
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label10;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label10 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("txtSharh")]
        private Component_Library.MaskTextBox _txtSharh;

        internal virtual Component_Library.MaskTextBox txtSharh
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txtSharh;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _txtSharh = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("Label8")]
        private System.Windows.Forms.Label _Label8;

        internal virtual System.Windows.Forms.Label Label8
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label8;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label8 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("txtMabD")]
        private Component_Library.MaskTextBox _txtMabD;
        [System.Runtime.CompilerServices.AccessedThroughProperty("lblArzSymbol")]
        private System.Windows.Forms.Label _lblArzSymbol;

        internal virtual System.Windows.Forms.Label lblArzSymbol
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _lblArzSymbol;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _lblArzSymbol = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("grpTitle")]
        private System.Windows.Forms.GroupBox _grpTitle;

        internal virtual System.Windows.Forms.GroupBox grpTitle
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _grpTitle;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _grpTitle = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("grpRadif")]
        private System.Windows.Forms.GroupBox _grpRadif;
        [System.Runtime.CompilerServices.AccessedThroughProperty("cmdExportSanad")]
        private SqlCommand _cmdExportSanad;

        internal virtual SqlCommand cmdExportSanad
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmdExportSanad;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _cmdExportSanad = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("SqlCommand1")]
        private SqlCommand _SqlCommand1;

        internal virtual SqlCommand SqlCommand1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _SqlCommand1;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _SqlCommand1 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("SqlCommand2")]
        private SqlCommand _SqlCommand2;

        internal virtual SqlCommand SqlCommand2
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _SqlCommand2;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _SqlCommand2 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("SqlCommand4")]
        private SqlCommand _SqlCommand4;

        internal virtual SqlCommand SqlCommand4
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _SqlCommand4;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _SqlCommand4 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("SqlCommand5")]
        private SqlCommand _SqlCommand5;

        internal virtual SqlCommand SqlCommand5
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _SqlCommand5;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _SqlCommand5 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("btnNext")]
        private Component_Library.MaskButton _btnNext;

        internal virtual Component_Library.MaskButton btnNext
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _btnNext;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnNext != null)
                {
                    _btnNext.Click -= btnNext_Click;
                }
                _btnNext = value;
                if (_btnNext != null)
                {
                    _btnNext.Click += btnNext_Click;
                }
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("btnPreview")]
        private Component_Library.MaskButton _btnPreview;

        internal virtual Component_Library.MaskButton btnPreview
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _btnPreview;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnPreview != null)
                {
                    _btnPreview.Click -= btnPreview_Click;
                }
                _btnPreview = value;
                if (_btnPreview != null)
                {
                    _btnPreview.Click += btnPreview_Click;
                }
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("btnNew")]
        private Component_Library.MaskButton _btnNew;

        internal virtual Component_Library.MaskButton btnNew
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _btnNew;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnNew != null)
                {
                    _btnNew.Click -= btnNew_Click;
                }
                _btnNew = value;
                if (_btnNew != null)
                {
                    _btnNew.Click += btnNew_Click;
                }
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("lblTitle")]
        private Component_Library.CustomLabel _lblTitle;
        [System.Runtime.CompilerServices.AccessedThroughProperty("lblSpace1")]
        private System.Windows.Forms.Label _lblSpace1;

        internal virtual System.Windows.Forms.Label lblSpace1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _lblSpace1;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _lblSpace1 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("lblMandeAcc")]
        private System.Windows.Forms.Label _lblMandeAcc;

        internal virtual System.Windows.Forms.Label lblMandeAcc
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _lblMandeAcc;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _lblMandeAcc = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("btnMandeAcc")]
        private Component_Library.MaskButton _btnMandeAcc;

        internal virtual Component_Library.MaskButton btnMandeAcc
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _btnMandeAcc;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _btnMandeAcc = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("Label11")]
        private System.Windows.Forms.Label _Label11;

        internal virtual System.Windows.Forms.Label Label11
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label11;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label11 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("lblGhest")]
        private System.Windows.Forms.Label _lblGhest;

        internal virtual System.Windows.Forms.Label lblGhest
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _lblGhest;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _lblGhest = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("txtGhest")]
        private System.Windows.Forms.Label _txtGhest;
        [System.Runtime.CompilerServices.AccessedThroughProperty("btnGhest")]
        private Component_Library.MaskButton _btnGhest;

        internal virtual Component_Library.MaskButton btnGhest
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _btnGhest;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _btnGhest = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("lblSpace2")]
        private System.Windows.Forms.Label _lblSpace2;

        internal virtual System.Windows.Forms.Label lblSpace2
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _lblSpace2;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _lblSpace2 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("Panel1")]
        private System.Windows.Forms.Panel _Panel1;

        internal virtual System.Windows.Forms.Panel Panel1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Panel1;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Panel1 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("btnSMS")]
        private Component_Library.MaskButton _btnSMS;

        internal virtual Component_Library.MaskButton btnSMS
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _btnSMS;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnSMS != null)
                {
                    _btnSMS.Click -= btnSMS_Click;
                }
                _btnSMS = value;
                if (_btnSMS != null)
                {
                    _btnSMS.Click += btnSMS_Click;
                }
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("Timer1")]
        private Timer _Timer1;

        internal virtual Timer Timer1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Timer1;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Timer1 = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("PopupMoshtari")]
        private dlgAccMenuCode _PopupMoshtari;

        internal virtual dlgAccMenuCode PopupMoshtari
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _PopupMoshtari;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _PopupMoshtari = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("PopupGhest")]
        private dlgAccMenuCode _PopupGhest;

        internal virtual dlgAccMenuCode PopupGhest
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _PopupGhest;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _PopupGhest = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("PopupCode")]
        private dlgAccMenuAcc _PopupCode;

        internal virtual dlgAccMenuAcc PopupCode
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _PopupCode;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _PopupCode = value;
            }
        }
        [System.Runtime.CompilerServices.AccessedThroughProperty("PopupCheck")]
        private dlgAccMenuCheck _PopupCheck;

        internal virtual dlgAccMenuCheck PopupCheck
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _PopupCheck;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _PopupCheck = value;
            }
        }

    }

}
