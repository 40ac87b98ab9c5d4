' Saves a control's text and two checkbox states to a text file, one value per line, and restores
' them. LoadSettings and SaveSettings open the file into the shared FileNo field, and LoadControls
' or SaveControls then read or write through it, so those two need the file already open. The
' control's members are reached by late binding.
Imports System.IO

Namespace الماس
Public Class clsEnvironmentSettings


    ''' <summary>
    ''' -1 means no file is open, the same value FOpen returns on failure.
    ''' </summary>
    Dim FileNo As Integer = -1


    Public Function LoadSettings(ByVal Cntl As Control, ByVal File As String) As Boolean
        'Open file
        FileNo = FOpen(File, OpenMode.Input)

        If FileNo = -1 Then Return False

        LoadControls(Cntl)

        FClose(FileNo)

        Return True
    End Function

    Public Function SaveSettings(ByVal Cntl As Control, ByVal File As String) As Boolean
        'Open file
        FileNo = FOpen(File, OpenMode.Output)

        If FileNo = -1 Then Return False

        SaveControls(Cntl)

        FClose(FileNo)

        Return True
    End Function

    Private Function FOpen(ByVal File As String, Optional ByVal Mode As OpenMode = OpenMode.Input) As Integer
        'Returns free file handle. If successful,
        '   free file is opened with specified mode

        Dim GP As Integer

        GP = FreeFile()
        Try
            ' On failure the handle is closed and -1 is returned instead of throwing.
            FileOpen(GP, File, Mode)
        Catch ex As Exception
            Try
                FileClose(GP)
            Catch x As Exception
            End Try
            GP = -1
        End Try

        Return GP
    End Function

    Public Function FClose(ByVal FILE As Integer) As Integer
        'Returns 0 if file is closed
        'Returns -1 if error occured

        Try
            FileClose(FILE)
        Catch ex As Exception
            Return -1
        End Try

        Return 0

    End Function

    'Load all controls, except IMG control.
    Public Sub LoadControls(ByVal c As Object)
        Try
            c.Text = LInput(FileNo)
            ' The second stored line is compared with chkDefault.Enabled, so chkSelect is enabled
            ' only when they match.
            c.chkSelect.Enabled = (c.chkDefault.Enabled = LInput(FileNo))
            c.chkOption.Enabled = Not c.chkSelect.Enabled
            c.chkOption.Checked = LInput(FileNo)
        Catch ex As Exception
            ' The file is closed here because the exception skips the caller's FClose, and only
            ' the message is kept.
            FClose(FileNo)
            Throw New Exception(ex.Message)
        End Try
    End Sub

    Public Sub SaveControls(ByVal c As Object)
        'Write parameters to file
        PrintLine(FileNo, c.Text)
        PrintLine(FileNo, c.chkSelect.Enabled)
        PrintLine(FileNo, c.chkOption.Checked)

    End Sub

    Private Function LInput(ByVal FILE As Integer, Optional ByVal STR As String = "Error - Cannot read another line from file ") As String
        'Handles error and read next line of file

        Try
            ' Any read failure, such as reading past the last line, becomes an exception carrying
            ' STR.
            Return LineInput(FILE)
        Catch ex As Exception
            Throw New Exception(STR)
        End Try

    End Function

End Class
End Namespace
