Imports System.Data.SqlClient

Namespace الماس.Tests
    ''' <summary>
    ''' Menu commands that clsOpenSYS.OpenForms and clsOpenEmp.OpenForms carry out themselves,
    ''' clicked in the main window after log-in (administrator).
    ''' </summary>
    Public Class MenuCommandsTests
        ''' <summary>
        ''' xUnit builds a new instance of the class for each test, so this runs before every test.
        ''' Start returns at once when the administrator is already logged in. If an earlier test
        ''' left another user logged in, it logs in again, so each test begins in the
        ''' administrator's main window.
        ''' </summary>
        Public Sub New()
            UI.Run(Sub() ProgramStart.Start())
        End Sub

        Private Shared Function Scalar(ByVal db As SqlConnection, ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Dim cmd As New SqlCommand(sql, db)
            For i As Integer = 0 To values.Length - 1
                ' AddWithValue takes the SQL type from the .NET value, so strings go as nvarchar
                ' and integers as int.
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Function

        ''' <summary>
        ''' Seeds a name spelled with Arabic letters, runs the command and reads each row back. All
        ''' three rows must now hold the Persian spelling.
        ''' </summary>
        <Fact>
        Public Sub ArabicToPersianFixRewritesStoredNames()
            ' Arabic kaf and yeh (U+0643, U+064A) in a stored heading name
            Dim arabic As String = "بان" & ChrW(&H643) & " مل" & ChrW(&H64A)
            UI.Run(Sub()
                       ' The same text goes into three tables and two column names (Moein.Fam,
                       ' Kol.Fam, Ghest.GhestN), so the asserts below show that the command
                       ' reaches each of them.
                       Scalar(clsGeneralModule.DBYear, "INSERT INTO Moein (Id, Fam) VALUES (@p0, @p1)", "9901", arabic)
                       Scalar(clsGeneralModule.DBYear, "INSERT INTO Kol (Id, Fam) VALUES (@p0, @p1)", "99", arabic)
                       Scalar(clsGeneralModule.DBYear, "INSERT INTO Ghest (Id, GhestN) VALUES (@p0, @p1)", "g99", arabic)
                       ' Clearing first means LastMessage below can only be a box that this
                       ' command showed.
                       UI.Messages.Clear()
                       ' OpenMenu compares the key, as it stands, with each menu item's Tag
                       ' through all submenus, and throws ArgumentException when no item carries
                       ' it.
                       ProgramStart.OpenMenu("sy:ðâ£¹")
                       Assert.Equal("بانک ملی", Scalar(clsGeneralModule.DBYear, "SELECT Fam FROM Moein WHERE Id = @p0", "9901"))
                       Assert.Equal("بانک ملی", Scalar(clsGeneralModule.DBYear, "SELECT Fam FROM Kol WHERE Id = @p0", "99"))
                       Assert.Equal("بانک ملی", Scalar(clsGeneralModule.DBYear, "SELECT GhestN FROM Ghest WHERE Id = @p0", "g99"))
                       ' No answer was queued, so UI's idle handler records this box's text and
                       ' closes it with its cancel button. That is what lets the command return.
                       Assert.Equal("تبدیل انجام شد.", UI.LastMessage)
                   End Sub)
        End Sub

        ''' <summary>
        ''' With one period the command refuses and deletes nothing. With a second, active period it
        ''' asks first and then deletes only that period.
        ''' </summary>
        <Fact>
        Public Sub PayrollMonthDeleteRefusesTheLastPeriodAndDeletesAnother()
            UI.Run(Sub()
                       ' The payroll tables live on DBEMP, so the local Scalar is handed that
                       ' connection and not the year database.
                       Dim db = clsGeneralModule.DBEMP
                       ' only the shipped period (1405, month 0)
                       UI.Messages.Clear()
                       ProgramStart.OpenMenu("em:DelHghMonth")
                       Assert.Equal("امکان حذف دوره حقوق و دستمزد ماهیانگین وجود ندارد.", UI.LastMessage)
                       ' A count still at 1 shows that the refusal happened before any delete.
                       Assert.Equal(1, CInt(Scalar(db, "SELECT COUNT(*) FROM tblHghMon")))

                       ' a second period (اردیبهشت) becomes the active one, as a new period does
                       Scalar(db, "INSERT INTO tblHghMon (Id, YearNo, MonthNo) VALUES (@p0, @p1, @p2)", "1405-1", 1405, 1)
                       حقوق_و_دستمزد.GeneralModule.GetMonthYearActive()
                       حقوق_و_دستمزد.GeneralModule.GetMonthYearIn()
                       ' Clearing here makes Messages(0) below the confirmation question itself.
                       UI.Messages.Clear()
                       ' The queued OK is taken by the first message box, the question. The
                       ' success box after it finds no answer left and is closed with cancel.
                       UI.AnswerMessage(DialogResult.OK)
                       ProgramStart.OpenMenu("em:DelHghMonth")
                       ' The question must name the period being deleted: month 1, اردیبهشت.
                       Assert.Contains("اردیبهشت", UI.Messages(0))
                       Assert.Equal("حذف با موفقیت انجام شد.", UI.LastMessage)
                       ' The row 1405-1 is gone and the shipped row 1405-0 stays.
                       Assert.Equal(0, CInt(Scalar(db, "SELECT COUNT(*) FROM tblHghMon WHERE Id = @p0", "1405-1")))
                       Assert.Equal(1, CInt(Scalar(db, "SELECT COUNT(*) FROM tblHghMon WHERE Id = @p0", "1405-0")))
                       ' After the delete, the active month falls back to 0, the month of the
                       ' remaining period.
                       Assert.Equal(0, حقوق_و_دستمزد.GeneralModule.MonthEmpActive)
                   End Sub)
        End Sub

        ''' <summary>
        ''' Copies payroll items from year 1405 to 1406. A repeat copy is reported as a message and
        ''' does not duplicate rows.
        ''' </summary>
        <Fact>
        Public Sub PayrollCopyToTheNextYearReportsASecondCopy()
            UI.Run(Sub()
                       Dim db = clsGeneralModule.DBEMP
                       Scalar(db, "INSERT INTO tblHghFile (YearNo, Code, Name) VALUES (@p0, @p1, @p2)", 1405, 1, "حقوق پایه")
                       UI.Messages.Clear()
                       ProgramStart.OpenMenu("em:ExportFiled")
                       Assert.Equal("اطلاعات با موفقیت به سال جدید انتقال یافت.", UI.LastMessage)
                       ' The target year is 1405 + 1 = 1406, and the copy keeps Code 1 and the
                       ' name.
                       Assert.Equal("حقوق پایه", Scalar(db, "SELECT Name FROM tblHghFile WHERE YearNo = @p0 AND Code = @p1", 1406, 1))

                       ' error 2627: the next year already holds the items
                       ProgramStart.OpenMenu("em:ExportFiled")
                       ' The failure is turned into a message box; no exception reaches UI.Run.
                       Assert.Equal("در سال مقصد اطلاعات وارد شده بود.", UI.LastMessage)
                       ' Exactly one row for 1406 shows that the second copy added nothing.
                       Assert.Equal(1, CInt(Scalar(db, "SELECT COUNT(*) FROM tblHghFile WHERE YearNo = @p0", 1406)))
                   End Sub)
        End Sub

        ''' <summary>
        ''' The answer must be queued before OpenMenu, because the dialog is modal and OpenMenu only
        ''' returns once it closes.
        ''' </summary>
        Private Shared Sub ChooseYear(ByVal salMali As String)
            UI.Answer(Function(f) TypeOf f Is سیستمی.sysChoseYear,
                      Sub(f)
                          Dim lst = CType(f.Controls("lstYear"), ListBox)
                          For i As Integer = 0 To lst.Items.Count - 1
                              ' There is no Exit For, so when several entries start with salMali
                              ' the last one is chosen. When none does, the dialog's own selection
                              ' stands.
                              If lst.Items(i).ToString.StartsWith(salMali) Then lst.SelectedIndex = i
                          Next
                          UI.Click(f, "btnOK")
                      End Sub)
            ' If the command refuses before the dialog shows, the queued answer stays in UI's list
            ' until a later year dialog takes it.
            ProgramStart.OpenMenu("sy:انتخاب سال کاری")
        End Sub

        <Fact>
        Public Sub ChoosingAnotherYearSwitchesDBYear()
            UI.Run(Sub()
                       ' Year 1404 is registered only when TBL_DaftarInfo lacks it, so the
                       ' database is created once per base database and later runs skip it.
                       If Scalar(clsGeneralModule.DBBase, "SELECT COUNT(*) FROM TBL_DaftarInfo WHERE SalMali = @p0", "1404") = 0 Then
                           ' The new database is empty. The test only checks that the year
                           ' connection switches to it and opens.
                           Scalar(clsGeneralModule.DBBase, "CREATE DATABASE YearDB14041")
                           Scalar(clsGeneralModule.DBBase, "INSERT INTO TBL_DaftarInfo (Code, SalMali, DaftarName, DBName, DateF, DateE, MarkzCode) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)",
                                  "1", "1404", "دفتر مرکزی", "YearDB14041", "1404/01/01", "1404/12/29", "1")
                       End If
                       ' Finally switches back to 1405 even when an assert fails, so later tests
                       ' still run against YearDB14051.
                       Try
                           ' an open screen is closed first
                           Dim child As New Form
                           ' A plain MDI child shows that choosing a year first closes the open
                           ' child windows.
                           child.MdiParent = ProgramStart.Main
                           child.Show()
                           ChooseYear("1404")
                           ' Closing a non-modal form disposes it, so IsDisposed proves that the
                           ' child was closed.
                           Assert.True(child.IsDisposed)
                           Assert.Equal("YearDB14041", clsGeneralModule.DBYear.Database)
                           Assert.Equal(ConnectionState.Open, clsGeneralModule.DBYear.State)
                           Assert.Equal("1404", clsGeneralModule.sysLogin.YearMali)

                           ' a screen that refuses to close keeps the year
                           Dim refuse As Boolean = True
                           Dim stubborn As New Form
                           ' The lambda reads refuse on each close attempt, so setting it to False
                           ' later lifts the refusal.
                           AddHandler stubborn.FormClosing, Sub(s, e) e.Cancel = refuse
                           stubborn.MdiParent = ProgramStart.Main
                           stubborn.Show()
                           UI.Messages.Clear()
                           ' OpenMenu is called directly, with no answer queued, because the
                           ' command is expected to stop at its refusal before the dialog.
                           ProgramStart.OpenMenu("sy:انتخاب سال کاری")
                           Assert.Equal("امکان انتخاب سال کاری وجود ندارد. لطفا فرمها را ببندید.", UI.LastMessage)
                           ' The unchanged database shows that the refusal comes before any
                           ' switch.
                           Assert.Equal("YearDB14041", clsGeneralModule.DBYear.Database)
                           ' Lifting the refusal before Close is needed. Otherwise this form would
                           ' stay open and the Finally's ChooseYear would be refused as well.
                           refuse = False
                           stubborn.Close()
                       Finally
                           ChooseYear("1405")
                       End Try
                       ' After Finally the year is back to the one Start chose at log-in.
                       Assert.Equal("YearDB14051", clsGeneralModule.DBYear.Database)
                   End Sub)
        End Sub

        <Fact>
        Public Sub DeleteDataIsRefusedToAUserKindLogin()
            UI.Run(Sub()
                       ' the plain user (kind User) is given the menu entry, as the rights screen does
                       Scalar(clsGeneralModule.DBBase, "INSERT INTO sysUserAccess (UserID, OpID) VALUES (2, 130)")
                       ' Finally logs the administrator back in and removes the granted right, so
                       ' later tests see the usual login and rights.
                       Try
                           ' The user name differs from the current one, so Start hides the main
                           ' window and logs in anew.
                           ProgramStart.Start("user")
                           Assert.Equal(clsGeneralModule.UserKind.User, clsGeneralModule.sysLogin.UserKind)
                           UI.Messages.Clear()
                           ' The user holds the menu right (OpID 130), yet the command itself
                           ' refuses a User-kind login.
                           ProgramStart.OpenMenu("sy:حذف اطلاعات")
                           Assert.Equal("شما مجوز اجرای این فرمان را ندارید.", UI.LastMessage)
                       Finally
                           ' With no argument Start logs in as "admin". The user differs now, so
                           ' it logs in again.
                           ProgramStart.Start()
                           Scalar(clsGeneralModule.DBBase, "DELETE FROM sysUserAccess WHERE UserID = 2 AND OpID = 130")
                       End Try

                       ' the administrator reaches the delete dialog
                       Dim shown As Boolean = False
                       ' Setting DialogResult to Cancel closes the modal delete dialog without
                       ' deleting anything.
                       UI.Answer(Function(f) TypeOf f Is سیستمی.sysDel, Sub(f)
                                                                          shown = True
                                                                          f.DialogResult = DialogResult.Cancel
                                                                      End Sub)
                       ProgramStart.OpenMenu("sy:حذف اطلاعات")
                       ' shown proves that the administrator passes the check and reaches the
                       ' dialog.
                       Assert.True(shown)
                   End Sub)
        End Sub

        <Fact>
        Public Sub LockGoesOnAfterThePasswordIsTypedAgain()
            UI.Run(Sub()
                       UI.Answer(Function(f) TypeOf f Is Forms_Library.frmLockSystem,
                                 Sub(f)
                                     f.Controls("txtPassword").Text = "wrong"
                                     ' The click shows the error box modally inside this answer.
                                     ' UI's idle handler runs again in that box's loop and records
                                     ' and cancels it. The lock form is already in Handled, so it
                                     ' is not answered twice.
                                     UI.Click(f, "btnOK")
                                     ' The login's own password is typed next, so this second
                                     ' click unlocks.
                                     f.Controls("txtPassword").Text = clsGeneralModule.sysLogin.Password
                                     UI.Click(f, "btnOK")
                                 End Sub)
                       UI.Messages.Clear()
                       ProgramStart.OpenMenu("sy:قفل سيستم")
                       Assert.Equal("رمز عبور اشتباه است.", UI.LastMessage)
                       ' The main window is visible again after unlocking.
                       Assert.True(ProgramStart.Main.Visible)
                   End Sub)
        End Sub

        <Fact>
        Public Sub ChangePasswordChangesItInTheBaseDatabase()
            UI.Run(Sub()
                       ' Both values are kept so that the old password can be restored below.
                       Dim user = clsGeneralModule.sysLogin.UserName
                       Dim old = clsGeneralModule.sysLogin.Password
                       UI.Answer(Function(f) TypeOf f Is Forms_Library.frmChangePass,
                                 Sub(f)
                                     f.Controls("txtOldPass").Text = old
                                     f.Controls("txtNewPass").Text = "new-pass"
                                     f.Controls("txtRepeatPass").Text = "new-pass"
                                     UI.Click(f, "btnOK")
                                 End Sub)
                       ProgramStart.OpenMenu("sy:تغيير رمز کاربر")
                       ' The new password is read straight from sysUser in the base database.
                       Assert.Equal("new-pass", Scalar(clsGeneralModule.DBBase, "SELECT Password FROM sysUser WHERE UserName = @p0", user))
                       ' Restoring the old password keeps later log-ins, which type the password,
                       ' working.
                       Scalar(clsGeneralModule.DBBase, "UPDATE sysUser SET Password = @p0 WHERE UserName = @p1", old, user)
                   End Sub)
        End Sub

        <Fact>
        Public Sub SmallToolsOpen()
            UI.Run(Sub()
                       ' modal tools: each is seen and closed
                       For Each item In New Object()() {New Object() {"sy:ماشين حساب", GetType(Forms_Library.Calculator)},
                                                       New Object() {"sy:تقويم", GetType(Forms_Library.Calendar)},
                                                       New Object() {"sy:درباره برنامه", GetType(سیستمی.sysAbout)}}
                           ' GetType Is t matches the exact type only, so a derived form would not
                           ' count as the tool.
                           Dim t = CType(item(1), Type)
                           Dim shown As Boolean = False
                           ' A new answer is queued for each tool. The Cancel result closes the
                           ' modal tool.
                           UI.Answer(Function(f) f.GetType Is t, Sub(f)
                                                                     shown = True
                                                                     f.DialogResult = DialogResult.Cancel
                                                                 End Sub)
                           ProgramStart.OpenMenu(CStr(item(0)))
                           ' The menu key is the assert's message, naming the tool that failed.
                           Assert.True(shown, CStr(item(0)))
                       Next

                       ' the notebook opens inside the main window with the login's user
                       ProgramStart.OpenMenu("sy:دفترچه يادداشت")
                       ' Single throws when there is no NoteBook child or more than one, so this
                       ' also checks that exactly one opened.
                       Dim note = ProgramStart.Main.MdiChildren.OfType(Of Forms_Library.NoteBook).Single
                       ' Closed so that later tests start without it among the MDI children.
                       note.Close()

                       ' registration: the stand-in's dialog, which always refuses
                       Dim reg As Boolean = False
                       ' Setting DialogResult to Cancel closes the registration dialog. reg
                       ' records that the menu command showed it.
                       UI.Answer(Function(f) TypeOf f Is RegistryClient.RegistryClient, Sub(f)
                                                                                         reg = True
                                                                                         f.DialogResult = DialogResult.Cancel
                                                                                     End Sub)
                       ProgramStart.OpenMenu("sy:ثبت نام")
                       Assert.True(reg)
                   End Sub)
        End Sub
    End Class
End Namespace
