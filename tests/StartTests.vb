Public Class StartTests
    <Fact>
    Public Sub MainWindowIsUpWithItsControls()
        Dim main = Form()
        Assert.True(OnUi(Function() main.Visible))
        Assert.Equal("Connect", OnUi(Function() main.Button1.Text))
        Assert.Equal(5, OnUi(Function() main.BunifuDropdown2.Items.Count))
        Assert.True(OnUi(Function() main.Textbox1.Visible AndAlso main.vpnServer.Visible AndAlso main.menupanel.Visible))
    End Sub

    <Fact>
    Public Sub ShowPasswordUnmasksUntilTheNextEdit()
        Dim main = Form()
        Click(main.ChromeCheckbox1)
        Assert.False(OnUi(Function() main.Textbox2.isPassword))
        OnUi(Sub() main.Textbox2.Text = "typed")
        Assert.True(OnUi(Function() main.Textbox2.isPassword))
        Click(main.ChromeCheckbox1)
    End Sub

    <Fact>
    Public Sub SnifferIsEndedWithinTimer2sInterval()
        Form()
        Dim sniffer As String = IO.Path.Combine(IO.Path.GetTempPath(), "Wireshark.exe")
        IO.File.Copy("/bin/sleep", sniffer, True)
        Dim wireshark As Process = Process.Start(sniffer, "60")
        Assert.True(wireshark.WaitForExit(7000))
    End Sub
End Class

Public Class AccountTests
    <Fact>
    Public Sub CheckAccountAsksTheService()
        Dim main = Form()
        Dim check = Function(user As String, pass As String) MessageOf(Sub()
                                                                          main.Textbox1.Text = user
                                                                          main.Textbox2.Text = pass
                                                                          main.BunifuFlatButton1.PerformClick()
                                                                      End Sub)
        Assert.Equal("Account active until 2099-12-31", check("demo", "demo123"))
        Assert.Equal("Account expired on 2020-01-01", check("olduser", "oldpass"))
        Assert.Equal("Wrong password", check("demo", "nope"))
        Assert.Equal("Unknown account", check("nobody", "x"))
        Assert.Equal("Please input your Account information", check("", ""))
    End Sub
End Class
