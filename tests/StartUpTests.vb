Imports System.Data.SqlClient

Namespace الماس.Tests
    ''' <summary>Login, the fiscal-year dialog and the day's occasion read at start.</summary>
    Public Class StartUpTests
        ''' <summary>
        ''' The Login form is built and shown here, apart from Start. Both tries are answered within
        ''' its single modal session.
        ''' </summary>
        <Fact>
        Public Sub WrongPasswordIsRefusedAndTheRightOneGivesTheUsersRights()
            UI.Run(Sub()
                       ProgramStart.Start()
                       UI.Messages.Clear()
                       Dim login As New Forms_Library.Login("Pm", "", "", "bank.hum")
                       UI.Answer(Function(f) f Is login,
                                 Sub(f)
                                     f.Controls("txtUserName").Text = "user"
                                     f.Controls("txtPassword").Text = "wrong"
                                     UI.Click(f, "btnOK")
                                     ' The assert sits inside the answer because the error box was
                                     ' shown and cancelled during the first click. LastMessage
                                     ' already holds its text.
                                     Assert.Equal("نام کاربر یا رمز عبور اشتباه است.", UI.LastMessage())
                                     f.Controls("txtPassword").Text = "user"
                                     UI.Click(f, "btnOK")
                                 End Sub)
                       ' ShowDialog returns OK only after the second click accepted the login.
                       Assert.Equal(DialogResult.OK, login.ShowDialog())
                       ' The "user" login: not an administrator, kind 0, may add but not delete,
                       ' with a non-empty U_HGD list.
                       Assert.False(login.IsAdministrator)
                       Assert.Equal(0, login.U_Kind)
                       Assert.True(login.U_ADD)
                       Assert.False(login.U_Del)
                       Assert.NotEmpty(login.U_HGD)
                       Assert.Equal(ConnectionState.Open, login.DBConnection.State)
                       Assert.EndsWith("Initial Catalog=", login.connString)
                   End Sub)
        End Sub

        <Fact>
        Public Sub YearDialogOpensTheChosenYearAndSetsTheLogin()
            UI.Run(Sub()
                       ProgramStart.Start()
                       Dim dlg As New سیستمی.sysChoseYear
                       UI.Answer(Function(f) f Is dlg, Sub(f) UI.Click(f, "btnOK"))
                       Assert.Equal(DialogResult.OK, dlg.ShowDialog())
                       ' The connection the dialog opened becomes the program's year connection.
                       clsGeneralModule.DBYear = dlg.DBYear
                       Assert.Equal("YearDB14051", dlg.DBYear.Database)
                       Assert.Equal(ConnectionState.Open, dlg.DBYear.State)
                       ' Besides opening the database, the dialog writes the year and its first
                       ' day into sysLogin.
                       Assert.Equal("1405", clsGeneralModule.sysLogin.YearMali)
                       Assert.Equal("1405/01/01", clsGeneralModule.sysLogin.DateF)
                   End Sub)
        End Sub

        <Fact>
        Public Sub CalendarGivesTheStoredOccasionOfADay()
            UI.Run(Sub()
                       ProgramStart.Start()
                       ' The Gregorian day is matched as the program reads it, from the date's text.
                       Dim cmd As New SqlCommand("INSERT INTO LET0003 (ID_SMM, SHS0001) VALUES (7, '1405/01/01'); INSERT INTO LET0005 (ID_SMM, SHS0005, GRG0005) VALUES (7, N'01/01 نوروز', @Mi)", clsGeneralModule.DBBase)
                       ' ToString follows the current culture, so the key stored here is whatever
                       ' five characters from index 5 that culture gives. GetMsg must cut the same
                       ' characters for the first assert to hold.
                       cmd.Parameters.AddWithValue("@Mi", New Date(2026, 3, 21).ToString.Substring(5, 5))
                       cmd.ExecuteNonQuery()
                       Assert.StartsWith("01/01 نورو", clsCalendar.GetMsg(New Date(2026, 3, 21)))
                       ' A day with no stored occasion gives an empty string, not Nothing.
                       Assert.Equal("", clsCalendar.GetMsg(New Date(2026, 3, 25)))
                   End Sub)
        End Sub
    End Class
End Namespace
