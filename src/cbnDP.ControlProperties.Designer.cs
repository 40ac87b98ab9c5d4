using Microsoft.VisualBasic.CompilerServices;
using Component_Library;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using System;
using PcPosDriverControl;

namespace الماس
{
	public partial class cbnDP : clsForm
	{
        internal virtual System.Windows.Forms.Label Label19 {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _Label19;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _Label19 = value;
            }
        }

        internal virtual System.Windows.Forms.Label lblSumNaghd {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _lblSumNaghd;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _lblSumNaghd = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label21 {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _Label21;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _Label21 = value;
            }
        }

        internal virtual System.Windows.Forms.Label lblSumCheck {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _lblSumCheck;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _lblSumCheck = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label24 {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _Label24;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _Label24 = value;
            }
        }

        internal virtual System.Windows.Forms.Label lblSum {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _lblSum;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _lblSum = value;
            }
        }

        internal virtual System.Windows.Forms.GroupBox grpSum {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _grpSum;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _grpSum = value;
            }
        }

        internal virtual DataGridTextBoxColumnControl colSerial {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _colSerial;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _colSerial = value;
            }
        }

        internal virtual DataGridTableStyleControl DataGridTableStyleControl3 {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _DataGridTableStyleControl3;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _DataGridTableStyleControl3 = value;
            }
        }

        internal virtual ToolTip ToolTip1 {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _ToolTip1;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _ToolTip1 = value;
            }
        }
        internal virtual System.Windows.Forms.Button btnRaas {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _btnRaas;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                EventHandler eventHandler = this.btnRaas_Click;
                KeyEventHandler eventHandler2 = this.cbnDP_KeyDown;
                if (_btnRaas != null) {
                    _btnRaas.Click -= eventHandler;
                    _btnRaas.KeyDown -= eventHandler2;
                }
                _btnRaas = value;
                if (_btnRaas != null) {
                    _btnRaas.Click += eventHandler;
                    _btnRaas.KeyDown += eventHandler2;
                }
            }
        }

        internal virtual StatusStrip StatusStrip1 {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _StatusStrip1;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _StatusStrip1 = value;
            }
        }

        internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel1 {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _ToolStripStatusLabel1;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _ToolStripStatusLabel1 = value;
            }
        }

        internal virtual System.Windows.Forms.ToolStripStatusLabel tssDate {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _tssDate;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _tssDate = value;
            }
        }

        internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel3 {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _ToolStripStatusLabel3;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _ToolStripStatusLabel3 = value;
            }
        }

        internal virtual System.Windows.Forms.ToolStripStatusLabel tssCount {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _tssCount;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _tssCount = value;
            }
        }

        internal virtual System.Windows.Forms.ToolStripStatusLabel tssMab {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _tssMab;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _tssMab = value;
            }
        }

        internal virtual CustomComboBox cmbKindC {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _cmbKindC;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                EventHandler eventHandler = this.cmbKindC_Leave;
                KeyEventHandler eventHandler2 = this.cbnDP_KeyDown;
                if (_cmbKindC != null) {
                    _cmbKindC.Leave -= eventHandler;
                    _cmbKindC.KeyDown -= eventHandler2;
                }
                _cmbKindC = value;
                if (_cmbKindC != null) {
                    _cmbKindC.Leave += eventHandler;
                    _cmbKindC.KeyDown += eventHandler2;
                }
            }
        }
        internal virtual Label Label6 {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _Label6;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _Label6 = value;
            }
        }

        internal virtual System.Windows.Forms.Panel Panel4 {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _Panel4;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _Panel4 = value;
            }
        }

        internal virtual Label Label9 {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _Label9;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _Label9 = value;
            }
        }

        public virtual Label txtMarkaz {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _txtMarkaz;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _txtMarkaz = value;
            }
        }

        internal virtual Label Label1 {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _Label1;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _Label1 = value;
            }
        }

        internal virtual Label Label2 {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _Label2;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _Label2 = value;
            }
        }

        internal virtual MaskButton btnRowDel {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _btnRowDel;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                KeyEventHandler eventHandler = this.cbnDP_KeyDown;
                EventHandler eventHandler2 = this.btnRowDel_Click;
                if (_btnRowDel != null) {
                    _btnRowDel.KeyDown -= eventHandler;
                    _btnRowDel.Click -= eventHandler2;
                }
                _btnRowDel = value;
                if (_btnRowDel != null) {
                    _btnRowDel.KeyDown += eventHandler;
                    _btnRowDel.Click += eventHandler2;
                }
            }
        }

        internal virtual MaskButton btnRowNew {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _btnRowNew;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                KeyEventHandler eventHandler = this.cbnDP_KeyDown;
                EventHandler eventHandler2 = this.btnRowNew_Click;
                if (_btnRowNew != null) {
                    _btnRowNew.KeyDown -= eventHandler;
                    _btnRowNew.Click -= eventHandler2;
                }
                _btnRowNew = value;
                if (_btnRowNew != null) {
                    _btnRowNew.KeyDown += eventHandler;
                    _btnRowNew.Click += eventHandler2;
                }
            }
        }

        internal virtual MaskButton btnClose {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _btnClose;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                KeyEventHandler eventHandler = this.cbnDP_KeyDown;
                EventHandler eventHandler2 = this.btnClose_Click;
                if (_btnClose != null) {
                    _btnClose.KeyDown -= eventHandler;
                    _btnClose.Click -= eventHandler2;
                }
                _btnClose = value;
                if (_btnClose != null) {
                    _btnClose.KeyDown += eventHandler;
                    _btnClose.Click += eventHandler2;
                }
            }
        }

        internal virtual MaskButton btnDelete {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _btnDelete;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                KeyEventHandler eventHandler = this.cbnDP_KeyDown;
                EventHandler eventHandler2 = this.btnDelete_Click;
                if (_btnDelete != null) {
                    _btnDelete.KeyDown -= eventHandler;
                    _btnDelete.Click -= eventHandler2;
                }
                _btnDelete = value;
                if (_btnDelete != null) {
                    _btnDelete.KeyDown += eventHandler;
                    _btnDelete.Click += eventHandler2;
                }
            }
        }

        internal virtual MaskButton btnEdit {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _btnEdit;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                KeyEventHandler eventHandler = this.cbnDP_KeyDown;
                EventHandler eventHandler2 = this.btnEdit_Click;
                if (_btnEdit != null) {
                    _btnEdit.KeyDown -= eventHandler;
                    _btnEdit.Click -= eventHandler2;
                }
                _btnEdit = value;
                if (_btnEdit != null) {
                    _btnEdit.KeyDown += eventHandler;
                    _btnEdit.Click += eventHandler2;
                }
            }
        }

        internal virtual MaskButton btnSave {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _btnSave;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                KeyEventHandler eventHandler = this.cbnDP_KeyDown;
                EventHandler eventHandler2 = this.btnSave_Click;
                if (_btnSave != null) {
                    _btnSave.KeyDown -= eventHandler;
                    _btnSave.Click -= eventHandler2;
                }
                _btnSave = value;
                if (_btnSave != null) {
                    _btnSave.KeyDown += eventHandler;
                    _btnSave.Click += eventHandler2;
                }
            }
        }

        internal virtual DataGridControl grdNghdBnk {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _grdNghdBnk;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                DataGridControl.EnterKeyPressedEventHandler eventHandler = this.grdNghdBnk_EnterKeyPressed;
                KeyEventHandler eventHandler2 = this.grdNghdBnk_KeyDown;
                DataGridControl.CurrentRowChangeEventHandler eventHandler3 = this.grdNghdBnk_CurrentRowChange;
                if (_grdNghdBnk != null) {
                    _grdNghdBnk.EnterKeyPressed -= eventHandler;
                    _grdNghdBnk.KeyDown -= eventHandler2;
                    _grdNghdBnk.CurrentRowChange -= eventHandler3;
                }
                _grdNghdBnk = value;
                if (_grdNghdBnk != null) {
                    _grdNghdBnk.EnterKeyPressed += eventHandler;
                    _grdNghdBnk.KeyDown += eventHandler2;
                    _grdNghdBnk.CurrentRowChange += eventHandler3;
                }
            }
        }

        internal virtual Label Label5 {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _Label5;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _Label5 = value;
            }
        }

        internal virtual Label txtSanad {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _txtSanad;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _txtSanad = value;
            }
        }

        internal virtual MaskButton btnSanad {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _btnSanad;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                EventHandler eventHandler = this.btnSanad_Click;
                KeyEventHandler eventHandler2 = this.cbnDP_KeyDown;
                if (_btnSanad != null) {
                    _btnSanad.Click -= eventHandler;
                    _btnSanad.KeyDown -= eventHandler2;
                }
                _btnSanad = value;
                if (_btnSanad != null) {
                    _btnSanad.Click += eventHandler;
                    _btnSanad.KeyDown += eventHandler2;
                }
            }
        }

        internal virtual Label lblSpace {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _lblSpace;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _lblSpace = value;
            }
        }

        public virtual MaskTextBox txtNo {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _txtNo;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                EventHandler eventHandler = this.txtNo_Leave;
                KeyEventHandler eventHandler2 = this.cbnDP_KeyDown;
                if (_txtNo != null) {
                    _txtNo.Leave -= eventHandler;
                    _txtNo.KeyDown -= eventHandler2;
                }
                _txtNo = value;
                if (_txtNo != null) {
                    _txtNo.Leave += eventHandler;
                    _txtNo.KeyDown += eventHandler2;
                }
            }
        }

        internal virtual PopupComboBox txtDate {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _txtDate;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                PopupComboBox.KeyDownEventHandler eventHandler = this.cbnDP_KeyDown;
                if (_txtDate != null) {
                    _txtDate.KeyDown -= eventHandler;
                }
                _txtDate = value;
                if (_txtDate != null) {
                    _txtDate.KeyDown += eventHandler;
                }
            }
        }

        internal virtual Label lblMande {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _lblMande;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _lblMande = value;
            }
        }
        internal virtual Label txtMande {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _txtMande;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                KeyEventHandler eventHandler = this.cbnDP_KeyDown;
                if (_txtMande != null) {
                    _txtMande.KeyDown -= eventHandler;
                }
                _txtMande = value;
                if (_txtMande != null) {
                    _txtMande.KeyDown += eventHandler;
                }
            }
        }

        internal virtual Label lblDP {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _lblDP;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _lblDP = value;
            }
        }
        public virtual Label lblKharidForosh {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _lblKharidForosh;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _lblKharidForosh = value;
            }
        }
        internal virtual DataGridTableStyleControl DataGridTableStyleControl1 {
            [MethodImpl(MethodImplOptions.NoInlining)]
            [DebuggerNonUserCode()]
            get {
                return _DataGridTableStyleControl1;
            }
            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set {
                _DataGridTableStyleControl1 = value;
            }
        }
    }

}
