' Stand-in for cspMain.exe, the main program that the updater starts when it is done and that
' can't be had here: it says on standard output that it started, and ends.
Module modMain

    Sub Main()
        Console.WriteLine("cspMain started")
    End Sub

End Module
