' Turns a command name from the main window into an open screen, as part of the sysMain form.
' OpenForms looks at the first three characters to choose a module. It then either builds a
' document form itself or passes the rest of the name to that module's helper class, and names
' with no known prefix fall into a long Select of report and management screens. Document and
' management screens open as non-modal MDI children through Show, while report filter screens open
' modally through ShowDialog. Fields on the class such as frmSanad, frmFactor and the rpt/mis
' window fields hold the opened forms, and some of those fields also stop a second copy of a
' window from opening.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Environment
Imports System.Data.SqlTypes
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.ReportSource
Namespace الماس
Partial Public Class sysMain
    Inherits System.Windows.Forms.Form

#Region " ................... Open Form Method .. "
    ''' <summary>
    ''' Routes a command name to a screen by its first three characters. sys and bar names go to
    ''' their helper classes. A helper class gets the name without those three characters, as the
    ''' literal keys it tests. acc, str and Bank names open document forms here or pass on to a
    ''' helper. mis and emp names go to helpers, and every other name is matched in the final
    ''' Select. NoInlining stops the JIT from folding this method into its callers, so it always
    ''' keeps its own stack frame.
    ''' </summary>
    <MethodImplAttribute(MethodImplOptions.NoInlining)> _
    Private Sub OpenForms(ByVal NameOfForm As String)

        ' The NameOfForm <> "" test comes first, and AndAlso short-circuits, so an empty name
        ' never reaches Substring. In VB, Nothing compares equal to "", so a null name skips the
        ' test too. Any other name shorter than three characters makes Substring(0, 3) throw
        ' ArgumentOutOfRangeException, so callers must pass at least three characters.
        If NameOfForm <> "" AndAlso NameOfForm.Substring(0, 3) = الماس.Enter.sys Then
            ' For a seven-character name, Substring(3) hands the helper its last four characters.
            ' The Exit Sub matters because these first two prefix tests stand outside the
            ' If/ElseIf chain below. Without it, the same name would be tested again by that chain
            ' and could end at the final Select's "not defined" message.
            clsOpenSYS.OpenForms(NameOfForm.Substring(3)) : Exit Sub
        End If
        ' This is the same hand-off for the bar prefix, and its Exit Sub keeps the name out of the
        ' chain below for the same reason as the sys test.
        If NameOfForm <> "" AndAlso NameOfForm.Substring(0, 3) = الماس.Enter.bar Then
            clsOpenBar.OpenForms(NameOfForm.Substring(3)) : Exit Sub
        End If


        ' 'acc
        If NameOfForm <> "" AndAlso NameOfForm.Substring(0, 3) = الماس.Enter.acc Then

            ' Inside the acc branch the Select compares the whole name, not the stripped one, so
            ' these Case constants include the prefix. The helper in Case Else gets the stripped
            ' name. An acc name without its own Case here goes to clsOpenACC and never reaches the
            ' final Select at the bottom.
            Select Case NameOfForm
                Case الماس.Enter.accSanad
                    ' frmSanad is one field shared by all three voucher cases. Each request builds
                    ' a new accSanad and points the field at it, so the field holds only the most
                    ' recent voucher window, while earlier ones stay open as separate MDI
                    ' children.
                    frmSanad = New accSanad
                    ' Show returns at once and leaves the form as a non-modal MDI child. This case
                    ' uses frmMain as the parent, while the next two cases use Me.
                    frmSanad.MdiParent = frmMain
                    frmSanad.Show()
                Case الماس.Enter.accFirstSanad
                    ' When IsClosedYear returns True, the method returns before any form is built.
                    ' This guard is repeated in the next case, so neither of these two commands
                    ' opens anything on a closed year.
                    If clsGeneralModule.IsClosedYear = True Then Exit Sub
                    frmSanad = New accSanad
                    frmSanad.MdiParent = Me
                    ' The properties are set before Show so the form already has them when it
                    ' loads. When Y_FirstSanad is anything other than -1, that value becomes
                    ' S_Sanad, with edtSanadEf set to True and inEdit set to False. When it is -1,
                    ' S_Sanad is set to -5 instead.
                    If sysLogin.Y_FirstSanad <> -1 Then
                        frmSanad.S_Sanad = sysLogin.Y_FirstSanad
                        frmSanad.edtSanadEf = True
                        frmSanad.inEdit = False
                    Else
                        frmSanad.S_Sanad = -5
                    End If
                    frmSanad.Show()
                Case الماس.Enter.accSanadKhtam
                    If clsGeneralModule.IsClosedYear = True Then Exit Sub
                    frmSanad = New accSanad
                    frmSanad.MdiParent = Me
                    ' This case differs from accFirstSanad only in passing -4 as S_Sanad and in
                    ' skipping the Y_FirstSanad lookup. The value is handed to accSanad unchanged.
                    frmSanad.S_Sanad = -4
                    frmSanad.Show()
                Case Else
                    clsOpenACC.OpenForms(NameOfForm.Substring(3))
            End Select
            '##############################################
        ElseIf NameOfForm <> "" AndAlso NameOfForm.Substring(0, 3) = الماس.Enter.str Then

            ' One form class, strFactor, serves every str document here. Only the FactorKinds
            ' value given to its constructor changes between cases. As in the acc branch, each
            ' Case constant is matched against the full name, prefix included.
            Select Case NameOfForm
                Case الماس.Enter.strForoshKala
                    ' frmFactor is overwritten on every str request. After two documents are
                    ' opened, it refers only to the second, though both windows stay open. Every
                    ' str case parents its form to frmMain.
                    frmFactor = New strFactor(strFactor.FactorKinds.ForoshKala)
                    frmFactor.MdiParent = frmMain
                    frmFactor.Show()
                Case الماس.Enter.strMarjoeThoroosh
                    frmFactor = New strFactor(strFactor.FactorKinds.MarjoForosh)
                    frmFactor.MdiParent = frmMain
                    frmFactor.Show()
                Case الماس.Enter.strHavaleFoori
                    frmFactor = New strFactor(strFactor.FactorKinds.ForoshAmani)
                    frmFactor.MdiParent = frmMain
                    frmFactor.Show()
                Case الماس.Enter.strFactorPish
                    frmFactor = New strFactor(strFactor.FactorKinds.PishFactor)
                    frmFactor.MdiParent = frmMain
                    frmFactor.Show()
                Case الماس.Enter.strKharidKala
                    frmFactor = New strFactor(strFactor.FactorKinds.KharidKala)
                    frmFactor.MdiParent = frmMain
                    frmFactor.Show()
                Case الماس.Enter.strMarjoeKharid
                    frmFactor = New strFactor(strFactor.FactorKinds.MarjoKharid)
                    frmFactor.MdiParent = frmMain
                    frmFactor.Show()
                Case الماس.Enter.strSefaresheKharid
                    frmFactor = New strFactor(strFactor.FactorKinds.SefareshKharid)
                    frmFactor.MdiParent = frmMain
                    frmFactor.Show()
                Case الماس.Enter.strRasidAnbar
                    frmFactor = New strFactor(strFactor.FactorKinds.RasidAnbar)
                    frmFactor.MdiParent = frmMain
                    frmFactor.Show()
                Case الماس.Enter.strHavaleAnbar
                    frmFactor = New strFactor(strFactor.FactorKinds.HavaleAnbar)
                    frmFactor.MdiParent = frmMain
                    frmFactor.Show()
                Case الماس.Enter.strRasidEnteghali
                    frmFactor = New strFactor(strFactor.FactorKinds.RasidEnteghali)
                    frmFactor.MdiParent = frmMain
                    frmFactor.Show()
                Case الماس.Enter.strHavaleMasraf
                    frmFactor = New strFactor(strFactor.FactorKinds.HavaleMasraf)
                    frmFactor.MdiParent = frmMain
                    frmFactor.Show()
                Case الماس.Enter.strGhabzBargasht
                    frmFactor = New strFactor(strFactor.FactorKinds.GhabzBargasht)
                    frmFactor.MdiParent = frmMain
                    frmFactor.Show()
                Case الماس.Enter.strVorodTolid
                    frmFactor = New strFactor(strFactor.FactorKinds.VorodTolid)
                    frmFactor.MdiParent = frmMain
                    frmFactor.Show()
                ' TadilKasr and TadilEzafe follow the same three steps as the kinds above. Adding
                ' another kind means a new Enter constant, a FactorKinds value and a Case placed
                ' before Case Else; otherwise the name falls through to the helper.
                Case الماس.Enter.strTadilKasr
                    frmFactor = New strFactor(strFactor.FactorKinds.TadilKasr)
                    frmFactor.MdiParent = frmMain
                    frmFactor.Show()
                Case الماس.Enter.strTadilEzafe
                    frmFactor = New strFactor(strFactor.FactorKinds.TadilEzafe)
                    frmFactor.MdiParent = frmMain
                    frmFactor.Show()
                Case Else
                    ' str names with no Case above go to clsOpenSTR with their first three
                    ' characters removed, and they never reach the final Select.
                    clsOpenSTR.OpenForms(NameOfForm.Substring(3))
            End Select
            '#############################################
        ElseIf NameOfForm <> "" AndAlso NameOfForm.Substring(0, 3) = الماس.Enter.Bank Then
            ' The Bank branch works like acc and str, but it spreads across four form classes:
            ' cbnDP, cbnKhadamat, cbnEnteghal and cbnCheckDP. Each class chooses its screen
            ' through its own frmName enum, passed to its constructor.
            Select Case NameOfForm
                Case الماس.Enter.BankDaryaft
                    ' Receipt and payment forms go into separate fields, frmD and frmP. Opening
                    ' one therefore does not replace the reference to the other, and both are
                    ' parented to Me.
                    frmD = New cbnDP(cbnDP.frmName.Daryaft)
                    frmD.MdiParent = Me
                    frmD.Show()
                Case الماس.Enter.BankPardakht
                    frmP = New cbnDP(cbnDP.frmName.Pardakht)
                    frmP.MdiParent = Me
                    frmP.Show()
                Case الماس.Enter.BankKhadamat
                    ' cbnKhadamat is built with its only frmName value used here, and it is stored
                    ' in frmKh with Me as parent.
                    frmKh = New cbnKhadamat(cbnKhadamat.frmName.Khadamat)
                    frmKh.MdiParent = Me
                    frmKh.Show()
                Case الماس.Enter.BankAshkhasHa
                    ' cbnEnteghal backs three commands, using Ashkhas, Hesabha and PCheckM, and
                    ' each is stored in its own field. The first is parented to Me, and the other
                    ' two to frmMain.
                    frmAshkhas = New cbnEnteghal(cbnEnteghal.frmName.Ashkhas)
                    frmAshkhas.MdiParent = Me
                    frmAshkhas.Show()
                Case الماس.Enter.BankHesabHa
                    frmHesabha = New cbnEnteghal(cbnEnteghal.frmName.Hesabha)
                    frmHesabha.MdiParent = frmMain
                    frmHesabha.Show()
                Case الماس.Enter.BankPayCheckMukh
                    frmPCheckM = New cbnEnteghal(cbnEnteghal.frmName.PCheckM)
                    frmPCheckM.MdiParent = frmMain
                    frmPCheckM.Show()
                Case الماس.Enter.BankDaryaftCheck
                    ' The two check commands share frmCheckDP and differ only in Daryafti versus
                    ' Pardakhti. Opening the second points the field at it, while the first window
                    ' stays open.
                    frmCheckDP = New cbnCheckDP(cbnCheckDP.frmName.Daryafti)
                    frmCheckDP.MdiParent = frmMain
                    frmCheckDP.Show()
                Case الماس.Enter.BankpardakhtCheck
                    frmCheckDP = New cbnCheckDP(cbnCheckDP.frmName.Pardakhti)
                    frmCheckDP.MdiParent = frmMain
                    frmCheckDP.Show()
                Case Else
                    ' Bank-prefixed names with no Case here go to clsOpenCBN with their first
                    ' three characters removed.
                    clsOpenCBN.OpenForms(NameOfForm.Substring(3))
            End Select
            '##############################################
        ElseIf NameOfForm <> "" AndAlso NameOfForm.Substring(0, 3) = الماس.Enter.mis Then
            ' mis names go straight to clsOpenMIS with no local cases. Here Exit Sub ends the
            ' method just as reaching End If would, because nothing runs after the chain.
            clsOpenMIS.OpenForms(NameOfForm.Substring(3)) : Exit Sub
            '##############################################
        ElseIf NameOfForm <> "" AndAlso NameOfForm.Substring(0, 3) = الماس.Enter.emp Then
            ' emp names likewise go to clsOpenEmp with their first three characters removed.
            clsOpenEmp.OpenForms(NameOfForm.Substring(3))
        Else
            ' This Select sees only names whose first three characters matched none of the
            ' prefixes above, plus empty and Nothing names. A constant listed here can match only
            ' if its value does not begin with one of those prefixes, whatever its identifier
            ' looks like. Select Case runs only the first Case whose value matches.
            Select Case NameOfForm
                Case الماس.Enter.accSearchDocumentSharh
                    ' The field keeps the open search window, so a repeated command calls Activate
                    ' on it rather than building a second copy. A new window is built only while
                    ' the field is Nothing.
                    If frmSearchSharh Is Nothing Then
                        frmSearchSharh = New سیستمی.sysSearchInSanads
                        frmSearchSharh.MdiParent = Me
                        frmSearchSharh.Show()
                    Else
                        frmSearchSharh.Activate()
                    End If
                Case الماس.Enter.rptAccSanads
                    ' Report filter screens open modally: ShowDialog blocks until the user closes
                    ' them. WinForms hides rather than disposes a form shown with ShowDialog, so
                    ' the following Dispose releases its window handle and resources at once. The
                    ' variable's scope ends with the Case.
                    Dim myrptfrmAccSanads As New مالی.rptfrmAccSanads
                    myrptfrmAccSanads.ShowDialog()
                    myrptfrmAccSanads.Dispose()
                Case الماس.Enter.rptAccDaftar
                    Dim myrptfrmAccDaftar As New مالی.rptfrmAccDaftar
                    myrptfrmAccDaftar.ShowDialog()
                    myrptfrmAccDaftar.Dispose()
                Case الماس.Enter.rptAccSarfasl
                    Dim myrptfrmAccSarfasl As New مالی.rptfrmAccSarfasl("1")
                    myrptfrmAccSarfasl.ShowDialog()
                    myrptfrmAccSarfasl.Dispose()
                Case الماس.Enter.rptAccMande
                    Dim myrptfrmAccMande As New مالی.rptfrmAccMande
                    myrptfrmAccMande.ShowDialog()
                    myrptfrmAccMande.Dispose()
                Case الماس.Enter.rptAccCheck
                    Dim myrptfrmAccCheck As New مالی.rptfrmAccCheck
                    myrptfrmAccCheck.ShowDialog()
                    myrptfrmAccCheck.Dispose()
                Case الماس.Enter.rptAccPrsnCheck
                    Dim myrptfrmAccPrsnCheck As New مالی.rptfrmAccPrsnCheck
                    myrptfrmAccPrsnCheck.ShowDialog()
                    myrptfrmAccPrsnCheck.Dispose()
                Case الماس.Enter.rptMisCheck
                    ' rptMisCheck uses the same keep-and-activate check as the search window. It
                    ' opens as a non-modal MDI child of Me rather than as a dialog.
                    If rptMisCheck Is Nothing Then
                        rptMisCheck = New مدیریت.misCheck
                        rptMisCheck.MdiParent = Me
                        rptMisCheck.Show()
                    Else
                        rptMisCheck.Activate()
                    End If
                Case الماس.Enter.rptAccDaraii
                    Dim myrptfrmAccDarayi As New مالی.rptfrmAccDarayi(1)
                    myrptfrmAccDarayi.ShowDialog()
                    myrptfrmAccDarayi.Dispose()
                Case الماس.Enter.rptAccNewsPaper
                    Dim myrptfrmAccNewsPaper As New مالی.rptfrmAccNewsPaper
                    myrptfrmAccNewsPaper.ShowDialog()
                    myrptfrmAccNewsPaper.Dispose()
                Case الماس.Enter.rptAccTestMande
                    ' rptAccTestMande and rptAccTestMande1 open the same dialog class and differ
                    ' only in the constructor argument, 0 or 1. The variable name can repeat
                    ' because each Case block has its own scope.
                    Dim myrptfrmAccTestMande As New مالی.rptfrmAccTestMande(0)
                    myrptfrmAccTestMande.ShowDialog()
                    myrptfrmAccTestMande.Dispose()
                Case الماس.Enter.rptAccTestMande1
                    Dim myrptfrmAccTestMande As New مالی.rptfrmAccTestMande(1)
                    myrptfrmAccTestMande.ShowDialog()
                    myrptfrmAccTestMande.Dispose()
                Case الماس.Enter.rptAccPriodSanad
                    Dim myrptfrmPriodSanad As New مالی.rptfrmPriodSanad
                    myrptfrmPriodSanad.ShowDialog()
                    myrptfrmPriodSanad.Dispose()
                Case الماس.Enter.rptAccTarazSodZian
                    ' rptfrmAccTarazSodZian backs three commands: 0 here, 2 for
                    ' rptAccTarazTradeParty and 1 for rptAccMonthlyTaraz. Each is shown modally
                    ' through ShowDialog.
                    Dim myrptfrmAccTarazSodZian As New مالی.rptfrmAccTarazSodZian(0)
                    myrptfrmAccTarazSodZian.ShowDialog()
                Case الماس.Enter.rptAccTarazTradeParty
                    Dim myrptfrmAccTarazSodZianTradeParty As New مالی.rptfrmAccTarazSodZian(2)
                    myrptfrmAccTarazSodZianTradeParty.ShowDialog()
                Case الماس.Enter.rptAccDiffTaraz
                    Dim myrptfrmAccDiffTaraz As New مالی.rptfrmAccDiffTaraz
                    myrptfrmAccDiffTaraz.ShowDialog()
                Case الماس.Enter.rptAcc8Taraz
                    Dim myrptfrmAcc8Taraz As New مالی.rptfrmAcc8Taraz
                    myrptfrmAcc8Taraz.ShowDialog()
                Case الماس.Enter.rptAccMonthlyTaraz
                    Dim myrptfrmAccTarazSodZian As New مالی.rptfrmAccTarazSodZian(1)
                    myrptfrmAccTarazSodZian.ShowDialog()
                Case الماس.Enter.rptAccMonth
                    Dim myrptfrmAccMonth As New مالی.rptfrmAccMonth
                    myrptfrmAccMonth.ShowDialog()
                Case الماس.Enter.rptStrMojodi
                    Dim myrptfrmStrMojodi As New انبار.rptfrmStrMojodi
                    myrptfrmStrMojodi.ShowDialog()
                    myrptfrmStrMojodi.Dispose()
                Case الماس.Enter.rptStrFasli
                    Dim myrptfrmStrFasli As New انبار.rptfrmStrFasli
                    myrptfrmStrFasli.ShowDialog()
                    myrptfrmStrFasli.Dispose()
                Case الماس.Enter.rptStrMantagh
                    Dim myrptfrmStrMantagh As New انبار.rptfrmStrMantagh
                    myrptfrmStrMantagh.ShowDialog()
                    myrptfrmStrMantagh.Dispose()
                Case الماس.Enter.rptStrAmarSanads
                    Dim myrptfrmStrAmarSanads As New انبار.rptfrmStrAmarSanads
                    myrptfrmStrAmarSanads.ShowDialog()
                    myrptfrmStrAmarSanads.Dispose()
                Case الماس.Enter.rptStrKardex
                    Dim myrptfrmStrKardeX As New انبار.rptfrmStrKardeX
                    myrptfrmStrKardeX.ShowDialog()
                    myrptfrmStrKardeX.Dispose()
                Case الماس.Enter.rptStrListVaredeSadere
                    ' rptfrmStrListVaredeSadere takes 1 for rptStrListVaredeSadere and 0 for
                    ' rptStrVaredeSadere. The currency dialog rptfrmArzVaredeSadere below uses the
                    ' same 1/0 split for RptArzVarede and rptArzSadere.
                    Dim myrptfrmStrListVaredeSadere As New انبار.rptfrmStrListVaredeSadere(1)
                    myrptfrmStrListVaredeSadere.ShowDialog()
                    myrptfrmStrListVaredeSadere.Dispose()
                Case الماس.Enter.rptStrVaredeSadere
                    Dim myrptfrmStrListVaredeSadere As New انبار.rptfrmStrListVaredeSadere(0)
                    myrptfrmStrListVaredeSadere.ShowDialog()
                    myrptfrmStrListVaredeSadere.Dispose()
                Case الماس.Enter.RptArzVarede
                    Dim myrptfrmArzVaredeSadere As New ارزی.rptfrmArzVaredeSadere(1)
                    myrptfrmArzVaredeSadere.ShowDialog()
                    myrptfrmArzVaredeSadere.Dispose()
                Case الماس.Enter.rptArzSadere
                    Dim myrptfrmArzVaredeSadere As New ارزی.rptfrmArzVaredeSadere(0)
                    myrptfrmArzVaredeSadere.ShowDialog()
                    myrptfrmArzVaredeSadere.Dispose()
                Case الماس.Enter.rptStrAmarKala
                    ' rptfrmStrAmarKalaPrsn gets 0 here and again for rptStrKharidFroshPrsn, so
                    ' those two commands open the same view. rptStrAmarKalaPrsn passes 1.
                    Dim myrptStrAmarKalaPrsn As New انبار.rptfrmStrAmarKalaPrsn(0)
                    myrptStrAmarKalaPrsn.ShowDialog()
                    myrptStrAmarKalaPrsn.Dispose()
                Case الماس.Enter.rptArzTafsili
                    ' rptfrmArzHsbTafPrsn is built with no argument, and the rptArzHsbTafPrsn
                    ' command further down builds the same class the same way.
                    Dim myrptfrmArzHsbTafPrsn As New ارزی.rptfrmArzHsbTafPrsn
                    myrptfrmArzHsbTafPrsn.ShowDialog()
                    myrptfrmArzHsbTafPrsn.Dispose()
                Case الماس.Enter.rptStrPeriod
                    Dim myrptfrmStrPeriod As New انبار.rptfrmStrPeriod
                    myrptfrmStrPeriod.ShowDialog()
                    myrptfrmStrPeriod.Dispose()
                Case الماس.Enter.rptStrMojodi
                    Dim myrptfrmStrMojodi As New انبار.rptfrmStrMojodi
                    myrptfrmStrMojodi.ShowDialog()
                    myrptfrmStrMojodi.Dispose()
                Case الماس.Enter.rptStrAmarSanads
                    Dim myrptfrmStrAmarSanads As New انبار.rptfrmStrAmarSanads
                    myrptfrmStrAmarSanads.ShowDialog()
                    myrptfrmStrAmarSanads.Dispose()
                Case الماس.Enter.rptStrAnbar
                    Dim myrptfrmStrAnbar As New انبار.rptfrmStrAnbar
                    myrptfrmStrAnbar.ShowDialog()
                    myrptfrmStrAnbar.Dispose()
                Case الماس.Enter.rptStrKala
                    Dim myrptfrmStrKala As New انبار.rptfrmStrKala
                    myrptfrmStrKala.ShowDialog()
                    myrptfrmStrKala.Dispose()
                Case الماس.Enter.rptStrForoosh
                    Dim myrptfrmStrAmarForoosh As New انبار.rptfrmStrAmarForoosh
                    myrptfrmStrAmarForoosh.ShowDialog()
                    myrptfrmStrAmarForoosh.Dispose()
                Case الماس.Enter.rptStrKharid
                    Dim myrptfrmStrAmarKharid As New انبار.rptfrmStrAmarKharid
                    myrptfrmStrAmarKharid.ShowDialog()
                    myrptfrmStrAmarKharid.Dispose()
                Case الماس.Enter.RptStrGrpKala
                    Dim myrptfrmStrAmarGrpKala As New انبار.rptfrmStrAmarGrpKala
                    myrptfrmStrAmarGrpKala.ShowDialog()
                    myrptfrmStrAmarGrpKala.Dispose()
                Case الماس.Enter.rptStrAmarKalaPrsn
                    Dim myrptStrAmarKalaPrsn As New انبار.rptfrmStrAmarKalaPrsn(1)
                    myrptStrAmarKalaPrsn.ShowDialog()
                    myrptStrAmarKalaPrsn.Dispose()
                Case الماس.Enter.rptStrKharidFroshPrsn
                    Dim myrptStrAmarKalaPrsn As New انبار.rptfrmStrAmarKalaPrsn(0)
                    myrptStrAmarKalaPrsn.ShowDialog()
                    myrptStrAmarKalaPrsn.Dispose()
                Case الماس.Enter.rptAccTaraz
                    Dim myrptfrmAccTaraz As New مالی.rptfrmAccTaraz
                    myrptfrmAccTaraz.ShowDialog()
                    myrptfrmAccTaraz.Dispose()
                Case الماس.Enter.rptAccTarazPrsn
                    ' rptfrmAccTarazPrsn takes 0 for rptAccTarazPrsn and 1 for rptAccTarazGroup.
                    ' rptfrmAccHsbPrsn below uses the same 0/1 split for rptAccHsbPrsn and
                    ' rptAccHsbGroup.
                    Dim myrptfrmAccTarazPrsn As New مالی.rptfrmAccTarazPrsn(0)
                    myrptfrmAccTarazPrsn.ShowDialog()
                    myrptfrmAccTarazPrsn.Dispose()
                Case الماس.Enter.rptAccTarazGroup
                    Dim myrptfrmAccTarazPrsn As New مالی.rptfrmAccTarazPrsn(1)
                    myrptfrmAccTarazPrsn.ShowDialog()
                    myrptfrmAccTarazPrsn.Dispose()
                Case الماس.Enter.rptArzTaraz
                    Dim myrptfrmArzTarazPrsn As New ارزی.rptfrmArzTarazPrsn
                    myrptfrmArzTarazPrsn.ShowDialog()
                    myrptfrmArzTarazPrsn.Dispose()
                Case الماس.Enter.rptArzHesabHa
                    Dim myrptfrmArzHesabHa As New ارزی.rptfrmArzHesabHa
                    myrptfrmArzHesabHa.ShowDialog()
                    myrptfrmArzHesabHa.Dispose()
                Case الماس.Enter.rptAccHsbPrsn
                    Dim myrptfrmAccHsbPrsn As New مالی.rptfrmAccHsbPrsn(0)
                    myrptfrmAccHsbPrsn.ShowDialog()
                    myrptfrmAccHsbPrsn.Dispose()
                Case الماس.Enter.rptAccHsbGroup
                    Dim myrptfrmAccHsbPrsn As New مالی.rptfrmAccHsbPrsn(1)
                    myrptfrmAccHsbPrsn.ShowDialog()
                    myrptfrmAccHsbPrsn.Dispose()
                Case الماس.Enter.rptArzHsbTafPrsn
                    Dim myrptfrmArzHsbTafPrsn As New ارزی.rptfrmArzHsbTafPrsn
                    myrptfrmArzHsbTafPrsn.ShowDialog()
                    myrptfrmArzHsbTafPrsn.Dispose()
                Case الماس.Enter.rptArzHsbPrsn
                    Dim myrptfrmArzHsbPrsn As New ارزی.rptfrmArzHsbPrsn
                    myrptfrmArzHsbPrsn.ShowDialog()
                    myrptfrmArzHsbPrsn.Dispose()
                Case الماس.Enter.rptAccRizMon
                    Dim myrptfrmAccRizMon As New مالی.rptfrmAccRizMon
                    myrptfrmAccRizMon.ShowDialog()
                    myrptfrmAccRizMon.Dispose()
                Case الماس.Enter.rptAccRizTaf
                    Dim myrptfrmAccRizTaf As New مالی.rptfrmAccRizTaf
                    myrptfrmAccRizTaf.ShowDialog()
                    myrptfrmAccRizTaf.Dispose()
                Case الماس.Enter.rptAccKolMonTaf
                    ' Like rptfrmAccSarfasl above, this dialog takes a string argument rather than
                    ' an integer, passed through unchanged.
                    Dim myrptfrmAccKolMonTaf As New مالی.rptfrmAccKolMonTaf("1")
                    myrptfrmAccKolMonTaf.ShowDialog()
                    myrptfrmAccKolMonTaf.Dispose()
                Case الماس.Enter.rptStrMojFirst
                    Dim myrptfrmStrMojFirst As New انبار.rptfrmStrMojFirst
                    myrptfrmStrMojFirst.ShowDialog()
                    myrptfrmStrMojFirst.Dispose()
                Case الماس.Enter.rptStrFMonth
                    ' rptfrmStrFMonth gets 0 here and 1 for rptStrEtlafate near the end of this
                    ' Select.
                    Dim myrptfrmStrFMonth As New انبار.rptfrmStrFMonth(0)
                    myrptfrmStrFMonth.ShowDialog()
                    myrptfrmStrFMonth.Dispose()
                Case الماس.Enter.rptAccAmarChecksPrsn
                    Dim myrptfrmAccAmarChecksPrsn As New مالی.rptfrmAccAmarChecksPrsn
                    myrptfrmAccAmarChecksPrsn.ShowDialog()
                    myrptfrmAccAmarChecksPrsn.Dispose()
                Case الماس.Enter.rptAccViewHsb
                    Dim myrptfrmAccViewHsb As New مالی.rptfrmAccViewHsb
                    myrptfrmAccViewHsb.ShowDialog()
                    myrptfrmAccViewHsb.Dispose()
                Case الماس.Enter.rptStrUnderSefaresh
                    Dim myrptfrmStrUnderSefaresh As New انبار.rptfrmStrUnderSefaresh
                    myrptfrmStrUnderSefaresh.ShowDialog()
                    myrptfrmStrUnderSefaresh.Dispose()
                Case الماس.Enter.rptStrRakedKala
                    Dim myrptfrmStrRakedKala As New انبار.rptfrmStrRakedKala
                    myrptfrmStrRakedKala.ShowDialog()
                    myrptfrmStrRakedKala.Dispose()
                Case الماس.Enter.rptStrSoodoZian
                    Dim myrptfrmStrSoodoZian As New انبار.rptfrmStrSoodoZian
                    myrptfrmStrSoodoZian.ShowDialog()
                    myrptfrmStrSoodoZian.Dispose()
                Case الماس.Enter.rptStrResaneeKharid
                    Dim myrptfrmStrSoodFactor As New انبار.rptfrmStrSoodFactor
                    myrptfrmStrSoodFactor.ShowDialog()
                    myrptfrmStrSoodFactor.Dispose()
                Case الماس.Enter.rptStrKhasKala
                    Dim myrptfrmStrKhasKala As New انبار.rptfrmStrKhasKala
                    myrptfrmStrKhasKala.ShowDialog()
                    myrptfrmStrKhasKala.Dispose()
                Case الماس.Enter.rptStrCompVS
                    Dim myrptfrmStrCompVS As New انبار.rptfrmStrCompVS
                    myrptfrmStrCompVS.ShowDialog()
                    myrptfrmStrCompVS.Dispose()
                Case الماس.Enter.rptStrTolidMasraf
                    ' rptfrmStrAmarTolidMasraf serves rptStrTolidMasraf with 0 and
                    ' rptStrForoshMosalsal with 1.
                    Dim myrptfrmStrAmarTolidMasraf As New انبار.rptfrmStrAmarTolidMasraf(0)
                    myrptfrmStrAmarTolidMasraf.ShowDialog()
                    myrptfrmStrAmarTolidMasraf.Dispose()
                Case الماس.Enter.rptStrForoshMosalsal
                    Dim myrptfrmStrAmarTolidMasraf As New انبار.rptfrmStrAmarTolidMasraf(1)
                    myrptfrmStrAmarTolidMasraf.ShowDialog()
                    myrptfrmStrAmarTolidMasraf.Dispose()
                Case الماس.Enter.rptCode
                    ' rptMISCodes holds an accDefineCodes window built with frmName.definebil.
                    ' Like the other kept windows, it is reused through Activate while the field
                    ' is set.
                    If rptMISCodes Is Nothing Then
                        rptMISCodes = New مالی.accDefineCodes(مالی.accDefineCodes.frmName.definebil)
                        rptMISCodes.MdiParent = Me
                        rptMISCodes.Show()
                    Else
                        rptMISCodes.Activate()
                    End If
                Case الماس.Enter.bankCheckM
                    ' bankCheckM and bankCheckP share rptfrmCbnCheckDP, passing 0 and 1
                    ' respectively.
                    Dim myrptfrmCbnCheckDP As New نقد_و_بانک.rptfrmCbnCheckDP(0)
                    myrptfrmCbnCheckDP.ShowDialog()
                    myrptfrmCbnCheckDP.Dispose()
                Case الماس.Enter.bankCheckP
                    Dim myrptfrmCbnCheckDP As New نقد_و_بانک.rptfrmCbnCheckDP(1)
                    myrptfrmCbnCheckDP.ShowDialog()
                    myrptfrmCbnCheckDP.Dispose()
                Case الماس.Enter.rptAccHesabHa
                    ' rptfrmAccHesabHa takes its own Type enum rather than a number: Tafsili for
                    ' rptAccHesabHa and Grohi for rptAccGHesabHa.
                    Dim myrptfrmAccHesabHa As New مالی.rptfrmAccHesabHa(مالی.rptfrmAccHesabHa.Type.Tafsili)
                    myrptfrmAccHesabHa.ShowDialog()
                    myrptfrmAccHesabHa.Dispose()
                Case الماس.Enter.rptAccGHesabHa
                    Dim myrptfrmAccHesabHa As New مالی.rptfrmAccHesabHa(مالی.rptfrmAccHesabHa.Type.Grohi)
                    myrptfrmAccHesabHa.ShowDialog()
                    myrptfrmAccHesabHa.Dispose()
                Case الماس.Enter.misPrsnPeriod
                    If rptMISPeriodPerson Is Nothing Then
                        ' misPrsnKalaPriod backs three kept windows, each in its own field:
                        ' MISPrsnPriod here, MISHsbPeriod for misHsbPeriodACC and MISKalaPriod for
                        ' misKalaPerioD. Separate fields let all three be open at once, each
                        ' activated on its own.
                        rptMISPeriodPerson = New misPrsnKalaPriod(misPrsnKalaPriod.frmName.MISPrsnPriod, "")
                        rptMISPeriodPerson.MdiParent = Me
                        rptMISPeriodPerson.Show()
                    Else
                        rptMISPeriodPerson.Activate()
                    End If
                Case الماس.Enter.misHsbPeriodGrp
                    If rptMISPeriodGrp Is Nothing Then
                        ' misGrpHsbPrsn here and misTarazPrsn below follow the same
                        ' keep-and-activate rule, each with its own field and Me as parent.
                        rptMISPeriodGrp = New misGrpHsbPrsn()
                        rptMISPeriodGrp.MdiParent = Me
                        rptMISPeriodGrp.Show()
                    Else
                        rptMISPeriodGrp.Activate()
                    End If
                Case الماس.Enter.misTarazPrsn
                    If rptMISTarazPrsn Is Nothing Then
                        rptMISTarazPrsn = New misTarazPrsn
                        rptMISTarazPrsn.MdiParent = Me
                        rptMISTarazPrsn.Show()
                    Else
                        rptMISTarazPrsn.Activate()
                    End If
                Case الماس.Enter.misHsbPeriodACC
                    If rptMISPeriodACC Is Nothing Then
                        rptMISPeriodACC = New misPrsnKalaPriod(misPrsnKalaPriod.frmName.MISHsbPeriod, "")
                        rptMISPeriodACC.MdiParent = Me
                        rptMISPeriodACC.Show()
                    Else
                        rptMISPeriodACC.Activate()
                    End If
                Case الماس.Enter.misKalaPerioD
                    If rptMISPeriodKala Is Nothing Then
                        rptMISPeriodKala = New misPrsnKalaPriod(misPrsnKalaPriod.frmName.MISKalaPriod, "")
                        rptMISPeriodKala.MdiParent = Me
                        rptMISPeriodKala.Show()
                    Else
                        rptMISPeriodKala.Activate()
                    End If
                Case الماس.Enter.rptSerialCheck
                    Dim myrptSerialPeriodCheck As New نقد_و_بانک.rptfrmSerialCheck
                    myrptSerialPeriodCheck.ShowDialog()
                    myrptSerialPeriodCheck.Dispose()
                Case الماس.Enter.MISDay
                    ' rptMISDay, and rptAccMangeCheck further down, are also kept windows parented
                    ' to Me rather than modal dialogs.
                    If rptMISDay Is Nothing Then
                        rptMISDay = New مدیریت.misDay
                        rptMISDay.MdiParent = Me
                        rptMISDay.Show()
                    Else
                        rptMISDay.Activate()
                    End If
                Case الماس.Enter.rptStrPorsant
                    Dim myrptfrmStrPorsant As New انبار.rptfrmStrPorsant
                    myrptfrmStrPorsant.ShowDialog()
                    myrptfrmStrPorsant.Dispose()
                Case الماس.Enter.rptStrVaredSadere
                    Dim myrptfrmStrVaredeSadere As New انبار.rptfrmStrVaredeSadere
                    myrptfrmStrVaredeSadere.ShowDialog()
                    myrptfrmStrVaredeSadere.Dispose()
                Case الماس.Enter.rptStrForoshSarmayegozar
                    Dim myrptfrmStrForosh As New انبار.rptfrmStrForosh
                    myrptfrmStrForosh.ShowDialog()
                    myrptfrmStrForosh.Dispose()
                Case الماس.Enter.rptFomatedNewspaper
                    Dim myrptNewspaper As New مالی.rptfrmAccNewsKol
                    myrptNewspaper.ShowDialog()
                    myrptNewspaper.Dispose()
                Case الماس.Enter.rptSepararisoodoZianMahi
                    ' dlgAccSQR does not follow the rptfrm naming of the other dialogs, but it is
                    ' handled the same way: shown modally, then disposed.
                    Dim myrptSererisoodoZiaran As New مالی.dlgAccSQR
                    myrptSererisoodoZiaran.ShowDialog()
                    myrptSererisoodoZiaran.Dispose()
                Case الماس.Enter.rptNesbatTaraz
                    Dim myrptfrmAccTarazSanad As New مالی.rptfrmAccTarazSanad
                    myrptfrmAccTarazSanad.ShowDialog()
                    myrptfrmAccTarazSanad.Dispose()
                Case الماس.Enter.misCheckMange
                    If rptAccMangeCheck Is Nothing Then
                        rptAccMangeCheck = New مدیریت.misManageCheck
                        rptAccMangeCheck.MdiParent = Me
                        rptAccMangeCheck.Show()
                    Else
                        rptAccMangeCheck.Activate()
                    End If
                Case الماس.Enter.rptAccCheckHsb
                    Dim myrptfrmAccCheckHsb As New مدیریت.rptfrmAccCheckHsb
                    myrptfrmAccCheckHsb.ShowDialog()
                    myrptfrmAccCheckHsb.Dispose()
                Case الماس.Enter.rptForoshNaqdi
                    Dim myrptfrmCbnForoshNghd As New نقد_و_بانک.rptfrmCbnForoshNghd
                    myrptfrmCbnForoshNghd.ShowDialog()
                    myrptfrmCbnForoshNghd.Dispose()
                Case الماس.Enter.bankCheckNaqd
                    Dim myrptfrmCbnNghdCheck As New نقد_و_بانک.rptfrmCbnNghdCheck
                    myrptfrmCbnNghdCheck.ShowDialog()
                    myrptfrmCbnNghdCheck.Dispose()
                Case الماس.Enter.rptStrAsnad
                    Dim myrptfrmStrAsnadAnbar As New انبار.rptfrmStrAsnadAnbar
                    myrptfrmStrAsnadAnbar.ShowDialog()
                    myrptfrmStrAsnadAnbar.Dispose()
                Case الماس.Enter.rptStrKardexprsn
                    Dim myrptfrmStrKardeXprsn As New انبار.rptfrmStrKardeXprsn
                    myrptfrmStrKardeXprsn.ShowDialog()
                    myrptfrmStrKardeXprsn.Dispose()
                Case الماس.Enter.rptStrHaghgholamal
                    Dim myrptfrmStrHagholamalKar As New انبار.rptfrmStrHagholamalKar
                    myrptfrmStrHagholamalKar.ShowDialog()
                    myrptfrmStrHagholamalKar.Dispose()
                Case الماس.Enter.rptStrEtlafate
                    Dim myrptfrmStrFMonth As New انبار.rptfrmStrFMonth(1)
                    myrptfrmStrFMonth.ShowDialog()
                    myrptfrmStrFMonth.Dispose()
                Case الماس.Enter.rptCbnVam
                    ' rptfrmCbnVam is the last dialog case and is built with 0.
                    Dim myrptfrmCbnVam As New نقد_و_بانک.rptfrmCbnVam(0)
                    myrptfrmCbnVam.ShowDialog()
                    myrptfrmCbnVam.Dispose()
                Case Else
                    ' A name that matched no prefix and no Case ends here: the user sees this
                    ' message and no form opens. The second argument is passed to ShowMessage as
                    ' given.
                    Class_Library.MessageBox.ShowMessage("The form has not defind yet!!!", 2)
            End Select

        End If

    End Sub
#End Region


End Class
End Namespace
