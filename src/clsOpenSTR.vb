' Opens the inventory windows and report dialogs from one entry point, chosen by menu text looked
' up in r_Strings, and tears the tracked windows down when they close. OpenForms compares its
' argument with r_Strings entries. Most cases keep one window per kind in a module field: they
' create it as an MDI child of frmMain on first request and only activate it after that. The
' report cases instead show a modal dialog and dispose it at once. MdiChild_Closing handles the
' Closing event of every field-held window, disposes the one that is closing and clears its field,
' so a non-Nothing field is treated as a live window.
Imports Class_Library
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports SSP1126.PcPos.Net2
Imports Microsoft.VisualBasic.DateAndTime
Namespace الماس
Module clsOpenSTR
    'public form
    Private WithEvents frmKala As انبار.strKala
    Public WithEvents frmMojodi As انبار.strMojodi
    Private WithEvents frmAnbar As انبار.strAnbar
    Private WithEvents frmMoshtari As انبار.strMoshtaris
    Private WithEvents frmKAFactor As انبار.strKAFactor
    ''' <summary>
    ''' frmGrpKala, frmGrpMoshtari, frmVahed and frmMoshakhasatKala share the strParamtrVorodi type.
    ''' Each is built with a different frmName value and has its own field, so each kind keeps its
    ''' own single instance.
    ''' </summary>
    Private WithEvents frmGrpKala As انبار.strParamtrVorodi
    Private WithEvents frmGrpMoshtari As انبار.strParamtrVorodi
    ''' <summary>
    ''' Both strFactorShow fields hold the same form type. frmRFactorShow is the one constructed
    ''' with an extra True argument, and the two are opened and closed independently.
    ''' </summary>
    Public WithEvents frmFactorsShow As strFactorShow
    Public WithEvents frmRFactorShow As strFactorShow
    Public WithEvents frmSefaresh As انبار.strSefaresh
    Public WithEvents frmSabtSefaresh As انبار.strSabtSefaresh
    Private WithEvents frmAnalizTolid As انبار.strAnalizTolid
    Private WithEvents frmVahed As انبار.strParamtrVorodi
    Private WithEvents frmMoshakhasatKala As انبار.strParamtrVorodi
    Private WithEvents frmTshKala As انبار.strTshKala
    Public WithEvents frmAnbarGardani As انبار.strListAnbarGardani
    Public WithEvents frmCalcMojEnd As انبار.strCalcMojEnd
    Public WithEvents frmMoveMojodi As انبار.strMoveMojodi
    ''' <summary>
    ''' Opens or focuses the window that matches NameOfForm, which must equal one of the r_Strings
    ''' entries tested below. Select Case compares in order, so if two entries held the same text,
    ''' only the first matching case would run.
    ''' </summary>
    Sub OpenForms(ByVal NameOfForm As String)
        Select Case NameOfForm
            Case r_Strings(755) 'گروه بندی کالا
                ' This is the reuse rule shared by the tracked cases. Nothing means no live
                ' window, so one is created. Otherwise the existing window is brought to the
                ' front, so picking the menu item again does not open a second copy.
                If frmGrpKala Is Nothing Then
                    frmGrpKala = New انبار.strParamtrVorodi(انبار.strParamtrVorodi.frmName.GrpKala)
                    ' MdiParent is set before Show so that the window opens inside frmMain rather
                    ' than as a separate top-level window.
                    frmGrpKala.MdiParent = frmMain
                    frmGrpKala.Show()
                Else
                    frmGrpKala.Activate()
                End If
            Case r_Strings(820) 'تشخیص کالا
                If frmTshKala Is Nothing Then
                    frmTshKala = New انبار.strTshKala
                    frmTshKala.MdiParent = frmMain
                    frmTshKala.Show()
                Else
                    frmTshKala.Activate()
                End If
            Case r_Strings(867) 'فرم سفارش
                ' When IsClosedYear returns True, the sub leaves before anything is created.
                If IsClosedYear() Then Exit Sub
                ' This case has no Nothing check. Each call creates another window and repoints
                ' frmSefaresh, together with its Closing handler hookup, to the newest one.
                frmSefaresh = New انبار.strSefaresh
                frmSefaresh.MdiParent = frmMain
                frmSefaresh.Show()
            Case r_Strings(902) 'sabt sefaresh
                If frmSabtSefaresh Is Nothing Then
                    frmSabtSefaresh = New انبار.strSabtSefaresh
                    frmSabtSefaresh.MdiParent = frmMain
                    frmSabtSefaresh.Show()
                Else
                    frmSabtSefaresh.Activate()
                End If
            Case r_Strings(956) 'نقل و انتقال انبار
                If frmMoveMojodi Is Nothing Then
                    frmMoveMojodi = New انبار.strMoveMojodi
                    frmMoveMojodi.MdiParent = frmMain
                    frmMoveMojodi.Show()
                Else
                    frmMoveMojodi.Activate()
                End If
            Case r_Strings(990) 'فاکتور فی زمان
                If frmFactorsShow Is Nothing Then
                    ' strFactorShow receives frmMain through its constructor as well as through
                    ' MdiParent.
                    frmFactorsShow = New strFactorShow(frmMain)
                    frmFactorsShow.MdiParent = frmMain
                    frmFactorsShow.Show()
                Else
                    frmFactorsShow.Activate()
                End If
            Case r_Strings(1028) 'فهرست فاکتور ها
                If frmKAFactor Is Nothing Then
                    frmKAFactor = New انبار.strKAFactor
                    frmKAFactor.MdiParent = frmMain
                    frmKAFactor.Show()
                Else
                    frmKAFactor.Activate()
                End If
            Case r_Strings(1064) 'فرم کالا
                If frmKala Is Nothing Then
                    frmKala = New انبار.strKala
                    frmKala.MdiParent = frmMain
                    frmKala.Show()
                Else
                    frmKala.Activate()
                End If
            Case r_Strings(1082) 'موجودي فزيکي 
                If frmMojodi Is Nothing Then
                    frmMojodi = New انبار.strMojodi
                    frmMojodi.MdiParent = frmMain
                    frmMojodi.Show()
                Else
                    frmMojodi.Activate()
                End If
            Case r_Strings(1114) 'گروه بندی مشتری
                If frmGrpMoshtari Is Nothing Then
                    frmGrpMoshtari = New انبار.strParamtrVorodi(انبار.strParamtrVorodi.frmName.GrpMoshtari)
                    frmGrpMoshtari.MdiParent = frmMain
                    frmGrpMoshtari.Show()
                Else
                    frmGrpMoshtari.Activate()
                End If
            Case r_Strings(1142) 'فرم مشتري
                If frmMoshtari Is Nothing Then
                    frmMoshtari = New انبار.strMoshtaris
                    frmMoshtari.MdiParent = frmMain
                    frmMoshtari.Show()
                Else
                    frmMoshtari.Activate()
                End If
            Case r_Strings(1172) 'مشخصات واحد
                If frmVahed Is Nothing Then
                    frmVahed = New انبار.strParamtrVorodi(انبار.strParamtrVorodi.frmName.Vahed)
                    frmVahed.MdiParent = frmMain
                    frmVahed.Show()
                Else
                    frmVahed.Activate()
                End If
            Case r_Strings(1192) 'مشخصات کالا
                If frmMoshakhasatKala Is Nothing Then
                    frmMoshakhasatKala = New انبار.strParamtrVorodi(انبار.strParamtrVorodi.frmName.Kala)
                    frmMoshakhasatKala.MdiParent = frmMain
                    frmMoshakhasatKala.Show()
                Else
                    frmMoshakhasatKala.Activate()
                End If
            Case r_Strings(1216) 'مشخصات انبار
                If frmAnbar Is Nothing Then
                    frmAnbar = New انبار.strAnbar
                    frmAnbar.MdiParent = frmMain
                    frmAnbar.Show()
                Else
                    frmAnbar.Activate()
                End If
            Case r_Strings(1236) 'تحلیل تولید
                If frmAnalizTolid Is Nothing Then
                    frmAnalizTolid = New انبار.strAnalizTolid
                    frmAnalizTolid.MdiParent = frmMain
                    frmAnalizTolid.Show()
                Else
                    frmAnalizTolid.Activate()
                End If
            Case r_Strings(1268)  'محاسبه موجودی اول دوره
                ' This modal dialog lives only in a local variable. ShowDialog blocks until the
                ' user closes it, and Dispose is needed afterwards because a form shown with
                ' ShowDialog is not disposed when it closes.
                Dim frmGetCantCalc As New انبار.dlgStrCalcMojEnd
                frmGetCantCalc.ShowDialog()
                frmGetCantCalc.Dispose()
            Case r_Strings(1308) 'INVENTORY_FORM
                If frmAnbarGardani Is Nothing Then
                    frmAnbarGardani = New انبار.strListAnbarGardani(انبار.strListAnbarGardani.frmName.Sabt)
                    frmAnbarGardani.MdiParent = frmMain
                    frmAnbarGardani.Show()
                Else
                    frmAnbarGardani.Activate()
                End If
            Case r_Strings(1378) 'CRR_INVENTORY_FORM
                ' The report cases below follow the same show-modal-then-dispose pattern, so none
                ' of them leaves a window open or needs a field.
                Dim All As New انبار.rptfrmStrAnbarGardani()
                All.ShowDialog()
                All.Dispose()
            Case r_Strings(1410)  'Anbar List Rpt
                Dim List As New انبار.rptfrmStrAnbarList()
                List.ShowDialog()
                List.Dispose()
            Case r_Strings(1450) 'Factor Z amn
                If frmRFactorShow Is Nothing Then
                    ' The form type is the same as for frmFactorsShow, but this one is built with
                    ' True as a second argument. It is kept in a separate field, so both windows
                    ' can be open at once.
                    frmRFactorShow = New strFactorShow(frmMain, True)
                    frmRFactorShow.MdiParent = frmMain
                    frmRFactorShow.Show()
                Else
                    frmRFactorShow.Activate()
                End If
            Case r_Strings(1490)  'MIS 3 Rpt
                ' These rptfrmStrMIS cases differ only in the RptName value passed to the shared
                ' dialog's constructor.
                Dim MIS1 As New انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.MoreHormoojodi)
                MIS1.ShowDialog()
                MIS1.Dispose()
            Case r_Strings(1558)  'MIS 4 Rpt
                Dim MIS1 As New انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.NotOrdered)
                MIS1.ShowDialog()
                MIS1.Dispose()
            Case r_Strings(1598) 'MIS 5 Rpt
                Dim MIS1 As New انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.CantMoveTime)
                MIS1.ShowDialog()
                MIS1.Dispose()
            Case r_Strings(1832) 'MIS 8 Rpt
                Dim MIS1 As New انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.SalesDetailMojodi)
                MIS1.ShowDialog()
                MIS1.Dispose()
            Case r_Strings(1912) 'MIS 9 Rpt
                Dim MIS9 As New انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.AnbardariDetailFactor)
                MIS9.ShowDialog()
                MIS9.Dispose()
            Case r_Strings(1979) 'MIS 10 Rpt
                Dim MIS1 As New انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.FaliData)
                MIS1.ShowDialog()
                MIS1.Dispose()
            Case r_Strings(2011) 'MIS 11 Rpt
                ' This case uses rptfrmStrMISForoshPrsn, a separate dialog type with its own
                ' RptName enumeration.
                Dim MIS1 As New انبار.rptfrmStrMISForoshPrsn(انبار.rptfrmStrMISForoshPrsn.RptName.FactoeHayeSadereh)
                MIS1.ShowDialog()
                MIS1.Dispose()
            Case r_Strings(2044) 'MIS 11 Rpt
                Dim MIS1 As New انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.TolidDirect)
                MIS1.ShowDialog()
                MIS1.Dispose()
            Case r_Strings(2106) 'MIS 12 Rpt
                Dim MIS1 As New انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.MojodiMafroz)
                MIS1.ShowDialog()
                MIS1.Dispose()
            Case r_Strings(2175) 'ANALYZ_STR Rpt
                Dim MIS1 As New انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.ANALIZ_STR)
                MIS1.ShowDialog()
                MIS1.Dispose()
            Case r_Strings(2261) 'MIS_MAZAYA_STR Rpt
                Dim MIS1 As New انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.MAZAYA_STR)
                MIS1.ShowDialog()
                MIS1.Dispose()
            Case r_Strings(2381) 'MIS 15 Rpt
                Dim MIS1 As New انبار.rptfrmStrMIS(انبار.rptfrmStrMIS.RptName.SandoghArz)
                MIS1.ShowDialog()
                MIS1.Dispose()
            Case Else
                ' This branch is reached when NameOfForm matches none of the entries above. The
                ' error text also comes from r_Strings, and no window is opened.
                MessageBox.ShowMessage(r_Strings(1092), MessageBox.MessageDlgType.Err)
        End Select
    End Sub
    ''' <summary>
    ''' Runs for the Closing event of every tracked window. It disposes the closing instance and
    ''' clears its field, so the next OpenForms call for that kind builds a new window instead of
    ''' calling Activate on a disposed one.
    ''' </summary>
    Sub MdiChild_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles frmMojodi.Closing, frmFactorsShow.Closing, frmSefaresh.Closing, frmSabtSefaresh.Closing, frmKAFactor.Closing, frmKala.Closing, frmMoshtari.Closing, frmCalcMojEnd.Closing, frmAnalizTolid.Closing, frmAnbarGardani.Closing, frmAnbar.Closing, frmVahed.Closing, frmGrpKala.Closing, frmGrpMoshtari.Closing, frmTshKala.Closing, frmRFactorShow.Closing, frmMoveMojodi.Closing, frmMoshakhasatKala.Closing
        ' If the close was cancelled, the window stays open, so its field must keep pointing to
        ' it.
        If e.Cancel = True Then Exit Sub
        ' sender is compared by reference with each field in turn, and only the first matching
        ' branch runs.
        If sender Is frmFactorsShow Then
            ' Each branch calls Dispose before clearing the field, because clearing first would
            ' drop the only reference needed to dispose the window.
            frmFactorsShow.Dispose()
            frmFactorsShow = Nothing
        ElseIf sender Is frmSefaresh Then
            ' The closing order window is disposed first. Then frmSabtSefaresh, if it is open, is
            ' refreshed by calling its btnRefresh_Click directly; the Nothing check keeps the call
            ' from reaching a window that is not open.
            frmSefaresh.Dispose()
            frmSefaresh = Nothing
            If Not frmSabtSefaresh Is Nothing Then
                frmSabtSefaresh.btnRefresh_Click()
            End If
        ElseIf sender Is frmSabtSefaresh Then
            frmSabtSefaresh.Dispose()
            frmSabtSefaresh = Nothing
        ElseIf sender Is frmAnbar Then
            frmAnbar.Dispose()
            frmAnbar = Nothing
        ElseIf sender Is frmKAFactor Then
            frmKAFactor.Dispose()
            frmKAFactor = Nothing
        ElseIf sender Is frmKala Then
            frmKala.Dispose()
            frmKala = Nothing
        ElseIf sender Is frmMoshtari Then
            frmMoshtari.Dispose()
            frmMoshtari = Nothing
        ElseIf sender Is frmMojodi Then
            frmMojodi.Dispose()
            frmMojodi = Nothing
        ElseIf sender Is frmCalcMojEnd Then
            frmCalcMojEnd.Dispose()
            frmCalcMojEnd = Nothing
        ElseIf sender Is frmAnalizTolid Then
            frmAnalizTolid.Dispose()
            frmAnalizTolid = Nothing
        ElseIf sender Is frmAnbarGardani Then
            frmAnbarGardani.Dispose()
            frmAnbarGardani = Nothing
        ElseIf sender Is frmVahed Then
            frmVahed.Dispose()
            frmVahed = Nothing
        ElseIf sender Is frmMoshakhasatKala Then
            frmMoshakhasatKala.Dispose()
            frmMoshakhasatKala = Nothing
        ElseIf sender Is frmGrpKala Then
            frmGrpKala.Dispose()
            frmGrpKala = Nothing
        ElseIf sender Is frmGrpMoshtari Then
            frmGrpMoshtari.Dispose()
            frmGrpMoshtari = Nothing
        ElseIf sender Is frmTshKala Then
            frmTshKala.Dispose()
            frmTshKala = Nothing
        ElseIf sender Is frmRFactorShow Then
            frmRFactorShow.Dispose()
            frmRFactorShow = Nothing
        ElseIf sender Is frmMoveMojodi Then
            frmMoveMojodi.Dispose()
            frmMoveMojodi = Nothing
        End If
    End Sub
End Module
End Namespace
