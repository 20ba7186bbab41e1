Public Class UpdateTests
    Private ReadOnly main As BradeMex.Form1 = Form()

    <Fact>
    Public Sub SameVersionHasNoUpdates()
        OnUi(Sub() main.onver.Text = main.offver.Text)
        Assert.Equal("Checking updates, please wait. | No Updates Available", MessageOf(Sub() Click(main.BunifuImageButton6)))
    End Sub

    <Fact>
    Public Sub NewerVersionIsAnnounced()
        OnUi(Sub()
                 main.offver.Text = "0.9"
                 main.onver.Text = "0.9"
             End Sub)
        Assert.Equal("Checking updates, please wait. | A newer version is out: BradeMex Main v1.0", MessageOf(Sub() Click(main.BunifuImageButton4)))
        OnUi(Sub() main.offver.Text = "1.0")
    End Sub

    <Fact>
    Public Sub NoServiceAnsweringAsksToCheckTheConnection()
        StopService()
        Try
            OnUi(Sub() main.onver.Text = main.offver.Text)
            Assert.Equal("Checking updates, please wait. | Please check your internet connection. | No Updates Available", MessageOf(Sub() Click(main.BunifuImageButton6)))
            Assert.Equal("Please check your internet connection.", MessageOf(Sub()
                                                                               main.Textbox1.Text = "demo"
                                                                               main.Textbox2.Text = "demo123"
                                                                               main.BunifuFlatButton1.PerformClick()
                                                                           End Sub))
        Finally
            StartService()
        End Try
    End Sub
End Class
