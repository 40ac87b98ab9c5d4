' Opens the management report and chart windows as MDI children of frmMain, keeping at most one
' live instance of each in a module-level WithEvents field. OpenForms maps a decoded menu text to
' a field. When that field is Nothing it builds the form, attaches it to frmMain and shows it;
' otherwise it activates the window already open. MdiChild_Closing handles the Closing event of
' every such field, disposes the closing form and resets its field to Nothing, so the next
' OpenForms call for that text builds a new instance. One entry instead opens a modal dialog that
' is never stored in a field.
Namespace الماس
Module clsOpenMIS
    'Form MIS
    Public WithEvents frmReminder As مدیریت.misReminder
    ''' <summary>
    ''' Several fields hold the same type, such as misAccChart, built with different frmName values.
    ''' Separate fields keep one window per mode, so the group chart and the account chart can both
    ''' be open at the same time.
    ''' </summary>
    Public WithEvents frmChartGrpHsab As مدیریت.misAccChart
    Public WithEvents frmChartHsab As مدیریت.misAccChart
    Public WithEvents frmChartDateDP As مدیریت.misChartDiffDate
    Public WithEvents frmChartDiffHsab As مدیریت.misAccChartDiffHsab
    Public WithEvents frmChartKharidForosh As مدیریت.misChartDiffDate
    Public WithEvents frmChartForoshPishbini As مدیریت.misAccChart
    Public WithEvents frmChartForosh As مدیریت.misAccChart
    Public WithEvents frmMISDiffGrpKala As مدیریت.misAccChart
    ''' <summary>
    ''' rptMisMojodi is typed from the انبار namespace, unlike the other fields, but it is opened
    ''' and released the same way.
    ''' </summary>
    Public WithEvents rptMisMojodi As انبار.strListAnbarGardani
    Public WithEvents rptMisMojodiAnbar As مدیریت.misMojodiKala
    Public WithEvents misTashabohKala As مدیریت.misKalaTsh
    Public WithEvents frmKalaFOC As مدیریت.misKalaFOC

    ''' <summary>
    ''' NameOfForm is compared with each decoded string in turn, and the first equal case runs. Text
    ''' that matches none of them falls through to Case Else and an error message box.
    ''' </summary>
    Public Sub OpenForms(ByVal NameOfForm As String)
        Select Case NameOfForm
            Case ProtectedStrings.StringTable.Decode(9096) 'گزارش موجودی هر کالا در انبارها
                ' This Nothing test keeps the window single. A second request for the same text
                ' only brings the open window to the front, because MdiChild_Closing clears the
                ' field when the form closes.
                If rptMisMojodi Is Nothing Then
                    rptMisMojodi = New انبار.strListAnbarGardani(انبار.strListAnbarGardani.frmName.rptListAnbar)
                    ' Setting MdiParent before Show makes the form appear inside frmMain rather
                    ' than as a separate top-level window.
                    rptMisMojodi.MdiParent = frmMain
                    rptMisMojodi.Show()
                Else
                    rptMisMojodi.Activate()
                End If
            Case ProtectedStrings.StringTable.Decode(9126) 'گزارش موجودی کلی انبار
                If rptMisMojodiAnbar Is Nothing Then
                    rptMisMojodiAnbar = New مدیریت.misMojodiKala()
                    rptMisMojodiAnbar.MdiParent = frmMain
                    rptMisMojodiAnbar.Show()
                Else
                    rptMisMojodiAnbar.Activate()
                End If
            Case ProtectedStrings.StringTable.Decode(9166) 'نمودار گروه حساب بر اساس گردش حساب
                If frmChartGrpHsab Is Nothing Then
                    frmChartGrpHsab = New مدیریت.misAccChart(مدیریت.misAccChart.frmName.frmGroupHsabPannel)
                    frmChartGrpHsab.MdiParent = frmMain
                    frmChartGrpHsab.Show()
                Else
                    frmChartGrpHsab.Activate()
                End If
            Case ProtectedStrings.StringTable.Decode(9204) 'نمودار حساب بر اساس اطلاعات درحساب
                If frmChartHsab Is Nothing Then
                    frmChartHsab = New مدیریت.misAccChart(مدیریت.misAccChart.frmName.frmChartHsab)
                    frmChartHsab.MdiParent = frmMain
                    frmChartHsab.Show()
                Else
                    frmChartHsab.Activate()
                End If
             Case ProtectedStrings.StringTable.Decode(9236) 'نمودار مقایسه دو قلم حساب
                If frmChartDiffHsab Is Nothing Then
                    frmChartDiffHsab = New مدیریت.misAccChartDiffHsab()
                    frmChartDiffHsab.MdiParent = frmMain
                    frmChartDiffHsab.Show()
                Else
                    frmChartDiffHsab.Activate()
                End If
            Case ProtectedStrings.StringTable.Decode(9272) 'نمودار مقایسه مبلغ خرید و فروش هر فاکتور
                If frmChartDateDP Is Nothing Then
                    frmChartDateDP = New مدیریت.misChartDiffDate(مدیریت.misChartDiffDate.frmName.frmDatePanel)
                    frmChartDateDP.MdiParent = frmMain
                    frmChartDateDP.Show()
                Else
                    frmChartDateDP.Activate()
                End If
            Case ProtectedStrings.StringTable.Decode(9304) 'زمانبندی
                If frmReminder Is Nothing Then
                    frmReminder = New مدیریت.misReminder
                    frmReminder.MdiParent = frmMain
                    frmReminder.Show()
                Else
                    frmReminder.Activate()
                End If
            Case ProtectedStrings.StringTable.Decode(9330) 'گزارش سودو زیان به تفکیک تحویلداران
                ' This report is modal and local. ShowDialog blocks until the dialog closes, and
                ' the explicit Dispose is needed because a form shown with ShowDialog is not
                ' disposed when it closes. No field holds this form, so MdiChild_Closing never
                ' sees it and a new instance is made on every request.
                Dim ReportBargeKol As New مدیریت.misRptSodZianOnTime
                ReportBargeKol.ShowDialog()
                ReportBargeKol.Dispose()
            Case ProtectedStrings.StringTable.Decode(9366) 'گزارش مقایسه کالا های دو گروه کالایی
                If frmMISDiffGrpKala Is Nothing Then
                    frmMISDiffGrpKala = New مدیریت.misAccChart(مدیریت.misAccChart.frmName.frmDiffGroupKala)
                    frmMISDiffGrpKala.MdiParent = frmMain
                    frmMISDiffGrpKala.Show()
                Else
                    frmMISDiffGrpKala.Activate()
                End If
            Case ProtectedStrings.StringTable.Decode(9408) 'گزارش کالای تشابه
                If misTashabohKala Is Nothing Then
                    misTashabohKala = New مدیریت.misKalaTsh
                    misTashabohKala.MdiParent = frmMain
                    misTashabohKala.Show()
                Else
                    misTashabohKala.Activate()
                End If
            Case ProtectedStrings.StringTable.Decode(9442) 'گزارش فروش در طول سال
                If frmChartForosh Is Nothing Then
                    frmChartForosh = New مدیریت.misAccChart(مدیریت.misAccChart.frmName.frmChartForosh)
                    frmChartForosh.MdiParent = frmMain
                    frmChartForosh.Show()
                Else
                    frmChartForosh.Activate()
                End If
           Case ProtectedStrings.StringTable.Decode(9482) 'نمودار مقایسه خرید و فروش
                If frmChartKharidForosh Is Nothing Then
                    frmChartKharidForosh = New مدیریت.misChartDiffDate(مدیریت.misChartDiffDate.frmName.frmKharidForosh)
                    frmChartKharidForosh.MdiParent = frmMain
                    frmChartKharidForosh.Show()
                Else
                    frmChartKharidForosh.Activate()
                End If

            Case ProtectedStrings.StringTable.Decode(9526) 'برآورد فروش براسا اطلاعات 5 ساله
                If frmChartForoshPishbini Is Nothing Then
                    frmChartForoshPishbini = New مدیریت.misAccChart(مدیریت.misAccChart.frmName.frmForoshPishbini)
                    frmChartForoshPishbini.MdiParent = frmMain
                    frmChartForoshPishbini.Show()
                Else
                    frmChartForoshPishbini.Activate()
                End If
            Case ProtectedStrings.StringTable.Decode(9574)
                If frmKalaFOC Is Nothing Then
                    frmKalaFOC = New مدیریت.misKalaFOC
                    frmKalaFOC.MdiParent = frmMain
                    frmKalaFOC.Show()
                Else
                    frmKalaFOC.Activate()
                End If
            Case Else
                ' The message text also comes from the decoded string table and is shown as an
                ' error dialog, and no form is opened.
                Class_Library.MessageBox.ShowMessage(ProtectedStrings.StringTable.Decode(5980), Class_Library.MessageBox.MessageDlgType.ErrorMsg)
        End Select
    End Sub

    ''' <summary>
    ''' One handler serves the Closing event of all thirteen fields, and sender identifies which
    ''' field to release. Each form added to the module needs its field listed here, or its field
    ''' would still point to a disposed form after it closes.
    ''' </summary>
    Public Sub MdiChild_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles frmReminder.Closing, frmChartGrpHsab.Closing, frmChartHsab.Closing, frmChartDateDP.Closing, frmChartDiffHsab.Closing, frmChartKharidForosh.Closing, frmChartForoshPishbini.Closing, frmChartForosh.Closing, frmMISDiffGrpKala.Closing, rptMisMojodi.Closing, rptMisMojodiAnbar.Closing, misTashabohKala.Closing, frmKalaFOC.Closing
        ' If an earlier Closing handler has already cancelled the close, the form stays open. Its
        ' field must keep pointing to it, or OpenForms would create a duplicate window.
        If e.Cancel Then Exit Sub

        'ﬂ·Ê—Â«
        If sender Is frmReminder Then
            frmReminder.Dispose()
            ' Clearing the field lets OpenForms build a fresh instance next time. Without it the
            ' Nothing test would fail and Activate would be called on a disposed form.
            frmReminder = Nothing
        ElseIf sender Is frmChartGrpHsab Then
            frmChartGrpHsab.Dispose()
            frmChartGrpHsab = Nothing
        ElseIf sender Is frmChartHsab Then
            frmChartHsab.Dispose()
            frmChartHsab = Nothing
        ElseIf sender Is frmChartDateDP Then
            frmChartDateDP.Dispose()
            frmChartDateDP = Nothing
        ElseIf sender Is frmChartDiffHsab Then
            frmChartDiffHsab.Dispose()
            frmChartDiffHsab = Nothing
        ElseIf sender Is frmChartKharidForosh Then
            frmChartKharidForosh.Dispose()
            frmChartKharidForosh = Nothing
        ElseIf sender Is frmChartForoshPishbini Then
            frmChartForoshPishbini.Dispose()
            frmChartForoshPishbini = Nothing
        ElseIf sender Is frmChartForosh Then
            frmChartForosh.Dispose()
            frmChartForosh = Nothing
        ElseIf sender Is frmMISDiffGrpKala Then
            frmMISDiffGrpKala.Dispose()
            frmMISDiffGrpKala = Nothing
            'ÕÊ“Â ‰„«Ì‘ç«‰
        ElseIf sender Is rptMisMojodi Then
            rptMisMojodi.Dispose()
            rptMisMojodi = Nothing
        ElseIf sender Is rptMisMojodiAnbar Then
            rptMisMojodiAnbar.Dispose()
            rptMisMojodiAnbar = Nothing

            'ﬂ«·« 
        ElseIf sender Is misTashabohKala Then
            misTashabohKala.Dispose()
            misTashabohKala = Nothing
        ElseIf sender Is frmKalaFOC Then
            frmKalaFOC.Dispose()
            frmKalaFOC = Nothing
        End If
    End Sub

End Module
End Namespace
