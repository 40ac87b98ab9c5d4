/*
 * Drives a payment entry form that records incoming or outgoing cash and bank items in a grid,
 * depending on mformName. The control properties rewire their event handlers whenever a control is
 * assigned. Load runs AccAK, SetForm and SetDataTable in that order, then either starts a new
 * record or loads an existing one by P_No. EnableBtn and EnableForm then set which buttons and
 * fields are usable for the current mode, reading the inFactor and inEdit flags and the shared
 * Prn_Msg settings row.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;
using Component_Library;

namespace الماس
{
    public partial class cbnDP : clsForm
    {
        /// <summary>
        /// The setter removes Click and KeyDown from the old button before storing the new one, so
        /// swapping the control moves the handlers instead of stacking a second copy. Assigning
        /// null only detaches. KeyDown goes to the shared cbnDP_KeyDown handler, as it does for the
        /// other buttons below.
        /// </summary>
        internal virtual MaskButton btnNew
        {
            get { return _btnNew; }
            set
            {
                EventHandler click = btnNew_Click;
                KeyEventHandler keyDown = cbnDP_KeyDown;
                if (_btnNew != null)
                {
                    _btnNew.Click -= click;
                    _btnNew.KeyDown -= keyDown;
                }
                _btnNew = value;
                if (_btnNew != null)
                {
                    _btnNew.Click += click;
                    _btnNew.KeyDown += keyDown;
                }
            }
        }

        /// <summary>
        /// Same detach-then-attach pattern, for TextChanged only, so lblTitle_TextChanged runs once
        /// per text change even after the label is replaced.
        /// </summary>
        internal virtual CustomLabel lblTitle
        {
            get { return _lblTitle; }
            set
            {
                EventHandler textChanged = lblTitle_TextChanged;
                if (_lblTitle != null)
                {
                    _lblTitle.TextChanged -= textChanged;
                }
                _lblTitle = value;
                if (_lblTitle != null)
                {
                    _lblTitle.TextChanged += textChanged;
                }
            }
        }

        internal virtual Label lblSpace1
        {
            get { return _lblSpace1; }
            set { _lblSpace1 = value; }
        }

        internal virtual Label lblMandeAcc
        {
            get { return _lblMandeAcc; }
            set { _lblMandeAcc = value; }
        }

        /// <summary>
        /// Wires KeyDown to the shared form key handler and Click to btnMandeAcc_Click, detaching
        /// both from any previous button first.
        /// </summary>
        internal virtual MaskButton btnMandeAcc
        {
            get { return _btnMandeAcc; }
            set
            {
                KeyEventHandler keyDown = cbnDP_KeyDown;
                EventHandler click = btnMandeAcc_Click;
                if (_btnMandeAcc != null)
                {
                    _btnMandeAcc.KeyDown -= keyDown;
                    _btnMandeAcc.Click -= click;
                }
                _btnMandeAcc = value;
                if (_btnMandeAcc != null)
                {
                    _btnMandeAcc.KeyDown += keyDown;
                    _btnMandeAcc.Click += click;
                }
            }
        }

        internal virtual Label Label11
        {
            get { return _Label11; }
            set { _Label11 = value; }
        }

        internal virtual Label lblGhest
        {
            get { return _lblGhest; }
            set { _lblGhest = value; }
        }

        /// <summary>
        /// Typed as Label, not a text box. Its TextChanged runs txtGhest_TextChanged, and EnableBtn
        /// reads its text to decide whether btnGhest is shown.
        /// </summary>
        internal virtual Label txtGhest
        {
            get { return _txtGhest; }
            set
            {
                EventHandler textChanged = txtGhest_TextChanged;
                if (_txtGhest != null)
                {
                    _txtGhest.TextChanged -= textChanged;
                }
                _txtGhest = value;
                if (_txtGhest != null)
                {
                    _txtGhest.TextChanged += textChanged;
                }
            }
        }

        /// <summary>
        /// Click goes to btnGhest_Click and KeyDown to the shared handler, detached from the old
        /// instance before reassignment.
        /// </summary>
        internal virtual MaskButton btnGhest
        {
            get { return _btnGhest; }
            set
            {
                EventHandler click = btnGhest_Click;
                KeyEventHandler keyDown = cbnDP_KeyDown;
                if (_btnGhest != null)
                {
                    _btnGhest.Click -= click;
                    _btnGhest.KeyDown -= keyDown;
                }
                _btnGhest = value;
                if (_btnGhest != null)
                {
                    _btnGhest.Click += click;
                    _btnGhest.KeyDown += keyDown;
                }
            }
        }

        internal virtual Label lblSpace2
        {
            get { return _lblSpace2; }
            set { _lblSpace2 = value; }
        }

        internal virtual Panel Panel1
        {
            get { return _Panel1; }
            set { _Panel1 = value; }
        }

        /// <summary>
        /// Click goes to btnSMS_Click and KeyDown to the shared handler, using the same
        /// replace-safe wiring.
        /// </summary>
        internal virtual MaskButton btnSMS
        {
            get { return _btnSMS; }
            set
            {
                EventHandler click = btnSMS_Click;
                KeyEventHandler keyDown = cbnDP_KeyDown;
                if (_btnSMS != null)
                {
                    _btnSMS.Click -= click;
                    _btnSMS.KeyDown -= keyDown;
                }
                _btnSMS = value;
                if (_btnSMS != null)
                {
                    _btnSMS.Click += click;
                    _btnSMS.KeyDown += keyDown;
                }
            }
        }

        /// <summary>
        /// Tick runs Timer1_Tick. Replacing the timer unhooks the old one, so a discarded timer no
        /// longer calls into the form.
        /// </summary>
        internal virtual Timer Timer1
        {
            get { return _Timer1; }
            set
            {
                EventHandler tick = Timer1_Tick;
                if (_Timer1 != null)
                {
                    _Timer1.Tick -= tick;
                }
                _Timer1 = value;
                if (_Timer1 != null)
                {
                    _Timer1.Tick += tick;
                }
            }
        }

        /// <summary>
        /// Subscribes PopupMoshtari_Closed to the dialog's Closed event, unsubscribing from any
        /// dialog held before.
        /// </summary>
        private dlgAccMenuCode PopupMoshtari
        {
            get { return _PopupMoshtari; }
            set
            {
                dlgAccMenuCode.ClosedEventHandler closed = PopupMoshtari_Closed;
                if (_PopupMoshtari != null)
                {
                    _PopupMoshtari.Closed -= closed;
                }
                _PopupMoshtari = value;
                if (_PopupMoshtari != null)
                {
                    _PopupMoshtari.Closed += closed;
                }
            }
        }

        /// <summary>
        /// Only stores the reference. Unlike the other popups, this setter attaches no Closed
        /// handler.
        /// </summary>
        private dlgAccMenuCode PopupGhest
        {
            get { return _PopupGhest; }
            set { _PopupGhest = value; }
        }

        /// <summary>
        /// Closed is handled by PopopCode_Closed, and the handler is moved when the dialog instance
        /// changes.
        /// </summary>
        private dlgAccMenuAcc PopupCode
        {
            get { return _PopupCode; }
            set
            {
                dlgAccMenuAcc.ClosedEventHandler closed = PopopCode_Closed;
                if (_PopupCode != null)
                {
                    _PopupCode.Closed -= closed;
                }
                _PopupCode = value;
                if (_PopupCode != null)
                {
                    _PopupCode.Closed += closed;
                }
            }
        }

        /// <summary>
        /// Closed is handled by PopupCheck_Closed, and the handler is moved when the dialog
        /// instance changes.
        /// </summary>
        private dlgAccMenuCheck PopupCheck
        {
            get { return _PopupCheck; }
            set
            {
                dlgAccMenuCheck.ClosedEventHandler closed = PopupCheck_Closed;
                if (_PopupCheck != null)
                {
                    _PopupCheck.Closed -= closed;
                }
                _PopupCheck = value;
                if (_PopupCheck != null)
                {
                    _PopupCheck.Closed += closed;
                }
            }
        }

        /// <summary>
        /// Sets the grid column positions used elsewhere (nStatus, nCode, nMab and so on) for the
        /// form type. Daryaft puts status, check, date and kind before code (nCode=5). Pardakht
        /// puts code and code name first (nCode=1, nStatus=3) and relabels two captions. Both keep
        /// nMab at 7. Any other mformName, such as RecycleDP, leaves the indices unchanged.
        /// </summary>
        private void SetForm()
        {
            switch (mformName)
            {
                case frmName.Daryaft:
                    nStatus = 1;
                    nCheck = 2;
                    nDate = 3;
                    nKind = 4;
                    nCode = 5;
                    nCodeName = 6;
                    nMab = 7;
                    break;
                case frmName.Pardakht:
                    lblDP.Text = StringTable.Get(109736);
                    lblKharidForosh.Text = StringTable.Get(109766);
                    nCode = 1;
                    nCodeName = 2;
                    nStatus = 3;
                    nCheck = 4;
                    nDate = 5;
                    nKind = 6;
                    nMab = 7;
                    break;
            }
            // Adds exactly two choices to the kind combo column each time this runs, so calling
            // SetForm twice would duplicate them.
            colKindDP.Add2ComboBox(StringTable.Get(109794));
            colKindDP.Add2ComboBox(StringTable.Get(109804));
            // Hides every status strip item regardless of how many there are.
            for (int i = 0; i < StatusStrip1.Items.Count; i++)
            {
                StatusStrip1.Items[i].Visible = false;
            }
            // In invoice-embedded mode the row buttons shift right and Save moves 550 px left.
            // Save is re-anchored to bottom-left so it stays by the left edge when the form
            // resizes, and Close is shown.
            if (inFactor)
            {
                btnRowDel.Left += 100;
                btnRowNew.Left += 105;
                btnSave.Left -= 550;
                btnSave.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
                lblSpace1.Visible = false;
                btnClose.Visible = true;
                btnSave.Text = StringTable.Get(86934);
            }
        }

        /// <summary>
        /// Builds the 24-column backing table, binds it through dvNghdBnk to the grid and points
        /// every SQL command at the year database. It must run after SetForm and before any record
        /// is loaded, since loading fills this table.
        /// </summary>
        private void SetDataTable()
        {
            // Picks the grid table style: 0 for Daryaft, 1 for Pardakht, 2 for any other form
            // name.
            styleIndx = (short)(mformName == frmName.Daryaft ? 0 : (mformName == frmName.Pardakht ? 1 : 2));
            dtNghdBnk.Columns.Add(StringTable.Get(18864));
            dtNghdBnk.Columns.Add(StringTable.Get(76676));
            dtNghdBnk.Columns.Add(StringTable.Get(108502));
            dtNghdBnk.Columns.Add(StringTable.Get(109812));
            dtNghdBnk.Columns.Add(StringTable.Get(108424));
            dtNghdBnk.Columns.Add(StringTable.Get(108532));
            dtNghdBnk.Columns.Add(StringTable.Get(35268));
            dtNghdBnk.Columns.Add(StringTable.Get(74652));
            dtNghdBnk.Columns.Add(StringTable.Get(79014));
            dtNghdBnk.Columns.Add(StringTable.Get(109828));
            dtNghdBnk.Columns.Add(StringTable.Get(109848));
            dtNghdBnk.Columns.Add(StringTable.Get(97798));
            dtNghdBnk.Columns.Add(StringTable.Get(79048));
            dtNghdBnk.Columns.Add(StringTable.Get(109874));
            dtNghdBnk.Columns.Add(StringTable.Get(109894));
            dtNghdBnk.Columns.Add(StringTable.Get(74802));
            dtNghdBnk.Columns.Add(StringTable.Get(74908));
            dtNghdBnk.Columns.Add(StringTable.Get(109922));
            dtNghdBnk.Columns.Add(StringTable.Get(109938));
            dtNghdBnk.Columns.Add(StringTable.Get(109962));
            dtNghdBnk.Columns.Add(StringTable.Get(109980));
            dtNghdBnk.Columns.Add(StringTable.Get(97758));
            dtNghdBnk.Columns.Add(StringTable.Get(108556));
            dtNghdBnk.Columns.Add(StringTable.Get(110000));
            // The view refuses new and deleted rows, so the grid cannot add or remove rows by
            // itself.
            dvNghdBnk.Table = dtNghdBnk;
            dvNghdBnk.AllowDelete = false;
            dvNghdBnk.AllowNew = false;
            grdNghdBnk.DataSource = dvNghdBnk;
            // The chosen style only applies once its MappingName equals the table name.
            grdNghdBnk.TableStyles[styleIndx].MappingName = dvNghdBnk.Table.TableName;
            grdNghdBnk.SetColumnSize = styleIndx;
            grdNghdBnk.Width -= 1;
            // All six insert, edit and delete commands share the DBYear connection.
            cmdInsHdr.Connection = clsGeneralModule.DBYear;
            cmdSetEditPayment.Connection = clsGeneralModule.DBYear;
            cmdEditHdr.Connection = clsGeneralModule.DBYear;
            cmdDelPayment.Connection = clsGeneralModule.DBYear;
            cmdDelITM.Connection = clsGeneralModule.DBYear;
            cmdInsITM.Connection = clsGeneralModule.DBYear;
            // When the unit kind allows decimals (K_Float non-zero, for example 2), the amount
            // column becomes a money mask with that many fraction digits. With 0 it keeps its
            // default mask.
            if (clsGeneralModule.KindVahed.K_Float != 0)
            {
                colMab.MaskType = DataGridTextBoxColumnControl.Type.MoneyNumeric;
                colMab.MaxFloatLength = clsGeneralModule.KindVahed.K_Float;
            }
            // kind is 1 for Daryaft and 2 for every other form name, RecycleDP included.
            kind = (short)(mformName == frmName.Daryaft ? 1 : 2);
            // One boolean setting drives both lines: when it is false, txtMabD is read-only and
            // disabled; when it is true, it is editable and enabled.
            txtMabD.ReadOnly = Conversions.ToBoolean(Operators.NotObject(clsGeneralModule.Prn_Msg.rowStr[StringTable.Get(20738)]));
            txtMabD.Enabled = Conversions.ToBoolean(clsGeneralModule.Prn_Msg.rowStr[StringTable.Get(20738)]);
        }

        /// <summary>
        /// Order matters: AccAK and SetForm set the mode and column indices, and SetDataTable
        /// creates the table that CopyPayment or NewSanad then fills.
        /// </summary>
        private void cbnDaryaft_Load(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            AccAK();
            SetForm();
            SetDataTable();
            // P_No of -1 means a new document. Any other value loads that record, then opens it
            // for editing or view-only according to inEdit.
            if (P_No == -1)
            {
                NewSanad();
            }
            else
            {
                CopyPayment(P_No);
                if (inEdit)
                {
                    EnableBtn(FormStatus.Edit);
                    // When editing, the center field is set to the logged-in user's center, name
                    // as text and code as Tag, instead of keeping the loaded values.
                    txtMarkaz.Text = clsGeneralModule.sysLogin.MarkzName;
                    txtMarkaz.Tag = clsGeneralModule.sysLogin.MarkzCode;
                }
                else
                {
                    EnableBtn(FormStatus.Show);
                }
            }
            grdNghdBnk.Tip = clsGeneralModule.Tip;
            // Only a standalone form is maximized. Inside an invoice it keeps its own size.
            if (!inFactor)
            {
                WindowState = FormWindowState.Maximized;
            }
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// Starts by hiding the optional buttons (document, new, installment, SMS) and their
        /// spacers, then reveals them by status. Statuses other than New, Edit and Show are left
        /// with just this reset.
        /// </summary>
        private void EnableBtn(FormStatus frmStatus)
        {
            btnSanad.Visible = false;
            lblSpace.Visible = false;
            btnNew.Visible = false;
            lblSpace1.Visible = true;
            btnGhest.Visible = false;
            lblSpace2.Visible = false;
            btnSMS.Visible = false;
            switch (frmStatus)
            {
                // New and Edit allow row changes and saving but hide delete and edit and disable
                // printing.
                case FormStatus.New:
                case FormStatus.Edit:
                    btnRowDel.Visible = true;
                    btnRowNew.Visible = true;
                    btnDelete.Visible = false;
                    btnEdit.Visible = false;
                    btnSave.Visible = true;
                    btnPrintEnabled = false;
                    break;
                case FormStatus.Show:
                    btnRowDel.Visible = false;
                    btnRowNew.Visible = false;
                    // Recycle-bin records are fully locked: no save, print, navigation, preview or
                    // number entry.
                    if (mformName == frmName.RecycleDP)
                    {
                        btnDelete.Visible = false;
                        btnEdit.Visible = false;
                        btnNew.Visible = false;
                        btnPrintEnabled = false;
                        btnSave.Visible = false;
                        lblSpace1.Visible = false;
                        btnNext.Enabled = false;
                        btnPreview.Enabled = false;
                        txtNo.Enabled = false;
                    }
                    else
                    {
                        if (!inFactor)
                        {
                            btnSave.Visible = false;
                        }
                        btnPrintEnabled = true;
                        // The document button appears only when no document number is linked yet
                        // (txtSanad empty).
                        if (string.IsNullOrEmpty(txtSanad.Text))
                        {
                            btnSanad.Visible = true;
                            lblSpace.Visible = true;
                        }
                        // The installment button appears only for receipts with no installment
                        // recorded. It takes the document button's slot when that is hidden,
                        // otherwise it sits 154 px to its left. Example: btnSanad.Left=600 gives
                        // btnGhest.Left=446.
                        if (mformName == frmName.Daryaft && string.IsNullOrEmpty(txtGhest.Text))
                        {
                            if (!btnSanad.Visible)
                            {
                                btnGhest.Left = btnSanad.Left;
                                lblSpace2.Left = lblSpace.Left;
                            }
                            else
                            {
                                btnGhest.Left = btnSanad.Left - 154;
                                lblSpace2.Left = lblSpace.Left - 154;
                            }
                            btnGhest.Visible = true;
                            lblSpace2.Visible = true;
                        }
                        if (!inFactor)
                        {
                            btnSMS.Visible = true;
                        }
                        btnDelete.Visible = true;
                        btnEdit.Visible = true;
                        btnNew.Visible = true;
                    }
                    break;
            }
        }

        /// <summary>
        /// Toggles the header and grid editors together. txtNo works the opposite way, so a record
        /// number can be entered only while the other fields are locked.
        /// </summary>
        private void EnableForm(bool status)
        {
            txtNo.Enabled = !status;
            txtDate.Enabled = status;
            txtMoshtari.Enabled = status;
            grdNghdBnk.ReadOnly = !status;
            txtSharh.Enabled = status;
            // txtMabD follows status only when the same setting used in SetDataTable is on.
            // Otherwise it stays as SetDataTable left it.
            if (Conversions.ToBoolean(clsGeneralModule.Prn_Msg.rowStr[StringTable.Get(20738)]))
            {
                txtMabD.Enabled = status;
            }
            // When enabling, cmbKindC becomes usable only if it already shows a value. Disabling
            // always turns it off.
            if (!status)
            {
                cmbKindC.Enabled = false;
            }
            else
            {
                cmbKindC.Enabled = !string.IsNullOrEmpty(cmbKindC.Text);
            }
        }
    }
}
