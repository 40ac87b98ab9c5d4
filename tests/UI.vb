Imports System.Collections.Concurrent
Imports System.Threading

Namespace الماس.Tests
    ''' <summary>
    ''' Runs the program's forms on one UI thread, as a Windows Forms program does, and answers its
    ''' modal dialogs: an answer queued with Answer runs on the next modal dialog that it accepts; a
    ''' message box (Class_Library.MessageBox) nobody answers is closed with its cancel button. The
    ''' text of every message box is kept in Messages.
    ''' </summary>
    Public Module UI
        Public ReadOnly Messages As New List(Of String)
        Private ReadOnly Answers As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
        Private ReadOnly Work As New BlockingCollection(Of Action)
        Private UIThread As Thread
        ' An exception a handler let through while body ran (or since the last Run) fails that Run.
        Private Thrown As Exception

        ''' <summary>Runs body on the UI thread and waits for it; an exception in body is thrown here.</summary>
        Public Sub Run(ByVal body As Action)
            If UIThread Is Nothing Then
                UIThread = New Thread(AddressOf Pump)
                UIThread.SetApartmentState(ApartmentState.STA)
                UIThread.IsBackground = True
                UIThread.Start()
            End If
            Dim failure As Exception = Nothing
            Dim done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            If Not done.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("UI work did not finish")
            If failure Is Nothing Then failure = Thrown
            Thrown = Nothing
            If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        End Sub

        Private Sub Pump()
            AddHandler Application.Idle, AddressOf OnIdle
            ' An exception a handler lets through fails the test instead of showing Mono's error dialog.
            Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
            AddHandler Application.ThreadException, Sub(s, e) If Thrown Is Nothing Then Thrown = e.Exception
            For Each act In Work.GetConsumingEnumerable()
                act()
            Next
        End Sub

        ''' <summary>The next modal dialog that accept says yes to is handed to act.</summary>
        Public Sub Answer(ByVal accept As Func(Of Form, Boolean), ByVal act As Action(Of Form))
            Answers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(accept, act))
        End Sub

        ''' <summary>Drops the answers that no dialog took.</summary>
        Public Sub ClearAnswers()
            Answers.Clear()
        End Sub

        ''' <summary>The next message box is closed with the button whose DialogResult is result.</summary>
        Public Sub AnswerMessage(ByVal result As DialogResult)
            Answer(Function(f) f.GetType.Name = "frmMessage", Sub(f) f.DialogResult = result)
        End Sub

        ''' <summary>The last message box's text, or "" when none was shown since Messages was cleared.</summary>
        Public Function LastMessage() As String
            Return If(Messages.Count = 0, "", Messages(Messages.Count - 1))
        End Function

        Private ReadOnly Handled As New HashSet(Of Form)

        Private Sub OnIdle(ByVal sender As Object, ByVal e As EventArgs)
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                If Not f.Modal OrElse Not f.Visible OrElse Handled.Contains(f) Then Continue For
                Handled.Add(f)
                AddHandler f.Disposed, Sub() Handled.Remove(f)
                If f.GetType.Name = "frmMessage" Then Messages.Add(f.Controls("lblText").Text)
                Dim i = Answers.FindIndex(Function(a) a.Key(f))
                If i >= 0 Then
                    Dim act = Answers(i).Value
                    Answers.RemoveAt(i)
                    act(f)
                ElseIf f.GetType.Name = "frmMessage" Then
                    f.DialogResult = CType(f.CancelButton, Button).DialogResult
                End If
                Exit For
            Next
        End Sub

        ''' <summary>Clicks the named button of a form, as a user does.</summary>
        Public Sub Click(ByVal f As Control, ByVal name As String)
            CType(Ctl(f, name), Button).PerformClick()
        End Sub

        ''' <summary>A window message (a key's WM_KEYDOWN or WM_CHAR) as the control's window gets it.</summary>
        Public Sub Send(ByVal c As Control, ByVal msg As Integer, ByVal wParam As Integer)
            GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {Message.Create(c.Handle, msg, New IntPtr(wParam), IntPtr.Zero)})
        End Sub

        ''' <summary>The named control of a form, however deep it sits.</summary>
        Public Function Ctl(ByVal f As Control, ByVal name As String) As Control
            Return f.Controls.Find(name, True)(0)
        End Function
    End Module
End Namespace
