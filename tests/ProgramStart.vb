Namespace الماس.Tests
    ''' <summary>
    ''' Starts the program once per test run, as My.MyApplication does: the main window's Load asks
    ''' for the login (answered with a shipped user, whose password is his name) and the fiscal year (the one the
    ''' dialog proposes). The SQL Server stand-in is started on a fresh data folder by tests/run.
    ''' </summary>
    Public Module ProgramStart
        Public Main As sysMain

        ''' <summary>
        ''' Starts the program logged in as user (the administrator unless told otherwise); a run
        ''' already logged in as that user goes on with the same main window.
        ''' </summary>
        Public Sub Start(Optional ByVal user As String = "admin")
            If Main IsNot Nothing AndAlso clsGeneralModule.sysLogin.UserName = user Then Return
            If Main IsNot Nothing Then Main.Hide()
            UI.Answer(Function(f) TypeOf f Is Forms_Library.Login,
                      Sub(f)
                          f.Controls("txtUserName").Text = user
                          f.Controls("txtPassword").Text = user
                          UI.Click(f, "btnOK")
                      End Sub)
            UI.Answer(Function(f) TypeOf f Is سیستمی.sysChoseYear, Sub(f) UI.Click(f, "btnOK"))
            Main = New sysMain
            ' The main window is the default instance (My.Forms.sysMain) that code reaches by the
            ' class's name, as My.MyApplication makes it.
            Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance
            Dim forms = GetType(sysMain).Assembly.GetType("My.MyProject").GetProperty("Forms", flags).GetValue(Nothing)
            forms.GetType.GetField("m_sysMain", flags).SetValue(forms, Main)
            Main.Show()
        End Sub

        ''' <summary>
        ''' Closes the main window as a user does, saying OK to its exit question (asked twice, as
        ''' Application.Exit closes the window again); the next Start logs in anew.
        ''' </summary>
        Public Sub ExitProgram()
            For i = 1 To 2
                UI.Answer(Function(f) f.GetType.Name = "frmMessage" AndAlso f.Controls("lblText").Text = ExitQuestion,
                          Sub(f) f.DialogResult = DialogResult.OK)
            Next
            Main.Close()
            UI.ClearAnswers()
            ' Application.Exit posts a quit message that ends the next modal loop at once: probe
            ' dialogs take it, until one stays open until its timer closes it.
            Do
                Using probe As New Form, timer As New Timer With {.Interval = 200}
                    AddHandler timer.Tick, Sub() probe.DialogResult = DialogResult.OK
                    timer.Start()
                    If probe.ShowDialog() = DialogResult.OK Then Exit Do
                End Using
            Loop
            Main = Nothing
        End Sub

        Private Const ExitQuestion As String = "آیا عملیات خروج تایید میباشد"

        ''' <summary>Clicks the menu entry whose key is key, as a user does after log-in.</summary>
        Public Sub OpenMenu(ByVal key As String)
            Dim item = FindItem(Main.Controls.OfType(Of MenuStrip).First.Items, key)
            If item Is Nothing Then Throw New ArgumentException("no menu entry " & key)
            item.PerformClick()
        End Sub

        Private Function FindItem(ByVal items As ToolStripItemCollection, ByVal key As String) As ToolStripMenuItem
            For Each it In items.OfType(Of ToolStripMenuItem)()
                If key.Equals(it.Tag) Then Return it
                Dim found = FindItem(it.DropDownItems, key)
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
        End Function

        ''' <summary>Runs SQL on the year database the program opened, values as @p0, @p1 …; returns the first value.</summary>
        Public Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Dim cmd As New SqlClient.SqlCommand(sql, clsGeneralModule.DBYear)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Function

        ''' <summary>Runs a stored procedure of the year database with name/value pairs; returns its RETURN value.</summary>
        Public Function Proc(ByVal name As String, ByVal ParamArray pairs() As Object) As Integer
            Dim cmd As New SqlClient.SqlCommand(name, clsGeneralModule.DBYear) With {.CommandType = CommandType.StoredProcedure}
            cmd.Parameters.Add("@ret", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
            For i As Integer = 0 To pairs.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(pairs(i)), pairs(i + 1))
            Next
            cmd.ExecuteNonQuery()
            Return CInt(cmd.Parameters("@ret").Value)
        End Function
    End Module
End Namespace
