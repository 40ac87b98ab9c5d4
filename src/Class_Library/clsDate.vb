Imports System
Imports System.Globalization

Namespace Class_Library
''' <summary>
''' Shamsi (Persian) dates as the program stores them, text 'yyyy/mm/dd', and their Gregorian
''' (Miladi) and Hijri (Ghamari) counterparts. A module, so that files importing Class_Library or
''' Class_Library.clsDate call these by their bare names.
''' </summary>
Public Module clsDate

    Private ReadOnly Shamsi As New PersianCalendar
    Private ReadOnly Ghamari As New HijriCalendar

    Private ReadOnly MonthNames() As String = {"فروردین", "اردیبهشت", "خرداد", "تیر", "مرداد", "شهریور", _
                                               "مهر", "آبان", "آذر", "دی", "بهمن", "اسفند"}

    ''' <summary>
    ''' The Gregorian day y/m/d as Shamsi text, e.g. 2024, 3, 20 gives "1403/01/01".
    ''' </summary>
    Public Function MiToSh(ByVal year As Integer, ByVal month As Integer, ByVal day As Integer) As String
        Dim miladi As New Date(year, month, day)
        Return DateText(Shamsi.GetYear(miladi), Shamsi.GetMonth(miladi), Shamsi.GetDayOfMonth(miladi))
    End Function

    ''' <summary>
    ''' Shamsi text 'yyyy/mm/dd' as the Gregorian date, e.g. "1403/01/01" gives 2024-03-20.
    ''' Anything after the date (a time) is ignored.
    ''' </summary>
    Public Function ShToMi(ByVal shamsiDate As String) As Date
        Dim parts() As String = shamsiDate.Trim.Split(" "c)(0).Split("/"c)
        Return Shamsi.ToDateTime(CInt(parts(0)), CInt(parts(1)), CInt(parts(2)), 0, 0, 0, 0)
    End Function

    ''' <summary>
    ''' Shamsi text 'yyyy/mm/dd' written out with its weekday and month name, e.g. "1403/01/01"
    ''' gives "چهارشنبه 1 فروردین 1403".
    ''' </summary>
    Public Function ShamsiFullDate(ByVal shamsiDate As String) As String
        Dim miladi As Date = ShToMi(shamsiDate)
        Return WeekDayName(miladi.DayOfWeek) & " " & Shamsi.GetDayOfMonth(miladi) & " " & _
               GetMonthName(Shamsi.GetMonth(miladi)) & " " & Shamsi.GetYear(miladi)
    End Function

    ''' <summary>
    ''' The Persian name of the Shamsi month 1..12; other numbers give "".
    ''' </summary>
    Public Function GetMonthName(ByVal month As Integer) As String
        If month < 1 OrElse month > 12 Then Return ""
        Return MonthNames(month - 1)
    End Function

    ''' <summary>
    ''' The Gregorian date as Hijri text 'yyyy/mm/dd'. The second argument is the caller's
    ''' calendar-year id (LET0003.ID_SMM); it does not change the conversion.
    ''' </summary>
    Public Function MIToGH(ByVal miladi As Date, ByVal idSmm As Integer) As String
        Return DateText(Ghamari.GetYear(miladi), Ghamari.GetMonth(miladi), Ghamari.GetDayOfMonth(miladi))
    End Function

    Private Function DateText(ByVal year As Integer, ByVal month As Integer, ByVal day As Integer) As String
        Return year.ToString("0000") & "/" & month.ToString("00") & "/" & day.ToString("00")
    End Function

    Private Function WeekDayName(ByVal day As DayOfWeek) As String
        Select Case day
            Case DayOfWeek.Saturday : Return "شنبه"
            Case DayOfWeek.Sunday : Return "یکشنبه"
            Case DayOfWeek.Monday : Return "دوشنبه"
            Case DayOfWeek.Tuesday : Return "سه شنبه"
            Case DayOfWeek.Wednesday : Return "چهارشنبه"
            Case DayOfWeek.Thursday : Return "پنجشنبه"
            Case Else : Return "جمعه"
        End Select
    End Function

End Module
End Namespace
