' What the program does, inside the test run: Main_Frm shown as the program shows it, its
' controls clicked or checked, datagrams sent to UDP port 501, its labels, timer and files read back.
<TestFixture>
Public Class MainFormTests
    ' Only one form can listen on port 501: the tests that send datagrams share this one. Its timer
    ' is paused once seen started, so that no view of its opens a dialog amid the other tests.
    Private Shared Listener As Main_Frm
    ''' <summary>
    ''' Holds TimO.Enabled as read straight after Start is clicked, before the pause that follows
    ''' turns the timer off; Start_ListensOnPort501AndStartsTimer checks this value instead of the
    ''' timer's current state.
    ''' </summary>
    Private Shared TimerStarted As Boolean
    ' The forms that a test showed, closed after it whatever its result.
    Private ReadOnly Forms As New List(Of Main_Frm)
    ''' <summary>
    ''' The program's own KML and error-log files, beside its executable; tests read or delete them
    ''' there rather than in the test folder.
    ''' </summary>
    Private ReadOnly KmlFile As String = Application.StartupPath + "\kml.kml"
    Private ReadOnly ErrorLog As String = Application.StartupPath + "\errorFile.log"

    ' A new main form, shown as the program shows it: its Load runs the update check.
    Private Function Shown() As Main_Frm
        Dim form As New Main_Frm()
        ' Show raises Load, and DoEvents lets it finish, so any update dialog has been answered by
        ' the closer before the caller checks Harness.Dialogs.
        form.Show()
        Application.DoEvents()
        ' Recorded so that CloseForms disposes it after the test, even when an assertion fails.
        Forms.Add(form)
        Return form
    End Function

    Private Shared Function Receiving() As Main_Frm
        If Listener Is Nothing Then
            ' Made once and kept for the whole fixture, because a second form could not bind port
            ' 501 again.
            Listener = New Main_Frm()
            Listener.Show()
            Listener.StartServer_Btn.PerformClick()
            TimerStarted = Listener.TimO.Enabled
            ' Pausing stops timer ticks from opening views or dialogs that the counts in other
            ' tests would pick up.
            Listener.Pause_Btn.PerformClick()
            ' Gives the receive thread time to bind port 501.
            Harness.WaitFor(Function() False, 1)
        End If
        Return Listener
    End Function

    <SetUp>
    Public Sub Clear()
        ' Each test then counts only the dialogs and views that it caused itself.
        Harness.Dialogs.Clear()
        File.Delete("views")
    End Sub

    <TearDown>
    Public Sub CloseForms()
        Forms.ForEach(Sub(form) form.Dispose())
        Forms.Clear()
        ' Lets the windows go from the display, where xdotool would still find them.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The shared listener is disposed once, after every test here, which frees port 501.
    ''' </summary>
    <OneTimeTearDown>
    Public Sub CloseListener()
        If Listener IsNot Nothing Then
            Listener.Dispose()
            Application.DoEvents()
        End If
    End Sub

    <Test>
    Public Sub UpdateCheck_AsksOnlyForAnotherNumber_SaysWhenOffline()
        Try
            Shown()
            CollectionAssert.IsEmpty(Harness.Dialogs)
            ' With 0 served, as the harness does, no dialog appears; a different number brings the
            ' update question, answered No.
            Harness.ServeUpdate("1")
            Shown()
            CollectionAssert.AreEqual({"Update For MFS2020 Maps"}, Harness.Dialogs)
            ' With nothing listening, the check fails and shows the "Verify update" dialog.
            Harness.ServeUpdate(Nothing)
            Shown()
            CollectionAssert.AreEqual({"Update For MFS2020 Maps", "Verify update"}, Harness.Dialogs)
            ' After the failed download, the update file in the temp folder is left empty.
            Assert.AreEqual(0, New FileInfo(Path.Combine(Environment.GetEnvironmentVariable("temp"), "updatMFS2020_Bing_Maps_Window.ini")).Length)
        Finally
            ' Restores the number that the other tests expect, whatever this test's result.
            Harness.ServeUpdate("0")
        End Try
    End Sub

    <Test>
    Public Sub Start_ListensOnPort501AndStartsTimer()
        Dim form As Main_Frm = Receiving()
        Assert.AreEqual("Stop and Close", form.StartServer_Btn.Text)
        Assert.AreEqual(Color.Red, form.StartServer_Btn.BackColor)
        Assert.IsTrue(TimerStarted)
        Harness.Send("Alti_1234")
        Assert.IsTrue(Harness.WaitFor(Function() form.Alti_Txt.Text = "1234"))
    End Sub

    <Test>
    Public Sub FlightData_FillsLabels_RoundsHalfToEven()
        Dim form As Main_Frm = Receiving()
        ' 270.5 becomes 270 and 0.5 becomes 0, which is half-to-even rounding; 3000.4 becomes
        ' 3000. Alti is sent last, so its label serves as the sign that the batch has been
        ' handled.
        Harness.Send("Latt_47.6", "Long_-122.3", "Dire_270.5", "Grvl_0.5", "Alti_3000.4")
        Assert.IsTrue(Harness.WaitFor(Function() form.Alti_Txt.Text = "3000"))
        CollectionAssert.AreEqual({"47.6", "-122.3", "270", "0"}, {form.Lat_Txt.Text, form.Long_Txt.Text, form.Direction_Txt.Text, form.GroundVelocity_Txt.Text})
    End Sub

    <Test>
    Public Sub Coordinates_CommaTakenAsDot_NonNumbersDropped()
        Dim form As Main_Frm = Receiving()
        ' "1,5" is read as 1.5, while NaN, Infinity and "north" are dropped, so the labels keep
        ' 1.5 and 2.25.
        Harness.Send("Latt_1,5", "Long_2,25", "Latt_NaN", "Long_Infinity", "Latt_north", "Alti_77")
        Assert.IsTrue(Harness.WaitFor(Function() form.Alti_Txt.Text = "77"))
        Assert.AreEqual("1.5", form.Lat_Txt.Text)
        Assert.AreEqual("2.25", form.Long_Txt.Text)
    End Sub

    <Test>
    Public Sub ErrorLog_NonNumericHeading_WritesDatedEntryAndAsks()
        Receiving()
        File.Delete(ErrorLog)
        ' A heading that is not a number logs the error to ErrorLog and opens the error dialog,
        ' which the closer answers No.
        Harness.Send("Dire_abc")
        Assert.IsTrue(Harness.WaitFor(Function() Harness.Dialogs.Contains("MFS2020_Bing_Maps_Window - Error -")))
        Dim log As String = File.ReadAllText(ErrorLog)
        StringAssert.Contains("Date: [ ", log)
        StringAssert.Contains("Error section [ RemoteCommand ]", log)
        StringAssert.Contains("""abc""", log)
    End Sub

    <Test>
    Public Sub BingView_OpensLinkFromLabelsAndBoxes()
        Dim form As Main_Frm = Shown()
        form.Lat_Txt.Text = "47.6"
        form.Long_Txt.Text = "-122.3"
        form.Direction_Txt.Text = "272"
        form.ZommValueMaps_Txt.Value = 9
        form.TiltBingValue_Txt.Value = 45
        ' cp is lat~long, lvl comes from the zoom box, sty=a is aerial, pit comes from the tilt
        ' box and hdg from the direction label.
        Harness.Expect("bingmaps:?cp=47.6~-122.3&lvl=9&sty=a&pit=45&hdg=272")
        form.RefreshMaps_Btn.PerformClick()
        Assert.IsTrue(Harness.WaitFor(Function() Harness.ViewsOpened() = 1))
    End Sub

    <Test>
    Public Sub EarthView_WritesKml_AltitudeFromBoxOrSynced()
        Dim form As Main_Frm = Shown()
        form.SelectEarth_Chk.Checked = True
        form.Lat_Txt.Text = "47.6"
        form.Long_Txt.Text = "-122.3"
        form.Direction_Txt.Text = "272"
        form.Alti_Txt.Text = "3000"
        form.RefreshMaps_Btn.PerformClick()
        Dim kml As String = File.ReadAllText(KmlFile)
        ' With SyncAlt off, the altitude is 50 rather than the label's 3000, next to tilt 77 and
        ' range 500.
        StringAssert.Contains(String.Join(vbNewLine, "<longitude>-122.3</longitude>", "<latitude>47.6</latitude>", "<altitude>50</altitude>", "<heading>272</heading>", "<tilt>77</tilt>", "<range>500</range>"), kml)
        StringAssert.Contains("<coordinates>-122.3,47.6,79</coordinates>", kml)
        form.SyncAlt_Chk.Checked = True
        form.RefreshMaps_Btn.PerformClick()
        ' Once synced, the altitude follows Alti_Txt.
        StringAssert.Contains("<altitude>3000</altitude>", File.ReadAllText(KmlFile))
    End Sub

    <Test>
    Public Sub Ticks_LoadOnceAtRest_EveryTickMoving_NoneInPause()
        Dim form As Main_Frm = Shown()
        ' The form's starting values: labels at 0, zoom 14 and tilt 70.
        Harness.Expect("bingmaps:?cp=0~0&lvl=14&sty=a&pit=70&hdg=0")
        form.Pause_Btn.PerformClick()
        ' Pause followed by Return starts the timer running again.
        form.Pause_Btn.PerformClick()
        form.TimO.Interval = 200
        ' At a 200 ms interval, 1.5 s gives several ticks, yet with ground velocity 0 only one
        ' view opens.
        Harness.WaitFor(Function() False, 1.5)
        Assert.AreEqual(1, Harness.ViewsOpened())
        form.GroundVelocity_Txt.Text = "120"
        ' With the velocity above zero, every tick opens a view.
        Assert.IsTrue(Harness.WaitFor(Function() Harness.ViewsOpened() >= 3))
        form.Pause_Btn.PerformClick()
        Assert.AreEqual("Return", form.Pause_Btn.Text)
        Assert.IsFalse(form.TimO.Enabled)
    End Sub

    <Test>
    Public Sub Options_AerialRoad_And_BingEarth_ExcludeEachOther()
        Dim form As Main_Frm = Shown()
        ' Checking Road clears Aerial, so the link carries sty=r.
        form.Road_Chk.Checked = True
        Assert.IsFalse(form.Aerial_Chk.Checked)
        Harness.Expect("bingmaps:?cp=0~0&lvl=14&sty=r&pit=70&hdg=0")
        form.RefreshMaps_Btn.PerformClick()
        Assert.IsTrue(Harness.WaitFor(Function() Harness.ViewsOpened() = 1))
        form.Aerial_Chk.Checked = True
        Assert.IsFalse(form.Road_Chk.Checked)
        form.SelectEarth_Chk.Checked = True
        Assert.IsFalse(form.SelectBing_Chk.Checked)
        ' Choosing Earth sets a 7000 ms tick, and choosing Bing sets it back to 3000.
        Assert.AreEqual(7000, form.TimO.Interval)
        form.SelectBing_Chk.Checked = True
        Assert.IsFalse(form.SelectEarth_Chk.Checked)
        Assert.AreEqual(3000, form.TimO.Interval)
    End Sub

    <Test>
    Public Sub ClosingWindow_DeletesKml()
        Dim form As Main_Frm = Shown()
        ' An empty file is enough, since the test only checks that closing the form removes it.
        File.WriteAllText(KmlFile, "")
        form.Close()
        Assert.IsFalse(File.Exists(KmlFile))
    End Sub
End Class
