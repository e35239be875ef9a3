Imports PersianCalendarVB
Imports Xunit

''' <summary>
''' The date rules that the ConvertDate and ShowDate pages rest on, called as those pages call them.
''' </summary>
Public Class PersianCalendarTests

    <Fact>
    Public Sub ConvertsShamsiToMiladiAndRejectsMissingDays()
        Dim shamsiDate As New PersianDate
        shamsiDate.SetDate(1405, 9, 24)
        Assert.Equal(#12/15/2026#, PersianCalendar.GetAnnoDominiDate(shamsiDate))
        ' 1403 is a Shamsi leap year, so its last month has a 30th day.
        shamsiDate.SetDate(1403, 12, 30)
        Assert.Equal(#3/20/2025#, PersianCalendar.GetAnnoDominiDate(shamsiDate))
        ' 1404 is not a leap year, so ToDateTime throws ArgumentOutOfRangeException, which
        ' ThrowsAny accepts as an ArgumentException.
        Assert.ThrowsAny(Of ArgumentException)(Sub() shamsiDate.SetDate(1404, 12, 30))
        Assert.ThrowsAny(Of ArgumentException)(Sub() shamsiDate.SetDate(1405, 13, 1))
    End Sub

    <Fact>
    Public Sub ConvertsMiladiToShamsi()
        Assert.Equal("سه‌شنبه 24 آذر 1405", PersianCalendar.GetDate(#12/15/2026#))
        ' With twoDigitMonthAndDay False, the "0" format leaves month 9 as one digit.
        Assert.Equal("1405/9/24", PersianCalendar.GetShortDate(#12/15/2026#, True, False, False))
        Assert.Equal("۱۴۰۵/۰۹/۲۴", PersianCalendar.GetShortDate(#12/15/2026#, True, True, True))
    End Sub

    <Fact>
    Public Sub ShowsTodaysFields()
        ' The time part checks that the PersianDate constructor keeps only the date.
        Dim today = #12/15/2026 9:30:00 PM#
        Assert.Equal("سه‌شنبه 15 دسامبر 2026", PersianCalendar.ADGetFarsiDate(today))
        ' Six 31-day months and two 30-day months give 246 days, and adding 24 makes 270.
        Assert.Equal(270, New PersianDate(today).DayOfYear)
        Assert.Equal(#12/15/2026#, PersianCalendar.GetAnnoDominiDate(New PersianDate(today)))
        ' This is Shamsi 1403/12/30, as checked above, so it falls in a leap year.
        Assert.True(PersianCalendar.IsLeapYear(#3/20/2025#))
        Assert.False(PersianCalendar.IsLeapYear(today))
    End Sub
End Class
