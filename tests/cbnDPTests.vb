Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection

Namespace الماس.Tests
    ''' <summary>
    ''' Cash/bank receipts and payments (cbnDP), opened from the menu after log-in (administrator).
    ''' A line is entered as a user does: the account code typed into the code cell (the digits reach
    ''' column_txtKeyDown, the cell's value is written when the cell is left), the amount typed into
    ''' the amount cell and Enter pressed there. Each test uses document numbers of its own.
    ''' </summary>
    Public Class cbnDPTests
        ''' <summary>
        ''' Public and NonPublic together let Member and Handler reach any instance member by name,
        ''' whatever its access.
        ''' </summary>
        Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        ''' <summary>
        ''' Customer 501 is stored in moshtaryan with account 3101 and a mobile number. The save
        ''' copies that account into each line's AccMoshtari, and the voucher credits it.
        ''' </summary>
        Private Const Customer As String = "501"
        Private Const CustomerAccount As String = "3101"
        ''' <summary>
        ''' Cash and Bank are HesabTafkili numbers. The constructor stores each one for KindID 2 and
        ''' for KindID 4.
        ''' </summary>
        Private Const Cash As String = "1101"
        Private Const Bank As String = "1102"

        ''' <summary>
        ''' Each insert is guarded, so running this before every test keeps one row per customer and
        ''' one per number and KindID pair. Customer 502 is stored without a mobile number, which
        ''' the SMS test relies on.
        ''' </summary>
        Public Sub New()
            UI.Run(Sub()
                       ProgramStart.Start()
                       Scalar("IF NOT EXISTS (SELECT 1 FROM moshtaryan WHERE No = @p0) INSERT INTO moshtaryan (No, Title, Code, Mobile) VALUES (@p0, @p1, @p2, @p3)",
                              Customer, "شرکت نمونه", CustomerAccount, "09120000000")
                       Scalar("IF NOT EXISTS (SELECT 1 FROM moshtaryan WHERE No = @p0) INSERT INTO moshtaryan (No, Title, Code) VALUES (@p0, @p1, @p2)",
                              "502", "فروشگاه بی تلفن", "3102")
                       ' Four entries of "number|title|KindID". For example, "1102|بانک ملت|4"
                       ' stores the bank under KindID 4, converted by CInt.
                       For Each a In {Cash & "|صندوق|2", Cash & "|صندوق|4", Bank & "|بانک ملت|2", Bank & "|بانک ملت|4"}
                           Dim p = a.Split("|"c)
                           ' The guard checks No and KindID together, so the same number is kept
                           ' once for each kind.
                           Scalar("IF NOT EXISTS (SELECT 1 FROM HesabTafkili WHERE No = @p0 AND KindID = @p2) INSERT INTO HesabTafkili (Title, Mande, No, KindID) VALUES (@p1, 0, @p0, @p2)",
                                  p(0), p(1), CInt(p(2)))
                       Next
                   End Sub)
        End Sub

#Region "helpers"
        ''' <summary>A field or property of the form that the test assembly cannot name.</summary>
        Private Shared Function Member(ByVal f As Object, ByVal name As String) As Object
            ' The lookup uses the runtime type and tries a property before a field, the reverse of
            ' the order used by the cheque screen's Field. Reflection with NonPublic does not
            ' return private members declared on base classes. A name that is neither property nor
            ' field makes GetField return Nothing, and GetValue then throws.
            Dim p = f.GetType.GetProperty(name, Flags)
            If p IsNot Nothing Then Return p.GetValue(f)
            Return f.GetType.GetField(name, Flags).GetValue(f)
        End Function

        Private Shared Function Handler(ByVal f As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
            ' An exception raised inside the invoked method comes back wrapped in
            ' TargetInvocationException. If the name has several overloads, GetMethod throws
            ' AmbiguousMatchException.
            Return f.GetType.GetMethod(name, Flags).Invoke(f, args)
        End Function

        Private Shared Function Text(ByVal f As cbnDP, ByVal name As String) As String
            Return CType(Member(f, name), Control).Text
        End Function

        ''' <summary>
        ''' The grid and its table are read by member name because the test assembly cannot name
        ''' them. Every grid helper below goes through these.
        ''' </summary>
        Private Shared Function Grid(ByVal f As cbnDP) As Component_Library.DataGridControl
            Return CType(Member(f, "grdNghdBnk"), Component_Library.DataGridControl)
        End Function

        Private Shared Function Column(ByVal f As cbnDP, ByVal name As String) As Component_Library.DataGridTextBoxColumnControl
            Return CType(Member(f, name), Component_Library.DataGridTextBoxColumnControl)
        End Function

        Private Shared Function Lines(ByVal f As cbnDP) As DataTable
            Return CType(Member(f, "dtNghdBnk"), DataTable)
        End Function

        ''' <summary>Opens the screen from the menu, as OpenForms does for the key.</summary>
        Private Shared Function Open(ByVal key As String) As cbnDP
            ProgramStart.OpenMenu(key)
            Return CType(ProgramStart.Main.ActiveMdiChild, cbnDP)
        End Function

        ''' <summary>A new document of the screen with the number and the customer typed in.</summary>
        Private Shared Function NewDocument(ByVal key As String, ByVal no As Integer, ByVal moshtari As String) As cbnDP
            ' txtMoshtari_Leave is called directly with Nothing arguments. This makes the customer
            ' look-up run as on leaving the box, and it fills txtMoshtariTitle before the first
            ' line is entered.
            Dim f = Open(key)
            f.txtNo.Text = CStr(no)
            f.txtMoshtari.Text = moshtari
            f.txtMoshtari_Leave(Nothing, Nothing)
            Return f
        End Function

        ''' <summary>Types digits into the current cell, key by key.</summary>
        Private Shared Sub Keys_(ByVal f As cbnDP, ByVal col As Component_Library.DataGridTextBoxColumnControl, ByVal digits As String)
            ' Each character becomes a key-down on the column: '7' gives CInt("7") = 7 and Keys.D0
            ' + 7 = Keys.D7. A non-digit character makes CInt throw.
            For Each ch In digits
                Handler(f, "column_txtKeyDown", col, New KeyEventArgs(Keys.D0 + CInt(CStr(ch))))
            Next
            ' After the key events, the column's txt is given the whole digit string at once.
            col.txt = digits
        End Sub

        ''' <summary>
        ''' Types the account code and the amount of a line and presses Enter in the amount; then types
        ''' the description, where the focus stays, or goes back to the line's first cell.
        ''' </summary>
        Private Shared Sub EnterLine(ByVal f As cbnDP, ByVal row As Integer, ByVal acc As String, ByVal amount As String, Optional ByVal desc As String = Nothing)
            ' The cell indices come from the form's nCode and nMab fields rather than fixed
            ' numbers. An empty acc skips the code typing and keeps the line's existing account,
            ' which the edit tests use to change only the amount.
            Dim g = Grid(f)
            g.FocusCell(row, CInt(Member(f, "nCode")))
            If acc <> "" Then Keys_(f, Column(f, "colCode"), acc)
            g.FocusCell(row, CInt(Member(f, "nMab")))
            Column(f, "colMab").txt = amount
            ' The Enter handler is invoked with an empty Message and Keys.Enter, as the grid
            ' raises it from the amount cell.
            Handler(f, "grdNghdBnk_EnterKeyPressed", New Message, Keys.Enter)
            ' With a description, focus must have moved to txtSharh, which Describe asserts.
            ' Without one, focus returns to the line's first cell so the next line starts from
            ' there.
            If desc IsNot Nothing Then Describe(f, desc) Else g.FocusCell(row, 0)
        End Sub

        ''' <summary>Types an amount into a line's amount cell as its edit box gets the keys, and leaves the cell with Tab.</summary>
        Private Shared Sub TypeAmount(ByVal f As cbnDP, ByVal row As Integer, ByVal amount As String)
            ' &H102 and &H100 are the Win32 WM_CHAR and WM_KEYDOWN messages. SelectAll comes first
            ' so the typed characters replace the old amount: "4321" sends the codes 52, 51, 50,
            ' 49. vbBack sends 8, which clears the selected text. Tab goes as a key-down plus its
            ' character 9 to leave the cell.
            Grid(f).FocusCell(row, CInt(Member(f, "nMab")))
            Dim box = Column(f, "colMab").TextBox
            box.SelectAll()
            For Each ch In amount
                UI.Send(box, &H102, AscW(ch))
            Next
            UI.Send(box, &H100, Keys.Tab)
            UI.Send(box, &H102, 9)
        End Sub

        ''' <summary>Types a line's description below the grid, where Enter in the amount left the focus.</summary>
        Private Shared Sub Describe(ByVal f As cbnDP, ByVal desc As String)
            Dim box = CType(Member(f, "txtSharh"), Control)
            ' The assertion fails if Enter in the amount cell left focus anywhere other than the
            ' description box.
            Assert.True(box.Focused)
            box.Text = desc
        End Sub

        ''' <summary>Chooses the kind of a line (0 cash, 1 cheque) in the list of its kind cell, as a user does.</summary>
        Private Shared Sub ChooseKind(ByVal f As cbnDP, ByVal row As Integer, ByVal index As Integer)
            Dim g = Grid(f)
            Dim col = Column(f, "colKindDP")
            ' The kind column's index is found in the table style that styleIndx selects, so it
            ' follows whichever style the form uses. The assertion checks that focusing the cell
            ' shows its combo list before an index is chosen.
            g.FocusCell(row, g.TableStyles(CInt(Member(f, "styleIndx"))).GridColumnStyles.IndexOf(col))
            Assert.True(col.cmbList.Visible)
            col.cmbList.SelectedIndex = index
        End Sub

        ''' <summary>Opens the cheque dialog from the cheque cell (F11, or the cell's button), fills it and says OK.</summary>
        Private Shared Sub EnterCheque(ByVal f As cbnDP, ByVal row As Integer, ByVal no As String, ByVal dueDate As String, ByVal bank As String, Optional ByVal byButton As Boolean = False)
            ' The dialog answer is registered before the dialog is opened, so the cheque number,
            ' due date and bank are filled and confirmed as soon as it shows.
            Grid(f).FocusCell(row, CInt(Member(f, "nCheck")))
            UI.Answer(Function(d) TypeOf d Is مالی.accCheck,
                      Sub(d)
                          CType(Member(d, "txtCheck"), Control).Text = no
                          CType(Member(d, "txtDateC"), Control).Text = dueDate
                          CType(Member(d, "txtBankName"), Control).Text = bank
                          CType(Member(d, "btnOK"), Button).PerformClick()
                      End Sub)
            If byButton Then
                ' Single requires exactly one visible button in the grid, the focused cell's. It
                ' throws if there is none or more than one.
                Grid(f).Controls.OfType(Of Button).Single(Function(b) b.Visible).PerformClick()
            Else
                Handler(f, "column_txtKeyDown", Column(f, "colCheck"), New KeyEventArgs(Keys.F11))
            End If
        End Sub

        ''' <summary>Leaves the grid for the named control of the form, as a click there does.</summary>
        Private Shared Sub ClickInto(ByVal f As cbnDP, ByVal name As String)
            CType(Member(f, name), Control).Focus()
        End Sub

        ''' <summary>Makes a line a cheque line and types its number into the cheque cell, then clicks into the description box.</summary>
        Private Shared Sub TypeCheque(ByVal f As cbnDP, ByVal row As Integer, ByVal no As String)
            ' The kind is set to cheque first, and the number is then typed into the cheque cell.
            ' Focusing txtSharh afterwards is what leaves the cell.
            ChooseKind(f, row, 1)
            Grid(f).FocusCell(row, CInt(Member(f, "nCheck")))
            Keys_(f, Column(f, "colCheck"), no)
            ClickInto(f, "txtSharh")
        End Sub

        ''' <summary>Adds a line with the row button and chooses its kind in the kind cell.</summary>
        Private Shared Sub NewLine(ByVal f As cbnDP, ByVal row As Integer)
            ' The previous row's column 1 is set to "نقدي" before btnRowNew is clicked. NewLine(f,
            ' 1), for example, writes into row 0.
            Grid(f)(row - 1, 1) = "نقدي"
            UI.Click(f, "btnRowNew")
        End Sub

        ''' <summary>Loads a stored document by typing its number, as txtNo_Leave does.</summary>
        Private Shared Function Load(ByVal key As String, ByVal no As Integer) As cbnDP
            Dim f = Open(key)
            f.txtNo.Text = CStr(no)
            ' txtNo_Leave is invoked with a Nothing sender and EventArgs.Empty, so the handler
            ' must not depend on its sender.
            Handler(f, "txtNo_Leave", Nothing, EventArgs.Empty)
            Return f
        End Function

        ''' <summary>A stored receipt/payment of one cash line, saved through the screen.</summary>
        Private Shared Sub Store(ByVal key As String, ByVal no As Integer, ByVal acc As String, ByVal amount As String)
            ' The expected success text has the number between its two parts with no spaces.
            ' Number 111, for example, gives "…شماره111با…".
            Dim f = NewDocument(key, no, Customer)
            EnterLine(f, 0, acc, amount)
            Assert.Equal("ثبت صورت وضعیت شماره" & no & "با موفقيت انجام شد.", Save(f))
            f.Close()
        End Sub

        ''' <summary>Closes a form still being edited, answering "no" to saving it.</summary>
        Private Shared Sub CloseUnsaved(ByVal f As cbnDP)
            ' Only a frmMessage whose lblText reads "2001" gets the No answer. Any other dialog
            ' opened by the close is not answered here.
            UI.Answer(Function(d) d.GetType.Name = "frmMessage" AndAlso d.Controls("lblText").Text = "2001",
                      Sub(d) d.DialogResult = DialogResult.No)
            f.Close()
        End Sub

        Private Shared Function Save(ByVal f As cbnDP) As String
            ' Clearing first makes the returned last message the one the save produced.
            UI.Messages.Clear()
            UI.Click(f, "btnSave")
            Return UI.LastMessage
        End Function
#End Region

#Region "1. receive and pay, and the checks of the save"
        <Fact>
        Public Sub ReceiptOfCashAndTransferIsSavedAndItsNumberShown()
            UI.Run(Sub()
                       Dim f = NewDocument(Enter.BankDaryaft, 101, Customer)
                       Assert.Equal("شرکت نمونه", Text(f, "txtMoshtariTitle"))
                       EnterLine(f, 0, Cash, "250000")
                       NewLine(f, 1)
                       EnterLine(f, 1, Bank, "100000")
                       Assert.Equal("350,000", Text(f, "lblSum"))
                       ' the message of success comes once the document is stored: another connection sees it
                       Dim seen As Integer = -1
                       ' A separate SqlConnection built from ConnString and DBYear.Database counts
                       ' the Daryaft row while the success dialog is showing. A count of 1 means
                       ' the document is already stored when the message appears.
                       UI.Answer(Function(d) d.GetType.Name = "frmMessage",
                                 Sub(d)
                                     Using other As New SqlConnection(clsGeneralModule.ConnString & clsGeneralModule.DBYear.Database)
                                         other.Open()
                                         seen = CInt(New SqlCommand("SELECT COUNT(*) FROM Daryaft WHERE kind = 1 AND No = 101", other).ExecuteScalar())
                                     End Using
                                     d.DialogResult = DialogResult.OK
                                 End Sub)
                       Assert.Equal("ثبت صورت وضعیت شماره101با موفقيت انجام شد.", Save(f))
                       Assert.Equal(1, seen)
                       Assert.Equal("صورتجلسه مطالبات ارائه شده شماره101", Text(f, "lblTitle"))
                       Assert.Equal(350000.0, CDbl(Scalar("SELECT Mablagh FROM Daryaft WHERE kind = 1 AND No = 101 AND Acc_Moshtari = @p0", Customer)))
                       Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM daryaft_nghd_bank WHERE kind = 1 AND No = 101")))
                       Assert.Equal(100000.0, CDbl(Scalar("SELECT CAST(Mablagh AS float) FROM daryaft_nghd_bank WHERE kind = 1 AND No = 101 AND KSTNo = @p0", Bank)))
                       Assert.Equal(CustomerAccount, Scalar("SELECT AccMoshtari FROM daryaft_nghd_bank WHERE kind = 1 AND No = 101 AND KSTNo = @p0", Cash))
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub AnAmountTypedIntoALineAndLeftWithTabIsCountedAndStored()
            UI.Run(Sub()
                       Dim f = NewDocument(Enter.BankDaryaft, 112, Customer)
                       EnterLine(f, 0, Cash, "5000")
                       NewLine(f, 1)
                       EnterLine(f, 1, Bank, "7000")
                       TypeAmount(f, 0, "4321")
                       Assert.Equal("11,321", Text(f, "lblSum"))
                       Assert.Equal("ثبت صورت وضعیت شماره112با موفقيت انجام شد.", Save(f))
                       Assert.Equal(4321.0, CDbl(Scalar("SELECT CAST(Mablagh AS float) FROM daryaft_nghd_bank WHERE kind = 1 AND No = 112 AND KSTNo = @p0", Cash)))
                       Assert.Equal(11321.0, CDbl(Scalar("SELECT Mablagh FROM Daryaft WHERE kind = 1 AND No = 112")))
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub AClearedAmountIsRefusedAndAnEmptyLastLineDroppedAtTheSave()
            ' Backspace over the selected amount leaves it empty. The save returns "43004", focus
            ' stays in the amount cell (nMab) and nothing is stored. After 1500 is typed, Enter in
            ' the description adds a second empty line; the save drops that line and stores a
            ' single line of 1500.
            UI.Run(Sub()
                       Dim f = NewDocument(Enter.BankDaryaft, 113, Customer)
                       EnterLine(f, 0, Cash, "5000")
                       TypeAmount(f, 0, vbBack)
                       Assert.Equal("43004", Save(f))
                       Assert.Equal(CInt(Member(f, "nMab")), Grid(f).CurrentCell.ColumnNumber)
                       Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Daryaft WHERE kind = 1 AND No = 113")))
                       TypeAmount(f, 0, "1500")
                       ' Enter in the description adds an empty line
                       Handler(f, "cbnDP_KeyDown", Member(f, "txtSharh"), New KeyEventArgs(Keys.Return))
                       Assert.Equal(2, Lines(f).Rows.Count)
                       Assert.Equal("ثبت صورت وضعیت شماره113با موفقيت انجام شد.", Save(f))
                       Assert.Equal(1500.0, CDbl(Scalar("SELECT Mablagh FROM Daryaft WHERE kind = 1 AND No = 113")))
                       Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM daryaft_nghd_bank WHERE kind = 1 AND No = 113")))
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub ReceiptWithACashAndAChequeLineIsSavedAndLoadedWithItsCheque()
            UI.Run(Sub()
                       ' The cash line is stored with Type 0, and the cheque line with Type 1 and
                       ' NoCheck 778899. After reloading, the cheque line's kind cell shows "حواله
                       ' بانکی" and its cheque cell shows 778899.
                       Dim f = NewDocument(Enter.BankDaryaft, 105, Customer)
                       EnterLine(f, 0, Cash, "250000")
                       NewLine(f, 1)
                       ' the amount is typed before the cheque kind locks it
                       EnterLine(f, 1, Bank, "100000")
                       ChooseKind(f, 1, 1)
                       EnterCheque(f, 1, "778899", "1405/06/30", "ملت مرکزی")
                       Assert.Equal("ثبت صورت وضعیت شماره105با موفقيت انجام شد.", Save(f))
                       Assert.Equal(0, CInt(Scalar("SELECT [Type] FROM daryaft_nghd_bank WHERE kind = 1 AND No = 105 AND KSTNo = @p0", Cash)))
                       Assert.Equal(1, CInt(Scalar("SELECT [Type] FROM daryaft_nghd_bank WHERE kind = 1 AND No = 105 AND [NoCheck] = N'778899' AND KSTNo = @p0", Bank)))
                       f.Close()

                       f = Load(Enter.BankDaryaft, 105)
                       ' The kind column is located in TableStyles(0) on the loaded form.
                       Dim kindCol = Grid(f).TableStyles(0).GridColumnStyles.IndexOf(Column(f, "colKindDP"))
                       Assert.Equal("حواله بانکی", Grid(f)(1, kindCol))
                       Assert.Equal("778899", Grid(f)(1, CInt(Member(f, "nCheck"))))
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub TheLinesDescriptionsAreStoredAndKeptByAnEdit()
            UI.Run(Sub()
                       Dim f = NewDocument(Enter.BankDaryaft, 106, Customer)
                       EnterLine(f, 0, Cash, "250000", "naghd")
                       NewLine(f, 1)
                       ' the last description is typed right before the save
                       EnterLine(f, 1, Bank, "100000", "havale")
                       Assert.Equal("ثبت صورت وضعیت شماره106با موفقيت انجام شد.", Save(f))
                       Assert.Equal("naghd", Scalar("SELECT comment FROM daryaft_nghd_bank WHERE kind = 1 AND No = 106 AND KSTNo = @p0", Cash))
                       Assert.Equal("havale", Scalar("SELECT comment FROM daryaft_nghd_bank WHERE kind = 1 AND No = 106 AND KSTNo = @p0", Bank))
                       f.Close()

                       f = Load(Enter.BankDaryaft, 106)
                       Assert.Equal("naghd", Text(f, "txtSharh"))
                       UI.Click(f, "btnEdit")
                       EnterLine(f, 0, "", "260000")
                       Assert.Equal("اصلاح صورت وضعیت شماره106با موفقيت انجام شد.", Save(f))
                       Assert.Equal("naghd", Scalar("SELECT comment FROM daryaft_nghd_bank WHERE kind = 1 AND No = 106 AND KSTNo = @p0", Cash))
                       Assert.Equal("havale", Scalar("SELECT comment FROM daryaft_nghd_bank WHERE kind = 1 AND No = 106 AND KSTNo = @p0", Bank))
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub PaymentByChequeIsSaved()
            UI.Run(Sub()
                       ' The payment flow of EnterLine, ChooseKind and EnterCheque stores a kind 2
                       ' line with Type 1 and NoCheck 990011.
                       Dim f = NewDocument(Enter.BankPardakht, 203, Customer)
                       EnterLine(f, 0, Bank, "50000")
                       ChooseKind(f, 0, 1)
                       EnterCheque(f, 0, "990011", "1405/07/15", "ملت مرکزی")
                       Assert.Equal("ثبت صورت وضعیت شماره203با موفقيت انجام شد.", Save(f))
                       Assert.Equal(1, CInt(Scalar("SELECT [Type] FROM daryaft_nghd_bank WHERE kind = 2 AND No = 203 AND [NoCheck] = N'990011'")))
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub PaymentToSupplierIsSaved()
            UI.Run(Sub()
                       ' The title changes from the new-payment text to the paid-statement text
                       ' with the number. HesabTitle takes the cash account's title from
                       ' HesabTafkili.
                       Dim f = NewDocument(Enter.BankPardakht, 201, Customer)
                       Assert.Equal("سند پرداخت جدید", Text(f, "lblTitle"))
                       EnterLine(f, 0, Cash, "75000")
                       Assert.Equal("ثبت صورت وضعیت شماره201با موفقيت انجام شد.", Save(f))
                       Assert.Equal("صورت وضعیت پرداخت شده شماره201", Text(f, "lblTitle"))
                       Assert.Equal(75000.0, CDbl(Scalar("SELECT Mablagh FROM Daryaft WHERE kind = 2 AND No = 201")))
                       Assert.Equal("صندوق", Scalar("SELECT HesabTitle FROM daryaft_nghd_bank WHERE kind = 2 AND No = 201"))
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub SaveIsRefusedForABadDateCustomerAccountOrAmount()
            UI.Run(Sub()
                       ' One document is broken one input at a time. A malformed date, an empty
                       ' customer and the unknown customer 999 each return "57003". 1404/12/20
                       ' returns "57004". An empty code returns "43002", account 9999 returns
                       ' "43003" and an amount of 0 returns "43004". No Daryaft row is written at
                       ' any point.
                       Dim f = NewDocument(Enter.BankDaryaft, 102, Customer)
                       EnterLine(f, 0, Cash, "1000")
                       f.txtDate.Text = "1405/**/01"
                       Assert.Equal("57003", Save(f))
                       f.txtDate.Text = "1404/12/20"
                       Assert.Equal("57004", Save(f))
                       f.txtDate.Text = "1405/02/01"
                       f.txtMoshtari.Text = ""
                       Assert.Equal("57003", Save(f))
                       f.txtMoshtari.Text = "999"
                       Assert.Equal("57003", Save(f))
                       f.txtMoshtari.Text = Customer

                       Dim g = Grid(f)
                       g(0, CInt(Member(f, "nCode"))) = ""
                       Assert.Equal("43002", Save(f))
                       EnterLine(f, 0, "9999", "1000")
                       Assert.Equal("43003", Save(f))
                       EnterLine(f, 0, Cash, "0")
                       Assert.Equal("43004", Save(f))
                       Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Daryaft WHERE kind = 1 AND No = 102")))
                       CloseUnsaved(f)

                       ' an unknown customer of a payment has its own message
                       f = NewDocument(Enter.BankPardakht, 202, "999")
                       EnterLine(f, 0, Cash, "1000")
                       Assert.Equal("61105", Save(f))
                       CloseUnsaved(f)
                   End Sub)
        End Sub

        <Fact>
        Public Sub ARepeatedChequeNumberIsRefusedOrWarnedOf()
            UI.Run(Sub()
                       Dim f = NewDocument(Enter.BankDaryaft, 103, Customer)
                       Dim g = Grid(f)
                       Dim nCheck = CInt(Member(f, "nCheck"))
                       Dim colCheck = Column(f, "colCheck")
                       EnterLine(f, 0, Cash, "1000")
                       NewLine(f, 1)
                       For row = 0 To 1
                           ChooseKind(f, row, 1)
                           g.FocusCell(row, nCheck)
                           UI.Messages.Clear()
                           Keys_(f, colCheck, "445566")
                           g.FocusCell(row, 0)
                       Next
                       Assert.Equal("445566", Lines(f).Rows(0)("NoCheck"))
                       Assert.Equal("تکرار شماره چک ", UI.LastMessage)
                       Assert.Equal("", Lines(f).Rows(1)("NoCheck").ToString)
                       CloseUnsaved(f)

                       ' a number another receipt holds is kept, with the warning that names that receipt
                       f = NewDocument(Enter.BankDaryaft, 107, Customer)
                       EnterLine(f, 0, Bank, "1000")
                       ChooseKind(f, 0, 1)
                       EnterCheque(f, 0, "556677", "1405/08/01", "ملت")
                       Assert.Equal("ثبت صورت وضعیت شماره107با موفقيت انجام شد.", Save(f))
                       f.Close()
                       f = NewDocument(Enter.BankDaryaft, 108, Customer)
                       EnterLine(f, 0, Bank, "2000")
                       ChooseKind(f, 0, 1)
                       Grid(f).FocusCell(0, nCheck)
                       UI.Messages.Clear()
                       Keys_(f, Column(f, "colCheck"), "556677")
                       Grid(f).FocusCell(0, 0)
                       Assert.Equal("شماره چک 556677 در پرداختهای  وصول نشده  به شماره    -  107 - استفاده شده است.", UI.LastMessage)
                       Assert.Equal("556677", Lines(f).Rows(0)("NoCheck"))
                       CloseUnsaved(f)
                   End Sub)
        End Sub

        <Fact>
        Public Sub AChequeNumberRepeatedThroughTheDialogIsRefusedOnceAndNotSaved()
            UI.Run(Sub()
                       Dim f = NewDocument(Enter.BankDaryaft, 109, Customer)
                       Dim nCheck = CInt(Member(f, "nCheck"))
                       EnterLine(f, 0, Bank, "5000")
                       NewLine(f, 1)
                       EnterLine(f, 1, Bank, "6000")
                       ' line 1 through the cell's button, line 2 through F11, then a click in the description box
                       ChooseKind(f, 0, 1)
                       EnterCheque(f, 0, "888001", "1405/08/01", "ملت", byButton:=True)
                       ChooseKind(f, 1, 1)
                       UI.Messages.Clear()
                       EnterCheque(f, 1, "888001", "1405/08/02", "ملت")
                       ClickInto(f, "txtSharh")
                       Assert.Equal({"تکرار شماره چک "}, UI.Messages)
                       Assert.Equal("888001", Lines(f).Rows(0)("NoCheck"))
                       Assert.Equal("", Lines(f).Rows(1)("NoCheck").ToString)
                       Assert.Equal("", Grid(f)(1, nCheck).ToString)
                       ClickInto(f, "btnSave")
                       Assert.Equal("ثبت صورت وضعیت شماره109با موفقيت انجام شد.", Save(f))
                       Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM daryaft_nghd_bank WHERE kind = 1 AND No = 109 AND NoCheck = N'888001'")))
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub ATypedChequeNumberRepeatedIsRefusedOnceAndNotSaved()
            UI.Run(Sub()
                       ' typed into both lines: one message, and no more on the clicks that follow
                       Dim f = NewDocument(Enter.BankDaryaft, 110, Customer)
                       Dim nCheck = CInt(Member(f, "nCheck"))
                       EnterLine(f, 0, Bank, "5000")
                       NewLine(f, 1)
                       EnterLine(f, 1, Bank, "6000")
                       UI.Messages.Clear()
                       TypeCheque(f, 0, "999001")
                       TypeCheque(f, 1, "999001")
                       Assert.Equal("", Lines(f).Rows(1)("NoCheck").ToString)
                       Assert.Equal("", Grid(f)(1, nCheck).ToString)
                       ClickInto(f, "txtSharh")
                       ClickInto(f, "btnRowDel")
                       ClickInto(f, "btnSave")
                       Assert.Equal({"تکرار شماره چک "}, UI.Messages)
                       Assert.Equal("ثبت صورت وضعیت شماره110با موفقيت انجام شد.", Save(f))
                       Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM daryaft_nghd_bank WHERE kind = 1 AND No = 110 AND NoCheck = N'999001'")))
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub APaymentTakesATypedChequeNumber()
            UI.Run(Sub()
                       ' A payment takes the typed 990022 into NoCheck and stores it with Type 1.
                       ' After reloading and btnEdit, the same line takes 990023.
                       Dim f = NewDocument(Enter.BankPardakht, 204, Customer)
                       EnterLine(f, 0, Bank, "50000")
                       TypeCheque(f, 0, "990022")
                       Assert.Equal("990022", Lines(f).Rows(0)("NoCheck"))
                       Assert.Equal("ثبت صورت وضعیت شماره204با موفقيت انجام شد.", Save(f))
                       Assert.Equal(1, CInt(Scalar("SELECT [Type] FROM daryaft_nghd_bank WHERE kind = 2 AND No = 204 AND [NoCheck] = N'990022'")))
                       f.Close()

                       ' the loaded line, whose account the save does not keep, takes a typed number too
                       f = Load(Enter.BankPardakht, 204)
                       UI.Click(f, "btnEdit")
                       TypeCheque(f, 0, "990023")
                       Assert.Equal("990023", Lines(f).Rows(0)("NoCheck"))
                       CloseUnsaved(f)
                   End Sub)
        End Sub

        <Fact>
        Public Sub SaveIsRefusedInAClosedYearOrWithoutTheRightToAdd()
            UI.Run(Sub()
                       ' In a closed year the save is refused. Answering Yes to the close question
                       ' meets the same refusal, so Close leaves the form undisposed. Without
                       ' U_ADD, the save returns the no-add text. Each flag is restored in
                       ' Finally, and nothing is stored for number 104.
                       Dim f = NewDocument(Enter.BankDaryaft, 104, Customer)
                       EnterLine(f, 0, Cash, "1000")
                       Try
                           clsGeneralModule.sysLogin.Y_Flag = True
                           Assert.Contains("بسته می باشد", Save(f))
                           ' the close's "yes" meets the same refusal and keeps the screen and its lines
                           UI.Answer(Function(d) d.GetType.Name = "frmMessage" AndAlso d.Controls("lblText").Text = "2001",
                                     Sub(d) d.DialogResult = DialogResult.Yes)
                           f.Close()
                           Assert.False(f.IsDisposed)
                       Finally
                           clsGeneralModule.sysLogin.Y_Flag = False
                       End Try
                       Try
                           clsGeneralModule.sysAccess.U_ADD = False
                           Assert.Equal(فاقد_اعتباری_برای_اضافه, Save(f))
                       Finally
                           clsGeneralModule.sysAccess.U_ADD = True
                       End Try
                       Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Daryaft WHERE kind = 1 AND No = 104")))
                       CloseUnsaved(f)
                   End Sub)
        End Sub
#End Region

#Region "2. edit, delete, browse"
        <Fact>
        Public Sub EditUnderItsLockSavesTheChange()
            ' btnEdit writes a Reserv = 1 row in cbnDP that holds the current user's id. The
            ' edited save stores 7000 on the one line and removes that reservation. Setting Sanad
            ' directly afterwards makes the next btnEdit refuse with
            ' Balance_Can_Not_Edit_CheckErr.
            UI.Run(Sub()
                       Store(Enter.BankDaryaft, 111, Cash, "5000")
                       Dim f = Load(Enter.BankDaryaft, 111)
                       Assert.Equal("مشاهده دریافت  111", Text(f, "lblTitle"))
                       Assert.Equal("5,000", Text(f, "lblSum"))
                       UI.Click(f, "btnEdit")
                       Assert.Equal("ويرايش دريافت 111", Text(f, "lblTitle"))
                       Assert.Equal(CInt(clsGeneralModule.sysLogin.UserID), CInt(Scalar("SELECT ReservUser FROM cbnDP WHERE Kind = 1 AND No = 111 AND Reserv = 1")))
                       EnterLine(f, 0, "", "7000")
                       Assert.Equal("اصلاح صورت وضعیت شماره111با موفقيت انجام شد.", Save(f))
                       Assert.Equal(7000.0, CDbl(Scalar("SELECT Mablagh FROM Daryaft WHERE kind = 1 AND No = 111")))
                       Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM daryaft_nghd_bank WHERE kind = 1 AND No = 111")))
                       Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM cbnDP WHERE Kind = 1 AND No = 111 AND Reserv = 1")))
                       f.Close()

                       ' once its voucher is issued the document cannot be edited
                       Scalar("UPDATE Daryaft SET Sanad = 999 WHERE kind = 1 AND No = 111")
                       f = Load(Enter.BankDaryaft, 111)
                       UI.Messages.Clear()
                       UI.Click(f, "btnEdit")
                       Assert.Equal(clsMessages.Balance_Can_Not_Edit_CheckErr, UI.LastMessage)
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub DeleteAfterConfirmationKeepsTheDocumentInTheRecycleBin()
            ' After the confirmed delete, payment 211 is gone from Daryaft and daryaft_nghd_bank.
            ' Its header moves to Recycle_Daryaft, whose Code is the No under which its one line
            ' sits in Recycle_Daryaft_Nghd_Bank. The screen returns to the new-payment title.
            UI.Run(Sub()
                       Store(Enter.BankPardakht, 211, Cash, "3000")
                       Dim f = Load(Enter.BankPardakht, 211)
                       UI.Messages.Clear()
                       UI.AnswerMessage(DialogResult.OK)
                       UI.Click(f, "btnDelete")
                       Assert.Equal(clsMessages.Question_DelPayment("211"), UI.Messages(0))
                       Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Daryaft WHERE kind = 2 AND No = 211")))
                       Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM daryaft_nghd_bank WHERE kind = 2 AND No = 211")))
                       Dim code = CInt(Scalar("SELECT Code FROM Recycle_Daryaft WHERE kind = 2 AND No = 211"))
                       Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Recycle_Daryaft_Nghd_Bank WHERE No = @p0", code)))
                       Assert.Equal("سند پرداخت جدید", Text(f, "lblTitle"))
                       CloseUnsaved(f)
                   End Sub)
        End Sub

        <Fact>
        Public Sub BrowseByNumberNextAndPrevious()
            UI.Run(Sub()
                       ' Receipts 121 and 123 are stored with no 122. btnNext from 121 reaches
                       ' 123, and btnPreview returns to 121, each with its own sum.
                       Store(Enter.BankDaryaft, 121, Cash, "1000")
                       Store(Enter.BankDaryaft, 123, Bank, "3000")
                       Dim f = Load(Enter.BankDaryaft, 121)
                       Assert.Equal("مشاهده دریافت  121", Text(f, "lblTitle"))
                       UI.Click(f, "btnNext")
                       Assert.Equal("123", f.txtNo.Text)
                       Assert.Equal("3,000", Text(f, "lblSum"))
                       UI.Click(f, "btnPreview")
                       Assert.Equal("121", f.txtNo.Text)
                       Assert.Equal("1,000", Text(f, "lblSum"))
                       f.Close()
                   End Sub)
        End Sub
#End Region

#Region "3. voucher"
        <Fact>
        Public Sub TheAccountingVoucherIsIssued()
            UI.Run(Sub()
                       Store(Enter.BankDaryaft, 131, Cash, "40000")
                       Dim f = Load(Enter.BankDaryaft, 131)
                       UI.Click(f, "btnSanad")
                       Dim sanad = CInt(Scalar("SELECT Sanad FROM Daryaft WHERE kind = 1 AND No = 131"))
                       Assert.Equal(CStr(sanad), Text(f, "txtSanad"))
                       Assert.Equal(40000.0, CDbl(Scalar("SELECT mabBed FROM DoreSanad WHERE s_sanad = @p0 AND acc = @p1", sanad, Cash)))
                       Assert.Equal(40000.0, CDbl(Scalar("SELECT mabBes FROM DoreSanad WHERE s_sanad = @p0 AND acc = @p1", sanad, CustomerAccount)))
                       Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM DoreSanad WHERE s_sanad = @p0 AND P_No = 131 AND kind = 1", sanad)))
                       ' the line account's balance now shows the debit
                       Grid(f).FocusCell(0, 0)
                       UI.Click(f, "btnMandeAcc")
                       Assert.StartsWith("40,000", Text(f, "lblMandeAcc"))
                       f.Close()
                       ' the customer's balance beside a new receipt is the credit
                       Dim g = NewDocument(Enter.BankDaryaft, 132, Customer)
                       Assert.Equal("40,000 ط", Text(g, "txtMande"))
                       CloseUnsaved(g)
                   End Sub)
        End Sub
#End Region

#Region "4. print"
        <Fact>
        Public Sub PrintShowsTheDocumentInTheReportViewer()
            UI.Run(Sub()
                       Store(Enter.BankDaryaft, 141, Bank, "12000")
                       Dim f = Load(Enter.BankDaryaft, 141)
                       Dim shown As sysViewReport = Nothing
                       UI.Answer(Function(d) TypeOf d Is sysViewReport,
                                 Sub(d)
                                     shown = CType(d, sysViewReport)
                                     UI.Click(d, "btnPrint")
                                     d.Close()
                                 End Sub)
                       f.btnPrint_Click()
                       Assert.NotNull(shown)
                       ' The folder comes from STANDIN_OUTPUT_DIR, which must already name an
                       ' existing folder. The last file matching *rptCbnDaryaft.txt is read.
                       Dim folder = Environment.GetEnvironmentVariable("STANDIN_OUTPUT_DIR")
                       Dim printed = Directory.GetFiles(folder, "*rptCbnDaryaft.txt").Select(Function(p) File.ReadAllText(p)).Last
                       ' The stored number, the customer title, the bank title and the amount
                       ' 12000 all appear in the printed text.
                       Assert.Contains("parameter DayaftPardakhtNo: 141", printed)
                       Assert.Contains("parameter moshtari: شرکت نمونه", printed)
                       Assert.Contains("بانک ملت", printed)
                       Assert.Contains("12000", printed)
                       f.Close()
                   End Sub)
        End Sub
#End Region

#Region "5. due date, instalment, balance, SMS"
        <Fact>
        Public Sub AverageDueDateOfTheLinesIsShown()
            UI.Run(Sub()
                       ' With a single line, btnRaas reports 1 day, and a due date equal to the
                       ' document date.
                       Store(Enter.BankDaryaft, 151, Cash, "8000")
                       Dim f = Load(Enter.BankDaryaft, 151)
                       Dim days = "", dueDate = ""
                       UI.Answer(Function(d) TypeOf d Is نقد_و_بانک.dlgCbnRaas,
                                 Sub(d)
                                     days = CType(Member(d, "lblDays"), Label).Text
                                     dueDate = CType(Member(d, "lblDate"), Label).Text
                                     d.Close()
                                 End Sub)
                       UI.Click(f, "btnRaas")
                       Assert.Equal("1", days)
                       Assert.Equal(f.txtDate.Text, dueDate)
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub AReceiptIsLinkedToABankInstalment()
            UI.Run(Sub()
                       ' Instalment G7 is inserted for customer 501. Confirming dlgCbnGhest links
                       ' it both ways: receipt 161 gets No_Ghest G7, and the instalment gets
                       ' Daryaft_No 161.
                       Scalar("INSERT INTO GHEST_SHL_TBL (GH_No, GH_Date, GH_Mab, GH_Shrh, Mashtrian_Cod) VALUES (N'G7', N'1405/03/01', 9000, N'قسط سوم', @p0)", Customer)
                       Store(Enter.BankDaryaft, 161, Cash, "9000")
                       Dim f = Load(Enter.BankDaryaft, 161)
                       UI.Answer(Function(d) TypeOf d Is dlgCbnGhest, Sub(d) UI.Click(d, "btnOK"))
                       UI.Click(f, "btnGhest")
                       Assert.Equal("G7", Text(f, "txtGhest"))
                       Assert.Equal("G7", Scalar("SELECT No_Ghest FROM Daryaft WHERE kind = 1 AND No = 161"))
                       Assert.Equal(161, CInt(Scalar("SELECT Daryaft_No FROM GHEST_SHL_TBL WHERE GH_No = N'G7'")))
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub AnSmsIsQueuedForTheCustomer()
            UI.Run(Sub()
                       ' btnSMS adds one SMS row. Its Date1 holds the customer's mobile, and its
                       ' Time1 text contains the document number.
                       Store(Enter.BankDaryaft, 171, Cash, "6000")
                       Dim f = Load(Enter.BankDaryaft, 171)
                       Dim before = CInt(Scalar("SELECT COUNT(*) FROM SMS"))
                       UI.Messages.Clear()
                       UI.Click(f, "btnSMS")
                       Assert.Equal("اطلاع رسانی با موفقیت انجام شد", UI.LastMessage)
                       Assert.Equal(before + 1, CInt(Scalar("SELECT COUNT(*) FROM SMS")))
                       Assert.Equal("09120000000", Scalar("SELECT TOP 1 Date1 FROM SMS ORDER BY ID DESC"))
                       Assert.Contains("به شماره سند 171", CStr(Scalar("SELECT TOP 1 Time1 FROM SMS ORDER BY ID DESC")))
                       f.Close()

                       ' a customer without a mobile number gets no SMS
                       Dim g = NewDocument(Enter.BankDaryaft, 172, "502")
                       EnterLine(g, 0, Cash, "6000")
                       Save(g)
                       UI.Messages.Clear()
                       UI.Click(g, "btnSMS")
                       Assert.Equal("شماره تلفن همراه مشتری تعریف نشده است", UI.LastMessage)
                       Assert.Equal(before + 1, CInt(Scalar("SELECT COUNT(*) FROM SMS")))
                       g.Close()
                   End Sub)
        End Sub
#End Region

#Region "6. opened from an invoice"
        ''' <summary>
        ''' strFactor.txtDP_DropDown cannot be reached (strFactor's grid table is named by hidden
        ''' text), so its steps are taken as it takes them: a modal cbnDP with the invoice's number
        ''' and customer, then the link written into the document's Tbl_Doc_ table.
        ''' </summary>
        <Fact>
        Public Sub APaymentOpenedFromAnInvoiceIsSavedAndLinked()
            UI.Run(Sub()
                       ' The form is built directly in Pardakht mode, with inFactor and F_No set.
                       ' The answer handler runs once the form shows as a dialog: it types number
                       ' 221, enters a 15000 cash line and saves. ShowDialog returning OK means
                       ' the save closed the dialog.
                       Dim d As New cbnDP(cbnDP.frmName.Pardakht)
                       d.WindowState = FormWindowState.Normal
                       d.inFactor = True
                       d.F_No = "77"
                       d.txtMoshtari.Text = Customer
                       UI.Answer(Function(x) x Is d,
                                 Sub(x)
                                     d.txtNo.Text = "221"
                                     EnterLine(d, 0, Cash, "15000")
                                     UI.Click(d, "btnSave")
                                 End Sub)
                       Assert.Equal(DialogResult.OK, d.ShowDialog())
                       Assert.Equal("221", d.txtNo.Text)
                       Assert.Equal("شرکت نمونه", Text(d, "txtMoshtariTitle"))
                       ' The table name is built from the saved number, so this updates
                       ' Tbl_Doc_221 with the form's kind and 5. ExecuteNonQuery returning 1 shows
                       ' that table holds exactly one row.
                       Dim cmdDoc As New SqlCommand("UPDATE [Tbl_Doc_" & d.txtNo.Text & "] SET DocNo_Fac=" & CStr(d.kind) & ", DocMoin_Fac=" & "5", clsGeneralModule.DBYear)
                       Assert.Equal(1, cmdDoc.ExecuteNonQuery())
                       d.Dispose()
                       ' The payment is stored as kind 2 with 15000, and DocMoin_Fac reads back as
                       ' 5.
                       Assert.Equal(15000.0, CDbl(Scalar("SELECT Mablagh FROM Daryaft WHERE kind = 2 AND No = 221")))
                       Assert.Equal(5, CInt(Scalar("SELECT DocMoin_Fac FROM Tbl_Doc_221")))
                   End Sub)
        End Sub
#End Region
    End Class
End Namespace
