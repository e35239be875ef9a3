Class Application
    Private gadgetWindow As GadgetWindow

    ''' <summary>
    ''' Shows the gadget at start when the gadget setting is "1", and follows every later change of
    ''' the settings that the Gadget and General pages save.
    ''' </summary>
    Private Sub Application_Startup(sender As Object, e As StartupEventArgs) Handles Me.Startup
        AddHandler My.Settings.PropertyChanged, AddressOf ShowGadget
        ShowGadget()
    End Sub

    ''' <summary>
    ''' Opens the gadget while the gadget setting is "1" and closes it otherwise; an open gadget takes
    ''' the gtop and typedate settings anew.
    ''' </summary>
    Private Sub ShowGadget()
        If My.Settings.gadget = "1" Then
            If gadgetWindow Is Nothing Then
                gadgetWindow = New GadgetWindow
                AddHandler gadgetWindow.Closed, Sub() gadgetWindow = Nothing
                gadgetWindow.Show()
            End If
            gadgetWindow.ShowSettings()
        ElseIf gadgetWindow IsNot Nothing Then
            gadgetWindow.Close()
        End If
    End Sub
End Class
