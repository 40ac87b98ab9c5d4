Namespace Forms_Library
''' <summary>
''' A Shamsi (Persian) month calendar, weeks from Saturday on the right to Friday on the left,
''' with today marked. The two buttons step one month back or forward.
''' </summary>
Public Class Calendar
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblMonth As New Label
    Friend WithEvents lblToday As New Label
    Friend WithEvents btnPrev As New Button
    Friend WithEvents btnNext As New Button

    ''' <summary>
    ''' Converts between dates and Shamsi year, month and day. ShYear and ShMonth hold the month
    ''' shown; ShMonth stays within 1 to 12 because the two buttons wrap it, and MonthNames is
    ''' indexed by ShMonth - 1.
    ''' </summary>
    Private Shamsi As New Globalization.PersianCalendar
    Private ShYear As Integer
    Private ShMonth As Integer
    ''' <summary>
    ''' 42 cells, six weeks of seven. That is enough for a 31-day month whose first day falls on a
    ''' Friday, which needs Offset 6 plus 31 cells, 37 in all.
    ''' </summary>
    Private DayLabels(41) As Label
    Private MonthNames() As String = {"فروردین", "اردیبهشت", "خرداد", "تیر", "مرداد", "شهریور", "مهر", "آبان", "آذر", "دی", "بهمن", "اسفند"}
    Private DayNames() As String = {"شنبه", "یکشنبه", "دوشنبه", "سه شنبه", "چهارشنبه", "پنج شنبه", "جمعه"}

    Public Sub New()
        Me.Text = "تقويم"
        Me.RightToLeft = Windows.Forms.RightToLeft.Yes
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(430, 290)

        btnNext.Name = "btnNext"
        btnNext.Text = "ماه بعد"
        btnNext.SetBounds(10, 10, 70, 26)
        btnPrev.Name = "btnPrev"
        btnPrev.Text = "ماه قبل"
        btnPrev.SetBounds(350, 10, 70, 26)
        lblMonth.Name = "lblMonth"
        lblMonth.TextAlign = ContentAlignment.MiddleCenter
        lblMonth.SetBounds(90, 10, 250, 26)
        lblToday.Name = "lblToday"
        lblToday.TextAlign = ContentAlignment.MiddleCenter
        lblToday.SetBounds(10, 260, 410, 22)
        Me.Controls.AddRange(New Control() {btnNext, btnPrev, lblMonth, lblToday})

        ' Column 0 (Saturday) is drawn on the right.
        For Col As Integer = 0 To 6
            Dim lbl As New Label
            lbl.Text = DayNames(Col)
            lbl.TextAlign = ContentAlignment.MiddleCenter
            lbl.SetBounds(10 + (6 - Col) * 60, 45, 58, 22)
            Me.Controls.Add(lbl)
        Next
        For i As Integer = 0 To 41
            DayLabels(i) = New Label
            DayLabels(i).TextAlign = ContentAlignment.MiddleCenter
            ' 6 - i Mod 7 reads as 6 - (i Mod 7). Cell 0 (Saturday) sits at x 370 and cell 6
            ' (Friday) at x 10, under the matching day names.
            DayLabels(i).SetBounds(10 + (6 - i Mod 7) * 60, 70 + (i \ 7) * 30, 58, 28)
            Me.Controls.Add(DayLabels(i))
        Next

        ShYear = Shamsi.GetYear(Today)
        ShMonth = Shamsi.GetMonth(Today)
        ' Set once, when the form is made; it is not refreshed while the form stays open.
        lblToday.Text = "امروز: " & ShYear & "/" & Shamsi.GetMonth(Today).ToString("00") & "/" & Shamsi.GetDayOfMonth(Today).ToString("00")
        ShowMonth()
    End Sub

    Private Sub ShowMonth()
        lblMonth.Text = MonthNames(ShMonth - 1) & " " & ShYear
        Dim FirstDay As Date = Shamsi.ToDateTime(ShYear, ShMonth, 1, 0, 0, 0, 0)
        ' DayOfWeek counts from Sunday; the Persian week starts on Saturday.
        Dim Offset As Integer = (CInt(FirstDay.DayOfWeek) + 1) Mod 7
        Dim Days As Integer = Shamsi.GetDaysInMonth(ShYear, ShMonth)
        For i As Integer = 0 To 41
            ' For a month whose first day is a Wednesday (DayOfWeek 3), Offset is 4. Cells 0 to 3
            ' stay blank and cell 4 shows day 1; cells past GetDaysInMonth are blanked too.
            Dim Day As Integer = i - Offset + 1
            DayLabels(i).Text = If(Day >= 1 And Day <= Days, Day.ToString, "")
            ' FirstDay is midnight and Today carries no time, so a cell matches only on today's
            ' own date. AndAlso skips the date test for blank cells.
            DayLabels(i).BackColor = If(Day >= 1 And Day <= Days AndAlso FirstDay.AddDays(Day - 1) = Today, Color.LightSteelBlue, Color.Transparent)
        Next
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        ShMonth -= 1
        ' Both statements after Then belong to the If: stepping back from month 1 gives month 12
        ' of the previous year.
        If ShMonth = 0 Then ShMonth = 12 : ShYear -= 1
        ShowMonth()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ShMonth += 1
        ' Past month 12 comes month 1 of the next year.
        If ShMonth = 13 Then ShMonth = 1 : ShYear += 1
        ShowMonth()
    End Sub
End Class
End Namespace
