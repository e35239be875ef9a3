' Converts a date typed into three year, month and day text boxes between the Persian and
' Gregorian calendars. Each button's Click handler calls one converter. The converter parses the
' boxes with CInt, builds the source date and writes the converted date, in a long and a short
' form, to its own label. Any failure is caught and replaced by a fixed message in that label.
Imports System
Imports System.Globalization
Imports System.Security.Permissions

Imports System.Windows.Controls
Imports System.Windows.Media.Effects

Imports PersianCalendarVB.PersianCalendar

Partial Public Class ConvertDate
    ''' <summary>
    ''' Returns no value; callers use it only for the text it writes to lblS2MResult.
    ''' </summary>
    Private Function tabdilbemiladi()
        Try
            Dim shamsiDate As New PersianCalendarVB.PersianDate
            ' CInt throws on empty or non-numeric text, such as a blank day box, so that input
            ' ends in the Catch below.
            shamsiDate.SetDate(CInt(TxtS2MYear.Text), CInt(TxtS2MMonth.Text), CInt(TxtS2MDay.Text))
            lblS2MResult.Text = PersianCalendarVB.PersianCalendar.GetAnnoDominiDate(shamsiDate).ToLongDateString + " - " + PersianCalendarVB.PersianCalendar.GetAnnoDominiDate(shamsiDate).ToShortDateString
        Catch ex As Exception
            lblS2MResult.Text = "تاریخ وارد شده معتبر نیست"
        End Try
    End Function


    Private Function beshamsi()
        Try
            ' The DateTime constructor rejects impossible dates, such as month 13 or 30 February,
            ' and the exception is caught below.
            Dim miladiDate As New DateTime(CInt(TxtM2SYear.Text), CInt(TxtM2SMonth.Text), CInt(TxtM2SDay.Text))
            lblM2SResult.Text = PersianCalendarVB.PersianCalendar.GetDate(miladiDate) + " - " + PersianCalendarVB.PersianCalendar.GetShortDate(miladiDate, True, False, False)
        Catch ex As Exception
            lblM2SResult.Text = "تاریخ وارد شده معتبر نیست"
        End Try
    End Function


    Private Sub shmconvert_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles shmconvert.Click
        tabdilbemiladi()
    End Sub


    Private Sub mshconvert_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles mshconvert.Click
        beshamsi()
    End Sub
End Class
