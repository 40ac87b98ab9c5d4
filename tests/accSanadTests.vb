Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection

Namespace الماس.Tests
    ''' <summary>
    ''' The accounting voucher (accSanad), after log-in as the administrator: a new voucher from the
    ''' menu, saved vouchers opened as misPrsnKalaPriod opens them (S_Sanad = the number). Each test
    ''' stores the vouchers it needs through the procedures the screen saves with, on accounts of its
    ''' own where it reads a balance.
    ''' </summary>
    Public Class accSanadTests
        ''' <summary>
        ''' Date string used for every voucher these helpers store or type; the date-validation test
        ''' shows that dates from the previous year are refused, so this one must stay inside the
        ''' year the tests log into.
        ''' </summary>
        Private Const Date1 As String = "1405/03/10"

        ''' <summary>
        ''' xUnit builds a new instance for each test, so this runs before every test; the start-up
        ''' and the account seeding must both tolerate being repeated.
        ''' </summary>
        Public Sub New()
            UI.Run(Sub()
                       ProgramStart.Start()
                       ' Each entry is "account|name|ACC_VSTAT". Only 1102 gets a non-zero value,
                       ' and only the cheque test uses that account. Account 1103 is used only by
                       ' the balance test, so its balance depends on that test's vouchers alone.
                       For Each a In {"11|دارایی جاری|0", "1101|صندوق|0", "1102|بانک ملی|2", "1103|بانک ملت|0", "21|بدهی جاری|0", "2101|حسابهای پرداختنی|0"}
                           Dim p = a.Split("|"c)
                           ' The IF NOT EXISTS guard makes the seeding idempotent across test
                           ' instances; without it the second test would insert each account
                           ' twice.
                           Scalar("IF NOT EXISTS (SELECT 1 FROM Account WHERE Acc = @p0) INSERT INTO Account (Acc, Sanadname, ACC_VSTAT) VALUES (@p0, @p1, @p2)", p(0), p(1), CInt(p(2)))
                       Next
                   End Sub)
        End Sub

#Region "helpers"
        ''' <summary>A stored voucher of Date1 whose lines are "account|description|debit|credit"; returns its number.</summary>
        Friend Shared Function NewVoucher(ByVal ParamArray lines() As String) As Integer
            ' Passing -1 as the report number asks the procedure for a new header; its scalar
            ' result is the voucher number that the line inserts and the caller use.
            Dim no = Proc("sp_InsHdrSanad", "@شماره_گزارش", -1, "@unitcode", Date1, "@Status", 1, "@شماره_سند", 0)
            For Each line In lines
                Dim p = line.Split("|"c)
                ' Val turns an empty amount into 0, so "1101|x|5000|" stores debit 5000 and credit
                ' 0, matching what StoredLines later reports as "1101|x|5000|0". The account is
                ' parsed with CInt, so it must be numeric.
                Proc("sp_insertItem1", "@شماره_گزارش", no, "@شماره_کدحساب", CInt(p(0)), "@شماره_وابسته", "", "@شرح", p(1),
                     "@بدهکار_ارز", 0, "@بستانکار_ارز", 0, "@بدهکار_کل", Val(p(2)), "@بستانکار_کل", Val(p(3)),
                     "@شرایط_سند", DBNull.Value, "@شماره_سند", DBNull.Value)
            Next
            Return no
        End Function

        ''' <summary>The lines of a stored voucher as "account|description|debit|credit", in order.</summary>
        Private Shared Function StoredLines(ByVal no As Integer) As String
            ' Radif orders the lines as they were inserted or typed, so the assertions can compare
            ' the joined strings positionally.
            Dim da As New SqlDataAdapter("SELECT Acc, Shrh, mabBed, mabBes FROM SanadMovaghat WHERE S_Sanad = @p0 ORDER BY Radif", clsGeneralModule.DBYear)
            da.SelectCommand.Parameters.AddWithValue("@p0", no)
            Dim dt As New DataTable
            da.Fill(dt)
            ' CDbl drops the decimal part from whole amounts (5000 rather than 5000.00). With no
            ' rows the join yields "", which the delete test checks for.
            Return String.Join(";", dt.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & "|" & r(1).ToString & "|" & CDbl(r(2)) & "|" & CDbl(r(3))))
        End Function

        Private Shared Function Count(ByVal table As String) As Integer
            ' The table name is concatenated, not parameterised; the callers pass only the
            ' constant "Sanad".
            Return CInt(Scalar("SELECT COUNT(*) FROM " & table))
        End Function

        Private Shared Function Lines(ByVal f As accSanad) As DataTable
            ' Reads the form's private dtSanad field through reflection, giving the tests the row
            ' data behind the grid, including columns the grid does not display.
            Return CType(GetType(accSanad).GetField("dtSanad", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DataTable)
        End Function

        Private Shared Sub Handler(ByVal f As accSanad, ByVal name As String)
            GetType(accSanad).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {Nothing, Nothing})
        End Sub

        ''' <summary>A key pressed on the form (its KeyDown handler).</summary>
        Private Shared Sub Key(ByVal f As accSanad, ByVal sender As Object, ByVal k As Keys)
            ' Calls the form's private KeyDown handler directly with the given sender, because the
            ' handler's behaviour depends on it: Enter is sent from txtSanad to load a number,
            ' while the browse and function keys are sent from the form itself.
            GetType(accSanad).GetMethod("accSanad_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {sender, New KeyEventArgs(k)})
        End Sub

        Private Shared Function OpenNew() As accSanad
            ' The menu opens the form as an MDI child, so the newest form is the active child and
            ' can be picked up here.
            ProgramStart.OpenMenu(Enter.accSanad)
            Return CType(ProgramStart.Main.ActiveMdiChild, accSanad)
        End Function

        ''' <summary>A stored voucher opened as misPrsnKalaPriod opens it.</summary>
        Private Shared Function OpenVoucher(ByVal no As Integer) As accSanad
            Dim f As New accSanad
            f.MdiParent = ProgramStart.Main
            ' S_Sanad is set before Show, so the form already has the number when it first loads
            ' and opens that voucher rather than a blank one.
            f.S_Sanad = no
            f.Show()
            Return f
        End Function

        ''' <summary>
        ''' Types text into cell (row, col) key by key, as the user does: the cell's edit box gets each
        ''' key's KeyDown and KeyPress and takes the character unless a handler refused it; an empty
        ''' text clears the cell.
        ''' </summary>
        Private Shared Sub KeyIn(ByVal f As accSanad, ByVal row As Integer, ByVal col As Integer, ByVal text As String)
            ' Focusing the cell first makes the column's shared edit box belong to this row and
            ' column before any key reaches it.
            f.grdSanad.FocusCell(row, col)
            Dim column = CType(f.grdSanad.TableStyles(0).GridColumnStyles(col), Component_Library.DataGridTextBoxColumnControl)
            ' An empty text cannot be typed key by key, so the column's text is cleared directly
            ' and no key events are raised.
            If text = "" Then column.txt = "" : Return
            Dim box = column.TextBox
            ' Selecting everything first makes the first typed character replace any old content,
            ' as typing over a cell does.
            box.SelectAll()
            For Each c In text
                ' Only ASCII letters, digits and space have a matching Keys value. For example '5'
                ' becomes Keys.D5 and 'a' becomes Keys.A through ToUpper, while Persian letters
                ' and '/' get Keys.None and reach the box only through KeyPress.
                Dim k As Keys = If(AscW(c) < 128 AndAlso (Char.IsLetterOrDigit(c) OrElse c = " "c), CType(AscW(Char.ToUpper(c)), Keys), Keys.None)
                ' OnKeyDown and OnKeyPress are protected members of Control, so reflection is used
                ' to raise them on the box the way real typing would.
                GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, New Object() {New KeyEventArgs(k)})
                Dim e As New KeyPressEventArgs(c)
                GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, New Object() {e})
                ' A handler that sets Handled refuses the character, so the test sees the same
                ' filtering a user would. Otherwise the character is inserted in place of the
                ' current selection.
                If Not e.Handled Then box.SelectedText = e.KeyChar
            Next
        End Sub

        ''' <summary>Types a line into row row of the grid, as the user does cell by cell.</summary>
        Private Shared Sub TypeLine(ByVal f As accSanad, ByVal row As Integer, ByVal code As String, ByVal desc As String, ByVal bed As String, ByVal bes As String)
            KeyIn(f, row, 1, code)
            KeyIn(f, row, 2, desc)
            ' An empty debit or credit is skipped, not cleared, so that cell keeps whatever it
            ' held. The wrong-input test relies on this when it rewrites row 1 several times.
            If bed <> "" Then KeyIn(f, row, 3, bed)
            If bes <> "" Then KeyIn(f, row, 4, bes)
            ' Moves focus back to the account column and off the last typed cell, as a user does
            ' before pressing a button.
            f.grdSanad.FocusCell(row, 1)
        End Sub

        ''' <summary>Tab pressed in cell (row, col) as its edit box gets it: the key moves the edit on, then its character reaches the same box.</summary>
        Private Shared Sub TabOut(ByVal f As accSanad, ByVal row As Integer, ByVal col As Integer)
            f.grdSanad.FocusCell(row, col)
            Dim box = CType(f.grdSanad.TableStyles(0).GridColumnStyles(col), Component_Library.DataGridTextBoxColumnControl).TextBox
            ' 0x100 is WM_KEYDOWN. Sending the real window message, not calling handlers, lets Tab
            ' take the grid's own path of moving the edit to the next cell.
            UI.Send(box, &H100, Keys.Tab)
            ' 0x102 is WM_CHAR with the tab character 9, the message that follows the key-down in
            ' real typing and arrives at the same edit box.
            UI.Send(box, &H102, 9)
        End Sub

        ''' <summary>A new voucher dated Date1 with the lines typed (each "account|description|debit|credit").</summary>
        Private Shared Function TypeVoucher(ByVal ParamArray typed() As String) As accSanad
            Dim f = OpenNew()
            f.txtDate.Text = Date1
            For i As Integer = 0 To typed.Length - 1
                ' A new voucher already has one row, so a row is added only from the second line
                ' on; each line is then typed into row i.
                If i > 0 Then UI.Click(f, "btnRowNew")
                Dim p = typed(i).Split("|"c)
                TypeLine(f, i, p(0), p(1), p(2), p(3))
            Next
            Return f
        End Function

        ''' <summary>Closes a voucher left unsaved without saving it.</summary>
        Private Shared Sub Discard(ByVal f As accSanad)
            ' The answer is queued before Close, so the save question raised on closing gets No
            ' and nothing is written.
            UI.AnswerMessage(DialogResult.No)
            f.Close()
        End Sub
