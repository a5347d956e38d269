' A window that receives text messages over UDP port 501 on a background thread and hands each one
' to the UI thread, where prefixed messages update the longitude, latitude, heading, ground speed
' and altitude boxes. A timer then periodically either opens a bingmaps: URI or rewrites and opens
' a KML file, both built from those boxes and the view settings. The order is: the start button
' starts the listener thread and then the timer, and the pause button only stops the timer. At
' load, a remote text file is downloaded and compared with a local version value. Every failure
' goes through AlertERROR, which appends to a log and asks whether to open it.
Imports System.Net
Imports System.Threading
Imports System.Text
Imports System.Net.Sockets
Imports System.IO
Imports System.Environment
Imports System.ComponentModel
Imports System.Globalization

Public Class Main_Frm

    '###### LOAD MY FORM
    Public ThreadReceive As Thread
    ''' <summary>
    ''' One socket for the life of the form; ServerLoad binds it once, and the start button lets
    ''' only one listener thread be started.
    ''' </summary>
    Private ReadOnly UDPClient As New UdpClient
    ''' <summary>
    ''' Takes only two values; the first start-button press changes "Enable_False" to "Enable_True",
    ''' and the next press ends the program.
    ''' </summary>
    Private Server_Status As String = "Enable_False"

    ''' <summary>
    ''' Stays 0 until the first map load, so a stationary aircraft still gets one map at start but
    ''' no reloads afterwards.
    ''' </summary>
    Private VerifyFirstStart As Integer = 0
    ''' <summary>
    ''' Holds "a" or "r" and is sent as the sty parameter of the bingmaps URI; the two style
    ''' checkboxes keep it in step with whichever one is checked.
    ''' </summary>
    Private StyleView As String = "a"

    ''' <summary>
    ''' Overwritten on each Earth refresh and deleted when the window closes or the stop button ends
    ''' the program.
    ''' </summary>
    Private ReadOnly KMLfile As String = Application.StartupPath + "\kml.kml"
    Private ReadOnly FolderTemp As String = GetEnvironmentVariable("temp")

    Private ReadOnly VersionUpdt As String = "0"
    Private ReadOnly NameSoft As String = "MFS2020 Maps"
    ''' <summary>
    ''' Gets the downloaded text through implicit conversion to Integer, so content that is not a
    ''' number raises an exception, which the general catch in UpdateVerif handles.
    ''' </summary>
    Private VerifUpdateWeb As Integer
    Private ReadOnly NameFihUpdtSave As String = "updatMFS2020_Bing_Maps_Window.ini"
    Private ReadOnly AdressFihUpdt As String = "http://updates.example/2016/updt/" + NameFihUpdtSave
    Private ReadOnly SiteUpdt As String = "http://updates.example/?page_id=281"
    Private ReadOnly messageUPDT As String = "No update"
    Private ReadOnly messageUPDTerror As String = "You are not connected to internet. Verify update is not possible."
    Private ReadOnly message As String = "Update For " + NameSoft + " available, download now ?"
    Private ReadOnly caption As String = "Update For " + NameSoft
    Private ReadOnly messageVerifUpdt As String = "Verify update"

    ''' <summary>
    ''' Runs the update check synchronously, so the download blocks the UI thread before the window
    ''' is usable.
    ''' </summary>
    Private Sub Main_Frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UpdateVerif()
    End Sub

    '###### CLOSE MY PROGRAM
    Private Sub Main_Frm_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        If File.Exists(KMLfile) Then
            File.Delete(KMLfile)
        End If
    End Sub
    '###### SERVER
    Private Sub ServerSTART()
        ThreadReceive = New Thread(AddressOf ServerLoad)
        ' A background thread, so closing the window ends the program while Receive still waits.
        ThreadReceive.IsBackground = True
        ThreadReceive.Start()
    End Sub
    '###### SERVER loop
    Private Sub ServerLoad()
        Try
            ' ReuseAddress has to be set before Bind to take effect; the socket then listens on
            ' port 501 on every local interface.
            UDPClient.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
            UDPClient.Client.Bind(New IPEndPoint(IPAddress.Any, 501))
            ' Receive overwrites this endpoint with the sender's address; it is not read
            ' afterwards.
            Dim HOSTCLIENT As New IPEndPoint(IPAddress.Any, 501)
            Dim DATAIN As String = String.Empty
            Do
                ' Blocks until one datagram arrives, and each datagram is treated as one whole
                ' message.
                Dim DATAOUT As Byte() = UDPClient.Receive(HOSTCLIENT)
                DATAIN = Encoding.UTF8.GetString(DATAOUT)
                ' Invoke is synchronous, so the next Receive waits until the UI thread has applied
                ' this message; a datagram that is exactly "exit" ends the loop and End then stops
                ' the whole program.
                Invoke(New CmdSend(AddressOf RemoteCommand), DATAIN)
            Loop Until DATAIN = "exit"
            End
        Catch ex As SocketException
            ' The port cannot be bound or the socket fails: the user is told, as for other errors.
            AlertERROR("ServerLoad", ex.Message + "--" + ex.GetType.ToString)
        Catch ex As Exception
            ' Stays silent, as when the thread is aborted because the program ends.
        End Try
    End Sub

    ''' <summary>
    ''' Signature matches RemoteCommand so that it can be passed through Invoke.
    ''' </summary>
    Public Delegate Sub CmdSend(ByVal DataTXT As String)
    '###### Receive Data
    Private Sub RemoteCommand(ByVal DataTXT As String)
        Try
            ' Each prefix is tested on its own; Replace removes every occurrence of the prefix,
            ' and turning commas into dots lets senders that use a decimal comma pass the
            ' invariant-culture check. Example: "Long_2,3522" becomes "2.3522" and is shown. A
            ' value that is rejected leaves the previous text unchanged.
            If Strings.Left(DataTXT, 5) = "Long_" Then
                Dim DataTXTtemp As String = DataTXT
                DataTXTtemp = Replace(DataTXTtemp, "Long_", "")
                DataTXTtemp = Replace(DataTXTtemp, ",", ".")
                ' Only checks that the text is a finite number; it does no range check.
                If IsCoordinate(DataTXTtemp) Then
                    Long_Txt.Text = DataTXTtemp.Trim()
                End If
            End If

            If Strings.Left(DataTXT, 5) = "Latt_" Then
                Dim DataTXTtemp As String = DataTXT
                DataTXTtemp = Replace(DataTXTtemp, "Latt_", "")
                DataTXTtemp = Replace(DataTXTtemp, ",", ".") ' LAT
                If IsCoordinate(DataTXTtemp) Then
                    Lat_Txt.Text = DataTXTtemp.Trim()
                End If
            End If

            If Strings.Left(DataTXT, 5) = "Dire_" Then
                Dim DataTXTtemp As String = DataTXT
                DataTXTtemp = Replace(DataTXTtemp, "Dire_", "")
                ' CDbl parses with the current culture, and Math.Round rounds halves to even, so
                ' "271.6" shows 272 and "12.5" shows 12. Text that cannot be parsed raises an
                ' exception and is reported.
                DataTXTtemp = Math.Round(CDbl(DataTXTtemp))
                Direction_Txt.Text = DataTXTtemp
            End If

            If Strings.Left(DataTXT, 5) = "Grvl_" Then
                Dim DataTXTtemp As String = DataTXT
                DataTXTtemp = Replace(DataTXTtemp, "Grvl_", "")
                DataTXTtemp = Math.Round(CDbl(DataTXTtemp))
                GroundVelocity_Txt.Text = DataTXTtemp
            End If

            If Strings.Left(DataTXT, 5) = "Alti_" Then
                Dim DataTXTtemp As String = DataTXT
                DataTXTtemp = Replace(DataTXTtemp, "Alti_", "")
                DataTXTtemp = Math.Round(CDbl(DataTXTtemp))
                Alti_Txt.Text = DataTXTtemp
            End If
        Catch ex As Exception
            AlertERROR("RemoteCommand", ex.Message + "--" + ex.GetType.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' NumberStyles.Float accepts a sign, a decimal point, an exponent and surrounding spaces, but
    ''' no thousands separators. "NaN" and "Infinity" parse under the invariant culture, so they are
    ''' excluded explicitly.
    ''' </summary>
    Private Shared Function IsCoordinate(ByVal value As String) As Boolean
        Dim parsed As Double
        Return Double.TryParse(value, NumberStyles.Float, CultureInfo.InvariantCulture, parsed) AndAlso
            Not Double.IsNaN(parsed) AndAlso Not Double.IsInfinity(parsed)
    End Function

    '###### CHARGE MY MAPS
    Private Sub ChargeMaps()
        Try
            ' The Bing and Earth checkboxes are kept opposite to each other, so exactly one branch
            ' stands for the user's choice.
            If SelectBing_Chk.Checked = True Then
                BingMaps()
            Else
                GoogleEarth()
            End If
        Catch ex As Exception
            AlertERROR("ChargeMaps", ex.Message + "--" + ex.GetType.ToString)
        End Try
    End Sub
    '###### 1 #### BING 
    Private Sub BingMaps()
        ' Inserts the box texts without escaping: cp is latitude~longitude, then zoom, style, tilt
        ' and heading. Example: latitude 48.85 and longitude 2.35 give
        ' "bingmaps:?cp=48.85~2.35&lvl=…". Process.Start passes the URI to its registered handler.
        Process.Start("bingmaps:?cp=" + Lat_Txt.Text + "~" + Long_Txt.Text + "&lvl=" + ZommValueMaps_Txt.Text + "&sty=" + StyleView + "&pit=" & TiltBingValue_Txt.Value & "&hdg=" + Direction_Txt.Text + "")
    End Sub
    '###### 2 #### EARTH 
    Private Sub GoogleEarth()
        ' This StreamWriter constructor overwrites the file, so each refresh replaces the previous
        ' view rather than adding to it.
        Dim writer As StreamWriter = New StreamWriter(KMLfile)
        writer.Write("<?xml version=""1.0"" encoding=""UTF-8""?>" +
            "<kml xmlns=""http://www.opengis.net/kml/2.2"" xmlns:gx=""http://www.google.com/kml/ext/2.2"" xmlns:kml=""http://www.opengis.net/kml/2.2"" xmlns:atom=""http://www.w3.org/2005/Atom"">" +
            "<Document><name>Fsmaps.kml</name><StyleMap id=""msn_airports"">" + vbNewLine)
        writer.Write("<Pair>" + vbNewLine)
        writer.Write("<key>normal</key>" + vbNewLine)
        writer.Write("<styleUrl>#sn_airports</styleUrl>" + vbNewLine)
        writer.Write("</Pair>" + vbNewLine)
        writer.Write("<Pair>" + vbNewLine)
        writer.Write("<key>highlight</key>" + vbNewLine)
        writer.Write("<styleUrl>#sh_airports</styleUrl>" + vbNewLine)
        writer.Write("</Pair>" + vbNewLine)
        writer.Write("</StyleMap>" + vbNewLine)
        writer.Write("<Style id=""sh_airports"">" + vbNewLine)
        writer.Write("<IconStyle>" + vbNewLine)
        writer.Write("<Icon>" + vbNewLine)
        writer.Write("</Icon>" + vbNewLine)
        writer.Write("</IconStyle>" + vbNewLine)
        writer.Write("<BalloonStyle>" + vbNewLine)
        writer.Write("</BalloonStyle>" + vbNewLine)
        writer.Write("<ListStyle>" + vbNewLine)
        writer.Write("</ListStyle>" + vbNewLine)
        writer.Write("</Style>" + vbNewLine)
        writer.Write("<Style id=""sn_airports"">" + vbNewLine)
        writer.Write("<IconStyle>" + vbNewLine)
        writer.Write("<Icon>" + vbNewLine)
        writer.Write("</Icon>" + vbNewLine)
        writer.Write("</IconStyle>" + vbNewLine)
        writer.Write("<BalloonStyle>" + vbNewLine)
        writer.Write("</BalloonStyle>" + vbNewLine)
        writer.Write("<ListStyle>" + vbNewLine)
        writer.Write("</ListStyle>" + vbNewLine)
        writer.Write("</Style>" + vbNewLine)
        writer.Write("<Placemark>" + vbNewLine)
        writer.Write("<name></name>" + vbNewLine)
        writer.Write("<LookAt>" + vbNewLine)
        writer.Write("<longitude>" + Long_Txt.Text + "</longitude>" + vbNewLine)
        writer.Write("<latitude>" + Lat_Txt.Text + "</latitude>" + vbNewLine)
        ' The camera altitude comes from the received altitude when syncing is on, otherwise from
        ' the manual value.
        If SyncAlt_Chk.Checked = True Then
            writer.Write("<altitude>" + Alti_Txt.Text + "</altitude>" + vbNewLine)
        Else
            writer.Write("<altitude>" + AltiMapsValue_Txt.Text + "</altitude>" + vbNewLine)
        End If
        ' The camera follows the received heading, while tilt and range always come from the
        ' manual boxes.
        writer.Write("<heading>" + Direction_Txt.Text + "</heading>" + vbNewLine)
        writer.Write("<tilt>" + TiltMapsValue_Txt.Text + "</tilt>" + vbNewLine)
        writer.Write("<range>" + RangeMapsValue_Txt.Text + "</range>" + vbNewLine)
        writer.Write("<gx:altitudeMode>relativeToSeaFloor</gx:altitudeMode>" + vbNewLine)
        writer.Write("</LookAt>" + vbNewLine)
        writer.Write("<styleUrl>#msn_airports</styleUrl>" + vbNewLine)
        writer.Write("<Point>" + vbNewLine)
        writer.Write("<altitudeMode>relativeToGround</altitudeMode>" + vbNewLine)
        writer.Write("<gx:drawOrder>1</gx:drawOrder>" + vbNewLine)
        ' KML orders coordinates as longitude,latitude,altitude; the pin altitude is fixed at 79
        ' whatever the received altitude is.
        writer.Write("<coordinates>" + Long_Txt.Text + "," + Lat_Txt.Text + ",79</coordinates>" + vbNewLine)
        writer.Write("</Point>" + vbNewLine)
        writer.Write("</Placemark>" + vbNewLine)
        writer.Write("</Document>" + vbNewLine)
        writer.Write("</kml>" + vbNewLine)
        ' The writer is closed before the file is opened, so the opening application reads the
        ' complete document.
        writer.Close()
        Process.Start(KMLfile)
    End Sub
    '###### Refresh
    Private Sub RefreshMaps_Btn_Click(sender As Object, e As EventArgs) Handles RefreshMaps_Btn.Click
        ChargeMaps()
    End Sub
    '###### START or STOP and CLOSE
    Private Sub StartServer_Btn_Click(sender As Object, e As EventArgs) Handles StartServer_Btn.Click
        Try
            ' The first press starts the listener before enabling the timer; after that, pressing
            ' the same button exits.
            If Server_Status = "Enable_False" Then
                StartServer_Btn.Text = "Stop and Close"
                Server_Status = "Enable_True"
                StartServer_Btn.BackColor = Color.Red
                ServerSTART()
                TimO.Enabled = True
            Else
                ' The KML file is removed before End, because End ends the process without going
                ' through the form's close handler.
                If File.Exists(KMLfile) Then
                    File.Delete(KMLfile)
                End If
                End
            End If
        Catch ex As Exception
            AlertERROR("StartServer_Btn_Click", ex.Message + "--" + ex.GetType.ToString)
        End Try
    End Sub
    '###### Pause 
    Private Sub Pause_Btn_Click(sender As Object, e As EventArgs) Handles Pause_Btn.Click
        ' The button's own text holds the paused state; the listener keeps updating the boxes
        ' while the timer is stopped.
        If Pause_Btn.Text = "Pause" Then
            Pause_Btn.Text = "Return"
            TimO.Enabled = False
        Else
            Pause_Btn.Text = "Pause"
            TimO.Enabled = True
        End If
    End Sub
    '###### Timer
    Private Sub TimO_Tick(sender As Object, e As EventArgs) Handles TimO.Tick
        ' The text is converted implicitly to Double. At speed 0, only the first tick loads a map;
        ' any other speed reloads on every tick and sets the flag, so a later stop does not
        ' trigger another load.
        Dim GroundVelocity As Double = GroundVelocity_Txt.Text
        If GroundVelocity = 0 Then
            If VerifyFirstStart = 0 Then
                ChargeMaps()
                VerifyFirstStart = 1
            End If
        Else
            VerifyFirstStart = 1
            ChargeMaps()
        End If

    End Sub
    '###### STYLE Views
    Private Sub Aerial_Chk_CheckedChanged(sender As Object, e As EventArgs) Handles Aerial_Chk.CheckedChanged
        ' Setting the other box raises its handler, and that handler sets this box to the value it
        ' already has, so no further event fires. Example: unchecking Aerial checks Road, and
        ' StyleView ends as "r".
        If Aerial_Chk.Checked = True Then
            Road_Chk.Checked = False
            StyleView = "a"
        Else
            Road_Chk.Checked = True
            StyleView = "r"
        End If
    End Sub

    Private Sub Road_Chk_CheckedChanged(sender As Object, e As EventArgs) Handles Road_Chk.CheckedChanged
        If Road_Chk.Checked = True Then
            Aerial_Chk.Checked = False
            StyleView = "r"
        Else
            Aerial_Chk.Checked = True
            StyleView = "a"
        End If
    End Sub
    '###### Select Bing / earth
    Private Sub SelectBing_Chk_CheckedChanged(sender As Object, e As EventArgs) Handles SelectBing_Chk.CheckedChanged
        ' The tick interval is set when this source becomes the selected one.
        If SelectBing_Chk.Checked = True Then
            ' Bing refreshes every 3000 ms and Earth every 7000 ms.
            TimO.Interval = 3000
            SelectEarth_Chk.Checked = False
        Else
            SelectEarth_Chk.Checked = True
        End If
    End Sub

    Private Sub SelectEarth_Chk_CheckedChanged(sender As Object, e As EventArgs) Handles SelectEarth_Chk.CheckedChanged
        If SelectEarth_Chk.Checked = True Then
            TimO.Interval = 7000
            SelectBing_Chk.Checked = False
        Else
            SelectBing_Chk.Checked = True
        End If
    End Sub
    '###### Verif Update
    Private Sub UpdateVerif()
        ' The old copy has to be removed first, because this DownloadFile overload does not
        ' overwrite an existing file.
        If File.Exists(FolderTemp + "\" + NameFihUpdtSave) Then
            Kill(FolderTemp + "\" + NameFihUpdtSave)
        End If
        Try
            My.Computer.Network.DownloadFile(AdressFihUpdt, FolderTemp + "\" + NameFihUpdtSave)
            ' Encoding.Default reads the file with the system's default encoding.
            Using Reader As StreamReader = New StreamReader(FolderTemp + "\" + NameFihUpdtSave, System.Text.Encoding.Default)
                VerifUpdateWeb = Reader.ReadToEnd
            End Using
            ' The numeric value is compared with "0", so any other number, for example 1, offers
            ' the update.
            If VerifUpdateWeb <> VersionUpdt Then
                AnnonceUpdate()
            End If
        Catch ex As System.Net.WebException
            ' No connection (a WebException) leaves an empty file behind and informs the user.
            File.Create(FolderTemp + "\" + NameFihUpdtSave).Close()
            MessageBox.Show(messageUPDTerror, messageVerifUpdt, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            AlertERROR("UpdateVerif", ex.Message + "--" + ex.GetType.ToString)
        End Try
    End Sub
    '###### Annonce Update available
    Private Sub AnnonceUpdate()
        ' Choosing Yes opens the update page and ends the program; choosing No continues normally.
        Dim result As Integer = MessageBox.Show(message, caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Try
            If result = DialogResult.Yes Then
                Process.Start(SiteUpdt)
                End
            End If
        Catch ex As Exception
            ' Only the message is logged here, without the exception type that the other callers
            ' add.
            AlertERROR("AnnonceUpdate", ex.Message)
        End Try
    End Sub
    '###### Error 
    Public Function AlertERROR(numERROR As String, NotifERROR As String) As String
        ' Adds a separator-framed block (time, section name, message) to errorFile.log in the
        ' startup folder, then asks whether to open that log; it returns the section name
        ' unchanged.
        Dim MSgError As String = "Error! The program will continue.
Open, error log file?
[" + Application.StartupPath + "\errorFile.log]"
        Dim FormTitle As String = "MFS2020_Bing_Maps_Window - Error -"
        ' AppendText creates the log if it does not exist and otherwise adds to its end.
        Dim writer As StreamWriter = File.AppendText(Application.StartupPath + "\errorFile.log")
        writer.Write("----------------------------------------------------------------------------------")
        writer.WriteLine()
        writer.Write("Date: [ " & Date.Now & " ] | MFS2020_Bing_Maps_Window")
        writer.WriteLine()
        writer.Write("Error section [ " + numERROR + " ]")
        writer.WriteLine()
        writer.Write("Error message:
" + NotifERROR)
        writer.WriteLine()
        writer.Write("----------------------------------------------------------------------------------")
        writer.WriteLine()
        writer.Close()
        ' Yes opens the log with its associated application; No just returns, so the program
        ' continues.
        Dim MsgResult As Integer = MessageBox.Show(MSgError, FormTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Select Case MsgResult
            Case DialogResult.Yes
                Process.Start(Application.StartupPath + "\errorFile.log")
        End Select
        Return numERROR
    End Function
End Class
