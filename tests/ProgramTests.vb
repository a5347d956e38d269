' The jobs that end the program, on the built program as its own process under the same display:
' xdotool finds its window and clicks its Start button.
Imports System.Runtime.InteropServices

' Runs before MainFormTests, whose listening form holds port 501 until the test run ends.
<TestFixture, Order(1)>
Public Class ProgramTests
    Private ReadOnly KmlFile As String = Harness.Built("kml.kml")
    Private Program As Process
    ' xdotool's search for the program's main window, by its title.
    Private Const FindWindow As String = "search --sync --onlyvisible --name ""^MFS2020 Maps$"""

    Private Shared Function Xdotool(arguments As String) As String
        Dim run As Process = Process.Start(New ProcessStartInfo("timeout", "30 xdotool " + arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output As String = run.StandardOutput.ReadToEnd().Trim()
        run.WaitForExit()
        Return output
    End Function

    ' Finds the program's main window and clicks its Start button; gives the window's title.
    Private Shared Function ClickStart() As String
        Return Xdotool(FindWindow + " mousemove --window %1 58 209 click 1 getwindowname %1")
    End Function

    ' The X11 ClientMessage by which a window manager asks a window to close (WM_DELETE_WINDOW),
    ' padded to the size of an XEvent.
    <StructLayout(LayoutKind.Sequential, Size:=192)>
    Private Structure ClientMessage
        Public Type As Integer
        Public Serial As IntPtr
        Public SendEvent As Integer
        Public Display As IntPtr
        Public Window As IntPtr
        Public MessageType As IntPtr
        Public Format As Integer
        Public Protocol As IntPtr
    End Structure

    <DllImport("libX11.so.6")>
    Private Shared Function XOpenDisplay(name As String) As IntPtr
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XInternAtom(display As IntPtr, name As String, onlyIfExists As Boolean) As IntPtr
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XSendEvent(display As IntPtr, window As IntPtr, propagate As Boolean, mask As IntPtr, ByRef message As ClientMessage) As Integer
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XCloseDisplay(display As IntPtr) As Integer
    End Function

    ' Closes the program's window as a user does with the window's close button.
    Private Shared Sub CloseWindow()
        Dim display As IntPtr = XOpenDisplay(Nothing)
        Dim message As New ClientMessage With {.Type = 33, .Format = 32,
            .Window = New IntPtr(Long.Parse(Xdotool(FindWindow))),
            .MessageType = XInternAtom(display, "WM_PROTOCOLS", False),
            .Protocol = XInternAtom(display, "WM_DELETE_WINDOW", False)}
        XSendEvent(display, message.Window, False, IntPtr.Zero, message)
        XCloseDisplay(display)
    End Sub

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
    Public Sub StopAndClose_DeletesKmlAndEnds_AsClosingTheWindowEnds()
        File.WriteAllText(KmlFile, "")
        Start()
        ClickStart()
        Assert.IsTrue(Program.WaitForExit(10000))
        Assert.IsFalse(File.Exists(KmlFile))
        ' While no datagram comes, the receive thread waits in Receive: the program ends all the same.
        Start()
        CloseWindow()
        Assert.IsTrue(Program.WaitForExit(10000))
    End Sub
End Class
