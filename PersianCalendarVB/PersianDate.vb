''' <summary>
''' A day of the Shamsi calendar, held as the Miladi date that it falls on.
''' </summary>
Public Class PersianDate
    Friend Value As Date

    Public Sub New()
        Me.New(Date.Today)
    End Sub

    Public Sub New([date] As Date)
        Value = [date].Date
    End Sub

    ''' <summary>
    ''' Throws ArgumentOutOfRangeException for a day that the Shamsi calendar lacks.
    ''' </summary>
    Public Sub SetDate(year As Integer, month As Integer, day As Integer)
        Value = PersianCalendar.Calendar.ToDateTime(year, month, day, 0, 0, 0, 0)
    End Sub

    Public ReadOnly Property DayOfYear As Integer
        Get
            Return PersianCalendar.Calendar.GetDayOfYear(Value)
        End Get
    End Property
End Class
