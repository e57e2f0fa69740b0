Imports System.Threading
Imports System.Diagnostics
Imports System.IO

Public Class frmSplash

    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Sub UpdateLastStep()
        'cps 최신 프로그램 업데이트
        Dim updateStartupPath As String = Application.StartupPath & "\update"

        Dim mainPath As String = Application.StartupPath

        Bar.Value = 0
        Bar.IsRunning = True

        ' Counts only top-level files; a missing update folder throws here before any process is
        ' killed.
        Bar.Maximum = Directory.GetFiles(updateStartupPath).Count

        ' Lets the form paint, since this runs on the UI thread without a message loop.
        Application.DoEvents()
        Thread.Sleep(2000)

        For Each p As Process In Process.GetProcessesByName("cspClickDemon") 'If CPS is running, kill the process
            If p.HandleCount > 0 Then p.Kill() : p.WaitForExit()
        Next

        For Each p As Process In Process.GetProcessesByName("cspMain") 'If CPS is running, kill the process
            If p.HandleCount > 0 Then p.Kill() : p.WaitForExit()
        Next

        For Each p As Process In Process.GetProcessesByName("cspSetup") 'If CPS is running, kill the process
            If p.HandleCount > 0 Then p.Kill() : p.WaitForExit()
        Next

        For Each p As Process In Process.GetProcessesByName("cspLpInspect") 'If CPS is running, kill the process
            If p.HandleCount > 0 Then p.Kill() : p.WaitForExit()
        Next

        ' Each killed process is waited on until it exits; the pause then lets locked files be released.
        Thread.Sleep(2000)

        For Each filePath As String In Directory.GetFiles(updateStartupPath)
            Application.DoEvents()

            Try
                Dim targetPath As String = Path.Combine(mainPath, Path.GetFileName(filePath))

                If filePath.Length < targetPath.Length Then
                    Thread.Sleep(5000)
                End If

                File.Copy(filePath, targetPath, True)
                ' Runs only after a successful copy, so a failed file stays staged.
                File.Delete(filePath)
            Catch exp As Exception
                MsgBox(exp.Message)
            End Try

            Bar.Value += 1
        Next


        Process.Start(Application.StartupPath & "\cspMain.exe")

        Me.Dispose()
    End Sub

End Class
