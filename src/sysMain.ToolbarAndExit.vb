' Handles the main window's shared toolbar, its menus, its tray icon and the exit path of a
' multi-window (MDI) application. Toolbar buttons forward print, refresh and help to the active
' child window as a clsForm, and fall back to Emp* handlers when that keeps failing.
' MdiChildActivate copies the child's button flags onto the toolbar. Closing a tracked child
' disposes it and clears its field, and for editor forms it also refreshes the matching list form.
' Closing the main window asks for confirmation, then may back up the database to a dated folder,
' and ends through ExitApplication.
Imports System.Data.SqlClient
Imports System.IO
Imports GZip
Imports Class_Library
Namespace الماس
Partial Public Class sysMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared Closing handler for every tracked child form. Each field is a WithEvents variable, so
    ''' only the form currently held in that field reaches here. Each branch matches one sender,
    ''' disposes it and sets the field to Nothing, so the next open creates a fresh form. Exit Sub
    ''' ends the method after the first match.
    ''' </summary>
    Private Sub MdiChild_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
     Handles frmFactor.Closing, frmD.Closing, frmP.Closing, frmAshkhas.Closing, _
             frmHesabha.Closing, frmPCheckM.Closing, rptMISCodes.Closing, rptMISDay.Closing, _
        frmSearchSharh.Closing, frmSanad.Closing, rptMISPeriodKala.Closing, rptMISPeriodPerson.Closing, rptMISPeriodGrp.Closing, _
        rptMISPeriodACC.Closing, rptMisCheck.Closing, rptMISTarazPrsn.Closing, rptAccMangeCheck.Closing

        ' Another Closing handler may already have cancelled the close. In that case the form
        ' stays open, so its field must keep pointing at it.
        If e.Cancel = True Then Exit Sub

        ' After the invoice editor closes, the invoice list (if open) reloads so it shows any
        ' saved changes. The same pattern follows for frmSanad, frmP, frmD and frmAshkhas with
        ' their own list forms.
        If sender Is frmFactor Then
            frmFactor.Dispose()
            frmFactor = Nothing
            If Not frmFactorsShow Is Nothing Then
                frmFactorsShow.btnRefresh_Click()
            End If
            Exit Sub
        End If

        If sender Is frmHesabha Then
            frmHesabha.Dispose()
            frmHesabha = Nothing
            Exit Sub
        End If

        If sender Is frmPCheckM Then
            frmPCheckM.Dispose()
            frmPCheckM = Nothing
            Exit Sub
        End If
        If sender Is rptMISCodes Then
            rptMISCodes.Dispose()
            rptMISCodes = Nothing
            Exit Sub
        End If
        If sender Is rptMISDay Then
            rptMISDay.Dispose()
            rptMISDay = Nothing
            Exit Sub
        End If

        If sender Is frmSearchSharh Then
            frmSearchSharh.Dispose()
            frmSearchSharh = Nothing
            Exit Sub
        End If
        If sender Is frmSanad Then
            frmSanad.Dispose()
            frmSanad = Nothing
            If Not frmSanadsShow Is Nothing Then

                frmSanadsShow.btnRefresh_Click()
            End If
            Exit Sub
        End If

        If sender Is rptMISPeriodKala Then
            rptMISPeriodKala.Dispose()
            rptMISPeriodKala = Nothing
            Exit Sub
        End If

        If sender Is rptMISPeriodPerson Then
            rptMISPeriodPerson.Dispose()
            rptMISPeriodPerson = Nothing
            Exit Sub
        End If
        If sender Is rptMISPeriodGrp Then
            rptMISPeriodGrp.Dispose()
            rptMISPeriodGrp = Nothing
            Exit Sub
        End If
        If sender Is rptMISPeriodACC Then
            rptMISPeriodACC.Dispose()
            rptMISPeriodACC = Nothing
            Exit Sub
        End If
        If sender Is rptMisCheck Then
            rptMisCheck.Dispose()
            rptMisCheck = Nothing
            Exit Sub
        End If

        If sender Is rptMISTarazPrsn Then
            rptMISTarazPrsn.Dispose()
            rptMISTarazPrsn = Nothing

            Exit Sub
        End If
        If sender Is rptAccMangeCheck Then
            rptAccMangeCheck.Dispose()
            rptAccMangeCheck = Nothing

            Exit Sub
        End If

        If sender Is frmP Then
            frmP.Dispose()
            frmP = Nothing
            If Not frmPShow Is Nothing Then
                frmPShow.btnRefresh_Click()
            End If
            Exit Sub
        End If
        If sender Is frmD Then
            frmD.Dispose()
            frmD = Nothing
            If Not frmDShow Is Nothing Then
                frmDShow.btnRefresh_Click()
            End If
            Exit Sub
        End If
        If sender Is frmAshkhas Then
            frmAshkhas.Dispose()
            frmAshkhas = Nothing
            If Not frmAShow Is Nothing Then
                frmAShow.btnRefresh_Click()
            End If
            Exit Sub
        End If
    End Sub
    '-----------------------------------------------------------------------------
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles mnuExit.Click
        ' Exit from the menu asks for OK first. Cancel leaves everything open.
        If MessageBox.ShowMessage("آیا عملیات خروج تایید میباشد", MessageBox.MessageDlgType.OKCancel) = _
                     Windows.Forms.DialogResult.OK Then
            ' The tray icon is hidden before exit so it does not remain in the notification area
            ' after the process ends.
            Me.NotifyIcon1.Visible = False

            ExitApplication()
        End If
    End Sub
    '------------------------------------------------------------------------------
    Private Sub MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The cast throws if the handler is attached to anything other than a ToolStripMenuItem.
        ' The item's Tag is the key OpenForms receives, and an empty Tag passes Nothing.
        Dim s As System.Windows.Forms.ToolStripMenuItem = CType(sender, System.Windows.Forms.ToolStripMenuItem)

        OpenForms(s.Tag)
    End Sub
    '------------------------------------------------------------------------------

    ' Application.Exit closes this window, whose Closing calls Application.Exit again: .NET ignores
    ' a call made while one runs; Mono's runs it and would ask again for as long as the answer is OK.
    Private Shared Exiting As Boolean
    Private Sub ExitApplication()
        ' The flag makes any nested call return at once while Application.Exit is still running.
        If Exiting Then Exit Sub
        Exiting = True
        Try
            Application.Exit()
        Finally
            ' Finally clears the flag even if Exit throws, or returns because a form cancelled its
            ' close, so a later exit attempt can run.
            Exiting = False
        End Try
    End Sub
    ''' <summary>
    ''' The main window's Closing handler runs for the close box and also when Application.Exit
    ''' closes this window. It confirms, optionally backs up the database, reports a missing backup,
    ''' and then exits.
    ''' </summary>
    Private Sub sysMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If MessageBox.ShowMessage("آیا عملیات خروج تایید میباشد", MessageBox.MessageDlgType.OKCancel) <> _
                    Windows.Forms.DialogResult.OK Then

            ' Cancelling keeps the main window and all its children open, and skips the backup.
            e.Cancel = True
            Exit Sub
        End If


        'halat aval

        Dim boolBackup As Boolean = True

        ' The backup runs only when a backup path is configured and the database server is either
        ' the fixed server name or this machine. BACKUP TO DISK writes to a path on the server's
        ' own file system, so a temp path from this machine is reachable only when the server runs
        ' here. In every other case boolBackup becomes False.
        If Not sysInfo.backupPath = "" And (DBBase.DataSource = "sqlhost.example\SQLEXPRESS" Or _
        DBBase.DataSource = My.Computer.Name) Then

            Me.Cursor = Cursors.WaitCursor

            Try


                ' Only the temp folder is used. GetTempPath already ends with a directory separator and
                ' creates no file there.
                Dim strTempFolder As String = Path.GetTempPath()
                ' Each backup goes into a folder named after today's value with slashes replaced.
                ' For example, "yyyy/mm/dd" under backupPath becomes backupPath\yyyy_mm_dd.
                Dim strTempBackupFolder As String = sysInfo.backupPath + "\" + sysInfo.today.Replace("/", "_")

                ' A one-element array that holds the raw .bak path handed to CompressFile.
                Dim arrDeleteTempFiles(0) As String
                Dim cmd As SqlClient.SqlCommand


                If Not System.IO.Directory.Exists(strTempFolder) Then
                    System.IO.Directory.CreateDirectory(strTempFolder)
                End If
                If Not System.IO.Directory.Exists(strTempBackupFolder) Then
                    System.IO.Directory.CreateDirectory(strTempBackupFolder)
                End If
                ' An old .bak with the same database name is deleted first. SQL Server's BACKUP
                ' appends a new backup set to an existing file by default, so without this step
                ' the file would grow with every exit.
                If System.IO.File.Exists(strTempFolder + sysLogin.DBName.Trim + ".bak") Then
                    System.IO.File.Delete(strTempFolder + sysLogin.DBName.Trim + ".bak")

                End If

                ' The database name and target file are passed as parameters. The command runs on
                ' the DBYear connection, which ExecuteNonQuery requires to be open.
                cmd = New SqlClient.SqlCommand("BACKUP DATABASE @DBName TO DISK=@BackupFile", DBYear)
                cmd.Parameters.AddWithValue("@DBName", sysLogin.DBName.Trim)
                cmd.Parameters.AddWithValue("@BackupFile", strTempFolder + sysLogin.DBName.Trim + ".bak")


                ' Blocks until SQL Server finishes the backup, under the wait cursor set above.
                cmd.ExecuteNonQuery()

                arrDeleteTempFiles(0) = strTempFolder + sysLogin.DBName.Trim + ".bak"

                ' Any existing zip for this database in today's folder is removed before
                ' compressing, so a second exit on the same day replaces the earlier file rather
                ' than meeting it.
                If System.IO.File.Exists(strTempBackupFolder + "\" + sysLogin.DBName.Trim + ".zip") Then
                    System.IO.File.Delete(strTempBackupFolder + "\" + sysLogin.DBName.Trim + ".zip")

                End If


                ' Compresses into the dated folder, using the .bak path listed in
                ' arrDeleteTempFiles.
                GZip.GZip.CompressFile(strTempBackupFolder, arrDeleteTempFiles)

            Catch ex As Exception
                ' Any failure, such as folder creation, the BACKUP command or compression, lands
                ' here. The error text is shown and boolBackup is set to False, but exit still
                ' goes ahead.
                MessageBox.ShowMessage("عملیات پشتیبان گیری با خطا مواجه شد" + ex.Message, MessageBox.MessageDlgType.OK)
                boolBackup = False


            End Try
            ' Restores the normal cursor on both the success and the failure path.
            Me.Cursor = Cursors.Default

        Else
            boolBackup = False
        End If


        'halat dovom

        If Not boolBackup Then

            ' Shown for a skipped backup and also after a failed one, so a failure produces two
            ' messages.
            MessageBox.ShowMessage(" بانک اطلاعاتی پشتیبان گیری نشد", MessageBox.MessageDlgType.OK)

        End If

        Me.NotifyIcon1.Visible = False

        ' Closing is not cancelled here, so the main window closes once this handler returns.
        ExitApplication()

    End Sub
    ''--------------------------------------
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picFentedor.Click

        ' Opens the about form through OpenForms, using a key made of الماس.Enter.sys plus a fixed
        ' title.
        OpenForms(الماس.Enter.sys & "درباره برنامه")
    End Sub
    '-------------------------------------------------------------------
    Private Sub tsb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles tsb0.Click, tsb1.Click, tsb2.Click, tsb3.Click, tsb4.Click, tsb5.Click, tsb6.Click, tsb7.Click
        ' One handler serves toolbar buttons tsb0 to tsb7. Each button's target comes from
        ' per-user settings rather than being fixed in code.
        Dim tsb As System.Windows.Forms.ToolStripButton
        tsb = CType(sender, System.Windows.Forms.ToolStripButton)
        Dim ss As String
        ' The last character of the button name selects the settings keys. For example, tsb5 gives
        ' "5", so the form key is "55" and the id key is "555". This only works for single-digit
        ' suffixes.
        ss = tsb.Name.Substring(tsb.Name.Length - 1, 1)


        ' Settings are read from section UserID + "Frm" under ProgramRegEdit. An empty result
        ' means nothing is assigned to this button, and a message is shown instead.
        Dim s As String = GetSetting(ProgramRegEdit, _
                                        sysLogin.UserID + "Frm", _
                                         ss + ss, "")
        If s = "" Then
            MessageBox.ShowMessage("عمل مورد نظر قابل دسترسی نیست", MessageBox.MessageDlgType.OK)

            Exit Sub
        End If
        ' The "nnn" setting is implicitly converted to Integer and passed to InHGD.
        Dim ForID As Integer = GetSetting(ProgramRegEdit, _
                                      sysLogin.UserID + "Frm", _
                                  ss + ss + ss, "")

        ' The form opens only when InHGD returns True for that id. The key is read again with s as
        ' the default, so the name from the first read is used if the value is missing.
        If InHGD(ForID) = True Then
            OpenForms(GetSetting(ProgramRegEdit, _
                                      sysLogin.UserID + "Frm", _
                                  ss + ss, s))
        End If


    End Sub

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closing the active child raises its Closing event, so a tracked form is then disposed by
        ' MdiChild_Closing. Nothing happens when no child is open.
        If Not Me.ActiveMdiChild Is Nothing Then
            Me.ActiveMdiChild.Close()
        End If
    End Sub
    ''---------------------------------------------------------------

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click, btnPrint2.Click, btnPrint3.Click
        ' The active child is treated as a clsForm and its own print routine runs. The same call
        ' is tried six times in all. If every attempt throws, for instance with a
        ' NullReferenceException when no child is active, EmpPrint_Click runs instead.
        Try
            Dim clsObject As clsForm
            clsObject = Me.ActiveMdiChild
            clsObject.btnPrint_Click()
        Catch ex As Exception
            Try
                Dim clsObject As clsForm
                clsObject = Me.ActiveMdiChild
                clsObject.btnPrint_Click()
            Catch ex2 As Exception
                Try
                    Dim clsObject As clsForm
                    clsObject = Me.ActiveMdiChild
                    clsObject.btnPrint_Click()
                Catch ex3 As Exception
                    Try
                        Dim clsObject As clsForm
                        clsObject = Me.ActiveMdiChild
                        clsObject.btnPrint_Click()
                    Catch ex4 As Exception
                        Try
                            Dim clsObject As clsForm
                            clsObject = Me.ActiveMdiChild
                            clsObject.btnPrint_Click()
                        Catch ex5 As Exception
                            Try
                                Dim clsObject As clsForm
                                clsObject = Me.ActiveMdiChild
                                clsObject.btnPrint_Click()
                            Catch ex6 As Exception


                                ' Last fallback after six failed attempts to print through the
                                ' active child.
                                EmpPrint_Click()

                            End Try
                        End Try
                    End Try
                End Try
            End Try
        End Try
    End Sub

    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
    End Sub
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        ' Same pattern as print: six attempts at the child's btnRefresh_Click, then
        ' EmpRefresh_Click if all of them throw.
        Try
            Dim clsObject As clsForm
            clsObject = Me.ActiveMdiChild
            clsObject.btnRefresh_Click()
        Catch ex As Exception
            Try
                Dim clsObject As clsForm
                clsObject = Me.ActiveMdiChild
                clsObject.btnRefresh_Click()
            Catch ex2 As Exception
                Try
                    Dim clsObject As clsForm
                    clsObject = Me.ActiveMdiChild
                    clsObject.btnRefresh_Click()
                Catch ex3 As Exception
                    Try
                        Dim clsObject As clsForm
                        clsObject = Me.ActiveMdiChild
                        clsObject.btnRefresh_Click()
                    Catch ex4 As Exception
                        Try
                            Dim clsObject As clsForm
                            clsObject = Me.ActiveMdiChild
                            clsObject.btnRefresh_Click()
                        Catch ex5 As Exception
                            Try
                                Dim clsObject As clsForm
                                clsObject = Me.ActiveMdiChild
                                clsObject.btnRefresh_Click()
                            Catch ex6 As Exception
                                EmpRefresh_Click()
                            End Try
                        End Try
                    End Try
                End Try
            End Try
        End Try

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Only the first attempt checks for an empty window. With no active child it opens HelpURL
        ' against frmMain; otherwise the child's own help runs. The later retries call the child
        ' directly, and EmpHelp_Click runs if all of them throw.
        Try
            Dim clsObject As clsForm
            clsObject = Me.ActiveMdiChild
            If clsObject Is Nothing Then
                Help.ShowHelp(frmMain, HelpURL)
            Else

                clsObject.btnHelp_Click()
            End If
        Catch ex As Exception
            Try
                Dim clsObject As clsForm
                clsObject = Me.ActiveMdiChild
                clsObject.btnHelp_Click()
            Catch ex2 As Exception
                Try
                    Dim clsObject As clsForm
                    clsObject = Me.ActiveMdiChild
                    clsObject.btnHelp_Click()
                Catch ex3 As Exception
                    Try
                        Dim clsObject As clsForm
                        clsObject = Me.ActiveMdiChild
                        clsObject.btnHelp_Click()
                    Catch ex4 As Exception
                        Try
                            Dim clsObject As clsForm
                            clsObject = Me.ActiveMdiChild
                            clsObject.btnHelp_Click()
                        Catch ex5 As Exception
                            Try
                                Dim clsObject As clsForm
                                clsObject = Me.ActiveMdiChild
                                clsObject.btnHelp_Click()
                            Catch ex6 As Exception
                                EmpHelp_Click()

                            End Try
                        End Try
                    End Try
                End Try
            End Try
        End Try

    End Sub
    '---------------------------------------------------------------------
    Public Sub sysMain_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MdiChildActivate


        ' With no child open, print and refresh are disabled and the extra print buttons are
        ' hidden. btnPrint itself keeps its current visibility.
        If Me.ActiveMdiChild Is Nothing Then
            btnPrint.Enabled = False
            btnPrint2.Visible = False
            btnPrint3.Visible = False
            btnRefresh.Enabled = False
            Exit Sub

        End If

        Try

            Dim clsObject As clsForm
            clsObject = Me.ActiveMdiChild

            ' Each toolbar button mirrors the flags of the active clsForm. The properties are read
            ' in order, so an exception partway leaves the earlier buttons set until a fallback
            ' level overwrites them.
            btnPrint.Enabled = clsObject.btnPrintEnabled
            btnPrint.Visible = clsObject.btnPrintVisible
            btnPrint2.Enabled = clsObject.btnPrint2Enabled
            btnPrint2.Visible = clsObject.btnPrint2Visible
            btnPrint3.Enabled = clsObject.btnPrint3Enabled
            btnPrint3.Visible = clsObject.btnPrint3Visible

            btnRefresh.Enabled = clsObject.btnRefreshEnabled

        Catch ex As Exception
            ' The second level reads only btnPrintEnabled, btnPrintVisible and btnRefreshEnabled,
            ' and hides btnPrint2 and btnPrint3. It can succeed where the full read failed on the
            ' second or third print flags.
            Try
                Dim clsObject As clsForm
                clsObject = Me.ActiveMdiChild

                btnPrint.Enabled = clsObject.btnPrintEnabled
                btnPrint.Visible = clsObject.btnPrintVisible
                btnPrint2.Enabled = clsObject.btnPrintEnabled
                btnPrint2.Visible = False
                btnPrint3.Enabled = clsObject.btnPrintEnabled
                btnPrint3.Visible = False

                btnRefresh.Enabled = clsObject.btnRefreshEnabled

            Catch ex2 As Exception
                ' The remaining levels apply btnPrintEnabled to all three print buttons but take
                ' visibility from each button's own flag.
                Try
                    Dim clsObject As clsForm
                    clsObject = Me.ActiveMdiChild

                    btnPrint.Enabled = clsObject.btnPrintEnabled
                    btnPrint.Visible = clsObject.btnPrintVisible
                    btnPrint2.Enabled = clsObject.btnPrintEnabled
                    btnPrint2.Visible = clsObject.btnPrint2Visible
                    btnPrint3.Enabled = clsObject.btnPrintEnabled
                    btnPrint3.Visible = clsObject.btnPrint3Visible

                    btnRefresh.Enabled = clsObject.btnRefreshEnabled

                Catch ex3 As Exception
                    Try
                        Dim clsObject As clsForm
                        clsObject = Me.ActiveMdiChild

                        btnPrint.Enabled = clsObject.btnPrintEnabled
                        btnPrint.Visible = clsObject.btnPrintVisible
                        btnPrint2.Enabled = clsObject.btnPrintEnabled
                        btnPrint2.Visible = clsObject.btnPrint2Visible
                        btnPrint3.Enabled = clsObject.btnPrintEnabled
                        btnPrint3.Visible = clsObject.btnPrint3Visible

                        btnRefresh.Enabled = clsObject.btnRefreshEnabled

                    Catch ex4 As Exception
                        Try
                            Dim clsObject As clsForm
                            clsObject = Me.ActiveMdiChild

                            btnPrint.Enabled = clsObject.btnPrintEnabled
                            btnPrint.Visible = clsObject.btnPrintVisible
                            btnPrint2.Enabled = clsObject.btnPrintEnabled
                            btnPrint2.Visible = clsObject.btnPrint2Visible
                            btnPrint3.Enabled = clsObject.btnPrintEnabled
                            btnPrint3.Visible = clsObject.btnPrint3Visible

                            btnRefresh.Enabled = clsObject.btnRefreshEnabled

                        Catch ex5 As Exception
                            Try
                                Dim clsObject As clsForm
                                clsObject = Me.ActiveMdiChild
                                btnPrint.Enabled = clsObject.btnPrintEnabled
                                btnPrint.Visible = clsObject.btnPrintVisible
                                btnPrint2.Enabled = clsObject.btnPrintEnabled
                                btnPrint2.Visible = clsObject.btnPrint2Visible
                                btnPrint3.Enabled = clsObject.btnPrintEnabled
                                btnPrint3.Visible = clsObject.btnPrint3Visible

                                btnRefresh.Enabled = clsObject.btnRefreshEnabled

                            Catch ex6 As Exception
                                Try

                                    ' If the active child cannot be used as a clsForm at any
                                    ' level, EmpMdiChildActivate_Click sets the toolbar.
                                    EmpMdiChildActivate_Click()
                                Catch ex7 As Exception
                                    ' If that handler also throws, the toolbar ends up in the same
                                    ' state as with no active child.
                                    btnPrint.Enabled = False
                                    btnPrint2.Visible = False
                                    btnPrint3.Visible = False
                                    btnRefresh.Enabled = False
                                End Try


                            End Try
                        End Try
                    End Try
                End Try
            End Try
        End Try

    End Sub
    '--------------------------Mali menu------------------------
    Private Sub فاکتورفروشToolStripMenuItem_Click_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles فاکتورفروشToolStripMenuItem.Click
        ' The active child is stored in frmFactor before the call. The cast throws if the child is
        ' a different form type. Because frmFactor is WithEvents, this child's Closing now reaches
        ' MdiChild_Closing and the invoice list is refreshed. The invoice menu handlers below
        ' follow the same pattern.
        frmFactor = Me.ActiveMdiChild
        frmFactor.فاکتورفروشToolStripMenuItem_Click()
    End Sub
    Private Sub فاکتورفروشاستانداردToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles فاکتورفروشاستانداردToolStripMenuItem.Click
        frmFactor = Me.ActiveMdiChild
        frmFactor.فاکتورفروشاستانداردToolStripMenuItem_Click()
    End Sub
    Private Sub فاکتورفروشاستاندارد2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles فاکتورفروشاستاندارد2ToolStripMenuItem.Click
        frmFactor = Me.ActiveMdiChild
        frmFactor.فاکتورفروشاستاندارد2ToolStripMenuItem_Click()
    End Sub
    Private Sub حوالهانبارToolStripMenuItem_Click_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles حوالهانبارToolStripMenuItem.Click
        frmFactor = Me.ActiveMdiChild
        frmFactor.حوالهانبارToolStripMenuItem_Click()
    End Sub
    Private Sub فاکتور8سانتیاستانداردToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles فاکتور8سانتیاستانداردToolStripMenuItem.Click
        frmFactor = Me.ActiveMdiChild
        frmFactor.فاکتور8سانتیاستانداردToolStripMenuItem_Click()
    End Sub
    Private Sub فاکتورارزیToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles فاکتورارزیToolStripMenuItem.Click
        frmFactor = Me.ActiveMdiChild
        frmFactor.فاکتورارزیToolStripMenuItem_Click()
    End Sub
    Private Sub چاپفاکتوروحوالهToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles چاپفاکتوروحوالهToolStripMenuItem.Click
        frmFactor = Me.ActiveMdiChild
        ' Prints the invoice and then the warehouse-slip report for the same invoice, one after
        ' the other.
        frmFactor.OpenReport()
        frmFactor.OpenReportHavale()
    End Sub
    '----------------------------CBN-----------
    Private Sub برگهToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles برگهToolStripMenuItem.Click
        ' The same pattern with frmCheckDP. That form is not in the Closing list above, so the
        ' field is not cleared when the form closes.
        frmCheckDP = Me.ActiveMdiChild
        frmCheckDP.برگهToolStripMenuItem_Click()
    End Sub
    Private Sub برگهبانکToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles برگهبانکToolStripMenuItem.Click
        frmCheckDP = Me.ActiveMdiChild
        frmCheckDP.برگهبانکToolStripMenuItem_Click()
    End Sub
    Private Sub tmnLockSystem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmnLockSystem.Click
        ' Opens the lock form through OpenForms, using the same key pattern as the about form.
        OpenForms(الماس.Enter.sys & "قفل سيستم")
    End Sub

    Private Sub tmnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmnExit.Click
        ' Reuses the menu exit path with its confirmation. The handler ignores its EventArgs, so
        ' passing Nothing is harmless.
        mnuExit_Click(sender, Nothing)
    End Sub

    Private Sub tmnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmnAbout.Click
        OpenForms(الماس.Enter.sys & "درباره برنامه")
    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub A5ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A5ToolStripMenuItem1.Click
        ' The active child must be a strFactor, as for the other invoice layouts above.
        frmFactor = Me.ActiveMdiChild
        ' Calls the A5 layout method on the invoice form stored in frmFactor.
        frmFactor.A5ToolStripMenuItem_Click()
    End Sub


    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' Shows hour and minute without zero padding. For example, 9:05 appears as "9:5".
        ToolStripStatusLabeltime.Text = Date.Now.Hour & ":" & Date.Now.Minute
    End Sub
End Class
End Namespace
