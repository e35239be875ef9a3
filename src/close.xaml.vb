''' <summary>
''' Shuts down the whole application as soon as this window loads.
''' </summary>
Class close

    Private Sub close_Loaded(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles Me.Loaded
        Application.Current.Shutdown()
    End Sub

End Class
