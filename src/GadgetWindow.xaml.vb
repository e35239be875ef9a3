Partial Public Class GadgetWindow

    ''' <summary>
    ''' Shows today's date in the typedate format, the Shamsi one while typedate is still empty, and
    ''' stays on top when gtop is "1".
    ''' </summary>
    Public Sub ShowSettings()
        Topmost = My.Settings.gtop = "1"
        If My.Settings.typedate = "shamsin" Then
            TextBlock1.Text = PersianCalendarVB.PersianCalendar.GetShortDate(Now, True, False, False)
        ElseIf My.Settings.typedate = "miladi" Then
            TextBlock1.Text = Now.ToLongDateString
        ElseIf My.Settings.typedate = "miladin" Then
            TextBlock1.Text = Now.ToShortDateString
        Else
            TextBlock1.Text = PersianCalendarVB.PersianCalendar.GetDate(Now)
        End If
    End Sub
End Class
