Imports System.Data.SqlClient
Imports System.Reflection

Namespace الماس.Tests
    ''' <summary>
    ''' The received cheques list (accChecksShow, menu "ابطال چك"), its details dialog (مالی.accCheck)
    ''' and the cheque picker (dlgAccMenuCheck), after log-in (administrator). Each test uses its own
    ''' cheque numbers.
    ''' </summary>
    Public Class accChecksTests
        ''' <summary>
        ''' IF NOT EXISTS lets this run before every test without duplicating customer 801, whom
        ''' every cheque below names.
        ''' </summary>
        Public Sub New()
            UI.Run(Sub()
                       ProgramStart.Start()
                       ' Scalar here is ProgramStart.Scalar, reached unqualified through the
                       ' module, so it runs on the year database.
                       Scalar("IF NOT EXISTS (SELECT 1 FROM moshtaryan WHERE No = N'801') INSERT INTO moshtaryan (No, Title, Code) VALUES (N'801', N'پرداخت کننده چک', N'20080001')")
                   End Sub)
        End Sub

        ''' <summary>A received cheque, as the details dialog stores it.</summary>
        Private Shared Sub AddCheque(ByVal no As String, ByVal chequeDate As String, ByVal amount As Double, ByVal title As String)
            ' Each cheque gets customer 801, bank ملت and kind 1. Only the number, date, amount
            ' and title vary.
            Scalar("INSERT INTO Mab_Account (Acc_Code, Acc_Date, Mab_Code, cus_code, Acc_Name, Bnk_Shobe, Acc_kind) VALUES (@p0, @p1, @p2, N'801', @p3, N'ملت', 1)",
                   no, chequeDate, amount, title)
        End Sub

        Private Shared Function Field(ByVal o As Object, ByVal name As String) As Object
            ' Reads a non-public instance field by reflection. An unknown name gives Nothing from
            ' GetField, and GetValue on it then throws.
            Return o.GetType.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
        End Function

        ''' <summary>A field of the details dialog (its fields are Friend and unnamed).</summary>
        Private Shared Function Box(ByVal d As Form, ByVal name As String) As Control
            ' Looks the control up as a non-public instance property of accCheck, so name must
            ' match that property exactly.
            Return CType(GetType(مالی.accCheck).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d), Control)
        End Function

        Private Shared Function Open() As accChecksShow
            ' The list opens as the active MDI child. The CType fails if some other child is
            ' active.
            ProgramStart.OpenMenu("ac:CollateChecks")
            Return CType(ProgramStart.Main.ActiveMdiChild, accChecksShow)
        End Function

        Private Shared Function Grid(ByVal f As Form) As Component_Library.DataGridControl
            ' Ctl searches nested controls and takes the first one with that name.
            Return CType(Ctl(f, "grdHdr"), Component_Library.DataGridControl)
        End Function

        ''' <summary>Makes the row of cheque no the list's current row.</summary>
        Private Shared Sub SelectCheque(ByVal f As accChecksShow, ByVal no As String)
            ' Walks the DataView in its current sort and filter order and sets the grid's row to
            ' the view index. This relies on the grid showing rows in view order.
            Dim dv = CType(Field(f, "dv"), DataView)
            For i As Integer = 0 To dv.Count - 1
                If CStr(dv(i)("nSanadNo")) = no Then Grid(f).CurrentRowIndex = i : Return
            Next
            ' Throws when the cheque is not in the view, for example when the status filter hides
            ' it.
            Throw New ArgumentException("no cheque " & no & " in the list")
        End Sub

        Private Shared Function Listed(ByVal f As accChecksShow) As List(Of String)
            Dim dv = CType(Field(f, "dv"), DataView)
            ' The cheque numbers as the view currently lists them, after its filter.
            Return Enumerable.Range(0, dv.Count).Select(Function(i) CStr(dv(i)("nSanadNo"))).ToList()
        End Function

        <Fact>
        Public Sub ListSearchAndFilter()
            UI.Run(Sub()
                       AddCheque("611", "1405/03/01", 250000, "علامت الف")
                       AddCheque("612", "1404/11/20", 90000, "علامت ب")
                       AddCheque("613", "1405/03/01", 30000, "علامت پ")
                       Dim f = Open()
                       ' With the default status both the 1405 and the 1404 cheques are listed.
                       Assert.Contains("611", Listed(f))
                       Assert.Contains("612", Listed(f))
                       Dim dv = CType(Field(f, "dv"), DataView)
                       ' Table.Select searches the whole table, whatever the view's filter.
                       Dim row = dv.Table.Select("nSanadNo = '611'")(0)
                       ' The joined values show the mapping. Acc_Date gives cSanadDate, Mab_Code
                       ' gives nMabCheck and Bnk_Shobe gives cBank. Customer 801's title gives
                       ' cAccName, Acc_Name gives cAccNameE, and kind 1 is shown as the
                       ' received-cheque text.
                       Assert.Equal("1405/03/01|250000|ملت|چک دریافتی|پرداخت کننده چک|علامت الف",
                                    String.Join("|", row("cSanadDate"), row("nMabCheck"), row("cBank"), row("cSanadKindDesc"), row("cAccName"), row("cAccNameE")))

                       ' search by number, then by title
                       Dim value = Ctl(f, "txtValue")
                       ' Typing alone moves the current row. The default field searches by cheque
                       ' number.
                       value.Text = "612"
                       Assert.Equal("612", CStr(Grid(f).CurrentItem(0)))
                       ' Index 2 searches by title, as the value typed next shows.
                       CType(Ctl(f, "cmbField"), ComboBox).SelectedIndex = 2
                       value.Text = "علامت الف"
                       Assert.Equal("611", CStr(Grid(f).CurrentItem(0)))

                       ' by date, then F3 goes on to the other cheque of that date
                       CType(Ctl(f, "cmbField"), ComboBox).SelectedIndex = 1
                       value.Text = "1405/03/01"
                       ' Cheques 611 and 613 share this date, so the first match may be either.
                       Dim first = CStr(Grid(f).CurrentItem(0))
                       Assert.Contains(first, {"611", "613"})
                       ' btnSearch moves to the next match: the row has the same date but a
                       ' different number.
                       UI.Click(f, "btnSearch")
                       Assert.Equal("1405/03/01", CStr(Grid(f).CurrentItem(1)))
                       Assert.NotEqual(first, CStr(Grid(f).CurrentItem(0)))

                       ' the status filter: within the fiscal year, outside it, all
                       Dim status = CType(Ctl(f, "cmdStatus"), ComboBox)
                       ' Index 1 keeps cheques of year 1405, the login's year, and drops the 1404
                       ' one. Index 2 keeps only that one, and index 0 lists all.
                       status.SelectedIndex = 1
                       Assert.Contains("611", Listed(f))
                       Assert.DoesNotContain("612", Listed(f))
                       status.SelectedIndex = 2
                       Assert.Contains("612", Listed(f))
                       Assert.DoesNotContain("611", Listed(f))
                       status.SelectedIndex = 0
                       Assert.Contains("611", Listed(f))
                       ' Closed so that a later Open gets a fresh list.
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub AddAndEditACheque()
            UI.Run(Sub()
                       Dim f = Open()
                       UI.Answer(Function(d) TypeOf d Is مالی.accCheck,
                                 Sub(d)
                                     Dim c = CType(d, مالی.accCheck)
                                     Box(c, "txtCheck").Text = "1201"
                                     Box(c, "txtDateC").Text = "1405/04/15"
                                     Box(c, "txtMab").Text = "480000"
                                     Box(c, "cmbHsb").Text = "801"
                                     Box(c, "txtTitleH").Text = "علامت ج"
                                     Box(c, "txtBankName").Text = "صادرات"
                                     Box(c, "txtNoJary").Text = "0101"
                                     Box(c, "txtNameS").Text = "A-77"
                                     ' List index 1 is stored as Acc_kind 1, as the query below
                                     ' shows.
                                     CType(Box(c, "cmbKindC"), ComboBox).SelectedIndex = 1
                                     CType(Box(c, "btnOK"), Button).PerformClick()
                                 End Sub)
                       UI.Click(f, "btnAdd")
                       ' The CASTs make + join the numbers as text instead of adding them.
                       ' txtNoJary keeps its leading zero in NoJary, and txtNameS is stored as
                       ' Serial.
                       Assert.Equal("1405/04/15|480000|801|علامت ج|صادرات|0101|A-77|1",
                                    Scalar("SELECT Acc_Date + '|' + CAST(Mab_Code AS nvarchar(20)) + '|' + cus_code + '|' + Acc_Name + '|' + Bnk_Shobe + '|' + NoJary + '|' + Serial + '|' + CAST(Acc_kind AS nvarchar(5)) FROM Mab_Account WHERE Acc_Code = N'1201'"))
                       ' The list shows the new cheque without reopening.
                       Assert.Contains("1201", Listed(f))

                       ' the details of the current cheque, its amount changed
                       SelectCheque(f, "1201")
                       ' seen is filled inside the answer because the dialog is closed once
                       ' btnEdit returns.
                       Dim seen As String = Nothing
                       UI.Answer(Function(d) TypeOf d Is مالی.accCheck,
                                 Sub(d)
                                     Dim c = CType(d, مالی.accCheck)
                                     seen = Box(c, "txtCheck").Text & "|" & Box(c, "txtDateC").Text & "|" & Box(c, "txtTitleH").Text & "|" & CType(Box(c, "cmbKindC"), ComboBox).SelectedIndex
                                     Box(c, "txtMab").Text = "500000"
                                     CType(Box(c, "btnOK"), Button).PerformClick()
                                 End Sub)
                       UI.Click(f, "btnEdit")
                       ' The edit dialog loads the stored number, date, title and kind index 1.
                       Assert.Equal("1201|1405/04/15|علامت ج|1", seen)
                       ' The changed amount, 500000, reaches Mab_Account.
                       Assert.Equal(500000.0, CDbl(Scalar("SELECT Mab_Code FROM Mab_Account WHERE Acc_Code = N'1201'")))

                       ' a number already used and a missing amount keep the dialog open
                       Dim messages As String = Nothing
                       UI.Answer(Function(d) TypeOf d Is مالی.accCheck,
                                 Sub(d)
                                     Dim c = CType(d, مالی.accCheck)
                                     Box(c, "txtCheck").Text = "1201"
                                     ' The first OK has number 1201 and no amount, so it gives
                                     ' ENTER_MAB_CHECK. After the amount is set, the second OK
                                     ' finds 1201 taken and gives EXIST_Check. Both boxes are
                                     ' cancelled automatically.
                                     CType(Box(c, "btnOK"), Button).PerformClick()
                                     Box(c, "txtMab").Text = "1000"
                                     CType(Box(c, "btnOK"), Button).PerformClick()
                                     ' Messages is read inside the answer. It was cleared just
                                     ' before btnAdd, so it holds only these two texts.
                                     messages = String.Join("|", UI.Messages)
                                     ' Cancel closes the dialog with nothing saved.
                                     c.DialogResult = DialogResult.Cancel
                                 End Sub)
                       UI.Messages.Clear()
                       UI.Click(f, "btnAdd")
                       Assert.Equal(clsMessages.ENTER_MAB_CHECK & "|" & clsMessages.EXIST_Check, messages)

                       ' no right to add or edit
                       clsGeneralModule.sysAccess.U_ADD = False
                       clsGeneralModule.sysAccess.U_Edit = False
                       ' Finally restores both rights even when an assert fails, so later tests
                       ' can still add and edit.
                       Try
                           UI.Click(f, "btnAdd")
                           Assert.Equal("شما اجازه اضافه کردن رکورد جدید را ندارید", UI.LastMessage)
                           UI.Click(f, "btnEdit")
                           Assert.Equal("شما اجازه ویرایش این رکورد را ندارید", UI.LastMessage)
                       Finally
                           clsGeneralModule.sysAccess.U_ADD = True
                           clsGeneralModule.sysAccess.U_Edit = True
                       End Try
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub DeleteACheque()
            UI.Run(Sub()
                       AddCheque("1301", "1405/05/01", 70000, "علامت د")
                       AddCheque("1302", "1405/05/02", 80000, "علامت ه")
                       ' A Mab_Account_Use row marks cheque 1302 as used by a Pardakht document.
                       Scalar("INSERT INTO Mab_Account_Use (Acc_Code, DocKind, DocNo) VALUES (N'1302', N'Pardakht', 5)")
                       Dim f = Open()

                       ' refused at the question, then confirmed
                       SelectCheque(f, "1301")
                       UI.Messages.Clear()
                       ' No answer is queued, so the delete question is closed with its cancel
                       ' button and the cheque is kept.
                       UI.Click(f, "btnDelete")
                       Assert.Equal(clsMessages.Question_DelSanad("1301"), UI.LastMessage)
                       Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Mab_Account WHERE Acc_Code = N'1301'")))
                       ' This time the question is answered OK, which confirms the delete.
                       UI.AnswerMessage(DialogResult.OK)
                       UI.Click(f, "btnDelete")
                       Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Mab_Account WHERE Acc_Code = N'1301'")))
                       ' The list drops the deleted cheque without reopening.
                       Assert.DoesNotContain("1301", Listed(f))

                       ' a cheque in use
                       SelectCheque(f, "1302")
                       ' The OK confirms the question. The in-use message after it is cancelled
                       ' automatically, and the row stays.
                       UI.AnswerMessage(DialogResult.OK)
                       UI.Click(f, "btnDelete")
                       Assert.Equal("این رکورد در سیستم مورد استفاده قرار گرفته است", UI.LastMessage)
                       Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Mab_Account WHERE Acc_Code = N'1302'")))

                       ' no right to delete
                       clsGeneralModule.sysAccess.U_Del = False
                       ' The right is restored in Finally. The refusal is checked afterward
                       ' through LastMessage.
                       Try
                           UI.Click(f, "btnDelete")
                       Finally
                           clsGeneralModule.sysAccess.U_Del = True
                       End Try
                       Assert.Equal("شما اجازه حذف سند را ندارید", UI.LastMessage)
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub PickACheque()
            UI.Run(Sub()
                       AddCheque("1401", "1405/06/01", 110000, "علامت و")
                       AddCheque("1402", "1405/06/02", 120000, "علامت ز")
                       ' dropped under a box of a screen, as cbnDP and cbnEnteghal drop it under a cell
                       Dim host = Open()
                       Dim box = Ctl(host, "txtValue")
                       ' The picker gets a title and the box it drops under. Its grid lists the
                       ' received cheques.
                       Dim picker As New dlgAccMenuCheck("لیست اسناد دریافتی شماره چک  801 ", box)
                       Dim closed As Boolean
                       ' closed records that choosing a row closes the picker.
                       AddHandler picker.Closed, Sub() closed = True
                       Dim grid = CType(Ctl(picker, "grdCode"), Component_Library.DataGridControl)
                       Dim view = CType(grid.DataSource, DataView)
                       Dim found = Enumerable.Range(0, view.Count).Select(Function(i) CStr(view(i)("Acc_Code"))).ToList()
                       Assert.Contains("1401", found)
                       Assert.Contains("1402", found)

                       ' searched by title and chosen
                       CType(Ctl(picker, "cmbField"), ComboBox).SelectedIndex = 2
                       Ctl(picker, "txtValue").Text = "علامت ز"
                       Assert.Equal("1402", CStr(grid.CurrentItem(0)))
                       ' The private double-click handler is invoked by reflection with no sender
                       ' or arguments, as a double click on the grid would run it.
                       GetType(dlgAccMenuCheck).GetMethod("grdCode_DoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(picker, New Object() {Nothing, Nothing})
                       ' DoEvents runs pending window messages, so the closing the handler started
                       ' has happened before closed is read.
                       Application.DoEvents()
                       Assert.True(closed)
                       ' The returned values are cheque 1402's: number, date, amount 120000, bank
                       ' ملت and kind 1, all as AddCheque stored them.
                       Assert.Equal("1402|1405/06/02|120000|ملت|1", String.Join("|", picker.returnCode, picker.returnDate, picker.returnMab, picker.returnBankShobe, picker.returnKind))
                       ' The test created the picker, so it disposes of it before closing the host
                       ' list.
                       picker.Dispose()
                       host.Close()
                   End Sub)
        End Sub
    End Class
End Namespace
