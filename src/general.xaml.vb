' Declares the About class without adding any members or behaviour.
Imports FirstFloor.ModernUI.Windows.Controls
Imports FirstFloor.ModernUI.Windows
Imports System.Windows
Imports Microsoft.Win32

Public Class General

    Public Sub DeleteFromWinStartup()
        Try

            ' The Run key is opened writable; any exception from opening it or deleting from it
            ' ends in the message box instead of propagating.
            Using software = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
                ' Passing False means a missing value is not an error, so deleting twice is
                ' harmless.
                software.DeleteValue("PersianDate", False)
            End Using
        Catch ex As Exception
            MessageBox.Show("Unable to Delete from Windows Startup. Requires Administrator Access!")
        End Try

    End Sub

    Public Sub AddToWinStartup()

        Try
            Using software = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
                ' The value points to the executable named "Persian Date.exe" in the running
                ' application's startup folder.
                software.SetValue("PersianDate", System.Windows.Forms.Application.StartupPath & "\Persian Date.exe")
            End Using
        Catch ex As Exception
            MessageBox.Show("Unable to Add to Windows Startup. Requires Administrator Access!")
        End Try
    End Sub

    Private Sub CheckBox1_Checked(sender As Object, e As RoutedEventArgs) Handles CheckBox1.Checked
        If CheckBox1.IsChecked = True Then
            AddToWinStartup()
            ' Clearing the other box raises its Unchecked event, not Checked, so the two handlers
            ' do not call each other back.
            CheckBox2.IsChecked = False
            ' Stored as the strings "1" or "0", which General_Loaded compares against.
            My.Settings.addauto = "1"
            My.Settings.Save()
        End If
    End Sub

    Private Sub CheckBox2_Checked(sender As Object, e As RoutedEventArgs) Handles CheckBox2.Checked
        If CheckBox2.IsChecked = True Then
            DeleteFromWinStartup()
            CheckBox1.IsChecked = False
            My.Settings.addauto = "0"
            My.Settings.Save()
        End If
    End Sub

    Private Sub General_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        ' Setting a box to True here raises its Checked handler, so a saved "1" rewrites the Run
        ' value and saves settings again on every load.
        If My.Settings.addauto = "1" Then
            CheckBox1.IsChecked = True
            CheckBox2.IsChecked = False
        ElseIf My.Settings.addauto = "0" Then
            CheckBox2.IsChecked = True
            CheckBox1.IsChecked = False
        End If

        ' Mapping: shamsi to CheckBox3, shamsin to CheckBox6, miladi to CheckBox4, miladin to
        ' CheckBox5; any other string leaves all four unchanged.
        If My.Settings.typedate = "shamsi" Then
            CheckBox3.IsChecked = True
            CheckBox4.IsChecked = False
            CheckBox5.IsChecked = False
            CheckBox6.IsChecked = False

        ElseIf My.Settings.typedate = "shamsin" Then
            CheckBox3.IsChecked = False
            CheckBox4.IsChecked = False
            CheckBox5.IsChecked = False
            CheckBox6.IsChecked = True
        ElseIf My.Settings.typedate = "miladi" Then
            CheckBox3.IsChecked = False
            CheckBox4.IsChecked = True
            CheckBox5.IsChecked = False
            CheckBox6.IsChecked = False
        ElseIf My.Settings.typedate = "miladin" Then
            CheckBox3.IsChecked = False
            CheckBox4.IsChecked = False
            CheckBox5.IsChecked = True
            CheckBox6.IsChecked = False
        End If
    End Sub

    Private Sub CheckBox3_Checked(sender As Object, e As RoutedEventArgs) Handles CheckBox3.Checked
        If CheckBox3.IsChecked = True Then
            My.Settings.typedate = "shamsi"
            My.Settings.Save()
            CheckBox4.IsChecked = False
            CheckBox5.IsChecked = False
            CheckBox6.IsChecked = False

        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the other three date handlers, storing "shamsin".
    ''' </summary>
    Private Sub CheckBox6_Checked(sender As Object, e As RoutedEventArgs) Handles CheckBox6.Checked
        If CheckBox6.IsChecked = True Then
            My.Settings.typedate = "shamsin"
            My.Settings.Save()
            CheckBox4.IsChecked = False
            CheckBox5.IsChecked = False
            CheckBox3.IsChecked = False
        End If
    End Sub

    Private Sub CheckBox4_Checked(sender As Object, e As RoutedEventArgs) Handles CheckBox4.Checked
        If CheckBox4.IsChecked = True Then
            My.Settings.typedate = "miladi"
            My.Settings.Save()
            CheckBox3.IsChecked = False
            CheckBox5.IsChecked = False
            CheckBox6.IsChecked = False

        End If
    End Sub

    ''' <summary>
    ''' Stores "miladin", which General_Loaded maps back to CheckBox5.
    ''' </summary>
    Private Sub CheckBox5_Checked(sender As Object, e As RoutedEventArgs) Handles CheckBox5.Checked
        If CheckBox5.IsChecked = True Then
            My.Settings.typedate = "miladin"
            My.Settings.Save()
            CheckBox4.IsChecked = False
            CheckBox3.IsChecked = False
            CheckBox6.IsChecked = False

        End If
    End Sub
End Class
