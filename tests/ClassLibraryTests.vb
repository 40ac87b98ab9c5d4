Imports System.Data.SqlClient
Imports System.Reflection

Namespace الماس.Tests
    ''' <summary>
    ''' The program's own library (Class_Library) as the program joins it: Shamsi dates, money text
    ''' with the configured decimals, account codes padded to their level and a code picker.
    ''' </summary>
    Public Class ClassLibraryTests
        Inherits LibraryTestBase
        ''' <summary>
        ''' The constructor runs ProgramStart.Start through UI.Run, so each test begins with a
        ''' started program. The database connections, sysInfo and the main window that the tests
        ''' use are then in place.
        ''' </summary>
        Public Sub New()
            UI.Run(Sub() ProgramStart.Start())
        End Sub

        <Fact>
        Public Sub ShamsiDatesCrossTheYearEndOfALeapYearAndOfACommonYear()
            UI.Run(Sub()
                       ' The current "today" is kept so that the Finally block can put it back,
                       ' because the test changes both the stored backup date and the copy held in
                       ' sysInfo.
                       Dim today = clsGeneralModule.sysInfo.today
                       Try
                           ' The program's "today" is the stored backup date, read at start.
                           Execute(clsGeneralModule.DBBase, "UPDATE [Backup] SET [date] = @p0", New Date(2025, 3, 20))
                           ' The test reloads sysInfo.today from GetDate itself, so the asserts
                           ' below see the backup date it has just written. 2025-03-20 is the last
                           ' day of Shamsi 1403, a year whose Esfand has a 30th.
                           clsGeneralModule.sysInfo.today = clsGeneralModule.GetDate()
                           Assert.Equal("1403/12/30", clsGeneralModule.sysInfo.today)
                           Assert.StartsWith("پنجشنبه 30 اسفند 1403 - ", clsGeneralModule.DateTime())
                           ' ShToMi and MiToSh are checked as a pair across the year end.
                           ' 1403/12/30 maps to 2025-03-20, and the next Gregorian day,
                           ' 2025-03-21, is 1404/01/01.
                           Assert.Equal(New Date(2025, 3, 20), Class_Library.clsDate.ShToMi("1403/12/30"))
                           Assert.Equal("1404/01/01", Class_Library.clsDate.MiToSh(2025, 3, 21))
                           ' 1404 is a common year: Esfand ends on the 29th.
                           Assert.Equal(New Date(2026, 3, 20), Class_Library.clsDate.ShToMi("1404/12/29"))
                           Assert.Equal("1405/01/01", Class_Library.clsDate.MiToSh(2026, 3, 21))
                           ' The next month runs into the next year; a 31st becomes a 30th in the second half.
                           Assert.Equal("1404/01/30", clsGeneralModule.GetNextMonth("1403/12/30"))
                           ' A two-digit year stays two-digit: 03/12/05 moves to 04/01/05, so
                           ' GetNextMonth carries the year into the next one without widening it
                           ' to four digits.
                           Assert.Equal("04/01/05", clsGeneralModule.GetNextMonth("03/12/05"))
                           ' 1404/06/31 becomes 1404/07/30 because the seventh month has only 30
                           ' days. The day is clamped rather than spilling into the month after.
                           Assert.Equal("1404/07/30", clsGeneralModule.GetNextMonth("1404/06/31"))
                       Finally
                           ' Clearing the stored date and restoring sysInfo.today happen even when
                           ' an assert fails, so later tests see the program's usual "today".
                           Execute(clsGeneralModule.DBBase, "UPDATE [Backup] SET [date] = NULL")
                           clsGeneralModule.sysInfo.today = today
                       End Try
                   End Sub)
        End Sub

        <Fact>
        Public Sub MoneyTextRoundTripsWithTheConfiguredDecimals()
            UI.Run(Sub()
                       ' K_Float holds the money decimals in effect. It is saved so that the
                       ' Finally block can restore the setting for later tests.
                       Dim before = clsGeneralModule.KindVahed.K_Float
                       Try
                           ConfigureMoneyDecimals(2)
                           ' With 2 decimals, 1234567.891 is shown with thousands separators and
                           ' rounded to .89. Money2Float reads that text back as 1234567.89, so
                           ' the pair round-trips only at the configured precision.
                           Dim text = Class_Library.Functions.Float2Money(1234567.891)
                           Assert.Equal("1,234,567.89", text)
                           Assert.Equal(1234567.89, Class_Library.Functions.Money2Float(text))
                           ' Amounts written into SQL text are whole; an empty amount is NULL.
                           Assert.Equal("1234567", clsGeneralModule.IsNullTextMoney(text))
                           Assert.Equal("NULL", clsGeneralModule.IsNullTextMoney(" "))
                           ConfigureMoneyDecimals(0)
                           text = Class_Library.Functions.Float2Money(1234567.891)
                           ' With 0 decimals the same amount rounds up to 1,234,568, so both the
                           ' text and the value read back from it lose the fraction.
                           Assert.Equal("1,234,568", text)
                           Assert.Equal(1234568.0, Class_Library.Functions.Money2Float(text))
                       Finally
                           ConfigureMoneyDecimals(before)
                       End Try
                   End Sub)
        End Sub

        <Fact>
        Public Sub VoucherCodeIsPaddedToTheLengthOfItsLevelWhenItsCellIsLeft()
            UI.Run(Sub()
                       ' The voucher screen is opened from the menu. Its bound table dtSanad is
                       ' reached by reflection, so the asserts read what the row stores rather
                       ' than what the grid displays.
                       ProgramStart.OpenMenu(Enter.accSanad)
                       Dim f = CType(ProgramStart.Main.ActiveMdiChild, accSanad)
                       Dim row = CType(Member(f, "dtSanad"), DataTable).Rows(0)
                       ' Up to 2 digits a general heading (lenKol), up to 4 a heading with its
                       ' subsidiary, longer a detail account (Len).
                       For Each level In {"5|05", "123|0123", "12345|00012345"}
                           ' Each entry is "typed|expected": 5 gives 05, 123 gives 0123 and 12345
                           ' gives 00012345.
                           Dim typed = level.Split("|"c)(0), padded = level.Split("|"c)(1)
                           f.grdSanad.FocusCell(0, 1)
                           For Each ch In typed
                               ' Keys.D0 plus the digit's value gives that digit's key; for
                               ' example, '3' gives Keys.D3. Each character is therefore pressed
                               ' into the cell's text box.
                               Press(f.colCode.TextBox, Keys.D0 + CInt(CStr(ch)))
                           Next
                           ' The cell's text is also set to the whole typed code. Moving the focus
                           ' to the next column is what makes the screen pad it and write it to
                           ' the row.
                           f.colCode.txt = typed
                           f.grdSanad.FocusCell(0, 2)
                           ' Both cAcc and شماره_کدحساب must hold the padded code, so the padding
                           ' has to reach each column of the row that carries the account code.
                           Assert.Equal(padded, row("cAcc"))
                           Assert.Equal(padded, row("شماره_کدحساب"))
                       Next
                       ' No is given before Close because the unsaved voucher asks whether to save
                       ' it, and No leaves it unsaved.
                       UI.AnswerMessage(DialogResult.No)
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub CustomerPickerFiltersAsTypedAndHandsThePickToTheScreen()
            UI.Run(Sub()
                       For Each c In {"881|فروشگاه آلفا", "882|شرکت بتا", "883|شرکت گاما"}
                           Dim p = c.Split("|"c)
                           ' Each customer is inserted only if its No is not there yet, so reruns
                           ' add no duplicates. Code is given the same value as No.
                           Execute(clsGeneralModule.DBYear, "IF NOT EXISTS (SELECT 1 FROM moshtaryan WHERE No = @p0) INSERT INTO moshtaryan (No, Title, Code) VALUES (@p0, @p1, @p0)", p(0), p(1))
                       Next
                       ProgramStart.OpenMenu(Enter.BankDaryaft)
                       Dim f = CType(ProgramStart.Main.ActiveMdiChild, cbnDP)
                       Dim dropButton = f.txtMoshtari.Controls.OfType(Of Button).First
                       ' Clicking the box's drop button creates the picker, which the test then
                       ' reads from the screen's PopupMoshtari member.
                       dropButton.PerformClick()
                       Dim picker = CType(Member(f, "PopupMoshtari"), dlgAccMenuCode)
                       picker.txtSearch.Text = "88"
                       ' "88" matches all three codes, 881 to 883, while "بتا" matches only the
                       ' title of 882. The list therefore filters on codes as well as titles.
                       Assert.Equal(3, picker.grdCode.Rows.Count)
                       picker.txtSearch.Text = "بتا"
                       Assert.Equal(1, picker.grdCode.Rows.Count)
                       ' Enter takes the one remaining row: the picker is disposed, and the screen
                       ' receives both the code and the title of 882.
                       Press(picker.txtSearch, Keys.Enter)
                       Assert.True(picker.IsDisposed)
                       Assert.Equal("882", f.txtMoshtari.Text)
                       Assert.Equal("شرکت بتا", f.txtMoshtariTitle.Text)
                       ' Escape closes the list without a pick: the screen keeps its customer.
                       dropButton.PerformClick()
                       picker = CType(Member(f, "PopupMoshtari"), dlgAccMenuCode)
                       picker.txtSearch.Text = "881"
                       ' Escape after a new search for 881 closes the picker, and the screen still
                       ' shows 882.
                       Press(picker.txtSearch, Keys.Escape)
                       Assert.True(picker.IsDisposed)
                       Assert.Equal("882", f.txtMoshtari.Text)
                       f.Close()
                   End Sub)
        End Sub
    End Class
End Namespace
