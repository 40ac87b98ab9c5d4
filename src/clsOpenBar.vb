' Opens the stock in/out screens and reports, and routes the main window's toolbar actions to the
' active child form. The in/out screen is a single cached child of frmMain that MdiChild_Closing
' disposes and clears on close, while the reports are modal dialogs built per call. The toolbar
' helpers cast sysMain's active child to clsForm and call its button methods or read its button
' flags.
Imports System.ComponentModel
Imports Fentedor_Bar
Namespace الماس
Module clsOpenBar
    Public WithEvents frmInputOutput As Fentedor_Bar.barInputOutput
    ''' <summary>
    ''' Only "bar.barInputOutput" is cached; the other keys build a dialog, wait on ShowDialog and
    ''' dispose it.
    ''' </summary>
    Sub OpenForms(ByVal NameOfForm As String)
        Select Case NameOfForm
            Case "bar.barInputOutput" ' ورود و خروج جنسي 
                If frmInputOutput Is Nothing Then
                    frmInputOutput = New barInputOutput(barInputOutput.Type.Normal)
                    frmInputOutput.MdiParent = frmMain
                    frmInputOutput.Show()
                Else
                    frmInputOutput.Activate()
                End If
            Case "Fentedor_Bar.barRptSafi" '  گزارش ايست و باز
                Dim frmSafi As New Fentedor_Bar.barRptSafi
                frmSafi.ShowDialog()
                frmSafi.Dispose()
            Case "barReport" ' گزارش صورتحساب ورود كالا
                ' barRptIO serves two reports, chosen by the frmName value given to its
                ' constructor.
                Dim frmRobjCal As New Fentedor_Bar.barRptIO(Fentedor_Bar.barRptIO.frmName.BarRobjCal)
                frmRobjCal.ShowDialog()
                frmRobjCal.Dispose()
            Case "StatusBar" ' گزارش وضعيت تعداد و ارزش كالاهاي ورود و خروج سالانه
                Dim frmStatus As New Fentedor_Bar.barRptIO(Fentedor_Bar.barRptIO.frmName.BarStatus)
                frmStatus.ShowDialog()
                frmStatus.Dispose()
            Case Else
                Class_Library.MessageBox.ShowMessage("FormIsNotDefine", Class_Library.MessageBox.MessageDlgType.Stop_Renamed)
        End Select
    End Sub
    'عمليات بستن شاسي
    Public Sub MdiChild_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles frmInputOutput.Closing
        ' As in the accounting module, a cancelled close keeps the field; otherwise the form is
        ' disposed and the next request builds a new one.
        If e.Cancel = True Then Exit Sub
        If sender Is frmInputOutput Then frmInputOutput.Dispose() : frmInputOutput = Nothing : Exit Sub
    End Sub

    Public Sub SetFontBar(ByVal value As System.Drawing.Font)
        Try
            ' Copies My.Settings.xFont into the Fentedor_Bar module's SetFont; any exception is
            ' swallowed.
            Fentedor_Bar.GeneralModule.SetFont = My.Settings.xFont
        Catch ex As Exception
        End Try
    End Sub
    Public Sub BarRefresh_Click()
        Try
            ' The active child is converted to clsForm; when there is no active child or it is not
            ' a clsForm, the exception is caught and the click does nothing.
            Dim fr As Fentedor_Bar.clsForm = My.Forms.sysMain.ActiveMdiChild
            fr.btnRefresh_Click()
        Catch ex As Exception
        End Try
    End Sub
    Public Sub BarPrint_Click()
        Try
            Dim fr As clsForm = My.Forms.sysMain.ActiveMdiChild
            fr.btnPrint_Click()
        Catch ex As Exception
        End Try
    End Sub
    Public Sub BarHelp_Click()
        Try
            Dim fr As clsForm = My.Forms.sysMain.ActiveMdiChild
            fr.btnHelp_Click()
        Catch ex As Exception
        End Try
    End Sub
    Public Sub BarMdiChildActivate_Click()
        ' Copies the active child's button flags onto sysMain's print and refresh buttons so the
        ' toolbar matches the screen in front.
        Dim fr As clsForm = My.Forms.sysMain.ActiveMdiChild
        My.Forms.sysMain.btnPrint.Enabled = fr.btnPrintEnabled
        My.Forms.sysMain.btnPrint.Visible = fr.btnPrintVisible
        My.Forms.sysMain.btnPrint2.Enabled = fr.btnPrintEnabled
        My.Forms.sysMain.btnPrint2.Visible = fr.btnPrint2Visible
        My.Forms.sysMain.btnRefresh.Enabled = fr.btnRefreshEnabled

    End Sub

End Module
End Namespace
