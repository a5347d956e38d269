' The jobs that end the program, on the built program as its own process under the same display:
' xdotool finds its window and clicks its Start button.
<TestFixture>
Public Class ProgramTests
    Private ReadOnly KmlFile As String = Harness.Built("kml.kml")
    Private Program As Process

    Private Shared Function Xdotool(arguments As String) As String
        Dim run As Process = Process.Start(New ProcessStartInfo("timeout", "30 xdotool " + arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output As String = run.StandardOutput.ReadToEnd().Trim()
        run.WaitForExit()
        Return output
    End Function

    ' Finds the program's main window and clicks its Start button; gives the window's title.
    Private Shared Function ClickStart() As String
        Return Xdotool("search --sync --onlyvisible --name ""^MFS2020 Maps$"" mousemove --window %1 58 209 click 1 getwindowname %1")
    End Function

    ' Starts the program, clicks Start once its window is there, and lets it bind port 501.
    Private Sub Start()
        Program = Process.Start(New ProcessStartInfo("mono", """" + Harness.Built("MFS2020BingMapsWindow.exe") + """") With {.UseShellExecute = False})
        Assert.AreEqual("MFS2020 Maps", ClickStart())
        Threading.Thread.Sleep(1000)
    End Sub

    <TearDown>
    Public Sub EndProgram()
        If Not Program.HasExited Then Program.Kill()
    End Sub

    <Test>
    Public Sub Program_OpensWindow_EndsOnExitDatagram()
        Start()
        Harness.Send("exit")
        Assert.IsTrue(Program.WaitForExit(10000))
        Assert.AreEqual(0, Program.ExitCode)
    End Sub

    <Test>
    Public Sub StopAndClose_DeletesKmlAndEnds()
        File.WriteAllText(KmlFile, "")
        Start()
        ClickStart()
        Assert.IsTrue(Program.WaitForExit(10000))
        Assert.IsFalse(File.Exists(KmlFile))
    End Sub
End Class
