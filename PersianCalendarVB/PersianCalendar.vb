''' <summary>
''' Shamsi and Miladi dates in the forms that the pages show, worked out with
''' System.Globalization.PersianCalendar.
''' </summary>
Public Class PersianCalendar
    Friend Shared ReadOnly Calendar As New System.Globalization.PersianCalendar()

    Private Shared ReadOnly MonthNames As String() = "فروردین اردیبهشت خرداد تیر مرداد شهریور مهر آبان آذر دی بهمن اسفند".Split(" "c)
    ''' <summary>Indexed by DayOfWeek, so Sunday comes first.</summary>
    Private Shared ReadOnly DayNames As String() = "یکشنبه دوشنبه سه‌شنبه چهارشنبه پنجشنبه جمعه شنبه".Split(" "c)
    Private Shared ReadOnly AnnoDominiMonthNames As String() = "ژانویه فوریه مارس آوریل مه ژوئن ژوئیه اوت سپتامبر اکتبر نوامبر دسامبر".Split(" "c)

    Public Shared Function GetAnnoDominiDate(persianDate As PersianDate) As Date
        Return persianDate.Value
    End Function

    Public Shared Function GetDate(value As Date) As String
        Return DayNames(value.DayOfWeek) & " " & Calendar.GetDayOfMonth(value) & " " & MonthNames(Calendar.GetMonth(value) - 1) & " " & Calendar.GetYear(value)
    End Function

    Public Shared Function GetShortDate(value As Date, fourDigitYear As Boolean, twoDigitMonthAndDay As Boolean, persianDigits As Boolean) As String
        Dim year = Calendar.GetYear(value)
        Dim monthAndDayFormat = If(twoDigitMonthAndDay, "00", "0")
        Dim text = If(fourDigitYear, year.ToString(), (year Mod 100).ToString("00")) & "/" & Calendar.GetMonth(value).ToString(monthAndDayFormat) & "/" & Calendar.GetDayOfMonth(value).ToString(monthAndDayFormat)
        If persianDigits Then
            For digit = 0 To 9
                text = text.Replace(ChrW(AscW("0"c) + digit), ChrW(&H6F0 + digit))
            Next
        End If
        Return text
    End Function

    ''' <summary>
    ''' The Miladi date with Persian weekday and month names.
    ''' </summary>
    Public Shared Function ADGetFarsiDate(value As Date) As String
        Return DayNames(value.DayOfWeek) & " " & value.Day & " " & AnnoDominiMonthNames(value.Month - 1) & " " & value.Year
    End Function

    ''' <summary>
    ''' Whether the Shamsi year that the date falls in is a leap year.
    ''' </summary>
    Public Shared Function IsLeapYear(value As Date) As Boolean
        Return Calendar.IsLeapYear(Calendar.GetYear(value))
    End Function
End Class
