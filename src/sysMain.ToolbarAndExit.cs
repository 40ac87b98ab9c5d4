/*
 * Handles the shared commands of the main MDI window: cleanup when a child form closes, exit with
 * an optional database backup, toolbar and menu dispatch into OpenForms, and forwarding of print,
 * refresh and help to the active child. The child-close handler matches the closing form against
 * cached child fields, disposes and clears the match, and for some forms refreshes an open list
 * form held by clsOpenSTR, clsOpenACC or clsOpenCBN. The forwarding handlers try the active child
 * as each module's clsForm type in turn, letting each failed cast fall into the next catch and
 * ending with clsOpenEmp. The MdiChildActivate handler copies the active child's button flags onto
 * the main toolbar the same way. Closing asks for confirmation, backs up and compresses the
 * database when a backup path is set and the server is this machine, then exits.
 */
using Class_Library;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data.SqlClient;
using System.IO;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using الماس.My;
using الماس.My.Resources;
using GZip;
using MessageBox = Class_Library.MessageBox;

namespace الماس
{
	public partial class sysMain : System.Windows.Forms.Form
	{
		/// <summary>
		/// Runs as a child form closes. The sender is compared by reference against each cached
		/// child field in a fixed order, and only the first match is acted on. A sender that
		/// matches none of the fields is left as it is.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void MdiChild_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// If an earlier handler has already cancelled the close, nothing is disposed, so the
			// child form stays usable and its field still points to it.
			bool flag = e.Cancel;
			if (!flag)
			{
				bool flag2 = sender == this.frmFactor;
				if (flag2)
				{
					// Disposing and then nulling the field keeps it from pointing at a disposed
					// form once the child is gone.
					bool flag3 = this.frmFactor != null;
					if (flag3)
					{
						this.frmFactor.Dispose();
						this.frmFactor = null;
					}
					// After frmFactor closes, the list form held in clsOpenSTR.frmFactorsShow is
					// refreshed if it is open, so it shows what the closed form changed.
					bool flag4 = clsOpenSTR.frmFactorsShow != null;
					if (flag4)
					{
						clsOpenSTR.frmFactorsShow.btnRefresh_Click();
					}
				}
				else
				{
					bool flag5 = sender == this.frmHesabha;
					if (flag5)
					{
						bool flag6 = this.frmHesabha != null;
						if (flag6)
						{
							this.frmHesabha.Dispose();
							this.frmHesabha = null;
						}
					}
					else
					{
						bool flag7 = sender == this.frmPCheckM;
						if (flag7)
						{
							bool flag8 = this.frmPCheckM != null;
							if (flag8)
							{
								this.frmPCheckM.Dispose();
								this.frmPCheckM = null;
							}
						}
						else
						{
							bool flag9 = sender == this.rptMISCodes;
							if (flag9)
							{
								bool flag10 = this.rptMISCodes != null;
								if (flag10)
								{
									this.rptMISCodes.Dispose();
									this.rptMISCodes = null;
								}
							}
							else
							{
								bool flag11 = sender == this.rptMISDay;
								if (flag11)
								{
									bool flag12 = this.rptMISDay != null;
									if (flag12)
									{
										this.rptMISDay.Dispose();
										this.rptMISDay = null;
									}
								}
								else
								{
									bool flag13 = sender == this.frmSearchSharh;
									if (flag13)
									{
										bool flag14 = this.frmSearchSharh != null;
										if (flag14)
										{
											this.frmSearchSharh.Dispose();
											this.frmSearchSharh = null;
										}
									}
									else
									{
										bool flag15 = sender == this.frmSanad;
										if (flag15)
										{
											bool flag16 = this.frmSanad != null;
											if (flag16)
											{
												this.frmSanad.Dispose();
												this.frmSanad = null;
											}
											// Same pattern as frmFactor: the list form held by
											// clsOpenACC is refreshed after frmSanad closes.
											bool flag17 = clsOpenACC.frmSanadsShow != null;
											if (flag17)
											{
												clsOpenACC.frmSanadsShow.btnRefresh_Click();
											}
										}
										else
										{
											bool flag18 = sender == this.rptMISPeriodKala;
											if (flag18)
											{
												bool flag19 = this.rptMISPeriodKala != null;
												if (flag19)
												{
													this.rptMISPeriodKala.Dispose();
													this.rptMISPeriodKala = null;
												}
											}
											else
											{
												bool flag20 = sender == this.rptMISPeriodPerson;
												if (flag20)
												{
													bool flag21 = this.rptMISPeriodPerson != null;
													if (flag21)
													{
														this.rptMISPeriodPerson.Dispose();
														this.rptMISPeriodPerson = null;
													}
												}
												else
												{
													bool flag22 = sender == this.rptMISPeriodGrp;
													if (flag22)
													{
														bool flag23 = this.rptMISPeriodGrp != null;
														if (flag23)
														{
															this.rptMISPeriodGrp.Dispose();
															this.rptMISPeriodGrp = null;
														}
													}
													else
													{
														bool flag24 = sender == this.rptMISPeriodACC;
														if (flag24)
														{
															bool flag25 = this.rptMISPeriodACC != null;
															if (flag25)
															{
																this.rptMISPeriodACC.Dispose();
																this.rptMISPeriodACC = null;
															}
														}
														else
														{
															bool flag26 = sender == this.rptMisCheck;
															if (flag26)
															{
																bool flag27 = this.rptMisCheck != null;
																if (flag27)
																{
																	this.rptMisCheck.Dispose();
																	this.rptMisCheck = null;
																}
															}
															else
															{
																bool flag28 = sender == this.rptMISTarazPrsn;
																if (flag28)
																{
																	bool flag29 = this.rptMISTarazPrsn != null;
																	if (flag29)
																	{
																		this.rptMISTarazPrsn.Dispose();
																		this.rptMISTarazPrsn = null;
																	}
																}
																else
																{
																	bool flag30 = sender == this.rptAccMangeCheck;
																	if (flag30)
																	{
																		bool flag31 = this.rptAccMangeCheck != null;
																		if (flag31)
																		{
																			this.rptAccMangeCheck.Dispose();
																			this.rptAccMangeCheck = null;
																		}
																	}
																	else
																	{
																		// frmP, frmD and frmAshkhas each refresh their own
																		// list form in clsOpenCBN (frmPShow, frmDShow,
																		// frmAShow) after they are disposed.
																		bool flag32 = sender == this.frmP;
																		if (flag32)
																		{
																			bool flag33 = this.frmP != null;
																			if (flag33)
																			{
																				this.frmP.Dispose();
																				this.frmP = null;
																			}
																			bool flag34 = clsOpenCBN.frmPShow != null;
																			if (flag34)
																			{
																				clsOpenCBN.frmPShow.btnRefresh_Click();
																			}
																		}
																		else
																		{
																			bool flag35 = sender == this.frmD;
																			if (flag35)
																			{
																				bool flag36 = this.frmD != null;
																				if (flag36)
																				{
																					this.frmD.Dispose();
																					this.frmD = null;
																				}
																				bool flag37 = clsOpenCBN.frmDShow != null;
																				if (flag37)
																				{
																					clsOpenCBN.frmDShow.btnRefresh_Click();
																				}
																			}
																			else
																			{
																				bool flag38 = sender == this.frmAshkhas;
																				if (flag38)
																				{
																					bool flag39 = this.frmAshkhas != null;
																					if (flag39)
																					{
																						this.frmAshkhas.Dispose();
																						this.frmAshkhas = null;
																					}
																					bool flag40 = clsOpenCBN.frmAShow != null;
																					if (flag40)
																					{
																						clsOpenCBN.frmAShow.btnRefresh_Click();
																					}
																				}
																			}
																		}
																	}
																}
															}
														}
													}
												}
											}
										}
									}
								}
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Exits only when the confirmation dialog for Message001_SQM returns OK. The tray icon is
		/// hidden before Application.Exit so that it does not stay in the notification area after
		/// the process ends.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void mnuExit_Click(object sender, EventArgs e)
		{
			bool flag = MessageBox.ShowMessage(Resources.Message001_SQM, MessageBox.MessageDlgType.Question) == DialogResult.OK;
			if (flag)
			{
				this.NotifyIcon1.Visible = false;
				Application.Exit();
			}
		}

		/// <summary>
		/// Shared click handler for menu items. The item's Tag holds the key that OpenForms
		/// receives. The cast throws if the handler is attached to anything other than a
		/// ToolStripMenuItem.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void MenuItem_Click(object sender, EventArgs e)
		{
			ToolStripMenuItem toolStripMenuItem = (ToolStripMenuItem)sender;
			this.OpenForms(Conversions.ToString(toolStripMenuItem.Tag));
		}

		/// <summary>
		/// Any answer other than OK sets e.Cancel, which keeps the main window open. On OK, a
		/// backup may be attempted, and then the application exits whatever the outcome.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void sysMain_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			bool flag = MessageBox.ShowMessage(Resources.Message001_SQM, MessageBox.MessageDlgType.Question) != DialogResult.OK;
			if (flag)
			{
				e.Cancel = true;
			}
			else
			{
				// state records whether a backup was made. It starts true and becomes false when
				// the backup is skipped or throws, and a false value shows Message086_SQM before
				// exit.
				bool state = true;
				// A backup is made only when backupPath is non-empty and DataSource equals either
				// the LocalDataSource resource or this computer's name. The comparisons are
				// binary, so they are case-sensitive, and a machine name written in a different
				// case does not count as local. The operators & and | do not short-circuit, so
				// every comparison is evaluated.
				bool flag2 = Operators.CompareString(clsGeneralModule.sysInfo.backupPath, "", false) != 0 & (Operators.CompareString(clsGeneralModule.DBBase.DataSource, Resources.LocalDataSource, false) == 0 | Operators.CompareString(clsGeneralModule.DBBase.DataSource, MyProject.Computer.Name, false) == 0);
				if (flag2)
				{
					this.Cursor = Cursors.WaitCursor;
					try
					{
						// The database server writes the .bak-style file into this machine's temp
						// folder. That file is then compressed into a dated folder under
						// backupPath.
						string text = Path.GetTempPath();
						// The target folder is backupPath plus the separator plus today's date
						// with every '/' turned into '\'. A date string of the form Y/M/D
						// therefore becomes the nested folders Y\M\D.
						string text2 = clsGeneralModule.sysInfo.backupPath + Resources.BackupFolderSeparator + clsGeneralModule.sysInfo.today.Replace(Strings.Chr(47).ToString(), Strings.Chr(92).ToString());
						string[] names = new string[1];
						// CreateDirectory also creates any missing parent folders, so one call is
						// enough for the nested date folders.
						bool flag3 = !Directory.Exists(text);
						if (flag3)
						{
							Directory.CreateDirectory(text);
						}
						bool flag4 = !Directory.Exists(text2);
						if (flag4)
						{
							Directory.CreateDirectory(text2);
						}
						// Any earlier file with the same name in the temp folder is deleted before
						// the server writes the new backup there.
						bool flag5 = File.Exists(text + clsGeneralModule.sysLogin.DBName.Trim() + Resources.BackupFileExtension);
						if (flag5)
						{
							File.Delete(text + clsGeneralModule.sysLogin.DBName.Trim() + Resources.BackupFileExtension);
						}
						// The command text is the three BackupCommand resources placed around the
						// database name and the temp file path, and it runs on the DBYear
						// connection, which must already be open. The name goes in untrimmed as
						// the database name but trimmed in the file path.
						SqlCommand sqlCommand = new SqlCommand(string.Concat(new string[]
						{
							Resources.BackupCommand1,
							clsGeneralModule.sysLogin.DBName,
							Resources.BackupCommand2,
							text,
							clsGeneralModule.sysLogin.DBName.Trim(),
							Resources.BackupCommand3
						}), clsGeneralModule.DBYear);
						sqlCommand.ExecuteNonQuery();
						// The single entry in names is the backup file just written, and it is the
						// only file passed to compression.
						names[0] = text + clsGeneralModule.sysLogin.DBName.Trim() + Resources.BackupFileExtension;
						// An archive with the same name in the target folder is deleted before
						// compression starts.
						bool flag6 = File.Exists(text2 + Resources.PathSeparator + clsGeneralModule.sysLogin.DBName.Trim() + Resources.ArchiveFileExtension);
						if (flag6)
						{
							File.Delete(text2 + Resources.PathSeparator + clsGeneralModule.sysLogin.DBName.Trim() + Resources.ArchiveFileExtension);
						}
						// Any exception in the steps above, from folder creation, the SQL command
						// or compression, lands in the catch. The catch shows Message085_SQM with
						// the error text and sets state to false. The temp backup file is left in
						// place in that case.
						GZip.GZip.CompressFile(text2, names);
					}
					catch (Exception ex)
					{
						ProjectData.SetProjectError(ex);
						Exception ex2 = ex;
						MessageBox.ShowMessage(Resources.Message085_SQM + ex2.Message, MessageBox.MessageDlgType.Error);
						state = false;
						ProjectData.ClearProjectError();
					}
					// The catch handles every exception, so this reset is reached on both success
					// and failure.
					this.Cursor = Cursors.Default;
				}
				else
				{
					// A skipped backup (no path set, or a server that is not this machine) counts
					// as a failure and also shows Message086_SQM.
					state = false;
				}
				bool flag7 = !state;
				if (flag7)
				{
					MessageBox.ShowMessage(Resources.Message086_SQM, MessageBox.MessageDlgType.Error);
				}
				// Exit goes ahead even after a failed backup. The failure only produces a message.
				this.NotifyIcon1.Visible = false;
				Application.Exit();
			}
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void PictureBox3_Click(object sender, EventArgs e)
		{
			this.OpenForms(Resources.AboutFormKey);
		}

		/// <summary>
		/// The last character of the button's name selects that button's registry values under
		/// section UserID + ToolbarSettingsSection. The character doubled is the key for the form
		/// key, and the character tripled is the key for a number. For example, a button named tsb3
		/// reads key "33" for the form and key "333" for the number.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void tsb_Click(object sender, EventArgs e)
		{
			ToolStripButton toolStripButton = (ToolStripButton)sender;
			string text = toolStripButton.Name.Substring(toolStripButton.Name.Length - 1, 1);
			string setting = Interaction.GetSetting(clsGeneralModule.ProgramRegEdit, clsGeneralModule.sysLogin.UserID + Resources.ToolbarSettingsSection, text + text, "");
			// An empty value means no form is assigned to this button, so Message092_SQM is shown
			// and nothing opens.
			bool flag = Operators.CompareString(setting, "", false) == 0;
			if (flag)
			{
				MessageBox.ShowMessage(Resources.Message092_SQM, MessageBox.MessageDlgType.Error);
			}
			else
			{
				// Conversions.ToInteger throws if the stored value is missing or not numeric, and
				// nothing in this handler catches it.
				int integer = Conversions.ToInteger(Interaction.GetSetting(clsGeneralModule.ProgramRegEdit, clsGeneralModule.sysLogin.UserID + Resources.ToolbarSettingsSection, text + text + text, ""));
				// The form opens only when InHGD returns true for that number passed as a string.
				bool flag2 = InHGD(Conversions.ToString(integer));
				if (flag2)
				{
					// The key is read again with the first value as the default, so the result is
					// the same value unless the setting changed between the two reads.
					this.OpenForms(Interaction.GetSetting(clsGeneralModule.ProgramRegEdit, clsGeneralModule.sysLogin.UserID + Resources.ToolbarSettingsSection, text + text, setting));
				}
			}
		}

		/// <summary>
		/// Closes the active child, which runs its own closing logic. Nothing happens when no child
		/// is active.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void tsbClose_Click(object sender, EventArgs e)
		{
			bool flag = this.ActiveMdiChild != null;
			if (flag)
			{
				this.ActiveMdiChild.Close();
			}
		}

		/// <summary>
		/// Tries the active child as clsForm, then as the مالی, انبار, نقد_و_بانک, مدیریت and
		/// سیستمی clsForm types, in that order. A failed cast throws and moves on to the next type,
		/// and so does any exception thrown by that type's btnPrint_Click. With no active child,
		/// the null cast succeeds but the call throws, so the chain ends at clsOpenEmp.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void btnPrint_Click(object sender, EventArgs e)
		{
			try
			{
				clsForm clsForm = (clsForm)this.ActiveMdiChild;
				clsForm.btnPrint_Click();
			}
			catch (Exception ex)
			{
				// Each catch sets VB's project error to the caught exception and clears it on the
				// way out, so the Err object is left empty after the handler.
				ProjectData.SetProjectError(ex);
				Exception ex2 = ex;
				try
				{
					مالی.clsForm clsForm2 = (مالی.clsForm)this.ActiveMdiChild;
					clsForm2.btnPrint_Click();
				}
				catch (Exception ex3)
				{
					ProjectData.SetProjectError(ex3);
					Exception ex4 = ex3;
					try
					{
						انبار.clsForm clsForm3 = (انبار.clsForm)this.ActiveMdiChild;
						clsForm3.btnPrint_Click();
					}
					catch (Exception ex5)
					{
						ProjectData.SetProjectError(ex5);
						Exception ex6 = ex5;
						try
						{
							نقد_و_بانک.clsForm clsForm4 = (نقد_و_بانک.clsForm)this.ActiveMdiChild;
							clsForm4.btnPrint_Click();
						}
						catch (Exception ex7)
						{
							ProjectData.SetProjectError(ex7);
							Exception ex8 = ex7;
							try
							{
								مدیریت.clsForm clsForm5 = (مدیریت.clsForm)this.ActiveMdiChild;
								clsForm5.btnPrint_Click();
							}
							catch (Exception ex9)
							{
								ProjectData.SetProjectError(ex9);
								Exception ex10 = ex9;
								try
								{
									سیستمی.clsForm clsForm6 = (سیستمی.clsForm)this.ActiveMdiChild;
									clsForm6.btnPrint_Click();
								}
								catch (Exception ex11)
								{
									ProjectData.SetProjectError(ex11);
									Exception ex12 = ex11;
									// Last fallback in the chain. An exception thrown here is not
									// caught and leaves the handler.
									clsOpenEmp.EmpPrint_Click();
									ProjectData.ClearProjectError();
								}
								ProjectData.ClearProjectError();
							}
							ProjectData.ClearProjectError();
						}
						ProjectData.ClearProjectError();
					}
					ProjectData.ClearProjectError();
				}
				ProjectData.ClearProjectError();
			}
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void btnExcel_Click(object sender, EventArgs e)
		{
		}

		/// <summary>
		/// Uses the same cast chain and fallback order as btnPrint_Click, ending with
		/// clsOpenEmp.EmpRefresh_Click.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void btnRefresh_Click(object sender, EventArgs e)
		{
			try
			{
				clsForm clsForm = (clsForm)this.ActiveMdiChild;
				clsForm.btnRefresh_Click();
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				Exception ex2 = ex;
				try
				{
					مالی.clsForm clsForm2 = (مالی.clsForm)this.ActiveMdiChild;
					clsForm2.btnRefresh_Click();
				}
				catch (Exception ex3)
				{
					ProjectData.SetProjectError(ex3);
					Exception ex4 = ex3;
					try
					{
						انبار.clsForm clsForm3 = (انبار.clsForm)this.ActiveMdiChild;
						clsForm3.btnRefresh_Click();
					}
					catch (Exception ex5)
					{
						ProjectData.SetProjectError(ex5);
						Exception ex6 = ex5;
						try
						{
							نقد_و_بانک.clsForm clsForm4 = (نقد_و_بانک.clsForm)this.ActiveMdiChild;
							clsForm4.btnRefresh_Click();
						}
						catch (Exception ex7)
						{
							ProjectData.SetProjectError(ex7);
							Exception ex8 = ex7;
							try
							{
								مدیریت.clsForm clsForm5 = (مدیریت.clsForm)this.ActiveMdiChild;
								clsForm5.btnRefresh_Click();
							}
							catch (Exception ex9)
							{
								ProjectData.SetProjectError(ex9);
								Exception ex10 = ex9;
								try
								{
									سیستمی.clsForm clsForm6 = (سیستمی.clsForm)this.ActiveMdiChild;
									clsForm6.btnRefresh_Click();
								}
								catch (Exception ex11)
								{
									ProjectData.SetProjectError(ex11);
									Exception ex12 = ex11;
									clsOpenEmp.EmpRefresh_Click();
									ProjectData.ClearProjectError();
								}
								ProjectData.ClearProjectError();
							}
							ProjectData.ClearProjectError();
						}
						ProjectData.ClearProjectError();
					}
					ProjectData.ClearProjectError();
				}
				ProjectData.ClearProjectError();
			}
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void btnHelp_Click(object sender, EventArgs e)
		{
			try
			{
				// Casting a null ActiveMdiChild succeeds and gives null. So when no child is open,
				// the general help at HelpURL opens with frmMain as parent, and the module types
				// are not tried.
				clsForm clsForm = (clsForm)this.ActiveMdiChild;
				bool flag = clsForm == null;
				if (flag)
				{
					Help.ShowHelp(clsGeneralModule.frmMain, clsGeneralModule.HelpURL);
				}
				else
				{
					clsForm.btnHelp_Click();
				}
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				Exception ex2 = ex;
				// Only the first type checks for null. The null case never gets here because it is
				// handled above.
				try
				{
					مالی.clsForm clsForm2 = (مالی.clsForm)this.ActiveMdiChild;
					clsForm2.btnHelp_Click();
				}
				catch (Exception ex3)
				{
					ProjectData.SetProjectError(ex3);
					Exception ex4 = ex3;
					try
					{
						انبار.clsForm clsForm3 = (انبار.clsForm)this.ActiveMdiChild;
						clsForm3.btnHelp_Click();
					}
					catch (Exception ex5)
					{
						ProjectData.SetProjectError(ex5);
						Exception ex6 = ex5;
						try
						{
							نقد_و_بانک.clsForm clsForm4 = (نقد_و_بانک.clsForm)this.ActiveMdiChild;
							clsForm4.btnHelp_Click();
						}
						catch (Exception ex7)
						{
							ProjectData.SetProjectError(ex7);
							Exception ex8 = ex7;
							try
							{
								مدیریت.clsForm clsForm5 = (مدیریت.clsForm)this.ActiveMdiChild;
								clsForm5.btnHelp_Click();
							}
							catch (Exception ex9)
							{
								ProjectData.SetProjectError(ex9);
								Exception ex10 = ex9;
								try
								{
									سیستمی.clsForm clsForm6 = (سیستمی.clsForm)this.ActiveMdiChild;
									clsForm6.btnHelp_Click();
								}
								catch (Exception ex11)
								{
									ProjectData.SetProjectError(ex11);
									Exception ex12 = ex11;
									clsOpenEmp.EmpHelp_Click();
									ProjectData.ClearProjectError();
								}
								ProjectData.ClearProjectError();
							}
							ProjectData.ClearProjectError();
						}
						ProjectData.ClearProjectError();
					}
					ProjectData.ClearProjectError();
				}
				ProjectData.ClearProjectError();
			}
		}

		/// <summary>
		/// Copies the active child's print and refresh flags onto the main toolbar each time a
		/// child is activated or deactivated.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		public void sysMain_MdiChildActivate(object sender, EventArgs e)
		{
			// With no active child, print and refresh are disabled and print2 and print3 are
			// hidden. btnPrint's Visible state is left as it was.
			bool flag = this.ActiveMdiChild == null;
			if (flag)
			{
				this.btnPrint.Enabled = false;
				this.btnPrint2.Visible = false;
				this.btnPrint3.Visible = false;
				this.btnRefresh.Enabled = false;
			}
			else
			{
				try
				{
					clsForm clsForm = (clsForm)this.ActiveMdiChild;
					this.btnPrint.Enabled = clsForm.btnPrintEnabled;
					this.btnPrint.Visible = clsForm.btnPrintVisible;
					this.btnPrint2.Enabled = clsForm.btnPrint2Enabled;
					this.btnPrint2.Visible = clsForm.btnPrint2Visible;
					this.btnPrint3.Enabled = clsForm.btnPrint3Enabled;
					this.btnPrint3.Visible = clsForm.btnPrint3Visible;
					this.btnRefresh.Enabled = clsForm.btnRefreshEnabled;
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					Exception ex2 = ex;
					try
					{
						// For this type, print2 and print3 are always hidden. All three print
						// buttons take their Enabled state from btnPrintEnabled.
						مالی.clsForm clsForm2 = (مالی.clsForm)this.ActiveMdiChild;
						this.btnPrint.Enabled = clsForm2.btnPrintEnabled;
						this.btnPrint.Visible = clsForm2.btnPrintVisible;
						this.btnPrint2.Enabled = clsForm2.btnPrintEnabled;
						this.btnPrint2.Visible = false;
						this.btnPrint3.Enabled = clsForm2.btnPrintEnabled;
						this.btnPrint3.Visible = false;
						this.btnRefresh.Enabled = clsForm2.btnRefreshEnabled;
					}
					catch (Exception ex3)
					{
						ProjectData.SetProjectError(ex3);
						Exception ex4 = ex3;
						try
						{
							// For the remaining module types, print2 and print3 get their
							// visibility from their own flags, but their Enabled state from
							// btnPrintEnabled.
							انبار.clsForm clsForm3 = (انبار.clsForm)this.ActiveMdiChild;
							this.btnPrint.Enabled = clsForm3.btnPrintEnabled;
							this.btnPrint.Visible = clsForm3.btnPrintVisible;
							this.btnPrint2.Enabled = clsForm3.btnPrintEnabled;
							this.btnPrint2.Visible = clsForm3.btnPrint2Visible;
							this.btnPrint3.Enabled = clsForm3.btnPrintEnabled;
							this.btnPrint3.Visible = clsForm3.btnPrint3Visible;
							this.btnRefresh.Enabled = clsForm3.btnRefreshEnabled;
						}
						catch (Exception ex5)
						{
							ProjectData.SetProjectError(ex5);
							Exception ex6 = ex5;
							try
							{
								نقد_و_بانک.clsForm clsForm4 = (نقد_و_بانک.clsForm)this.ActiveMdiChild;
								this.btnPrint.Enabled = clsForm4.btnPrintEnabled;
								this.btnPrint.Visible = clsForm4.btnPrintVisible;
								this.btnPrint2.Enabled = clsForm4.btnPrintEnabled;
								this.btnPrint2.Visible = clsForm4.btnPrint2Visible;
								this.btnPrint3.Enabled = clsForm4.btnPrintEnabled;
								this.btnPrint3.Visible = clsForm4.btnPrint3Visible;
								this.btnRefresh.Enabled = clsForm4.btnRefreshEnabled;
							}
							catch (Exception ex7)
							{
								ProjectData.SetProjectError(ex7);
								Exception ex8 = ex7;
								try
								{
									مدیریت.clsForm clsForm5 = (مدیریت.clsForm)this.ActiveMdiChild;
									this.btnPrint.Enabled = clsForm5.btnPrintEnabled;
									this.btnPrint.Visible = clsForm5.btnPrintVisible;
									this.btnPrint2.Enabled = clsForm5.btnPrintEnabled;
									this.btnPrint2.Visible = clsForm5.btnPrint2Visible;
									this.btnPrint3.Enabled = clsForm5.btnPrintEnabled;
									this.btnPrint3.Visible = clsForm5.btnPrint3Visible;
									this.btnRefresh.Enabled = clsForm5.btnRefreshEnabled;
								}
								catch (Exception ex9)
								{
									ProjectData.SetProjectError(ex9);
									Exception ex10 = ex9;
									try
									{
										سیستمی.clsForm clsForm6 = (سیستمی.clsForm)this.ActiveMdiChild;
										this.btnPrint.Enabled = clsForm6.btnPrintEnabled;
										this.btnPrint.Visible = clsForm6.btnPrintVisible;
										this.btnPrint2.Enabled = clsForm6.btnPrintEnabled;
										this.btnPrint2.Visible = clsForm6.btnPrint2Visible;
										this.btnPrint3.Enabled = clsForm6.btnPrintEnabled;
										this.btnPrint3.Visible = clsForm6.btnPrint3Visible;
										this.btnRefresh.Enabled = clsForm6.btnRefreshEnabled;
									}
									catch (Exception ex11)
									{
										ProjectData.SetProjectError(ex11);
										Exception ex12 = ex11;
										try
										{
											// If the child matches no clsForm type,
											// clsOpenEmp.EmpMdiChildActivate_Click gets a turn. If
											// that throws too, the toolbar falls back to the
											// no-child state.
											clsOpenEmp.EmpMdiChildActivate_Click();
										}
										catch (Exception ex13)
										{
											ProjectData.SetProjectError(ex13);
											Exception ex14 = ex13;
											this.btnPrint.Enabled = false;
											this.btnPrint2.Visible = false;
											this.btnPrint3.Visible = false;
											this.btnRefresh.Enabled = false;
											ProjectData.ClearProjectError();
										}
										ProjectData.ClearProjectError();
									}
									ProjectData.ClearProjectError();
								}
								ProjectData.ClearProjectError();
							}
							ProjectData.ClearProjectError();
						}
						ProjectData.ClearProjectError();
					}
					ProjectData.ClearProjectError();
				}
			}
		}

		/// <summary>
		/// These context-menu handlers assume the active child is a strFactor. Any other child
		/// makes the cast throw, and nothing here catches it. Storing the child in frmFactor also
		/// lets MdiChild_Closing match it later, dispose it and refresh the clsOpenSTR list.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void فاکتورفروشToolStripMenuItem_Click_Click(object sender, EventArgs e)
		{
			this.frmFactor = (strFactor)this.ActiveMdiChild;
			this.frmFactor.فاکتورفروشToolStripMenuItem_Click();
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void فاکتورفروشاستانداردToolStripMenuItem_Click(object sender, EventArgs e)
		{
			this.frmFactor = (strFactor)this.ActiveMdiChild;
			this.frmFactor.فاکتورفروشاستانداردToolStripMenuItem_Click();
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void فاکتورفروشاستاندارد2ToolStripMenuItem_Click(object sender, EventArgs e)
		{
			this.frmFactor = (strFactor)this.ActiveMdiChild;
			this.frmFactor.فاکتورفروشاستاندارد2ToolStripMenuItem_Click();
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void حوالهانبارToolStripMenuItem_Click_Click(object sender, EventArgs e)
		{
			this.frmFactor = (strFactor)this.ActiveMdiChild;
			this.frmFactor.حوالهانبارToolStripMenuItem_Click();
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void فاکتور8سانتیاستانداردToolStripMenuItem_Click(object sender, EventArgs e)
		{
			this.frmFactor = (strFactor)this.ActiveMdiChild;
			this.frmFactor.فاکتور8سانتیاستانداردToolStripMenuItem_Click();
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void فاکتورارزیToolStripMenuItem_Click(object sender, EventArgs e)
		{
			this.frmFactor = (strFactor)this.ActiveMdiChild;
			this.frmFactor.فاکتورارزیToolStripMenuItem_Click();
		}

		/// <summary>
		/// Opens both reports, OpenReport first and then OpenReportHavale.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void چاپفاکتوروحوالهToolStripMenuItem_Click(object sender, EventArgs e)
		{
			this.frmFactor = (strFactor)this.ActiveMdiChild;
			this.frmFactor.OpenReport();
			this.frmFactor.OpenReportHavale();
		}

		/// <summary>
		/// Same pattern for cbnCheckDP through frmCheckDP. MdiChild_Closing does not clear that
		/// field.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void برگهToolStripMenuItem_Click(object sender, EventArgs e)
		{
			this.frmCheckDP = (cbnCheckDP)this.ActiveMdiChild;
			this.frmCheckDP.برگهToolStripMenuItem_Click();
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void برگهبانکToolStripMenuItem_Click(object sender, EventArgs e)
		{
			this.frmCheckDP = (cbnCheckDP)this.ActiveMdiChild;
			this.frmCheckDP.برگهبانکToolStripMenuItem_Click();
		}

		/// <summary>
		/// Opens the form registered under LockSystemFormKey.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void tmnLockSystem_Click(object sender, EventArgs e)
		{
			this.OpenForms(Resources.LockSystemFormKey);
		}

		/// <summary>
		/// Reuses mnuExit_Click so that the tray-menu exit asks the same confirmation. The null
		/// EventArgs is never read there.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void tmnExit_Click(object sender, EventArgs e)
		{
			this.mnuExit_Click(RuntimeHelpers.GetObjectValue(sender), null);
		}

		/// <summary>
		/// Opens the same form as PictureBox3_Click, using the AboutFormKey.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void tmnAbout_Click(object sender, EventArgs e)
		{
			this.OpenForms(Resources.AboutFormKey);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void MenuStrip1_ItemClicked(object sender, ToolStripItemClickedEventArgs e)
		{
		}

		/// <summary>
		/// Hour and Minute are not zero-padded, so 9:05 appears as "9", then the separator, then
		/// "5".
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		private void Timer3_Tick(object sender, EventArgs e)
		{
			this.ToolStripStatusLabeltime.Text = Conversions.ToString(DateAndTime.Now.Hour) + Resources.TimeSeparator + Conversions.ToString(DateAndTime.Now.Minute);
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private void ToolStrip1_ItemClicked(object sender, ToolStripItemClickedEventArgs e)
		{
		}
	}
}
