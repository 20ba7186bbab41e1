Public Class ServerListTests
    <Fact>
    Public Sub ChoosingATierListsItsServersAndNetworks()
        Dim main = Form()
        Assert.Equal({"Premium", "VIP", "Private"}, OnUi(Function() main.BunifuDropdown1.Items.Cast(Of String).ToArray()))
        OnUi(Sub() main.BunifuDropdown1.selectedIndex = 1)
        Assert.Equal({"VIP Singapore", "VIP Germany"}, OnUi(Function() main.vpnServer.Items.Cast(Of String).ToArray()))
        Assert.Equal(3, OnUi(Function() main.vpnNetwork.Items.Count))
        Assert.Equal("sg1.vip.brademex.example", OnUi(Function() main.serverholder.Text))
        Assert.Equal("BradeMex Main v1.0", OnUi(Function() main.ValueLabel.Text))
        OnUi(Sub() main.vpnServer.selectedIndex = 1)
        Assert.Equal("de1.vip.brademex.example", OnUi(Function() main.serverholder.Text))
    End Sub

    <Fact>
    Public Sub ChoosingANetworkMovesTheHolders()
        Dim main = Form()
        OnUi(Sub() main.vpnNetwork.selectedIndex = 2)
        Assert.Equal({"0", "80", "promo.example"}, OnUi(Function() {main.proxyholder.Text, main.portholder.Text, main.sniholder.Text}))
        Assert.StartsWith("This network needs", OnUi(Function() main.messageholder.Text))
        OnUi(Sub() main.vpnNetwork.selectedIndex = 0)
        Assert.Equal({"proxy.mobile.example", "8080"}, OnUi(Function() {main.proxyholder.Text, main.portholder.Text}))
        Assert.Contains("CONNECT", OnUi(Function() main.payloadholder.Text))
    End Sub

    <Fact>
    Public Sub BrokenServerConfigIsReported()
        Dim main = Form()
        Dim config As String = OnUi(Function() main.jsonreader.Text)
        Assert.Equal("Invalid Json File", MessageOf(Sub() main.jsonreader.Text = "{ ""Premium"": "))
        Assert.Equal("", MessageOf(Sub() main.jsonreader.Text = config))
    End Sub
End Class
