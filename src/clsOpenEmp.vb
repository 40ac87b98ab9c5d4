' Opens the payroll windows, dialogs and reports from a string key and keeps at most one live
' instance of each MDI child window. OpenForms builds each child with a selector value, parents it
' to frmMain and stores it in a module-level WithEvents field, or activates the copy that is
' already open. MdiChild_Closing handles Closing for all 28 fields, disposing the closing form and
' clearing its field so the next request builds a new one. The Emp*_Click routines send toolbar
' actions to the active MDI child through clsForm. The two private routines delete the active
' payroll month and run a year-transfer stored procedure, each inside a transaction on DBEMP.
Namespace الماس
Module clsOpenEmp

#Region " تشکیل فرزند"
    'تشکیل فرزند می باشد در "محیط بازنمائی سندها" برای تشکیل فرزند حقوق و دستمزد 

    'عدم امکان باز شدن چندین بار یک فرم
    Public WithEvents frmPersonly As حقوق_و_دستمزد.empPersonly
    Public WithEvents frmTakfol As حقوق_و_دستمزد.empPersonly
    Public WithEvents frmMorkhsi As حقوق_و_دستمزد.empPersonly
    Public WithEvents frmMamoriat As حقوق_و_دستمزد.empPersonly
    Public WithEvents frmTahsil As حقوق_و_دستمزد.empPersonly
    Public WithEvents frmAmozesh As حقوق_و_دستمزد.empPersonly
    Public WithEvents frmLbaskar As حقوق_و_دستمزد.empPersonly

    ''' <summary>
    ''' The fourteen empParamtr fields share one form class and differ only in the frmName value
    ''' that OpenForms passes to the constructor.
    ''' </summary>
    Public WithEvents frmKindPost As حقوق_و_دستمزد.empParamtr
    Public WithEvents frmKindMorkhsi As حقوق_و_دستمزد.empParamtr
    Public WithEvents frmKindMamoriat As حقوق_و_دستمزد.empParamtr
    Public WithEvents frmKindMaharat As حقوق_و_دستمزد.empParamtr
    Public WithEvents frmKindMadrak As حقوق_و_دستمزد.empParamtr
    Public WithEvents frmKindTakhasos As حقوق_و_دستمزد.empParamtr
    Public WithEvents frmMoavaghe As حقوق_و_دستمزد.empParamtr
    Public WithEvents frmVam As حقوق_و_دستمزد.empParamtr
    Public WithEvents frmBank As حقوق_و_دستمزد.empParamtr
    Public WithEvents frmVahed As حقوق_و_دستمزد.empParamtr
    Public WithEvents frmMarkz As حقوق_و_دستمزد.empParamtr
    Public WithEvents frmKindLbaskar As حقوق_و_دستمزد.empParamtr
    Public WithEvents frmEstekhdam As حقوق_و_دستمزد.empParamtr
    Public WithEvents frmEnfsal As حقوق_و_دستمزد.empParamtr

    Public WithEvents frmKarkrd2 As حقوق_و_دستمزد.empKarkrd2
    Public WithEvents frmVamPerson As حقوق_و_دستمزد.empVamPerson

    Public WithEvents frmHokm As حقوق_و_دستمزد.empHokm

    ''' <summary>
    ''' The four empHghParamt fields likewise differ only in the frmName value chosen in OpenForms.
    ''' </summary>
    Public WithEvents frmFiled As حقوق_و_دستمزد.empHghParamt
    Public WithEvents frmMaliat As حقوق_و_دستمزد.empHghParamt
    Public WithEvents frmMazaya As حقوق_و_دستمزد.empHghParamt
    Public WithEvents frmKarkrd1 As حقوق_و_دستمزد.empHghParamt

    ''' <summary>
    ''' Dispatches on NameOfForm with three patterns: single-instance MDI children kept in the
    ''' fields above, modal dialogs and reports created new on every call and disposed after they
    ''' close, and direct calls to the private database routines. A key must match a Case label
    ''' exactly as written to reach its form.
    ''' </summary>
    Sub OpenForms(ByVal NameOfForm As String)
        Select Case NameOfForm
            Case "SetPaymentFiles"
                ' The payment-file dialog opens only when the warning prompt returns
                ' DialogResult.OK; any other answer leaves the method without showing the dialog.
                If Class_Library.MessageBox.ShowMessage("با تعیین پرونده قابل پرداخت فایل با اطلاعات پیش فرض دوباره اجرا شده و امکان تفاوت با صورت کارکرد وجود خواهدداشت.آیا تعیین پرونده پرداخت ادامه یابد؟", Class_Library.MessageBox.MessageDlgType.eYesNoWarning) = Windows.Forms.DialogResult.OK Then
                    Dim fr As New حقوق_و_دستمزد.dlgSetPaymentFiles
                    fr.ShowDialog()
                    ' A form shown with ShowDialog is not disposed when it closes, so each modal
                    ' branch disposes it explicitly once ShowDialog returns.
                    fr.Dispose()
                End If
            Case "DelHghMonth"
                DelHghMonth()
            Case "ExportFiled"
                ExportFiled()
            Case "frmKarkrd2"
                ' This is the pattern every MDI child case follows. If the field is Nothing, a new
                ' form is built, MdiParent is set before Show so the window opens inside frmMain,
                ' and the field keeps the reference. Otherwise the open instance is brought to the
                ' front with Activate. The field only becomes Nothing again through
                ' MdiChild_Closing.
                If frmKarkrd2 Is Nothing Then
                    frmKarkrd2 = New حقوق_و_دستمزد.empKarkrd2
                    frmKarkrd2.MdiParent = frmMain
                    frmKarkrd2.Show()
                Else
                    frmKarkrd2.Activate()
                End If
            Case "frmKarkrd1"
                If frmKarkrd1 Is Nothing Then
                    ' The same empHghParamt class serves frmKarkrd1, frmFiled, frmMaliat and
                    ' frmMazaya; the eKarkrd selector alone decides which variant this window is.
                    frmKarkrd1 = New حقوق_و_دستمزد.empHghParamt(حقوق_و_دستمزد.empHghParamt.frmName.eKarkrd)
                    frmKarkrd1.MdiParent = frmMain
                    frmKarkrd1.Show()
                Else
                    frmKarkrd1.Activate()
                End If
            Case "frmFiled"
                If frmFiled Is Nothing Then
                    frmFiled = New حقوق_و_دستمزد.empHghParamt(حقوق_و_دستمزد.empHghParamt.frmName.eFiled)
                    frmFiled.MdiParent = frmMain
                    frmFiled.Show()
                Else
                    frmFiled.Activate()
                End If
            Case "frmMaliat"
                If frmMaliat Is Nothing Then
                    frmMaliat = New حقوق_و_دستمزد.empHghParamt(حقوق_و_دستمزد.empHghParamt.frmName.eMaliat)
                    frmMaliat.MdiParent = frmMain
                    frmMaliat.Show()
                Else
                    frmMaliat.Activate()
                End If
            Case "frmEstekhdam"
                If frmEstekhdam Is Nothing Then
                    frmEstekhdam = New حقوق_و_دستمزد.empParamtr(حقوق_و_دستمزد.empParamtr.frmName.eEstekhdam)
                    frmEstekhdam.MdiParent = frmMain
                    frmEstekhdam.Show()
                Else
                    frmEstekhdam.Activate()
                End If
            Case "frmMazaya"
                If frmMazaya Is Nothing Then
                    frmMazaya = New حقوق_و_دستمزد.empHghParamt(حقوق_و_دستمزد.empHghParamt.frmName.eMazaya)
                    frmMazaya.MdiParent = frmMain
                    frmMazaya.Show()
                Else
                    frmMazaya.Activate()
                End If
            Case "frmPersonly"
                If frmPersonly Is Nothing Then
                    ' The tpName value picks the variant of the shared empPersonly form. For
                    ' example, frmPersonly gets ePersonly and frmTakfol gets eTakfol.
                    frmPersonly = New حقوق_و_دستمزد.empPersonly(حقوق_و_دستمزد.empPersonly.tpName.ePersonly)
                    frmPersonly.MdiParent = frmMain
                    frmPersonly.Show()
                Else
                    frmPersonly.Activate()
                End If
            Case "frmTakfol"
                If frmTakfol Is Nothing Then
                    frmTakfol = New حقوق_و_دستمزد.empPersonly(حقوق_و_دستمزد.empPersonly.tpName.eTakfol)
                    frmTakfol.MdiParent = frmMain
                    frmTakfol.Show()
                Else
                    frmTakfol.Activate()
                End If

            Case "frmMorkhsi"
                If frmMorkhsi Is Nothing Then
                    frmMorkhsi = New حقوق_و_دستمزد.empPersonly(حقوق_و_دستمزد.empPersonly.tpName.eMorkhasy)
                    frmMorkhsi.MdiParent = frmMain
                    frmMorkhsi.Show()
                Else
                    frmMorkhsi.Activate()
                End If
            Case "frmMamoriat"
                If frmMamoriat Is Nothing Then
                    frmMamoriat = New حقوق_و_دستمزد.empPersonly(حقوق_و_دستمزد.empPersonly.tpName.eMamoriat)
                    frmMamoriat.MdiParent = frmMain
                    frmMamoriat.Show()
                Else
                    frmMamoriat.Activate()
                End If
            Case "frmTahsil"
                If frmTahsil Is Nothing Then
                    frmTahsil = New حقوق_و_دستمزد.empPersonly(حقوق_و_دستمزد.empPersonly.tpName.eTahsil)
                    frmTahsil.MdiParent = frmMain
                    frmTahsil.Show()
                Else
                    frmTahsil.Activate()
                End If
            Case "frmAmozesh"
                If frmAmozesh Is Nothing Then
                    frmAmozesh = New حقوق_و_دستمزد.empPersonly(حقوق_و_دستمزد.empPersonly.tpName.eAmozesh)
                    frmAmozesh.MdiParent = frmMain
                    frmAmozesh.Show()
                Else
                    frmAmozesh.Activate()
                End If
            Case "frmLbaskar"
                If frmLbaskar Is Nothing Then
                    frmLbaskar = New حقوق_و_دستمزد.empPersonly(حقوق_و_دستمزد.empPersonly.tpName.eLbaskar)
                    frmLbaskar.MdiParent = frmMain
                    frmLbaskar.Show()
                Else
                    frmLbaskar.Activate()
                End If
            Case "frmHokm"
                If frmHokm Is Nothing Then
                    frmHokm = New حقوق_و_دستمزد.empHokm
                    frmHokm.MdiParent = frmMain
                    frmHokm.Show()
                Else
                    frmHokm.Activate()
                End If
            Case "frmKindPost"
                If frmKindPost Is Nothing Then
                    frmKindPost = New حقوق_و_دستمزد.empParamtr(حقوق_و_دستمزد.empParamtr.frmName.eKindPost)
                    frmKindPost.MdiParent = frmMain
                    frmKindPost.Show()
                Else
                    frmKindPost.Activate()
                End If
            Case "frmKindMorkhsi"
                If frmKindMorkhsi Is Nothing Then
                    frmKindMorkhsi = New حقوق_و_دستمزد.empParamtr(حقوق_و_دستمزد.empParamtr.frmName.eKindMorkhsi)
                    frmKindMorkhsi.MdiParent = frmMain
                    frmKindMorkhsi.Show()
                Else
                    frmKindMorkhsi.Activate()
                End If
            Case "frmKindMamoriat"
                If frmKindMamoriat Is Nothing Then
                    frmKindMamoriat = New حقوق_و_دستمزد.empParamtr(حقوق_و_دستمزد.empParamtr.frmName.eKindMamoriat)
                    frmKindMamoriat.MdiParent = frmMain
                    frmKindMamoriat.Show()
                Else
                    frmKindMamoriat.Activate()
                End If
            Case "frmKindTakhasos"
                If frmKindTakhasos Is Nothing Then
                    ' The selector here is eSpeacList, not a member named after the key, so
                    ' matching selectors to keys by name would pick the wrong one.
                    frmKindTakhasos = New حقوق_و_دستمزد.empParamtr(حقوق_و_دستمزد.empParamtr.frmName.eSpeacList)
                    frmKindTakhasos.MdiParent = frmMain
                    frmKindTakhasos.Show()
                Else
                    frmKindTakhasos.Activate()
                End If
            Case "frmMoavaghe"
                If frmMoavaghe Is Nothing Then
                    frmMoavaghe = New حقوق_و_دستمزد.empParamtr(حقوق_و_دستمزد.empParamtr.frmName.eMoavaghe)
                    frmMoavaghe.MdiParent = frmMain
                    frmMoavaghe.Show()
                Else
                    frmMoavaghe.Activate()
                End If
            Case "frmKindMaharat"
                If frmKindMaharat Is Nothing Then
                    frmKindMaharat = New حقوق_و_دستمزد.empParamtr(حقوق_و_دستمزد.empParamtr.frmName.eKindMaharat)
                    frmKindMaharat.MdiParent = frmMain
                    frmKindMaharat.Show()
                Else
                    frmKindMaharat.Activate()
                End If
            Case "frmKindMadrak"
                If frmKindMadrak Is Nothing Then
                    ' The key frmKindMadrak passes eLevelSalary as its selector.
                    frmKindMadrak = New حقوق_و_دستمزد.empParamtr(حقوق_و_دستمزد.empParamtr.frmName.eLevelSalary)
                    frmKindMadrak.MdiParent = frmMain
                    frmKindMadrak.Show()
                Else
                    frmKindMadrak.Activate()
                End If
            Case "frmVam"
                If frmVam Is Nothing Then
                    frmVam = New حقوق_و_دستمزد.empParamtr(حقوق_و_دستمزد.empParamtr.frmName.eVam)
                    frmVam.MdiParent = frmMain
                    frmVam.Show()
                Else
                    frmVam.Activate()
                End If
            Case "frmBank"
                If frmBank Is Nothing Then
                    frmBank = New حقوق_و_دستمزد.empParamtr(حقوق_و_دستمزد.empParamtr.frmName.eBank)
                    frmBank.MdiParent = frmMain
                    frmBank.Show()
                Else
                    frmBank.Activate()
                End If
            Case "frmVahed"
                If frmVahed Is Nothing Then
                    ' The key frmVahed passes eVahedEsrar as its selector.
                    frmVahed = New حقوق_و_دستمزد.empParamtr(حقوق_و_دستمزد.empParamtr.frmName.eVahedEsrar)
                    frmVahed.MdiParent = frmMain
                    frmVahed.Show()
                Else
                    frmVahed.Activate()
                End If
            Case "frmMarkz"
                If frmMarkz Is Nothing Then
                    frmMarkz = New حقوق_و_دستمزد.empParamtr(حقوق_و_دستمزد.empParamtr.frmName.eMarkz)
                    frmMarkz.MdiParent = frmMain
                    frmMarkz.Show()
                Else
                    frmMarkz.Activate()
                End If
            Case "frmKindLbaskar"
                If frmKindLbaskar Is Nothing Then
                    frmKindLbaskar = New حقوق_و_دستمزد.empParamtr(حقوق_و_دستمزد.empParamtr.frmName.eKindLbaskar)
                    frmKindLbaskar.MdiParent = frmMain
                    frmKindLbaskar.Show()
                Else
                    frmKindLbaskar.Activate()
                End If
            Case "frmVamPerson"
                If frmVamPerson Is Nothing Then
                    frmVamPerson = New حقوق_و_دستمزد.empVamPerson
                    frmVamPerson.MdiParent = frmMain
                    frmVamPerson.Show()
                Else
                    frmVamPerson.Activate()
                End If
            Case "dlgNewHghMonth"
                ' Both dlgHghMonth keys use the same dialog class. Only the selector differs,
                ' eHghMonth here and eMazaya in the next case.
                Dim fr As New حقوق_و_دستمزد.dlgHghMonth(حقوق_و_دستمزد.dlgHghMonth.frmName.eHghMonth)
                fr.ShowDialog()
                fr.Dispose()
            Case "dlgNewMazaya"
                Dim fr As New حقوق_و_دستمزد.dlgHghMonth(حقوق_و_دستمزد.dlgHghMonth.frmName.eMazaya)
                fr.ShowDialog()
                fr.Dispose()
            Case "rptKindPost"
                ' The report branches from here down build a fresh report form on each call, show
                ' it modally and dispose it. They never touch the module fields, so several
                ' requests in a row each get a new instance.
                Dim frmRpt4 As New حقوق_و_دستمزد.rptEmpParamtr4(حقوق_و_دستمزد.rptEmpParamtr4.frmName.eKindPost)
                frmRpt4.ShowDialog()
                frmRpt4.Dispose()
            Case "rptHokm"
                Dim frmRpt1 As New حقوق_و_دستمزد.rptEmpParamtr1(حقوق_و_دستمزد.rptEmpParamtr1.frmName.eHokm)
                frmRpt1.ShowDialog()
                frmRpt1.Dispose()
            Case "rptFacktor"
                Dim frmRpt2 As New حقوق_و_دستمزد.rptEmpParamtr2(حقوق_و_دستمزد.rptEmpParamtr2.frmName.eFacktor)
                frmRpt2.ShowDialog()
                frmRpt2.Dispose()
            Case "rptPayment"
                Dim frmRpt2 As New حقوق_و_دستمزد.rptEmpParamtr2(حقوق_و_دستمزد.rptEmpParamtr2.frmName.ePayment)
                frmRpt2.ShowDialog()
                frmRpt2.Dispose()
            Case "rptVamPerson"
                Dim frmRpt As New حقوق_و_دستمزد.rptEmpVamPerson
                frmRpt.ShowDialog()
                frmRpt.Dispose()
            Case "rptPersonly"
                Dim frmRpt As New حقوق_و_دستمزد.rptEmpPersonly(حقوق_و_دستمزد.rptEmpPersonly.frmName.ePersonly)
                frmRpt.ShowDialog()
                frmRpt.Dispose()
            Case "rptElhagh"
                Dim frmRpt As New حقوق_و_دستمزد.rptEmpPersonly(حقوق_و_دستمزد.rptEmpPersonly.frmName.eElhagh)
                frmRpt.ShowDialog()
                frmRpt.Dispose()
            Case "Morkhasy"
                Dim frm As New حقوق_و_دستمزد.dlgEmpHghMorkhasy
                frm.ShowDialog()
                frm.Dispose()
            Case "rptKarkrd"
                Dim frmRpt As New حقوق_و_دستمزد.rptHghParamtr1(حقوق_و_دستمزد.rptHghParamtr1.frmName.eKarkrd)
                frmRpt.ShowDialog()
                frmRpt.Dispose()
            Case "rptFiled"
                Dim frmRpt As New حقوق_و_دستمزد.rptHghParamtr1(حقوق_و_دستمزد.rptHghParamtr1.frmName.eFiled)
                frmRpt.ShowDialog()
                frmRpt.Dispose()
            Case "rptMaliat"
                Dim frmRpt As New حقوق_و_دستمزد.rptHghParamtr1(حقوق_و_دستمزد.rptHghParamtr1.frmName.eMaliat)
                frmRpt.ShowDialog()
                frmRpt.Dispose()
            Case "rptMaliat_Pay"
                ' The key rptMaliat_Pay maps to the eMahianegin variant of rptHghParamtr1.
                Dim frmRpt As New حقوق_و_دستمزد.rptHghParamtr1(حقوق_و_دستمزد.rptHghParamtr1.frmName.eMahianegin)
                frmRpt.ShowDialog()
                frmRpt.Dispose()
            Case "rptMaliat_Sal"
                ' The key rptMaliat_Sal maps to the eMaghama variant.
                Dim frmRpt As New حقوق_و_دستمزد.rptHghParamtr1(حقوق_و_دستمزد.rptHghParamtr1.frmName.eMaghama)
                frmRpt.ShowDialog()
                frmRpt.Dispose()
            Case "rptMaliatPaye"
                Dim frmRpt As New حقوق_و_دستمزد.rptHghParamtr1(حقوق_و_دستمزد.rptHghParamtr1.frmName.eMaliat_paye)
                frmRpt.ShowDialog()
                frmRpt.Dispose()
            Case "rptMazaya"
                Dim frmRpt As New حقوق_و_دستمزد.rptHghParamtr1(حقوق_و_دستمزد.rptHghParamtr1.frmName.eMazaya)
                frmRpt.ShowDialog()
                frmRpt.Dispose()
            Case "rptMoavaghe"
                Dim frmRpt As New حقوق_و_دستمزد.rptHghParamtr1(حقوق_و_دستمزد.rptHghParamtr1.frmName.eMoavagh)
                frmRpt.ShowDialog()
                frmRpt.Dispose()
            Case "rptHghParamtr4"
                Dim frmRpt As New حقوق_و_دستمزد.rptHghParamtr1(حقوق_و_دستمزد.rptHghParamtr1.frmName.eParamtr4)
                frmRpt.ShowDialog()
                frmRpt.Dispose()
            Case "rptBank"
                Dim frmRpt As New حقوق_و_دستمزد.rptHghBnk()
                frmRpt.ShowDialog()
                frmRpt.Dispose()
            Case "rptKindMamoriat"
                Dim frm As New حقوق_و_دستمزد.rptEmpParamtr3(حقوق_و_دستمزد.rptEmpParamtr3.frmName.eKindMamoriat)
                frm.ShowDialog()
                frm.Dispose()
            Case "rptKindMorkhsi"
                Dim frm As New حقوق_و_دستمزد.rptEmpParamtr3(حقوق_و_دستمزد.rptEmpParamtr3.frmName.eKindMorkhsi)
                frm.ShowDialog()
                frm.Dispose()
            Case "rptkindMadrak"
                ' The key rptkindMadrak, with a lower-case k, opens the eKindMaharat variant of
                ' rptEmpParamtr3.
                Dim frm As New حقوق_و_دستمزد.rptEmpParamtr3(حقوق_و_دستمزد.rptEmpParamtr3.frmName.eKindMaharat)
                frm.ShowDialog()
                frm.Dispose()
            Case "rptTaravod"
                Dim frm As New حقوق_و_دستمزد.rptEmpMazaya(حقوق_و_دستمزد.rptEmpMazaya.frmName.eTaravod)
                frm.ShowDialog()
                frm.Dispose()
            Case "rptFogholade"
                Dim frm As New حقوق_و_دستمزد.rptEmpMazaya(حقوق_و_دستمزد.rptEmpMazaya.frmName.eFoogholade)
                frm.ShowDialog()
                frm.Dispose()
            Case "rptMashaghel"
                Dim frm As New حقوق_و_دستمزد.rptEmpMazaya(حقوق_و_دستمزد.rptEmpMazaya.frmName.eMashaghel)
                frm.ShowDialog()
                frm.Dispose()
            Case "rptElhaghSavabegh"
                Dim frm As New حقوق_و_دستمزد.rptEmpSavabgh
                frm.ShowDialog()
                frm.Dispose()
            Case "frmEnfsal"
                If frmEnfsal Is Nothing Then
                    frmEnfsal = New حقوق_و_دستمزد.empParamtr(حقوق_و_دستمزد.empParamtr.frmName.eEnfsal)
                    frmEnfsal.MdiParent = frmMain
                    frmEnfsal.Show()
                Else
                    frmEnfsal.Activate()
                End If
            Case Else
                ' An unknown key opens nothing and only shows an information message.
                Class_Library.MessageBox.ShowMessage("نام فرم برای کاربر توسط طراح وارد نشده است.", Class_Library.MessageBox.MessageDlgType.eInformation)
        End Select
    End Sub

#Region " MdiChild_Closing Method"
    ''' <summary>
    ''' Runs for the Closing event of every one of the 28 WithEvents fields. When e.Cancel is
    ''' already set, it returns at once: the form stays open, so its field must keep pointing to it.
    ''' Otherwise the next OpenForms call would find Nothing and create a second copy.
    ''' </summary>
    Sub MdiChild_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles frmPersonly.Closing, frmTakfol.Closing, frmMorkhsi.Closing, frmMamoriat.Closing, _
            frmTahsil.Closing, frmAmozesh.Closing, frmLbaskar.Closing, frmKindPost.Closing, _
            frmKindMorkhsi.Closing, frmKindMamoriat.Closing, frmKindMaharat.Closing, frmKindMadrak.Closing, _
            frmKindTakhasos.Closing, frmMoavaghe.Closing, frmVam.Closing, frmBank.Closing, _
            frmVahed.Closing, frmMarkz.Closing, frmKindLbaskar.Closing, frmEstekhdam.Closing, _
            frmEnfsal.Closing, frmKarkrd2.Closing, frmVamPerson.Closing, frmHokm.Closing, _
            frmFiled.Closing, frmMaliat.Closing, frmMazaya.Closing, frmKarkrd1.Closing
        'If Child (sender) Form is closing, perform all save and finalize work after checking e.Cancel.

        If e.Cancel Then Exit Sub

        ' Is compares object identity, so exactly one branch matches the closing form. Disposing
        ' it and then setting the field to Nothing is what makes OpenForms build a fresh instance
        ' next time. Every field in the Handles list has its own branch here.
        If sender Is frmEstekhdam Then
            frmEstekhdam.Dispose()
            frmEstekhdam = Nothing
        ElseIf sender Is frmMazaya Then
            frmMazaya.Dispose()
            frmMazaya = Nothing
        ElseIf sender Is frmFiled Then
            frmFiled.Dispose()
            frmFiled = Nothing
        ElseIf sender Is frmPersonly Then
            frmPersonly.Dispose()
            frmPersonly = Nothing
        ElseIf sender Is frmTakfol Then
            frmTakfol.Dispose()
            frmTakfol = Nothing
        ElseIf sender Is frmMorkhsi Then
            frmMorkhsi.Dispose()
            frmMorkhsi = Nothing
        ElseIf sender Is frmMamoriat Then
            frmMamoriat.Dispose()
            frmMamoriat = Nothing
        ElseIf sender Is frmTahsil Then
            frmTahsil.Dispose()
            frmTahsil = Nothing
        ElseIf sender Is frmMaliat Then
            frmMaliat.Dispose()
            frmMaliat = Nothing
        ElseIf sender Is frmEnfsal Then
            frmEnfsal.Dispose()
            frmEnfsal = Nothing
        ElseIf sender Is frmAmozesh Then
            frmAmozesh.Dispose()
            frmAmozesh = Nothing
        ElseIf sender Is frmKindPost Then
            frmKindPost.Dispose()
            frmKindPost = Nothing
        ElseIf sender Is frmKindMamoriat Then
            frmKindMamoriat.Dispose()
            frmKindMamoriat = Nothing
        ElseIf sender Is frmKindMorkhsi Then
            frmKindMorkhsi.Dispose()
            frmKindMorkhsi = Nothing
        ElseIf sender Is frmKindTakhasos Then
            frmKindTakhasos.Dispose()
            frmKindTakhasos = Nothing
        ElseIf sender Is frmMoavaghe Then
            frmMoavaghe.Dispose()
            frmMoavaghe = Nothing
        ElseIf sender Is frmLbaskar Then
            frmLbaskar.Dispose()
            frmLbaskar = Nothing
        ElseIf sender Is frmHokm Then
            frmHokm.Dispose()
            frmHokm = Nothing
        ElseIf sender Is frmKindMadrak Then
            frmKindMadrak.Dispose()
            frmKindMadrak = Nothing
        ElseIf sender Is frmKindMaharat Then
            frmKindMaharat.Dispose()
            frmKindMaharat = Nothing
        ElseIf sender Is frmVam Then
            frmVam.Dispose()
            frmVam = Nothing
        ElseIf sender Is frmBank Then
            frmBank.Dispose()
            frmBank = Nothing
        ElseIf sender Is frmVahed Then
            frmVahed.Dispose()
            frmVahed = Nothing
        ElseIf sender Is frmMarkz Then
            frmMarkz.Dispose()
            frmMarkz = Nothing
        ElseIf sender Is frmKindLbaskar Then
            frmKindLbaskar.Dispose()
            frmKindLbaskar = Nothing
        ElseIf sender Is frmKarkrd2 Then
            frmKarkrd2.Dispose()
            frmKarkrd2 = Nothing
        ElseIf sender Is frmKarkrd1 Then
            frmKarkrd1.Dispose()
            frmKarkrd1 = Nothing
        ElseIf sender Is frmVamPerson Then
            frmVamPerson.Dispose()
            frmVamPerson = Nothing
        End If

        ' After child form is closed, unload the form object and set it to nothing.

    End Sub
