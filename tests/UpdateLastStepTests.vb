' Runs the built updater under mono in a fresh folder of its own, as the README's start does.
Public Class UpdateLastStepTests

    ''' <summary>
    ''' Four levels above the test's output folder, where the src and stubs folders are looked up.
    ''' </summary>
    Private Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", ".."))

    ' The built updater with its DLLs and the cspMain stand-in beside it.
    Private Shared Function LayOut(withUpdateFolder As Boolean) As String
        Dim folder As String = Directory.CreateTempSubdirectory("cspUpdateClient").FullName
        For Each built As String In Directory.GetFiles(Path.Combine(Root, "src", "bin", "Debug", "net48"))
            File.Copy(built, Path.Combine(folder, Path.GetFileName(built)))
        Next
        File.Copy(Path.Combine(Root, "stubs", "cspMain", "bin", "Debug", "net48", "cspMain.exe"), Path.Combine(folder, "cspMain.exe"))
        ' Only the third test leaves out the update folder, which the updater needs to find staged
        ' files in.
        If withUpdateFolder Then Directory.CreateDirectory(Path.Combine(folder, "update"))
        Return folder
    End Function

    Private Shared Function StartUpdater(folder As String) As Process
        ' Output is redirected so the tests can read the line that cspMain writes.
        Dim info As New ProcessStartInfo("mono", "cspUpdateClient.exe") With {.WorkingDirectory = folder, .RedirectStandardOutput = True}
        ' MONO_IOMAP=all makes mono ignore case and backslashes in paths.
        info.Environment("MONO_IOMAP") = "all"
        Return Process.Start(info)
    End Function

    <Fact>
    Public Sub AppliesEveryStagedFileThenStartsMain()
        Dim folder As String = LayOut(True)
        File.WriteAllText(Path.Combine(folder, "data.txt"), "old")
        File.WriteAllText(Path.Combine(folder, "update", "data.txt"), "new")
        File.WriteAllText(Path.Combine(folder, "update", "added.txt"), "added")

        Dim updater As Process = StartUpdater(folder)
        ' Reading to the end before WaitForExit keeps a full pipe from blocking the updater.
        Dim output As String = updater.StandardOutput.ReadToEnd()
        updater.WaitForExit()

        Assert.Equal(0, updater.ExitCode)
        Assert.Contains("cspMain started", output)
        Assert.Equal("new", File.ReadAllText(Path.Combine(folder, "data.txt")))
        Assert.Equal("added", File.ReadAllText(Path.Combine(folder, "added.txt")))
        ' Every applied file is taken out of the staging folder.
        Assert.Empty(Directory.GetFiles(Path.Combine(folder, "update")))
    End Sub

    ' A running native program can't be opened for writing, so its staged copy fails to go in.
    <Fact>
    Public Sub FileThatFailsStaysStagedAndTheRestGoesIn()
        Dim folder As String = LayOut(True)
        ' A native program is copied so that running it keeps its file from being opened for
        ' writing.
        File.Copy("/bin/sleep", Path.Combine(folder, "busy"))
        File.Copy("/bin/sleep", Path.Combine(folder, "update", "busy"))
        File.WriteAllText(Path.Combine(folder, "update", "data.txt"), "new")
        ' Sleeping 60 seconds keeps it busy through the whole test.
        Dim busy As Process = Process.Start(Path.Combine(folder, "busy"), "60")
        Try
            Dim updater As Process = StartUpdater(folder)
            ' Waits for a visible window titled exactly cspUpdateClient, focuses it and presses
            ' Return to dismiss the failure message.
            Dim answer As Process = Process.Start("xdotool", "search --sync --onlyvisible --name ^cspUpdateClient$ windowfocus --sync key Return")
            Assert.True(answer.WaitForExit(30000), "no message box was shown")
            Dim output As String = updater.StandardOutput.ReadToEnd()
            updater.WaitForExit()

            Assert.Equal(0, answer.ExitCode)
            Assert.Contains("cspMain started", output)
            ' The file that could not go in stays staged while data.txt is still applied.
            Assert.True(File.Exists(Path.Combine(folder, "update", "busy")))
            Assert.False(File.Exists(Path.Combine(folder, "update", "data.txt")))
            Assert.Equal("new", File.ReadAllText(Path.Combine(folder, "data.txt")))
        Finally
            ' Runs even when an assertion throws, so the sleeper never outlives the test.
            busy.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub FailsAtOnceWithoutAnUpdateFolder()
        Dim updater As Process = StartUpdater(LayOut(False))
        Dim output As String = updater.StandardOutput.ReadToEnd()
        updater.WaitForExit()

        Assert.NotEqual(0, updater.ExitCode)
        Assert.DoesNotContain("cspMain started", output)
    End Sub

End Class
