Imports System.Data.SqlClient
Imports System.Reflection

Namespace الماس.Tests
    ''' <summary>The start (Login, year choice) and the main window's menu, tree and dispatch.</summary>
    Public Class MainWindowTests
        ''' <summary>
        ''' Flattens the tree depth-first, each node before its children, so tests can search every
        ''' entry whatever its depth.
        ''' </summary>
        Private Shared Function TreeNodes(ByVal nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
            Return nodes.Cast(Of TreeNode).SelectMany(Function(n) {n}.Concat(TreeNodes(n.Nodes)))
        End Function

        Private Shared Function Tree() As TreeView
            ' Find with True also searches nested controls, and the first TreeView named
            ' "TreeView" is taken.
            Return ProgramStart.Main.Controls.Find("TreeView", True).OfType(Of TreeView).First
        End Function

        <Fact>
        Public Sub StartReachesTheMainWindowWithTheMenuOfTheDatabase()
            UI.Run(Sub()
                       ProgramStart.Start()
                       ' The default start opens the year database YearDB14051 and leaves the base
                       ' connection open.
                       Assert.Equal("YearDB14051", clsGeneralModule.DBYear.Database)
                       Assert.Equal(ConnectionState.Open, clsGeneralModule.DBBase.State)
                       Dim top = Tree().Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToList
                       Assert.Contains("مالی", top)
                       Assert.Contains("نقد و بانک", top)
                       ' Menu nodes carry their screen key in Tag, so the flattened tree is
                       ' searched for a node whose Tag equals Enter.BankDaryaft.
                       Assert.Contains(TreeNodes(Tree().Nodes), Function(n) Enter.BankDaryaft.Equals(n.Tag))
                   End Sub)
        End Sub

        <Fact>
        Public Sub PlainUserSeesOnlyHisPermittedEntries()
            UI.Run(Sub()
                       ' The program starts as "user". The Finally block starts it again with the
                       ' default login, so later tests are not limited to this user's menu.
                       ProgramStart.Start("user")
                       Try
                           Dim allowed As New HashSet(Of String)
                           ' The allowed set is built from the menu view joined to sysUserAccess
                           ' rows for UserID 2.
                           Dim cmd As New SqlCommand("SELECT m.URL FROM BankDB.dbo.VieUserOpMenu m JOIN sysUserAccess a ON a.OpID = m.OpID WHERE a.UserID = 2", clsGeneralModule.DBBase)
                           Using dr = cmd.ExecuteReader
                               While dr.Read : allowed.Add(dr.GetString(0)) : End While
                           End Using
                           ' Empty and numeric tags are left out, so only textual screen keys are
                           ' compared with the allowed URLs.
                           Dim shown = TreeNodes(Tree().Nodes).Select(Function(n) CStr(n.Tag)).Where(Function(t) t <> "" AndAlso Not IsNumeric(t)).ToList
                           Assert.NotEmpty(shown)
                           ' NotEmpty comes first so that Assert.All cannot pass on an empty list.
                           ' Then each shown key must be in the allowed set.
                           Assert.All(shown, Sub(t) Assert.Contains(t, allowed))
                           ' administrators only (PlGrp h): user history
                           Assert.DoesNotContain(Enter.sys & "سوابق کاربران", shown)
                       Finally
                           ProgramStart.Start()
                       End Try
                   End Sub)
        End Sub

        <Fact>
        Public Sub TreeDoubleClickOpensItsScreenAndASingleScreenIsActivatedAgain()
            UI.Run(Sub()
                       ProgramStart.Start()
                       Dim node = TreeNodes(Tree().Nodes).First(Function(n) Enter.accSearchDocumentSharh.Equals(n.Tag))
                       Tree().SelectedNode = node
                       ' OnDoubleClick is protected, so it is reached by reflection to raise the
                       ' tree's double-click handler for the selected node.
                       Dim doubleClick = GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic)
                       doubleClick.Invoke(Tree(), {EventArgs.Empty})
                       Dim first = ProgramStart.Main.ActiveMdiChild
                       Assert.IsType(Of سیستمی.sysSearchInSanads)(first)
                       ' The child count is taken after the first open. The second double-click
                       ' must then bring back the same window and add none.
                       Dim count = ProgramStart.Main.MdiChildren.Length
                       doubleClick.Invoke(Tree(), {EventArgs.Empty})
                       Assert.Same(first, ProgramStart.Main.ActiveMdiChild)
                       Assert.Equal(count, ProgramStart.Main.MdiChildren.Length)
                   End Sub)
        End Sub

        <Fact>
        Public Sub F4ClosesTheActiveScreen()
            UI.Run(Sub()
                       ProgramStart.Start()
                       ProgramStart.OpenMenu(Enter.sys & "سوابق کاربران")
                       Dim screen = ProgramStart.Main.ActiveMdiChild
                       Assert.IsType(Of سیستمی.sysUserAction)(screen)
                       Dim keyDown = GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic)
                       ' F4 is delivered to the main window rather than to the child. The active
                       ' child must then be disposed and gone from MdiChildren.
                       keyDown.Invoke(ProgramStart.Main, {New KeyEventArgs(Keys.F4)})
                       Assert.True(screen.IsDisposed)
                       Assert.DoesNotContain(screen, ProgramStart.Main.MdiChildren)
                   End Sub)
        End Sub

        <Fact>
        Public Sub F4InAPickerBoxClosesTheScreenAndOpensNoPicker()
            UI.Run(Sub()
                       ProgramStart.Start()
                       ProgramStart.OpenMenu(Enter.misKalaPerioD)
                       Dim screen = ProgramStart.Main.rptMISPeriodKala
                       ' F4 as the goods-code box's text box receives it: the windows' key preview first
                       Dim box = screen.Controls.Find("cmbPrsn", True)(0).Controls(0)
                       UI.Send(box, &H100, Keys.F4)
                       ' The screen is disposed and the main window's reference to it is cleared.
                       ' The private _PopupMenuKala field, read by reflection, stays Null, so no
                       ' picker was created.
                       Assert.True(screen.IsDisposed)
                       Assert.Null(ProgramStart.Main.rptMISPeriodKala)
                       Assert.Null(GetType(misPrsnKalaPriod).GetField("_PopupMenuKala", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(screen))
                   End Sub)
        End Sub

        <Fact>
        Public Sub TrayLockAndAboutOpenTheirScreens()
            UI.Run(Sub()
                       ProgramStart.Start()
                       Dim shown As New List(Of Type)
                       ' Both handlers are registered before the clicks because each item shows
                       ' its form. The lock form is unlocked with the current login's password and
                       ' OK, and About is dismissed with Cancel.
                       UI.Answer(Function(f) TypeOf f Is Forms_Library.frmLockSystem,
                                 Sub(f)
                                     shown.Add(f.GetType)
                                     f.Controls("txtPassword").Text = clsGeneralModule.sysLogin.Password
                                     UI.Click(f, "btnOK")
                                 End Sub)
                       UI.Answer(Function(f) TypeOf f Is سیستمی.sysAbout,
                                 Sub(f)
                                     shown.Add(f.GetType)
                                     f.DialogResult = DialogResult.Cancel
                                 End Sub)
                       ProgramStart.Main.tmnLockSystem.PerformClick()
                       ProgramStart.Main.tmnAbout.PerformClick()
                       ' The list must hold the lock form, then About, so each menu item opened
                       ' its own form in the order clicked.
                       Assert.Equal({GetType(Forms_Library.frmLockSystem), GetType(سیستمی.sysAbout)}, shown)
                   End Sub)
        End Sub

        <Fact>
        Public Sub ExitAsksAndTheLayoutItSavesIsLoadedAtTheNextStart()
            UI.Run(Sub()
                       ProgramStart.Start()
                       Dim main = ProgramStart.Main
                       ' Cancel to the exit question keeps the main window alive, so Close alone
                       ' does not dispose it.
                       UI.AnswerMessage(DialogResult.Cancel)
                       main.Close()
                       Assert.False(main.IsDisposed)
                       ' A title with the current ticks is new on each run. Finding it after the
                       ' restart shows that it came from the layout saved on this exit.
                       main.Text = "layout " & Date.Now.Ticks
                       main.chkOption.Checked = True
                       ' ExitProgram disposes the window. The next Start must bring back both the
                       ' title and the checked chkOption.
                       ProgramStart.ExitProgram()
                       Assert.True(main.IsDisposed)
                       ProgramStart.Start()
                       Assert.Equal(main.Text, ProgramStart.Main.Text)
                       Assert.True(ProgramStart.Main.chkOption.Checked)
                   End Sub)
        End Sub

        ''' <summary>
        ''' The backup runs only against a server named as this computer; the stand-in serves
        ''' 127.0.0.1 at a port, so before the exit the base connection is one that bank.hum would
        ''' give with Server set to this computer's name.
        ''' </summary>
        <Fact>
        Public Sub ExitZipsABackupOfTheYearDatabaseIntoTheBackupFolder()
            ' Each run gets a new folder named with ticks, so a zip found there can only come from
            ' this run's exit.
            Dim folder = IO.Path.Combine(IO.Path.GetTempPath, "almas-backup-" & Date.Now.Ticks)
            UI.Run(Sub()
                       ProgramStart.Start()
                       ' The backup path is stored, and the program exits and starts again before
                       ' the exit that is checked.
                       Dim setPath = New SqlCommand("UPDATE [Backup] SET Path = @Path", clsGeneralModule.DBBase)
                       setPath.Parameters.AddWithValue("@Path", folder)
                       setPath.ExecuteNonQuery()
                       ProgramStart.ExitProgram()
                       ProgramStart.Start()
                       Dim base = clsGeneralModule.DBBase
                       Try
                           ' The base connection becomes one naming this computer only during the
                           ' checked exit. The Finally block puts back the real connection and
                           ' resets the stored path to empty.
                           clsGeneralModule.DBBase = New SqlConnection("Data Source=" & Environment.MachineName)
                           ' Messages are cleared so that the check after the exit sees only what
                           ' this exit reported.
                           UI.Messages.Clear()
                           ProgramStart.ExitProgram()
                       Finally
                           clsGeneralModule.DBBase = base
                           setPath.Parameters("@Path").Value = ""
                           setPath.ExecuteNonQuery()
                       End Try
                       Assert.DoesNotContain(" بانک اطلاعاتی پشتیبان گیری نشد", UI.Messages)
                       ' The zip lies in a folder named after today with slashes replaced; for
                       ' example, 1405/01/01 becomes 1405_01_01. The file is named after the year
                       ' database.
                       Dim zip = IO.Path.Combine(folder, clsGeneralModule.sysInfo.today.Replace("/", "_"), "YearDB14051.zip")
                       ' Reading one byte through GZipStream checks that the file holds compressed
                       ' data, not merely that it exists.
                       Using gz As New IO.Compression.GZipStream(IO.File.OpenRead(zip), IO.Compression.CompressionMode.Decompress)
                           Assert.NotEqual(-1, gz.ReadByte())
                       End Using
                   End Sub)
        End Sub

        <Fact>
        Public Sub ToolbarRefreshRunsTheActiveScreensRefresh()
            UI.Run(Sub()
                       ProgramStart.Start()
                       ProgramStart.OpenMenu(Enter.misKalaPerioD)
                       Dim ledger = ProgramStart.Main.ActiveMdiChild
                       ' With the goods code emptied, the screen's own refresh reports the
                       ' EnterKalaCode message. Seeing it shows that the toolbar button reached
                       ' this screen's refresh.
                       ledger.Controls.Find("cmbPrsn", True)(0).Text = ""
                       UI.Messages.Clear()
                       ProgramStart.Main.btnRefresh.PerformClick()
                       ' The ledger is closed before the assert so that it does not stay open if
                       ' the assert fails.
                       ledger.Close()
                       Assert.Equal(UI_Messages.EnterKalaCode, UI.LastMessage)
                   End Sub)
        End Sub

        <Fact>
        Public Sub StartShowsTheStatusBarAndTheMasterManagersReminder()
            UI.Run(Sub()
                       ProgramStart.Start()
                       ' The program exits and starts again, so the status bar and reminder are
                       ' checked after a start that follows an exit.
                       ProgramStart.ExitProgram()
                       ProgramStart.Start()
                       Dim items = ProgramStart.Main.StatusStrip1.Items
                       ' Status strip items 1, 9 and 11 hold the user, the year and the year
                       ' database.
                       Assert.Equal({"admin", "1405", "YearDB14051"}, {items(1).Text, items(9).Text, items(11).Text})
                       Assert.Contains(clsOpenMIS.frmReminder, ProgramStart.Main.MdiChildren)
                   End Sub)
        End Sub

        <Fact>
        Public Sub ToolbarButtonOpensTheScreenTheUsersSettingNames()
            UI.Run(Sub()
                       ProgramStart.Start()
                       ' Toolbar settings are kept per user, under the user ID followed by "Frm".
                       Dim section = clsGeneralModule.sysLogin.UserID & "Frm"
                       UI.Messages.Clear()
                       ProgramStart.Main.tsb3.PerformClick()
                       ' With no setting for the button, a click only reports that the action is
                       ' not available.
                       Assert.Equal("عمل مورد نظر قابل دسترسی نیست", UI.LastMessage)
                       ' Key "33" names the screen for the button and "333" holds 114. The Finally
                       ' block deletes the whole section so that no other test sees it.
                       SaveSetting(clsGeneralModule.ProgramRegEdit, section, "33", Enter.sys & "سوابق کاربران")
                       SaveSetting(clsGeneralModule.ProgramRegEdit, section, "333", "114")
                       Try
                           ProgramStart.Main.tsb3.PerformClick()
                           Assert.IsType(Of سیستمی.sysUserAction)(ProgramStart.Main.ActiveMdiChild)
                           ProgramStart.Main.ActiveMdiChild.Close()
                       Finally
                           DeleteSetting(clsGeneralModule.ProgramRegEdit, section)
                       End Try
                   End Sub)
        End Sub

        <Fact>
        Public Sub KeyWithoutScreenSaysNotDefined()
            UI.Run(Sub()
                       ProgramStart.Start()
                       UI.Messages.Clear()
                       ' OpenForms is private, so it is called by reflection with a key that
                       ' matches no screen.
                       Dim openForms = GetType(sysMain).GetMethod("OpenForms", BindingFlags.Instance Or BindingFlags.NonPublic)
                       openForms.Invoke(ProgramStart.Main, {"no such screen"})
                       Assert.Equal("The form has not defind yet!!!", UI.LastMessage())
                   End Sub)
        End Sub
        ''' <summary>
        ''' Every menu entry that opens a screen or a dialog opens it without an error: not the
        ''' commands the dispatchers carry out themselves (MenuCommandsTests), nor the screens whose
        ''' table is named by hidden text (strFactor, cbnEnteghal).
        ''' </summary>
        <Fact>
        Public Sub EveryScreenEntryOfTheMenuOpensItsScreen()
            ' Entries whose key ends with one of these are skipped.
            Dim commands As String() = {"قفل سيستم", "انتخاب سال کاری", "حذف اطلاعات", "ðâ£¹", "تغيير رمز کاربر", "DelHghMonth", "ExportFiled", "SetPaymentFiles", "SortAccDocument"}
            ' Entries whose key begins with any of these prefixes are skipped as well.
            Dim hidden As String() = {Enter.str, Enter.BankAshkhasHa, Enter.BankHesabHa, Enter.BankPayCheckMukh}
            UI.Run(Sub()
                       ProgramStart.Start()
                       Dim items As New List(Of ToolStripMenuItem)
                       Dim walk As Action(Of ToolStripItemCollection) = Nothing
                       ' walk recurses into each drop-down and collects every menu item with a
                       ' non-empty Tag, however deep it sits.
                       walk = Sub(c)
                                  For Each it In c.OfType(Of ToolStripMenuItem)()
                                      If CStr(it.Tag) <> "" Then items.Add(it)
                                      walk(it.DropDownItems)
                                  Next
                              End Sub
                       walk(ProgramStart.Main.Controls.OfType(Of MenuStrip).First.Items)
                       Dim failures As New List(Of String)
                       For Each it In items
                           Dim key = CStr(it.Tag)
                           If commands.Any(Function(k) key.EndsWith(k)) OrElse hidden.Any(Function(k) key.StartsWith(k)) Then Continue For
                           Dim dialogs = 0
                           ' Any form other than frmMessage counts as a dialog the entry opened
                           ' and is closed at once, so a modal dialog does not stop the loop.
                           UI.Answer(Function(f) f.GetType.Name <> "frmMessage",
                                     Sub(f)
                                         dialogs += 1
                                         f.Close()
                                     End Sub)
                           UI.Messages.Clear()
                           Dim before = ProgramStart.Main.MdiChildren.Length
                           it.PerformClick()
                           UI.ClearAnswers()
                           ' An entry fails when it opened neither a new MDI child nor a dialog,
                           ' or when any message was shown. Failures are collected rather than
                           ' asserted, so one run lists every failing entry with its messages.
                           If (ProgramStart.Main.MdiChildren.Length = before AndAlso dialogs = 0) OrElse UI.Messages.Count > 0 Then
                               failures.Add(key & ": " & String.Join(" | ", UI.Messages))
                           End If
                           ' A new document asks whether to save it; the answer is no, as a user leaving it gives.
                           For Each child In ProgramStart.Main.MdiChildren
                               UI.AnswerMessage(DialogResult.No)
                               child.Close()
                               UI.ClearAnswers()
                           Next
                       Next
                       ' All collected failures are asserted once, at the end, after every entry
                       ' has been tried.
                       Assert.Empty(failures)
                   End Sub)
        End Sub
    End Class
End Namespace
