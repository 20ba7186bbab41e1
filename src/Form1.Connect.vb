Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Async Sub Button1_Click_1() Handles Button1.Click
        If Textbox1.Text = "" Or Textbox2.Text = "" Then
            MsgBox("Please input your Account information", MsgBoxStyle.Critical)
            Return
        End If

        If BunifuSwitch2.Value = False Then
            recon_gtm.Enabled = False
        End If

        If messageholder.Text = "0" Then
        Else
            MsgBox(messageholder.Text, MsgBoxStyle.Information, Me.Text)
        End If

        Try
            FileOpen(1, Application.StartupPath & "\data\account.txt", OpenMode.Output)
        Catch

            MessageBox.Show("Error opening account.txt")
        End Try
        Try
            PrintLine(1, Textbox1.Text)
            Print(1, Textbox2.Text)
        Catch

            MessageBox.Show("Error writing file")
        End Try
        FileClose(1)

        If proxyholder.Text = "0" And OptionCheckbox.Checked = False Then
            bidek.Text = "1"
            Try
                FileOpen(3, Application.StartupPath & "\lib\" & "xFranz.dat", OpenMode.Output)
            Catch

            End Try
            Try
                PrintLine(3, serverholder.Text)
                PrintLine(3, serverholder.Text)
                Print(3, portholder.Text)
            Catch
            End Try

            FileClose(3)


            Try
                FileOpen(4, Application.StartupPath & "\lib\" & "payload.dat", OpenMode.Output)
            Catch
            End Try
            Try
                Print(4, payloadholder.Text)
            Catch
            End Try
            FileClose(4)
        Else
            Try
                FileOpen(5, Application.StartupPath & "\lib\" & "xFranz.dat", OpenMode.Output)
            Catch
            End Try
            Try
                PrintLine(5, serverholder.Text & sportholder.Text)
                PrintLine(5, proxyholder.Text)
                Print(5, portholder.Text)
            Catch
            End Try
            FileClose(5)

            Try
                FileOpen(6, Application.StartupPath & "\lib\" & "payload.dat", OpenMode.Output)
            Catch
            End Try
            Try
                Print(6, payloadholder.Text)
            Catch
            End Try
            FileClose(6)
        End If

        Try
            FileOpen(7, Application.StartupPath & "\data\" & "server.dat", OpenMode.Output)
        Catch
        End Try
        Try
            PrintLine(7, vpnServer.selectedIndex)
            Print(7, vpnNetwork.selectedIndex)
        Catch
        End Try
        FileClose(7)

        ''''special case
        If proxyholder.Text = "0" And BunifuSwitch1.Value = True And TextBox5.Text = "True" Then
            bidek.Text = "3"
            Try
                FileOpen(7, Application.StartupPath & "\lib\" & "custom-proxy.dat", OpenMode.Output)
            Catch
            End Try
            Try
                PrintLine(7, serverholder.Text & sportholder.Text)
                PrintLine(7, serverholder.Text)
                Print(7, portholder.Text)
            Catch
            End Try
            FileClose(7)
        End If

        If proxyholder.Text = "0" And BunifuSwitch1.Value = True And TextBox5.Text = "False" Then
            bidek.Text = "6"
            Try
                FileOpen(9, Application.StartupPath & "\lib\" & "custom-proxy.dat", OpenMode.Output)
            Catch
            End Try
            Try
                PrintLine(9, serverholder.Text)
                PrintLine(9, TextBox3.Text)
                Print(9, TextBox4.Text)
            Catch
            End Try
            FileClose(9)
        End If

        If BunifuDropdown2.selectedIndex = 0 Then
            If Button1.Text.ToLower.Trim = "connect" Then
                If bidek.Text = "1" Then

                    vpn = "--client --dev tun --remote " + serverholder.Text + " --proto tcp --port 443 --resolv-retry infinite --redirect-gateway def1 --tun-mtu 1470 --mssfix 1430 --tun-mtu-extra 32 --mute 3 --mute-replay-warnings --ca data\ca.crt --comp-lzo --auth-user-pass data\account.txt --verb 3 --keepalive 5 60 --reneg-sec 0 --float --ping-timer-rem --persist-key --persist-tun  --log data\log.txt --status data\stat.txt 3  --route-delay 2 --script-security 2 --http-proxy 127.0.0.1 8989 --http-proxy-retry --http-proxy-timeout 5 --route " + proxyholder.Text + " 255.255.255.0 net_gateway "
                ElseIf bidek.Text = "2" Then
                    vpn = "--client --dev tun --remote " + serverholder.Text + " --proto tcp --port 443 --resolv-retry infinite --redirect-gateway def1 --tun-mtu 1470 --mssfix 1430 --tun-mtu-extra 32 --mute 3 --mute-replay-warnings --ca data\ca.crt --comp-lzo --auth-user-pass data\account.txt --verb 3 --keepalive 5 60 --reneg-sec 0 --float --ping-timer-rem --persist-key --persist-tun --log data\log.txt  --status data\stat.txt 3  --route-delay 2 --script-security 2 --http-proxy 127.0.0.1 8989 --http-proxy-retry --http-proxy-timeout 5 --route " + proxyholder.Text + " 255.255.255.0 net_gateway "
                ElseIf bidek.Text = "3" Then
                    vpn = "--client --dev tun --remote " + serverholder.Text + " --proto tcp --port 443 --resolv-retry infinite --redirect-gateway def1 --tun-mtu 1470 --mssfix 1430 --tun-mtu-extra 32 --mute 3 --mute-replay-warnings --ca data\ca.crt --comp-lzo --auth-user-pass data\account.txt --verb 3 --keepalive 5 60 --reneg-sec 0 --float --ping-timer-rem --persist-key --persist-tun --log data\log.txt  --status data\stat.txt 3  --route-delay 2 --script-security 2 --http-proxy 127.0.0.1 8989 --http-proxy-retry --http-proxy-timeout 5 --route " + proxyholder.Text + " 255.255.255.0 net_gateway "
                ElseIf bidek.Text = "4" Then
                    vpn = "--client --dev tun --remote 127.0.0.1 --proto tcp --port 8080 --resolv-retry infinite --redirect-gateway def1 --tun-mtu 1470 --mssfix 1430 --tun-mtu-extra 32 --mute 3 --mute-replay-warnings --ca data\ca.crt --comp-lzo --auth-user-pass data\account.txt --verb 3 --keepalive 5 60 --reneg-sec 0 --float --ping-timer-rem --persist-key --persist-tun --log data\log.txt --status data\stat.txt 3  "
                ElseIf bidek.Text = "5" Then
                    vpn = "--client --dev tun --remote " + serverholder.Text + " --proto udp --port 9019 --resolv-retry infinite --redirect-gateway def1 --tun-mtu 1470 --mssfix 1430 --tun-mtu-extra 32 --mute 3 --mute-replay-warnings --ca data\ca.crt --comp-lzo --auth-user-pass data\account.txt --keepalive 5 60 --reneg-sec 0 --nobind --persist-key --persist-tun --log data\log.txt --status data\stat.txt 3  --route-delay 2 --verb 3"
                ElseIf bidek.Text = "6" Then
                    vpn = "--client --dev tun --remote " + serverholder.Text + " --proto tcp --port 443 --resolv-retry infinite --redirect-gateway def1 --tun-mtu 1470 --mssfix 1430 --tun-mtu-extra 32 --mute 3 --mute-replay-warnings --ca data\ca.crt --comp-lzo --auth-user-pass data\account.txt --verb 3 --keepalive 5 60 --reneg-sec 0 --float --ping-timer-rem --persist-key --persist-tun --log data\log.txt --status data\stat.txt 3  --route-delay 2 --script-security 2 --http-proxy 127.0.0.1 8989 --http-proxy-retry --http-proxy-timeout 5 --route " + proxyholder.Text + " 255.255.255.0 net_gateway "
                End If

                CloseButtons()

                Label8.Text = "Connecting"

                picgraph.Visible = True
                PictureBox1.Visible = False
                statuspanel2.Visible = True
                statuspanel2.BringToFront()
                frm_notification.Show()
                frm_notification.lbl(Color.Orange, "Connecting on Server: " & vpnServer.selectedValue)
                Focus()

                Shell(Application.StartupPath + "\bin\nmdvpn " & vpn, vbHide)
                If (BunifuSwitch1.Value) Then
                    Shell(Application.StartupPath + "\lib\c-payload.exe", vbHide)
                Else
                    Shell(Application.StartupPath + "\lib\x-injector.exe", vbHide)

                    mestart()
                End If


                Button1.Text = "Disconnect"
                picgraph.Visible = True
                PictureBox1.Visible = False

                TimerLog.Enabled = True
                tmrSR.Enabled = True

            Else
                Shell("cmd /c taskkill /f /im nmdvpn.exe", vbHide)
                Shell("cmd /c taskkill /f /im x-injector.exe", vbHide)
                Shell("cmd /c taskkill /f /im c-payload.exe", vbHide)
                Shell("cmd /c taskkill /f /im mestart.dll", vbHide)
                Shell("cmd /c taskkill /f /im ping.exe", vbHide)
                Shell("cmd /c taskkill /f /im stnlc.exe", vbHide)
                Shell("cmd /c taskkill /f /im Proxifier.exe", vbHide)

                Shell("cmd /c taskkill /f /im stunnel.exe", vbHide)
                picgraph.Visible = False
                PictureBox1.Visible = True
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
                OpenButtons()
                statuspanel2.Visible = False
                myLogs.Text = ""

            End If
        End If

        If BunifuDropdown2.selectedIndex = 1 Then
            If Button1.Text.ToLower.Trim = "connect" Then
                vpn = "--client --dev tun --remote " & serverholder.Text & " --proto udp --port 110 --resolv-retry infinite --redirect-gateway def1 --tun-mtu 1470 --mssfix 1430 --tun-mtu-extra 32 --mute 3 --mute-replay-warnings --ca data\ca.crt --comp-lzo --auth-user-pass data\account.txt --keepalive 5 60 --reneg-sec 0 --nobind --persist-key --persist-tun  --log data\log.txt --status data\stat.txt 3  --route-delay 2 --verb 3"
                CloseButtons()

                Label8.Text = "Connecting"
                picgraph.Visible = True
                PictureBox1.Visible = False
                statuspanel2.Visible = True
                statuspanel2.BringToFront()
                frm_notification.Show()
                frm_notification.lbl(Color.Orange, "Connecting on Server: " & vpnServer.selectedValue)
                Focus()

                Dim UdpProcess As New Process
                Dim UdpStartInfo As ProcessStartInfo = New ProcessStartInfo
                UdpStartInfo.UseShellExecute = False
                UdpStartInfo.CreateNoWindow = True
                UdpStartInfo.RedirectStandardError = True
                UdpStartInfo.RedirectStandardInput = True
                UdpStartInfo.RedirectStandardOutput = True
                UdpStartInfo.WindowStyle = ProcessWindowStyle.Hidden
                AddHandler UdpProcess.OutputDataReceived, AddressOf OutputHandler
                AddHandler UdpProcess.ErrorDataReceived, AddressOf OutputHandler
                UdpStartInfo.Arguments = vpn
                UdpStartInfo.FileName = Application.StartupPath + "\bin\nmdvpn.exe"
                UdpProcess.StartInfo = UdpStartInfo
                UdpProcess.Start()
                UdpProcess.BeginOutputReadLine()
                UdpProcess.BeginErrorReadLine()

                Button1.Text = "Disconnect"
                picgraph.Visible = True
                PictureBox1.Visible = False

                TimerLog.Enabled = True
                tmrSR.Enabled = True
            Else
                Shell("cmd /c taskkill /f /im nmdvpn.exe", vbHide)
                Shell("cmd /c taskkill /f /im x-injector.exe", vbHide)
                Shell("cmd /c taskkill /f /im c-payload.exe", vbHide)
                Shell("cmd /c taskkill /f /im mestart.dll", vbHide)
                Shell("cmd /c taskkill /f /im ping.exe", vbHide)
                Shell("cmd /c taskkill /f /im stnlc.exe", vbHide)
                Shell("cmd /c taskkill /f /im Proxifier.exe", vbHide)
                Shell("cmd /c taskkill /f /im stunnel.exe", vbHide)
                picgraph.Visible = False
                PictureBox1.Visible = True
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
                OpenButtons()
                statuspanel2.Visible = False
                myLogs.Text = ""

            End If
        End If

        If BunifuDropdown2.selectedIndex = 2 Then
            Try
                FileOpen(11, Application.StartupPath & "\lib\stunnel.conf", OpenMode.Output)
            Catch
                MessageBox.Show("Error opening filestunnel.conf")
            End Try

            Try
                PrintLine(11, "client = yes")
                PrintLine(11, "[openvpn]")
                PrintLine(11, "accept = 127.0.0.1:8080")
                PrintLine(11, "sni = " & sniholder.Text & ":443")
                Print(11, "connect = " & serverholder.Text & ":344")

            Catch
                MessageBox.Show("Error writing file")
            End Try

            FileClose(11)

            If Button1.Text.ToLower.Trim = "connect" Then
                vpn = "--client --dev tun --remote 127.0.0.1 --proto tcp --port 8080 --resolv-retry infinite --redirect-gateway def1 --tun-mtu 1470 --mssfix 1430 --tun-mtu-extra 32 --mute 3 --mute-replay-warnings --ca data\ca.crt --comp-lzo --auth-user-pass data\account.txt --verb 3 --keepalive 5 60 --reneg-sec 0 --float --ping-timer-rem --persist-key --persist-tun  --log data\log.txt --status data\stat.txt 3  "
                CloseButtons()

                Label8.Text = "Connecting"
                picgraph.Visible = True
                PictureBox1.Visible = False
                statuspanel2.Visible = True
                statuspanel2.BringToFront()
                frm_notification.Show()
                frm_notification.lbl(Color.Orange, "Connecting on Server: " & vpnServer.selectedValue)
                Focus()
                Shell(Application.StartupPath + "\lib\stunnel.exe -quiet " & ssl, vbHide)


                Dim SslProcess As New Process
                Dim SslStartInfo As ProcessStartInfo = New ProcessStartInfo
                SslStartInfo.UseShellExecute = False
                SslStartInfo.CreateNoWindow = True
                SslStartInfo.RedirectStandardError = True
                SslStartInfo.RedirectStandardInput = True
                SslStartInfo.RedirectStandardOutput = True
                SslStartInfo.WindowStyle = ProcessWindowStyle.Hidden
                AddHandler SslProcess.OutputDataReceived, AddressOf OutputHandler
                AddHandler SslProcess.ErrorDataReceived, AddressOf OutputHandler
                SslStartInfo.Arguments = vpn
                Dim AppDirectory As String = Application.StartupPath
                ssl = AppDirectory & "\lib\stunnel.conf"
                SslStartInfo.FileName = Application.StartupPath + "\bin\nmdvpn.exe"
                SslProcess.StartInfo = SslStartInfo
                SslProcess.Start()
                SslProcess.BeginOutputReadLine()
                SslProcess.BeginErrorReadLine()


                Button1.Text = "Disconnect"
                picgraph.Visible = True
                PictureBox1.Visible = False

                TimerLog.Enabled = True
                tmrSR.Enabled = True
            Else
                Shell("cmd /c taskkill /f /im nmdvpn.exe", vbHide)
                Shell("cmd /c taskkill /f /im x-injector.exe", vbHide)
                Shell("cmd /c taskkill /f /im c-payload.exe", vbHide)
                Shell("cmd /c taskkill /f /im mestart.dll", vbHide)
                Shell("cmd /c taskkill /f /im ping.exe", vbHide)
                Shell("cmd /c taskkill /f /im stnlc.exe", vbHide)
                Shell("cmd /c taskkill /f /im Proxifier.exe", vbHide)
                Shell("cmd /c taskkill /f /im stunnel.exe", vbHide)
                picgraph.Visible = False
                PictureBox1.Visible = True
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
                OpenButtons()
                statuspanel2.Visible = False
                myLogs.Text = ""

            End If
        End If

        If BunifuDropdown2.selectedIndex = 3 Then
            If Button1.Text.ToLower.Trim = "connect" Then
                Dim ServerHost, LoopbackAddress, ListenPort, ProxyPort As String
                ServerHost = serverholder.Text
                LoopbackAddress = "127.0.0.1"
                ListenPort = "1070"
                ProxyPort = "8989"

                Try
                    Bitvise.Kill()
                Catch BitviseKillException As Exception
                End Try
                Bitvise = New Process

                If BunifuSwitch1.Value = False Then
                    Shell(Application.StartupPath + "\lib\x-injector.exe", vbHide)
                End If
                If BunifuSwitch1.Value = True Then
                    Shell(Application.StartupPath + "\lib\x-injector.exe", vbHide)
                End If
                Dim BitviseStartInfo As New ProcessStartInfo()
                BitviseStartInfo.UseShellExecute = False
                BitviseStartInfo.CreateNoWindow = True
                BitviseStartInfo.RedirectStandardInput = True
                BitviseStartInfo.RedirectStandardOutput = True
                BitviseStartInfo.WindowStyle = ProcessWindowStyle.Hidden
                BitviseStartInfo.Arguments = Textbox1.Text & "@" & ServerHost.Trim & ":22 -pw=" & Textbox2.Text.Trim & " -proxy=Y -proxyType=HTTP -proxyServer=" + LoopbackAddress + ":" + ProxyPort + " -proxyPort=" + ProxyPort + " -proxyFwding=y -proxyListIntf=" + LoopbackAddress + " -proxyListPort=" + ListenPort
                BitviseStartInfo.FileName = "bin/stnlc.exe"
                Bitvise.StartInfo = BitviseStartInfo
                AddHandler Bitvise.OutputDataReceived, AddressOf OutputHandler
                Dim Authenticated As Task(Of Boolean) = SshAuthenticated(Bitvise)
                Bitvise.Start()
                Bitvise.BeginOutputReadLine()
                Bitvise.StandardInput.WriteLine("S")
                statuspanel2.Visible = True
                tmrSR.Enabled = True
                Shell(Application.StartupPath + "\Proxifier\Proxifier.exe", vbHide)
                TimerLog.Enabled = False
                frm_notification.Show()
                frm_notification.lbl(Color.Orange, "Connecting.")
                Me.Label8.Text = "Connecting"
                Button1.Text = "Disconnect"
                If Not Await Authenticated Then Return
                frm_notification.Show()
                frm_notification.lbl(Color.Green, "You Are now Connected.")
                Focus()
                tmrElapsed.Start()
                stopwatch.Start()
                Me.Label8.Text = "Connected"
                picgraph.Visible = True
                PictureBox1.Visible = False
                tmrSR.Start()
            Else
                Shell("cmd /c taskkill /f /im nmdvpn.exe", vbHide)
                Shell("cmd /c taskkill /f /im x-injector.exe", vbHide)
                Shell("cmd /c taskkill /f /im c-payload.exe", vbHide)
                Shell("cmd /c taskkill /f /im mestart.dll", vbHide)
                Shell("cmd /c taskkill /f /im ping.exe", vbHide)
                Shell("cmd /c taskkill /f /im stnlc.exe", vbHide)
                Shell("cmd /c taskkill /f /im Proxifier.exe", vbHide)
                Shell("cmd /c taskkill /f /im stunnel.exe", vbHide)
                Button1.Text = "Connect"
                picgraph.Visible = False
                PictureBox1.Visible = True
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
                OpenButtons()
                statuspanel2.Visible = False
                myLogs.Text = ""

            End If
        End If

        If BunifuDropdown2.selectedIndex = 4 Then

            Try
                FileOpen(11, Application.StartupPath & "\lib\stunnel.conf", OpenMode.Output)
            Catch
                MessageBox.Show("Error opening filestunnel.conf")
            End Try

            Try
                PrintLine(11, "client = yes")
                PrintLine(11, "[ssh]")
                PrintLine(11, "accept = 127.0.0.1:8080")
                PrintLine(11, "sni = " & sniholder.Text & ":443")
                Print(11, "connect = " & serverholder.Text & ":333")
            Catch
                MessageBox.Show("Error writing file")
            End Try
            FileClose(11)

            If Button1.Text.ToLower.Trim = "connect" Then
                Dim TunnelListenAddress, TunnelLocalAddress, TunnelListenPort As String
                TunnelLocalAddress = "127.0.0.1"
                TunnelListenAddress = "127.0.0.1"
                TunnelListenPort = "1070"
                Try
                    Bitvise.Kill()
                Catch TunnelKillException As Exception
                End Try

                Bitvise = New Process
                Shell(Application.StartupPath + "\lib\stunnel.exe", vbHide)

                Dim TunnelStartInfo As New ProcessStartInfo()
                TunnelStartInfo.UseShellExecute = False
                TunnelStartInfo.CreateNoWindow = True
                TunnelStartInfo.RedirectStandardInput = True
                TunnelStartInfo.RedirectStandardOutput = True
                TunnelStartInfo.WindowStyle = ProcessWindowStyle.Hidden
                TunnelStartInfo.Arguments = Textbox1.Text & "@" & TunnelLocalAddress & ":8080 -pw=" & Textbox2.Text.Trim & " -proxyFwding=y -proxyListIntf=" + TunnelListenAddress + " -proxyListPort=" + TunnelListenPort
                TunnelStartInfo.FileName = "bin/stnlc.exe"
                Bitvise.StartInfo = TunnelStartInfo
                AddHandler Bitvise.OutputDataReceived, AddressOf OutputHandler
                Dim Authenticated As Task(Of Boolean) = SshAuthenticated(Bitvise)
                Bitvise.Start()
                Bitvise.BeginOutputReadLine()
                Bitvise.StandardInput.WriteLine("S")
                statuspanel2.Visible = True
                tmrSR.Enabled = True
                Shell(Application.StartupPath + "\Proxifier\Proxifier.exe", vbHide)

                TimerLog.Enabled = False
                Me.Label8.Text = "Connecting"
                Button1.Text = "Disconnect"
                If Not Await Authenticated Then Return
                NotifyIcon1.Visible = True
                NotifyIcon1.BalloonTipText = "You're now Connected."
                NotifyIcon1.ShowBalloonTip(2000)
                tmrElapsed.Start()
                stopwatch.Start()
                Me.Label8.Text = "Connected"
                frm_notification.Show()
                frm_notification.lbl(Color.Orange, "Connecting.")
                frm_notification.Show()
                frm_notification.lbl(Color.Green, "You Are now Connected.")
                Focus()
                picgraph.Visible = True
                PictureBox1.Visible = False
                tmrSR.Start()
            Else
                Shell("cmd /c taskkill /f /im nmdvpn.exe", vbHide)
                Shell("cmd /c taskkill /f /im x-injector.exe", vbHide)
                Shell("cmd /c taskkill /f /im c-payload.exe", vbHide)
                Shell("cmd /c taskkill /f /im mestart.dll", vbHide)
                Shell("cmd /c taskkill /f /im ping.exe", vbHide)
                Shell("cmd /c taskkill /f /im stnlc.exe", vbHide)
                Shell("cmd /c taskkill /f /im Proxifier.exe", vbHide)
                Shell("cmd /c taskkill /f /im stunnel.exe", vbHide)

                Button1.Text = "Connect"

                picgraph.Visible = False
                PictureBox1.Visible = True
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
                OpenButtons()
                statuspanel2.Visible = False
                myLogs.Text = ""

            End If
        End If

    End Sub

End Class
