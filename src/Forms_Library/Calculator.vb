Namespace Forms_Library
''' <summary>
''' A four-operation calculator. Each operator applies the pending one to the running result,
''' as a pocket calculator does (no precedence).
''' </summary>
Public Class Calculator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the display and the clear button are fields; the sixteen other keys are made in the
    ''' constructor's loop and are reached through the sender in Key_Click.
    ''' </summary>
    Friend WithEvents txtDisplay As New TextBox
    Friend WithEvents btnClear As New Button

    Private Accumulator As Double
    ''' <summary>
    ''' The operator waiting for its right operand. Empty means the next Calculate just takes the
    ''' displayed value, as at start and after "=".
    ''' </summary>
    Private PendingOp As String = ""
    ''' <summary>
    ''' True while the display shows a result or the start value, so the next digit or point
    ''' replaces it rather than being appended.
    ''' </summary>
    Private NewEntry As Boolean = True

    Public Sub New()
        Me.Text = "ماشين حساب"
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(215, 255)

        txtDisplay.Name = "txtDisplay"
        txtDisplay.ReadOnly = True
        txtDisplay.TextAlign = HorizontalAlignment.Right
        txtDisplay.Text = "0"
        txtDisplay.SetBounds(10, 10, 195, 24)
        Me.Controls.Add(txtDisplay)

        Dim Keys() As String = {"7", "8", "9", "/", "4", "5", "6", "*", "1", "2", "3", "-", "0", ".", "=", "+"}
        For i As Integer = 0 To Keys.Length - 1
            Dim btn As New Button
            btn.Text = Keys(i)
            ' Four keys to a row: key i sits at column i Mod 4 and row i \ 4. So "=" (i = 14)
            ' lands at column 2, row 3, at x 110, y 165, and the clear button takes the row below.
            btn.SetBounds(10 + (i Mod 4) * 50, 45 + (i \ 4) * 40, 45, 35)
            AddHandler btn.Click, AddressOf Key_Click
            Me.Controls.Add(btn)
        Next
        btnClear.Name = "btnClear"
        btnClear.Text = "C"
        btnClear.SetBounds(10, 205, 195, 35)
        Me.Controls.Add(btnClear)
    End Sub

    Private Sub Key_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Key As String = CType(sender, Button).Text
        If Char.IsDigit(Key(0)) Or Key = "." Then
            If NewEntry Then txtDisplay.Text = "" : NewEntry = False
            ' A second point in one entry is ignored. A point typed first gives ".", which Val
            ' reads as 0.
            If Key = "." AndAlso txtDisplay.Text.Contains(".") Then Exit Sub
            txtDisplay.Text &= Key
        Else
            ' Two operators in a row only replace the pending one, since no number was typed
            ' between them. For 2 + 3 * 4 =, "+" makes the accumulator 2, "*" makes it 5, and "="
            ' makes it 20 and clears the pending operator.
            If Not NewEntry Then Calculate()
            PendingOp = If(Key = "=", "", Key)
            NewEntry = True
        End If
    End Sub

    Private Sub Calculate()
        ' Val always reads a point as the decimal sign, and the result is written back with the
        ' invariant culture. Dividing by zero gives Infinity or NaN, as Double does, rather than
        ' an exception.
        Dim Value As Double = Val(txtDisplay.Text)
        Select Case PendingOp
            Case "+" : Accumulator += Value
            Case "-" : Accumulator -= Value
            Case "*" : Accumulator *= Value
            Case "/" : Accumulator /= Value
            Case Else : Accumulator = Value
        End Select
        txtDisplay.Text = Accumulator.ToString(Globalization.CultureInfo.InvariantCulture)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Accumulator = 0
        PendingOp = ""
        NewEntry = True
        txtDisplay.Text = "0"
    End Sub
End Class
End Namespace
