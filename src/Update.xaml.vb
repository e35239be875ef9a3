' Clicking the button starts Update.exe from the application's base directory, then shuts down the
' running application.
Imports System
Imports System.Security.Permissions

Imports System.Windows.Controls
Imports System.Windows.Media.Effects


Partial Public Class Update

    Private Sub Button1_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles Button1.Click
        Process.Start(AppDomain.CurrentDomain.BaseDirectory + "\Update.exe")
        System.Windows.Application.Current.Shutdown()
    End Sub
End Class
