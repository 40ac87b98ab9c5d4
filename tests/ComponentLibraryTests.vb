Imports System.Data.SqlClient
Imports System.Reflection

Namespace الماس.Tests
    ''' <summary>
    ''' The program's own controls (Component_Library) on the screens that use them: a grid's text
    ''' column, a money box and a popup combo.
    ''' </summary>
    Public Class ComponentLibraryTests
        Inherits LibraryTestBase
        ''' <summary>
        ''' The constructor runs ProgramStart.Start on the UI thread, so each test starts with a
        ''' running program and open connections.
        ''' </summary>
        Public Sub New()
            UI.Run(Sub() ProgramStart.Start())
        End Sub

        <Fact>
        Public Sub GridTextColumnRaisesBtnClickAndTxtLeaveWithTheEditedValue()
            UI.Run(Sub()
                       ' Description 901 is inserted only when it is missing, so the picker always
                       ' has a row to find and reruns add nothing.
                       Execute(clsGeneralModule.DBYear, "IF NOT EXISTS (SELECT 1 FROM Sharh WHERE Code = @p0) INSERT INTO Sharh (Code, Title) VALUES (@p0, @p1)", "901", "بابت خرید لوازم اداری")
                       ProgramStart.OpenMenu(Enter.accSanad)
                       Dim f = CType(ProgramStart.Main.ActiveMdiChild, accSanad)
                       Dim row = CType(Member(f, "dtSanad"), DataTable).Rows(0)
                       ' The column index is taken from the table style rather than written in.
                       ' The description cell is found wherever it sits, and column - 1 below is
                       ' the cell just before it.
                       Dim column = f.colShrh.DataGridTableStyle.GridColumnStyles.IndexOf(f.colShrh)
                       ' btnClick: the cell's button drops the standard descriptions; the pick is the cell's text.
                       f.grdSanad.FocusCell(0, column)
                       ' Only the focused cell shows its button, so the single visible button
                       ' belongs to the description cell. Single throws if no button, or more than
                       ' one, is visible.
                       f.grdSanad.Controls.OfType(Of Button).Single(Function(b) b.Visible).PerformClick()
                       Dim picker = CType(Member(f, "PopupShrh"), dlgAccMenuCode)
                       picker.txtSearch.Text = "901"
                       ' Enter after the search "901" puts that description's title into the
                       ' cell's text; this is the btnClick path.
                       Press(picker.txtSearch, Keys.Enter)
                       Assert.Equal("بابت خرید لوازم اداری", f.colShrh.txt)
                       ' txtLeave: the text as edited after the pick is what the row keeps.
                       f.colShrh.txt &= " شعبه دو"
                       ' Moving the focus to the previous column makes the cell lose focus. Its
                       ' edited text, including the added words, is then written to both NameAcc
                       ' and X_Sharh.
                       f.grdSanad.FocusCell(0, column - 1)
                       Assert.Equal("بابت خرید لوازم اداری شعبه دو", row("NameAcc"))
                       Assert.Equal("بابت خرید لوازم اداری شعبه دو", row("X_Sharh"))
                       f.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub GridShowsOnlyTheColumnsOfItsTableStyleAtTheirDesignerWidths()
            UI.Run(Sub()
                       ' a stored voucher of one line
                       Execute(clsGeneralModule.DBYear, "IF NOT EXISTS (SELECT 1 FROM Account WHERE Acc = @p0) INSERT INTO Account (Acc, Sanadname, ACC_VSTAT) VALUES (@p0, @p1, 0)", "1101", "صندوق")
                       ' Account 1101 is inserted only when it is missing, so a one-line voucher
                       ' can be stored against it. The value NewVoucher returns is used as S_Sanad
                       ' below to open that voucher.
                       Dim no = accSanadTests.NewVoucher("1101|اول|700|0")

                       ' a new voucher from the menu and the stored one as misPrsnKalaPriod opens it (its lines filled)
                       ProgramStart.OpenMenu(Enter.accSanad)
                       Dim fresh = CType(ProgramStart.Main.ActiveMdiChild, accSanad)
                       ' S_Sanad is set before Show. The first line's description being اول shows
                       ' that the stored lines were loaded into the grid.
                       Dim stored As New accSanad With {.MdiParent = ProgramStart.Main, .S_Sanad = no}
                       stored.Show()
                       Assert.Equal("اول", stored.grdSanad(0, 2))
                       ' These are the designer widths of the five columns, in order. The grid
                       ' scales them together, so the test compares proportions rather than sizes.
                       Dim widths() As Integer = {40, 110, 150, 179, 179}
                       For Each f In {fresh, stored}
                           Dim shown = f.grdSanad.TableStyles(0).GridColumnStyles.Cast(Of DataGridColumnStyle).ToArray()
                           ' Both screens must show exactly these five column styles, in this
                           ' order, and the grid must count the same number of visible columns.
                           Assert.Equal(New DataGridColumnStyle() {f.colRecordNumber, f.colCode, f.colShrh, f.colBed, f.colBes}, shown)
                           Assert.Equal(shown.Length, f.grdSanad.VisibleColumnCount)
                           ' fitted to the grid's width in the designer's proportions
                           Dim ratio = shown.Sum(Function(c) c.Width) / widths.Sum()
                           For i As Integer = 0 To widths.Length - 1
                               ' The margin of 2 either side allows for each fitted width being
                               ' rounded to whole pixels.
                               Assert.InRange(shown(i).Width, CInt(widths(i) * ratio) - 2, CInt(widths(i) * ratio) + 2)
                           Next
                       Next
                       stored.Close()
                       ' Only the fresh voucher gets a No answer, given just before it closes,
                       ' because a new document asks whether to save it.
                       UI.AnswerMessage(DialogResult.No)
                       fresh.Close()
                   End Sub)
        End Sub

        <Fact>
        Public Sub MoneyBoxShowsTheAmountWithSeparatorsAndDecimalsAndIsReadBackAsANumber()
            UI.Run(Sub()
                       Dim before = clsGeneralModule.KindVahed.K_Float
                       Try
                           ' The decimals are set before the screen opens, so its money boxes
                           ' format with two places.
                           ConfigureMoneyDecimals(2)
                           ProgramStart.OpenMenu(Enter.BankKhadamat)
                           Dim f = CType(ProgramStart.Main.ActiveMdiChild, cbnKhadamat)
                           ' Text is set to an unformatted number. The box shows it as
                           ' 1,234,567.89, and ValueOfMoney reads back 1234567.89.
                           f.txtOjrat.Text = "1234567.891"
                           f.txtGhatat.Text = "1000"
                           Assert.Equal("1,234,567.89", f.txtOjrat.Text)
                           Assert.Equal(1234567.89, f.txtOjrat.ValueOfMoney)
                           ' The screen adds the two amounts as it reads them back.
                           Assert.Equal("1,235,567.89", f.txtSum.Text)
                           UI.AnswerMessage(DialogResult.No)
                           f.Close()
                       Finally
                           ' The original decimals are restored even when an assert fails.
                           ConfigureMoneyDecimals(before)
                       End Try
                   End Sub)
        End Sub

        <Fact>
        Public Sub PopupComboHandsBackTheAccountChosenInItsList()
            UI.Run(Sub()
                       ' Both accounts are inserted only when missing, so the list holds the
                       ' chosen account next to another one.
                       For Each a In {"30000001|درآمد خدمات", "3000000102|درآمد تعمیرات"}
                           Dim p = a.Split("|"c)
                           Execute(clsGeneralModule.DBYear, "IF NOT EXISTS (SELECT 1 FROM Account WHERE Acc = @p0) INSERT INTO Account (Acc, Sanadname) VALUES (@p0, @p1)", p(0), p(1))
                       Next
                       ProgramStart.OpenMenu(Enter.BankKhadamat)
                       Dim f = CType(ProgramStart.Main.ActiveMdiChild, cbnKhadamat)
                       ' F4 in the box drops the list; a double-click on a row chooses it.
                       Press(f.txtAcc.Controls.OfType(Of Component_Library.MaskTextBox).Single, Keys.F4)
                       Dim list = CType(Member(f, "PopupAcc"), dlgAccMenuAcc).grdCode
                       ' The row is found by the code in its first cell rather than by its
                       ' position, so the list's order does not matter.
                       Dim chosen = list.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = "3000000102")
                       list.CurrentCell = chosen.Cells(1)
                       ' OnCellDoubleClick is invoked by reflection with column 1 and the row's
                       ' index, which raises the double-click event without a mouse. The combo
                       ' then takes that row's code and title.
                       GetType(DataGridView).GetMethod("OnCellDoubleClick", Flags).Invoke(list, New Object() {New DataGridViewCellEventArgs(1, chosen.Index)})
                       Assert.Equal("3000000102", f.txtAcc.Text)
                       Assert.Equal("درآمد تعمیرات", f.txtAccName.Text)
                       UI.AnswerMessage(DialogResult.No)
                       f.Close()
                   End Sub)
        End Sub
    End Class
End Namespace
