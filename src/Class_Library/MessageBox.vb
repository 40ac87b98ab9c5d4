Imports System
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace Class_Library
''' <summary>
''' The program's message dialog: a modal, right-to-left Persian box whose buttons and icon
''' follow its MessageDlgType. Single-button kinds return OK; yes/no kinds return OK for "بله"
''' and Cancel for "خیر" (the callers compare with OK and Cancel); YesNoCancel returns Yes, No or
''' Cancel.
''' </summary>
Public NotInheritable Class MessageBox

    ''' <summary>
    ''' Every spelling the screens use (VB ignores case, so Warning and WARNING are one). Callers
    ''' that pass a number use 0 for an error, 1 for a yes/no question and 2 for information.
    ''' </summary>
    Public Enum MessageDlgType
        ''' <summary>
        ''' Members without a value here number on from 3 in order (Critical is 4, YesNoCancel 5 and
        ''' so on), so a member inserted above the end renumbers every member after it for callers
        ''' that pass numbers.
        ''' </summary>
        [Error] = 0
        Question = 1
        Information = 2
        Warning = 3
        Critical
        YesNoCancel
        kError
        Info
        OK
        InformationOk
        eError
        PROMPT
        eInformation
        Err
        YesNo
        Alert
        Stop_Renamed
        OKonly
        ErrorDialog
        Exclamation
        OKCancel
        Question_YesNo
        Confirm_YesNo
        kQuestion
        Infomation
        Yes_No
        eYesNoWarning
        eYesNo
        ErrorMsg
        ErrorOKOnly
        Confirmation
        Success
    End Enum

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Shows text in a modal dialog over the active window and returns the button pressed.
    ''' </summary>
    Public Shared Function ShowMessage(ByVal text As String, Optional ByVal type As MessageDlgType = MessageDlgType.Information) As DialogResult
        ' Using disposes the dialog once ShowDialog returns; a form shown modally is hidden, not
        ' disposed, when it closes.
        Using dlg As New frmMessage(text, type)
            Dim owner As Form = Form.ActiveForm
            ' With no active window the dialog is shown without an owner; otherwise it is owned by
            ' that window and CenterParent centres it over it.
            If owner Is Nothing OrElse owner Is dlg Then Return dlg.ShowDialog()
            Return dlg.ShowDialog(owner)
        End Using
    End Function

End Class

''' <summary>
''' The dialog MessageBox.ShowMessage shows, laid out right to left: icon on the right, the text
''' beside it, the buttons centred below.
''' </summary>
Friend Class frmMessage
    Inherits Form

    Private Enum Look
        Information
        Warning
        [Error]
        Question
    End Enum

    Public Sub New(ByVal text As String, ByVal type As MessageBox.MessageDlgType)
        If text Is Nothing Then text = ""
        ' The look picks the caption, the icon and, for most types, whether the buttons are yes/no
        ' or a single OK.
        Dim look As Look = LookOf(type)

        Me.Font = New Font("Tahoma", 9.0!)
        Me.RightToLeft = RightToLeft.Yes
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.ShowIcon = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Text = CaptionOf(look)

        Dim pic As New PictureBox
        pic.Size = New Size(32, 32)
        pic.SizeMode = PictureBoxSizeMode.StretchImage
        ' The system icon is drawn into a bitmap and stretched to the 32 by 32 box that the layout
        ' below assumes.
        pic.Image = IconOf(look).ToBitmap

        Dim lbl As New Label
        lbl.Name = "lblText"
        lbl.AutoSize = False
        lbl.RightToLeft = RightToLeft.Yes
        lbl.TextAlign = ContentAlignment.TopRight
        lbl.Text = text

        Controls.Add(pic)
        Controls.Add(lbl)

        Dim buttons As New List(Of Button)
        ' YesNoCancel and OKCancel are tested before the look, because LookOf maps both to
        ' Question, which would otherwise give them the two yes/no buttons.
        Select Case type
            Case MessageBox.MessageDlgType.YesNoCancel
                buttons.Add(NewButton("بله", DialogResult.Yes))
                buttons.Add(NewButton("خیر", DialogResult.No))
                buttons.Add(NewButton("انصراف", DialogResult.Cancel))
            Case MessageBox.MessageDlgType.OKCancel
                buttons.Add(NewButton("تایید", DialogResult.OK))
                buttons.Add(NewButton("انصراف", DialogResult.Cancel))
            Case Else
                ' eYesNoWarning has the Warning look, so it is named here to get yes/no buttons
                ' under a warning icon.
                If look = Look.Question OrElse type = MessageBox.MessageDlgType.eYesNoWarning Then
                    buttons.Add(NewButton("بله", DialogResult.OK))
                    buttons.Add(NewButton("خیر", DialogResult.Cancel))
                Else
                    buttons.Add(NewButton("تایید", DialogResult.OK))
                End If
        End Select
        ' Enter presses the first button and Escape or the close box gives the last; a single OK
        ' button is both, so Escape then returns OK, and for yes/no Escape returns Cancel like
        ' "خیر".
        AcceptButton = buttons(0)
        CancelButton = buttons(buttons.Count - 1)
        Controls.AddRange(buttons.ToArray)

        ' Right-to-left layout done by hand, so it looks the same on every runtime.
        Dim textSize As Size = TextRenderer.MeasureText(text, Me.Font, New Size(440, 0), _
                                                        TextFormatFlags.WordBreak Or TextFormatFlags.RightToLeft)
        ' A little slack is added to the measured width before the label is sized to it.
        textSize.Width += 4
        lbl.Size = textSize
        ' Buttons are 76 wide with 8 between them and no gap after the last: three give 244, one
        ' gives 76.
        Dim buttonsWidth As Integer = buttons.Count * 84 - 8
        ' The body is the text plus the 32 icon and a 12 gap, or the button row if that is wider;
        ' text 200 wide gives 244.
        Dim inner As Integer = Math.Max(textSize.Width + 32 + 12, buttonsWidth)
        Dim bodyHeight As Integer = Math.Max(32, textSize.Height)
        ' A margin of 16 on each side; vertically 16 on top, the body, a 20 gap, the 26-high
        ' buttons and 14 below. Inner 244 gives a width of 276.
        ClientSize = New Size(inner + 32, bodyHeight + 20 + 16 + 26 + 14)
        pic.Location = New Point(ClientSize.Width - 16 - 32, 16)
        ' The label sits 12 left of the icon; text lower than the icon is centred on it, so a
        ' 14-high line starts at 16 + 9 = 25.
        lbl.Location = New Point(pic.Left - 12 - textSize.Width, 16 + Math.Max(0, (32 - textSize.Height) \ 2))
        ' x starts at the right edge of the centred button row, and each button is placed
        ' leftwards, so the first (بله or تایید) is rightmost; width 276 with three buttons puts
        ' them at 184, 100 and 16.
        Dim x As Integer = (ClientSize.Width + buttonsWidth) \ 2
        For Each btn As Button In buttons
            x -= 76
            btn.Location = New Point(x, 16 + bodyHeight + 20)
            x -= 8
        Next
    End Sub

    ''' <summary>
    ''' A button with a DialogResult closes the modal dialog, and ShowDialog returns that result.
    ''' </summary>
    Private Function NewButton(ByVal caption As String, ByVal result As DialogResult) As Button
        Dim btn As New Button
        btn.Text = caption
        btn.DialogResult = result
        btn.Size = New Size(76, 26)
        Return btn
    End Function

    ''' <summary>
    ''' Any type not listed here, Information, Info, OK, PROMPT and Success among them, gets the
    ''' Information look.
    ''' </summary>
    Private Shared Function LookOf(ByVal type As MessageBox.MessageDlgType) As Look
        Select Case type
            Case MessageBox.MessageDlgType.Error, MessageBox.MessageDlgType.kError, MessageBox.MessageDlgType.eError, _
                 MessageBox.MessageDlgType.Err, MessageBox.MessageDlgType.ErrorDialog, MessageBox.MessageDlgType.ErrorMsg, _
                 MessageBox.MessageDlgType.ErrorOKOnly, MessageBox.MessageDlgType.Critical, MessageBox.MessageDlgType.Stop_Renamed
                Return Look.Error
            Case MessageBox.MessageDlgType.Warning, MessageBox.MessageDlgType.Alert, MessageBox.MessageDlgType.Exclamation, _
                 MessageBox.MessageDlgType.eYesNoWarning
                Return Look.Warning
            Case MessageBox.MessageDlgType.Question, MessageBox.MessageDlgType.Question_YesNo, MessageBox.MessageDlgType.YesNo, _
                 MessageBox.MessageDlgType.Yes_No, MessageBox.MessageDlgType.eYesNo, MessageBox.MessageDlgType.Confirm_YesNo, _
                 MessageBox.MessageDlgType.kQuestion, MessageBox.MessageDlgType.Confirmation, MessageBox.MessageDlgType.YesNoCancel, _
                 MessageBox.MessageDlgType.OKCancel
                Return Look.Question
            Case Else
                Return Look.Information
        End Select
    End Function

    Private Shared Function CaptionOf(ByVal look As Look) As String
        Select Case look
            Case Look.Error : Return "خطا"
            Case Look.Warning : Return "هشدار"
            Case Look.Question : Return "تایید"
            Case Else : Return "پیام"
        End Select
    End Function

    Private Shared Function IconOf(ByVal look As Look) As Icon
        Select Case look
            Case Look.Error : Return SystemIcons.Error
            Case Look.Warning : Return SystemIcons.Warning
            Case Look.Question : Return SystemIcons.Question
            Case Else : Return SystemIcons.Information
        End Select
    End Function

End Class
End Namespace
