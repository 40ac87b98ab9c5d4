' Dialog that asks for a new number, checks it differs from the one it was opened with, and
' confirms in the database that a row with that number exists and is not locked. btnOK_Click runs
' CheckInformation and then CheckSanad, and closes with OK only when both pass. Either check
' failing shows an error, refocuses the text box and leaves the dialog open. _sanad is set once in
' the constructor.
Namespace الماس
Public Class dlgAccGetSanad
    Private WithEvents frmDefineCode As مالی.accDefineCodes
    ''' <summary>
    ''' Number given to the constructor; CheckInformation rejects an entry equal to it.
    ''' </summary>
    Dim _sanad As Integer

    Public Sub New(ByVal sanad As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _sanad = sanad
    End Sub

    ''' <summary>
    ''' Returns True only for a non-empty entry that differs from _sanad; otherwise resets
    ''' DialogResult to None so the form stays open.
    ''' </summary>
    Private Function CheckInformation() As Boolean
        If txtSanad.Text = "" Then
            Class_Library.MessageBox.ShowMessage(clsMessages.EnterX("ﮐﺪ ﺳﻨﺪ"), Class_Library.MessageBox.MessageDlgType.Error)
            txtSanad.Focus()
        ElseIf CDbl(txtSanad.Text) = _sanad Then
            Class_Library.MessageBox.ShowMessage("ﺷﻤﺎﺭﻩ ﺟﺪﻳﺪ ﺑﺎﻳﺪ ﺑﺎ ﺷﻤﺎﺭﻩ ﻗﺒﻠﯽ ﺗﻔﺎﻭﺕ ﻛﻨﺪ", Class_Library.MessageBox.MessageDlgType.Error)
            txtSanad.Focus()
        Else
            Return True
        End If
        DialogResult = Windows.Forms.DialogResult.None
        Return False
    End Function

    ''' <summary>
    ''' Returns True only when a row matches the entered number and its first column, NumberLock, is
    ''' not True.
    ''' </summary>
    Private Function CheckSanad() As Boolean
        Dim cmdSanadCheck As New SqlClient.SqlCommand( _
               "select NumberLock from " & FromX(Doc.Sanad) & " where " & WhereX(Doc.Sanad, "Sanad") & " = @Sanad", _
                clsGeneralModule.DBYear)
        cmdSanadCheck.Parameters.AddWithValue("@Sanad", txtSanad.Text)
        Dim rdrSanad As SqlClient.SqlDataReader = Nothing
        Try
            rdrSanad = cmdSanadCheck.ExecuteReader
            If rdrSanad.Read = False Then
                Class_Library.MessageBox.ShowMessage("ﺳﻨﺪ ﺍﻳﻦ ﺷﻤﺎﺭﻩ ﻭﺟﻮﺩ ﻧﺪﺍﺭﺩ", Class_Library.MessageBox.MessageDlgType.Error)
                rdrSanad.Close()
                txtSanad.Focus()
                Return False
            ElseIf rdrSanad.Item(0) = True Then
                Class_Library.MessageBox.ShowMessage("ﺳﻨﺪ ﺍﻳﻦ ﺷﻤﺎﺭﻩ ﻗﻔﻞ ﺷﺪﻩ ﺍﺳﺖ", Class_Library.MessageBox.MessageDlgType.Error)
                rdrSanad.Close()
                txtSanad.Focus()
                Return False
            Else
                txtSanad.Tag = rdrSanad.Item(2)
                rdrSanad.Close()
                Return True
            End If
        Catch objException As SqlClient.SqlException
            ' 50000 is the SQL Server number for user-raised errors, so their message is shown as
            ' it stands; any other SQL error is shown with its number.
            If objException.Number = 50000 Then
                Class_Library.MessageBox.ShowMessage(objException.Message, Class_Library.MessageBox.MessageDlgType.Error)
            Else
                MsgBox(CStr(objException.Number) & " - " & objException.Message)
            End If
            If rdrSanad IsNot Nothing Then rdrSanad.Close()
            Return False
        Finally
            ' Finally also runs after each Return, so the reader and command are released on every
            ' path.
            If rdrSanad IsNot Nothing Then rdrSanad.Close()
            cmdSanadCheck.Dispose()
        End Try
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' CheckInformation runs first, so an empty or unchanged entry never reaches the database.
        If CheckInformation() = False Then Exit Sub
        If CheckSanad() = False Then Exit Sub


        ' Reached only when both checks have returned True.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()

    End Sub

End Class
End Namespace
