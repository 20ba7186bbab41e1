Imports System.Net
Imports System.IO
Imports Newtonsoft.Json.Linq

'This part of the Form1 handles the event/logs from nmdvpn.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'LOG HOLDER
    Private Sub logholder_TextChanged(sender As Object, e As EventArgs) Handles logholder.TextChanged

        ' Only the last 28 characters of the log are kept, and the checks below compare
        ' against that tail. A matching tail is 26 visible characters plus CR LF. For example,
        ' "ization Sequence Completed" (26) followed by Chr(13) Chr(10) makes 28, so a line
        ' that isn't the last one, or that lacks CR LF, never matches.
        lblCon.Text = Microsoft.VisualBasic.Right(logholder.Text, 28)

        Try
            ' Opening log.txt for Output truncates it to zero length, so it is emptied every
            ' time logholder changes. Any error here is ignored.
            FileOpen(FreeFile, Application.StartupPath & "\data\log.txt", OpenMode.Output)
            FileClose()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' While a connection starts, what nmdvpn has logged since the last read goes to myLogs and to
    ''' logholder, whose handler keeps its tail and empties the log.
    ''' </summary>
    Private Sub TimerLog_Tick(sender As Object, e As EventArgs) Handles TimerLog.Tick
        Try
            Dim log As String = File.ReadAllText(Application.StartupPath & "\data\log.txt")
            myLogs.AppendText(log)
            logholder.Text = log
        Catch ex As Exception
        End Try
    End Sub
    'LOG HOLDER2
    Private Sub lblCon_TextChanged(sender As Object, e As EventArgs) Handles lblCon.TextChanged

        ' This tail marks the tunnel restarting. The panel goes back to "Connecting", the
        ' elapsed clock is zeroed, and the keep-alive ping from the previous connection is
        ' stopped.
        If lblCon.Text = "Restart pause, 5 second(s)" & Chr(13) & Chr(10) Then
            Label8.Text = "Connecting"
            statuspanel2.Visible = True
            statuspanel2.BringToFront()
            LabelElapsed.Text = "00:00:00"
            tmrElapsed.Stop()
            stopwatch.Stop()
            stopwatch.Reset()
            Shell("cmd /c taskkill /f /im ping.exe", AppWinStyle.Hide)


        End If

        If lblCon.Text = "00 Connection Established'" & Chr(13) & Chr(10) Or lblCon.Text = "00 connection established'" & Chr(13) & Chr(10) Or lblCon.Text = "00 Connection established'" & Chr(13) & Chr(10) Or lblCon.Text = "eturned: 'HTTP/1.1 200 OK'" & Chr(13) & Chr(10) Or lblCon.Text = "eturned: 'HTTP/1.0 200 OK'" & Chr(13) & Chr(10) Then
            Label8.Text = "Tcp connection established."

        End If
        If lblCon.Text = "che option to prevent this" & Chr(13) & Chr(10) Then
            Label8.Text = "Verifying Your Account"

        End If
        If lblCon.Text = "admin@BradeMex Main.info" & Chr(13) & Chr(10) Then
            Label8.Text = "Verify ok"

        End If
        If lblCon.Text = "tiated with 127.0.0.1:8080" & Chr(13) & Chr(10) Then
            Label8.Text = "Please wait..."

        End If
        ' "Initialization Sequence Completed" is the point treated as connected. From here the
        ' elapsed timer runs and log polling stops.
        If lblCon.Text = "ization Sequence Completed" & Chr(13) & Chr(10) Then
            Label8.Text = "Connected"

            ' The ping is started with -t, so it runs until killed. That is why ping.exe is
            ' killed on restart, on process exit and on disconnect.
            If pingholder.Text = "True" Then
                Shell("cmd /c ping " & ConfigurationManager.AppSettings("KeepAliveHost") & " -t", AppWinStyle.Hide)
            Else
            End If
            TimerLog.Enabled = False
            Label8.Text = "Connected"
            frm_notification.Show()
            frm_notification.lbl(Color.Green, "You are now connected")
            tmrElapsed.Start()
            stopwatch.Start()
            Label8.Text = "Connected"
            Try
                ' The log is truncated again so the completed line is not read a second time.
                FileOpen(FreeFile, Application.StartupPath & "\data\log.txt", OpenMode.Output)
                FileClose()
            Catch ex As Exception
            End Try


        End If
        ' The tunnel process exiting is reported to the user as an authentication failure.
        ' Helper processes are killed and the connection display is reset to its idle values.
        If lblCon.Text = " received, process exiting" & Chr(13) & Chr(10) Then
            Shell("cmd /c taskkill /f /im nmdvpn.exe", AppWinStyle.Hide)
            Shell("cmd /c taskkill /f /im x-injector.exe", AppWinStyle.Hide)
            Shell("cmd /c taskkill /f /im mestart.dll", AppWinStyle.Hide)
            Shell("cmd /c taskkill /f /im ping.exe", AppWinStyle.Hide)
            Button1.Text = "Connect"
            TimerLog.Enabled = False
            LabelElapsed.Text = "00:00:00"
            LabelSent.Text = "0 Bytes"
            LabelRecieve.Text = "0 Bytes"
            tmrSR.Enabled = False
            LabelElapsed.Text = "00:00:00"
            tmrElapsed.Stop()
            stopwatch.Stop()
            stopwatch.Reset()
            OpenButtons()
            statuspanel2.Visible = False

            myLogs.Text = ""

            frm_notification.Show()
            frm_notification.lbl(Color.Red, "🙁🙁Authentication Failed")
            picgraph.Visible = False
            PictureBox1.Visible = True
            Focus()
        End If


    End Sub
    'SHOWING OF LOGS
    Private Sub Label13_Click(sender As Object, e As EventArgs)
        ' A form height of 426 with the panel top at 390 leaves 36 px at the bottom for
        ' menupanel.
        Me.Height = 426
        menupanel.Location = New Point(-3, 390)

    End Sub

    Private Sub autherror1_Click(sender As Object, e As EventArgs)
        Me.Height = 426
        menupanel.Location = New Point(-3, 390)
    End Sub

    Private Sub autherror2_Click(sender As Object, e As EventArgs)
        Me.Height = 426
        menupanel.Location = New Point(-3, 390)
    End Sub

    Private Sub Label12_Click(sender As Object, e As EventArgs)
        Me.Height = 426
        menupanel.Location = New Point(-3, 390)
    End Sub

    Private Sub loginerror1_Click(sender As Object, e As EventArgs)
        Me.Height = 426
        menupanel.Location = New Point(-3, 390)
    End Sub

    Private Sub loginerror2_Click(sender As Object, e As EventArgs)
        Me.Height = 426
        menupanel.Location = New Point(-3, 390)
    End Sub

    Private Sub BunifuImageButton3_Click(sender As Object, e As EventArgs) Handles BunifuImageButton3.Click
        formlogs.Show()
    End Sub

    Private Sub BunifuImageButton1_Click(sender As Object, e As EventArgs) Handles BunifuImageButton1.Click

        ' Button1's caption serves as the connection state. While it reads "Disconnect",
        ' quitting is refused so the tunnel is not left running.
        If Button1.Text = "Disconnect" Then
            frm_notification.Show()
            frm_notification.lbl(Color.Red, "Disconnect first before quitting.")
            Exit Sub
        Else
            ' Every helper that a connection may have started is killed before the window
            ' closes. taskkill on a process that is not running only fails in its own hidden
            ' window.
            Shell("cmd /c taskkill /f /im nmdvpn.exe", AppWinStyle.Hide)
            Shell("cmd /c taskkill /f /im x-injector.exe", AppWinStyle.Hide)
            Shell("cmd /c taskkill /f /im c-payload.exe", AppWinStyle.Hide)
            Shell("cmd /c taskkill /f /im mestart.dll", AppWinStyle.Hide)
            Shell("cmd /c taskkill /f /im ping.exe", AppWinStyle.Hide)
            Shell("cmd /c taskkill /f /im stnlc.exe", AppWinStyle.Hide)
            Shell("cmd /c taskkill /f /im Proxifier.exe", AppWinStyle.Hide)
            NotifyIcon1.Dispose()
            Me.Close()
            Application.Exit()


            myLogs.Text = ""
        End If
    End Sub

    Private Sub BunifuImageButton2_Click(sender As Object, e As EventArgs) Handles BunifuImageButton2.Click
        WindowState = FormWindowState.Minimized
    End Sub

    Private Sub BunifuImageButton5_Click(sender As Object, e As EventArgs) Handles BunifuImageButton5.Click
        frmSettings.ShowDialog()
    End Sub

    ''' <summary>
    ''' With BunifuSwitch1 on, proxyholder is set to "0" and the network list is locked. With it
    ''' off, the network list can be chosen again.
    ''' </summary>
    Private Sub cp1_OnChange(sender As Object, e As EventArgs) Handles cp1.OnChange
        If BunifuSwitch1.Value = True Then
            proxyholder.Text = "0"
            vpnNetwork.Enabled = False
        Else
            vpnNetwork.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Every edit turns masking back on, even after ChromeCheckbox1 has unmasked the field.
    ''' </summary>
    Private Sub Textbox2_OnValueChanged(sender As Object, e As EventArgs) Handles Textbox2.OnValueChanged
        Textbox2.isPassword = True
    End Sub

    'UPDATE CHECK
    Public Sub UpdateJ(Optional showf As Boolean = True)

    End Sub

    Private Sub BunifuImageButton6_Click(sender As Object, e As EventArgs) Handles BunifuImageButton6.Click, BunifuImageButton4.Click
        MsgBox("Checking updates, please wait.", vbInformation, "BradeMex Main")

        Dim resp As System.Net.HttpWebResponse = Nothing
        Dim reader As System.IO.StreamReader
        Try
            ' The body of the response is stored as the online version text in updateholder.
            Dim req As System.Net.HttpWebRequest = DirectCast(System.Net.WebRequest.Create(ConfigurationManager.AppSettings("UpdateService")), System.Net.HttpWebRequest)

            resp = DirectCast(req.GetResponse(), System.Net.HttpWebResponse)

            reader = New System.IO.StreamReader(resp.GetResponseStream())
            Dim sourcess As String = reader.ReadToEnd

            updateholder.Text = sourcess
        Catch ex As Exception

            ' On any failure to fetch, updateholder keeps its earlier text.
            MsgBox("Please check your internet connection.", vbInformation, "Unable to Connect")
        Finally
            ' The response is closed whether or not reading succeeded.
            If resp IsNot Nothing Then
                resp.Close()
            End If
        End Try

        ' offver is the version read from the local JSON "Version" entry. This comparison runs
        ' even after a failed fetch.
        If onver.Text = offver.Text Then
            MsgBox("No Updates Available", vbInformation, "BradeMex Main")

        Else

        End If
    End Sub

    ''' <summary>
    ''' The online version file has the "Version" form of the server config; its name goes to onver.
    ''' </summary>
    Private Sub updateholder_TextChanged(sender As Object, e As EventArgs) Handles updateholder.TextChanged
        Try
            For Each item As JObject In JObject.Parse(updateholder.Text)("Version")
                onver.Text = item("Name")
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub onver_TextChanged(sender As Object, e As EventArgs) Handles onver.TextChanged
        If onver.Text <> offver.Text Then
            MsgBox("A newer version is out: BradeMex Main v" & onver.Text, vbInformation, "BradeMex Main")
        End If
    End Sub

    Private Sub ShowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowToolStripMenuItem.Click
        Show()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        ' The same helpers are killed here as in BunifuImageButton1_Click. Unlike that
        ' handler, this one does not check Button1 first.
        Shell("cmd /c taskkill /f /im nmdvpn.exe", AppWinStyle.Hide)
        Shell("cmd /c taskkill /f /im x-injector.exe", AppWinStyle.Hide)
        Shell("cmd /c taskkill /f /im c-payload.exe", AppWinStyle.Hide)
        Shell("cmd /c taskkill /f /im mestart.dll", AppWinStyle.Hide)
        Shell("cmd /c taskkill /f /im ping.exe", AppWinStyle.Hide)
        Shell("cmd /c taskkill /f /im stnlc.exe", AppWinStyle.Hide)
        Shell("cmd /c taskkill /f /im Proxifier.exe", AppWinStyle.Hide)
        NotifyIcon1.Dispose()
        Me.Close()
        Application.Exit()
        myLogs.Text = ""
    End Sub

    ''' <summary>
    ''' Unlike the exit path, this stops the helpers but keeps the window open. It clears both
    ''' log fields and collapses the form to its short layout.
    ''' </summary>
    Private Sub DisconnectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisconnectToolStripMenuItem.Click
        Shell("cmd /c taskkill /f /im nmdvpn.exe", AppWinStyle.Hide)
        Shell("cmd /c taskkill /f /im x-injector.exe", AppWinStyle.Hide)
        Shell("cmd /c taskkill /f /im c-payload.exe", AppWinStyle.Hide)
        Shell("cmd /c taskkill /f /im ping.exe", AppWinStyle.Hide)
        Shell("cmd /c taskkill /f /im mestart.dll", AppWinStyle.Hide)
        Shell("cmd /c taskkill /f /im stnlc.exe", AppWinStyle.Hide)
        Shell("cmd /c taskkill /f /im Proxifier.exe", AppWinStyle.Hide)
        Shell("cmd /c taskkill /f /im stunnel.exe", AppWinStyle.Hide)

        Button1.Text = "Connect"
        TimerLog.Enabled = False
        logholder.Text = ""
        lblCon.Text = ""
        LabelElapsed.Text = "00:00:00"
        LabelSent.Text = "0 Bytes"
        LabelRecieve.Text = "0 Bytes"
        tmrSR.Enabled = False
        LabelElapsed.Text = "00:00:00"
        tmrElapsed.Stop()
        stopwatch.Stop()
        stopwatch.Reset()
        Me.Height = 426
        menupanel.Location = New Point(-3, 390)

        statuspanel2.Visible = False
        myLogs.Text = ""
        picgraph.Visible = False
        PictureBox1.Visible = True
        OpenButtons()

    End Sub

    ' ADJUST MODE
    Private Sub BunifuDropdown1_onItemSelected(sender As Object, e As EventArgs) Handles BunifuDropdown1.onItemSelected
        ' All holder lists are cleared together because they are parallel. Item i of
        ' vpnNetwork matches item i of proxyholder, portholder, payloadholder, sniholder and
        ' messageholder. Item i of vpnServer matches item i of serverholder. Reloading one
        ' without the others would break that pairing.
        vpnServer.Clear()
        vpnNetwork.Clear()
        proxyholder.Items.Clear()
        portholder.Items.Clear()
        payloadholder.Items.Clear()
        messageholder.Items.Clear()
        serverholder.Items.Clear()
        sniholder.Items.Clear()
        ' The chosen tier decides which top-level key fills the server list. "Networks" and
        ' "Version" are read the same way for every tier.
        If BunifuDropdown1.selectedValue = "VIP" Then
            Try
                Dim jsondata As String = jsonreader.Text
                Dim obj As JObject = Nothing

                obj = JObject.Parse(jsondata)
                Dim props As List(Of JToken) = obj.Children().ToList

                For Each Prop As JProperty In props
                    Prop.CreateReader()
                    Select Case Prop.Name
                        Case "VIP"
                            ' Every element of the array must be a JSON object, or the cast
                            ' throws and the Catch below shows "Invalid Json File". Lists
                            ' filled before the throw are left as they are.
                            For Each item As JObject In Prop.Values

                                Dim sName As String = item("Name")
                                Dim sIp As String = item("Ip")
                                Me.vpnServer.AddItem(sName)
                                Me.serverholder.Items.Add(sIp)
                            Next

                        Case "Networks"
                            For Each item As JObject In Prop.Values
                                Dim sName As String = item("Name")
                                Dim sProxy As String = item("Proxy")
                                Dim sPort As String = item("Port")
                                Dim sPayload As String = item("Payload")
                                Dim ssni As String = item("sni")
                                Dim sMsg As String = item("Message")
                                Me.vpnNetwork.AddItem(sName)
                                Me.proxyholder.Items.Add(sProxy)
                                Me.portholder.Items.Add(sPort)
                                Me.payloadholder.Items.Add(sPayload)
                                Me.sniholder.Items.Add(ssni)
                                Me.messageholder.Items.Add(sMsg)
                            Next
                        Case "Version"
                            For Each item As JObject In Prop.Values

                                ' If "Version" holds more than one entry, the last one sets
                                ' ValueLabel and offver.
                                Dim verCheck As String = item("Name")
                                Me.ValueLabel.Text = ("BradeMex Main v" & verCheck)
                                Me.offver.Text = verCheck
                            Next

                    End Select

                Next
                ' Both lists start on their first entry so the holder selections have a
                ' defined index.
                vpnServer.selectedIndex = 0
                vpnNetwork.selectedIndex = 0
            Catch
                MsgBox("Invalid Json File", vbCritical, "Error")
            Finally

            End Try

        End If
        If BunifuDropdown1.selectedValue = "Private" Then
            Try
                Dim jsondata As String = jsonreader.Text
                Dim obj As JObject = Nothing

                obj = JObject.Parse(jsondata)
                Dim props As List(Of JToken) = obj.Children().ToList

                For Each Prop As JProperty In props
                    Prop.CreateReader()
                    Select Case Prop.Name
                        Case "Private"
                            For Each item As JObject In Prop.Values

                                Dim sName As String = item("Name")
                                Dim sIp As String = item("Ip")
                                Me.vpnServer.AddItem(sName)
                                Me.serverholder.Items.Add(sIp)
                            Next

                        Case "Networks"
                            For Each item As JObject In Prop.Values
                                Dim sName As String = item("Name")
                                Dim sProxy As String = item("Proxy")
                                Dim sPort As String = item("Port")
                                Dim sPayload As String = item("Payload")
                                Dim ssni As String = item("sni")
                                Dim sMsg As String = item("Message")
                                Me.vpnNetwork.AddItem(sName)
                                Me.proxyholder.Items.Add(sProxy)
                                Me.portholder.Items.Add(sPort)
                                Me.payloadholder.Items.Add(sPayload)
                                Me.sniholder.Items.Add(ssni)
                                Me.messageholder.Items.Add(sMsg)
                            Next
                        Case "Version"
                            For Each item As JObject In Prop.Values

                                Dim verCheck As String = item("Name")
                                Me.ValueLabel.Text = ("BradeMex Main v" & verCheck)
                                Me.offver.Text = verCheck
                            Next

                    End Select

                Next
                vpnServer.selectedIndex = 0
                vpnNetwork.selectedIndex = 0
            Catch
                MsgBox("Invalid Json File", vbCritical, "Error")
            Finally

            End Try

        End If
        If BunifuDropdown1.selectedValue = "Premium" Then

            Try
                Dim jsondata As String = jsonreader.Text
                Dim obj As JObject = Nothing

                obj = JObject.Parse(jsondata)
                Dim props As List(Of JToken) = obj.Children().ToList

                For Each Prop As JProperty In props
                    Prop.CreateReader()
                    Select Case Prop.Name
                        Case "Premium"
                            For Each item As JObject In Prop.Values

                                Dim sName As String = item("Name")
                                Dim sIp As String = item("Ip")
                                Me.vpnServer.AddItem(sName)
                                Me.serverholder.Items.Add(sIp)
                            Next

                        Case "Networks"
                            For Each item As JObject In Prop.Values
                                Dim sName As String = item("Name")
                                Dim sProxy As String = item("Proxy")
                                Dim sPort As String = item("Port")
                                Dim sPayload As String = item("Payload")
                                Dim ssni As String = item("sni")
                                Dim sMsg As String = item("Message")
                                Me.vpnNetwork.AddItem(sName)
                                Me.proxyholder.Items.Add(sProxy)
                                Me.portholder.Items.Add(sPort)
                                Me.payloadholder.Items.Add(sPayload)
                                Me.sniholder.Items.Add(ssni)
                                Me.messageholder.Items.Add(sMsg)

                            Next
                        Case "Version"
                            For Each item As JObject In Prop.Values

                                Dim verCheck As String = item("Name")
                                Me.ValueLabel.Text = ("BradeMex Main v" & verCheck)
                                Me.offver.Text = verCheck
                            Next

                    End Select

                Next
                vpnServer.selectedIndex = 0
                vpnNetwork.selectedIndex = 0
            Catch
                MsgBox("Invalid Json File", vbCritical, "Error")
            Finally

            End Try

        End If

    End Sub
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        killsniffer()
    End Sub

    Private Sub killsniffer()
        For Each sniffer As String In {"Wireshark.exe", "Fiddler.exe", "Charles.exe", "HTTPDebuggerUI.exe", "NetworkMiner.exe"}
            Shell("cmd /c taskkill /f /im " & sniffer, AppWinStyle.Hide)
        Next
    End Sub

    ''' <summary>
    ''' Each change of op1 appends another "Premium" entry, so repeated changes add duplicates.
    ''' </summary>
    Private Sub op1_TextChanged(sender As Object, e As EventArgs) Handles op1.TextChanged
        BunifuDropdown1.AddItem("Premium")
        BunifuDropdown1.selectedIndex = 0

    End Sub

    Private Sub op2_TextChanged(sender As Object, e As EventArgs) Handles op2.TextChanged
        ' Index 1 assumes exactly one item, "Premium", was added before this one.
        BunifuDropdown1.AddItem("VIP")
        BunifuDropdown1.selectedIndex = 1

    End Sub

    ''' <summary>
    ''' This relies on serverholder having been filled in the same order as vpnServer, so equal
    ''' indexes name the same server.
    ''' </summary>
    Private Sub vpnServer_onItemSelected(sender As Object, e As EventArgs) Handles vpnServer.onItemSelected
        serverholder.SelectedIndex = vpnServer.selectedIndex
    End Sub

    ''' <summary>
    ''' Offers the tiers that the server config holds: each op handler adds its tier to
    ''' BunifuDropdown1.
    ''' </summary>
    Private Sub jsonreader_TextChanged(sender As Object, e As EventArgs) Handles jsonreader.TextChanged
        Try
            Dim tiers As JObject = JObject.Parse(jsonreader.Text)
            If tiers("Premium") IsNot Nothing Then op1.Text = "Premium"
            If tiers("VIP") IsNot Nothing Then op2.Text = "VIP"
            If tiers("Private") IsNot Nothing Then op3.Text = "Private"
        Catch
            MsgBox("Invalid Json File", vbCritical, "Error")
        End Try
    End Sub

    Private Sub vpnNetwork_onItemSelected(sender As Object, e As EventArgs) Handles vpnNetwork.onItemSelected
        proxyholder.SelectedIndex = vpnNetwork.selectedIndex
        portholder.SelectedIndex = vpnNetwork.selectedIndex
        payloadholder.SelectedIndex = vpnNetwork.selectedIndex
        sniholder.SelectedIndex = vpnNetwork.selectedIndex
        messageholder.SelectedIndex = vpnNetwork.selectedIndex
    End Sub

    Private Sub ChromeCheckbox1_Click(sender As Object, e As EventArgs) Handles ChromeCheckbox1.Click
        ' A checked box shows the text in clear, and an unchecked box masks it.
        Textbox2.isPassword = Not ChromeCheckbox1.Checked
        Textbox2.Update()
    End Sub


End Class
