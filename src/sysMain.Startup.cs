namespace الماس {
    using System;


    public partial class sysMain : global::System.Windows.Forms.Form {
        
        public virtual cbnEnteghal frmAshkhas {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get {
                return this._frmAshkhas;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl((global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining | global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized))]
            set {
                global::System.ComponentModel.CancelEventHandler value_Closing = new global::System.ComponentModel.CancelEventHandler(this.MdiChild_Closing);
                if ((this._frmAshkhas != null)) {
                    this._frmAshkhas.Closing -= value_Closing;
                }
                this._frmAshkhas = value;
                if ((this._frmAshkhas != null)) {
                    this._frmAshkhas.Closing += value_Closing;
                }
            }
        }
        
        public virtual cbnCheckDP frmCheckDP {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get {
                return this._frmCheckDP;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl((global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining | global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized))]
            set {
                this._frmCheckDP = value;
            }
        }

        public virtual cbnEnteghal frmHesabha {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get {
                return this._frmHesabha;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl((global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining | global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized))]
            set {
                global::System.ComponentModel.CancelEventHandler value_Closing = new global::System.ComponentModel.CancelEventHandler(this.MdiChild_Closing);
                if ((this._frmHesabha != null)) {
                    this._frmHesabha.Closing -= value_Closing;
                }
                this._frmHesabha = value;
                if ((this._frmHesabha != null)) {
                    this._frmHesabha.Closing += value_Closing;
                }
            }
        }

        public virtual cbnEnteghal frmPCheckM {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get {
                return this._frmPCheckM;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl((global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining | global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized))]
            set {
                global::System.ComponentModel.CancelEventHandler value_Closing = new global::System.ComponentModel.CancelEventHandler(this.MdiChild_Closing);
                if ((this._frmPCheckM != null)) {
                    this._frmPCheckM.Closing -= value_Closing;
                }
                this._frmPCheckM = value;
                if ((this._frmPCheckM != null)) {
                    this._frmPCheckM.Closing += value_Closing;
                }
            }
            }
        
        public virtual misPrsnKalaPriod rptMISPeriodKala {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get {
                return this._rptMISPeriodKala;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl((global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining | global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized))]
            set {
                global::System.ComponentModel.CancelEventHandler value_Closing = new global::System.ComponentModel.CancelEventHandler(this.MdiChild_Closing);
                if ((this._rptMISPeriodKala != null)) {
                    this._rptMISPeriodKala.Closing -= value_Closing;
                }
                this._rptMISPeriodKala = value;
                if ((this._rptMISPeriodKala != null)) {
                    this._rptMISPeriodKala.Closing += value_Closing;
                }
            }
        }
        
        public virtual misPrsnKalaPriod rptMISPeriodPerson {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get {
                return this._rptMISPeriodPerson;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl((global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining | global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized))]
            set {
                global::System.ComponentModel.CancelEventHandler value_Closing = new global::System.ComponentModel.CancelEventHandler(this.MdiChild_Closing);
                if ((this._rptMISPeriodPerson != null)) {
                    this._rptMISPeriodPerson.Closing -= value_Closing;
                }
                this._rptMISPeriodPerson = value;
                if ((this._rptMISPeriodPerson != null)) {
                    this._rptMISPeriodPerson.Closing += value_Closing;
                }
            }
        }
        
        public virtual misGrpHsbPrsn rptMISPeriodGrp {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get {
                return this._rptMISPeriodGrp;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl((global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining | global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized))]
            set {
                global::System.ComponentModel.CancelEventHandler value_Closing = new global::System.ComponentModel.CancelEventHandler(this.MdiChild_Closing);
                if ((this._rptMISPeriodGrp != null)) {
                    this._rptMISPeriodGrp.Closing -= value_Closing;
                }
                this._rptMISPeriodGrp = value;
                if ((this._rptMISPeriodGrp != null)) {
                    this._rptMISPeriodGrp.Closing += value_Closing;
                }
            }
        }
        
        public virtual misPrsnKalaPriod rptMISPeriodACC {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get {
                return this._rptMISPeriodACC;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl((global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining | global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized))]
            set {
                global::System.ComponentModel.CancelEventHandler value_Closing = new global::System.ComponentModel.CancelEventHandler(this.MdiChild_Closing);
                if ((this._rptMISPeriodACC != null)) {
                    this._rptMISPeriodACC.Closing -= value_Closing;
                }
                this._rptMISPeriodACC = value;
                if ((this._rptMISPeriodACC != null)) {
                    this._rptMISPeriodACC.Closing += value_Closing;
                }
            }
        }
        
        public virtual مدیریت.misDay rptMISDay {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get {
                return this._rptMISDay;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl((global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining | global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized))]
            set {
                global::System.ComponentModel.CancelEventHandler value_Closing = new global::System.ComponentModel.CancelEventHandler(this.MdiChild_Closing);
                if ((this._rptMISDay != null)) {
                    this._rptMISDay.Closing -= value_Closing;
                }
                this._rptMISDay = value;
                if ((this._rptMISDay != null)) {
                    this._rptMISDay.Closing += value_Closing;
                }
            }
        }
        
        public virtual مدیریت.misCheck rptMisCheck {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get {
                return this._rptMisCheck;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl((global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining | global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized))]
            set {
                global::System.ComponentModel.CancelEventHandler value_Closing = new global::System.ComponentModel.CancelEventHandler(this.MdiChild_Closing);
                if ((this._rptMisCheck != null)) {
                    this._rptMisCheck.Closing -= value_Closing;
                }
                this._rptMisCheck = value;
                if ((this._rptMisCheck != null)) {
                    this._rptMisCheck.Closing += value_Closing;
                }
            }
        }
        
        public virtual misTarazPrsn rptMISTarazPrsn {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get {
                return this._rptMISTarazPrsn;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl((global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining | global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized))]
            set {
                global::System.ComponentModel.CancelEventHandler value_Closing = new global::System.ComponentModel.CancelEventHandler(this.MdiChild_Closing);
                if ((this._rptMISTarazPrsn != null)) {
                    this._rptMISTarazPrsn.Closing -= value_Closing;
                }
                this._rptMISTarazPrsn = value;
                if ((this._rptMISTarazPrsn != null)) {
                    this._rptMISTarazPrsn.Closing += value_Closing;
                }
            }
        }
        
        public virtual مدیریت.misManageCheck rptAccMangeCheck {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get {
                return this._rptAccMangeCheck;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl((global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining | global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized))]
            set {
                global::System.ComponentModel.CancelEventHandler value_Closing = new global::System.ComponentModel.CancelEventHandler(this.MdiChild_Closing);
                if ((this._rptAccMangeCheck != null)) {
                    this._rptAccMangeCheck.Closing -= value_Closing;
                }
                this._rptAccMangeCheck = value;
                if ((this._rptAccMangeCheck != null)) {
                    this._rptAccMangeCheck.Closing += value_Closing;
                }
            }
        }
        
        private مالی.accDefineCodes rptMISCodes {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get {
                return this._rptMISCodes;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl((global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining | global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized))]
            set {
                global::System.ComponentModel.CancelEventHandler value_Closing = new global::System.ComponentModel.CancelEventHandler(this.MdiChild_Closing);
                if ((this._rptMISCodes != null)) {
                    this._rptMISCodes.Closing -= value_Closing;
                }
                this._rptMISCodes = value;
                if ((this._rptMISCodes != null)) {
                    this._rptMISCodes.Closing += value_Closing;
                }
            }
        }

        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private void sysMain_GiveFeedback(object sender, System.Windows.Forms.GiveFeedbackEventArgs e) {
        }
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private void frmMain_Load(object sender, System.EventArgs e) {
            string pwszKLID = StringTable.Get(159040);
            int retval = LoadKeyboardLayout(ref pwszKLID, 1);
            this.Icon = clsGeneralModule.GetResIcon(StringTable.Get(159060));
            this.ImgFentedor = this.picFentedor.Image;
            int ii = 1578;
            string chr = ((char)(ii)).ToString();
            if (((My.MyProject.Computer.Screen.Bounds.Width == 800) & (My.MyProject.Computer.Screen.Bounds.Height == 600))) {
                Class_Library.MessageBox.ShowMessage(StringTable.Get(159098), Class_Library.MessageBox.MessageDlgType.Error);
            }
            clsGeneralModule.sysInfo.dataPath = (System.Windows.Forms.Application.StartupPath + StringTable.Get(159242));
            Forms_Library.Login frmLogin = new Forms_Library.Login(StringTable.Get(159256), clsGeneralModule.ProgramID, "", StringTable.Get(83080));
            if ((frmLogin.ShowDialog() != System.Windows.Forms.DialogResult.OK)) {
                Microsoft.VisualBasic.CompilerServices.ProjectData.EndApp();
            } else {
                clsGeneralModule.ProgramID = frmLogin.Programid_;
                clsGeneralModule.ProgramRegEdit = (StringTable.Get(159278) + (clsGeneralModule.ProgramID + StringTable.Get(159292)));
                this.SetLoginInformation(frmLogin);
                frmLogin = null;
            }
            سیستمی.sysChoseYear frmChoseYear = new سیستمی.sysChoseYear();
            if ((frmChoseYear.ShowDialog() != System.Windows.Forms.DialogResult.OK)) {
                Microsoft.VisualBasic.CompilerServices.ProjectData.EndApp();
            } else {
                clsGeneralModule.DBYear = frmChoseYear.DBYear;
                frmChoseYear = null;
            }
            clsGeneralModule.sysInfo.today = clsGeneralModule.GetDate();
            this.ToolStripStatusLabelِDate.Text = clsGeneralModule.GetDate();
            this.ToolStripStatusLabeltime.Text = (System.DateTime.Now.Hour + (":" + System.DateTime.Now.Minute));
            this.CreateMenu();
            this.SetStatusBar();
            this.SetKindVahed();
            this.SetBarcode();
            this.SetToolBar();
            clsGeneralModule.SetPrnMsg();
            clsGeneralModule.Set_C_sabt();
            try {
                clsGeneralModule.Tip = global::Microsoft.VisualBasic.CompilerServices.Conversions.ToBoolean(clsGeneralModule.Prn_Msg.rowAcc["acc_2"]);
            } catch (System.Exception ex) {

                Class_Library.MessageBox.ShowMessage("مشکلی در خواندن تنظیمات حسابداری شما وجود دارد، در صورت مراجعه به پشتیبانی بانک اطلاعاتی را جهت بررسی ارائه نمائید", Class_Library.MessageBox.MessageDlgType.Error);
            }
            clsEnvironmentSettings configclass = new clsEnvironmentSettings();
            configclass.LoadSettings(this, "config.xml");
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            try {
                switch (clsGeneralModule.sysLogin.UserKind) {
                    case clsGeneralModule.UserKind.MasterManager:
                        clsOpenMIS.frmReminder = new مدیریت.misReminder();
                        clsOpenMIS.frmReminder.MdiParent = this;
                        clsOpenMIS.frmReminder.Show();
                        break;
                }
            } catch (System.Exception ex) {
            }

            clsGeneralModule.HelpURL = (System.Windows.Forms.Application.StartupPath + StringTable.Get(159346));
            this.btnPrint2.Image = this.btnPrint.Image;
            this.btnPrint3.Image = this.btnPrint.Image;
            this.NotifyIcon1.Icon = this.Icon;
            this.NotifyIcon1.Text = (StringTable.Get(159378) + Class_Library.clsDate.ShamsiFullDate(clsGeneralModule.sysInfo.today));
            this.NotifyIcon1.BalloonTipText = this.NotifyIcon1.Text;
            this.NotifyIcon1.ShowBalloonTip(500);
            try {
                string tmps = clsCalendar.GetMsg(global::Microsoft.VisualBasic.DateAndTime.Now);
                if ((global::Microsoft.VisualBasic.CompilerServices.Operators.CompareString(tmps, "", false) != 0)) {
                    سیستمی.dlgSysMessage frmMessage = new سیستمی.dlgSysMessage();
                    frmMessage.Label1.Text = tmps;
                    frmMessage.ShowDialog();
                    frmMessage.Dispose();
                }
            } catch (System.Exception ex) {
            }

        }
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public bool PrevInstance() {
            if ((global::Microsoft.VisualBasic.Information.UBound(System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess().ProcessName), 1) > 0)) {
                return true;
            } else {
                return false;
            }
        }
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private void SetLoginInformation(Forms_Library.Login frmLogin) {
            Forms_Library.Login argfrmLogin = frmLogin;
            clsGeneralModule.ConnString = argfrmLogin.connString;
            clsGeneralModule.DBBase = argfrmLogin.DBConnection;
            clsGeneralModule.sysLogin.UserName = argfrmLogin.UserName;
            clsGeneralModule.sysLogin.Password = argfrmLogin.Password;
            clsGeneralModule.sysLogin.UserID = global::Microsoft.VisualBasic.CompilerServices.Conversions.ToString(argfrmLogin.IsAdministrator ? (object)0 : (object)argfrmLogin.UserID);
            clsGeneralModule.sysLogin.IsAdministrator = argfrmLogin.IsAdministrator;
            clsGeneralModule.sysLogin.UserKind = ((clsGeneralModule.UserKind)(global::Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(argfrmLogin.U_Kind == 0 ? clsGeneralModule.UserKind.User : argfrmLogin.U_Kind == 1 ? clsGeneralModule.UserKind.MasterUser : argfrmLogin.U_Kind == 2 ? clsGeneralModule.UserKind.MasterManager : clsGeneralModule.UserKind.Guest)));
            clsGeneralModule.sysAccess.U_ADD = argfrmLogin.U_ADD;
            clsGeneralModule.sysAccess.U_Del = argfrmLogin.U_Del;
            clsGeneralModule.sysAccess.U_Edit = argfrmLogin.U_Edit;
            clsGeneralModule.sysAccess.U_List = argfrmLogin.U_List;
            clsGeneralModule.sysAccess.U_Add_DB = global::Microsoft.VisualBasic.CompilerServices.Conversions.ToBoolean(argfrmLogin.IsAdministrator ? (object)true : (object)argfrmLogin.U_Add_DB);
            clsGeneralModule.sysAccess.U_Del_DB = global::Microsoft.VisualBasic.CompilerServices.Conversions.ToBoolean(argfrmLogin.IsAdministrator ? (object)true : (object)argfrmLogin.U_Del_DB);
            clsGeneralModule.sysAccess.U_HGD = argfrmLogin.U_HGD;
            clsGeneralModule.sysAccess.U_TimeF = argfrmLogin.U_TimeF;
            clsGeneralModule.sysAccess.U_TimeF = argfrmLogin.U_TimeF;
            clsGeneralModule.sysAccess.U_DateL = argfrmLogin.U_DateL;
            argfrmLogin = null;
        }
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private void SetKindVahed() {
            System.Data.SqlClient.SqlCommand myComm = new System.Data.SqlClient.SqlCommand("SELECT Top 1 K_RGHM, K_Vahed,K_Auto, K_Forosh, K_Float FROM Person_info ", clsGeneralModule.DBBase);
            System.Data.SqlClient.SqlDataReader dr = myComm.ExecuteReader();
            try {
                if (dr.Read()) {
                    clsGeneralModule.KindVahed.K_RGHM = global::Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(dr["K_RGHM"]);
                    clsGeneralModule.KindVahed.K_Vahed = global::Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(dr["K_Vahed"]);
                    clsGeneralModule.KindVahed.K_Auto = global::Microsoft.VisualBasic.CompilerServices.Conversions.ToBoolean(dr["K_Auto"]);
                    clsGeneralModule.KindVahed.K_Forosh = global::Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(dr["K_Forosh"]);
                    clsGeneralModule.KindVahed.K_Float = global::Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(dr["K_Float"]);
                    dr.Close();
                } else {
                    dr.Close();
                }
            } catch (System.Exception ex) {
                System.Exception x = ex;
                dr.Close();
            }
        }
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private void SetBarcode() {
            clsGeneralModule.barcode.CodeStart = 0;
            clsGeneralModule.barcode.CodeLen = 6;
            clsGeneralModule.barcode.VznStart = 7;
            clsGeneralModule.barcode.VznLen = 5;
            clsGeneralModule.barcode.MabStart = 13;
            clsGeneralModule.barcode.MabLen = 8;
        }
        
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private void CreateMenu() {
            System.Data.SqlClient.SqlDataAdapter daMenu;
            System.Data.DataTable dtMenu = new System.Data.DataTable();
            daMenu = new System.Data.SqlClient.SqlDataAdapter(StringTable.Get(159536), clsGeneralModule.DBBase);
            daMenu.Fill(dtMenu);
            System.Data.DataRow[] drL = dtMenu.Select(StringTable.Get(159632));
            foreach (System.Data.DataRow dr in drL) {
                if (((clsGeneralModule.sysLogin.UserKind == clsGeneralModule.UserKind.MasterManager) 
                            | this.InHGD(global::Microsoft.VisualBasic.CompilerServices.Conversions.ToString(dr[StringTable.Get(159652)])))) {
                    object obj = global::Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(this.MenuStrip1.Items, null, StringTable.Get(159672), new object[] {
                                dr[StringTable.Get(159682)]}, null, null, null);
                    System.Windows.Forms.ToolStripMenuItem menu = ((System.Windows.Forms.ToolStripMenuItem)(obj));
                    System.Windows.Forms.TreeNode child = new System.Windows.Forms.TreeNode();
                    child.Tag = dr[StringTable.Get(159692)];
                    child.Text = global::Microsoft.VisualBasic.CompilerServices.Conversions.ToString(dr[StringTable.Get(159682)]);
                    this.TreeView.Nodes.Add(child);
                    this.PopulateMenu(global::Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(dr[StringTable.Get(159652)]), child, menu, dtMenu);
                }
            }
            this.mnuExit.Name = StringTable.Get(159718);
            this.mnuExit.Size = new System.Drawing.Size(95, 20);
            this.mnuExit.Text = StringTable.Get(159736);
            this.mnuWindow.Name = StringTable.Get(159766);
            this.mnuWindow.Size = new System.Drawing.Size(95, 20);
            this.mnuWindow.Text = StringTable.Get(159788);
            this.MenuStrip1.Items.Add(this.mnuWindow);
            this.MenuStrip1.Items.Add(this.mnuExit);
            this.MenuStrip1.MdiWindowListItem = this.mnuWindow;
        }

    }

}