#End Region

        <Fact>
        Public Sub NewVoucherIsSavedWithItsLines()
            UI.Run(Sub()
                       Dim f = TypeVoucher("1101|خرید لوازم|5000|", "2101|خرید لوازم||5000")
                       ' The totals labels use thousands separators, so 5000 appears as "5,000",
                       ' while the 700 in the browse test has none.
                       Assert.Equal("5,000", f.lblBed.Text)
                       Assert.Equal("5,000", f.lblBes.Text)
                       ' Clearing the message log first makes LastMessage the save confirmation
                       ' and not something left from opening the form.
                       UI.Messages.Clear()
                       UI.Click(f, "btnSave")
                       Dim no = CInt(f.txtSanad.Text)
                       ' The confirmation is built from two resource strings around the new
                       ' number, so the number read back from txtSanad must be the one the message
                       ' names.
                       Assert.Equal(Resources_Messages.SanadReg1 & no & Resources_Messages.SanadReg2, UI.LastMessage)
                       Assert.Equal("1101|خرید لوازم|5000|0;2101|خرید لوازم|0|5000", StoredLines(no))
                       Assert.Equal(Date1, Scalar("SELECT [Date] FROM Sanad WHERE NSanad = @p0", no))
                       Assert.Equal("سند شماره " & no, f.Text)
                       ' After a save the grid turns read-only and btnEdit appears; further
                       ' changes go through the edit path and its lock.
                       Assert.True(f.grdSanad.ReadOnly)
                       Assert.True(f.btnEdit.Visible)
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub ACreditLeftWithTabIsNotCopiedIntoOtherLines()
            UI.Run(Sub()
                       Dim f = TypeVoucher("1101|خرید لوازم|5000|", "2101|خرید لوازم||5000")
                       ' Leaves row 1's credit cell with Tab, then tabs through each cell of row
                       ' 0. If the leftover credit were copied along, row 0 would gain a credit of
                       ' 5000.
                       TabOut(f, 1, 4)
                       TabOut(f, 0, 2)
                       TabOut(f, 0, 3)
                       TabOut(f, 0, 4)
                       ' A copied credit would raise this total to 10,000; it must stay at the
                       ' single 5,000 typed on row 1.
                       Assert.Equal("5,000", f.lblBes.Text)
                       UI.Click(f, "btnSave")
                       Assert.Equal("1101|خرید لوازم|5000|0;2101|خرید لوازم|0|5000", StoredLines(CInt(f.txtSanad.Text)))
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub SaveRefusesWrongInput()
            UI.Run(Sub()
                       ' The header count is taken before any attempt, so the final assertion
                       ' proves that none of the refused saves left a voucher.
                       Dim before = Count("Sanad")
                       Dim f = TypeVoucher("1101|خرید|5000|", "2101|خرید||5000")
                       ' Each case is "date|expected message": a malformed date, day 31 of month 7
                       ' (months 7 to 11 of the Persian calendar have 30 days), and a date in the
                       ' previous fiscal year.
                       For Each c In {"1405//|تاریخ وارد شده غیرمجاز است",
                                      "1405/07/31|تاریخ وارد شده غیرمجاز است",
                                      "1404/12/20|تاریخ وارد شده خارج از سال مالی فعلی میباشد"}
                           f.txtDate.Text = c.Split("|"c)(0)
                           UI.Click(f, "btnSave")
                           Assert.Equal(c.Split("|"c)(1), UI.LastMessage)
                       Next
                       ' A valid date is put back so that the line checks below are reached and
                       ' not stopped by the date check again.
                       f.txtDate.Text = Date1

                       ' a line without account, description or amount; debits and credits that differ
                       TypeLine(f, 1, "", "خرید", "", "5000")
                       ' Row 1 now has no account; its credit stays 5000 and its debit empty, so
                       ' only the account check can fail.
                       UI.Click(f, "btnSave")
                       Assert.Equal("کد حساب را انتخاب نمایید", UI.LastMessage)
                       TypeLine(f, 1, "2101", "", "", "5000")
                       UI.Click(f, "btnSave")
                       Assert.Equal("شرح اضافی را وارد نمایید", UI.LastMessage)
                       ' Debits 5000 against credits 4000 make the totals unequal, so the balance
                       ' check refuses the voucher.
                       TypeLine(f, 1, "2101", "خرید", "", "4000")
                       UI.Click(f, "btnSave")
                       Assert.Equal("مجموع بدهی با مجموع بستانکاری برابر نیست" & vbCrLf & "سند قابل ثبت نمی باشد", UI.LastMessage)
                       ' A credit of 0 with an empty debit leaves the line with no amount, which
                       ' is reported in place of the imbalance.
                       TypeLine(f, 1, "2101", "خرید", "", "0")
                       UI.Click(f, "btnSave")
                       Assert.Equal("مبلغ بدهی یا بستانکاری را وارد نمایید", UI.LastMessage)

                       ' an account that is not defined: the server refuses the line, nothing is kept
                       TypeLine(f, 1, "2199", "خرید", "", "5000")
                       ' Account 2199 is not seeded, so it passes the form's checks and the server
                       ' rejects the line. Contains is used because the server's text is wrapped
                       ' in more message text.
                       UI.Click(f, "btnSave")
                       Assert.Contains("!کد حساب 2199 تعریف نشده است", UI.LastMessage)

                       ' no right to add; a closed year
                       TypeLine(f, 1, "2101", "خرید", "", "5000")
                       clsGeneralModule.sysAccess.U_ADD = False
                       ' The add right is restored in Finally, so a throwing click cannot leave it
                       ' off for the tests that follow.
                       Try
                           UI.Click(f, "btnSave")
                       Finally
                           clsGeneralModule.sysAccess.U_ADD = True
                       End Try
                       Assert.Equal(Resources_Messages.No_Access, UI.LastMessage)
                       ' Y_Flag marks the year as closed. It is reset in Finally like the right
                       ' above, and the expected message names the year 1405.
                       clsGeneralModule.sysLogin.Y_Flag = True
                       Try
                           UI.Click(f, "btnSave")
                       Finally
                           clsGeneralModule.sysLogin.Y_Flag = False
                       End Try
                       Assert.Equal("سال مالی    1405     بسته می باشد ", UI.LastMessage)
                       ' None of the refused saves, including the one the server rejected, may
                       ' have kept a header.
                       Assert.Equal(before, Count("Sanad"))
                       ' The form still holds unsaved lines, so it is closed by answering No to
                       ' the save question.
                       Discard(f)
                   End Sub)
        End Sub

        <Fact>
        Public Sub VoucherIsLoadedByNumberAndBrowsed()
            UI.Run(Sub()
                       Dim a = NewVoucher("1101|اول|700|", "2101|اول||700")
                       Dim b = NewVoucher("1101|دوم|800|", "2101|دوم||800")
                       Dim f = OpenNew()
                       ' A number typed into txtSanad and followed by Enter loads that stored
                       ' voucher into the new form.
                       f.txtSanad.Text = CStr(a)
                       Key(f, f.txtSanad, Keys.Enter)
                       Assert.Equal("سند شماره " & a, f.Text)
                       Assert.Equal(Date1, f.txtDate.Text)
                       Assert.Equal(2, Lines(f).Rows.Count)
                       Assert.Equal("1101", f.grdSanad(0, 1))
                       Assert.Equal("اول", f.grdSanad(0, 2))
                       ' Only the debit total 700 is checked; being under 1000 it shows no
                       ' separator.
                       Assert.Equal("700", f.lblBed.Text)
                       Assert.Equal("موقت", f.lblStatus.Text)
                       Assert.True(f.grdSanad.ReadOnly)

                       ' From a, PageUp moves to the voucher stored after it (b) and PageDown
                       ' returns to a; each move reloads the grid, as the description check shows.
                       Key(f, f, Keys.PageUp)
                       Assert.Equal(b, f.S_Sanad)
                       Assert.Equal("دوم", f.grdSanad(0, 2))
                       Key(f, f, Keys.PageDown)
                       Assert.Equal(a, f.S_Sanad)
                       ' Insert leaves the loaded voucher for a new one: S_Sanad becomes -1 and
                       ' the grid becomes editable again.
                       Key(f, f, Keys.Insert)
                       Assert.Equal(-1, f.S_Sanad)
                       Assert.Equal(Class_Library.XStr.NewSanad, f.Text)
                       Assert.False(f.grdSanad.ReadOnly)
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub SavedVoucherIsEditedUnderItsLock()
            UI.Run(Sub()
                       Dim no = NewVoucher("1101|اجاره|900|", "2101|اجاره||900")
                       Dim f = OpenVoucher(no)
                       ' Editing takes a lock by writing a TS_SANAD row for this voucher and the
                       ' logged-in user; the count below checks that row.
                       UI.Click(f, "btnEdit")
                       Assert.False(f.grdSanad.ReadOnly)
                       Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM TS_SANAD WHERE S_ID = @p0 AND S_User = @p1", no, clsGeneralModule.sysLogin.UserID)))
                       TypeLine(f, 0, "1101", "اجاره خرداد", "950", "")
                       TypeLine(f, 1, "2101", "اجاره خرداد", "", "950")
                       UI.Click(f, "btnSave")
                       ' Saving an existing voucher confirms with SanadNumberReg, not the
                       ' new-voucher message, but keeps the same number.
                       Assert.Equal(Resources_Messages.SanadNumberReg & no & Resources_Messages.SanadReg2, UI.LastMessage)
                       Assert.Equal("1101|اجاره خرداد|950|0;2101|اجاره خرداد|0|950", StoredLines(no))
                       ' The lock row is removed on save, whoever wrote it, so the voucher can be
                       ' edited again by anyone.
                       Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM TS_SANAD WHERE S_ID = @p0", no)))
                       Assert.True(f.grdSanad.ReadOnly)
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub EditIsRefusedWithoutRightLockedClosingOrVoid()
            UI.Run(Sub()
                       Dim no = NewVoucher("1101|قفل|100|", "2101|قفل||100")
                       Dim f = OpenVoucher(no)
                       ' Each refusal below must keep the grid read-only. The right is restored in
                       ' Finally so later steps and tests can edit.
                       clsGeneralModule.sysAccess.U_Edit = False
                       Try
                           UI.Click(f, "btnEdit")
                       Finally
                           clsGeneralModule.sysAccess.U_Edit = True
                       End Try
                       Assert.Equal(Resources_Messages.No_Access, UI.LastMessage)

                       ' User 99 stands for another user holding the lock; the row is removed
                       ' afterwards so the Kind checks that follow are not stopped by it.
                       Scalar("INSERT INTO TS_SANAD (S_ID, S_User) VALUES (@p0, 99)", no)
                       UI.Click(f, "btnEdit")
                       Assert.Equal(Resources_Messages.ErrorEditSanadByAnotherUser, UI.LastMessage)
                       Assert.True(f.grdSanad.ReadOnly)
                       Scalar("DELETE FROM TS_SANAD WHERE S_ID = @p0", no)

                       For Each c In {"Kind = 'B'|" & Resources_Messages.EditClosedSanadError,
                                      "Kind = 'a'|" & Resources_Messages.BatelSanad,
                                      "Kind = 'N', Attached = 1|" & Resources_Messages.SanadAttach}
                           ' Each UPDATE sets only its own columns, so Kind is overwritten case by
                           ' case while Attached stays set after the last case.
                           Scalar("UPDATE Sanad SET " & c.Split("|"c)(0) & " WHERE NSanad = @p0", no)
                           UI.Click(f, "btnEdit")
                           Assert.Equal(c.Split("|"c)(1), UI.LastMessage)
                           Assert.True(f.grdSanad.ReadOnly)
                       Next
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub VoucherIsDeletedAfterConfirmation()
            UI.Run(Sub()
                       Dim no = NewVoucher("1101|حذفی|300|", "2101|حذفی||300")
                       Dim f = OpenVoucher(no)

                       ' no right; the question answered no; another user editing it
                       clsGeneralModule.sysAccess.U_Del = False
                       ' Without the delete right the click is refused with NotAllow_DEL before
                       ' any question is asked; the right is restored in Finally.
                       Try
                           UI.Click(f, "btnDelete")
                       Finally
                           clsGeneralModule.sysAccess.U_Del = True
                       End Try
                       Assert.Equal(clsMessages.NotAllow_DEL, UI.LastMessage)
                       ' Answering Cancel to the delete question must leave the voucher stored;
                       ' the question names the voucher number.
                       UI.AnswerMessage(DialogResult.Cancel)
                       UI.Click(f, "btnDelete")
                       Assert.Equal(clsMessages.Question_DelSanad(no), UI.Messages(UI.Messages.Count - 1))
                       ' A lock by another user makes a confirmed delete fail with the server's
                       ' message, checked with Contains because of the surrounding text.
                       Scalar("INSERT INTO TS_SANAD (S_ID, S_User) VALUES (@p0, 99)", no)
                       UI.AnswerMessage(DialogResult.OK)
                       UI.Click(f, "btnDelete")
                       Assert.Contains("!این سند در حال ویرایش توسط کاربری دیگر می باشد", UI.LastMessage)
                       Scalar("DELETE FROM TS_SANAD WHERE S_ID = @p0", no)
                       ' After the cancelled and the refused attempts the header is still present,
                       ' so the successful delete below is what removes it.
                       Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Sanad WHERE NSanad = @p0", no)))

                       UI.AnswerMessage(DialogResult.OK)
                       UI.Click(f, "btnDelete")
                       Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Sanad WHERE NSanad = @p0", no)))
                       ' Deleting removes the lines as well as the header, so StoredLines returns
                       ' an empty string; the form then shows a new voucher.
                       Assert.Equal("", StoredLines(no))
                       Assert.Equal(Class_Library.XStr.NewSanad, f.Text)
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub LineShowsItsAccountBalance()
            UI.Run(Sub()
                       Dim no = NewVoucher("1103|واریز|12000|", "2101|واریز||12000")
                       ' Account 1103 gets debit 12000 from the first voucher and credit 2500 from
                       ' this one, a balance of 9500 on the debit side.
                       NewVoucher("1103|برداشت||2500", "2101|برداشت|2500|")
                       Dim f = OpenVoucher(no)
                       ' F6 shows the balance of the current line's account (row 0, account 1103)
                       ' as 12000 - 2500 = 9,500 with the suffix the form adds.
                       Key(f, f, Keys.F6)
                       Assert.Equal("9,500 (ب)", f.lblMandeAcc.Text)
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub LineTakesACurrencyAmount()
            UI.Run(Sub()
                       ' The currency type is seeded in the base database, not the year database,
                       ' with an exchange rate of 500.
                       Dim base As New SqlCommand("IF NOT EXISTS (SELECT 1 FROM ArzType WHERE ID = 1) INSERT INTO ArzType (ID, Name, Symbol, Equal) VALUES (1, N'دلار', N'$', 500)", clsGeneralModule.DBBase)
                       base.ExecuteNonQuery()
                       Dim f = TypeVoucher("1101|خرید ارز|50000|", "2101|خرید ارز||50000")
                       f.grdSanad.FocusCell(0, 3)
                       ' The dialog handler is registered before F7 opens the dialog. It picks the
                       ' first currency and 100 units, and 100 × 500 = 50000 matches the line's
                       ' debit.
                       UI.Answer(Function(d) TypeOf d Is dlgAccArzKol, Sub(d)
                                                                         Dim dlg = CType(d, dlgAccArzKol)
                                                                         dlg.cmbArzType.SelectedIndex = 0
                                                                         dlg.txtArz.Text = "100"
                                                                         UI.Click(dlg, "btnOK")
                                                                     End Sub)
                       Key(f, f, Keys.F7)
                       f.grdSanad.FocusCell(0, 1)
                       ' The exchange rate and currency type are kept in dtSanad columns that the
                       ' grid does not show; moving focus off the amount cell first lets the row
                       ' take the values.
                       Assert.Equal("500", Lines(f).Rows(0)("عدد برابری"))
                       Assert.Equal("1", Lines(f).Rows(0)("arzType"))
                       UI.Click(f, "btnSave")
                       Dim no = CInt(f.txtSanad.Text)
                       Assert.Equal("1101|خرید ارز|50000|0;2101|خرید ارز|0|50000", StoredLines(no))
                       ' The stored line keeps the currency amount (100) besides the base amount
                       ' 50000; the first line is stored with Radif 1.
                       Assert.Equal(100.0, CDbl(Scalar("SELECT ArzBed FROM SanadMovaghat WHERE S_Sanad = @p0 AND Radif = 1", no)))
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub ChequeIsAttachedToALineAndRemoved()
            UI.Run(Sub()
                       ' Account 1102 is the seeded account the cheque dialog accepts; row 1's
                       ' account 2101 is the case that takes no cheque.
                       Dim no = NewVoucher("1102|چک دریافتی|4000|", "2101|چک دریافتی||4000")
                       Dim f = OpenVoucher(no)
                       UI.Click(f, "btnEdit")
                       f.grdSanad.FocusCell(0, 1)
                       ' The dialog must open for the focused line's account. The handler checks
                       ' this, then fills in the cheque number, date and amount and confirms.
                       UI.Answer(Function(d) TypeOf d Is مالی.accCheck, Sub(d)
                                                                          Dim chk = CType(d, مالی.accCheck)
                                                                          Assert.Equal("1102", chk.cmbHsb.Text)
                                                                          chk.txtCheck.Text = "778899"
                                                                          chk.txtDateC.Text = "1405/04/01"
                                                                          chk.txtMab.Text = "4000"
                                                                          chk.btnOK.PerformClick()
                                                                      End Sub)
                       ' F11 opens the cheque dialog for the current line; the cheque number and
                       ' date end up in hidden dtSanad columns.
                       Key(f, f, Keys.F11)
                       Assert.Equal("778899", Lines(f).Rows(0)("ACC_CHK"))
                       Assert.Equal("1405/04/01", Lines(f).Rows(0)("ACC_DATECHK"))

                       ' OK is queued for the confirmation that btnDelChk asks before clearing the
                       ' cheque.
                       UI.AnswerMessage(DialogResult.OK)
                       UI.Click(f, "btnDelChk")
                       ' Row 0 is named "1" in the question, so the question uses line numbers
                       ' that start at one.
                       Assert.Equal(clsMessages.Question_DelRelCheck("1"), UI.Messages(UI.Messages.Count - 1))
                       Assert.Equal("", Lines(f).Rows(0)("ACC_CHK"))
                       Assert.Equal("", Lines(f).Rows(0)("ACC_DATECHK"))

                       ' an account that takes no cheque
                       f.grdSanad.FocusCell(1, 1)
                       Key(f, f, Keys.F11)
                       ' For an account that takes no cheque F11 attaches nothing. ToString lets
                       ' the check pass whether the column holds DBNull or an empty string.
                       Assert.Equal("", Lines(f).Rows(1)("ACC_CHK").ToString)
                       ' The voucher was opened for editing and changed, so it is closed without
                       ' saving.
                       Discard(f)
                   End Sub)
        End Sub

        <Fact>
        Public Sub VoucherIsCopiedAsANewOne()
            UI.Run(Sub()
                       Dim no = NewVoucher("1101|رونوشت|600|", "2101|رونوشت||600")
                       Dim f = OpenVoucher(no)
                       ' Copying turns the loaded voucher into a new, unsaved, editable one
                       ' (S_Sanad -1) that still holds the lines.
                       UI.Click(f, "btnCopy")
                       Assert.Equal(-1, f.S_Sanad)
                       Assert.False(f.grdSanad.ReadOnly)
                       ' A date in the year is set before saving so the copy passes the date
                       ' check.
                       f.txtDate.Text = Date1
                       UI.Click(f, "btnSave")
                       Dim copy = CInt(f.txtSanad.Text)
                       Assert.NotEqual(no, copy)
                       ' The copy gets its own number but exactly the same stored lines as the
                       ' original.
                       Assert.Equal(StoredLines(no), StoredLines(copy))
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub OpeningVoucherIsWrittenAndOpenedAgain()
            UI.Run(Sub()
                       Try
                           ProgramStart.OpenMenu(Enter.accFirstSanad)
                           Dim f = CType(ProgramStart.Main.ActiveMdiChild, accSanad)
                           ' With no opening voucher recorded, this menu entry opens an empty form
                           ' with S_Sanad -5 and no rows.
                           Assert.Equal(-5, f.S_Sanad)
                           Assert.Equal(Class_Library.XStr.EmptySanad, f.Text)
                           Assert.Equal(0, Lines(f).Rows.Count)
                           f.txtDate.Text = "1405/01/01"
                           ' The form starts with zero rows, so unlike TypeVoucher a row is added
                           ' before every line, including the first.
                           UI.Click(f, "btnRowNew")
                           TypeLine(f, 0, "1101", "مانده اول دوره", "20000", "")
                           UI.Click(f, "btnRowNew")
                           TypeLine(f, 1, "2101", "مانده اول دوره", "", "20000")
                           UI.Click(f, "btnSave")
                           Dim no = CInt(f.txtSanad.Text)
                           ' Saving records the new number both in memory (Y_FirstSanad) and, just
                           ' below, in TBL_DaftarInfo for year 1405, code 1; the voucher itself is
                           ' stored with Kind 'Y'.
                           Assert.Equal(no, clsGeneralModule.sysLogin.Y_FirstSanad)
                           Assert.Equal("Y", Scalar("SELECT Kind FROM Sanad WHERE NSanad = @p0", no))
                           Dim daftar As New SqlCommand("SELECT Y_FirstSanad FROM TBL_DaftarInfo WHERE SalMali = '1405' AND Code = '1'", clsGeneralModule.DBBase)
                           Assert.Equal(no, CInt(daftar.ExecuteScalar()))
                           f.Close()

                           ' Once an opening voucher is recorded, the same menu entry opens that
                           ' voucher for editing and titles the form with its number.
                           ProgramStart.OpenMenu(Enter.accFirstSanad)
                           Dim g = CType(ProgramStart.Main.ActiveMdiChild, accSanad)
                           Assert.Equal(no, g.S_Sanad)
                           Assert.Equal(Class_Library.XStr.EditSanadN & no, g.Text)
                           Assert.Equal("1101|مانده اول دوره|20000|0;2101|مانده اول دوره|0|20000", StoredLines(no))
                           g.Close()
                       Finally
                           ' Resetting both the in-memory value and the table to -1 lets a later
                           ' run open an empty opening voucher with -5 again.
                           clsGeneralModule.sysLogin.Y_FirstSanad = -1
                           Dim undo As New SqlCommand("UPDATE TBL_DaftarInfo SET Y_FirstSanad = -1", clsGeneralModule.DBBase)
                           undo.ExecuteNonQuery()
                       End Try
                   End Sub)
        End Sub

        <Fact>
        Public Sub ClosingVoucherListsTheTemporaryOnesAndClosesTheYear()
            UI.Run(Sub()
                       ' The test stores at least one voucher so the closing form's list is not
                       ' empty.
                       NewVoucher("1101|موقت|100|", "2101|موقت||100")
                       Try
                           ProgramStart.OpenMenu(Enter.accSanadKhtam)
                           Dim f = CType(ProgramStart.Main.ActiveMdiChild, accSanad)
                           Assert.Equal(-4, f.S_Sanad)
                           Assert.Equal(Class_Library.XStr.SanadNotMovaghat, f.Text)
                           ' The closing form first lists the vouchers of Status 0, one row each,
                           ' and the row count is compared with the same query.
                           Assert.Equal(CInt(Scalar("SELECT COUNT(*) FROM Sanad WHERE Status = 0")), Lines(f).Rows.Count)

                           ' the lines of the closing voucher in place of the list
                           While Lines(f).Rows.Count > 1
                               UI.Click(f, "btnRowDel")
                           End While
                           ' The loop stops at one row, and this further click removes the last
                           ' listed row. The first closing line is then typed into row 0 without
                           ' btnRowNew.
                           UI.Click(f, "btnRowDel")
                           f.txtDate.Text = "1405/12/29"
                           TypeLine(f, 0, "2101", "بستن حسابها", "100", "")
                           UI.Click(f, "btnRowNew")
                           TypeLine(f, 1, "1101", "بستن حسابها", "", "100")
                           ' OK is queued for the question the save raises, and the assertion
                           ' below checks that Question_SanadOpen was asked.
                           UI.AnswerMessage(DialogResult.OK)
                           UI.Click(f, "btnSave")
                           Assert.Contains(Resources_Messages.Question_SanadOpen, UI.Messages)
                           Dim no = CInt(f.txtSanad.Text)
                           Assert.Equal(no, clsGeneralModule.sysLogin.Y_LastSanad)
                           ' The closing voucher is stored with Kind 'B' and its number becomes
                           ' Y_LastSanad. The edit test shows that Kind 'B' vouchers refuse
                           ' editing.
                           Assert.Equal("B", Scalar("SELECT Kind FROM Sanad WHERE NSanad = @p0", no))
                           f.Close()

                           ' the year takes no more voucher
                           ProgramStart.OpenMenu(Enter.accSanadKhtam)
                           ' With a closing voucher recorded, the menu refuses to open another and
                           ' reports the one already issued.
                           Assert.Contains("سند صادر شده", UI.LastMessage)
                       Finally
                           ' Both the in-memory and the stored Y_LastSanad are reset so the year
                           ' is open again for the other tests.
                           clsGeneralModule.sysLogin.Y_LastSanad = -1
                           Dim undo As New SqlCommand("UPDATE TBL_DaftarInfo SET Y_LastSanad = -1", clsGeneralModule.DBBase)
                           undo.ExecuteNonQuery()
                       End Try
                   End Sub)
        End Sub

        <Fact>
        Public Sub VoucherIsPrintedThroughTheReportStandIn()
            UI.Run(Sub()
                       Dim no = NewVoucher("1101|چاپی|1500|", "2101|چاپی||1500")
                       Dim f = OpenVoucher(no)
                       ' A unique folder per run means exactly one report file is found there,
                       ' since Single throws if there are more or none.
                       Dim folder = Path.Combine(Path.GetTempPath(), "accSanadTests-" & Guid.NewGuid.ToString("N"))
                       Environment.SetEnvironmentVariable("STANDIN_OUTPUT_DIR", folder)
                       ' The preview window is answered by clicking its print button and closing
                       ' it, so the report is written without user input.
                       UI.Answer(Function(d) TypeOf d Is sysViewReport, Sub(d)
                                                                            UI.Click(d, "btnPrint")
                                                                            d.Close()
                                                                        End Sub)
                       ' btnPrint_Click is public and called directly. It opens the preview, and
                       ' printing writes the report text to the folder set above.
                       f.btnPrint_Click()
                       Dim text = File.ReadAllText(Directory.GetFiles(folder).Single)
                       Assert.Contains("report: rptAccSanad", text)
                       Assert.Contains("parameter NSanad: " & no, text)
                       Assert.Contains("parameter Date: " & Date1, text)
                       Assert.Contains("چاپی", text)
                       ' Printing marks the header as printed in the Printed column.
                       Assert.True(CBool(Scalar("SELECT Printed FROM Sanad WHERE NSanad = @p0", no)))

                       ' Without the list right, printing is refused with NotAllow_LIST. The right
                       ' is restored in Finally.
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
        Public Sub LeavingAnUnsavedVoucherAsksToSave()
            UI.Run(Sub()
                       Dim before = Count("Sanad")
                       Dim f = TypeVoucher("1101|بستن فرم|400|", "2101|بستن فرم||400")
                       ' Cancel to the save question on closing keeps the form open with its
                       ' lines, so it is still visible afterwards.
                       UI.AnswerMessage(DialogResult.Cancel)
                       f.Close()
                       Assert.Equal("ایا اطلاعات ذخیره شود", UI.Messages(UI.Messages.Count - 1))
                       Assert.True(f.Visible)
                       ' No closes and disposes the form without writing, so the header count
                       ' stays as it was.
                       UI.AnswerMessage(DialogResult.No)
                       f.Close()
                       Assert.True(f.IsDisposed)
                       Assert.Equal(before, Count("Sanad"))

                       Dim g = TypeVoucher("1101|بستن فرم|400|", "2101|بستن فرم||400")
                       ' Yes saves the typed voucher while closing, so exactly one header is
                       ' added.
                       UI.AnswerMessage(DialogResult.Yes)
                       g.Close()
                       Assert.True(g.IsDisposed)
                       Assert.Equal(before + 1, Count("Sanad"))
                   End Sub)
        End Sub
    End Class
End Namespace
