Imports System.Data.SqlClient
Imports System.Reflection

Namespace الماس.Tests
    ''' <summary>The start (Login, year choice) and the main window's menu, tree and dispatch.</summary>
    Public Class MainWindowTests
        Private Shared Function TreeNodes(ByVal nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
            Return nodes.Cast(Of TreeNode).SelectMany(Function(n) {n}.Concat(TreeNodes(n.Nodes)))
        End Function

        Private Shared Function Tree() As TreeView
            Return ProgramStart.Main.Controls.Find("TreeView", True).OfType(Of TreeView).First
        End Function

        <Fact>
        Public Sub StartReachesTheMainWindowWithTheMenuOfTheDatabase()
            UI.Run(Sub()
                       ProgramStart.Start()
                       Assert.Equal("YearDB14051", clsGeneralModule.DBYear.Database)
                       Assert.Equal(ConnectionState.Open, clsGeneralModule.DBBase.State)
                       Dim top = Tree().Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToList
                       Assert.Contains("مالی", top)
                       Assert.Contains("نقد و بانک", top)
                       Assert.Contains(TreeNodes(Tree().Nodes), Function(n) Enter.BankDaryaft.Equals(n.Tag))
                   End Sub)
        End Sub

        <Fact>
        Public Sub PlainUserSeesOnlyHisPermittedEntries()
            UI.Run(Sub()
                       ProgramStart.Start("user")
                       Try
                           Dim allowed As New HashSet(Of String)
                           Dim cmd As New SqlCommand("SELECT m.URL FROM BankDB.dbo.VieUserOpMenu m JOIN sysUserAccess a ON a.OpID = m.OpID WHERE a.UserID = 2", clsGeneralModule.DBBase)
                           Using dr = cmd.ExecuteReader
                               While dr.Read : allowed.Add(dr.GetString(0)) : End While
                           End Using
                           Dim shown = TreeNodes(Tree().Nodes).Select(Function(n) CStr(n.Tag)).Where(Function(t) t <> "" AndAlso Not IsNumeric(t)).ToList
                           Assert.NotEmpty(shown)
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
                       Dim doubleClick = GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic)
                       doubleClick.Invoke(Tree(), {EventArgs.Empty})
                       Dim first = ProgramStart.Main.ActiveMdiChild
                       Assert.IsType(Of سیستمی.sysSearchInSanads)(first)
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
                       keyDown.Invoke(ProgramStart.Main, {New KeyEventArgs(Keys.F4)})
                       Assert.True(screen.IsDisposed)
                       Assert.DoesNotContain(screen, ProgramStart.Main.MdiChildren)
                   End Sub)
        End Sub

        <Fact>
        Public Sub KeyWithoutScreenSaysNotDefined()
            UI.Run(Sub()
                       ProgramStart.Start()
                       UI.Messages.Clear()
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
            Dim commands As String() = {"قفل سيستم", "انتخاب سال کاری", "حذف اطلاعات", "ðâ£¹", "تغيير رمز کاربر", "DelHghMonth", "ExportFiled", "SetPaymentFiles", "SortAccDocument"}
            Dim hidden As String() = {Enter.str, Enter.BankAshkhasHa, Enter.BankHesabHa, Enter.BankPayCheckMukh}
            UI.Run(Sub()
                       ProgramStart.Start()
                       Dim items As New List(Of ToolStripMenuItem)
                       Dim walk As Action(Of ToolStripItemCollection) = Nothing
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
                           UI.Answer(Function(f) f.GetType.Name <> "frmMessage",
                                     Sub(f)
                                         dialogs += 1
                                         f.Close()
                                     End Sub)
                           UI.Messages.Clear()
                           Dim before = ProgramStart.Main.MdiChildren.Length
                           it.PerformClick()
                           UI.ClearAnswers()
                           If (ProgramStart.Main.MdiChildren.Length = before AndAlso dialogs = 0) OrElse UI.Messages.Count > 0 Then
                               failures.Add(key & ": " & String.Join(" | ", UI.Messages))
                           End If
                           For Each child In ProgramStart.Main.MdiChildren
                               child.Close()
                           Next
                       Next
                       Assert.Empty(failures)
                   End Sub)
        End Sub
    End Class
End Namespace
