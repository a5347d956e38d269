' What every test needs: a folder to work in, the update stand-in serving 0, a closer that answers
' each dialog No (so that no run waits for a person), and ways to wait, send and watch views.
Imports System.Net.Sockets
Imports System.Text

<SetUpFixture>
Public Class Harness
    ' The captions of the dialogs that the closer answered.
    Public Shared ReadOnly Dialogs As New List(Of String)
    Private Shared UpdateSite As Process
    Private Shared WithEvents Closer As Timer

    <OneTimeSetUp>
    Public Sub Begin()
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        ServeUpdate("0")
        Closer = New Timer With {.Interval = 100, .Enabled = True}
    End Sub

    <OneTimeTearDown>
    Public Sub Finish()
        ServeUpdate(Nothing)
        Closer.Dispose()
    End Sub

    Private Shared Sub AnswerNo(sender As Object, e As EventArgs) Handles Closer.Tick
        For Each dialog As Form In Application.OpenForms.OfType(Of Form).ToList()
            If dialog.Modal AndAlso dialog.DialogResult = DialogResult.None Then
                Dialogs.Add(dialog.Text)
                dialog.DialogResult = DialogResult.No
            End If
        Next
    End Sub

    ' Restarts the update stand-in serving this number; Nothing leaves nothing listening.
    Public Shared Sub ServeUpdate(number As String)
        If UpdateSite IsNot Nothing Then
            UpdateSite.Kill()
            UpdateSite.WaitForExit()
            UpdateSite = Nothing
        End If
        If number IsNot Nothing Then
            UpdateSite = Process.Start(New ProcessStartInfo("mono", """" + Built("UpdateSite.exe") + """ " + number) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            UpdateSite.StandardOutput.ReadLine()
        End If
    End Sub

    Public Shared Function Built(name As String) As String
        Return Path.Combine(TestContext.CurrentContext.TestDirectory, name)
    End Function

    ' Waits, the window's messages handled meanwhile, until done() or the seconds have passed.
    Public Shared Function WaitFor(done As Func(Of Boolean), Optional seconds As Double = 10) As Boolean
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Do Until done() OrElse Date.Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return done()
    End Function

    ' Sends each text as one datagram to UDP port 501, as the simulator's side does.
    Public Shared Sub Send(ParamArray datagrams As String())
        Using client As New UdpClient()
            For Each datagram As String In datagrams
                Dim bytes As Byte() = Encoding.UTF8.GetBytes(datagram)
                client.Send(bytes, bytes.Length, "127.0.0.1", 501)
            Next
        End Using
    End Sub

    ' Under Mono, Process.Start of a link runs an executable of exactly that name in the current
    ' folder: this one adds a line to the file "views" for each view opened with that link.
    Public Shared Sub Expect(link As String)
        File.WriteAllText(link, "#!/bin/sh" + vbLf + "echo >> views" + vbLf)
        Process.Start("chmod", "+x """ + link + """").WaitForExit()
    End Sub

    Public Shared Function ViewsOpened() As Integer
        Return If(File.Exists("views"), File.ReadAllLines("views").Length, 0)
    End Function
End Class
