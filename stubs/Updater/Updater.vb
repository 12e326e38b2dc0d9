' Stand-in for resources\updater.exe, the installer that the update window starts once an update
' has been extracted: it says that it started, and in which folder, and exits.
Module Updater

    Sub Main()
        Console.WriteLine("updater started in " & Environment.CurrentDirectory)
    End Sub

End Module
