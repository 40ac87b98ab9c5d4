' Supports the voucher form's copy, grid code search and context help. btnCopy_Click puts the form
' into new-voucher state (S_Sanad -1) and stores the proposed number in txtSanad.Tag. When the
' user leaves txtSanad with a different number that ExistPayment accepts, that voucher is loaded
' through CopySanad. S_Sanad and edtSanadEf, set along this path, later decide which help topic
' btnHelp_Click opens.
Imports System.Data.SqlClient
Namespace الماس
Partial Public Class accSanad
    Inherits clsForm

    Private Enum FormStatus
        Show = 0
        [New] = 1
        Edit = 2
    End Enum

#Region " ---------------------------------------- Form Events ---------------------------------------- "

    ''' <summary>
    ''' Without add permission only a message is shown. Otherwise the next number from Max is kept
    ''' in Tag, so txtSanad_Leave can tell whether the user typed another one.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCopy.Click

        If sysAccess.U_ADD = False Then
            Class_Library.MessageBox.ShowMessage(0031070, Class_Library.MessageBox.MessageDlgType.Information)
            Exit Sub
        End If

        S_Sanad = -1
        inEdit = True

        lblTitle.Text = 0078688
        lblStatus.Text = 0077048
        lblStatus.Tag = 0002548

        txtSanad.Text = Max("SanadNum", "Sanad", 0078720, sysLogin.UserID, "", "")

        txtSanad.Tag = txtSanad.Text

        ' Keeps the first ten characters of sysInfo.today.
        txtDate.Text = sysInfo.today.Substring(0, 10)

        EnableForm(True)
        EnableBtn(FormStatus.[New])

        txtSanad.Enabled = True
        txtSanad.Focus()


    End Sub

    Private Sub txtSanad_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtSanad.Leave

        ' Runs only when the typed number differs from the one kept in Tag. An empty number or one
        ' without a bank payment leaves the form as it is.
        If txtSanad.Text <> txtSanad.Tag And S_Sanad >= -1 AndAlso ExistPayment(txtSanad.Text) Then

            ' Releases the current edit and the reservation on the Tag number before switching to
            ' the typed voucher.
            ExitFromEditSanad()
            ExitFromReserv(0078720, txtSanad.Tag)

            inEdit = False
            S_Sanad = CInt(txtSanad.Text)

            ' edtSanadEf is true only when the loaded number equals sysLogin.Y_FirstSanad.
            ' btnHelp_Click tests it before S_Sanad.
            If sysLogin.Y_FirstSanad = S_Sanad Then
                edtSanadEf = True
            Else
                edtSanadEf = False
            End If

            CopySanad(S_Sanad)
            EnableBtn(FormStatus.Show)

        ElseIf txtSanad.Text <> txtSanad.Tag And S_Sanad = -1 And grdSanad.ReadOnly = False Then
            ExitFromReserv(0078720, txtSanad.Tag)
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when a matching row has a true bankPayment. An empty number, a missing row
    ''' (dr(0) throws after a failed Read) or any other error gives False.
    ''' </summary>
    Public Function ExistPayment(ByVal no As String) As Boolean

        Dim dr As SqlDataReader
        If no = "" Then
            Return False
        End If

        Dim cmd As New SqlCommand("select bankPayment from Sanad where SanadNum = @SanadNum", DBYear)
        cmd.Parameters.AddWithValue("@SanadNum", no)
        Try

            dr = cmd.ExecuteReader
            dr.Read()

            If dr(0) Then
                Return True
            End If

        Catch ex As Exception
        Finally
            ' Runs on every path, including the early Return True.
            If dr IsNot Nothing Then dr.Close()
        End Try
        Return False

    End Function

    ''' <summary>
    ''' Setting lblTitle in btnCopy_Click also renames the window.
    ''' </summary>
    Private Sub lblTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.TextChanged
        Me.Text = lblTitle.Text
    End Sub

    Public Overrides Sub btnHelp_Click()

        ' In recycle-bin mode no help is shown.
        If _IsRecycleBin Then Return

        ' edtSanadEf and S_Sanad -1 share one topic, and -2 to -5 each have their own. Any other
        ' value, such as a loaded voucher number, opens nothing.
        If edtSanadEf Then
            Help.ShowHelp(Me, HelpURL, CStr(0084158))

        ElseIf S_Sanad = -1 Then
            Help.ShowHelp(Me, HelpURL, CStr(0084158))

        ElseIf S_Sanad = -2 Then
            Help.ShowHelp(Me, HelpURL, CStr(0084224))

        ElseIf S_Sanad = -3 Then
            Help.ShowHelp(Me, HelpURL, CStr(0084314))

        ElseIf S_Sanad = -4 Then
            Help.ShowHelp(Me, HelpURL, CStr(0084400))

        ElseIf S_Sanad = -5 Then
            Help.ShowHelp(Me, HelpURL, CStr(0084486))

        End If
    End Sub

    ''' <summary>
    ''' Searches from the row after the current one, then wraps to the top, so repeated searches
    ''' cycle through matches. With five rows, the current row 3 and matches at 1 and 4, the search
    ''' finds 4; from 4 it wraps and finds 1.
    ''' </summary>
    Private Sub SearchCode()
        Dim frm As New dlgAccGetCode

        If frm.ShowDialog() = DialogResult.OK Then
            Dim Row_Num As Integer = -1
            Dim i As Integer

            For i = grdSanad.CurrentRowIndex + 1 To dtSanad.Rows.Count - 1
                If dtSanad.Rows(i)(0075344) = frm.txtCode.Text Then
                    Row_Num = i
                    Exit For
                End If
            Next

            If Row_Num = -1 Then

                For i = 0 To grdSanad.CurrentRowIndex
                    If dtSanad.Rows(i)(0075344) = frm.txtCode.Text Then
                        Row_Num = i
                        Exit For
                    End If
                Next

            End If

            ' Moves the position and selection only on a match.
            If Row_Num <> -1 Then
                grdSanad.UnSelect(grdSanad.CurrentRowIndex)
                cm.Position = Row_Num
                grdSanad.Select(Row_Num)
            End If
        End If
        ' Disposed whether or not the dialog returned OK.
        frm.Dispose()

    End Sub

#End Region


    Private Sub lblTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.Click

    End Sub
End Class
End Namespace
