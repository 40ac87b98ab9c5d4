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
        Public Sub KeyWithoutScreenSaysNotDefined()
            UI.Run(Sub()
                       ProgramStart.Start()
                       UI.Messages.Clear()
                       Dim openForms = GetType(sysMain).GetMethod("OpenForms", BindingFlags.Instance Or BindingFlags.NonPublic)
                       openForms.Invoke(ProgramStart.Main, {"no such screen"})
                       Assert.Equal("The form has not defind yet!!!", UI.LastMessage())
                   End Sub)
        End Sub
    End Class
End Namespace
