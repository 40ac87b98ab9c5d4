' Routes a menu command, given as its caption text, to the form or action behind it. Modal tools
' are created, shown with ShowDialog and disposed within one branch. Non-modal windows are kept in
' module-level WithEvents fields, so a repeated command activates the open instance instead of
' creating another. OpenForms creates a window only while its field is Nothing. MdiChild_Closing
' is wired to each field's Closing event and disposes the window and clears the field, so the next
' command builds a fresh one. The year-selection branch closes every MDI child before a new
' working year can be chosen.
Imports Forms_Library
Imports RegistryClient

Namespace الماس
Module clsOpenSYS
    ''' <summary>
    ''' Each WithEvents field holds the single live instance of one MDI child window, and Nothing
    ''' means that window is not open. Every field here also appears in the Handles clause of
    ''' MdiChild_Closing, which is what resets it.
    ''' </summary>
    Private WithEvents frmPhoneBook As سیستمی.sysPhoneBook
    Private WithEvents frmRaas As سیستمی.sysRaas
    Private WithEvents frmUserAccess As سیستمی.sysUserAccess
    Private WithEvents frmNoteBook As NoteBook
    Public WithEvents frmSendMsg As frmSendMessage
    Public WithEvents frmSetCalendar As سیستمی.sysSetCalendar
    ''' <summary>
    ''' frmCompany and frmDaftar share the accParamtr type but are separate fields, built with
    ''' different frmName values, so both windows can be open at once and each is tracked on its
    ''' own.
    ''' </summary>
    Private WithEvents frmCompany As مالی.accParamtr
    Private WithEvents frmDaftar As مالی.accParamtr
    Private WithEvents frmUserAction As سیستمی.sysUserAction
    ''' <summary>
    ''' The three sysInSanads fields below are likewise distinct instances, each constructed with
    ''' its own frmName value.
    ''' </summary>
    Public WithEvents frmInSanads As سیستمی.sysInSanads
    Public WithEvents frmHaveNotSanad As سیستمی.sysInSanads
    Public WithEvents frmMoghayerat As سیستمی.sysInSanads
    Public WithEvents frmFixCoding As سیستمی.sysFixCoding
    Public WithEvents frmMakeMessage As سیستمی.sysMakeMessage
    ''' <summary>
    ''' NameOfForm must equal one Case string exactly. Any other text falls through to Case Else,
    ''' which only shows an error message box.
    ''' </summary>
    Public Sub OpenForms(ByVal NameOfForm As String)
        Select Case NameOfForm
            Case "کمک به برنامه"
                Help.ShowHelp(clsGeneralModule.frmMain, clsGeneralModule.HelpURL)
            Case "ماشين حساب"
                ' Modal pattern: ShowDialog blocks until the dialog closes, and the explicit
                ' Dispose is needed because a form shown with ShowDialog is not disposed when it
                ' closes.
                Dim Calculator As New Calculator()
                Calculator.ShowDialog()
                Calculator.Dispose()
            Case "تقويم"
                Dim CalendarForm As New Calendar()
                CalendarForm.ShowDialog()
                CalendarForm.Dispose()
            Case "دفتر تلفن"
                ' Single-instance pattern: a new window is created only while the field is
                ' Nothing. Otherwise the existing one is brought to the front.
                If frmPhoneBook Is Nothing Then
                    frmPhoneBook = New سیستمی.sysPhoneBook()
                    ' Setting MdiParent before Show opens the window inside frmMain and adds it to
                    ' frmMain.MdiChildren, which the year-selection branch walks.
                    frmPhoneBook.MdiParent = clsGeneralModule.frmMain
                    frmPhoneBook.Show()
                Else
                    frmPhoneBook.Activate()
                End If

            Case "دفتر آدرس"
                If frmRaas Is Nothing Then
                    frmRaas = New سیستمی.sysRaas()
                    frmRaas.MdiParent = clsGeneralModule.frmMain
                    frmRaas.Show()
                Else
                    frmRaas.Activate()
                End If

            Case "دفترچه يادداشت"
                If frmNoteBook Is Nothing Then
                    ' The database and current user ID are passed only at construction, so an open
                    ' notebook keeps the values it was created with until it is closed and
                    ' reopened.
                    frmNoteBook = New NoteBook(clsGeneralModule.DBBase, clsGeneralModule.sysLogin.UserID)
                    frmNoteBook.MdiParent = clsGeneralModule.frmMain
                    frmNoteBook.Show()
                Else
                    frmNoteBook.Activate()
                End If

            Case "درباره برنامه"
                Dim frmAbout As New الماس.سیستمی.sysAbout()
                frmAbout.ShowDialog(clsGeneralModule.frmMain)
                frmAbout.Dispose()
            Case "ثبت نام"
                Dim RegFrm As New RegistryClient.RegistryClient(clsGeneralModule.ProgramID)
                ' If anything in the block throws, the catch only disposes the form and clears the
                ' variable. The user sees no message and OpenForms returns normally.
                Try
                    Select Case RegFrm.FunR3()
                        Case Is = RegistryClient.RegistryClient.RegStatus.Locked, RegistryClient.RegistryClient.RegStatus.Unregister
                            RegFrm.rdbTemporary.Visible = False
                            RegFrm.rdbAlways.Visible = False
                            RegFrm.rdbClear.Checked = True
                        Case Else
                            RegFrm.rdbTemporary.Visible = False
                            RegFrm.rdbAlways.Visible = False
                            RegFrm.rdbClear.Checked = True
                    End Select
                    ' P is set before ShowDialog so the form has it when it opens.
                    RegFrm.P = True
                    RegFrm.ShowDialog()
                    RegFrm.Dispose()
                    RegFrm = Nothing
                Catch ex As Exception
                    RegFrm.Dispose()
                    RegFrm = Nothing
                End Try
            Case "تنظيمات پرينتر"
                Dim frmPrintCheck As New الماس.سیستمی.sysPrintCheck()
                frmPrintCheck.ShowDialog()
                frmPrintCheck.Dispose()

            Case "تنظيمات دستگاه چاپ پیام"
                Dim frmPrntMsg As New الماس.سیستمی.sysPRN_MSG()
                frmPrntMsg.ShowDialog()
                frmPrntMsg.Dispose()

            Case "سوابق کاربران"
                If frmUserAction Is Nothing Then
                    frmUserAction = New الماس.سیستمی.sysUserAction()
                    frmUserAction.MdiParent = clsGeneralModule.frmMain
                    frmUserAction.Show()
                Else
                    frmUserAction.Activate()
                End If

            Case "دسترسی کاربران"
                If frmUserAccess Is Nothing Then
                    frmUserAccess = New الماس.سیستمی.sysUserAccess()
                    frmUserAccess.MdiParent = clsGeneralModule.frmMain
                    frmUserAccess.Show()
                Else
                    frmUserAccess.Activate()
                End If
            Case "قفل سيستم"
                ' The lock dialog receives the logged-in user's password. Any result other than
                ' OK, including simply closing the dialog, ends the whole application through
                ' Application.Exit.
                Dim LockSystemFrm As New frmLockSystem(clsGeneralModule.sysLogin.Password)
                LockSystemFrm.ShowDialog()
                If LockSystemFrm.DialogResult <> DialogResult.OK Then
                    Windows.Forms.Application.Exit()
                End If
                LockSystemFrm.Dispose()
            Case "تنظیمات عمومي سيستم"
                Dim Options As New الماس.سیستمی.sysOptions
                Options.ShowDialog()
                Options.Dispose()
            Case "تهيه كپي از پايگاه داده"
                Dim mybackup As New الماس.سیستمی.sysBackup
                mybackup.ShowDialog()
                mybackup.Dispose()
            Case "بازيابي كپي از پايگاه داده"
                Dim myrestore As New الماس.سیستمی.sysRestore
                myrestore.ShowDialog()
                myrestore.Dispose()
            Case "جابجائي سرفصل هاي حسابداري"
                Dim sysMChanger As New الماس.سیستمی.sysMoveCoding(سیستمی.sysMoveCoding.frmName.sysMvAcc)
                sysMChanger.ShowDialog()
                sysMChanger.Dispose()
            Case "جابجائي سرفصل هاي انبار"
                Dim sysMChanger As New الماس.سیستمی.sysMoveCoding(سیستمی.sysMoveCoding.frmName.sysMvStore)
                sysMChanger.ShowDialog()
                sysMChanger.Dispose()
            Case "جابجائي سرفصل هاي دارائي"
                Dim sysMChanger As New الماس.سیستمی.sysMoveCoding(سیستمی.sysMoveCoding.frmName.sysMvDaraiy)
                sysMChanger.ShowDialog()
                sysMChanger.Dispose()
            Case "اطلاعات شرکت"
                If frmCompany Is Nothing Then
                    frmCompany = New مالی.accParamtr(مالی.accParamtr.frmName.frmCompany)
                    frmCompany.MdiParent = clsGeneralModule.frmMain
                    frmCompany.Show()
                Else
                    frmCompany.Activate()
                End If
            Case "دفترچه نمايندگي شرکتها"
                If frmDaftar Is Nothing Then
                    frmDaftar = New مالی.accParamtr(مالی.accParamtr.frmName.frmDaftar)
                    frmDaftar.MdiParent = clsGeneralModule.frmMain
                    frmDaftar.Show()
                Else
                    frmDaftar.Activate()
                End If
            Case "انتخاب سال کاری"
                ' Close raises Closing, so tracked windows are disposed and their fields cleared
                ' by MdiChild_Closing through the Handles clause. The explicit call that follows
                ' passes Cancel as True when the child survived Close, so it returns at once. For
                ' a disposed child it runs with Cancel False, but the field is already Nothing and
                ' no branch matches.
                For Each frmChild As Form In clsGeneralModule.frmMain.MdiChildren
                    frmChild.Close()
                    MdiChild_Closing(frmChild, New System.ComponentModel.CancelEventArgs(Not frmChild.IsDisposed))
                Next
                ' A remaining active child means some window refused to close, for example by
                ' cancelling its own Closing, so the year change is refused.
                If clsGeneralModule.frmMain.ActiveMdiChild IsNot Nothing Then
                    Class_Library.MessageBox.ShowMessage("امکان انتخاب سال کاری وجود ندارد. لطفا فرمها را ببندید.", Class_Library.MessageBox.MessageDlgType.OKonly)
                Else
                    Dim ChoseYear As New سیستمی.sysChoseYear()
                    ' Only an OK result replaces DBYear and refreshes the status bar. Cancelling
                    ' leaves the current working year untouched.
                    If ChoseYear.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        clsGeneralModule.DBYear = ChoseYear.DBYear
                        clsGeneralModule.frmMain.SetStatusBar()
                    End If
                    ChoseYear.Dispose()
                End If
            Case "بررسي خطاهاي سرفصلهاي حسابداري"
                If frmFixCoding Is Nothing Then
                    frmFixCoding = New سیستمی.sysFixCoding()
                    frmFixCoding.MdiParent = clsGeneralModule.frmMain
                    frmFixCoding.Show()
                Else
                    frmFixCoding.Activate()
                End If
            Case "مديريت پيغامها"
                If frmSendMsg Is Nothing Then
                    frmSendMsg = New frmSendMessage(clsGeneralModule.DBBase)
                    frmSendMsg.MdiParent = clsGeneralModule.frmMain
                    frmSendMsg.Show()
                Else
                    frmSendMsg.Activate()
                End If
            Case "تغيير رمز کاربر"
                ' The password dialog gets the current user name and database connection at
                ' construction and is disposed after it closes, like the other modal tools.
                Dim ChangePassFrm As New frmChangePass(clsGeneralModule.sysLogin.UserName, clsGeneralModule.DBBase)
                ChangePassFrm.ShowDialog()
                ChangePassFrm.Dispose()
            Case "صدور سند"
                ' The three sysInSanads branches follow the same single-instance pattern, but each
                ' checks its own field, so choosing one does not activate another.
                If frmInSanads Is Nothing Then
                    frmInSanads = New سیستمی.sysInSanads(سیستمی.sysInSanads.frmName.frmSaddor)
                    frmInSanads.MdiParent = clsGeneralModule.frmMain
                    frmInSanads.Show()
                Else
                    frmInSanads.Activate()
                End If
            Case "تنظيمات تقويم"
                If frmSetCalendar Is Nothing Then
                    frmSetCalendar = New سیستمی.sysSetCalendar()
                    frmSetCalendar.MdiParent = clsGeneralModule.frmMain
                    frmSetCalendar.Show()
                Else
                    frmSetCalendar.Activate()
                End If
            Case "تراز مانده حسابها"
                If frmHaveNotSanad Is Nothing Then
                    frmHaveNotSanad = New سیستمی.sysInSanads(سیستمی.sysInSanads.frmName.frmHaveNotSanad)
                    frmHaveNotSanad.MdiParent = clsGeneralModule.frmMain
                    frmHaveNotSanad.Show()
                Else
                    frmHaveNotSanad.Activate()
                End If
            Case "کارت حسابها"
                If frmMoghayerat Is Nothing Then
                    frmMoghayerat = New سیستمی.sysInSanads(سیستمی.sysInSanads.frmName.frmMoghayerat)
                    frmMoghayerat.MdiParent = clsGeneralModule.frmMain
                    frmMoghayerat.Show()
                Else
                    frmMoghayerat.Activate()
                End If
            Case "حذف اطلاعات"
                ' Guest and User kinds are refused. Every other user kind may open the deletion
                ' form. Or evaluates both comparisons, which only costs a second property read.
                If clsGeneralModule.sysLogin.UserKind = clsGeneralModule.UserKind.Guest Or clsGeneralModule.sysLogin.UserKind = clsGeneralModule.UserKind.User Then
                    Class_Library.MessageBox.ShowMessage("شما مجوز اجرای این فرمان را ندارید.", Class_Library.MessageBox.MessageDlgType.OKonly)
                Else
                    Dim DelFrm As New سیستمی.sysDel()
                    DelFrm.ShowDialog()
                    DelFrm.Dispose()
                End If
            ' This Case and the next one match the literal text in the Case, not the Persian in
            ' their trailing comments, so a caller must pass that exact string to reach them.
            Case "ðâ£¹" '"تبديل اعداد به فارسي" 
                ' No form is opened here. The conversion routine in clsGeneralModule runs
                ' directly.
                clsGeneralModule.ConvertAr2Fa()
            Case "Êåíå ÑíÇãåíÇ Çíí" '"تهيه پيغامهاي روز" 
                If frmMakeMessage Is Nothing Then
                    frmMakeMessage = New سیستمی.sysMakeMessage()
                    frmMakeMessage.MdiParent = clsGeneralModule.frmMain
                    frmMakeMessage.Show()
                Else
                    frmMakeMessage.Activate()
                End If
            Case Else
                ' Reached for any caption not listed above, including an empty string.
                Class_Library.MessageBox.ShowMessage("ÇíÏå ÙÑãÇä ããßä äíÓÊ", Class_Library.MessageBox.MessageDlgType.ErrorOKOnly)
        End Select

    End Sub


    ''' <summary>
    ''' Reference identity (Is) picks which field to reset, so windows of the same type, such as the
    ''' three sysInSanads instances, clear only their own field. Adding a new tracked window means
    ''' declaring its field, listing it in this Handles clause and adding a branch below. Otherwise
    ''' OpenForms would keep calling Activate on a disposed form instead of creating a new one.
    ''' </summary>
    Public Sub MdiChild_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles frmPhoneBook.Closing, frmRaas.Closing, frmNoteBook.Closing, frmUserAction.Closing, frmUserAccess.Closing, frmSendMsg.Closing, frmInSanads.Closing, frmCompany.Closing, frmDaftar.Closing, frmSetCalendar.Closing, frmHaveNotSanad.Closing, frmMoghayerat.Closing, frmFixCoding.Closing, frmMakeMessage.Closing
        ' A cancelled close leaves the window open, so its field must stay set for OpenForms to
        ' reactivate it.
        If e.Cancel Then Exit Sub

        If sender Is frmPhoneBook Then
            ' Dispose comes first, then the field is cleared, so the next matching command in
            ' OpenForms sees Nothing and constructs a new window.
            frmPhoneBook.Dispose()
            frmPhoneBook = Nothing

        ElseIf sender Is frmRaas Then
            frmRaas.Dispose()
            frmRaas = Nothing

        ElseIf sender Is frmNoteBook Then
            frmNoteBook.Dispose()
            frmNoteBook = Nothing

        ElseIf sender Is frmUserAction Then
            frmUserAction.Dispose()
            frmUserAction = Nothing

        ElseIf sender Is frmUserAccess Then
            frmUserAccess.Dispose()
            frmUserAccess = Nothing

        ElseIf sender Is frmSendMsg Then
            frmSendMsg.Dispose()
            frmSendMsg = Nothing

        ElseIf sender Is frmInSanads Then
            frmInSanads.Dispose()
            frmInSanads = Nothing

        ElseIf sender Is frmCompany Then
            frmCompany.Dispose()
            frmCompany = Nothing

        ElseIf sender Is frmDaftar Then
            frmDaftar.Dispose()
            frmDaftar = Nothing

        ElseIf sender Is frmSetCalendar Then
            frmSetCalendar.Dispose()
            frmSetCalendar = Nothing

        ElseIf sender Is frmHaveNotSanad Then
            frmHaveNotSanad.Dispose()
            frmHaveNotSanad = Nothing

        ElseIf sender Is frmMoghayerat Then
            frmMoghayerat.Dispose()
            frmMoghayerat = Nothing

        ElseIf sender Is frmFixCoding Then
            frmFixCoding.Dispose()
            frmFixCoding = Nothing

        ElseIf sender Is frmMakeMessage Then
            ' frmMakeMessage is the last tracked window. A sender that matches no field, such as
            ' an untracked MDI child passed in from the year-selection loop, leaves every field
            ' unchanged.
            frmMakeMessage.Dispose()
            frmMakeMessage = Nothing


        End If
    End Sub

End Module
End Namespace
