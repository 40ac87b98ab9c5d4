Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection

Namespace الماس.Tests
    ''' <summary>
    ''' The management reports after log-in as the administrator: the ledger of a person, an account
    ''' and a goods (misPrsnKalaPriod), the balances of the person groups (misGrpHsbPrsn) and the
    ''' trial balance of persons (misTarazPrsn). Each test enters its own documents through the
    ''' procedures their screens save with (invoices, receipts and payments, vouchers), opens the
    ''' report as OpenForms does and reads the figures back from the form.
    ''' </summary>
    Public Class misReportsTests
        ''' <summary>
        ''' Every invoice uses Warehouse as its acc_1 and as its goods row's Modir_acc, so the goods
        ''' ledger's warehouse filter on WarehouseCode keeps them.
        ''' </summary>
        Private Const Warehouse As String = "1-1-1-1"
        ''' <summary>The code the goods ledger's warehouse box takes for Warehouse (HB.dbo.Anbar).</summary>
        Private Const WarehouseCode As String = "01"
        ''' <summary>
        ''' YearStart and YearEnd bound the fiscal year that the ledgers are run over.
        ''' </summary>
        Private Const YearStart As String = "1405/01/01"
        Private Const YearEnd As String = "1405/12/29"

        ''' <summary>
        ''' Only the program is started here. Each test inserts its own rows under its own codes
        ''' (1601 to 1609), so the ledgers of one test do not show another test's documents.
        ''' </summary>
        Public Sub New()
            UI.Run(Sub() ProgramStart.Start())
        End Sub

#Region "helpers"
        ''' <summary>A person under one code: the customer of receipts and services (moshtaryan) and
        ''' the party of invoices (Account.Sanadcode), with its ledger account acc.</summary>
        Private Shared Sub NewPerson(ByVal code As String, ByVal name As String, ByVal acc As String)
            ' The code goes into moshtaryan.No and Account.Sanadcode, and acc is both the
            ' customer's Code and the account key. This ties invoices (by party code), receipts
            ' (by customer number) and vouchers (by account) to the same person.
            Scalar("INSERT INTO moshtaryan (No, Title, Code) VALUES (@p0, @p1, @p2)", code, name, acc)
            Scalar("INSERT INTO Account (Acc, Sanadcode, Sanadname) VALUES (@p0, @p1, @p2)", acc, code, name)
        End Sub

        Private Shared Sub NewAccount(ByVal acc As String, ByVal name As String)
            Scalar("INSERT INTO Account (Acc, Sanadname) VALUES (@p0, @p1)", acc, name)
        End Sub

        Private Shared Sub NewGoods(ByVal code As Integer, ByVal name As String)
            ' Code and KCODE both take the same number, the one invoice rows pass as shenase_kala.
            Scalar("INSERT INTO Kala (Code, KCODE, KNAME, Vahedasli) VALUES (@p0, @p0, @p1, N'عدد')", code, name)
        End Sub

        ''' <summary>An invoice of one goods row, saved as strFactor saves it; returns its ID.</summary>
        Private Shared Function NewInvoice(ByVal kind As Integer, ByVal tarikh As String, ByVal party As String,
                                           ByVal goods As Integer, ByVal qty As Double, ByVal price As Double) As Integer
            ' The header is inserted with @no -1, and the procedure's result is taken as the new
            ' ID and passed as @factor_no for the single item row. There are no deductions,
            ' additions, tax or duties, so qty × price is the header total and the row total: 3 at
            ' 1000 gives a 3000 invoice.
            Dim id = Proc("mruInsertFactorHdr", "@no", -1, "@tarikh", tarikh, "@markaz", "1", "@user", 1, "@kind", kind,
                "@acc_1", Warehouse, "@acc_2", party, "@acc_no", DBNull.Value, "@storeCode", DBNull.Value, "@serial", DBNull.Value,
                "@tarikh_tahvil", "00/00/0000", "@kol_tozihat", "", "@mablagh", qty * price, "@mablagh_kosorat", 0,
                "@mablagh_ezafat", 0, "@kol_mablagh", qty * price, "@porsant", DBNull.Value, "@mablagh_porsant", DBNull.Value,
                "@porsantIsFix", False, "@isDarsad", False, "@mablagh_avarez", 0, "@mablagh_maliat", 0, "@Driver", "")
            Proc("mruInsertFactorItm", "@factor_no", id, "@row_no", 1, "@shenase_kala", CStr(goods), "@nam_kala", "کالای " & goods,
                "@tedad", qty, "@vahed", 1, "@vahed_lbl", "عدد", "@kam_mablagh", 0, "@vahed_type", 1, "@zarib", 1,
                "@mablagh", price, "@mablagh_total", qty * price, "@tozihat", "", "@isModir", False, "@serial", DBNull.Value,
                "@Modir_acc", Warehouse, "@Tafzili_acc", "-1", "@porsant", DBNull.Value, "@masraf", DBNull.Value, "@masraf2", DBNull.Value)
            Return id
        End Function

        ''' <summary>A receipt (kind 1) or payment (kind 2) of a customer, saved as cbnDP saves it;
        ''' returns its number.</summary>
        Private Shared Function NewReceipt(ByVal kind As Integer, ByVal tarikh As String, ByVal customer As String, ByVal amount As Double) As Integer
            ' The customer code is converted with CInt into @BankAcc_DETAIL_ID, so it must be
            ' numeric. The kind goes into @InvoiceType_Symbol. The returned number is what the
            ' person ledger test compares with the payment screen's P_No.
            Return Proc("spc_Payment_InsertP", "@PayInvoice_ID", -1, "@invoice_date", tarikh, "@Invoice_number", 1,
                "@BankAcc_ACCOUNT", 1, "@InvoiceType_Symbol", kind, "@BankAcc_DETAIL_ID", CInt(customer),
                "@ContactPerson_ID", DBNull.Value, "@LOCK", False, "@PAYMENT", amount)
        End Function

        ''' <summary>A voucher of two lines, debit acc1 (detail account tafsili) and credit acc2, saved
        ''' as accSanad saves it (temporary); returns its number.</summary>
        Private Shared Function NewVoucher(ByVal tarikh As String, ByVal acc1 As String, ByVal tafsili As String,
                                           ByVal acc2 As String, ByVal amount As Double) As Integer
            ' The header takes the date as @unitcode with status 1, and its returned number heads
            ' both lines. The first line debits acc1 with tafsili as its dependent number, and the
            ' second credits acc2 with none. Account codes go through CInt, so they must fit an
            ' Integer.
            Dim no = Proc("sp_InsHdrSanad", "@شماره_گزارش", -1, "@unitcode", tarikh, "@Status", 1, "@شماره_سند", 1)
            For Each line In {New Object() {acc1, tafsili, amount, 0.0}, New Object() {acc2, "", 0.0, amount}}
                Proc("sp_insertItem1", "@شماره_گزارش", no, "@شماره_کدحساب", CInt(line(0)), "@شماره_وابسته", line(1),
                     "@شرح", "سند آزمایشی", "@بدهکار_ارز", 0, "@بستانکار_ارز", 0, "@بدهکار_کل", line(2), "@بستانکار_کل", line(3),
                     "@شرایط_سند", 0, "@شماره_سند", 1)
            Next
            Return no
        End Function

        ''' <summary>
        ''' Starting at the runtime type and walking up the base types, each level is searched with
        ''' DeclaredOnly, fields first and then properties. This finds a private member declared on
        ''' a base class, which a lookup on the derived type alone would miss. When no level has the
        ''' name, an ArgumentException carrying the name is thrown.
        ''' </summary>
        Private Shared Function Member(ByVal o As Object, ByVal name As String) As Object
            Dim t = o.GetType
            While t IsNot Nothing
                Dim fi = t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                If fi IsNot Nothing Then Return fi.GetValue(o)
                Dim pi = t.GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                If pi IsNot Nothing Then Return pi.GetValue(o)
                t = t.BaseType
            End While
            Throw New ArgumentException(name)
        End Function

        ''' <summary>Calls a handler of the form, as its control's event does.</summary>
        Private Shared Sub Handler(ByVal f As Object, ByVal name As String)
            ' The method is resolved on the object's runtime type. GetMethod with NonPublic does
            ' not return private methods declared on a base class, so the handler must be declared
            ' on the form's own class.
            f.GetType.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {Nothing, Nothing})
        End Sub

        ''' <summary>Types text into a picker box key by key, as a user does (its length and mask apply).</summary>
        Private Shared Sub TypeInto(ByVal box As Control, ByVal text As String)
            ' Each character goes as a separate message to the box's first child control. The
            ' inner box's own key handling then applies its length and mask, which assigning Text
            ' would skip.
            Dim inner = box.Controls(0)
            For Each ch In text
                UI.Send(inner, &H102, AscW(ch))
            Next
        End Sub

        ''' <summary>Opens a screen as the main window's OpenForms does for the key.</summary>
        Private Shared Sub OpenForms(ByVal key As String)
            ' OpenForms is private on sysMain, so it is invoked on the running main window with
            ' the menu key. Tests use it where the screen must open by that path rather than
            ' through the menu.
            GetType(sysMain).GetMethod("OpenForms", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ProgramStart.Main, New Object() {key})
        End Sub

        ''' <summary>Types the dates and a code into a ledger and leaves the code box, which runs it.</summary>
        Private Shared Sub RunLedger(ByVal f As misPrsnKalaPriod, ByVal code As String, ByVal dateFrom As String, ByVal dateTo As String)
            ' The dates are set before the code because the code box's Leave handler runs the
            ' report with whatever dates are in place. An empty from-date runs from the start, as
            ' the first person ledger run shows.
            Ctl(f, "txtDateFrom").Text = dateFrom
            Ctl(f, "txtDateTo").Text = dateTo
            Ctl(f, "cmbPrsn").Text = code
            Handler(f, "txtCode_Leave")
        End Sub

        Private Shared Function Column(ByVal f As Object, ByVal table As String, ByVal name As String) As String()
            ' The form's DataTable is read through Member, and each cell is turned into a string.
            ' Convert.ToString gives an empty string for DBNull, which the goods ledger test
            ' relies on for its brought-forward row.
            Return CType(Member(f, table), DataTable).Rows.Cast(Of DataRow).Select(Function(r) Convert.ToString(r(name))).ToArray
        End Function

        Private Shared Function Money(ByVal value As Double) As String
            ' The program's own Float2Money builds the expected figures, so they match the form's
            ' formatting whatever separators it uses.
            Return Class_Library.Functions.Float2Money(value)
        End Function

        ''' <summary>Closes the person ledger if a test left it open (the screens only activate an open one).</summary>
        Private Shared Sub CloseLedger()
            ' The main window keeps the open person ledger in rptMISPeriodPerson. Closing it first
            ' makes the next open build a fresh one instead of activating one with earlier
            ' filters.
            If ProgramStart.Main.rptMISPeriodPerson IsNot Nothing Then ProgramStart.Main.rptMISPeriodPerson.Close()
        End Sub

        ''' <summary>A folder of its own for what the Excel and Crystal stand-ins write.</summary>
        Private Shared Function NewOutputFolder() As String
            ' The folder is created here, so GetFiles works on it even before anything is written.
            ' Setting STANDIN_OUTPUT_DIR makes the export or print write its file there.
            Dim folder = Path.Combine(Path.GetTempPath(), "misReports-" & Guid.NewGuid.ToString("N"))
            Directory.CreateDirectory(folder)
            Environment.SetEnvironmentVariable("STANDIN_OUTPUT_DIR", folder)
            Return folder
        End Function

        ''' <summary>Opens the group balances from the menu for one group and shows them, as a user clicks the button.</summary>
        Private Shared Function OpenGroup(ByVal group As String) As Form
            ' Both ends of the range are set to the one group, each followed by its Leave handler,
            ' which fills in the group's title before the report is run.
            ProgramStart.OpenMenu(Enter.misHsbPeriodGrp)
            Dim f = ProgramStart.Main.rptMISPeriodGrp
            Ctl(f, "cmbFGrp").Text = group
            Handler(f, "txtCode_Leave")
            Ctl(f, "cmbToGrp").Text = group
            Handler(f, "txtCodeT_Leave")
            ' the button takes the focus as a user clicks it
            Ctl(f, "btnOK").Focus()
            UI.Click(f, "btnOK")
            Return f
        End Function

        ''' <summary>Opens the persons of the grid's first group: the row header's + shows the link under the row, and the link opens them.</summary>
        Private Shared Sub ShowPersons(ByVal grid As DataGrid)
            ' OnMouseDown is protected on DataGrid, so it is invoked by reflection. The first
            ' click, 3 pixels left of cell (0,0) at half its height, hits the row header's expand
            ' sign, which the assertion confirms. The second click, 3 pixels below that cell, hits
            ' the relation link drawn under the expanded row. Following the link switches
            ' DataMember to daryaft.pardahtdaryaft.
            Dim mouseDown = GetType(DataGrid).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic)
            Dim cell = grid.GetCellBounds(0, 0)
            mouseDown.Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, cell.X - 3, cell.Y + cell.Height \ 2, 0)})
            Assert.True(grid.IsExpanded(0))
            mouseDown.Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, cell.X + 5, cell.Bottom + 3, 0)})
            Assert.Equal("daryaft.pardahtdaryaft", grid.DataMember)
        End Sub
