Namespace Component_Library

    ''' <summary>
    ''' A masked text box with a drop button. The button, F4 or Alt+Down raises DropDown; the
    ''' form's handler opens its list (dlgAccMenuCode, dlgAccMenuAcc …) under this control and,
    ''' when the list closes, puts the chosen code into Text.
    ''' </summary>
    Public Class PopupComboBox
        Inherits UserControl

        Public Enum styles
            Normal
            [Default]
            Flat
            Under
            OneButton
            Xp
            OfficeXP
            Office
            Silver
            Green
            Amber
            FlatOrange
            FlatBrown
        End Enum

        Public Event DropDown(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>
        ''' Handlers of this event get the same KeyEventArgs as the inner box. A handler that sets
        ''' Handled keeps F4 and Alt+Down from dropping the list, and it also marks the key handled
        ''' for the box itself.
        ''' </summary>
        Public Shadows Event KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

        Private WithEvents _box As MaskTextBox
        Private WithEvents _button As Button
        Private _style As styles = styles.Normal
        ''' <summary>
        ''' This flag is false until FlatComboStyle is first assigned. That first assignment only
        ''' records the button's colour; only later assignments recolour the button.
        ''' </summary>
        Private _styleSet As Boolean
        ''' <summary>
        ''' This is the button's back colour at the first style assignment. A later style for which
        ''' SchemeColors.Accent gives no colour puts this colour back.
        ''' </summary>
        Private _firstButtonBack As Color

        Public Sub New()
            MyBase.New()
            _box = New MaskTextBox()
            _box.BorderStyle = BorderStyle.FixedSingle
            _box.Dock = DockStyle.Fill
            _button = New Button()
            _button.Text = ChrW(&H25BC)
            _button.Font = New Font("Tahoma", 6.0F)
            _button.TabStop = False
            _button.Width = 18
            _button.Dock = DockStyle.Right
            Controls.Add(_box)
            ' Docked controls are laid out from the last added to the first. The button takes its
            ' right strip before the box fills what is left. If the order were reversed, the box
            ' would fill the whole control and the button would sit over it.
            Controls.Add(_button)
            ' Taking the box's preferred height makes the control one text line tall; the 120
            ' width is only a starting size.
            Size = New Size(120, _box.PreferredHeight)
        End Sub

        ''' <summary>
        ''' The text of the box.
        ''' </summary>
        Public Overrides Property Text() As String
            Get
                Return _box.Text
            End Get
            Set(ByVal value As String)
                _box.Text = value
            End Set
        End Property

        Public Property MaskType() As MaskTextBox.Type
            Get
                Return _box.MaskType
            End Get
            Set(ByVal value As MaskTextBox.Type)
                _box.MaskType = value
            End Set
        End Property

        Public Property MaxLength() As Integer
            Get
                Return _box.MaxLength
            End Get
            Set(ByVal value As Integer)
                ' A value of zero or less leaves the box's current MaxLength unchanged.
                If value > 0 Then _box.MaxLength = value
            End Set
        End Property

        Public Property MoveWithEnter() As Boolean
            Get
                Return _box.MoveWithEnter
            End Get
            Set(ByVal value As Boolean)
                _box.MoveWithEnter = value
            End Set
        End Property

        ''' <summary>
        ''' A read-only box can neither be typed in nor dropped.
        ''' </summary>
        Public Property [ReadOnly]() As Boolean
            Get
                Return _box.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                _box.ReadOnly = value
                ' Disabling the button stops clicks. The F4 and Alt+Down path checks _box.ReadOnly
                ' on its own, so both ways of dropping are closed.
                _button.Enabled = Not value
            End Set
        End Property

        ''' <summary>
        ''' The style given in the designer keeps the button's look; a style set later colours
        ''' the drop button.
        ''' </summary>
        Public Property FlatComboStyle() As styles
            Get
                Return _style
            End Get
            Set(ByVal value As styles)
                _style = value
                ' For example, a first assignment of Green changes nothing but the stored style. A
                ' second Green tints the accent colour into the button. A style with an empty
                ' accent restores the recorded colour.
                If Not _styleSet Then
                    _styleSet = True
                    _firstButtonBack = _button.BackColor
                    Return
                End If
                Dim c As Color = SchemeColors.Accent(value.ToString())
                If c.IsEmpty Then
                    _button.BackColor = _firstButtonBack
                Else
                    ' The button ignores BackColor while it draws with its visual-style
                    ' background, so this is turned off first.
                    _button.UseVisualStyleBackColor = False
                    _button.BackColor = SchemeColors.Tint(c, 0.4)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Focus goes to the text box.
        ''' </summary>
        Public Shadows Function Focus() As Boolean
            Return _box.Focus()
        End Function

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            ' Entering the user control, for example by Tab, passes the focus on to the box, which
            ' takes all the typing.
            If Not _box.Focused Then _box.Focus()
        End Sub

        Protected Overrides Sub OnRightToLeftChanged(ByVal e As EventArgs)
            MyBase.OnRightToLeftChanged(e)
            ' The button sits at the start of the text's reading edge: on the left for
            ' right-to-left, on the right otherwise.
            _button.Dock = If(RightToLeft = RightToLeft.Yes, DockStyle.Left, DockStyle.Right)
        End Sub

        Protected Overrides Sub OnParentRightToLeftChanged(ByVal e As EventArgs)
            MyBase.OnParentRightToLeftChanged(e)
            ' An inherited right-to-left change raises only this method, not OnRightToLeftChanged,
            ' so the button is moved again here.
            _button.Dock = If(RightToLeft = RightToLeft.Yes, DockStyle.Left, DockStyle.Right)
        End Sub

        ''' <summary>
        ''' Raises DropDown for the form's handler to open its list.
        ''' </summary>
        Protected Overridable Sub OnDropDown(ByVal e As EventArgs)
            RaiseEvent DropDown(Me, e)
        End Sub

        Private Sub _button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _button.Click
            ' The box is focused first so that it is this control's active control while the list
            ' is open.
            _box.Focus()
            OnDropDown(EventArgs.Empty)
        End Sub

        Private Sub _box_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _box.KeyDown
            RaiseEvent KeyDown(Me, e)
            ' Keys the form's handler has already handled are not looked at for dropping.
            If e.Handled Then Return
            If Not _box.ReadOnly AndAlso (e.KeyCode = Keys.F4 OrElse (e.Alt AndAlso e.KeyCode = Keys.Down)) Then
                ' Handled is set before DropDown is raised, so the box does not process F4 or
                ' Alt+Down as well.
                e.Handled = True
                OnDropDown(EventArgs.Empty)
            End If
        End Sub

        Private Sub _box_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _box.TextChanged
            ' Handlers on this control also see the box's own changes, including the reformatting
            ' MaskTextBox does on leaving.
            OnTextChanged(e)
        End Sub

    End Class

End Namespace
