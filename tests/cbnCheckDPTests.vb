Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection

Namespace الماس.Tests
    ''' <summary>
    ''' Cheque operations (cbnCheckDP), opened from the menu after log-in (administrator). The list of
    ''' available cheques, the loading of a saved operation and the account-name lookup of a typed
    ''' code run hidden SQL; the cheques are put into the chosen list as that list hands them over,
    ''' and the accounts are taken with the account picker.
    ''' </summary>
    Public Class cbnCheckDPTests
        ''' <summary>
        ''' Operation date typed by NewOperation and typed back in SaveRefusesWrongInput after the
        ''' out-of-year case. SaveStoresTheOperationAndItsCheques expects B_Date in T_BankCash to
        ''' equal it.
        ''' </summary>
        Private Const Date1 As String = "1405/02/10"

        ''' <summary>
        ''' xUnit builds a new instance of the class for every Fact, so this runs before each test.
        ''' Each insert is guarded by IF NOT EXISTS, so running it repeatedly leaves one row per
        ''' code in Account and one in accgroups1. The two codes it ensures, 1105 and 1110, are the
        ''' ones NewOperation picks and the save and voucher assertions check.
        ''' </summary>
        Public Sub New()
            UI.Run(Sub()
                       ProgramStart.Start()
                       ' Each entry is "code|name" split on the bar: "1110|بانک ملت" gives code
                       ' "1110" and the bank name.
                       For Each a In {"1105|اسناد دریافتنی", "1110|بانک ملت"}
                           Dim code = a.Split("|"c)(0), name = a.Split("|"c)(1)
                           Scalar("IF NOT EXISTS (SELECT 1 FROM Account WHERE Acc = @p0) INSERT INTO Account (Acc, Sanadname) VALUES (@p0, @p1)", code, name)
                           Scalar("IF NOT EXISTS (SELECT 1 FROM accgroups1 WHERE accgroups_id = @p0) INSERT INTO accgroups1 (accgroups_id, accgroups_name) VALUES (@p0, @p1)", code, name)
                       Next
                   End Sub)
        End Sub

        ''' <summary>
        ''' Looks the member up on cbnCheckDP itself, not on f's runtime type, so f must be that
        ''' form. It tries a non-public instance field first and falls back to a non-public instance
        ''' property. A name that is neither makes GetProperty return Nothing, and the GetValue call
        ''' then throws.
        ''' </summary>
        Private Shared Function Field(ByVal f As Form, ByVal name As String) As Object
            ' a WithEvents field is a property
            Dim fi = GetType(cbnCheckDP).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance)
            ' A plain field is read directly. A WithEvents member has no field under that name, so
            ' it misses here and falls to the property lookup below.
            If fi IsNot Nothing Then Return fi.GetValue(f)
            Return GetType(cbnCheckDP).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
        End Function

        ''' <summary>Opens the screen from the menu, as OpenForms does for the key.</summary>
        Private Shared Function Open(ByVal key As String) As cbnCheckDP
            ' The cast assumes the menu key leaves the new screen as the main window's active MDI
            ' child. If another child is active, CType throws InvalidCastException instead of
            ' returning the wrong form.
            ProgramStart.OpenMenu(key)
            Return CType(ProgramStart.Main.ActiveMdiChild, cbnCheckDP)
        End Function

        ''' <summary>Drops the account list of the box down and picks code in it.</summary>
        Private Shared Sub PickAccount(ByVal f As cbnCheckDP, ByVal box As String, ByVal popup As String, ByVal code As String)
            ' The first button inside the account box is clicked before the popup is read, and the
            ' popup is then taken from the form by its member name.
            Ctl(f, box).Controls.OfType(Of Button)().First().PerformClick()
            Dim list As Control = CType(Field(f, popup), Control)
            ' The search box gets the whole code at once, and Pick is invoked by reflection with
            ' no arguments. It is non-public on dlgAccMenuBase, so the test assembly cannot call
            ' it directly.
            CType(Ctl(list, "txtSearch"), TextBox).Text = code
            GetType(Class_Library.dlgAccMenuBase).GetMethod("Pick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, Nothing)
        End Sub

        ''' <summary>A received cheque in the chosen list, with the columns the available list gives.</summary>
        Private Shared Sub ChooseCheque(ByVal f As cbnCheckDP, ByVal chequeNo As Integer, ByVal amount As Integer, ByVal voucher As Integer)
            ' Only the listed columns are added, and only when missing, so repeated calls on the
            ' same form never add one twice. Columns.Add(name) gives them the String type. Num1
            ' and Sum1 are not in the list, so dt2 must already have them when the screen opens.
            Dim dt2 As DataTable = CType(Field(f, "dt2"), DataTable)
            For Each c In {"C_No", "C_Marhale", "CheckSarResid", "MabNet_Dh", "BedMab", "Ref_Dh", "Kind_Dh", "Ghabel_TahvilBank_Dh",
                           "CodeZimanat_ChekBaloon_Dh", "Sood_Tanzil", "CodeAcc_Dh", "maintitle", "S_Sanad", "bed", "BedArz", "acccode",
                           "DueDate", "Code", "Total", "CheckStatus", "AccNo", "NAME"}
                ' The Contains check keeps a second ChooseCheque from adding a duplicate column
                ' name, which DataColumnCollection refuses with an exception.
                If Not dt2.Columns.Contains(c) Then dt2.Columns.Add(c)
            Next
            ' The row is built outside the grid and added straight to the table, so no cell events
            ' of the form run for it.
            Dim r = dt2.NewRow
            ' The amount fills Sum1, MabNet_Dh, BedMab, bed and Total alike. NewOperation passes
            ' chequeNo * 100, so cheque 502 gives 50200, the BedMab the save test expects on Radif
            ' 2.
            r("Num1") = chequeNo : r("Sum1") = amount
            r("C_No") = chequeNo : r("C_Marhale") = 1 : r("CheckSarResid") = 2 : r("MabNet_Dh") = amount : r("BedMab") = amount
            ' CodeAcc_Dh = 1 marks the row as having an account. The save test sets it to 0 on one
            ' row to get a stored line with a NULL VAcc.
            r("Ref_Dh") = 2 : r("Kind_Dh") = "Daryafti" : r("Ghabel_TahvilBank_Dh") = 1 : r("CodeZimanat_ChekBaloon_Dh") = chequeNo
            r("Sood_Tanzil") = 0 : r("CodeAcc_Dh") = 1 : r("maintitle") = "" : r("S_Sanad") = voucher : r("bed") = amount
            r("BedArz") = 0 : r("acccode") = "1105"
            r("DueDate") = "1405/03/01" : r("Code") = chequeNo : r("Total") = amount : r("CheckStatus") = "دریافتی" : r("AccNo") = "1105" : r("NAME") = "مشتری"
            ' Because the row goes into dt2 directly, whatever the form reads from dt2 at save
            ' time is exactly these values.
            dt2.Rows.Add(r)
        End Sub

        ''' <summary>A new operation of received cheques: number, date, the two accounts and its cheques.</summary>
        Private Shared Function NewOperation(ByVal no As Integer, ByVal ParamArray cheques() As Integer) As cbnCheckDP
            ' Order matters for the save checks: txtAcc1 gets 1105 and txtAcc2 gets 1110, which
            ' the save stores as Acc1 and Acc2. Each cheque c is then added with amount c * 100
            ' and voucher 7; for example, cheques 501 and 502 give amounts 50100 and 50200.
            Dim f = Open(Enter.BankDaryaftCheck)
            PickAccount(f, "txtAcc1", "PopupCode1", "1105")
            PickAccount(f, "txtAcc2", "PopupCode2", "1110")
            f.txtNo.Text = CStr(no)
            f.txtDate.Text = Date1
            For Each c In cheques
                ChooseCheque(f, c, c * 100, 7)
            Next
            Return f
        End Function

        ''' <summary>
        ''' The messages are cleared just before the click, so the last message the callers assert
        ''' on is the one this save produced.
        ''' </summary>
        Private Shared Function SaveNew(ByVal no As Integer, ByVal ParamArray cheques() As Integer) As cbnCheckDP
            Dim f = NewOperation(no, cheques)
            UI.Messages.Clear()
            UI.Click(f, "btnSave")
            Return f
        End Function

        ''' <summary>
        ''' Saving number 21 with cheques 501 and 502 writes one T_BankCash header of Kind 4 and one
        ''' Acc_VGhesab row per cheque. The second row's BedMab is 502 * 100 = 50200. The first
        ''' row's VAcc is "V" followed by the bank account 1110. The form then takes the number into
        ''' P_No and its title, and shows btnSanad.
        ''' </summary>
        <Fact>
        Public Sub SaveStoresTheOperationAndItsCheques()
            UI.Run(Sub()
                       Dim f = SaveNew(21, 501, 502)
                       ' The expected text is SaveOK, then the number, then NewLine2, then the
                       ' question about issuing a voucher.
                       Assert.Equal(الماس.Messages.SaveOK & "21" & الماس.Messages.NewLine2 & "آيا مايليد سند صادر شود؟", UI.LastMessage)
                       Assert.Equal("1405/02/10|1105|1110", Scalar("SELECT B_Date + '|' + Acc1 + '|' + Acc2 FROM T_BankCash WHERE Ref_Bank = 21 AND Kind = 4"))
                       Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM Acc_VGhesab WHERE Ref_Bank = 21 AND Kind = 4")))
                       Assert.Equal(50200.0, CDbl(Scalar("SELECT BedMab FROM Acc_VGhesab WHERE Ref_Bank = 21 AND Kind = 4 AND Radif = 2")))
                       Assert.Equal("V1110", Scalar("SELECT VAcc FROM Acc_VGhesab WHERE Ref_Bank = 21 AND Kind = 4 AND Radif = 1"))
                       Assert.Equal(21, f.P_No)
                       Assert.Equal("کنترل چک دریافتنی شماره 21", f.Text)
                       Assert.True(f.btnSanad.Visible)

                       ' a number already used
                       Dim g = SaveNew(21, 503)
                       ' A second operation typed with the same number 21 is refused. The count
                       ' staying at 2 shows that cheque 503 was not added to the first operation's
                       ' rows.
                       Assert.Equal(" سند در سيستم ثبت شده است ", UI.LastMessage)
                       Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM Acc_VGhesab WHERE Ref_Bank = 21 AND Kind = 4")))
                       UI.AnswerMessage(DialogResult.No)
                       g.Close()
                       f.Close()

                       ' a cheque with no account code is stored without the account columns
                       Dim h = NewOperation(23, 504)
                       ' The only chosen row gets CodeAcc_Dh = 0 before the save. The save still
                       ' succeeds, and exactly one stored row of number 23 has a NULL VAcc.
                       CType(Field(h, "dt2"), DataTable).Rows(0)("CodeAcc_Dh") = 0
                       UI.Click(h, "btnSave")
                       Assert.StartsWith(الماس.Messages.SaveOK & "23", UI.LastMessage)
                       Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Acc_VGhesab WHERE Ref_Bank = 23 AND Kind = 4 AND VAcc IS NULL")))
                       h.Close()
                   End Sub)
        End Sub

        ''' <summary>
        ''' One form is reused, and each case fixes the previous one's input before breaking
        ''' another. Each refusal is therefore caused by that single input. No header for number 22
        ''' is written at any step.
        ''' </summary>
        <Fact>
        Public Sub SaveRefusesWrongInput()
            UI.Run(Sub()
                       ' a date outside the fiscal year
                       Dim f = NewOperation(22, 511)
                       ' 1404/12/20 lies outside the fiscal year the program was started in, so
                       ' the date check refuses it first.
                       f.txtDate.Text = "1404/12/20"
                       UI.Messages.Clear()
                       UI.Click(f, "btnSave")
                       Assert.Equal(clsMessages.NotValid_DATE_SANAD, UI.LastMessage)

                       ' no cheque chosen
                       f.txtDate.Text = Date1
                       ' With the chosen list empty, the save stops on the grid check even though
                       ' the date is valid again.
                       CType(Field(f, "dt2"), DataTable).Clear()
                       UI.Click(f, "btnSave")
                       Assert.Equal(الماس.Messages.FillGridRow, UI.LastMessage)

                       ' no bank account
                       ChooseCheque(f, 511, 51100, 7)
                       ' Once a cheque is chosen again, the empty bank-account box becomes the
                       ' first failing input.
                       f.txtAcc2.Text = ""
                       UI.Click(f, "btnSave")
                       Assert.Equal(clsMessages.EnterX("حساب بانک "), UI.LastMessage)
                       Assert.Null(Scalar("SELECT Ref_Bank FROM T_BankCash WHERE Ref_Bank = 22 AND Kind = 4"))

                       ' no right to add
                       PickAccount(f, "txtAcc2", "PopupCode2", "1110")
                       ' The right is switched off only around the click, and Finally restores it
                       ' even if the click throws. Later steps and tests therefore see U_ADD as
                       ' True.
                       clsGeneralModule.sysAccess.U_ADD = False
                       Try
                           UI.Click(f, "btnSave")
                       Finally
                           clsGeneralModule.sysAccess.U_ADD = True
                       End Try
                       Assert.Equal(clsMessages.NotAllow_ADD, UI.LastMessage)

                       ' a closed year
                       clsGeneralModule.sysLogin.Y_Flag = True
                       ' Y_Flag marks the year closed for the duration of the click; Finally
                       ' restores it. The check expects the refusal text to contain the
                       ' closed-year phrase, not to equal it.
                       Try
                           UI.Click(f, "btnSave")
                       Finally
                           clsGeneralModule.sysLogin.Y_Flag = False
                       End Try
                       Assert.Contains("بسته می باشد", UI.LastMessage)
                       ' After every refusal above, no T_BankCash row exists for number 22.
                       Assert.Null(Scalar("SELECT Ref_Bank FROM T_BankCash WHERE Ref_Bank = 22 AND Kind = 4"))
                       UI.AnswerMessage(DialogResult.No)
                       f.Close()
                   End Sub)
        End Sub

        ''' <summary>
        ''' Issuing the voucher writes its number into T_BankCash.Sanad, shows it in txtSanad and
        ''' hides btnSanad. The voucher has two sanad_dp lines for operation 31: a debit of 521 *
        ''' 100 = 52100 on the bank account 1110 and an equal credit on 1105. Peiroye_Sanadhi keeps
        ''' "31" in its Month column for that voucher.
        ''' </summary>
        <Fact>
        Public Sub IssueTheVoucher()
            UI.Run(Sub()
                       Dim f = SaveNew(31, 521)
                       UI.Click(f, "btnSanad")
                       Dim voucher = CInt(Scalar("SELECT Sanad FROM T_BankCash WHERE Ref_Bank = 31 AND Kind = 4"))
                       Assert.Equal(CStr(voucher), f.txtSanad.Text)
                       Assert.False(f.btnSanad.Visible)
                       Assert.Equal(52100.0, CDbl(Scalar("SELECT bed FROM sanad_dp WHERE Flag = 0 AND s_sanad = @p0 AND acc = '1110'", voucher)))
                       Assert.Equal(52100.0, CDbl(Scalar("SELECT bes FROM sanad_dp WHERE Flag = 0 AND s_sanad = @p0 AND acc = '1105'", voucher)))
                       Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM sanad_dp WHERE Flag = 0 AND s_sanad = @p0 AND p_no = 31 AND kind = 4", voucher)))
                       Assert.Equal("31", Scalar("SELECT Month FROM Peiroye_Sanadhi WHERE S_Sanad = @p0 AND Kind = 4", voucher))
                       f.Close()
                   End Sub)
        End Sub

        ''' <summary>
        ''' btnEdit sets IsEdit on the stored header and changes the title. Saving the edit stores
        ''' the new date, clears IsEdit again and keeps both cheques: the original 531 and the added
        ''' 532 give a count of 2.
        ''' </summary>
        <Fact>
        Public Sub EditUnderItsLock()
            UI.Run(Sub()
                       Dim f = SaveNew(41, 531)
                       UI.Click(f, "btnEdit")
                       Assert.Equal("ويرايش اسناد دريافتي سياق شماره: 41", f.Text)
                       Assert.True(CBool(Scalar("SELECT IsEdit FROM T_BankCash WHERE Ref_Bank = 41 AND Kind = 4")))
                       f.txtDate.Text = "1405/02/11"
                       ChooseCheque(f, 532, 53200, 7)
                       UI.Click(f, "btnSave")
                       Assert.StartsWith(الماس.Messages.EditOK & "41", UI.LastMessage)
                       Assert.Equal("1405/02/11", Scalar("SELECT B_Date FROM T_BankCash WHERE Ref_Bank = 41 AND Kind = 4"))
                       Assert.False(CBool(Scalar("SELECT IsEdit FROM T_BankCash WHERE Ref_Bank = 41 AND Kind = 4")))
                       Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM Acc_VGhesab WHERE Ref_Bank = 41 AND Kind = 4")))

                       ' no right to edit
                       clsGeneralModule.sysAccess.U_Edit = False
                       Try
                           ' With U_Edit off, the edit is refused with its own message. Finally
                           ' turns the right back on for the next step.
                           UI.Click(f, "btnEdit")
                       Finally
                           clsGeneralModule.sysAccess.U_Edit = True
                       End Try
                       Assert.Equal("شما اجازه ويرايش سند را نداريد", UI.LastMessage)

                       ' the voucher is issued
                       UI.Click(f, "btnSanad")
                       ' Once btnSanad has issued the voucher, btnEdit is refused with the
                       ' issued-voucher text.
                       UI.Click(f, "btnEdit")
                       Assert.Equal("سند حسابداري اين سند صادر شده و قابل ويرايش نمي باشد", UI.LastMessage)
                       f.Close()
                   End Sub)
        End Sub

        ''' <summary>
        ''' A Cancel answer to the delete question leaves the header in place. An OK answer removes
        ''' the header and every Acc_VGhesab row of number 51, and P_No becomes -1.
        ''' </summary>
        <Fact>
        Public Sub DeleteAfterConfirmation()
            UI.Run(Sub()
                       Dim f = SaveNew(51, 541)
                       ' not confirmed
                       UI.AnswerMessage(DialogResult.Cancel)
                       UI.Click(f, "btnDelete")
                       ' The question text carries the operation number, here "51".
                       Assert.Equal(clsMessages.Question_DelPayment("51"), UI.LastMessage)
                       Assert.NotNull(Scalar("SELECT Ref_Bank FROM T_BankCash WHERE Ref_Bank = 51 AND Kind = 4"))

                       UI.AnswerMessage(DialogResult.OK)
                       UI.Click(f, "btnDelete")
                       Assert.Null(Scalar("SELECT Ref_Bank FROM T_BankCash WHERE Ref_Bank = 51 AND Kind = 4"))
                       Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Acc_VGhesab WHERE Ref_Bank = 51 AND Kind = 4")))
                       Assert.Equal(-1, f.P_No)
                       f.Close()

                       ' refused once its voucher is issued, and without the right
                       Dim g = SaveNew(52, 542)
                       ' After the voucher is issued, the confirmed delete is refused with the
                       ' server's text. With U_Del off, the refusal comes with the form's own text
                       ' instead. Number 52 survives both.
                       UI.Click(g, "btnSanad")
                       UI.AnswerMessage(DialogResult.OK)
                       UI.Click(g, "btnDelete")
                       ' the server's text (Mono's SqlException repeats it on a second line)
                       Assert.StartsWith("سند حسابداري اين سند صادر شده و قابل حذف نمي باشد", UI.LastMessage)
                       clsGeneralModule.sysAccess.U_Del = False
                       Try
                           ' Finally restores U_Del even if the click throws.
                           UI.Click(g, "btnDelete")
                       Finally
                           clsGeneralModule.sysAccess.U_Del = True
                       End Try
                       Assert.Equal("شما اجازه حذف سند را نداريد", UI.LastMessage)
                       Assert.NotNull(Scalar("SELECT Ref_Bank FROM T_BankCash WHERE Ref_Bank = 52 AND Kind = 4"))
                       g.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub BrowseToTheNextAndPreviousOperation()
            UI.Run(Sub()
                       ' Operation 61 is saved and closed so that it is stored before 62 is saved
                       ' on its own form.
                       SaveNew(61, 551).Close()
                       Dim f = SaveNew(62, 552)
                       ' the number typed in the box; loading the operation itself is hidden SQL
                       f.txtNo.Text = "61"
                       ' btnNext moves from the number in the box, so typing 61 leads to 62.
                       ' Typing 62 and pressing btnPreview leads back to 61.
                       UI.Click(f, "btnNext")
                       Assert.Equal(62, f.P_No)
                       f.txtNo.Text = "62"
                       UI.Click(f, "btnPreview")
                       Assert.Equal(61, f.P_No)
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub SearchTheAvailableList()
            UI.Run(Sub()
                       Dim f = Open(Enter.BankDaryaftCheck)
                       ' the available cheques, as the hidden list query gives them
                       Dim dt1 As DataTable = CType(Field(f, "dt1"), DataTable)
                       For Each c In {"DueDate", "Code", "Total", "CheckStatus", "AccNo", "NAME"}
                           dt1.Columns.Add(c)
                       Next
                       ' Three rows, of which only 712 and 718 match the typed value "71".
                       For Each n In {"305", "712", "718"}
                           Dim r = dt1.NewRow : r("Num1") = n : r("Datee") = "1405/03/01" : r("Code") = n : dt1.Rows.Add(r)
                       Next
                       ' The first entry of cmbField is chosen, and typing "71" already moves cm1
                       ' to the first matching row, 712. btnSearch then moves it on to the next
                       ' match, 718, skipping 305.
                       CType(f.cmbField, ComboBox).SelectedIndex = 0
                       f.txtValue.Text = "71"
                       Dim cm1 As CurrencyManager = CType(Field(f, "cm1"), CurrencyManager)
                       Assert.Equal("712", CType(cm1.Current, DataRowView)("Num1"))
                       UI.Click(f, "btnSearch")
                       Assert.Equal("718", CType(cm1.Current, DataRowView)("Num1"))
                       f.Close()
                   End Sub)
        End Sub

        ''' <summary>Prints from the viewer the next report dialog shows and returns what was printed.</summary>
        Private Shared Function PrintNextReport(ByVal print As Action) As String
            ' Every call gets a new folder named with the GUID in "N" form, so the folder holds
            ' only this report's output. Single then finds exactly one file. It throws if the
            ' print writes none, writes more than one, or never creates the folder.
            Dim folder = Path.Combine(Path.GetTempPath(), "cbnCheckDPTests-" & Guid.NewGuid.ToString("N"))
            Environment.SetEnvironmentVariable("STANDIN_OUTPUT_DIR", folder)
            ' The handler is registered before print runs, so the report dialog that print opens
            ' is printed and closed by it.
            UI.Answer(Function(d) TypeOf d Is sysViewReport, Sub(d)
                                                                 UI.Click(d, "btnPrint")
                                                                 d.Close()
                                                             End Sub)
            print()
            Return File.ReadAllText(Directory.GetFiles(folder).Single)
        End Function

        ''' <summary>
        ''' The first report is rptCbnCheckDP, with F_P_No 71 and the settlement's t_Where text. The
        ''' bank slip goes through the Get_Hesab dialog, whose typed number and name become the
        ''' F_AccID and F_AccName parameters of rptCbnCheckDBank. With U_List off, btnPrint_Click is
        ''' refused.
        ''' </summary>
        <Fact>
        Public Sub PrintTheSettlementAndTheBankSlip()
            UI.Run(Sub()
                       Dim f = SaveNew(71, 561)
                       Dim text = PrintNextReport(Sub()
                                                      f.btnPrint_Click()
                                                      ProgramStart.Main.برگهToolStripMenuItem.PerformClick()
                                                  End Sub)
                       Assert.Contains("report: rptCbnCheckDP", text)
                       Assert.Contains("parameter F_P_No: 71", text)
                       Assert.Contains("parameter t_Where: برگه وصول و واگزاری", text)
                       Assert.Contains("اسناد دریافتنی", text)

                       ' The Get_Hesab answer is registered before the menu click that opens it.
                       ' Its btnEdit confirms the typed account number and name.
                       UI.Answer(Function(d) TypeOf d Is Get_Hesab, Sub(d)
                                                                        Ctl(d, "txtNumber").Text = "0101-7788"
                                                                        Ctl(d, "txtName").Text = "شرکت نمونه"
                                                                        UI.Click(d, "btnEdit")
                                                                    End Sub)
                       text = PrintNextReport(Sub() ProgramStart.Main.برگهبانکToolStripMenuItem.PerformClick())
                       Assert.Contains("report: rptCbnCheckDBank", text)
                       Assert.Contains("parameter F_AccID: 0101-7788", text)
                       Assert.Contains("parameter F_AccName: شرکت نمونه", text)

                       ' no right to print
                       clsGeneralModule.sysAccess.U_List = False
                       Try
                           f.btnPrint_Click()
                       Finally
                           clsGeneralModule.sysAccess.U_List = True
                       End Try
                       Assert.Equal(clsMessages.NotAllow_LIST, UI.LastMessage)
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub IssuedChequesOpenFromTheirMenu()
            UI.Run(Sub()
                       ' The payable-cheque key opens the same form class. On opening it hides
                       ' cmbKindC, shows "1" in txtNo and shows btnSave.
                       Dim f = Open(Enter.BankpardakhtCheck)
                       Assert.False(f.cmbKindC.Visible)
                       Assert.Equal("1", f.txtNo.Text)
                       Assert.True(f.btnSave.Visible)
                       f.Close()
                   End Sub)
        End Sub
    End Class
End Namespace
