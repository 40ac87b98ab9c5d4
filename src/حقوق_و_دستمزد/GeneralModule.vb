Imports System.Data.SqlClient

Namespace الماس.حقوق_و_دستمزد
''' <summary>
''' The payroll module's counterpart of the program's clsGeneralModule. The active payroll period
''' comes from the payroll database (clsGeneralModule.DBEMP, 20-Payroll.sql): the latest period of
''' tblHghMon. Months count from 0 (0 = فروردین), as tblHghMon.MonthNo and the month part of
''' tblHghMon.Id do; clsOpenEmp.DelHghMonth names month MonthEmpActive + 1 and deletes the row
''' Id = 'YearEmpActive-MonthEmpActive'. sysChoseYear reads the period when it opens DBEMP; the
''' delete reads it again.
''' </summary>
Public Module GeneralModule
    Public YearEmpActive As Integer
    Public MonthEmpActive As Integer

    ' clsOpenEmp.SetFontEmp gives it the program's font.
    Public Property SetFont() As System.Drawing.Font

    ''' <summary>
    ''' The active payroll year: the latest year of tblHghMon (0 when it has no period).
    ''' </summary>
    Public Sub GetMonthYearActive()
        Dim cmd As New SqlCommand("SELECT ISNULL(MAX(YearNo), 0) FROM tblHghMon", Global.الماس.clsGeneralModule.DBEMP)
        YearEmpActive = cmd.ExecuteScalar()
    End Sub

    ''' <summary>
    ''' The active month in the active year: the latest month of that year in tblHghMon.
    ''' </summary>
    Public Sub GetMonthYearIn()
        Dim cmd As New SqlCommand("SELECT ISNULL(MAX(MonthNo), 0) FROM tblHghMon WHERE YearNo = @YearNo", Global.الماس.clsGeneralModule.DBEMP)
        cmd.Parameters.AddWithValue("@YearNo", YearEmpActive)
        MonthEmpActive = cmd.ExecuteScalar()
    End Sub
End Module
End Namespace