#End Region

#Region "ledger of a person"
        <Fact>
        Public Sub PersonLedgerShowsTheDocumentsWithTheRunningBalance()
            UI.Run(Sub()
                       ' a sale of 3,000 on 03/01, a receipt of 1,200 on 03/05, a voucher debiting 500 on 03/10
                       NewPerson("1601", "شخص ۱۶۰۱", "10716001")
                       NewAccount("30116001", "صندوق ۱۶۰۱")
                       NewGoods(1601, "کالای ۱۶۰۱")
                       NewInvoice(10, "1405/03/01", "1601", 1601, 3, 1000)
                       NewReceipt(1, "1405/03/05", "1601", 1200)
                       NewVoucher("1405/03/10", "10716001", "1601", "30116001", 500)
                       CloseLedger()
                       ProgramStart.OpenMenu(Enter.misPrsnPeriod)
                       Dim f = ProgramStart.Main.rptMISPeriodPerson
                       RunLedger(f, "1601", "", YearEnd)
                       Assert.Equal("شخص ۱۶۰۱", Ctl(f, "txtPrsnName").Text)
                       ' Rows come in date order: the invoice on 03/01, the receipt on 03/05, the
                       ' voucher on 03/10. Each amount appears on its own side.
                       Assert.Equal({"Factor", "Daryaft", "Sanad"}, Column(f, "dtCbtPrsn", "TypeF"))
                       Assert.Equal({Money(3000), Money(0), Money(500)}, Column(f, "dtCbtPrsn", "Bed"))
                       Assert.Equal({Money(0), Money(1200), Money(0)}, Column(f, "dtCbtPrsn", "Bes"))
                       ' the running balance, as the screen works it out, and its side
                       Assert.Equal({Money(3000), Money(1800), Money(2300)}, Column(f, "dtCbtPrsn", "CbtBedehkar"))
                       Assert.Equal({" ه", " ه", " ه"}, Column(f, "dtCbtPrsn", "C7"))
                       ' Total debit is 3000 + 500 = 3500, total credit is 1200, and the balance
                       ' is 3500 − 1200 = 2300 debit.
                       Assert.Equal(Money(3500) & " ه", Ctl(f, "lblBed").Text)
                       Assert.Equal(Money(1200) & " ر", Ctl(f, "lblBes").Text)
                       Assert.Equal(Money(2300) & " ه", Ctl(f, "txtMande").Text)

                       ' from a start date the ledger opens with the balance brought forward
                       RunLedger(f, "1601", "1405/03/03", YearEnd)
                       Assert.Equal("نقل از قبل", Column(f, "dtCbtPrsn", "txt")(0))
                       Assert.Equal({Money(3000), Money(0), Money(500)}, Column(f, "dtCbtPrsn", "Bed"))
                       Assert.Equal(Money(2300) & " ه", Ctl(f, "txtMande").Text)
                       ' up to an end date
                       RunLedger(f, "1601", "", "1405/03/05")
                       Assert.Equal({"Factor", "Daryaft"}, Column(f, "dtCbtPrsn", "TypeF"))
                       Assert.Equal(Money(1800) & " ه", Ctl(f, "txtMande").Text)
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub PersonLedgerOpensTheSourceDocumentOfARow()
            UI.Run(Sub()
                       NewPerson("1602", "شخص ۱۶۰۲", "10716002")
                       NewGoods(1602, "کالای ۱۶۰۲")
                       NewInvoice(10, "1405/04/01", "1602", 1602, 2, 700)
                       ' A kind 2 receipt is a payment and shows as a Pardakht row on the debit
                       ' side. Its returned number is kept to compare with the screen it opens.
                       Dim receipt = NewReceipt(2, "1405/04/02", "1602", 300)
                       NewAccount("30116002", "صندوق ۱۶۰۲")
                       ' The services row is inserted directly, with Kh_Moshtari as the person's
                       ' code, so a Khadamat row with debit 450 joins the ledger.
                       Scalar("INSERT INTO Khadamat (Kh_No, Kh_Date, Kh_Markaz, Kh_Moshtari, Kh_Ojrat, Kh_Sum) VALUES (1602, '1405/04/03', N'1', N'1602', 450, 450)")
                       Dim voucher = NewVoucher("1405/04/04", "10716002", "1602", "30116002", 100)
                       CloseLedger()
                       ProgramStart.OpenMenu(Enter.misPrsnPeriod)
                       Dim f = ProgramStart.Main.rptMISPeriodPerson
                       RunLedger(f, "1602", "", YearEnd)
                       Dim grid = CType(Ctl(f, "grdCbtPrsn"), DataGrid)

                       Assert.Equal({"Factor", "Pardakht", "Khadamat", "Sanad"}, Column(f, "dtCbtPrsn", "TypeF"))
                       ' Debit total: 2 × 700 + 300 + 450 + 100 = 2250.
                       Assert.Equal(Money(700 * 2 + 300 + 450 + 100) & " ه", Ctl(f, "lblBed").Text)
                       ' the row chosen is the position of the grid's view (Mono's grid does not move it
                       ' when its current row is set)
                       Dim rows = f.BindingContext(grid.DataSource)
                       ' Positions 1, 2 and 3 are the payment, services and voucher rows. Each
                       ' btnOK opens the matching screen through the main window with that row's
                       ' number, and each screen is closed before the next row is tried.
                       rows.Position = 1
                       UI.Click(f, "btnOK")
                       Assert.Equal(receipt, ProgramStart.Main.frmP.P_No)
                       ProgramStart.Main.frmP.Close()
                       rows.Position = 2
                       UI.Click(f, "btnOK")
                       Assert.Equal(1602, ProgramStart.Main.frmKh.Kh_No)
                       ProgramStart.Main.frmKh.Close()
                       rows.Position = 3
                       UI.Click(f, "btnOK")
                       Assert.Equal(voucher, ProgramStart.Main.frmSanad.S_Sanad)
                       ProgramStart.Main.frmSanad.Close()
                       ' (an invoice row opens strFactor, whose form needs hidden text: see the README)

                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub PersonLedgerGivesTheAverageAgeOfTheBalance()
            UI.Run(Sub()
                       NewPerson("1603", "شخص ۱۶۰۳", "10716003")
                       NewGoods(1603, "کالای ۱۶۰۳")
                       NewInvoice(10, "1405/02/01", "1603", 1603, 1, 1000)
                       NewInvoice(10, "1405/02/11", "1603", 1603, 3, 1000)
                       CloseLedger()
                       ProgramStart.OpenMenu(Enter.misPrsnPeriod)
                       Dim f = ProgramStart.Main.rptMISPeriodPerson
                       RunLedger(f, "1603", "", YearEnd)
                       UI.Click(f, "btnAvg")
                       ' the balance after each row weighs its age in days: 1,000 and 4,000
                       Dim age = Function(d As String) DateDiff(DateInterval.Day, Class_Library.clsDate.ShToMi(d), Date.Now)
                       Dim expected = Math.Round((1000 * age("1405/02/01") + 4000 * age("1405/02/11")) / 5000.0)
                       Assert.Equal(CStr(expected), Ctl(f, "txtAvgDiff").Text)
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub PersonLedgerRunsForAUserWhoIsNotTheManager()
            UI.Run(Sub()
                       NewPerson("1608", "شخص ۱۶۰۸", "10716008")
                       NewReceipt(2, "1405/08/01", "1608", 250)
                       ' The program is restarted as "user" and the ledger is opened through
                       ' OpenForms. A payment of 250 leaves a 250 debit balance. The last Start
                       ' restores the default log-in for the tests that follow.
                       ProgramStart.Start("user")
                       CloseLedger()
                       OpenForms(Enter.misPrsnPeriod)
                       Dim f = ProgramStart.Main.rptMISPeriodPerson
                       RunLedger(f, "1608", "", YearEnd)
                       Assert.Equal("شخص ۱۶۰۸", Ctl(f, "txtPrsnName").Text)
                       Assert.Equal(Money(250) & " ه", Ctl(f, "txtMande").Text)
                       f.Close()
                       ProgramStart.Start()
                   End Sub)
        End Sub

        <Fact>
        Public Sub LedgersRefuseAnEmptyCode()
            UI.Run(Sub()
                       CloseLedger()
                       ProgramStart.OpenMenu(Enter.misPrsnPeriod)
                       OpenForms(Enter.misHsbPeriodACC)
                       OpenForms(Enter.misKalaPerioD)
                       Dim main = ProgramStart.Main
                       ' Each pair holds one of the three ledger screens, all of them
                       ' misPrsnKalaPriod, and the message its refresh must give for an empty
                       ' code.
                       For Each c In {New Object() {main.rptMISPeriodPerson, UI_Messages.EnterPersonnelCode},
                                      New Object() {main.rptMISPeriodACC, UI_Messages.EnterAccCode},
                                      New Object() {main.rptMISPeriodKala, UI_Messages.EnterKalaCode}}
                           Dim f = CType(c(0), misPrsnKalaPriod)
                           Ctl(f, "cmbPrsn").Text = ""
                           UI.Messages.Clear()
                           f.btnRefresh_Click()
                           Assert.Equal(CStr(c(1)), UI.LastMessage)
                           f.Close()
                       Next
                   End Sub)
        End Sub
#End Region

#Region "ledger of an account, Excel"
        <Fact>
        Public Sub AccountLedgerShowsTheVoucherLinesAndGoesToExcel()
            UI.Run(Sub()
                       NewPerson("1604", "شخص ۱۶۰۴", "10716004")
                       NewAccount("30116004", "صندوق ۱۶۰۴")
                       ' A 900 debit to 10716004 on 05/01, then a 250 credit to it on 05/03. The
                       ' running balance goes 900, then 650.
                       NewVoucher("1405/05/01", "10716004", "1604", "30116004", 900)
                       NewVoucher("1405/05/03", "30116004", "", "10716004", 250)
                       OpenForms(Enter.misHsbPeriodACC)
                       Dim f = ProgramStart.Main.rptMISPeriodACC
                       RunLedger(f, "10716004", YearStart, YearEnd)
                       Assert.Equal("شخص ۱۶۰۴", Ctl(f, "txtPrsnName").Text)
                       Assert.Equal({Money(900), Money(0)}, Column(f, "dtCbtPrsn", "Bed"))
                       Assert.Equal({Money(0), Money(250)}, Column(f, "dtCbtPrsn", "Bes"))
                       Assert.Equal({Money(900), Money(650)}, Column(f, "dtCbtPrsn", "CbtBedehkar"))
                       Assert.Equal(Money(650) & " ه", Ctl(f, "txtMande").Text)
                       ' an account outside 107 is not taken
                       RunLedger(f, "30116004", YearStart, YearEnd)
                       Assert.Equal("", Ctl(f, "txtPrsnName").Text)

                       ' The person's ledger is run again so that the export below has rows to
                       ' write.
                       RunLedger(f, "10716004", YearStart, YearEnd)
                       Dim folder = NewOutputFolder()
                       UI.Click(f, "btnExcel")
                       ' the stand-in writes the sheet once the window has handled its messages
                       Application.RaiseIdle(EventArgs.Empty)
                       ' Single requires exactly one CSV file: a header line and one line per
                       ' voucher line. Column 1, the voucher number, is skipped because it differs
                       ' from run to run. Each remaining row gives the date, debit, credit,
                       ' running balance, amount, description and kind: 900 − 0 = 900, then 900 −
                       ' 250 = 650 with amount 250.
                       Dim csv = File.ReadAllLines(Directory.GetFiles(folder, "*.csv").Single)
                       ' headers, then date, voucher, debit, credit, balance, amount, description, kind
                       Assert.Equal(3, csv.Length)
                       Assert.StartsWith("تاريخ,شماره سند,بدهکار,بستانکار,مانده,کالا,توضيح", csv(0))
                       Assert.Equal({"1405/05/01", "900", "0", "900", "900", "سند آزمایشی", "سند حسابداری"},
                                    csv(1).Split(","c).Where(Function(x, i) i <> 1).ToArray)
                       Assert.Equal({"1405/05/03", "0", "250", "650", "250", "سند آزمایشی", "سند حسابداری"},
                                    csv(2).Split(","c).Where(Function(x, i) i <> 1).ToArray)
                       f.Close()
                   End Sub)
        End Sub
#End Region

#Region "kardex of a goods"
        <Fact>
        Public Sub GoodsLedgerShowsReceiptsIssuesAndStock()
            UI.Run(Sub()
                       NewPerson("1605", "شخص ۱۶۰۵", "20116005")
                       NewGoods(1605, "کالای ۱۶۰۵")
                       ' A kind 1 invoice of 10 at 100 (1000) comes in, and a kind 10 invoice of 4
                       ' at 150 (600) goes out. The quantity left is 10 − 4 = 6, and the value
                       ' left is 1000 − 600 = 400.
                       NewInvoice(1, "1405/03/01", "1605", 1605, 10, 100)
                       NewInvoice(10, "1405/03/02", "1605", 1605, 4, 150)
                       OpenForms(Enter.misKalaPerioD)
                       Dim f = ProgramStart.Main.rptMISPeriodKala
                       RunLedger(f, "1605", "", "")
                       Assert.Equal("کالای ۱۶۰۵", Ctl(f, "txtPrsnName").Text)
                       Assert.Equal(2, CType(Member(f, "dtCbtPrsn"), DataTable).Rows.Count)
                       Assert.Equal("10", Ctl(f, "txtNumV").Text)
                       Assert.Equal("4", Ctl(f, "txtNumS").Text)
                       Assert.Equal(Money(1000), Ctl(f, "txtSumV").Text)
                       Assert.Equal(Money(600), Ctl(f, "txtSumS").Text)
                       Assert.Equal("6", Ctl(f, "txtNAvg").Text)
                       Assert.Equal(Money(400), Ctl(f, "txtMAvg").Text)

                       ' from 03/02: the stock brought forward first
                       RunLedger(f, "1605", "1405/03/02", YearEnd)
                       Assert.Equal({"نقل از قبل", "فاکتور فروش"}, Column(f, "dtCbtPrsn", "nou").Select(Function(k) If(k = "", "نقل از قبل", k)).ToArray)
                       Assert.Equal({"10", "6"}, Column(f, "dtCbtPrsn", "Avg"))
                       Assert.Equal("6", Ctl(f, "txtNAvg").Text)
                       ' the warehouse filter: its code typed into the box, its title from the warehouse database
                       TypeInto(Ctl(f, "cmbAnbar"), WarehouseCode)
                       Handler(f, "cmbAnbar_Leave")
                       Assert.Equal("انبار مرکزی", Ctl(f, "txtAnbar").Text)
                       Assert.Equal({"10", "6"}, Column(f, "dtCbtPrsn", "Avg"))
                       ' in another warehouse there is nothing
                       Ctl(f, "cmbAnbar").Text = "9-9-9-9"
                       f.btnRefresh_Click()
                       Assert.Equal({"0"}, Column(f, "dtCbtPrsn", "Avg"))
                       ' the goods picked from the list, the box emptied, then the list closed with no pick
                       Dim dropDown = Ctl(f, "cmbPrsn").Controls.OfType(Of Button)().First()
                       dropDown.PerformClick()
                       CType(Member(f, "PopupMenuKala"), dlgStrMenuKala).returnCode = "1605"
                       CType(Member(f, "PopupMenuKala"), dlgStrMenuKala).returnTitle = "کالای ۱۶۰۵"
                       Application.OpenForms.OfType(Of Component_Library.Popup)().Single().Close()
                       Assert.Equal("1605", Ctl(f, "cmbPrsn").Text)
                       RunLedger(f, "", "", "")
                       dropDown.PerformClick()
                       Application.OpenForms.OfType(Of Component_Library.Popup)().Single().Close()
                       Assert.Equal("", Ctl(f, "txtPrsnName").Text)
                       f.Close()
                   End Sub)
        End Sub
#End Region

#Region "groups"
        <Fact>
        Public Sub GroupBalancesAndThePersonsOfAGroup()
            UI.Run(Sub()
                       ' A sale of 5 × 200 = 1000 and a receipt of 400 leave a 600 debit balance.
                       ' Group 16 has this one person.
                       NewPerson("1606", "شخص ۱۶۰۶", "10716006")
                       NewGoods(1606, "کالای ۱۶۰۶")
                       NewInvoice(10, "1405/06/01", "1606", 1606, 5, 200)
                       NewReceipt(1, "1405/06/02", "1606", 400)
                       Scalar("INSERT INTO accGroupPrsn (code, name) VALUES (N'16', N'گروه ۱۶')")
                       Scalar("INSERT INTO accPrsnGroup (code, group1) VALUES (N'1606', N'16')")
                       Dim f = OpenGroup("16")
                       Assert.Equal("گروه ۱۶", Ctl(f, "txtFGrp").Text)
                       Assert.Equal({"16"}, Column(f, "dtGrpPrsn", "کد"))
                       Assert.Equal({Money(1000)}, Column(f, "dtGrpPrsn", "جمع بدهکار"))
                       Assert.Equal({Money(400)}, Column(f, "dtGrpPrsn", "جمع بستانکار"))
                       Assert.Equal({Money(600)}, Column(f, "dtGrpPrsn", "مانده"))
                       Assert.Equal({" بد"}, Column(f, "dtGrpPrsn", "وضع"))
                       Assert.Equal({"1606"}, Column(f, "dtPrsn", "Code"))
                       Assert.Equal({Money(600)}, Column(f, "dtPrsn", "mande"))

                       ' the group's persons from its row, as a user opens them after one refresh: the
                       ' row header's + shows the link under the row, and the link opens them
                       CloseLedger()
                       Dim grid = CType(Ctl(f, "grdGrpHsb"), DataGrid)
                       ShowPersons(grid)
                       Assert.True(Ctl(f, "btnOKPrsn").Visible)
                       ' In the persons view, column 1 of row 0 is the person's code.
                       Assert.Equal("1606", grid(0, 1))
                       ' a person's ledger: a double-click on the person, and the button
                       GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {EventArgs.Empty})
                       Dim ledger = ProgramStart.Main.rptMISPeriodPerson
                       Assert.Equal("1606", Ctl(ledger, "cmbPrsn").Text)
                       Assert.Equal("شخص ۱۶۰۶", Ctl(ledger, "txtPrsnName").Text)
                       ledger.Close()
                       UI.Click(f, "btnOKPrsn")
                       Assert.Equal("1606", Ctl(ProgramStart.Main.rptMISPeriodPerson, "cmbPrsn").Text)
                       ProgramStart.Main.rptMISPeriodPerson.Close()

                       ' up to a date before the receipt
                       Ctl(f, "txtDateTo").Text = "1405/06/01"
                       UI.Click(f, "btnOK")
                       Assert.Equal({Money(1000)}, Column(f, "dtGrpPrsn", "مانده"))
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub ClosingThePersonsOfAGroupShowsTheGroupsWithFreshRows()
            UI.Run(Sub()
                       NewPerson("1609", "شخص ۱۶۰۹", "10716009")
                       NewGoods(1609, "کالای ۱۶۰۹")
                       ' A sale of 1000 for the one person of group 19, with receipts added only
                       ' after the persons view is shown.
                       NewInvoice(10, "1405/08/01", "1609", 1609, 5, 200)
                       Scalar("INSERT INTO accGroupPrsn (code, name) VALUES (N'19', N'گروه ۱۹')")
                       Scalar("INSERT INTO accPrsnGroup (code, group1) VALUES (N'1609', N'19')")
                       Dim f = OpenGroup("19")
                       Dim grid = CType(Ctl(f, "grdGrpHsb"), DataGrid)
                       ' the persons of the group through the row's + and its link, painted as shown
                       ShowPersons(grid)
                       grid.Refresh()
                       ' The receipt of 400 is added while the persons view is showing, so the
                       ' balance of 600 read after closing proves the groups were queried again,
                       ' not just redisplayed.
                       NewReceipt(1, "1405/08/02", "1609", 400)
                       ' «بستن جزئیات» shows the groups again, with the receipt
                       Assert.Equal("بستن جزئیات", Ctl(f, "btnOK").Text)
                       ' Leaving the persons view returns the grid to the groups, hides the person
                       ' button and shows 1000 − 400 = 600 in column 5.
                       UI.Click(f, "btnOK")
                       grid.Refresh()
                       Assert.Equal("daryaft", grid.DataMember)
                       Assert.False(Ctl(f, "btnOKPrsn").Visible)
                       Assert.Equal("19", grid(0, 1))
                       Assert.Equal(Money(600), grid(0, 5))
                       ' the toolbar's refresh from the persons view does the same
                       ShowPersons(grid)
                       grid.Refresh()
                       ' A further receipt of 100 and the main toolbar's refresh also return to
                       ' the groups, showing 600 − 100 = 500.
                       NewReceipt(1, "1405/08/03", "1609", 100)
                       ProgramStart.Main.btnRefresh.PerformClick()
                       grid.Refresh()
                       Assert.Equal("daryaft", grid.DataMember)
                       Assert.Equal(Money(500), grid(0, 5))
                       ' the screen closes from the persons view and opens again
                       ShowPersons(grid)
                       grid.Refresh()
                       grid.Focus()
                       ' Closing from the persons view clears the main window's reference, and the
                       ' menu then builds a new, visible screen.
                       f.Close()
                       Assert.Null(ProgramStart.Main.rptMISPeriodGrp)
                       ProgramStart.OpenMenu(Enter.misHsbPeriodGrp)
                       Assert.NotSame(f, ProgramStart.Main.rptMISPeriodGrp)
                       Assert.True(ProgramStart.Main.rptMISPeriodGrp.Visible)
                       ProgramStart.Main.rptMISPeriodGrp.Close()
                   End Sub)
        End Sub
#End Region

#Region "trial balance of persons"
        <Fact>
        Public Sub TrialBalanceOfPersonsWithItsFiltersPrintAndLedger()
            UI.Run(Sub()
                       NewPerson("1607", "شخص ۱۶۰۷", "10716007")
                       NewAccount("30116007", "صندوق ۱۶۰۷")
                       NewGoods(1607, "کالای ۱۶۰۷")
                       ' A sale of 2 × 800 = 1600, a receipt of 500 and a temporary voucher
                       ' debiting 300.
                       NewInvoice(10, "1405/07/01", "1607", 1607, 2, 800)
                       NewReceipt(1, "1405/07/05", "1607", 500)
                       NewVoucher("1405/07/10", "10716007", "1607", "30116007", 300)
                       ProgramStart.OpenMenu(Enter.misTarazPrsn)
                       Dim f = ProgramStart.Main.rptMISTarazPrsn
                       Dim kind = CType(Ctl(f, "cmbKindSanad"), ComboBox)
                       Ctl(f, "cmbPrsn").Text = "1607"
                       Handler(f, "txtCode_Leave")
                       Assert.Equal("شخص ۱۶۰۷", Ctl(f, "txtPrsn").Text)
                       ' final documents only (the voucher is temporary)
                       UI.Click(f, "btnOK")
                       ' With the default kind, only the invoice and the receipt count: 1600 − 500
                       ' = 1100 debit.
                       Assert.Equal({"1607"}, Column(f, "dtTrzPrsn", "Code"))
                       Assert.Equal({Money(1600)}, Column(f, "dtTrzPrsn", "Bed"))
                       Assert.Equal({Money(500)}, Column(f, "dtTrzPrsn", "Bes"))
                       Assert.Equal({" بدهکار"}, Column(f, "dtTrzPrsn", "IsBed"))
                       Assert.Equal(Money(1100) & " بدهکار", Ctl(f, "txtMande").Text)
                       ' temporary vouchers only, then everything
                       kind.SelectedIndex = 1
                       UI.Click(f, "btnOK")
                       Assert.Equal({Money(300)}, Column(f, "dtTrzPrsn", "Bed"))
                       kind.SelectedIndex = 2
                       UI.Click(f, "btnOK")
                       Assert.Equal({Money(1900)}, Column(f, "dtTrzPrsn", "Bed"))
                       ' dates as the six-character boxes take them (yymmdd)
                       Ctl(f, "txtDateFrom").Text = "050702"
                       UI.Click(f, "btnOK")
                       Assert.Equal({Money(300)}, Column(f, "dtTrzPrsn", "Bed"))
                       Assert.Equal({Money(500)}, Column(f, "dtTrzPrsn", "Bes"))
                       ' The date is cleared and the report run again, with kind index 2 still
                       ' selected, so the print below shows 1900 and 500.
                       Ctl(f, "txtDateFrom").Text = ""
                       UI.Click(f, "btnOK")

                       ' printing needs the list right
                       clsGeneralModule.sysAccess.U_List = False
                       UI.Messages.Clear()
                       ' Without the list right, printing is refused with the no-access message.
                       f.btnPrint_Click()
                       clsGeneralModule.sysAccess.U_List = True
                       Assert.Equal("شما مجوز مشاهده گزارش را ندارید.", UI.LastMessage)

                       ' print through the Crystal stand-in, from the viewer
                       Dim folder = NewOutputFolder()
                       ' The viewer is answered by calling PrintReport on its CrystalReportViewer
                       ' and closing it. The file name ends with the report name, and the row
                       ' carries the code, name, 1900 and 500, separated by tabs.
                       UI.Answer(Function(x) TypeOf x Is sysViewReport,
                                 Sub(x)
                                     CType(Ctl(x, "CrView"), CrystalDecisions.Windows.Forms.CrystalReportViewer).PrintReport()
                                     x.Close()
                                 End Sub)
                       f.btnPrint_Click()
                       Dim text = File.ReadAllText(Directory.GetFiles(folder, "*rptAccTarazPrsn.txt").Single)
                       Assert.Contains("report: rptAccTarazPrsn", text)
                       Assert.Contains("row: 1607" & vbTab & "شخص ۱۶۰۷" & vbTab & "1900" & vbTab & "500", text)

                       ' a row opens the person's ledger
                       CloseLedger()
                       ' The first row is made current and the private double-click handler runs.
                       ' It opens the person's ledger for 1607, whose debit of 1600 + 300 = 1900
                       ' includes the temporary voucher.
                       CType(Ctl(f, "grdCbtPrsn"), DataGrid).CurrentRowIndex = 0
                       Handler(f, "grdCbtPrsn_DoubleClick")
                       Dim ledger = ProgramStart.Main.rptMISPeriodPerson
                       Assert.Equal("1607", Ctl(ledger, "cmbPrsn").Text)
                       Assert.Equal(Money(1900) & " ه", Ctl(ledger, "lblBed").Text)
                       ledger.Close()

                       ' a centre typed by its code (as the list gives it) shows that centre's name
                       Scalar("INSERT INTO BaseDB.dbo.Mehal (mehal_Id, Code, Name1, Is_Active) VALUES (7, N'3', N'مرکز فرعی', 1)")
                       Ctl(f, "cmbMarkaz").Text = "3"
                       Handler(f, "cmbMarkaz_Leave")
                       Scalar("DELETE FROM BaseDB.dbo.Mehal WHERE mehal_Id = 7")
                       Assert.Equal("3", Ctl(f, "cmbMarkaz").Text)
                       Assert.Equal("مرکز فرعی", Ctl(f, "txtMarkaz").Text)
                       f.Close()
                   End Sub)
        End Sub
#End Region

    End Class
End Namespace
