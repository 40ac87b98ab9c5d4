' Runs the main window's startup: on load it shows a login dialog and then a year-selection
' dialog, and ends the process if either is not confirmed. It copies the login results into shared
' state on clsGeneralModule, and later steps read that state. SetLoginInformation must run before
' SetKindVahed and CreateMenu, because both query through clsGeneralModule.DBBase, which it
' assigns. CreateMenu builds MenuStrip1 and TreeView side by side from the same rows of
' VieUserOpMenu. Several later optional steps catch their own errors so that loading goes on.
Imports Class_Library
Imports Class_Library.clsDate
Imports Forms_Library
Imports System.Data.SqlClient

Namespace الماس
Partial Public Class sysMain
    Inherits System.Windows.Forms.Form

    Public WithEvents btnPrint2 As System.Windows.Forms.ToolStripSplitButton

    Public WithEvents frmAshkhas As cbnEnteghal
    Public WithEvents frmCheckDP As cbnCheckDP
    Public WithEvents frmPCheckM As cbnEnteghal
    ''' <summary>
    ''' rptMISPeriodKala, rptMISPeriodPerson and rptMISPeriodACC share one type but are held as
    ''' separate fields, so each report keeps its own instance.
    ''' </summary>
    Public WithEvents rptMISPeriodKala As misPrsnKalaPriod
    Public WithEvents rptMISPeriodPerson As misPrsnKalaPriod
    Public WithEvents rptMISPeriodGrp As misGrpHsbPrsn
    Public WithEvents rptMISPeriodACC As misPrsnKalaPriod
    Public WithEvents rptMISDay As مدیریت.misDay
    Public WithEvents rptMisCheck As مدیریت.misCheck
    Public WithEvents rptMISTarazPrsn As misTarazPrsn
    Public WithEvents rptAccMangeCheck As مدیریت.misManageCheck
    Private WithEvents rptMISCodes As مالی.accDefineCodes

    Private Sub sysMain_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles MyBase.GiveFeedback

    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim key_we As String = "0413043204090409"
        ' user32 exists only on Windows: elsewhere the layout stays as it is and the start goes on.
        Try
            LoadKeyboardLayout(key_we, 1)
        Catch ex As Exception
        End Try
        Me.Icon = clsGeneralModule.GetResIcon("Main")
        ImgFentedor = picFentedor.Image
        Dim X = 1578
        Dim s As String = ChrW(X)

        ' Only an exact 800 by 600 screen triggers the warning; other sizes below 1024 by 768 pass
        ' silently.
        If My.Computer.Screen.Bounds.Width = 800 And My.Computer.Screen.Bounds.Height = 600 Then
            Class_Library.MessageBox.ShowMessage("هشدار! 800*600" & vbNewLine & "Pm لطفا با تنظیمات بالاتر و حداقل از 1024 * 768 استفاده کنید ", Class_Library.MessageBox.MessageDlgType.Information)
        End If

        clsGeneralModule.sysInfo.dataPath = Application.StartupPath & "\data\"

        Dim frm = New Login("Pm", clsGeneralModule.ProgramID, "", "bank.hum")

        ' End stops the process at once, so no later startup step runs without a confirmed login.
        If frm.ShowDialog <> DialogResult.OK Then
            End
        Else
            ' ProgramID is passed into the dialog and read back from it, and ProgramRegEdit is
            ' built from the value read back, so these two lines must stay in this order.
            clsGeneralModule.ProgramID = frm.Programid_
            clsGeneralModule.ProgramRegEdit = "SOFTWARE\PM\" & clsGeneralModule.ProgramID & "\Setting"
            SetLoginInformation(frm)
            frm = Nothing
        End If

        Dim frmChoseDBYEar As New سیستمی.sysChoseYear
        If frmChoseDBYEar.ShowDialog() <> DialogResult.OK Then
            End
        Else
            clsGeneralModule.DBYear = frmChoseDBYEar.DBYear
            frmChoseDBYEar.Dispose()
            frmChoseDBYEar = Nothing
        End If
        clsGeneralModule.sysInfo.today = clsGeneralModule.GetDate()
        clsGeneralModule.sysInfo.backupPath = clsGeneralModule.LoadBackupPath()
        Me.ToolStripStatusLabelِDate.Text = clsGeneralModule.GetDate()
        ' Hour and Minute are not zero-padded, so five past nine shows as "9:5".
        Me.ToolStripStatusLabeltime.Text = Date.Now.Hour & ":" & Date.Now.Minute
        CreateMenu()
        SetStatusBar()
        SetKindVahed()
        Call SetBarcode()
        Call SetToolBar()
        clsGeneralModule.SetPrnMsg()
        clsGeneralModule.Set_C_sabt()
        ' Tip comes from Prn_Msg, which SetPrnMsg fills just above; if that lookup throws, the
        ' user is asked to set the financial defaults and startup continues without Tip.
        Try
            clsGeneralModule.Tip = clsGeneralModule.Prn_Msg.rowAcc("Tip")
        Catch ex As Exception
            Class_Library.MessageBox.ShowMessage("لطفا ابتدا مقادير پيش فرض مالي را مشخص كنيد", Class_Library.MessageBox.MessageDlgType.Information)
        End Try

        Dim objEnvironmentSettings As New clsEnvironmentSettings
        objEnvironmentSettings.LoadSettings(Me, Application.StartupPath & "\Settings.xml")
        Me.WindowState = FormWindowState.Maximized
        ' Only the MasterManager kind opens the reminder window, as an MDI child of this form; a
        ' failure here is ignored.
        Try
            Select Case clsGeneralModule.sysLogin.UserKind
                Case clsGeneralModule.UserKind.MasterManager
                    clsOpenMIS.frmReminder = New مدیریت.misReminder
                    clsOpenMIS.frmReminder.MdiParent = Me
                    clsOpenMIS.frmReminder.Show()
            End Select
        Catch ex As Exception

        End Try
        clsGeneralModule.HelpURL = Application.StartupPath & "\Help\help.html"
        Me.btnPrint2.Image = btnPrint.Image
        Me.btnPrint3.Image = btnPrint.Image
        NotifyIcon1.Icon = Me.Icon
        NotifyIcon1.Text = "نرم افزار یکپارچه الماس " & Class_Library.clsDate.ShamsiFullDate(clsGeneralModule.sysInfo.today)
        NotifyIcon1.BalloonTipText = NotifyIcon1.Text
        NotifyIcon1.ShowBalloonTip(500)
        Try

            ' An empty string from GetMsg means there is no calendar message for today, so no
            ' dialog is shown.
            Dim Msg_Calendar As String = clsCalendar.GetMsg(Now)
            If Msg_Calendar <> "" Then
                Dim frmMsg As New سیستمی.dlgSysMessage
                frmMsg.Label1.Text = Msg_Calendar
                frmMsg.ShowDialog()
                frmMsg.Dispose()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' UBound of the process array is its count minus one: with only this process running it is 0
    ''' and the result is False, and with two processes of the same name it is 1 and the result is
    ''' True. Processes are matched by name only.
    ''' </summary>
    Public Function PrevInstance() As Boolean
        If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
            Return True 'Previous Instance Is already running
        Else
            Return False
        End If
    End Function

    Private Sub SetLoginInformation(ByVal frmLogin As Login)
        With frmLogin
            clsGeneralModule.ConnString = .connString
            clsGeneralModule.DBBase = .DBConnection
            clsGeneralModule.sysLogin.UserName = .UserName
            clsGeneralModule.sysLogin.Password = .Password
            ' Administrators are always stored with UserID 0, whatever ID the dialog holds.
            clsGeneralModule.sysLogin.UserID = IIf(.IsAdministrator, 0, .UserID)
            clsGeneralModule.sysLogin.IsAdministrator = .IsAdministrator
            ' U_Kind maps 0 to User, 1 to MasterUser and 2 to MasterManager; any other value
            ' becomes Guest.
            clsGeneralModule.sysLogin.UserKind = IIf(.U_Kind = 0, clsGeneralModule.UserKind.User, IIf(.U_Kind = 1, clsGeneralModule.UserKind.MasterUser, IIf(.U_Kind = 2, clsGeneralModule.UserKind.MasterManager, clsGeneralModule.UserKind.Guest)))
            clsGeneralModule.sysAccess.U_ADD = .U_ADD
            clsGeneralModule.sysAccess.U_Del = .U_Del
            clsGeneralModule.sysAccess.U_Edit = .U_Edit
            clsGeneralModule.sysAccess.U_List = .U_List
            ' Administrators get both DB add and delete rights regardless of the flags read from
            ' the dialog.
            clsGeneralModule.sysAccess.U_Add_DB = IIf(.IsAdministrator, True, .U_Add_DB)
            clsGeneralModule.sysAccess.U_Del_DB = IIf(.IsAdministrator, True, .U_Del_DB)
            clsGeneralModule.sysAccess.U_HGD = .U_HGD
            clsGeneralModule.sysAccess.U_TimeF = .U_TimeF
            clsGeneralModule.sysAccess.U_TimeF = .U_TimeF
            clsGeneralModule.sysAccess.U_DateL = .U_DateL

        End With
    End Sub

    Private Sub SetKindVahed()
        ' ExecuteReader does not open the connection, so DBBase must already be open from the
        ' login.
        Dim cmdKindVahed As New SqlCommand("Select * From BankDB.dbo.TblSysSetting ", clsGeneralModule.DBBase)
        Dim myKV As SqlDataReader = cmdKindVahed.ExecuteReader
        Try
            ' Only the first row of TblSysSetting is used; with no rows, KindVahed keeps whatever
            ' values it already had.
            If myKV.Read Then
                clsGeneralModule.KindVahed.K_RGHM = myKV("Kind_Rghm")
                clsGeneralModule.KindVahed.K_Vahed = myKV("Kind_Vahed")
                clsGeneralModule.KindVahed.K_Auto = myKV("Kind_Auto")
                clsGeneralModule.KindVahed.K_Forosh = myKV("Kind_Forosh")
                clsGeneralModule.KindVahed.K_Float = myKV("Kind_Float")

                myKV.Close()
            Else
                myKV.Close()

            End If
        Catch ex As Exception
            myKV.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The barcode layout is fixed: Code starts at 0 with length 6, Vzn at 7 with length 5, and Mab
    ''' at 13 with length 8. This leaves offsets 6 and 12 between the fields, and the last field
    ''' ends at offset 20.
    ''' </summary>
    Private Sub SetBarcode()
        clsGeneralModule.barcode.CodeStart = 0
        clsGeneralModule.barcode.CodeLen = 6
        clsGeneralModule.barcode.VznStart = 7
        clsGeneralModule.barcode.VznLen = 5
        clsGeneralModule.barcode.MabStart = 13
        clsGeneralModule.barcode.MabLen = 8
    End Sub


    Private Sub CreateMenu()
        Dim dtbUserOpMenu As New System.Data.DataTable
        Dim adpUserOpMenu As New SqlDataAdapter("Select * from BankDB.dbo.VieUserOpMenu ", clsGeneralModule.DBBase)
        adpUserOpMenu.Fill(dtbUserOpMenu)
        Dim current_main_menu As System.Windows.Forms.ToolStripMenuItem

        ' Rows with tcode 0 are the top-level entries, and each one becomes both a menu item and a
        ' tree root. PopulateMenu gets the whole table so that it can find the children under each
        ' OpID.
        For Each rowMenu As DataRow In dtbUserOpMenu.Select("tcode=0")

            ' MasterManager sees every top-level entry; other users see an entry only when InHGD
            ' accepts its OpID.
            If clsGeneralModule.sysLogin.UserKind = clsGeneralModule.UserKind.MasterManager Or InHGD(rowMenu("OpID")) Then
                current_main_menu = Me.MenuStrip1.Items.Add(rowMenu("title_menu"))

                Dim tvnRoot As New TreeNode
                tvnRoot.Tag = rowMenu("OpID")
                tvnRoot.Text = rowMenu("title_menu")
                Me.TreeView.Nodes.Add(tvnRoot)

                PopulateMenu(rowMenu("OpID"), tvnRoot, current_main_menu, dtbUserOpMenu)
            End If
        Next
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(95, 20)
        Me.mnuExit.Text = "خروج"

        Me.mnuWindow.Name = "mnuWindow"
        Me.mnuWindow.Size = New System.Drawing.Size(95, 20)
        Me.mnuWindow.Text = "پنجره ها"
        ' The window and exit items are added after all database items so they always appear last.
        ' Setting MdiWindowListItem makes mnuWindow list the open MDI child windows.
        Me.MenuStrip1.Items.Add(Me.mnuWindow)
        Me.MenuStrip1.Items.Add(Me.mnuExit)
        Me.MenuStrip1.MdiWindowListItem = Me.mnuWindow
    End Sub

End Class
End Namespace
