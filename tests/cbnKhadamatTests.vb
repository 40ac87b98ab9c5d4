Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection

Namespace الماس.Tests
    ''' <summary>
    ''' Services documents (cbnKhadamat), opened from the menu after log-in (administrator): save,
    ''' voucher, edit under its lock, delete, browse, the receipt of the fee, print and SMS.
    ''' Each test uses its own document numbers.
    ''' </summary>
    Public Class cbnKhadamatTests
        ''' <summary>
        ''' Date1 lies inside the fiscal year the program starts with. SaveRefusesWrongInput shows a
        ''' 1404 date refused by the year-range check while this date saves, so every document built
        ''' from it lands in the open year.
        ''' </summary>
        Private Const Date1 As String = "1405/02/10"

        ''' <summary>
        ''' xUnit makes a new instance for each test, so this constructor runs before every test. It
        ''' starts the program and inserts customer 701 (with a code and a mobile), customer 702
        ''' (with no mobile) and income account 30000001. The IF NOT EXISTS guards let repeated runs
        ''' reuse the same rows without duplicate inserts. 701's Code 20070001 is the account the
        ''' voucher debits, and its mobile is the number the SMS text carries.
        ''' </summary>
        Public Sub New()
            UI.Run(Sub()
                       ProgramStart.Start()
                       Scalar("IF NOT EXISTS (SELECT 1 FROM moshtaryan WHERE No = N'701') INSERT INTO moshtaryan (No, Title, Code, Mobile) VALUES (N'701', N'مشتری خدمات', N'20070001', N'09121234567')")
                       Scalar("IF NOT EXISTS (SELECT 1 FROM moshtaryan WHERE No = N'702') INSERT INTO moshtaryan (No, Title, Code) VALUES (N'702', N'مشتری بی همراه', N'20070002')")
                       Scalar("IF NOT EXISTS (SELECT 1 FROM Account WHERE Acc = N'30000001') INSERT INTO Account (Acc, Sanadname) VALUES (N'30000001', N'درآمد خدمات')")
                   End Sub)
        End Sub

        ''' <summary>
        ''' Calls a private instance handler by name through reflection, with Nothing for both
        ''' sender and event arguments, so the handler must not read either. A misspelled name makes
        ''' GetMethod return Nothing, and the Invoke then fails with a NullReferenceException.
        ''' </summary>
        Private Shared Sub Handler(ByVal f As Form, ByVal name As String)
            GetType(cbnKhadamat).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {Nothing, Nothing})
        End Sub

        ''' <summary>
        ''' Takes the main window's active MDI child as the new screen. The cast throws if the menu
        ''' key opened a different form or none became active.
        ''' </summary>
        Private Shared Function Open() As cbnKhadamat
            ProgramStart.OpenMenu(Enter.BankKhadamat)
            Return CType(ProgramStart.Main.ActiveMdiChild, cbnKhadamat)
        End Function

        ''' <summary>A new document filled in: number, date, customer 701, account, wage and parts.</summary>
        Private Shared Function NewDocument(ByVal no As Integer) As cbnKhadamat
            Dim f = Open()
            f.txtNo.Text = CStr(no)
            Ctl(f, "txtDate").Text = Date1
            f.txtMoshtari.Text = "701"
            ' The customer lookup runs in the Leave handler, so it is called directly after the
            ' text is set, as leaving the box would. SaveStoresTheDocument checks the name this
            ' fills in, and the "799" case shows a save refused when the lookup finds nothing.
            f.txtMoshtari_Leave(Nothing, Nothing)
            f.txtAcc.Text = "30000001"
            ' The account box's Leave handler is not reachable from here the way txtMoshtari_Leave
            ' is, hence the reflective call.
            Handler(f, "txtAcc_txtLeave")
            f.txtShrh.Text = "تعمیر"
            ' The wage of 1200 plus parts of 300 give the 1500 that the save stores in Kh_Sum and
            ' that the voucher posts on both of its lines.
            f.txtOjrat.Text = "1200"
            f.txtGhatat.Text = "300"
            Return f
        End Function

        Private Shared Function SaveNew(ByVal no As Integer) As cbnKhadamat
            Dim f = NewDocument(no)
            UI.Messages.Clear()
            UI.Click(f, "btnSave")
            Return f
        End Function

        ''' <summary>
        ''' A form still in edit mode asks a question when it closes. The No answer is arranged
        ''' before Close so the close goes through. EditUnderItsLockAndDelete shows that a Yes with
        ''' an invalid date keeps the form open instead.
        ''' </summary>
        Private Shared Sub CloseForm(ByVal f As cbnKhadamat)
            If f.inEdit Then UI.AnswerMessage(DialogResult.No)
            f.Close()
        End Sub

        <Fact>
        Public Sub SaveStoresTheDocument()
            UI.Run(Sub()
                       Dim f = SaveNew(11)
                       Assert.Equal("ثبت خدمات شماره 11 با موفقيت انجام شد.", UI.LastMessage)
                       ' Date, customer, account and description are joined with a separator, so
                       ' one query checks all four stored fields.
                       Assert.Equal("1405/02/10|701|30000001|تعمیر", Scalar("SELECT Kh_Date + '|' + Kh_Moshtari + '|' + Kh_Acc + '|' + Kh_Shrh FROM Khadamat WHERE Kh_No = 11"))
                       ' Kh_Sum is the wage plus the parts: 1200 + 300 = 1500.
                       Assert.Equal(1500.0, CDbl(Scalar("SELECT Kh_Sum FROM Khadamat WHERE Kh_No = 11")))
                       Assert.Equal("مشتری خدمات", Ctl(f, "txtMoshtariName").Text)
                       Assert.Equal(11, f.Kh_No)
                       ' A saved document shows the voucher button and hides the save button.
                       ' IssueTheVoucher starts from this state.
                       Assert.True(Ctl(f, "btnSanad").Visible)
                       Assert.False(Ctl(f, "btnSave").Visible)

                       ' a number already used
                       Dim g = SaveNew(11)
                       ' A second form saving the same number 11 is refused. Both forms are then
                       ' closed, the second one never stored.
                       Assert.Equal("شماره خدمات تکراری است.", UI.LastMessage)
                       CloseForm(g)
                       CloseForm(f)
                   End Sub)
        End Sub

        <Fact>
        Public Sub SaveRefusesWrongInput()
            UI.Run(Sub()
                       ' Document 12 is filled in but never accepted. Each refusal below is tried
                       ' in turn on the same form, and the final count shows that none of the
                       ' attempts stored a row.
                       Dim f = NewDocument(12)
                       UI.Messages.Clear()
                       ' A date with dashes fails the format check before any range check is
                       ' reached.
                       Ctl(f, "txtDate").Text = "1405-02-10"
                       UI.Click(f, "btnSave")
                       Assert.Equal("تاريخ بايد با فرمت 1370/01/01 مشخص شود", UI.LastMessage)

                       ' A well-formed date from the previous year fails the fiscal-year range
                       ' check.
                       Ctl(f, "txtDate").Text = "1404/12/20"
                       UI.Click(f, "btnSave")
                       Assert.Equal("تاريخ بايد در محدوده سال مالي شما باشد", UI.LastMessage)

                       Ctl(f, "txtDate").Text = Date1
                       ' An empty customer code is refused before any lookup.
                       f.txtMoshtari.Text = ""
                       UI.Click(f, "btnSave")
                       Assert.Equal("اطلاعات کافي نمي باشد.کد مشتري AWAZ NAMASHHDKD است.", UI.LastMessage)

                       ' Customer 799 does not exist. Its lookup through the Leave handler leaves
                       ' no name, and the save is refused for that.
                       f.txtMoshtari.Text = "799"
                       f.txtMoshtari_Leave(Nothing, Nothing)
                       UI.Click(f, "btnSave")
                       Assert.Equal("اطلاعات کافي نمي باشد.نام مشتری پيدا نشد.", UI.LastMessage)

                       f.txtMoshtari.Text = "701"
                       f.txtMoshtari_Leave(Nothing, Nothing)
                       ' The add right is removed for one click and restored in Finally, so later
                       ' tests keep it even if the click throws.
                       clsGeneralModule.sysAccess.U_ADD = False
                       Try
                           UI.Click(f, "btnSave")
                       Finally
                           clsGeneralModule.sysAccess.U_ADD = True
                       End Try
                       Assert.Equal(clsMessages.NoAccessAdd, UI.LastMessage)

                       ' With Y_Flag set, the save is refused with a message containing the
                       ' closed-period text. The flag is reset in Finally.
                       clsGeneralModule.sysLogin.Y_Flag = True
                       Try
                           UI.Click(f, "btnSave")
                       Finally
                           clsGeneralModule.sysLogin.Y_Flag = False
                       End Try
                       Assert.Contains("بسته می باشد", UI.LastMessage)
                       ' None of the five refused attempts wrote document 12.
                       Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Khadamat WHERE Kh_No = 12")))
                       CloseForm(f)
                   End Sub)
        End Sub

        <Fact>
        Public Sub IssueTheVoucher()
            UI.Run(Sub()
                       Dim f = SaveNew(21)
                       ' Issuing the voucher writes its number into Kh_Sanad, shows it in txtSanad
                       ' and hides the button, so the same document cannot be issued twice from
                       ' this form.
                       UI.Click(f, "btnSanad")
                       Dim voucher = CInt(Scalar("SELECT Kh_Sanad FROM Khadamat WHERE Kh_No = 21"))
                       Assert.Equal(CStr(voucher), Ctl(f, "txtSanad").Text)
                       Assert.False(Ctl(f, "btnSanad").Visible)
                       ' The voucher header takes the document's date.
                       Assert.Equal("1405/02/10", Scalar("SELECT [Date] FROM Sanad WHERE NSanad = @p0", voucher))
                       ' Two temporary lines of 1500: row 1 debits the customer's code account
                       ' 20070001, and row 2 credits the account chosen on the form. Both lines
                       ' carry Kh_No 21, which links them back to the document.
                       Assert.Equal(1500.0, CDbl(Scalar("SELECT mabBed FROM SanadMovaghat WHERE S_Sanad = @p0 AND Radif = 1 AND Acc = '20070001' AND Kh_No = 21", voucher)))
                       Assert.Equal(1500.0, CDbl(Scalar("SELECT mabBes FROM SanadMovaghat WHERE S_Sanad = @p0 AND Radif = 2 AND Acc = '30000001' AND Kh_No = 21", voucher)))

                       ' once issued, the document is neither edited nor deleted
                       UI.Messages.Clear()
                       ' An issued document answers Edit with the same message as one locked by
                       ' another user. The message is acknowledged with OK before Delete is tried.
                       UI.Click(f, "btnEdit")
                       Assert.Equal(clsMessages.SetEditPayment_used, UI.LastMessage)
                       UI.AnswerMessage(DialogResult.OK)
                       UI.Click(f, "btnDelete")
                       Assert.StartsWith(".سند حسابداری برگه صادر شده است، نمی توان برگه را حذف نمود", UI.LastMessage)
                       ' The row survives the refused delete.
                       Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Khadamat WHERE Kh_No = 21")))
                       CloseForm(f)
                   End Sub)
        End Sub

        <Fact>
        Public Sub EditUnderItsLockAndDelete()
            UI.Run(Sub()
                       Dim f = SaveNew(31)
                       ' Entering edit sets inEdit on the form and Kh_Reserv on the row. The row
                       ' flag is the lock that other users' edits check.
                       UI.Click(f, "btnEdit")
                       Assert.True(f.inEdit)
                       Assert.True(CBool(Scalar("SELECT Kh_Reserv FROM Khadamat WHERE Kh_No = 31")))
                       f.txtShrh.Text = "تعویض قطعه"
                       ' Parts change from 300 to 500, so the edit save recomputes Kh_Sum as 1200
                       ' + 500 = 1700.
                       f.txtGhatat.Text = "500"
                       UI.Click(f, "btnSave")
                       Assert.Equal("اصلاح خدمات شماره 31 با موفقيت انجام شد.", UI.LastMessage)
                       Assert.Equal("تعویض قطعه", Scalar("SELECT Kh_Shrh FROM Khadamat WHERE Kh_No = 31"))
                       Assert.Equal(1700.0, CDbl(Scalar("SELECT Kh_Sum FROM Khadamat WHERE Kh_No = 31")))
                       ' A successful edit save releases the lock.
                       Assert.False(CBool(Scalar("SELECT Kh_Reserv FROM Khadamat WHERE Kh_No = 31")))

                       ' a close answered "yes" with a date outside the year keeps the screen and its lock
                       UI.Click(f, "btnEdit")
                       Ctl(f, "txtDate").Text = "1404/12/20"
                       UI.AnswerMessage(DialogResult.Yes)
                       f.Close()
                       Assert.False(f.IsDisposed)
                       Assert.True(CBool(Scalar("SELECT Kh_Reserv FROM Khadamat WHERE Kh_No = 31")))
                       Ctl(f, "txtDate").Text = Date1
                       UI.Click(f, "btnSave")

                       ' another user is editing it
                       Scalar("UPDATE Khadamat SET Kh_Reserv = 1, Kh_ReservUser = 99 WHERE Kh_No = 31")
                       UI.Click(f, "btnEdit")
                       Assert.Equal(clsMessages.SetEditPayment_used, UI.LastMessage)
                       Scalar("UPDATE Khadamat SET Kh_Reserv = 0 WHERE Kh_No = 31")

                       ' no right to edit or delete
                       clsGeneralModule.sysAccess.U_Edit = False
                       clsGeneralModule.sysAccess.U_Del = False
                       Try
                           UI.Click(f, "btnEdit")
                           Assert.Equal(clsMessages.NoAccessEdit, UI.LastMessage)
                           UI.Click(f, "btnDelete")
                           Assert.Equal(clsMessages.NoAccessDel, UI.LastMessage)
                       Finally
                           clsGeneralModule.sysAccess.U_Edit = True
                           clsGeneralModule.sysAccess.U_Del = True
                       End Try

                       ' delete, refused first, then confirmed
                       UI.Click(f, "btnDelete")
                       Assert.Equal(clsMessages.Question_DelPayment(31), UI.LastMessage)
                       Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Khadamat WHERE Kh_No = 31")))
                       UI.AnswerMessage(DialogResult.OK)
                       UI.Click(f, "btnDelete")
                       Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Khadamat WHERE Kh_No = 31")))
                       Assert.Equal(-1, f.Kh_No)
                       CloseForm(f)
                   End Sub)
        End Sub

        <Fact>
        Public Sub BrowseAndLoadByNumber()
            UI.Run(Sub()
                       ' Documents 41 and 43 are saved and their forms closed. Number 42 does not
                       ' exist, so Next from 41 landing on 43 shows it moves to the next stored
                       ' number, not to the number plus one.
                       CloseForm(SaveNew(41))
                       CloseForm(SaveNew(43))
                       Dim f = Open()
                       ' a number typed into the number box loads that document
                       f.txtNo.Text = "41"
                       Handler(f, "txtNo_Leave")
                       Assert.Equal(41, f.Kh_No)
                       Assert.Equal("مشتری خدمات", Ctl(f, "txtMoshtariName").Text)
                       Assert.Equal("تعمیر", f.txtShrh.Text)
                       ' The sum may be formatted with the Arabic thousands separator, so it is
                       ' normalised to a comma before comparing.
                       Assert.Equal("1,500", Ctl(f, "txtSum").Text.Replace("٬", ","))
                       ' A loaded document keeps its customer box disabled until Edit.
                       Assert.False(f.txtMoshtari.Enabled)

                       Handler(f, "btnNext_Click")
                       Assert.Equal(43, f.Kh_No)
                       Assert.Equal("43", f.txtNo.Text)
                       Handler(f, "btnPreview_Click")
                       Assert.Equal(41, f.Kh_No)
                       CloseForm(f)

                       ' opened with a number, as the person's ledger opens it
                       Dim g As New cbnKhadamat(cbnKhadamat.frmName.Khadamat)
                       g.MdiParent = ProgramStart.Main
                       g.Kh_No = 43
                       g.Show()
                       Assert.Equal("43", g.txtNo.Text)
                       Assert.True(Ctl(g, "btnEdit").Visible)
                       CloseForm(g)
                   End Sub)
        End Sub

        <Fact>
        Public Sub TakeTheFeeThroughAReceipt()
            UI.Run(Sub()
                       Dim f = SaveNew(51)
                       ' Receipt 951 (kind 1) for customer 701, with its one cash line of 1500, is
                       ' inserted only when absent.
                       Scalar("IF NOT EXISTS (SELECT 1 FROM Daryaft WHERE kind = 1 AND No = 951) INSERT INTO Daryaft (kind, No, [Date], codeMarkaz, Acc_Moshtari, Mablagh) VALUES (1, 951, '1405/02/10', N'1', N'701', 1500)")
                       Scalar("IF NOT EXISTS (SELECT 1 FROM daryaft_nghd_bank WHERE kind = 1 AND No = 951) INSERT INTO daryaft_nghd_bank (No, kind, RecordNumber, [Type], EssTypeName, Mablagh) VALUES (951, 1, 1, 0, N'نقدي', N'1500')")
                       ' the receipt is opened from the document, with its customer, and taken as it is
                       Dim shown As cbnDP = Nothing
                       ' When the receipt dialog appears, the handler keeps the instance, clicks
                       ' its save and sets Cancel unless the save already returned OK, so the
                       ' modal dialog always ends.
                       UI.Answer(Function(x) TypeOf x Is cbnDP,
                                 Sub(x)
                                     shown = CType(x, cbnDP)
                                     UI.Click(x, "btnSave")
                                     If x.DialogResult <> DialogResult.OK Then x.DialogResult = DialogResult.Cancel
                                 End Sub)
                       Ctl(f, "txtDP").Text = "951"
                       ' With 951 typed, the private drop-down handler opens the receipt dialog
                       ' for the document's customer and, once the dialog is taken, records the
                       ' receipt on the document.
                       GetType(cbnKhadamat).GetMethod("txtDP_DropDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {Nothing, Nothing})
                       Assert.NotNull(shown)
                       Assert.Equal("701", shown.txtMoshtari.Text)
                       Assert.Equal("951", Ctl(f, "txtDP").Text)
                       ' Kh_DP and Kh_DPKind hold the receipt's number and kind on the document
                       ' row.
                       Assert.Equal(951, CInt(Scalar("SELECT Kh_DP FROM Khadamat WHERE Kh_No = 51")))
                       Assert.Equal(1, CInt(Scalar("SELECT Kh_DPKind FROM Khadamat WHERE Kh_No = 51")))
                       CloseForm(f)
                   End Sub)
        End Sub

        ''' <summary>Prints from the viewer the next report dialog shows and returns what was printed.</summary>
        Private Shared Function PrintNextReport(ByVal print As Action) As String
            ' A fresh folder for each call means Single sees only this print's file. The folder is
            ' not created here, unlike NewOutputFolder in the report tests, so Directory.GetFiles
            ' needs the print to have made it.
            Dim folder = Path.Combine(Path.GetTempPath(), "cbnKhadamatTests-" & Guid.NewGuid.ToString("N"))
            Environment.SetEnvironmentVariable("STANDIN_OUTPUT_DIR", folder)
            ' The viewer is answered by clicking its print button and closing it, so the modal
            ' viewer does not wait for a user.
            UI.Answer(Function(d) TypeOf d Is sysViewReport, Sub(d)
                                                                 UI.Click(d, "btnPrint")
                                                                 d.Close()
                                                             End Sub)
            print()
            ' Single throws if the print wrote no file or more than one.
            Return File.ReadAllText(Directory.GetFiles(folder).Single)
        End Function

        <Fact>
        Public Sub PrintAndSms()
            UI.Run(Sub()
                       Dim f = SaveNew(61)
                       ' The printed text names the report and carries both the customer's and the
                       ' account's names.
                       Dim text = PrintNextReport(Sub() f.btnPrint_Click())
                       Assert.Contains("report: rptCbnKhadamat", text)
                       Assert.Contains("مشتری خدمات", text)
                       Assert.Contains("درآمد خدمات", text)

                       ' Without the list right, printing is refused with the no-access message.
                       ' The right is restored in Finally.
                       clsGeneralModule.sysAccess.U_List = False
                       Try
                           f.btnPrint_Click()
                       Finally
                           clsGeneralModule.sysAccess.U_List = True
                       End Try
                       Assert.Equal(clsMessages.NoAccessList, UI.LastMessage)

                       ' The stored SMS record holds the mobile, then the message with the number
                       ' and date of the document. It ends with the date, the number and 7.
                       UI.Click(f, "btnSMS")
                       Assert.Equal("پیام ارسالی برای مشتری موفقیت آمیز بود.", UI.LastMessage)
                       Dim info = CStr(Scalar("SELECT TOP 1 Info FROM Khadamat_SMS ORDER BY ID DESC"))
                       Assert.Contains("/09121234567/خدمات مورد نیاز همکارتان به شماره ثبت 61 در تاریخ 1405/02/10", info)
                       Assert.EndsWith("/1405/02/10/61/7", info)
                       CloseForm(f)

                       ' a customer without a mobile
                       Dim g = NewDocument(62)
                       ' Document 62 is switched to customer 702, which has no mobile. It is saved
                       ' first, and then the SMS is refused.
                       g.txtMoshtari.Text = "702"
                       g.txtMoshtari_Leave(Nothing, Nothing)
                       UI.Click(g, "btnSave")
                       UI.Click(g, "btnSMS")
                       Assert.Equal("شماره همراه مشتری تعریف نشده است.", UI.LastMessage)
                       CloseForm(g)
                   End Sub)
        End Sub
    End Class
End Namespace
