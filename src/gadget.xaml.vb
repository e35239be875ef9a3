''' <summary>
''' Keeps two pairs of mutually exclusive check boxes in step with two stored string settings,
''' gadget and gtop, each holding "1" or "0". On load the boxes mirror the stored values. Checking a
''' box clears its partner, then writes and saves its value at once.
''' </summary>
Class Gadget


    Private Sub CheckBox1_Checked(sender As Object, e As System.Windows.RoutedEventArgs) Handles CheckBox1.Checked
        If CheckBox1.IsChecked = True Then
            ' Clearing the partner raises only Unchecked, which nothing handles, so only this
            ' handler writes the setting.
            CheckBox2.IsChecked = False
            My.Settings.gadget = "1"
            My.Settings.Save()
        End If
    End Sub

    
    Private Sub Gadget_Loaded(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles Me.Loaded
        ' Values other than "1" or "0", such as an unset setting, leave both boxes as they are.
        If My.Settings.gadget = "1" Then
            ' This fires the Checked handler, which saves the value just read.
            CheckBox1.IsChecked = True
            CheckBox2.IsChecked = False
        ElseIf My.Settings.gadget = "0" Then
            CheckBox1.IsChecked = False
            CheckBox2.IsChecked = True
        End If

        If My.Settings.gtop = "1" Then
            CheckBox3.IsChecked = True
            CheckBox4.IsChecked = False
        ElseIf My.Settings.gtop = "0" Then
            CheckBox4.IsChecked = True
            CheckBox3.IsChecked = False
        End If

    End Sub
    Private Sub CheckBox2_Checked(sender As Object, e As System.Windows.RoutedEventArgs) Handles CheckBox2.Checked
        If CheckBox2.IsChecked = True Then
            CheckBox1.IsChecked = False
            My.Settings.gadget = "0"
            My.Settings.Save()
        End If
    End Sub

    Private Sub CheckBox3_Checked(sender As Object, e As System.Windows.RoutedEventArgs) Handles CheckBox3.Checked
        If CheckBox3.IsChecked = True Then
            CheckBox4.IsChecked = False
            My.Settings.gtop = "1"
            My.Settings.Save()
        End If
    End Sub

    Private Sub CheckBox4_Checked(sender As Object, e As System.Windows.RoutedEventArgs) Handles CheckBox4.Checked
        If CheckBox4.IsChecked = True Then
            CheckBox3.IsChecked = False
            My.Settings.gtop = "0"
            My.Settings.Save()
        End If
    End Sub
End Class
