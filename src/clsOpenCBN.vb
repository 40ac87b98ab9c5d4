' Opens the application's child windows inside frmMain and keeps at most one instance of each. A
' key string passed to OpenForms chooses the window: if its module-level field is Nothing, a new
' form is built, parented to frmMain and shown; otherwise the existing one is brought to the
' front. When one of these windows closes, MdiChild_Closing disposes it and clears its field. The
' next OpenForms call with the same key then builds a new instance.
Namespace الماس
Module clsOpenCBN
    ''' <summary>
    ''' Each field holds the single live instance of one window, or Nothing when it is closed or was
    ''' never opened. WithEvents lets the Handles clause below attach to whatever instance is
    ''' currently assigned, and assigning Nothing detaches it. Six fields share the cbnDPShow type
    ''' and differ only by the frmName value passed at construction.
    ''' </summary>
    Public WithEvents frmRDP As cbnDPShow
    Public WithEvents frmRKhadamt As cbnDPShow
    Public WithEvents frmDShow As cbnDPShow
    Public WithEvents frmPShow As cbnDPShow
    Public WithEvents frmAShow As cbnDPShow
    Public WithEvents frmKhShow As cbnDPShow
    Public WithEvents frmCheckStatus As نقد_و_بانک.cbnCheckStatus
    Public WithEvents frmGhest As نقد_و_بانک.cbnGhest
    Public WithEvents frmGhestShow As نقد_و_بانک.cbnGhestShow
    ''' <summary>
    ''' These three fields share the sysMoveTo type and differ only by the FormName value given to
    ''' the constructor.
    ''' </summary>
    Public WithEvents frmMoveCheckD As سیستمی.sysMoveTo
    Public WithEvents frmMoveCheckP As سیستمی.sysMoveTo
    Public WithEvents frmMoveGhest As سیستمی.sysMoveTo

    ''' <summary>
    ''' For example, calling OpenForms("string_6178") twice creates frmDShow on the first call and
    ''' only activates it on the second. After that window closes, the field is Nothing again, so a
    ''' third call builds a fresh instance. The same pattern applies to every case.
    ''' </summary>
    Public Sub OpenForms(ByVal NameOfForm As String)
        Select Case NameOfForm
            Case "string_6178"
                If frmDShow Is Nothing Then
                    ' The constructor also receives frmMain. MdiParent is set before Show so the
                    ' window opens inside the main window rather than as a separate top-level
                    ' form.
                    frmDShow = New cbnDPShow(cbnDPShow.frmName.DaryaftShow, frmMain)
                    frmDShow.MdiParent = frmMain
                    frmDShow.Show()
                Else
                    frmDShow.Activate()
                End If

            Case "string_6198"
                If frmPShow Is Nothing Then
                    frmPShow = New cbnDPShow(cbnDPShow.frmName.PardakhtShow, frmMain)
                    frmPShow.MdiParent = frmMain
                    frmPShow.Show()
                Else
                    frmPShow.Activate()
                End If

            Case "string_6218"
                If frmAShow Is Nothing Then
                    frmAShow = New cbnDPShow(cbnDPShow.frmName.AshkhasShow, frmMain)
                    frmAShow.MdiParent = frmMain
                    frmAShow.Show()
                Else
                    frmAShow.Activate()
                End If

            Case "string_6238"
                If frmKhShow Is Nothing Then
                    frmKhShow = New cbnDPShow(cbnDPShow.frmName.KhadamatShow, frmMain)
                    frmKhShow.MdiParent = frmMain
                    frmKhShow.Show()
                Else
                    frmKhShow.Activate()
                End If

            Case "string_6260" 'Check Status Form
                ' This guard runs before the Nothing check. When IsClosedYear returns True, the
                ' sub exits without creating a window and also without activating one that is
                ' already open.
                If IsClosedYear() Then Exit Sub

                If frmCheckStatus Is Nothing Then
                    frmCheckStatus = New نقد_و_بانک.cbnCheckStatus
                    frmCheckStatus.MdiParent = frmMain
                    frmCheckStatus.Show()
                Else
                    frmCheckStatus.Activate()
                End If

            Case "string_6292" 'sysMoveTo Check Daryafti
                If frmMoveCheckD Is Nothing Then
                    frmMoveCheckD = New سیستمی.sysMoveTo(سیستمی.sysMoveTo.FormName.MoveCheckDaryafti)
                    frmMoveCheckD.MdiParent = frmMain
                    frmMoveCheckD.Show()
                Else
                    frmMoveCheckD.Activate()
                End If

            Case "string_6322" 'sysMoveTo Check Pardakhti
                If frmMoveCheckP Is Nothing Then
                    frmMoveCheckP = New سیستمی.sysMoveTo(سیستمی.sysMoveTo.FormName.MoveCheckPardakhti)
                    frmMoveCheckP.MdiParent = frmMain
                    frmMoveCheckP.Show()
                Else
                    frmMoveCheckP.Activate()
                End If

            Case "string_6352" 'sysMoveTo Ghest
                If frmMoveGhest Is Nothing Then
                    frmMoveGhest = New سیستمی.sysMoveTo(سیستمی.sysMoveTo.FormName.Ghest)
                    frmMoveGhest.MdiParent = frmMain
                    frmMoveGhest.Show()
                Else
                    frmMoveGhest.Activate()
                End If

            Case "string_6380"
                If frmRDP Is Nothing Then
                    frmRDP = New cbnDPShow(cbnDPShow.frmName.RecycleDP, frmMain)
                    frmRDP.MdiParent = frmMain
                    frmRDP.Show()
                Else
                    frmRDP.Activate()
                End If

            Case "string_6396"
                If frmRKhadamt Is Nothing Then
                    frmRKhadamt = New cbnDPShow(cbnDPShow.frmName.RecycleKh, frmMain)
                    frmRKhadamt.MdiParent = frmMain
                    frmRKhadamt.Show()
                Else
                    frmRKhadamt.Activate()
                End If

            Case "string_6424"
                If frmGhest Is Nothing Then
                    frmGhest = New نقد_و_بانک.cbnGhest
                    frmGhest.MdiParent = frmMain
                    frmGhest.Show()
                Else
                    frmGhest.Activate()
                End If

            Case "string_6444"
                If frmGhestShow Is Nothing Then
                    frmGhestShow = New نقد_و_بانک.cbnGhestShow
                    frmGhestShow.MdiParent = frmMain
                    frmGhestShow.Show()
                Else
                    frmGhestShow.Activate()
                End If

            ' An unrecognised key creates no form and only shows an information message.
            Case Else
                Class_Library.MessageBox.ShowMessage("string_5980", Class_Library.MessageBox.MessageDlgType.Information)

        End Select
    End Sub

    ''' <summary>
    ''' One handler serves every window in this module. It is attached through the WithEvents
    ''' fields, so it follows whichever instance each field currently holds.
    ''' </summary>
    Public Sub MdiChild_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles frmRDP.Closing, frmRKhadamt.Closing, frmDShow.Closing, frmPShow.Closing, _
    frmAShow.Closing, frmKhShow.Closing, frmCheckStatus.Closing, frmGhest.Closing, frmGhestShow.Closing, _
    frmMoveCheckD.Closing, frmMoveCheckP.Closing, frmMoveGhest.Closing
        ' If the close was cancelled before this handler runs, the window stays open. Its field
        ' must keep pointing to it, or OpenForms would create a second copy.
        If e.Cancel = True Then Exit Sub

        ' The sender is matched by reference with Is, so only the field holding the closing window
        ' is cleared. Setting the field to Nothing after Dispose is what lets OpenForms build a
        ' new instance later instead of activating a disposed one.
        If sender Is frmRDP Then
            frmRDP.Dispose()
            frmRDP = Nothing
        ElseIf sender Is frmRKhadamt Then
            frmRKhadamt.Dispose()
            frmRKhadamt = Nothing
        ElseIf sender Is frmDShow Then
            frmDShow.Dispose()
            frmDShow = Nothing
        ElseIf sender Is frmPShow Then
            frmPShow.Dispose()
            frmPShow = Nothing
        ElseIf sender Is frmAShow Then
            frmAShow.Dispose()
            frmAShow = Nothing
        ElseIf sender Is frmKhShow Then
            frmKhShow.Dispose()
            frmKhShow = Nothing
        ElseIf sender Is frmCheckStatus Then
            frmCheckStatus.Dispose()
            frmCheckStatus = Nothing
        ElseIf sender Is frmGhest Then
            frmGhest.Dispose()
            frmGhest = Nothing
        ElseIf sender Is frmGhestShow Then
            frmGhestShow.Dispose()
            frmGhestShow = Nothing
        ElseIf sender Is frmMoveCheckD Then
            frmMoveCheckD.Dispose()
            frmMoveCheckD = Nothing
        ElseIf sender Is frmMoveCheckP Then
            frmMoveCheckP.Dispose()
            frmMoveCheckP = Nothing
        ElseIf sender Is frmMoveGhest Then
            frmMoveGhest.Dispose()
            frmMoveGhest = Nothing
        End If
    End Sub

End Module
End Namespace
