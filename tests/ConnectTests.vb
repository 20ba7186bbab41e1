Imports System.Collections.Generic
Imports System.IO

Public Class ConnectTests
    Private ReadOnly main As BradeMex.Form1 = Form()
    Private ReadOnly App As String = Application.StartupPath

    Private Sub Connect(mode As Integer, network As Integer, Optional password As String = "demo123")
        OnUi(Sub()
                 main.Textbox1.Text = "demo"
                 main.Textbox2.Text = password
                 main.BunifuDropdown1.selectedIndex = 0
                 main.vpnNetwork.selectedIndex = network
                 main.BunifuDropdown2.selectedIndex = mode
                 main.Button1.PerformClick()
             End Sub)
    End Sub

    Private Sub Disconnect()
        OnUi(Sub() main.Button1.PerformClick())
        Assert.Equal("Connect", OnUi(Function() main.Button1.Text))
        Assert.False(OnUi(Function() main.statuspanel2.Visible OrElse main.vpnServer.Enabled = False))
        Settle()
    End Sub

    Private Function Notice() As String
        Return OnUi(Function() BradeMex.My.MyProject.Forms.frm_notification.Controls(0).Text)
    End Function

    <Fact>
    Public Sub HttpProxyModeConnectsThroughNmdvpnAndTheInjector()
        Connect(0, 0)
        Assert.Equal("demo" & vbCrLf & "demo123", File.ReadAllText(App & "/data/account.txt"))
        Assert.Equal({"sg1.premium.brademex.example", "proxy.mobile.example", "8080"}, File.ReadAllText(App & "/lib/xFranz.dat").Split({vbCrLf}, StringSplitOptions.None))
        Assert.StartsWith("CONNECT", File.ReadAllText(App & "/lib/payload.dat"))
        Assert.Equal(" 0 " & vbCrLf & " 0 ", File.ReadAllText(App & "/data/server.dat"))
        Assert.False(OnUi(Function() main.vpnServer.Enabled))
        Assert.True(WaitFor(Function() main.Label8.Text = "Connected"))
        Assert.Equal("You are now connected", Notice())
        Assert.True(Running("nmdvpn") AndAlso Running("x-injector.exe") AndAlso Running("mestart.dll"))
        Assert.Contains("Initialization Sequence Completed", OnUi(Function() main.myLogs.Text))
        Disconnect()
    End Sub

    <Fact>
    Public Sub CustomPayloadSwitchWritesTheCustomProxyAndStartsCPayload()
        Click(main.BunifuSwitch1)
        Connect(0, 1)
        Assert.Equal("sg1.premium.brademex.example|sg1.premium.brademex.example|443".Split("|"c), File.ReadAllText(App & "/lib/custom-proxy.dat").Split({vbCrLf}, StringSplitOptions.None))
        Assert.True(WaitFor(Function() main.Label8.Text = "Connected"))
        Assert.True(Running("c-payload.exe"))
        Disconnect()
        Click(main.BunifuSwitch1)
    End Sub

    <Fact>
    Public Sub UdpModeFollowsTheLogAndTheLogsWindowShowsIt()
        Connect(1, 1)
        Assert.True(WaitFor(Function() main.Label8.Text = "Connected"))
        Click(main.BunifuImageButton3)
        Assert.True(WaitFor(Function() BradeMex.My.MyProject.Forms.frmLogs.vlogs.Text.Contains("--proto udp --port 110")))
        Click(main.BunifuImageButton9)
        Assert.False(OnUi(Function() BradeMex.My.MyProject.Forms.frmLogs.Visible))
        Disconnect()
    End Sub

    <Fact>
    Public Sub SslModeWritesTheStunnelConfigAndStartsStunnel()
        Connect(2, 1)
        Assert.Equal({"client = yes", "[openvpn]", "accept = 127.0.0.1:8080", "sni = www.direct.example:443", "connect = sg1.premium.brademex.example:344"}, File.ReadAllText(App & "/lib/stunnel.conf").Split({vbCrLf}, StringSplitOptions.None))
        Assert.True(WaitFor(Function() main.Label8.Text = "Connected"))
        Assert.True(Running("stunnel.exe"))
        Disconnect()
    End Sub

    <Fact>
    Public Sub SshModesConnectThroughStnlcAndProxifier()
        For Each mode In {4, 3}
            OnUi(Sub() main.Label8.Text = "Connecting")
            Connect(mode, 1)
            Assert.True(WaitFor(Function() main.Label8.Text = "Connected"))
            Assert.True(WaitFor(Function() main.myLogs.Text.Contains("Authenticated.")))
            Assert.True(WaitFor(Function() BradeMex.My.MyProject.Forms.frmLogs.vlogs.Text.Contains("Command: S")))
            Assert.True(WaitFor(Function() Running("stnlc.exe") AndAlso Running("Proxifier.exe")))
            Assert.Equal(mode = 4, Running("stunnel.exe"))
            Disconnect()
        Next
    End Sub

    <Fact>
    Public Sub WrongPasswordEndsInAuthenticationFailed()
        For Each mode In {1, 3, 4}
            Connect(mode, 1, "wrong")
            Assert.NotEqual("Connected", OnUi(Function() main.Label8.Text))
            Assert.True(WaitFor(Function() main.Button1.Text = "Connect"))
            Assert.Equal("🙁🙁Authentication Failed", Notice())
            Assert.False(OnUi(Function() main.statuspanel2.Visible OrElse main.LabelElapsed.Text <> "00:00:00"))
            Assert.True(OnUi(Function() main.vpnServer.Enabled))
            Settle()
        Next
    End Sub

    <Fact>
    Public Sub TrayDisconnectResetsTheConnectButton()
        Connect(2, 1)
        Assert.True(WaitFor(Function() Running("nmdvpn.exe") AndAlso Running("stunnel.exe")))
        OnUi(Sub() main.DisconnectToolStripMenuItem.PerformClick())
        Assert.Equal("Connect", OnUi(Function() main.Button1.Text))
        Assert.True(OnUi(Function() main.vpnServer.Enabled AndAlso Not main.picgraph.Visible))
        Settle()
    End Sub

    <Fact>
    Public Sub SettingsAreShownSavedAndUsedForTheCustomProxyAndTheKeepAlivePing()
        Dim shown As String = Nothing
        OnUi(Sub()
                 main.TextBox3.Text = "old.example"
                 main.TextBox4.Text = "81"
                 Dim settings = BradeMex.My.MyProject.Forms.frmSettings
                 Dim fill As New System.Windows.Forms.Timer With {.Interval = 100}
                 AddHandler fill.Tick, Sub()
                                           If Not settings.Visible Then Return
                                           fill.Stop()
                                           Dim boxes = settings.Controls
                                           shown = String.Join("|", CType(boxes(0), CheckBox).Checked, boxes(2).Text, boxes(4).Text, CType(boxes(5), CheckBox).Checked)
                                           CType(boxes(0), CheckBox).Checked = False
                                           boxes(2).Text = "proxy.custom.example"
                                           boxes(4).Text = "3128"
                                           CType(boxes(5), CheckBox).Checked = True
                                           CType(boxes(6), Button).PerformClick()
                                       End Sub
                 fill.Start()
                 Click(main.BunifuImageButton5)
             End Sub)
        Assert.Equal("True|old.example|81|False", shown)
        Assert.Equal({"False", "proxy.custom.example", "3128", "True"}, OnUi(Function() {main.TextBox5.Text, main.TextBox3.Text, main.TextBox4.Text, main.pingholder.Text}))
        Click(main.BunifuSwitch1)
        Connect(0, 1)
        Assert.Equal({"sg1.premium.brademex.example", "proxy.custom.example", "3128"}, File.ReadAllText(App & "/lib/custom-proxy.dat").Split({vbCrLf}, StringSplitOptions.None))
        ' The keep-alive ping runs with the KeepAliveHost setting (127.0.0.1 in tests/App.config) as its argument.
        Assert.True(WaitFor(Function() Running("ping") AndAlso Running("127.0.0.1")))
        Disconnect()
        Click(main.BunifuSwitch1)
        OnUi(Sub()
                 main.TextBox5.Text = "True"
                 main.pingholder.Text = "False"
             End Sub)
    End Sub

    <Fact>
    Public Sub ReconnectCountdownDisconnectsConnectsAgainAndStops()
        Dim labels As New List(Of String), buttons As New List(Of String)
        OnUi(Sub()
                 AddHandler main.Label13.TextChanged, Sub() labels.Add(main.Label13.Text)
                 AddHandler main.Button1.TextChanged, Sub() buttons.Add(main.Button1.Text)
             End Sub)
        Connect(3, 1)
        buttons.Clear()
        OnUi(Sub() main.BunifuSwitch2.Value = True)
        Click(main.ButtonBlue2)
        Assert.True(WaitFor(Function() labels.Count >= 4))
        Assert.Equal({"0", "Time", "55", "54"}, OnUi(Function() labels.Take(4).ToArray()))
        Assert.Equal({"Connect", "Disconnect"}, OnUi(Function() buttons.Take(2).ToArray()))
        Click(main.ButtonBlue3)
        Dim held As String = OnUi(Function() main.Label13.Text)
        Threading.Thread.Sleep(2500)
        Assert.Equal(held, OnUi(Function() main.Label13.Text))
        OnUi(Sub() main.BunifuSwitch2.Value = False)
        Disconnect()
    End Sub

    <Fact>
    Public Sub SslPortGoesToXFranzAndQuitIsRefusedWhileConnected()
        OnUi(Sub() main.BunifuDropdown3.selectedIndex = 2)
        Connect(3, 0)
        Assert.Equal("sg1.premium.brademex.example:441", File.ReadAllLines(App & "/lib/xFranz.dat")(0))
        Assert.True(WaitFor(Function() main.Label8.Text = "Connected"))
        Click(main.BunifuImageButton1)
        Assert.Equal("Disconnect first before quitting.", Notice())
        Assert.True(OnUi(Function() main.Visible))
        Disconnect()
        OnUi(Sub()
                 main.BunifuDropdown3.selectedIndex = 0
                 main.sportholder.Text = ""
             End Sub)
    End Sub
End Class
