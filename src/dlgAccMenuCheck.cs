/*
 * Shows a popup list of budget rows (melbudja joined to kind, optionally narrowed by an extra SQL
 * condition) and lets the user pick one. The constructor builds the adapter and data set, then
 * wraps the control in a Popup anchored to the parent and shows it. On Load the table is filled
 * and bound to the grid through a DataView and CurrencyManager, and the last-used search field is
 * restored from the registry. Keys typed into the grid or text box drive an incremental search on
 * the chosen field; F3 steps through further matches and F2 cycles the field. Enter or
 * double-click copies the current row into the public return fields and closes the popup, whose
 * DropDownClosed is re-raised as Closed so the caller can read them.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Component_Library;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace الماس
{
    [DesignerGenerated()]
    public class dlgAccMenuCheck : UserControl
    {

        /// <summary>
        /// Raised for every close of the popup, including Escape and a failed pick, so handlers
        /// should check the return fields, which are only assigned when a matching row was picked.
        /// </summary>
        public event ClosedEventHandler Closed;
        public delegate void ClosedEventHandler(object sender, EventArgs e);

        /// <summary>
        /// Builds the control and opens it at once; no extra filter is set, so Load lists every
        /// joined row. parent must be a Control or the cast throws InvalidCastException.
        /// </summary>
        public dlgAccMenuCheck(object parent) : base()
        {
            this.Load += new global::System.EventHandler(this.AccMenuCode_Load);
            this.KeyDown += new global::System.Windows.Forms.KeyEventHandler(this.dlgAccMenuCode_KeyDown);

            // The adapter starts with empty command text; AccMenuCode_Load writes the real SELECT
            // before calling Fill, so Fill must not run before Load.
            sdaCode = new SqlDataAdapter(string.Empty, clsGeneralModule.DBYear);
            DataSet1 = new DataSet();
            InitializeComponent();
            popup = new Popup(this, (Control)parent);
            popup.Resizable = true;
            popup.Show();
        }

        /// <summary>
        /// WhereCluse is appended verbatim after " and " in the SELECT, so it must be a valid SQL
        /// condition on melbudja or kind columns; null or empty adds nothing.
        /// </summary>
        public dlgAccMenuCheck(string WhereCluse, object parent)
        {
            this.Load += new global::System.EventHandler(this.AccMenuCode_Load);
            this.KeyDown += new global::System.Windows.Forms.KeyEventHandler(this.dlgAccMenuCode_KeyDown);

            sdaCode = new SqlDataAdapter(string.Empty, clsGeneralModule.DBYear);
            DataSet1 = new DataSet();
            // Stored before the popup is shown so the filter is in place whenever Load reads it.
            _whereCluse = WhereCluse;
            InitializeComponent();
            popup = new Popup(this, (Control)parent);
            popup.Resizable = true;
            popup.Show();
        }

        private void Button1_Click(object sender, EventArgs e)
        {
            FindForm().Invalidate();
        }

        //UserControl overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            // components holds designer-created non-control components; controls are disposed
            // through base.Dispose.
            if (disposing && components != null)
            {
                components.Dispose();
            }

            base.Dispose(disposing);
        }

        //Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        //NOTE: The following procedure is required by the Windows Form Designer
        //It can be modified using the Windows Form Designer.  
        //Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            grdCode = new Component_Library.DataGridControl();
            grdTableStyle1 = new Component_Library.DataGridTableStyleControl();
            colCode = new Component_Library.DataGridRowSelectedColumnControl();
            colDate = new Component_Library.DataGridRowSelectedColumnControl();
            colMab = new Component_Library.DataGridRowSelectedColumnControl();
            colBnk = new Component_Library.DataGridRowSelectedColumnControl();
            colKindName = new Component_Library.DataGridRowSelectedColumnControl();
            colName = new Component_Library.DataGridRowSelectedColumnControl();
            StatusBar1 = new System.Windows.Forms.StatusBar();
            grpBox = new System.Windows.Forms.GroupBox();
            cmbField = new Component_Library.CustomComboBox();
            txtValue = new Component_Library.MaskTextBox();
            Label1 = new System.Windows.Forms.Label();
            btnSearch = new Component_Library.MaskButton();
            colKala = new Component_Library.DataGridRowSelectedColumnControl();
            colName2 = new Component_Library.DataGridRowSelectedColumnControl();
            colNo = new Component_Library.DataGridRowSelectedColumnControl();
            ((System.ComponentModel.ISupportInitialize)grdCode).BeginInit();
            grpBox.SuspendLayout();
            this.SuspendLayout();
            // 
            // grdCode
            // 
            this.grdCode.AlternatingBackColor = System.Drawing.Color.Lavender;
            this.grdCode.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.grdCode.BackColor = System.Drawing.Color.WhiteSmoke;
            this.grdCode.BackgroundColor = System.Drawing.Color.LightGray;
            this.grdCode.CaptionBackColor = System.Drawing.Color.LightSteelBlue;
            this.grdCode.CaptionForeColor = System.Drawing.Color.Honeydew;
            this.grdCode.ColumnResize = -1;
            this.grdCode.DataMember = "";
            this.grdCode.FlatMode = true;
            this.grdCode.ForeColor = System.Drawing.Color.MidnightBlue;
            this.grdCode.GridLineColor = System.Drawing.Color.Gainsboro;
            this.grdCode.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None;
            this.grdCode.HeaderBackColor = System.Drawing.Color.MidnightBlue;
            this.grdCode.HeaderForeColor = System.Drawing.Color.WhiteSmoke;
            this.grdCode.LinkColor = System.Drawing.Color.Teal;
            this.grdCode.Location = new System.Drawing.Point(0, 0);
            this.grdCode.MoveWithEnter = false;
            this.grdCode.Name = "grdCode";
            this.grdCode.ParentRowsBackColor = System.Drawing.Color.Gainsboro;
            this.grdCode.ParentRowsForeColor = System.Drawing.Color.MidnightBlue;
            this.grdCode.ReadOnly = true;
            this.grdCode.RowHeadersVisible = false;
            this.grdCode.RowHeaderWidth = 16;
            this.grdCode.SchemeColor = Component_Library.DataGridControl.Scheme.None;
            this.grdCode.SetColumnSize = 0;
            this.grdCode.Size = new System.Drawing.Size(799, 320);
            this.grdCode.TabIndex = 0;
            this.grdCode.TableStyles.AddRange(new System.Windows.Forms.DataGridTableStyle[] { this.grdTableStyle1 });
            this.grdCode.Tip = false;
            // 
            // grdTableStyle1
            // 
            this.grdTableStyle1.AllowSorting = false;
            this.grdTableStyle1.AlternatingBackColor = System.Drawing.Color.Lavender;
            this.grdTableStyle1.BackColor = System.Drawing.Color.WhiteSmoke;
            this.grdTableStyle1.DataGrid = this.grdCode;
            this.grdTableStyle1.ForeColor = System.Drawing.Color.MidnightBlue;
            this.grdTableStyle1.GridColumnStyles.AddRange(new System.Windows.Forms.DataGridColumnStyle[] { this.colCode, this.colDate, this.colMab, this.colBnk, this.colKindName, this.colName });
            this.grdTableStyle1.GridLineColor = System.Drawing.Color.Gainsboro;
            this.grdTableStyle1.HeaderBackColor = System.Drawing.Color.FromArgb(0, 114, 168);
            this.grdTableStyle1.HeaderForeColor = System.Drawing.Color.White;
            this.grdTableStyle1.LinkColor = System.Drawing.Color.Navy;
            this.grdTableStyle1.RowHeaderWidth = 16;
            this.grdTableStyle1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Blue;
            this.grdTableStyle1.SelectionBackColor = System.Drawing.Color.SteelBlue;
            this.grdTableStyle1.SelectionForeColor = System.Drawing.Color.WhiteSmoke;
            // 
            // colCode
            // 
            this.colCode.Format = "";
            this.colCode.FormatInfo = null;
            this.colCode.HeaderText = "كد تفصيل";
            this.colCode.MappingName = "Mel_Code";
            this.colCode.NullText = "";
            this.colCode.Width = 150;
            // 
            // colDate
            // 
            this.colDate.Format = "";
            this.colDate.FormatInfo = null;
            this.colDate.HeaderText = "تاريخ";
            this.colDate.MappingName = "mel_hDate";
            this.colDate.NullText = "";
            this.colDate.Width = 93;
            // 
            // colMab
            // 
            this.colMab.Format = "#,0";
            this.colMab.FormatInfo = null;
            this.colMab.HeaderText = "مبلغ(ريال)";
            this.colMab.MappingName = "Mel_Mab";
            this.colMab.NullText = "";
            this.colMab.Width = 110;
            // 
            // colBnk
            // 
            this.colBnk.Format = "";
            this.colBnk.FormatInfo = null;
            this.colBnk.HeaderText = "شماره حساب";
            this.colBnk.MappingName = "Mel_BnkShobe";
            this.colBnk.NullText = "";
            this.colBnk.Width = 103;
            // 
            // colKindName
            // 
            this.colKindName.Format = "";
            this.colKindName.FormatInfo = null;
            this.colKindName.HeaderText = "حساب";
            this.colKindName.MappingName = "Kind_Name";
            this.colKindName.NullText = "";
            this.colKindName.Width = 106;
            // 
            // colName
            // 
            this.colName.Format = "";
            this.colName.FormatInfo = null;
            this.colName.HeaderText = "عنوان تفصيل";
            this.colName.MappingName = "Mel_Name";
            this.colName.NullText = "";
            this.colName.Width = 200;
            // 
            // StatusBar1
            // 
            this.StatusBar1.Location = new System.Drawing.Point(0, 383);
            this.StatusBar1.Name = "StatusBar1";
            this.StatusBar1.Size = new System.Drawing.Size(799, 15);
            this.StatusBar1.TabIndex = 1;
            // 
            // grpBox
            // 
            this.grpBox.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.grpBox.Controls.Add(this.cmbField);
            this.grpBox.Controls.Add(this.txtValue);
            this.grpBox.Controls.Add(this.Label1);
            this.grpBox.Controls.Add(this.btnSearch);
            this.grpBox.ForeColor = System.Drawing.Color.FromArgb(128, 128, 255);
            this.grpBox.Location = new System.Drawing.Point(6, 321);
            this.grpBox.Name = "grpBox";
            this.grpBox.Size = new System.Drawing.Size(787, 56);
            this.grpBox.TabIndex = 1;
            this.grpBox.TabStop = false;
            this.grpBox.Text = "جستجو ";
            // 
            // cmbField
            // 
            this.cmbField.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.cmbField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbField.FlatComboStyle = Component_Library.CustomComboBox.styles.FlatBlue;
            this.cmbField.Items.AddRange(new object[] { "كد تفصيل", "تاريخ", "عنوان تفصيل" });
            this.cmbField.Location = new System.Drawing.Point(510, 23);
            this.cmbField.Name = "cmbField";
            this.cmbField.Size = new System.Drawing.Size(129, 28);
            this.cmbField.TabIndex = 48;
            // 
            // txtValue
            // 
            this.txtValue.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.txtValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtValue.FlatComboStyle = Component_Library.MaskTextBox.styles.FlatBlue;
            this.txtValue.Location = new System.Drawing.Point(328, 23);
            this.txtValue.MaskType = Component_Library.MaskTextBox.Type.None;
            this.txtValue.MaxFixLength = 0;
            this.txtValue.MaxFloatLength = 0;
            this.txtValue.MaxLength = 0;
            this.txtValue.MaxValue = null;
            this.txtValue.MinValue = null;
            this.txtValue.MoveWithEnter = false;
            this.txtValue.Name = "txtValue";
            this.txtValue.Size = new System.Drawing.Size(176, 27);
            this.txtValue.TabIndex = 49;
            // 
            // Label1
            // 
            this.Label1.AllowDrop = true;
            this.Label1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.Label1.AutoSize = true;
            this.Label1.ForeColor = System.Drawing.Color.Navy;
            this.Label1.Location = new System.Drawing.Point(642, 26);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(88, 20);
            this.Label1.TabIndex = 51;
            this.Label1.Text = "براساس : ";
            // 
            // btnSearch
            // 
            this.btnSearch.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnSearch.BackColor = System.Drawing.Color.FromArgb(192, 192, 255);
            this.btnSearch.Font = new System.Drawing.Font("B Nazanin", 9f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, Conversions.ToByte(0));
            this.btnSearch.ForeColor = System.Drawing.Color.Navy;
            this.btnSearch.Location = new System.Drawing.Point(221, 21);
            this.btnSearch.MaskType = Component_Library.MaskButton.Type.None;
            this.btnSearch.Name = "btnSearch";
            this.btnSearch.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btnSearch.SchemeColor = Component_Library.MaskButton.Scheme.Blue;
            this.btnSearch.Size = new System.Drawing.Size(101, 25);
            this.btnSearch.TabIndex = 50;
            this.btnSearch.Text = "&جستجوو    F3";
            this.btnSearch.UseVisualStyleBackColor = false;
            // 
            // colKala
            // 
            this.colKala.Format = "";
            this.colKala.FormatInfo = null;
            this.colKala.HeaderText = "تفصيل";
            this.colKala.MappingName = "Kl_Code";
            this.colKala.Width = 75;
            // 
            // colName2
            // 
            this.colName2.Format = "";
            this.colName2.FormatInfo = null;
            this.colName2.HeaderText = "عنوان تفصيل";
            this.colName2.MappingName = "Kl_Name";
            this.colName2.Width = 75;
            // 
            // colNo
            // 
            this.colNo.Format = "";
            this.colNo.FormatInfo = null;
            this.colNo.HeaderText = "شماره ثبت عمومي";
            this.colNo.MappingName = "AoD_No";
            this.colNo.Width = 75;
            // 
            // dlgAccMenuCheck
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(96f, 96f);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
            this.Controls.Add(this.grpBox);
            this.Controls.Add(this.StatusBar1);
            this.Controls.Add(this.grdCode);
            this.DataBindings.Add(new System.Windows.Forms.Binding("Font", الماس.My.MySettings.Default, "xFont", true, DataSourceUpdateMode.OnPropertyChanged));
            this.Font = الماس.My.MySettings.Default.xFont;
            this.Name = "dlgAccMenuCheck";
            this.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.Size = new System.Drawing.Size(799, 398);
            ((System.ComponentModel.ISupportInitialize)grdCode).EndInit();
            grpBox.ResumeLayout(false);
            grpBox.PerformLayout();
            this.ResumeLayout(false);
        }

        internal virtual DataGridControl grdCode
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _grdCode;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Each wired property detaches its handlers from the old control before attaching
                // them to the new one, so reassigning never doubles a handler; the assignments in
                // InitializeComponent are what connect these events.
                if (_grdCode != null)
                {
                    _grdCode.KeyPress -= grdCode_KeyPress;
                    _grdCode.KeyDown -= grdCode_KeyDown;
                    _grdCode.DoubleClick -= grdCode_DoubleClick;
                }
                _grdCode = value;
                if (_grdCode != null)
                {
                    _grdCode.KeyPress += grdCode_KeyPress;
                    _grdCode.KeyDown += grdCode_KeyDown;
                    _grdCode.DoubleClick += grdCode_DoubleClick;
                }
            }
        }

        internal virtual DataGridRowSelectedColumnControl colCode
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _colCode;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _colCode = value;
            }
        }

        internal virtual StatusBar StatusBar1
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _StatusBar1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_StatusBar1 != null)
                {
                    _StatusBar1.PanelClick -= StatusBar1_PanelClick;
                }
                _StatusBar1 = value;
                if (_StatusBar1 != null)
                {
                    _StatusBar1.PanelClick += StatusBar1_PanelClick;
                }
            }
        }

        internal virtual DataGridTableStyleControl grdTableStyle1
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _grdTableStyle1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _grdTableStyle1 = value;
            }
        }

        internal virtual GroupBox grpBox
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _grpBox;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_grpBox != null)
                {
                    _grpBox.KeyDown -= grpBox_KeyDown;
                }
                _grpBox = value;
                if (_grpBox != null)
                {
                    _grpBox.KeyDown += grpBox_KeyDown;
                }
            }
        }

        internal virtual DataGridRowSelectedColumnControl colKala
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _colKala;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _colKala = value;
            }
        }

        internal virtual DataGridRowSelectedColumnControl colName2
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _colName2;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _colName2 = value;
            }
        }

        internal virtual DataGridRowSelectedColumnControl colNo
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _colNo;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _colNo = value;
            }
        }

        internal virtual DataGridRowSelectedColumnControl colDate
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _colDate;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _colDate = value;
            }
        }

        internal virtual DataGridRowSelectedColumnControl colBnk
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _colBnk;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _colBnk = value;
            }
        }

        internal virtual DataGridRowSelectedColumnControl colMab
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _colMab;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _colMab = value;
            }
        }

        internal virtual DataGridRowSelectedColumnControl colName
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _colName;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _colName = value;
            }
        }

        internal virtual CustomComboBox cmbField
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _cmbField;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_cmbField != null)
                {
                    // The combo's KeyDown goes to the grid handler, so Escape, Enter, F2 and F3
                    // act the same while the combo has focus.
                    _cmbField.KeyDown -= grdCode_KeyDown;
                    _cmbField.SelectedIndexChanged -= cmbField_SelectedIndexChanged;
                }
                _cmbField = value;
                if (_cmbField != null)
                {
                    _cmbField.KeyDown += grdCode_KeyDown;
                    _cmbField.SelectedIndexChanged += cmbField_SelectedIndexChanged;
                }
            }
        }

        internal virtual MaskTextBox txtValue
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _txtValue;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_txtValue != null)
                {
                    // Shares the grid KeyDown handler for the same keys; TextChanged runs the
                    // incremental search on each edit.
                    _txtValue.KeyDown -= grdCode_KeyDown;
                    _txtValue.TextChanged -= txtValue_TextChanged;
                }
                _txtValue = value;
                if (_txtValue != null)
                {
                    _txtValue.KeyDown += grdCode_KeyDown;
                    _txtValue.TextChanged += txtValue_TextChanged;
                }
            }
        }

        internal virtual Label Label1
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _Label1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label1 = value;
            }
        }

        internal virtual MaskButton btnSearch
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _btnSearch;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_btnSearch != null)
                {
                    // Clicking runs the same step-to-next-match logic as F3.
                    _btnSearch.KeyDown -= grdCode_KeyDown;
                    _btnSearch.Click -= btnSearch_Click;
                }
                _btnSearch = value;
                if (_btnSearch != null)
                {
                    _btnSearch.KeyDown += grdCode_KeyDown;
                    _btnSearch.Click += btnSearch_Click;
                }
            }
        }

        internal virtual DataGridRowSelectedColumnControl colKindName
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _colKindName;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _colKindName = value;
            }
        }

        private Popup popup
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _popup;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Assigning the popup in the constructor hooks DropDownClosed, which is how Closed
                // gets raised.
                if (_popup != null)
                {
                    _popup.DropDownClosed -= popup_DropDownClosed;
                }
                _popup = value;
                if (_popup != null)
                {
                    _popup.DropDownClosed += popup_DropDownClosed;
                }
            }
        }

        /// <summary>
        /// Binding manager for dv taken from this control's BindingContext; setting its Position
        /// moves the grid's current row during searches.
        /// </summary>
        CurrencyManager cm;
        /// <summary>
        /// Index into the current match array used by F3 stepping; typing a new search resets it to
        /// 0.
        /// </summary>
        int h;
        /// <summary>
        /// Return fields are set only in grdCode_DoubleClick, each as ToString of a column of the
        /// picked row, so a DBNull value becomes an empty string.
        /// </summary>
        public string returnCode;
        public string returnDate;
        public string returnMab;
        public string returnBankShobe;
        public string returnKind;
        public string returnArzMab;
        public string returnArzSymbol;
        public string returnArzType;
        public string returnArzEqual;

        /// <summary>
        /// Default view of the single filled table; its Sort, set by cmbField_SelectedIndexChanged,
        /// is the key that dv.Find searches on.
        /// </summary>
        DataView dv;
        SqlDataAdapter sdaCode;
        DataSet DataSet1;

        private void AccMenuCode_Load(object sender, EventArgs e)
        {
            grdCode.Tip = clsGeneralModule.Tip;
            // Joins melbudja to kind on mel_hcodekind = kind_code; with _whereCluse "Mel_Mab > 0"
            // the text ends "... = kind_code and Mel_Mab > 0".
            sdaCode.SelectCommand.CommandText = "select Melbudja.*, kind_name from melbudja, "
            + "kind where mel_hcodekind = kind_code" + (string.IsNullOrEmpty(_whereCluse) ? "" : " and " + _whereCluse);
            grdCode.CaptionText = "بودجه تصويبي";
            sdaCode.Fill(DataSet1, "Kl_Code");
            dv = DataSet1.Tables[0].DefaultView;
            grdCode.DataSource = dv;
            grdCode.TableStyles[0].MappingName = dv.Table.TableName;
            // Must follow the DataSource assignment so the manager is the one the grid uses for
            // dv.
            cm = (CurrencyManager)BindingContext[dv];
            // Setting SelectedIndex fires cmbField_SelectedIndexChanged, which sets dv.Sort; this
            // must come after dv is assigned. A stored value outside 0–2 makes the assignment
            // throw.
            Load_SearchInfo();
        }

        private void grdCode_DoubleClick(object sender, EventArgs e)
        {
            // Looks the row up by the value get_CurrentItem(0) gives for the current grid row,
            // column 0 of the style being Mel_Code; the value is concatenated unquoted into the
            // filter, and if several rows share the code the first returned is used.
            DataRow[] strtiter = dv.Table.Select("Mel_Code=" + grdCode.get_CurrentItem(0));
            if (strtiter.Length > 0)
            {
                returnCode = strtiter[0]["Mel_Code"].ToString();
                returnDate = strtiter[0]["mel_hDate"].ToString();
                returnMab = strtiter[0]["Mel_Mab"].ToString();
                returnBankShobe = strtiter[0]["Mel_BnkShobe"].ToString();
                returnKind = strtiter[0]["mel_hCodeKind"].ToString();
                returnArzMab = strtiter[0]["Mel_MabArz"].ToString();
                returnArzSymbol = strtiter[0]["Mel_ArzSymbol"].ToString();
                returnArzType = strtiter[0]["Mel_ArzType"].ToString();
                returnArzEqual = strtiter[0]["Mel_ArzEqual"].ToString();
                // The search field is persisted only when a row was actually picked.
                Save_SearchInfo();
            }
            else
            {
                Interaction.Beep();
            }

            // Runs in both branches, so Enter on an unmatched code beeps and still closes the
            // popup.
            popup.Close();
        }


        private void popup_DropDownClosed(object Sender, EventArgs e)
        {
            // Copying the delegate to a local first means a handler removed between the null check
            // and the call cannot cause a NullReferenceException.
            ClosedEventHandler ClosedEvent = this.Closed;
            if (ClosedEvent != null)
            {
                // Forwards the popup's sender, not this control, to subscribers.
                ClosedEvent(RuntimeHelpers.GetObjectValue(Sender), e);
            }
        }
        private void grdCode_KeyDown(object sender, KeyEventArgs e)
        {
            // Escape closes, Enter picks the current row, F3 steps to the next match, F2 cycles
            // the search field.
            if (e.KeyCode == Keys.Escape)
            {
                popup.Close();
            }
            else if (e.KeyCode == Keys.Return)
            {
                grdCode_DoubleClick(null, null);
            }
            else if (e.KeyCode == Keys.F3)
            {
                btnSearch_Click(null, null);
            }
            else if (e.KeyCode == Keys.F2)
            {
                ChangeSearchOption();
            }
        }

        /// <summary>
        /// Control-level keys lack Enter, so picking by keyboard works only while the grid, combo,
        /// text box, button or group box has focus.
        /// </summary>
        private void dlgAccMenuCode_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Escape)
            {
                popup.Close();
            }
            else if (e.KeyCode == Keys.F3)
            {
                btnSearch_Click(null, null);
            }
            else if (e.KeyCode == Keys.F2)
            {
                ChangeSearchOption();
            }
        }

        private void ChangeSearchOption()
        {
            // Cycles 0→1→2→0; an index of -1 also moves to 0.
            if (cmbField.SelectedIndex < 2)
            {
                cmbField.SelectedIndex += 1;
            }
            else
            {
                cmbField.SelectedIndex = 0;
            }
        }

        private void grpBox_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                grdCode_DoubleClick(null, null);
            }
        }

        /// <summary>
        /// Keys typed in the grid are copied into txtValue, whose TextChanged runs the search, so
        /// the user can search without leaving the grid. Backspace drops the last character; digits
        /// are always appended; other characters are appended only when the code field (index 0) is
        /// selected.
        /// </summary>
        private void grdCode_KeyPress(object sender, KeyPressEventArgs e)
        {
            switch (e.KeyChar)
            {
                case '\b':
                    if (txtValue.Text.Length > 0)
                        txtValue.Text = txtValue.Text.Substring(0, txtValue.Text.Length - 1);
                    break;
                case '0':
                case '1':
                case '2':
                case '3':
                case '4':
                case '5':
                case '6':
                case '7':
                case '8':
                case '9':
                    txtValue.Text += Conversions.ToString(e.KeyChar);
                    break;
                default:
                    if (cmbField.SelectedIndex == 0)
                    {
                        txtValue.Text += Conversions.ToString(e.KeyChar);
                    }

                    break;
            }
        }

        private void cmbField_SelectedIndexChanged(object sender, EventArgs e)
        {
            switch (cmbField.SelectedIndex)
            {
                case 0:
                    // Each case sets the mask, resets the text and sorts dv on the searched
                    // column, because dv.Find in the searches needs the sort key to be that same
                    // column.
                    txtValue.MaskType = MaskTextBox.Type.Digit;
                    txtValue.Text = "";
                    DataSet1.Tables[0].DefaultView.Sort = "Mel_Code";
                    break;
                case 1:
                    txtValue.MaskType = MaskTextBox.Type.LongDate;
                    // The date mode starts from the blank mask text, which both search methods
                    // treat as empty and skip.
                    txtValue.Text = "    /  /  ";
                    DataSet1.Tables[0].DefaultView.Sort = "mel_hDate";
                    break;
                case 2:
                    txtValue.MaskType = MaskTextBox.Type.None;
                    txtValue.Text = "";
                    DataSet1.Tables[0].DefaultView.Sort = "Mel_Name";
                    break;
            }

            // Returns focus to the grid so further typing flows through grdCode_KeyPress.
            grdCode.Focus();
        }

        private void txtValue_TextChanged(object sender, EventArgs e)
        {
            // Empty text or the untouched date mask ends the search without moving the selection.
            if (txtValue.Text == "" | txtValue.Text == "    /  /  ")
                return;
            string columnName = Conversions.ToString(Interaction.IIf(cmbField.SelectedIndex == 0, "Mel_Code", Interaction.IIf(cmbField.SelectedIndex == 1, "mel_hDate", "Mel_Name")));
            string str = txtValue.Text;
            // In date mode only the text before the first '/' is searched: "1399/05/12" gives
            // InStr 5, minus 1, so "1399"; with no '/' the length plus one minus one keeps the
            // whole string.
            if (cmbField.SelectedIndex == 1)
                str = str.Substring(0, Conversions.ToInteger(Operators.SubtractObject(Interaction.IIf(Strings.InStr(str, "/", Microsoft.VisualBasic.CompareMethod.Binary) != 0, Strings.InStr(str, "/", Microsoft.VisualBasic.CompareMethod.Binary), str.Length + 1), 1)));
            // Doubles single quotes so the value stays inside the filter literal, e.g. "O'Neil"
            // becomes "O''Neil".
            str = str.Replace("'", "''");
            try
            {
                // Matches any row whose column contains the text anywhere, via LIKE '%text%'.
                DataRow[] strtiter = dv.Table.Select("[" + columnName + "] LIKE '%" + str + "%'");
                if (strtiter.Length > 0)
                {
                    grdCode.UnSelect(grdCode.CurrentRowIndex);
                    // dv.Find maps the matched value to a row index in the sorted view; if several
                    // rows share that value, Find returns one of them, not necessarily the first
                    // Select result.
                    cm.Position = dv.Find(RuntimeHelpers.GetObjectValue(strtiter[0][columnName]));
                    grdCode.Select(cm.Position);
                    // Resetting h makes the next F3 start after this first match.
                    h = 0;
                }
            }
            catch (Exception ex6)
            {
                // Any error building or evaluating the filter is recorded and cleared in the VB
                // error state and then ignored, so typing never raises an exception.
                ProjectData.SetProjectError(ex6);
                ProjectData.ClearProjectError();
            }
        }

        private void btnSearch_Click(object sender, EventArgs e)
        {
            if (txtValue.Text == "" | txtValue.Text == "    /  /  ")
                return;
            string columnName = Conversions.ToString(Interaction.IIf(cmbField.SelectedIndex == 0, "Mel_Code", Interaction.IIf(cmbField.SelectedIndex == 1, "mel_hDate", "Mel_Name")));
            string str = txtValue.Text;
            if (cmbField.SelectedIndex == 1)
                str = str.Substring(0, Conversions.ToInteger(Operators.SubtractObject(Interaction.IIf(Strings.InStr(str, "/", Microsoft.VisualBasic.CompareMethod.Binary) != 0, Strings.InStr(str, "/", Microsoft.VisualBasic.CompareMethod.Binary), str.Length + 1), 1)));
            str = str.Replace("'", "''");
            DataRow[] strtiter = dv.Table.Select("[" + columnName + "] LIKE '%" + str + "%'");
            // Moves to match h+1 while one exists; at the last match h goes back to 0 without
            // moving. With three matches and h=0, F3 presses go to 1, 2, then stay put, then 1
            // again; with one match F3 never moves.
            if (strtiter.Length > 0 & h + 1 < strtiter.Length)
            {
                h += 1;
                grdCode.UnSelect(grdCode.CurrentRowIndex);
                cm.Position = dv.Find(RuntimeHelpers.GetObjectValue(strtiter[h][columnName]));
                grdCode.Select(cm.Position);
            }
            else if (strtiter.Length > 0)
            {
                h = 0;
            }
        }

        /// <summary>
        /// Extra SQL condition for the SELECT; null when the single-argument constructor was used.
        /// </summary>
        private string _whereCluse;
        private void Save_SearchInfo()
        {
            // Stores the selected field index under the ProgramRegEdit application, section "win"
            // plus the product name, key "dlgAccMenuCode".
            Interaction.SaveSetting(clsGeneralModule.ProgramRegEdit, "win" + Application.ProductName, "dlgAccMenuCode", Conversions.ToString(cmbField.SelectedIndex));
        }
        private void Load_SearchInfo()
        {
            // Falls back to "0" when nothing is stored; a non-numeric stored value makes ToInteger
            // throw.
            cmbField.SelectedIndex = Conversions.ToInteger(Interaction.GetSetting(clsGeneralModule.ProgramRegEdit, "win" + Application.ProductName, "dlgAccMenuCode", "0"));
        }
        private void StatusBar1_PanelClick(object sender, StatusBarPanelClickEventArgs e)
        {

        }
        /// <summary>
        /// Backing fields for the designer properties above; assign controls through the
        /// properties, not these fields, or their event handlers are not wired.
        /// </summary>
        private DataGridControl _grdCode;
        private DataGridRowSelectedColumnControl _colCode;
        private StatusBar _StatusBar1;
        private DataGridTableStyleControl _grdTableStyle1;
        private GroupBox _grpBox;
        private DataGridRowSelectedColumnControl _colKala;
        private DataGridRowSelectedColumnControl _colName2;
        private DataGridRowSelectedColumnControl _colNo;
        private DataGridRowSelectedColumnControl _colDate;
        private DataGridRowSelectedColumnControl _colBnk;
        private DataGridRowSelectedColumnControl _colMab;
        private DataGridRowSelectedColumnControl _colName;
        private CustomComboBox _cmbField;
        private MaskTextBox _txtValue;
        private Label _Label1;
        private MaskButton _btnSearch;
        private DataGridRowSelectedColumnControl _colKindName;
        private Popup _popup;
    }
}
