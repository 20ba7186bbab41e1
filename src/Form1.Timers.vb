Imports System.Threading
Imports System.IO
Imports System.Drawing.Drawing2D
Imports Newtonsoft.Json
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' The whole log is copied every tick, and the caret is moved to the end so the newest
        ' lines stay in view.
        My.Forms.frmLogs.vlogs.Text = myLogs.Text
        My.Forms.frmLogs.vlogs.SelectionStart = My.Forms.frmLogs.vlogs.Text.Length
        My.Forms.frmLogs.vlogs.ScrollToCaret()

    End Sub

    Private Sub BunifuImageButton9_Click(sender As Object, e As EventArgs) Handles BunifuImageButton9.Click
        If formlogs.Visible = True Then
            formlogs.Visible = False
        Else
            formlogs.Visible = True
        End If
    End Sub


    Private Sub Intro_Tick(sender As Object, e As EventArgs) Handles intro.Tick
        If Me.Opacity < 1 Then

            Me.Opacity = Me.Opacity + 0.1
            ' The step shrinks as opacity grows. At 0.5 the form moves 4 px, at 1 it moves 1 px.
            ' The Point coordinates are converted from Double to Integer.
            Me.Location = New Point((Me.Location.X) + 1 * (1 / (Me.Opacity ^ 2)), Me.Location.Y)

        Else
            ' Opacity cannot go above 1, so the fade always reaches this stop.
            intro.Stop()

        End If
    End Sub

    Private Sub recon_gtm_Tick(sender As Object, e As EventArgs) Handles recon_gtm.Tick
        Me.Label13.Text = timercount.ToString
        ' timercount starts at 0, so the first tick after enabling calls Button1_Click_1 at once.
        ' The label shows the value before it is decremented.
        If timercount = 0 Then
            Button1_Click_1()

            ' Turning the timer off and on restarts its interval, so the 55-step count begins a
            ' full tick later.
            recon_gtm.Enabled = False
            Me.Label13.Text = "Time"
            timercount = 55
            recon_gtm.Enabled = True
        Else
            timercount -= 1
            If timercount = 2 Then

            ElseIf timercount = 54 Then
                Button1_Click_1()
            ElseIf timercount = 55 Then
                recon_gtm.Enabled = False
            End If
        End If
    End Sub

    Private Sub ButtonBlue2_Click(sender As Object, e As EventArgs) Handles ButtonBlue2.Click
        recon_gtm.Enabled = True
    End Sub

    Private Sub ButtonBlue3_Click(sender As Object, e As EventArgs) Handles ButtonBlue3.Click
        recon_gtm.Enabled = False
    End Sub

    Private Sub TextBox10_TextChanged(sender As Object, e As EventArgs) Handles TextBox10.TextChanged


        DrawGuidelinesAndChart(Me.picgraph)
    End Sub
    Private Sub DrawGuidelines(ByVal PicBox As PictureBox)
        On Error Resume Next ' just incase
        Dim bmp As New Bitmap(PicBox.Width, PicBox.Height) ' creates a new bitmap
        Dim g As Graphics = Graphics.FromImage(bmp) ' creates the graphics controls

        For i As Integer = 0 To 400 Step 15 ' loop for the horiztonal lines
            g.DrawLine(Pens.Blue, 0, i, PicBox.Width, i) ' draws the lines
        Next

        For f As Integer = 0 To 400 Step 15
            g.DrawLine(Pens.Black, 0, f, PicBox.Width, f)
        Next
        g.Dispose()
        PicBox.Image = bmp 'Draws the graph to the picturebox

    End Sub
    Public Function roundBytes(ByVal bytes As String)
        ' The limits are strictly greater than, so exactly 1024 gives "1024 B" and 1536 gives "1.5
        ' KB". Negative differences fall through to " B".
        If bytes > 1024 ^ 3 Then
            'GB
            Return Math.Round(bytes / 1024 ^ 3, 2) & " GB"
        ElseIf bytes > 1024 ^ 2 Then
            'MB
            Return Math.Round(bytes / 1024 ^ 2, 2) & " MB"
        ElseIf bytes > 1024 Then
            'KB
            Return Math.Round(bytes / 1024, 2) & " KB"
        ElseIf bytes = 0 Then
            'B
            Return bytes & " B"
        Else
            'B
            Return bytes & " B"
        End If
    End Function

    Private Sub TimerBandwidth_Tick(sender As Object, e As EventArgs) Handles TimerBandwidth.Tick
        On Error Resume Next 'incase stuff goes wrong
        objProcess.StartInfo.RedirectStandardOutput = True 'sets the process so it can give the outputs
        objProcess.StartInfo.CreateNoWindow = True 'again sets up so no window on process
        objProcess.StartInfo.RedirectStandardError = True 'sets up so it catches the error
        objProcess.StartInfo.FileName = "netstat" 'runs netstat
        objProcess.StartInfo.Arguments = "-e" 'adds the argument so it is "Netstat - e"
        objProcess.StartInfo.UseShellExecute = False 'allows more hidden-ness
        objProcess.Start() 'executes the above commands and arguments
        strOutput = objProcess.StandardOutput.ReadToEnd() 'waits for netstat to finish
        strError = objProcess.StandardError.ReadToEnd() 'tries to read the error of netstat
        objProcess.WaitForExit() 'waits for the error stream to exit

        SString = Split(strOutput, "Bytes") 'splits it into individual load amounts
        ' SString(1) is the text after the first "Bytes" label; the received and sent counters are
        ' read from fixed columns 14-30 and 31-46. If a parse fails, the error is skipped, the old
        ' value stays, and that tick shows 0 B.
        DLoad = Int(Mid(SString(1), 14, 17)) 'finds the download load
        ULoad = Int(Mid(SString(1), 31, 16)) 'finds the upload
        ' netstat -e counters add up from boot, so only the difference from the previous tick is
        ' shown. The first tick only stores a baseline, which keeps a full running total from
        ' showing as one tick's traffic.
        If doAfterSecondPass Then 'starts the label changing
            LabelUpload.Text = (roundBytes(ULoad - LastULoad) & "/s") 'makes the label equal to the difference between current and last load -this gives uploads of packets between times
            LabelDownload.Text = (roundBytes(DLoad - LastDLoad) & "/s") 'makes the label equal to the difference between current and last load -this gives downloads of packets between times
            Dim Time As DateTime = DateTime.Now
            Dim Elapsed As TimeSpan = Time.Subtract(Start)
            If Elapsed.Hours < 1 Then


            Else

            End If
            ' Writing this text raises TextBox10_TextChanged, which draws the next graph segment.
            ' If the text is the same as last tick, no event fires, so the segment is drawn here.
            If TextBox10.Text = CStr((DLoad - LastDLoad) / 1024) Then DrawGuidelinesAndChart(Me.picgraph)
            TextBox10.Text = ((DLoad - LastDLoad) / 1024)

        Else
            Start = DateTime.Now
            TotalSent = ULoad
            TotalRcve = DLoad
            doAfterSecondPass = True
        End If
        ' These must update after the labels so the next tick takes its difference against this
        ' reading.
        LastDLoad = DLoad 'sets the last download as the download variable (once lastdload is used above, it will be updated so it won't equal zero and produce an error)
        LastULoad = ULoad 'sets the last upload as the upload variable (once lastupload is used above, it will be updated so it won't equal zero and produce an error)

    End Sub


    Private Sub tmrElapsed_Tick(sender As Object, e As EventArgs) Handles tmrElapsed.Tick
        LabelElapsed.Text = stopwatch.Elapsed.ToString("hh\:mm\:ss")
    End Sub

    ''' <summary>
    ''' Sent and received since TimerBandwidth took its first reading of the netstat counters.
    ''' </summary>
    Private Sub tmrSR_Tick(sender As Object, e As EventArgs) Handles tmrSR.Tick
        LabelSent.Text = roundBytes(ULoad - TotalSent)
        LabelRecieve.Text = roundBytes(DLoad - TotalRcve)
    End Sub

    ''' <summary>
    ''' The rates of the first interface that is up and not the loopback (else the first one), from
    ''' its IPv4 statistics a second apart.
    ''' </summary>
    Private Sub BandwidthUpdateTimer_Tick(sender As Object, e As EventArgs) Handles BandwidthUpdateTimer.Tick
        If Not InitNicStats Then
            Adapters = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            CurrentNetworkInterface = If(Adapters.FirstOrDefault(Function(nic) nic.OperationalStatus = System.Net.NetworkInformation.OperationalStatus.Up AndAlso nic.NetworkInterfaceType <> System.Net.NetworkInformation.NetworkInterfaceType.Loopback), Adapters(0))
            NicStat = CurrentNetworkInterface.GetIPv4Statistics()
            InitNicStats = True
        End If
        Dim LastNicStat As System.Net.NetworkInformation.IPv4InterfaceStatistics = NicStat
        NicStat = CurrentNetworkInterface.GetIPv4Statistics()
        LabelUpload1.Text = roundBytes(NicStat.BytesSent - LastNicStat.BytesSent) & "/s"
        LabelDownload1.Text = roundBytes(NicStat.BytesReceived - LastNicStat.BytesReceived) & "/s"
    End Sub

    Private Sub BunifuDropdown2_onItemSelected(sender As Object, e As EventArgs) Handles BunifuDropdown2.onItemSelected

    End Sub

    Private Sub cp3_OnChange(sender As Object, e As EventArgs) Handles cp3.OnChange
        ' This and BunifuSwitch2 both set recon_gtm, so whichever changes last decides whether the
        ' countdown runs.
        If cp3.Checked = False Then
            recon_gtm.Enabled = False
        End If
        If cp3.Checked = True Then
            recon_gtm.Enabled = True
        End If
    End Sub

    Private Sub BunifuSwitch1_Click(sender As Object, e As EventArgs) Handles BunifuSwitch1.Click
        ' Switching off enables vpnNetwork again but does not restore the earlier proxyholder
        ' text.
        If BunifuSwitch1.Value = True Then
            proxyholder.Text = "0"
            vpnNetwork.Enabled = False
        Else
            vpnNetwork.Enabled = True
        End If
    End Sub

    Private Sub BunifuSwitch2_Click(sender As Object, e As EventArgs) Handles BunifuSwitch2.Click
        If BunifuSwitch2.Value = False Then
            recon_gtm.Enabled = False
        End If
        If BunifuSwitch2.Value = True Then
            recon_gtm.Enabled = True
        End If
    End Sub

    Private Sub BunifuFlatButton1_Click(sender As Object, e As EventArgs) Handles BunifuFlatButton1.Click
        CheckAcc()


    End Sub
    Private Sub DrawGuidelinesAndChart(ByVal PicBox As PictureBox)
        On Error Resume Next 'Incase something goes wrong
        Dim bmp As New Bitmap(PicBox.Width, PicBox.Height) 'This creates a new bitmap to be used as the background
        Dim g As Graphics = Graphics.FromImage(bmp) 'This creates the grphics from the bitmap
        For i As Integer = 0 To 500 Step 15
            g.DrawLine(Pens.Blue, PicBox.Width - Xmove, i, PicBox.Width, i) 'draws line with lastxmove included as otherwise the lines come out of sync if the picturebox is accidentally resized during the timer period.
        Next
        For i As Integer = 0 To 500 Step 15 'Creates the horizontal lines on the background
            g.DrawLine(Pens.DeepSkyBlue, PicBox.Width - Xmove, i, PicBox.Width, i) 'draws line with lastxmove included as otherwise the lines come out of sync if the picturebox is accidentally resized during the timer period.
        Next
        ' The old graph is drawn Xmove pixels to the left. It covers the grid lines except in the
        ' new strip on the right, so they are drawn only there.
        g.DrawImage(PicBox.Image, 0 - Xmove, 0) 'draws our previous graph image on the background bitmap
        NewValue = TextBox10.Text 'sets newvalue to the current bandwidth.
        ' With the origin moved to the bottom edge and the values negated, higher values plot
        ' higher, at one pixel per KB. For example, 40 KB with height 100 plots 40 px above the
        ' bottom.
        g.TranslateTransform(0, PicBox.Height) 'sets the bottom of the graph to below the bottom of the picturebox
        ' With width 300 and Xmove 5, the segment runs from x=293 at the old value to x=298 at the
        ' new value.
        g.DrawLine(Pens.Blue, PicBox.Width - 2 - Xmove, -OldValue, PicBox.Width - 2, -NewValue)  'This draws the line from our last value to the current value
        ' The next segment starts where this one ended.
        OldValue = NewValue 'Sets oldvalue ready to be used next time
        Dim OldImage As Image = PicBox.Image
        PicBox.Image = bmp 'Sets the new image
        OldImage.Dispose()
        g.Dispose() 'Clears up the resources


    End Sub

    Private Sub encryptString_TextChanged(sender As Object, e As EventArgs) Handles encryptString.TextChanged


    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub BunifuDropdown3_onItemSelected(sender As Object, e As EventArgs) Handles BunifuDropdown3.onItemSelected
        ' Index 0 and any unlisted index leave sportholder as it was. The leading colon is part of
        ' the text.
        If BunifuDropdown3.selectedIndex = 1 Then
            sportholder.Text = ":443"
        End If

        If BunifuDropdown3.selectedIndex = 2 Then
            sportholder.Text = ":441"
        End If
        If BunifuDropdown3.selectedIndex = 3 Then
            sportholder.Text = ":1195"
        End If
        If BunifuDropdown3.selectedIndex = 4 Then
            sportholder.Text = ":9019"
        End If
    End Sub

    Private Sub op3_TextChanged_1(sender As Object, e As EventArgs) Handles op3.TextChanged
        BunifuDropdown1.AddItem("Private")
        BunifuDropdown1.selectedIndex = 2
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
