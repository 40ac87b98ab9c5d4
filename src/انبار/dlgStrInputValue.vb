Namespace الماس.انبار
''' <summary>
''' An invoice's commission, shown by strFactor (CheckInformation): a fixed amount (rdbFix, txtFix)
''' or a percentage (txtDarsad). On OK the caller reads which was chosen and the value typed.
''' </summary>
Public Class dlgStrInputValue
    Inherits System.Windows.Forms.Form

    Public Enum [Type]
        CalcSanad
    End Enum

    ''' <summary>
    ''' Both radio buttons sit directly on the form, so checking one unchecks the other; both text
    ''' boxes stay editable either way, so the caller must read the box matching the checked button.
    ''' </summary>
    Friend WithEvents rdbFix As New RadioButton
    Friend WithEvents txtFix As New Component_Library.MaskTextBox
    Friend WithEvents rdbDarsad As New RadioButton
    Friend WithEvents txtDarsad As New TextBox
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnCancel As New Button

    Public Sub New(ByVal kind As [Type])
        Me.Text = "پورسانت"
        Me.RightToLeft = Windows.Forms.RightToLeft.Yes
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(320, 110)

        rdbFix.Text = "مبلغ ثابت"
        ' RightToLeft on the form does not mirror these bounds, so the radios sit at the right (x
        ' 200) and the boxes at the left.
        rdbFix.SetBounds(200, 10, 110, 22)
        txtFix.SetBounds(10, 10, 180, 20)
        rdbDarsad.Text = "درصد"
        rdbDarsad.SetBounds(200, 40, 110, 22)
        ' Percentage is the preselected choice when the dialog opens.
        rdbDarsad.Checked = True
        txtDarsad.SetBounds(10, 40, 180, 20)

        btnOK.Text = "تایید"
        btnOK.DialogResult = Windows.Forms.DialogResult.OK
        btnOK.SetBounds(220, 75, 90, 26)
        btnCancel.Text = "انصراف"
        btnCancel.DialogResult = Windows.Forms.DialogResult.Cancel
        btnCancel.SetBounds(10, 75, 90, 26)
        Me.Controls.AddRange(New Control() {rdbFix, txtFix, rdbDarsad, txtDarsad, btnOK, btnCancel})
        ' Enter clicks btnOK and Esc clicks btnCancel; their DialogResult values close the dialog
        ' and tell the caller OK or Cancel.
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
    End Sub

End Class
End Namespace
