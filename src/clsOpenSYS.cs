/*
 * Maps a menu command name to the form or action it opens, using three patterns. Modal dialogs are
 * created, shown with ShowDialog and disposed in one step. Single-instance MDI children are kept
 * in static fields, so a second request activates the existing window instead of creating another.
 * Each MDI property setter moves the shared Closing handler from the old form to the new one. That
 * handler disposes the closing form and clears whichever field holds it, so the next request
 * builds a fresh instance. The change-year command relies on this cleanup to empty the MDI
 * workspace before switching years.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Forms_Library;
using RegistryClient;
using Class_Library;
using Microsoft.VisualBasic;
namespace الماس
{
	/// <summary>
	/// Holds no instance state. Every tracked form lives in a static backing field that is read and
	/// written through its property, which keeps the Closing subscription in step with the stored
	/// reference.
	/// </summary>
	static class clsOpenSYS
	{
		/// <summary>
		/// Null whenever no phone book window is open. Only the property setter should write it; a
		/// direct write would skip attaching or detaching the Closing handler.
		/// </summary>
		private static سیستمی.sysPhoneBook _frmPhoneBook;
		#region "فرم ها"
		private static سیستمی.sysPhoneBook frmPhoneBook
		{
			get {
				return _frmPhoneBook;
			}
			// Detaching from the old value before attaching to the new one leaves each stored form
			// subscribed at most once through this property. Assigning null, as MdiChild_Closing
			// does, only detaches.
			set {
				if ((_frmPhoneBook != null)) {
					_frmPhoneBook.Closing -= MdiChild_Closing;
				}
				_frmPhoneBook = value;
				if ((_frmPhoneBook != null)) {
					_frmPhoneBook.Closing += MdiChild_Closing;
				}
			}

		}
		private static سیستمی.sysRaas _frmRaas;
		private static سیستمی.sysRaas frmRaas
		{
			get {
				return _frmRaas;
			}
			set {
				if ((_frmRaas != null)) {
					_frmRaas.Closing -= MdiChild_Closing;
				}
				_frmRaas = value;
				if ((_frmRaas != null)) {
					_frmRaas.Closing += MdiChild_Closing;
				}
			}

		}
		private static سیستمی.sysUserAccess _frmUserAccess;
		private static سیستمی.sysUserAccess frmUserAccess
		{
			get {
				return _frmUserAccess;
			}
			set {
				if ((_frmUserAccess != null)) {
					_frmUserAccess.Closing -= MdiChild_Closing;
				}
				_frmUserAccess = value;
				if ((_frmUserAccess != null)) {
					_frmUserAccess.Closing += MdiChild_Closing;
				}
			}

		}
		private static NoteBook _frmNoteBook;
		private static NoteBook frmNoteBook
		{
			get {
				return _frmNoteBook;
			}
			set {
				if ((_frmNoteBook != null)) {
					_frmNoteBook.Closing -= MdiChild_Closing;
				}
				_frmNoteBook = value;
				if ((_frmNoteBook != null)) {
					_frmNoteBook.Closing += MdiChild_Closing;
				}
			}

		}
		private static Forms_Library.frmSendMessage _frmSendMsg;
		/// <summary>
		/// Public, unlike most of these properties, so other code can read or replace the tracked
		/// window. Going through the setter still keeps the Closing hook correct.
		/// </summary>
		public static Forms_Library.frmSendMessage frmSendMsg
		{
			get {
				return _frmSendMsg;
			}
			set {
				if ((_frmSendMsg != null)) {
					_frmSendMsg.Closing -= MdiChild_Closing;
				}
				_frmSendMsg = value;
				if ((_frmSendMsg != null)) {
					_frmSendMsg.Closing += MdiChild_Closing;
				}
			}

		}
		private static سیستمی.sysSetCalendar _frmSetCalendar;
		public static سیستمی.sysSetCalendar frmSetCalendar
		{
			get {
				return _frmSetCalendar;
			}
			set {
				if ((_frmSetCalendar != null)) {
					_frmSetCalendar.Closing -= MdiChild_Closing;
				}
				_frmSetCalendar = value;
				if ((_frmSetCalendar != null)) {
					_frmSetCalendar.Closing += MdiChild_Closing;
				}
			}

		}
		/// <summary>
		/// Two fields share this type. OpenForms builds this one with frmName.Company and frmDaftar
		/// with frmName.Dafar, and MdiChild_Closing tells them apart only by reference.
		/// </summary>
		private static مالی.accParamtr _frmCompany;
		private static مالی.accParamtr frmCompany
		{
			get {
				return _frmCompany;
			}
			set {
				if ((_frmCompany != null)) {
					_frmCompany.Closing -= MdiChild_Closing;
				}
				_frmCompany = value;
				if ((_frmCompany != null)) {
					_frmCompany.Closing += MdiChild_Closing;
				}
			}

		}
		private static مالی.accParamtr _frmDaftar;
		private static مالی.accParamtr frmDaftar
		{
			get {
				return _frmDaftar;
			}
			set {
				if ((_frmDaftar != null)) {
					_frmDaftar.Closing -= MdiChild_Closing;
				}
				_frmDaftar = value;
				if ((_frmDaftar != null)) {
					_frmDaftar.Closing += MdiChild_Closing;
				}
			}

		}
		private static سیستمی.sysUserAction _frmUserAction;
		private static سیستمی.sysUserAction frmUserAction
		{
			get {
				return _frmUserAction;
			}
			set {
				if ((_frmUserAction != null)) {
					_frmUserAction.Closing -= MdiChild_Closing;
				}
				_frmUserAction = value;
				if ((_frmUserAction != null)) {
					_frmUserAction.Closing += MdiChild_Closing;
				}
			}

		}
		private static سیستمی.sysInSanads _frmInSanads;
		public static سیستمی.sysInSanads frmInSanads
		{
			get {
				return _frmInSanads;
			}
			set {
				if ((_frmInSanads != null)) {
					_frmInSanads.Closing -= MdiChild_Closing;
				}
				_frmInSanads = value;
				if ((_frmInSanads != null)) {
					_frmInSanads.Closing += MdiChild_Closing;
				}
			}

		}
		/// <summary>
		/// Three fields share this type, each created with a different frmName value, so each mode
		/// can be open once at the same time as the others.
		/// </summary>
		private static سیستمی.sysInSanads _frmHaveNotSanad;
		public static سیستمی.sysInSanads frmHaveNotSanad
		{
			get {
				return _frmHaveNotSanad;
			}
			set {
				if ((_frmHaveNotSanad != null)) {
					_frmHaveNotSanad.Closing -= MdiChild_Closing;
				}
				_frmHaveNotSanad = value;
				if ((_frmHaveNotSanad != null)) {
					_frmHaveNotSanad.Closing += MdiChild_Closing;
				}
			}

		}
		private static سیستمی.sysInSanads _frmMoghayerat;
		public static سیستمی.sysInSanads frmMoghayerat
		{
			get {
				return _frmMoghayerat;
			}
			set {
				if ((_frmMoghayerat != null)) {
					_frmMoghayerat.Closing -= MdiChild_Closing;
				}
				_frmMoghayerat = value;
				if ((_frmMoghayerat != null)) {
					_frmMoghayerat.Closing += MdiChild_Closing;
				}
			}

		}
		private static سیستمی.sysFixCoding _frmFixCoding;
		public static سیستمی.sysFixCoding frmFixCoding
		{
			get {
				return _frmFixCoding;
			}
			set {
				if ((_frmFixCoding != null)) {
					_frmFixCoding.Closing -= MdiChild_Closing;
				}
				_frmFixCoding = value;
				if ((_frmFixCoding != null)) {
					_frmFixCoding.Closing += MdiChild_Closing;
				}
			}

		}
		private static سیستمی.sysMakeMessage _frmMakeMessage;
		public static سیستمی.sysMakeMessage frmMakeMessage
		{
			get {
				return _frmMakeMessage;
			}
			set {
				if ((_frmMakeMessage != null)) {
					_frmMakeMessage.Closing -= MdiChild_Closing;
				}
				_frmMakeMessage = value;
				if ((_frmMakeMessage != null)) {
					_frmMakeMessage.Closing += MdiChild_Closing;
				}
			}

		}
		#endregion
		/// <summary>
		/// Dispatches on the exact, case-sensitive command string; an unknown name reaches the
		/// default branch instead of throwing. Modal branches block until their dialog closes,
		/// while MDI branches return right after Show or Activate.
		/// </summary>
		public static void OpenForms(string NameOfForm)
		{
			switch (NameOfForm) {
				case "OnlineHelp":
					// Opens the help target held in HelpURL, with the main form as parent.
					Help.ShowHelp(clsGeneralModule.frmMain, clsGeneralModule.HelpURL);
					break;
				case "Calculator":
					Forms_Library.Calculator calc = new Forms_Library.Calculator();
					calc.ShowDialog();
					calc.Dispose();
					break;
				case "mnuCalendar":
					Forms_Library.Calendar clndr = new Forms_Library.Calendar();
					clndr.ShowDialog();
					clndr.Dispose();
					break;
				case "mnuPhoneBook":
					// Null means the window was never opened or was cleared by MdiChild_Closing.
					// Otherwise the existing window is brought to the front rather than
					// duplicated.
					if (frmPhoneBook == null) {
						// Assigning through the property subscribes MdiChild_Closing before the
						// form is shown and parented.
						frmPhoneBook = new سیستمی.sysPhoneBook();
						frmPhoneBook.MdiParent = clsGeneralModule.frmMain;
						frmPhoneBook.Show();
					} else {
						frmPhoneBook.Activate();
					}
					break;
				case "mnuRaas":
					if (frmRaas == null) {
						frmRaas = new سیستمی.sysRaas();
						frmRaas.MdiParent = clsGeneralModule.frmMain;
						frmRaas.Show();
					} else {
						frmRaas.Activate();
					}
					break;
				case "mnuNoteBook":
					if (frmNoteBook == null) {
						// The notebook receives the database and the current user's ID at
						// construction, so it reflects the user logged in when it was first
						// opened.
						frmNoteBook = new NoteBook(clsGeneralModule.DBBase, clsGeneralModule.sysLogin.UserID);
						frmNoteBook.MdiParent = clsGeneralModule.frmMain;
						frmNoteBook.Show();
					} else {
						frmNoteBook.Activate();
					}
					break;
				case "mnuAbout":
					سیستمی.sysAbout frmAbout = new سیستمی.sysAbout();
					frmAbout.ShowDialog(clsGeneralModule.frmMain);
					frmAbout.Dispose();
					break;
				case "mnuRegistery":
					RegistryClient.RegistryClient frmRegistry = new RegistryClient.RegistryClient(clsGeneralModule.ProgramID);
					// The form is disposed both after a normal close and in the catch block.
					try {
						switch (frmRegistry.FunR3()) {
							case RegistryClient.RegistryClient.RegStatus.S:
							case RegistryClient.RegistryClient.RegStatus.C:
								frmRegistry.rdbTemporary.Visible = false;
								frmRegistry.rdbAlways.Visible = false;
								frmRegistry.rdbClear.Checked = true;
								break;
							default:
								frmRegistry.rdbTemporary.Visible = false;
								frmRegistry.rdbAlways.Visible = false;
								frmRegistry.rdbClear.Checked = true;
								break;
						}
						frmRegistry.P = true;
						frmRegistry.ShowDialog();
						frmRegistry.Dispose();
						frmRegistry = null;
					} catch (Exception) {
						frmRegistry.Dispose();
						frmRegistry = null;
					}
					break;
				case "mnuPrintKind":
					سیستمی.sysPrintCheck frmPriCheck = new سیستمی.sysPrintCheck();
					frmPriCheck.ShowDialog();
					frmPriCheck.Dispose();
					break;
				case "mnuPrintSetting":
					سیستمی.sysPRN_MSG frmPriMsg = new سیستمی.sysPRN_MSG();
					frmPriMsg.ShowDialog();
					frmPriMsg.Dispose();
					break;
				case "mnuUser":
					if (frmUserAction == null) {
						frmUserAction = new سیستمی.sysUserAction();
						frmUserAction.MdiParent = clsGeneralModule.frmMain;
						frmUserAction.Show();
					} else {
						frmUserAction.Activate();
					}
					break;
				case "mnuUserAccess":
					if (frmUserAccess == null) {
						frmUserAccess = new سیستمی.sysUserAccess();
						frmUserAccess.MdiParent = clsGeneralModule.frmMain;
						frmUserAccess.Show();
					} else {
						frmUserAccess.Activate();
					}
					break;
				case "mnuLockSys":
					Forms_Library.frmLockSystem frmLock = new Forms_Library.frmLockSystem(clsGeneralModule.sysLogin.Password);
					frmLock.ShowDialog();
					// Any result other than OK, such as dismissing the lock dialog, exits the
					// whole application instead of returning to it.
					if (frmLock.DialogResult != System.Windows.Forms.DialogResult.OK) {
						Application.Exit();
					}
					break;
				case "mnuOptions":
					سیستمی.sysOptions frmOptions = new سیستمی.sysOptions();
					frmOptions.ShowDialog();
					frmOptions.Dispose();
					break;
				case "mnuBackup":
					سیستمی.sysBackup frmBackup = new سیستمی.sysBackup();
					frmBackup.ShowDialog();
					frmBackup.Dispose();
					break;
				case "mnuRestore":
					سیستمی.sysRestore frmRestore = new سیستمی.sysRestore();
					frmRestore.ShowDialog();
					frmRestore.Dispose();
					break;
				case "mnuMov_Hsab":
					// The three move-coding commands share one form class and differ only in the
					// frmName value passed to the constructor.
					سیستمی.sysMoveCoding frmMovHa = new سیستمی.sysMoveCoding(سیستمی.sysMoveCoding.frmName.Hsab);
					frmMovHa.ShowDialog();
					frmMovHa.Dispose();
					break;
				case "mnuMov_Kala":
					سیستمی.sysMoveCoding frmMovGo = new سیستمی.sysMoveCoding(سیستمی.sysMoveCoding.frmName.Kala);
					frmMovGo.ShowDialog();
					frmMovGo.Dispose();
					break;
				case "mnuMov_Moshtari":
					سیستمی.sysMoveCoding frmMovMo = new سیستمی.sysMoveCoding(سیستمی.sysMoveCoding.frmName.Moshtari);
					frmMovMo.ShowDialog();
					frmMovMo.Dispose();
					break;
				case "mnuCompany":
					if (frmCompany == null) {
						frmCompany = new مالی.accParamtr(مالی.accParamtr.frmName.Company);
						frmCompany.MdiParent = clsGeneralModule.frmMain;
						frmCompany.Show();
					} else {
						frmCompany.Activate();
					}
					break;
				case "mnuDaftar":
					if (frmDaftar == null) {
						frmDaftar = new مالی.accParamtr(مالی.accParamtr.frmName.Dafar);
						frmDaftar.MdiParent = clsGeneralModule.frmMain;
						frmDaftar.Show();
					} else {
						frmDaftar.Activate();
					}
					break;
				case "mnuChangeYear":
					// Closes every MDI child, tracked or not. Close normally raises Closing, which
					// for a tracked form already disposes it and clears its field.
					foreach (Form Frm in clsGeneralModule.frmMain.MdiChildren) {
						Frm.Close();
						// Cancel is passed as !IsDisposed. For example, a phone book whose close
						// succeeded is disposed, so Cancel is false; its field was already
						// cleared, so no branch matches. A child whose close was refused is not
						// disposed, so Cancel is true and the handler returns at once, keeping its
						// field.
						MdiChild_Closing(Frm, new System.ComponentModel.CancelEventArgs(!Frm.IsDisposed));
					}
					// If any child survived the loop, the year is left unchanged and the user is
					// told to close the remaining forms.
					if ((clsGeneralModule.frmMain.ActiveMdiChild != null)) {
						Class_Library.MessageBox.ShowMessage("چند فرم باز وجود دارد که باید بسته شوند!", Class_Library.MessageBox.MessageDlgType.Error);
						return;
					}

					سیستمی.sysChoseYear frmChsYear = new سیستمی.sysChoseYear();
					// Only an OK result switches the year: the chosen year goes into DBYear and
					// the status bar is redrawn to show it. Cancelling keeps the old year, but the
					// children stay closed.
					if (frmChsYear.ShowDialog() == System.Windows.Forms.DialogResult.OK) {
						clsGeneralModule.DBYear = frmChsYear.DBYear;
						frmChsYear = null;
						clsGeneralModule.frmMain.SetStatusBar();
					}
					break;
				case "mnuFixCoding":
					if (frmFixCoding == null) {
						frmFixCoding = new سیستمی.sysFixCoding();
						frmFixCoding.MdiParent = clsGeneralModule.frmMain;
						frmFixCoding.Show();
					} else {
						frmFixCoding.Activate();
					}
					break;
				case "mnuSendMsg":
					if (frmSendMsg == null) {
						frmSendMsg = new Forms_Library.frmSendMessage(clsGeneralModule.DBBase);
						frmSendMsg.MdiParent = clsGeneralModule.frmMain;
						frmSendMsg.Show();
					} else {
						frmSendMsg.Activate();
					}
					break;
				case "mnuChangePassword":
					Forms_Library.frmChangePass frmChange = new Forms_Library.frmChangePass(clsGeneralModule.sysLogin.UserName, clsGeneralModule.DBBase);
					frmChange.ShowDialog();
					frmChange.Dispose();
					break;
				case "mnuInSanads":
					if (frmInSanads == null) {
						frmInSanads = new سیستمی.sysInSanads(سیستمی.sysInSanads.frmName.InSanads);
						frmInSanads.MdiParent = clsGeneralModule.frmMain;
						frmInSanads.Show();
					} else {
						frmInSanads.Activate();
					}
					break;
				case "mnuSetCalendar":
					if (frmSetCalendar == null) {
						frmSetCalendar = new سیستمی.sysSetCalendar();
						frmSetCalendar.MdiParent = clsGeneralModule.frmMain;
						frmSetCalendar.Show();
					} else {
						frmSetCalendar.Activate();
					}
					break;
				case "mnuHaveNotSanad":
					if (frmHaveNotSanad == null) {
						frmHaveNotSanad = new سیستمی.sysInSanads(سیستمی.sysInSanads.frmName.HaveNotSanad);
						frmHaveNotSanad.MdiParent = clsGeneralModule.frmMain;
						frmHaveNotSanad.Show();
					} else {
						frmHaveNotSanad.Activate();
					}
					break;
				case "mnuMoghayerat":
					if (frmMoghayerat == null) {
						frmMoghayerat = new سیستمی.sysInSanads(سیستمی.sysInSanads.frmName.Moghayerat);
						frmMoghayerat.MdiParent = clsGeneralModule.frmMain;
						frmMoghayerat.Show();
					} else {
						frmMoghayerat.Activate();
					}
					break;
				case "mnuDelFile":
					// Guest and User kinds are refused; every other user kind reaches the delete
					// form.
					if ((clsGeneralModule.sysLogin.UserKind == clsGeneralModule.UserKind.Guest | clsGeneralModule.sysLogin.UserKind == clsGeneralModule.UserKind.User)) {
						Class_Library.MessageBox.ShowMessage("کاربر گرامی فقط مدیر سیستم امکان دسترسی به بخش حذف و تصحیح اطلاعات را دارد", Class_Library.MessageBox.MessageDlgType.Error);
					} else {
						سیستمی.sysDel frmDel = new سیستمی.sysDel();
						frmDel.ShowDialog();
						frmDel.Dispose();
					}
					break;
				case "mnuConvertAr2Fa":
					// Runs the conversion directly; no form is tracked for this command.
					clsGeneralModule.ConvertAr2Fa();
					break;
				case "mnuMakeMessge":
					if (frmMakeMessage == null) {
						frmMakeMessage = new سیستمی.sysMakeMessage();
						frmMakeMessage.MdiParent = clsGeneralModule.frmMain;
						frmMakeMessage.Show();
					} else {
						frmMakeMessage.Activate();
					}
					break;
				default:
					// Reached for any name not matched above, including a misspelled menu name.
					Class_Library.MessageBox.ShowMessage("این فرم وجود ندارد", Class_Library.MessageBox.MessageDlgType.Information);
					break;


			}
		}
		/// <summary>
		/// Shared Closing handler for every tracked MDI form, also called directly by the
		/// change-year branch. It compares the sender by reference with each field in turn. On the
		/// first match it disposes that form and sets the field to null through the property, which
		/// also detaches this handler. A sender matching no field, such as an untracked form, is
		/// ignored.
		/// </summary>
		public static void MdiChild_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// A cancelled close leaves the form alive, so its field must keep pointing at it for
			// the next Activate.
			if (e.Cancel)
				return;
			if (sender == frmPhoneBook) {
				// Disposing before clearing uses the stored reference while it still exists.
				// Clearing it makes the next OpenForms call for this command create a new
				// instance.
				frmPhoneBook.Dispose();
				frmPhoneBook = null;
			} else if (sender == frmRaas) {
				frmRaas.Dispose();
				frmRaas = null;
			} else if (sender == frmNoteBook) {
				frmNoteBook.Dispose();
				frmNoteBook = null;
			} else if (sender == frmUserAction) {
				frmUserAction.Dispose();
				frmUserAction = null;
			} else if (sender == frmUserAccess) {
				frmUserAccess.Dispose();
				frmUserAccess = null;
			} else if (sender == frmSendMsg) {
				frmSendMsg.Dispose();
				frmSendMsg = null;
			} else if (sender == frmInSanads) {
				frmInSanads.Dispose();
				frmInSanads = null;
			} else if (sender == frmCompany) {
				frmCompany.Dispose();
				frmCompany = null;
			} else if (sender == frmDaftar) {
				frmDaftar.Dispose();
				frmDaftar = null;
			} else if (sender == frmSetCalendar) {
				frmSetCalendar.Dispose();
				frmSetCalendar = null;
			} else if (sender == frmHaveNotSanad) {
				frmHaveNotSanad.Dispose();
				frmHaveNotSanad = null;
			} else if (sender == frmMoghayerat) {
				frmMoghayerat.Dispose();
				frmMoghayerat = null;
			} else if (sender == frmFixCoding) {
				frmFixCoding.Dispose();
				frmFixCoding = null;
			} else if (sender == frmMakeMessage) {
				frmMakeMessage.Dispose();
				frmMakeMessage = null;
			}
		}
	}
}
