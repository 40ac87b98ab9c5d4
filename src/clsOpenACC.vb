' Opens the accounting screens of the main window from a string key. Non-modal screens are kept to
' one instance each: a module field caches the open form as a child of frmMain, and a second
' request for the same key only brings it forward. Other keys build a modal dialog, wait for it to
' close and dispose it. MdiChild_Closing handles the Closing event of every cached form, disposes
' it and clears its field, so the next OpenForms call for that key builds a new one.
Imports System.ComponentModel
Namespace الماس
Module clsOpenACC
    ''' <summary>
    ''' Each field holds the single open instance of one child screen, or Nothing when that screen
    ''' is closed; WithEvents lets MdiChild_Closing receive its Closing event.
    ''' </summary>
    Private WithEvents frmSharh As مالی.accParamtr
    Private WithEvents frmBank As مالی.accParamtr
    Private WithEvents frmGrpHsb As مالی.accParamtr
    Private WithEvents frmArz As مالی.accParamtr
    Private WithEvents frmMrkz As مالی.accParamtr
    Private WithEvents frmDefineCodes As مالی.accDefineCodes
    ''' <summary>
    ''' frmSanadsShow and frmRSanadsShow share the type accSanadsShow but are cached apart, the
    ''' second built with an extra True argument, so both can be open together.
    ''' </summary>
    Public WithEvents frmSanadsShow As accSanadsShow
    Public WithEvents frmRSanadsShow As accSanadsShow
    Private WithEvents frmCheck As accChecksShow
    ''' <summary>
    ''' An unknown key only shows the "FormIsNotDefine" message; the keys mix a "c7." prefix, plain
    ''' identifiers and one Persian caption, and each must match the menu's text exactly.
    ''' </summary>
    Sub OpenForms(ByVal NameOfForm As String)
        Select Case NameOfForm
            Case "c7.AccCheckDefine" 'تعريف چك
                ' Modal dialogs are never cached: each call makes a new instance, blocks on
                ' ShowDialog and disposes it once the dialog returns.
                Dim FrmChkDefine As New مالی.accCheckDefine
                FrmChkDefine.ShowDialog()
                FrmChkDefine.Dispose()
            Case "c7.accParamtr" 'مشخصات شرح سند
                ' For example, a first call with "c7.accParamtr" creates and shows the form, a
                ' second call only activates it, and after the user closes it the field is Nothing
                ' again, so a third call creates a new one.
                If frmSharh Is Nothing Then
                    ' The five accParamtr fields hold the same form type; the frmName value passed
                    ' here chooses what it shows, which is why each variant needs its own field to
                    ' stay single-instance.
                    frmSharh = New مالی.accParamtr(مالی.accParamtr.frmName.frmSharh)
                    frmSharh.MdiParent = frmMain
                    frmSharh.Show()
                Else
                    frmSharh.Activate()
                End If
            Case "c7.accParamtr.FrmBank" 'مشخصات حساب های بانکی سازمان
                If frmBank Is Nothing Then
                    frmBank = New مالی.accParamtr(مالی.accParamtr.frmName.frmBank)
                    frmBank.MdiParent = frmMain
                    frmBank.Show()
                Else
                    frmBank.Activate()
                End If
            Case "مشخصات گروه های حسابداری" 'مشخصات گروه های حسابداری
                If frmGrpHsb Is Nothing Then
                    frmGrpHsb = New مالی.accParamtr(مالی.accParamtr.frmName.frmGrpHsb)
                    frmGrpHsb.MdiParent = frmMain
                    frmGrpHsb.Show()
                Else
                    frmGrpHsb.Activate()
                End If
            Case "c7.accParamtr.FrmArz" 'مشخصات ارزها
                If frmArz Is Nothing Then
                    frmArz = New مالی.accParamtr(مالی.accParamtr.frmName.frmArz)
                    frmArz.MdiParent = frmMain
                    frmArz.Show()
                Else
                    frmArz.Activate()
                End If
            Case "c7.frmMrkz" 'مشخصات مراکز هزینه
                If frmMrkz Is Nothing Then
                    frmMrkz = New مالی.accParamtr(مالی.accParamtr.frmName.frmMrkz)
                    frmMrkz.MdiParent = frmMain
                    frmMrkz.Show()
                Else
                    frmMrkz.Activate()
                End If
            Case "SetInitialAmounts" 'تعريف كدهاي مالي
                If frmDefineCodes Is Nothing Then
                    frmDefineCodes = New مالی.accDefineCodes(مالی.accDefineCodes.frmName.frmInitialAmounts)
                    frmDefineCodes.MdiParent = frmMain
                    frmDefineCodes.Show()
                Else
                    frmDefineCodes.Activate()
                End If
            Case "TefKrd_TeshKnd" 'نمايش اسناد
                If frmSanadsShow Is Nothing Then
                    frmSanadsShow = New accSanadsShow(frmMain)
                    frmSanadsShow.MdiParent = frmMain
                    frmSanadsShow.Show()
                Else
                    frmSanadsShow.Activate()
                End If
            Case "RTefKrd_TeshKnd" 'نمايش اسناد ريز
                If frmRSanadsShow Is Nothing Then
                    frmRSanadsShow = New accSanadsShow(frmMain, True)
                    frmRSanadsShow.MdiParent = frmMain
                    frmRSanadsShow.Show()
                Else
                    frmRSanadsShow.Activate()
                End If
            Case "CollateChecks" 'ابطال چك
                If frmCheck Is Nothing Then
                    frmCheck = New accChecksShow
                    frmCheck.MdiParent = frmMain
                    frmCheck.Show()
                Else
                    frmCheck.Activate()
                End If
            Case "GetAccStatus" 'صورتهای مالی
                Dim FrmSodorat As New مالی.dlgAccStatus
                FrmSodorat.ShowDialog()
                FrmSodorat.Dispose()
            Case "SaveAccStatus" 'ثبت وضعيت مالي
                Dim FrmSabtSodorat As New مالی.dlgAccSabt
                FrmSabtSodorat.ShowDialog()
                FrmSabtSodorat.Dispose()
            Case "SortAccDocument" 'مرتب سازي اسناد مالی
                ' The sort dialog opens only when the Yes_No confirmation returns DialogResult.OK;
                ' any other answer leaves the documents untouched.
                If Class_Library.MessageBox.ShowMessage("AreyureForSortAccDocument", Class_Library.MessageBox.MessageDlgType.Yes_No) = DialogResult.OK Then
                    Dim FrmSort As New مالی.dlgAccSort
                    FrmSort.ShowDialog()
                    FrmSort.Dispose()
                End If
            Case "CloseAccount" 'بستن سال مالی
                ' When IsClosedYear() is true, the closing dialog is not shown at all.
                If IsClosedYear() Then Exit Sub
                Dim FrmClosing As New مالی.dlgAccCloseAcc
                FrmClosing.ShowDialog()
                FrmClosing.Dispose()
            Case "ComingAcc" 'آوردن
                Dim FrmMoveCoding As New مالی.dlgAccMoveCoding
                FrmMoveCoding.ShowDialog()
                FrmMoveCoding.Dispose()
            Case "FirstSanad"
                Dim FrmfirstSanad As New مالی.dlgAccFirstSanad
                FrmfirstSanad.ShowDialog()
                FrmfirstSanad.Dispose()
            Case Else
                Class_Library.MessageBox.ShowMessage("FormIsNotDefine", Class_Library.MessageBox.MessageDlgType.Stop_Renamed)
        End Select
    End Sub
    ''' <summary>
    ''' One handler serves all nine cached forms and tells them apart by comparing sender with each
    ''' field.
    ''' </summary>
    Public Sub MdiChild_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles frmSharh.Closing, _
        frmBank.Closing, frmGrpHsb.Closing, frmArz.Closing, frmMrkz.Closing, frmDefineCodes.Closing, _
        frmSanadsShow.Closing, frmCheck.Closing, frmRSanadsShow.Closing
        ' A close that was already cancelled leaves the form open, so its field must keep pointing
        ' at it.
        If e.Cancel = True Then Exit Sub
        ' Clearing the field both lets OpenForms create a fresh form later and, because the field
        ' is WithEvents, detaches this handler from the disposed form.
        If sender Is frmCheck Then frmCheck.Dispose() : frmCheck = Nothing : Exit Sub
        If sender Is frmArz Then frmArz.Dispose() : frmArz = Nothing : Exit Sub
        If sender Is frmSharh Then frmSharh.Dispose() : frmSharh = Nothing : Exit Sub
        If sender Is frmBank Then frmBank.Dispose() : frmBank = Nothing : Exit Sub
        If sender Is frmGrpHsb Then frmGrpHsb.Dispose() : frmGrpHsb = Nothing : Exit Sub
        If sender Is frmMrkz Then frmMrkz.Dispose() : frmMrkz = Nothing : Exit Sub
        If sender Is frmSanadsShow Then frmSanadsShow.Dispose() : frmSanadsShow = Nothing : Exit Sub
        If sender Is frmDefineCodes Then frmDefineCodes.Dispose() : frmDefineCodes = Nothing : Exit Sub
        If sender Is frmRSanadsShow Then frmRSanadsShow.Dispose() : frmRSanadsShow = Nothing : Exit Sub
    End Sub
End Module
End Namespace
