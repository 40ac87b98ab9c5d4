' Handles editing and deleting a receipt or payment record on this form, and checks whether any
' row in dtNghdBnk uses a foreign currency. Edit asks a stored command whether the record may be
' changed and, if so, switches the form into edit mode. Delete removes the payment and its
' matching NoPaperPays rows in one transaction on DBYear, reports certain check rows, then resets
' the form through NewSanad.
Namespace الماس
Partial Public Class cbnDP
    Inherits clsForm


    Public WithEvents txtNo As Component_Library.MaskTextBox


    ''' <summary>
    ''' Guards run in order: closed year, button state, edit permission, closed year again, then
    ''' AccessToEditLastSanads on the document date. Any failing guard exits before the database is
    ''' touched.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If IsClosedYear() Then Exit Sub
        If btnEdit.Enabled = False Or btnEdit.Visible = False Then Exit Sub

        If sysAccess.U_Edit = False Then
            Class_Library.MessageBox.ShowMessage(clsMessages.Permission_DenErr, Class_Library.MessageBox.MessageDlgType.Warning)
            Exit Sub
        End If

        If IsClosedYear() Then Exit Sub

        If AccessToEditLastSanads(txtDate.Text) = False Then Exit Sub

        cmdSetEditPayment.Parameters("@PK").Value = P_No
        cmdSetEditPayment.Parameters("@kind").Value = kind
        cmdSetEditPayment.Parameters("@UserID").Value = sysLogin.UserID
        cmdSetEditPayment.ExecuteNonQuery()

        ' The command's outcome is read back from parameter 0. A value of 1 allows editing, 2
        ' means a check balance blocks it, and 0 means the record no longer exists. Any other
        ' value does nothing.
        Select Case cmdSetEditPayment.Parameters(0).Value
            Case 1
                inEdit = True
                EnableForm(inEdit)
                EnableBtn(FormStatus.Edit)
                Select Case mformName
                    Case frmName.Daryaft : lblTitle.Text = "ويرايش دريافت " & txtNo.Text
                    Case frmName.Pardakht : lblTitle.Text = "ويرايش پرداخت " & txtNo.Text
                End Select
                ' In edit mode the center fields are replaced with the logged-in user's center
                ' name and code.
                txtMarkaz.Text = sysLogin.MarkzName
                txtMarkaz.Tag = sysLogin.MarkzCode
                txtNo.Focus()
            Case 2
                Class_Library.MessageBox.ShowMessage(clsMessages.Balance_Can_Not_Edit_CheckErr, Class_Library.MessageBox.MessageDlgType.Warning)
            Case 0
                Class_Library.MessageBox.ShowMessage(clsMessages.RecordDeletedErr, Class_Library.MessageBox.MessageDlgType.Warning)
        End Select

    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        If IsClosedYear() Then Exit Sub
        If btnDelete.Enabled = False Or btnDelete.Visible = False Then Exit Sub
        If sysAccess.U_Del = False Then
            Class_Library.MessageBox.ShowMessage(clsMessages.Permission_DenErr, Class_Library.MessageBox.MessageDlgType.Warning)
            Exit Sub
        End If

        If sysLogin.IsAdministrator = False Then If IsClosedYear() Then Exit Sub

        ' Deletion proceeds only when the confirmation dialog returns OK.
        If Class_Library.MessageBox.ShowMessage(clsMessages.Question_DelPayment(P_No), Class_Library.MessageBox.MessageDlgType.Question) = Windows.Forms.DialogResult.OK Then
            Dim cmdDelNgdBnkRow As New SqlClient.SqlCommand("", DBYear)
            Dim DelErrstr As String = ""
            ' The payment delete and every NoPaperPays delete share this transaction, so they
            ' commit together or roll back together on an SqlException.
            Dim trnsObj As SqlClient.SqlTransaction = DBYear.BeginTransaction
            Me.cmdDelPayment.Transaction = trnsObj
            cmdDelNgdBnkRow.Transaction = trnsObj
            Try
                cmdDelPayment.Parameters("@PK").Value = txtNo.Text
                cmdDelPayment.Parameters("@kind").Value = kind
                cmdDelPayment.Parameters("@UserID").Value = sysLogin.UserID

                cmdDelPayment.ExecuteNonQuery()
                Dim Rowrdr As DataRow

                For Each Rowrdr In dtNghdBnk.Rows
                    ' This applies only in payment mode. A row whose No is 0 or 3 is appended to
                    ' DelErrstr, so a row with No 3 adds ", 3, ".
                    Dim NghdOrBnkOpr As Boolean = mformName = frmName.Pardakht AndAlso Rowrdr("No").ToString <> ""
                    If NghdOrBnkOpr AndAlso (Rowrdr("No") = 0 Or Rowrdr("No") = 3) Then
                        DelErrstr &= ", " & Rowrdr("No").ToString & ", "
                    End If

                    ' For rows of kind PAY_NoPaper, the tracking row whose CodePeygiri equals the
                    ' row's No is deleted.
                    If Not Rowrdr("No").ToString = "" And Rowrdr("Kind").ToString = PAY_NoPaper Then

                        cmdDelNgdBnkRow.CommandText = "delete from NoPaperPays where CodePeygiri = @CodePeygiri"
                        cmdDelNgdBnkRow.Parameters.Clear()
                        cmdDelNgdBnkRow.Parameters.AddWithValue("@CodePeygiri", Rowrdr("No").ToString)
                        cmdDelNgdBnkRow.ExecuteNonQuery()

                    End If

                Next
                trnsObj.Commit()
                ' The last two characters are trimmed before showing the text, so ", 3, " becomes
                ' ", 3".
                If DelErrstr <> "" Then
                    Class_Library.MessageBox.ShowMessage(clsMessages.CheckOperation & DelErrstr.Substring(0, DelErrstr.Length - 2) & " قابل بازگشت نمی باشد. ", Class_Library.MessageBox.MessageDlgType.Warning)
                End If
                NewSanad()

            Catch exp As SqlClient.SqlException
                ' SQL Server number 547 is a constraint conflict and is shown as the
                ' record-deleted message. Number 50000 is the default for RAISERROR messages,
                ' which are shown as they are. Other errors show the number followed by the
                ' message. The rollback runs after the message is shown.
                Select Case exp.Number
                    Case 547 : Class_Library.MessageBox.ShowMessage(clsMessages.RecordDeletedErr, Class_Library.MessageBox.MessageDlgType.Warning)
                    Case 50000 : Class_Library.MessageBox.ShowMessage(exp.Message, Class_Library.MessageBox.MessageDlgType.Warning)
                    Case Else : Class_Library.MessageBox.ShowMessage(exp.Number & exp.Message, Class_Library.MessageBox.MessageDlgType.Warning)
                End Select
                trnsObj.Rollback()
            Finally
                trnsObj.Dispose()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Returns True at the first row whose Arzmoabela is not null, not empty and not the rial text.
    ''' An empty table returns False.
    ''' </summary>
    Private Function IsArz() As Boolean
        Dim Rowrdr As DataRow
        For Each Rowrdr In dtNghdBnk.Rows
            If Rowrdr("Arzmoabela") IsNot DBNull.Value AndAlso Rowrdr("Arzmoabela") <> "" AndAlso Rowrdr("Arzmoabela") <> "ریال" Then Return True
        Next
        Return False
    End Function

End Class
End Namespace
