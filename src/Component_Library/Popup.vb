Namespace Component_Library

    ''' <summary>
    ''' A drop-down window that shows a list control (dlgAccMenuCheck, dlgStrMenuKala …) under the
    ''' control it belongs to. It closes on Close() or when another window is activated (a click
    ''' outside it), gives the focus back to its control and raises DropDownClosed.
    ''' A borderless owned form rather than a ToolStripDropDown: under Mono a ToolStripDropDown
    ''' keeps the keyboard after closing and does not pass typing on to the list's text boxes.
    ''' </summary>
    Public Class Popup
        Inherits Form
        Implements IMessageFilter

        Public Event DropDownClosed(ByVal sender As Object, ByVal e As EventArgs)

        Private ReadOnly _content As Control
        Private ReadOnly _owner As Control
        Private _resizable As Boolean
        Private _dragStart As Point
        Private _dragSize As Size
        Private _closing As Boolean
        Private Const FrameWidth As Integer = 3

        Public Sub New(ByVal content As Control, ByVal owner As Control)
            MyBase.New()
            _content = content
            _owner = owner
            FormBorderStyle = FormBorderStyle.None
            ControlBox = False
            Text = ""
            ShowInTaskbar = False
            StartPosition = FormStartPosition.Manual
            If owner IsNot Nothing Then RightToLeft = owner.RightToLeft
            ClientSize = content.Size
            content.Dock = DockStyle.Fill
            Controls.Add(content)
        End Sub

        ''' <summary>
        ''' Whether the list can be resized by dragging its frame.
        ''' </summary>
        Public Property Resizable() As Boolean
            Get
                Return _resizable
            End Get
            Set(ByVal value As Boolean)
                If value = _resizable Then Return
                _resizable = value
                Dim inner As Size = _content.Size
                Padding = If(value, New Padding(FrameWidth), Padding.Empty)
                ClientSize = inner + Padding.Size
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _resizable Then ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle, Border3DStyle.Raised)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If _resizable AndAlso e.Button = MouseButtons.Left Then
                _dragStart = System.Windows.Forms.Cursor.Position
                _dragSize = Size
                Capture = True
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not _resizable Then Return
            System.Windows.Forms.Cursor.Current = Cursors.SizeNWSE
            If Capture AndAlso e.Button = MouseButtons.Left Then
                Dim p As Point = System.Windows.Forms.Cursor.Position
                Size = New Size(Math.Max(100, _dragSize.Width + p.X - _dragStart.X), Math.Max(60, _dragSize.Height + p.Y - _dragStart.Y))
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Capture = False
        End Sub

        ''' <summary>
        ''' Shows the list under its control (right-aligned to it when the control reads right to
        ''' left, above it when there is no room below) and gives the list the focus.
        ''' </summary>
        Public Shadows Sub Show()
            Dim ownerForm As Form = Nothing
            If _owner IsNot Nothing Then
                ownerForm = _owner.FindForm()
                Dim p As Point = _owner.PointToScreen(New Point(If(_owner.RightToLeft = RightToLeft.Yes, _owner.Width - Width, 0), _owner.Height))
                Dim area As Rectangle = Screen.FromControl(_owner).WorkingArea
                If p.Y + Height > area.Bottom Then p.Y = _owner.PointToScreen(Point.Empty).Y - Height
                p.X = Math.Max(area.Left, Math.Min(p.X, area.Right - Width))
                p.Y = Math.Max(area.Top, p.Y)
                Location = p
            Else
                Location = System.Windows.Forms.Cursor.Position
            End If
            If ownerForm IsNot Nothing Then
                MyBase.Show(ownerForm)
            Else
                MyBase.Show()
            End If
            Activate()
            If Not _content.ContainsFocus Then SelectNextControl(Nothing, True, True, True, False)
            Application.AddMessageFilter(Me)
        End Sub

        ''' <summary>
        ''' A mouse press on another form closes the list (a window manager may not deactivate it).
        ''' </summary>
        Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Select Case m.Msg
                Case &H201, &H204, &H207, &HA1, &HA4, &HA7
                    Dim c As Control = Control.FromHandle(m.HWnd)
                    If c IsNot Nothing AndAlso Visible Then
                        Dim f As Form = TryCast(c, Form)
                        If f Is Nothing Then f = c.FindForm()
                        If f IsNot Nothing AndAlso f IsNot Me AndAlso Not _closing Then
                            _closing = True
                            BeginInvoke(New MethodInvoker(AddressOf CloseIfOpen))
                        End If
                    End If
            End Select
            Return False
        End Function

        Private Sub CloseIfOpen()
            If Not IsDisposed AndAlso Visible Then Close()
        End Sub

        Protected Overrides Sub OnDeactivate(ByVal e As EventArgs)
            MyBase.OnDeactivate(e)
            If Visible Then Close()
        End Sub

        ''' <summary>
        ''' The focus goes back to the control the list belongs to before DropDownClosed is raised.
        ''' </summary>
        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            Application.RemoveMessageFilter(Me)
            MyBase.OnFormClosed(e)
            If _owner IsNot Nothing AndAlso Not _owner.IsDisposed Then
                Dim f As Form = _owner.FindForm()
                If f IsNot Nothing Then
                    f.Activate()
                    f.BeginInvoke(New MethodInvoker(AddressOf f.Activate))
                End If
                Dim target As Control = _owner
                While TypeOf target Is ContainerControl AndAlso CType(target, ContainerControl).ActiveControl IsNot Nothing
                    target = CType(target, ContainerControl).ActiveControl
                End While
                If target.CanFocus Then target.Focus()
            End If
            RaiseEvent DropDownClosed(Me, EventArgs.Empty)
        End Sub

    End Class

End Namespace
