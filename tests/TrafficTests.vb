Imports System.Text.RegularExpressions

Public Class TrafficTests
    Private ReadOnly main As BradeMex.Form1 = Form()

    <Fact>
    Public Sub RoundBytesAtItsLimits()
        Assert.Equal("0 B", main.roundBytes(0))
        Assert.Equal("1024 B", main.roundBytes(1024))
        Assert.Equal("1.5 KB", main.roundBytes(1536))
        Assert.Equal("1024 KB", main.roundBytes(1024 ^ 2))
        Assert.Equal("1 MB", main.roundBytes(1024 ^ 2 + 1))
        Assert.Equal("2.5 GB", main.roundBytes(2.5 * 1024 ^ 3))
        Assert.Equal("-5 B", main.roundBytes(-5))
    End Sub

    <Fact>
    Public Sub NetstatCountersGiveTheRatesAndTheGraph()
        Dim rate As New Regex("^\d+(\.\d+)? (B|KB|MB|GB)/s$")
        Dim client As New Net.WebClient
        Dim before As Drawing.Image = OnUi(Function() main.picgraph.Image)
        Assert.NotNull(before)
        For i = 1 To 30
            client.UploadValues("http://127.0.0.1:8712/account", New Specialized.NameValueCollection From {{"user", New String("x"c, 100000)}})
        Next
        Assert.True(WaitFor(Function() main.LabelDownload.Text.EndsWith("MB/s") AndAlso main.LabelUpload.Text.EndsWith("MB/s")))
        Assert.Matches(rate, OnUi(Function() main.LabelDownload1.Text))
        Assert.Matches(rate, OnUi(Function() main.LabelUpload1.Text))
        Assert.NotSame(before, OnUi(Function() main.picgraph.Image))
    End Sub

    <Fact>
    Public Sub ElapsedAndSentRunWhileConnectedAndResetAfter()
        OnUi(Sub()
                 main.Textbox1.Text = "demo"
                 main.Textbox2.Text = "demo123"
                 main.BunifuDropdown2.selectedIndex = 3
                 main.Button1.PerformClick()
             End Sub)
        Assert.True(WaitFor(Function() main.LabelElapsed.Text = "00:00:02"))
        Assert.True(WaitFor(Function() main.LabelSent.Text <> "0 Bytes" AndAlso main.LabelRecieve.Text <> "0 Bytes"))
        OnUi(Sub() main.Button1.PerformClick())
        Assert.Equal({"00:00:00", "0 Bytes", "0 Bytes"}, OnUi(Function() {main.LabelElapsed.Text, main.LabelSent.Text, main.LabelRecieve.Text}))
        Settle()
    End Sub
End Class
