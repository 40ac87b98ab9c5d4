' A dialog for choosing an account code, either typed in or picked from a popup list, that shows
' the code's title next to it. When the code box loses focus, the typed code is passed through
' SetCode and its title is read from Acc_DefineCodes. A pick from the popup fills the code and
' title directly, with no query. OK closes the dialog with DialogResult.OK only when a code is
' present.
Imports System.Data.SqlClient
Imports Class_Library.Functions

Namespace الماس
Public Class dlgAccGetCode

    Private WithEvents frmDefineCode As مالی.accDefineCodes
    Private WithEvents PopupMenu As dlgAccMenuAcc

    Private Function CheckInformation() As Boolean
        If txtCode.Text = "" Then
            Class_Library.MessageBox.ShowMessage(MSG_Empty_Code, Class_Library.MessageBox.MessageDlgType.Information)
            txtCode.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not CheckInformation() Then Exit Sub
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub txtCodeK_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.Leave
        If txtCode.Text = "" Then
            txtTitle.Text = ""
        Else
            ' SetCode rewrites the typed code before the query, so both the lookup and the value
            ' left after OK use the rewritten form.
            txtCode.Text = SetCode(txtCode.Text, 2)

            Dim cnnCompany As New SqlCommand("Select Title From Acc_DefineCodes WHERE Code = @Code", DBYear)
            cnnCompany.Parameters.AddWithValue("@Code", txtCode.Text)
            Dim drdCompany As SqlDataReader
            drdCompany = cnnCompany.ExecuteReader
            Try
                txtTitle.Text = ""
                ' When no row matches, Read returns False and Item(0) throws; the empty Catch then
                ' leaves the title blank, because it was cleared first.
                drdCompany.Read()
                txtTitle.Text = drdCompany.Item(0)
            Catch ex As Exception

            End Try
            drdCompany.Close()
        End If
    End Sub

    Private Sub txtCodeK_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.DropDown
        PopupMenu = New dlgAccMenuAcc(dlgAccMenuAcc.BankName.Onvan, "", 8, txtCode)
    End Sub
    Private Sub PopupMenu_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMenu.Closed
        ' An empty returnCode means nothing was picked, so the typed code and title stay as they
        ' were.
        If PopupMenu.returnCode <> "" Then
            txtCode.Text = PopupMenu.returnCode
            txtTitle.Text = PopupMenu.returnTitle
        End If
        ' A new popup is built on each drop-down, so each one is disposed once its results have
        ' been read.
        PopupMenu.Dispose()
    End Sub

End Class
End Namespace
