' Fills the window's text boxes when it loads, using the current date. They show the Persian date
' in long and short forms, the Gregorian date in English and in Farsi, and the Persian day of the
' year. They also show the date converted to Persian and back to Gregorian, and whether the year
' is a leap year.
Imports System
Imports System.Globalization
Imports System.Security.Permissions

Imports System.Windows.Controls
Imports System.Windows.Media.Effects

Imports PersianCalendarVB.PersianCalendar

Partial Public Class ShowDate

    Private Sub ShowDate_Loaded(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles Me.Loaded
        txtshamsi.Text = PersianCalendarVB.PersianCalendar.GetDate(DateTime.Now)
        TxtMiladi.Text = DateTime.Now.ToLongDateString
        ' The two short forms differ only in the last two Boolean flags and are joined with " ---
        ' ".
        TxtShamsiShort.Text = PersianCalendarVB.PersianCalendar.GetShortDate(DateTime.Now, True, False, False) + " --- " + PersianCalendarVB.PersianCalendar.GetShortDate(DateTime.Now, True, True, True)
        TxtMiladiFa.Text = PersianCalendarVB.PersianCalendar.ADGetFarsiDate(DateTime.Now)
        txtspend.Text = New PersianCalendarVB.PersianDate(DateTime.Now).DayOfYear.ToString
        TxtMiladiChange.Text = PersianCalendarVB.PersianCalendar.GetAnnoDominiDate(New PersianCalendarVB.PersianDate(DateTime.Now)).ToString("D")
        ' The DateTime is implicitly converted to text here.
        txtm.Text = DateTime.Today.Date
        txtkabise.Text = PersianCalendarVB.PersianCalendar.IsLeapYear(DateTime.Now).ToString
    End Sub

End Class
