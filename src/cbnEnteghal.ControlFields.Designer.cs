using Fentedor_1;
using Al_3_BL;
using Component_Library;
using System;
using System.Windows.Forms;

namespace الماس
{
    public partial class cbnEnteghal : clsForm
    {
        internal virtual System.Windows.Forms.StatusStrip StatusStrip1 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _StatusStrip1;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _StatusStrip1 = value;
            }
        }
        internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel1 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _ToolStripStatusLabel1;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _ToolStripStatusLabel1 = value;
            }
        }



        internal virtual System.Windows.Forms.GroupBox GroupBox2 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _GroupBox2;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _GroupBox2 = value;
            }
        }
        internal virtual System.Windows.Forms.Panel Panel2 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _Panel2;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _Panel2 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label7 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _Label7;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _Label7 = value;
            }
        }
        internal virtual System.Windows.Forms.Label txtBank { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _txtBank;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _txtBank = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label6 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _Label6;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _Label6 = value;
            }
        }
        internal virtual System.Windows.Forms.Label txtCheck { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _txtCheck;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _txtCheck = value;
            }
        }
        internal virtual Component_Library.CustomComboBox cmbKindC
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get
            {
                return _cmbKindC;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                var withEvent0 = new EventHandler(cmbKindC_Leave);
                var withEvent1 = new KeyEventHandler(cbnEnteghal_KeyDown);
                if (_cmbKindC != null)
                {
                    _cmbKindC.Leave -= withEvent0;
                    _cmbKindC.KeyDown -= withEvent1;
                }
                _cmbKindC = value;
                if (_cmbKindC != null)
                {
                    _cmbKindC.Leave += withEvent0;
                    _cmbKindC.KeyDown += withEvent1;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label4 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _Label4;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _Label4 = value;
            }
        }



        internal virtual System.Windows.Forms.Panel Panel1 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _Panel1;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _Panel1 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label9 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _Label9;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _Label9 = value;
            }
        }
        internal virtual System.Windows.Forms.Label txtMarkaz { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _txtMarkaz;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _txtMarkaz = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label1 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _Label1;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _Label1 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label2 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _Label2;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _Label2 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label15 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _Label15;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _Label15 = value;
            }
        }

        internal virtual Component_Library.MaskButton btnRowDel
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get
            {
                return _btnRowDel;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                var withEvent0 = new EventHandler(btnRowDel_Click);
                var withEvent1 = new KeyEventHandler(cbnEnteghal_KeyDown);
                if (_btnRowDel != null)
                {
                    _btnRowDel.Click -= withEvent0;
                    _btnRowDel.KeyDown -= withEvent1;
                }
                _btnRowDel = value;
                if (_btnRowDel != null)
                {
                    _btnRowDel.Click += withEvent0;
                    _btnRowDel.KeyDown += withEvent1;
                }
            }
        }

        internal virtual Component_Library.MaskButton btnRowNew
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get
            {
                return _btnRowNew;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                var withEvent0 = new EventHandler(btnRowNew_Click);
                var withEvent1 = new KeyEventHandler(cbnEnteghal_KeyDown);
                if (_btnRowNew != null)
                {
                    _btnRowNew.Click -= withEvent0;
                    _btnRowNew.KeyDown -= withEvent1;
                }
                _btnRowNew = value;
                if (_btnRowNew != null)
                {
                    _btnRowNew.Click += withEvent0;
                    _btnRowNew.KeyDown += withEvent1;
                }
            }
        }
        internal virtual Component_Library.MaskButton btnDelete
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get
            {
                return _btnDelete;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                var withEvent0 = new EventHandler(btnDelete_Click);
                var withEvent1 = new KeyEventHandler(cbnEnteghal_KeyDown);
                if (_btnDelete != null)
                {
                    _btnDelete.Click -= withEvent0;
                    _btnDelete.KeyDown -= withEvent1;
                }
                _btnDelete = value;
                if (_btnDelete != null)
                {
                    _btnDelete.Click += withEvent0;
                    _btnDelete.KeyDown += withEvent1;
                }
            }
        }

        internal virtual Component_Library.MaskButton btnEdit
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get
            {
                return _btnEdit;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                var withEvent0 = new EventHandler(btnEdit_Click);
                var withEvent1 = new KeyEventHandler(cbnEnteghal_KeyDown);
                if (_btnEdit != null)
                {
                    _btnEdit.Click -= withEvent0;
                    _btnEdit.KeyDown -= withEvent1;
                }
                _btnEdit = value;
                if (_btnEdit != null)
                {
                    _btnEdit.Click += withEvent0;
                    _btnEdit.KeyDown += withEvent1;
                }
            }
        }

        internal virtual Component_Library.MaskButton btnSave
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get
            {
                return _btnSave;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                var withEvent0 = new KeyEventHandler(cbnEnteghal_KeyDown);
                var withEvent1 = new EventHandler(btnSave_Click);
                if (_btnSave != null)
                {
                    _btnSave.KeyDown -= withEvent0;
                    _btnSave.Click -= withEvent1;
                }
                _btnSave = value;
                if (_btnSave != null)
                {
                    _btnSave.KeyDown += withEvent0;
                    _btnSave.Click += withEvent1;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label3 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _Label3;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _Label3 = value;
            }
        }
        internal virtual Component_Library.DataGridControl grdNghdBnk
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get
            {
                return _grdNghdBnk;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                var withEvent0 = new Component_Library.DataGridControl.CurrentRowChangeEventHandler(grdNghdBnk_CurrentRowChange);
                var withEvent1 = new KeyEventHandler(grdNghdBnk_KeyDown);
                var withEvent2 = new NavigateEventHandler(grdNghdBnk_Navigate);
                var withEvent3 = new Component_Library.DataGridControl.EnterKeyPressedEventHandler(grdNghdBnk_EnterKeyPressed);
                if (_grdNghdBnk != null)
                {
                    _grdNghdBnk.CurrentRowChange -= withEvent0;
                    _grdNghdBnk.KeyDown -= withEvent1;
                    _grdNghdBnk.Navigate -= withEvent2;
                    _grdNghdBnk.EnterKeyPressed -= withEvent3;
                }
                _grdNghdBnk = value;
                if (_grdNghdBnk != null)
                {
                    _grdNghdBnk.CurrentRowChange += withEvent0;
                    _grdNghdBnk.KeyDown += withEvent1;
                    _grdNghdBnk.Navigate += withEvent2;
                    _grdNghdBnk.EnterKeyPressed += withEvent3;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label5 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _Label5;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _Label5 = value;
            }
        }
        internal virtual System.Windows.Forms.Label txtSanad { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _txtSanad;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _txtSanad = value;
            }
        }

        internal virtual Component_Library.MaskButton btnSanad
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get
            {
                return _btnSanad;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                var withEvent0 = new EventHandler(btnSanad_Click);
                var withEvent1 = new KeyEventHandler(cbnEnteghal_KeyDown);
                if (_btnSanad != null)
                {
                    _btnSanad.Click -= withEvent0;
                    _btnSanad.KeyDown -= withEvent1;
                }
                _btnSanad = value;
                if (_btnSanad != null)
                {
                    _btnSanad.Click += withEvent0;
                    _btnSanad.KeyDown += withEvent1;
                }
            }
        }
        internal virtual System.Windows.Forms.Label lblSpace { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _lblSpace;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _lblSpace = value;
            }
        }
        internal virtual Component_Library.MaskTextBox txtNo
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get
            {
                return _txtNo;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                var withEvent0 = new EventHandler(txtNo_Leave);
                var withEvent1 = new KeyEventHandler(cbnEnteghal_KeyDown);
                if (_txtNo != null)
                {
                    _txtNo.Leave -= withEvent0;
                    _txtNo.KeyDown -= withEvent1;
                }
                _txtNo = value;
                if (_txtNo != null)
                {
                    _txtNo.Leave += withEvent0;
                    _txtNo.KeyDown += withEvent1;
                }
            }
        }
        internal virtual Component_Library.PopupComboBox txtDate
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get
            {
                return _txtDate;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                var withEvent0 = new Component_Library.PopupComboBox.KeyDownEventHandler(cbnEnteghal_KeyDown);
                if (_txtDate != null)
                {
                    _txtDate.KeyDown -= withEvent0;
                }
                _txtDate = value;
                if (_txtDate != null)
                {
                    _txtDate.KeyDown += withEvent0;
                }
            }
        }

        internal virtual Component_Library.DataGridTableStyleControl DataGridTableStyleControl1 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _DataGridTableStyleControl1;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _DataGridTableStyleControl1 = value;
            }
        }
        internal virtual System.Windows.Forms.Label txtRadif { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _txtRadif;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _txtRadif = value;
            }
        }
        internal virtual System.Windows.Forms.GroupBox GroupBox3 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _GroupBox3;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _GroupBox3 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label24 { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _Label24;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _Label24 = value;
            }
        }
        internal virtual System.Windows.Forms.Label lblSum { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _lblSum;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _lblSum = value;
            }
        }


        internal virtual System.Data.SqlClient.SqlCommand cmdEditHdr { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _cmdEditHdr;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _cmdEditHdr = value;
            }
        }
        internal virtual System.Data.SqlClient.SqlCommand cmdInsHdr { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _cmdInsHdr;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _cmdInsHdr = value;
            }
        }
        internal virtual System.Data.SqlClient.SqlCommand cmdDelITM { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _cmdDelITM;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _cmdDelITM = value;
            }
        }
        internal virtual System.Data.SqlClient.SqlCommand cmdSetEditPayment { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _cmdSetEditPayment;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _cmdSetEditPayment = value;
            }
        }
        internal virtual System.Data.SqlClient.SqlCommand cmdDelPayment { [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        get {
                return _cmdDelPayment;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
                _cmdDelPayment = value;
            }
        }




        internal virtual Component_Library.DataGridTextBoxColumnControl colRecordNumber
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get
            {
                return _colRecordNumber;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                var withEvent0 = new Component_Library.DataGridTextBoxColumnControl.txtKeyDownEventHandler(column_txtKeyDown);
                if (_colRecordNumber != null)
                {
                    _colRecordNumber.txtKeyDown -= withEvent0;
                }
                _colRecordNumber = value;
                if (_colRecordNumber != null)
                {
                    _colRecordNumber.txtKeyDown += withEvent0;
                }
            }
        }

        internal virtual Component_Library.DataGridTextBoxColumnControl colCode1
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get
            {
                return _colCode1;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                var withEvent0 = new Component_Library.DataGridTextBoxColumnControl.txtKeyDownEventHandler(column_txtKeyDown);
                var withEvent1 = new Component_Library.DataGridTextBoxColumnControl.txtLeaveEventHandler(colCode1_txtLeave);
                var withEvent2 = new Component_Library.DataGridTextBoxColumnControl.btnClickEventHandler(colCode1_btnClick);
                if (_colCode1 != null)
                {
                    _colCode1.txtKeyDown -= withEvent0;
                    _colCode1.txtLeave -= withEvent1;
                    _colCode1.btnClick -= withEvent2;
                }
                _colCode1 = value;
                if (_colCode1 != null)
                {
                    _colCode1.txtKeyDown += withEvent0;
                    _colCode1.txtLeave += withEvent1;
                    _colCode1.btnClick += withEvent2;
                }
            }
        }
    }
}