#End Region

    ''' <summary>
    ''' Copies the saved font setting My.Settings.xFont into GeneralModule.SetFont.
    ''' </summary>
    Sub SetFontEmp(ByVal value As Font)
        ' Any exception raised by reading the setting or assigning the font is caught and ignored,
        ' so the caller never sees a failure.
        Try
            حقوق_و_دستمزد.GeneralModule.SetFont = My.Settings.xFont
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends the toolbar refresh action to the active MDI child through its clsForm method.
    ''' </summary>
    Sub EmpRefresh_Click()
        Try
            Dim Form As clsForm
            ' If no child is active, the cast yields Nothing and the call below throws. If the
            ' active child is not a clsForm, the cast itself throws. The empty Catch swallows both
            ' cases, so the click does nothing.
            Form = CType(sysMain.ActiveMdiChild, clsForm)
            Form.btnRefresh_Click()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same forwarding pattern as EmpRefresh_Click, calling btnPrint_Click on the active child and
    ''' ignoring any failure.
    ''' </summary>
    Sub EmpPrint_Click()
        Try
            Dim Form As clsForm
            Form = CType(sysMain.ActiveMdiChild, clsForm)
            Form.btnPrint_Click()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same forwarding pattern, calling btnHelp_Click on the active child.
    ''' </summary>
    Sub EmpHelp_Click()
        Try
            Dim Form As clsForm
            Form = CType(sysMain.ActiveMdiChild, clsForm)
            Form.btnHelp_Click()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Copies the active child's print and refresh flags onto the toolbar buttons of sysMain. It
    ''' expects an active MDI child that is a clsForm; unlike the click routines it has no Try, so a
    ''' missing or non-clsForm child raises an exception to the caller.
    ''' </summary>
    Sub EmpMdiChildActivate_Click()
        Dim Form As clsForm
        Form = CType(sysMain.ActiveMdiChild, clsForm)

        ' Both print buttons take their Enabled state from btnPrintEnabled. Visibility comes from
        ' separate flags: btnPrintVisible for btnPrint and btnPrint2Visible for btnPrint2.
        sysMain.btnPrint.Enabled = Form.btnPrintEnabled
        sysMain.btnPrint.Visible = Form.btnPrintVisible
        sysMain.btnPrint2.Enabled = Form.btnPrintEnabled
        sysMain.btnPrint2.Visible = Form.btnPrint2Visible
        sysMain.btnRefresh.Enabled = Form.btnRefreshEnabled
    End Sub

    ''' <summary>
    ''' Deletes the active payroll month from tblHghMon in two phases. First it checks that more
    ''' than one month exists, then it asks for confirmation and deletes inside a transaction.
    ''' Afterwards it reloads the active and input month and year in GeneralModule.
    ''' </summary>
    Private Sub DelHghMonth()
        Dim c As Integer
        Dim dr As SqlClient.SqlDataReader
        ' The same command object is reused later for the DELETE by changing its CommandText, so
        ' it stays bound to DBEMP throughout.
        Dim com As New SqlClient.SqlCommand("SELECT COUNT(*) FROM tblHghMon", DBEMP)
        Try
            dr = com.ExecuteReader
            dr.Read()
            ' With three rows, c is 3 and the method goes on to the prompt. With one row, c is 1:
            ' the error message appears here and the check after the Try stops the method, so the
            ' last remaining month is never deleted.
            c = dr.Item(0)
            If c <= 1 Then Class_Library.MessageBox.ShowMessage("امکان حذف دوره حقوق و دستمزد ماهیانگین وجود ندارد.", Class_Library.MessageBox.MessageDlgType.eError)
        Catch ex As SqlClient.SqlException
            ' If the count query fails, c keeps its default of 0. The c <= 1 check below then ends
            ' the method after this message, without a second prompt.
            Class_Library.MessageBox.ShowMessage(ex.Message, Class_Library.MessageBox.MessageDlgType.eError)
        Finally
            ' The reader must be closed before the DELETE runs, because a SqlConnection cannot run
            ' another command while a reader on it is still open.
            If dr IsNot Nothing Then dr.Close()
        End Try
        If c <= 1 Then Exit Sub

        ' The month name shown in the prompt is looked up for MonthEmpActive + 1, while the Id
        ' below uses MonthEmpActive unchanged. For example, MonthEmpActive 6 shows the name for 7
        ' and deletes Id "Y-6", where Y is YearEmpActive.
        If Class_Library.MessageBox.ShowMessage("با حذف دوره ماهیانگین " & Class_Library.clsDate.GetMonthName(حقوق_و_دستمزد.GeneralModule.MonthEmpActive + 1) & " کلیه پرداخت های آن حذف خواهد شد. آیا حذف ادامه یابد؟", Class_Library.MessageBox.MessageDlgType.eYesNo) = Windows.Forms.DialogResult.OK Then
            ' The row key is the text year, a hyphen and month, built from the active values in
            ' GeneralModule, so only the row for the active period matches.
            com.CommandText = "DELETE FROM tblHghMon WHERE Id = '" & حقوق_و_دستمزد.GeneralModule.YearEmpActive & "-" & حقوق_و_دستمزد.GeneralModule.MonthEmpActive & "'"
            Dim tran As SqlClient.SqlTransaction
            Try
                tran = DBEMP.BeginTransaction
                ' A command run on a connection that has an open local transaction must have that
                ' transaction assigned to it, or ExecuteNonQuery throws.
                com.Transaction = tran
                com.ExecuteNonQuery()
                ' The month and year are reloaded only after Commit, so GeneralModule picks up a
                ' new active period only when the delete has actually been saved.
                tran.Commit()
                حقوق_و_دستمزد.GeneralModule.GetMonthYearActive()
                حقوق_و_دستمزد.GeneralModule.GetMonthYearIn()
                Class_Library.MessageBox.ShowMessage("حذف با موفقیت انجام شد.", Class_Library.MessageBox.MessageDlgType.eInformation)
            Catch ex As SqlClient.SqlException
                Class_Library.MessageBox.ShowMessage(ex.Message, Class_Library.MessageBox.MessageDlgType.eError)
                ' On a database error the message is shown first, then the transaction is rolled
                ' back, so tblHghMon keeps the month row.
                tran.Rollback()
            Finally
                tran.Dispose()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Runs the sp_tblHghFile stored procedure inside a transaction to carry data into the next
    ''' year, then reports success or the reason it failed.
    ''' </summary>
    Private Sub ExportFiled()
        ' In VB the + operator binds tighter than &, so the year is incremented as a number before
        ' it is joined to the text. For example, YearEmpActive 10 produces "EXEC sp_tblHghFile
        ' 11,10", with the target year first and the source year second.
        Dim com As New SqlClient.SqlCommand("EXEC sp_tblHghFile " & حقوق_و_دستمزد.GeneralModule.YearEmpActive + 1 & "," & حقوق_و_دستمزد.GeneralModule.YearEmpActive, DBEMP)
        Dim tran As SqlClient.SqlTransaction
        Try
            tran = DBEMP.BeginTransaction
            ' As in DelHghMonth, the command must be given the open transaction before it can run
            ' on DBEMP.
            com.Transaction = tran
            com.ExecuteNonQuery()
            tran.Commit()
            Class_Library.MessageBox.ShowMessage("اطلاعات با موفقیت به سال جدید انتقال یافت.", Class_Library.MessageBox.MessageDlgType.eInformation)
        Catch ex As SqlClient.SqlException
            ' SQL Server error 2627 is a primary key or unique constraint violation. Here it is
            ' reported as data already existing in the destination year; every other SQL error
            ' shows its own message.
            If ex.Number = 2627 Then
                Class_Library.MessageBox.ShowMessage("در سال مقصد اطلاعات وارد شده بود.", Class_Library.MessageBox.MessageDlgType.eError)
            Else
                Class_Library.MessageBox.ShowMessage(ex.Message, Class_Library.MessageBox.MessageDlgType.eError)
            End If
            ' Rollback discards anything the procedure wrote before the failure, so a failed
            ' transfer leaves the destination year as it was.
            tran.Rollback()
        Finally
            tran.Dispose()
        End Try
    End Sub

#End Region

End Module
End Namespace
