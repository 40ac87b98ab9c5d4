Imports Class_Library.Functions

Namespace الماس.انبار
''' <summary>
''' An invoice's additions (True) or deductions (False), shown by strFactor (btnKAFactor_Click). The
''' caller puts the rows into tbl, whose columns carry the names it uses for them (ColKAName, C_Date,
''' C_TimeBegin, C_TimeFinish, C_Master, looked up as strFactor looks them up); the user edits
''' them in the grid, the amount of the current row in txtFix, and on OK the caller takes tbl back.
''' </summary>
Public Class dlgKAFactor
    Inherits System.Windows.Forms.Form

    Public tbl As New DataTable

    Friend WithEvents grdKA As New DataGridView
    Friend WithEvents lblFix As New Label
    Friend WithEvents txtFix As New Component_Library.MaskTextBox
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnCancel As New Button

    Public Sub New(ByVal Ezafat As Boolean)
        Me.Text = If(Ezafat, "اضافات فاکتور", "کسورات فاکتور")
        Me.RightToLeft = Windows.Forms.RightToLeft.Yes
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(520, 300)

        tbl.Columns.Add(ColKAName)
        tbl.Columns.Add(C_Date)
        tbl.Columns.Add(C_TimeBegin)
        tbl.Columns.Add(C_TimeFinish)
        tbl.Columns.Add(C_Master)
        grdKA.DataSource = tbl
        grdKA.SetBounds(10, 10, 500, 210)
        lblFix.Text = "مبلغ"
        lblFix.SetBounds(410, 232, 100, 20)
        txtFix.DataBindings.Add("Text", tbl, C_Master)
        txtFix.SetBounds(210, 230, 190, 20)

        btnOK.Text = "تایید"
        btnOK.DialogResult = Windows.Forms.DialogResult.OK
        btnOK.SetBounds(420, 265, 90, 26)
        btnCancel.Text = "انصراف"
        btnCancel.DialogResult = Windows.Forms.DialogResult.Cancel
        btnCancel.SetBounds(10, 265, 90, 26)
        Me.Controls.AddRange(New Control() {grdKA, lblFix, txtFix, btnOK, btnCancel})
        Me.CancelButton = btnCancel
    End Sub

End Class
End Namespace
