' Stand-in for the maker's updater, Update.exe, which the Update page starts. The real one fetches
' new versions from the maker's update server, which can't be had here; this one only says what it
' is and where it was started, and exits with 0.
Module Program
    Sub Main()
        Console.WriteLine("Update.exe stand-in for the Persian Date updater, started in " & Environment.CurrentDirectory)
    End Sub
End Module
