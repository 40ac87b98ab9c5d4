Imports System.Data.SqlClient

Namespace الماس
''' <summary>
''' The report viewer. CommandString, when not empty, is run on the year database after a print.
''' </summary>
Public Class sysViewReport

    ''' <summary>
    ''' Read only by btnPrint_Click; empty skips the database step.
    ''' </summary>
    Public CmdString As String

    Public Sub New(Optional ByVal CommandString As String = "")
        CmdString = CommandString
        InitializeComponent()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The command runs only if PrintReport returns normally; any exception from print or command
    ''' is caught and dropped without a message.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            CrView.PrintReport()
            If CmdString <> "" Then
                ' DBYear is used as it stands, so it must already be open for ExecuteNonQuery to
                ' run.
                Dim SqlCmd As New SqlCommand(CmdString, DBYear)
                SqlCmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmViewReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Comparison binds tighter than And, so this is e.Control And (KeyCode = P): Ctrl+P prints
        ' through the button's handler, which reads neither argument.
        If e.Control And e.KeyCode = Keys.P Then
            btnPrint_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F4 Then
            Me.Close()
        End If
    End Sub

    Private Sub frmViewReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CrView.ShowExportButton = True
        If CrView.ShowExportButton Then
            btnPrint.Left = 234
        End If
        CrView.Zoom(120)
    End Sub

    ''' <summary>
    ''' Runs on every repaint; once translated, Replace finds nothing, so repeats leave the text
    ''' unchanged.
    ''' </summary>
    Private Sub CrView_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles CrView.Paint
        ' The viewer's fourth child is its status bar; a viewer without one has nothing to translate.
        If CrView.Controls.Count < 4 OrElse Not TypeOf CrView.Controls(3) Is StatusBar Then Exit Sub
        Dim statusBar As StatusBar = CType(CrView.Controls(3), StatusBar)
        ' Panels 0 to 2 must exist; a status bar with fewer panels throws here.
        statusBar.Panels(0).Text = statusBar.Panels(0).Text.Replace("Close", "بستن")
        statusBar.Panels(1).Text = statusBar.Panels(1).Text.Replace("Print", "چاپ")
        statusBar.Panels(2).Text = statusBar.Panels(2).Text.Replace("Export", "خروجي")
    End Sub

End Class
End Namespace
