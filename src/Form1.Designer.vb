Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.accountPanel = New System.Windows.Forms.Panel()
        Me.menupanel = New System.Windows.Forms.Panel()
        Me.statuspanel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ValueLabel = New System.Windows.Forms.Label()
        Me.LabelDownload = New System.Windows.Forms.Label()
        Me.LabelUpload = New System.Windows.Forms.Label()
        Me.LabelDownload1 = New System.Windows.Forms.Label()
        Me.LabelUpload1 = New System.Windows.Forms.Label()
        Me.LabelElapsed = New System.Windows.Forms.Label()
        Me.LabelSent = New System.Windows.Forms.Label()
        Me.LabelRecieve = New System.Windows.Forms.Label()
        Me.Textbox1 = New Bunifu.Framework.UI.BunifuMaterialTextbox()
        Me.Textbox2 = New Bunifu.Framework.UI.BunifuMaterialTextbox()
        Me.OptionCheckbox = New Bunifu.Framework.UI.BunifuCheckbox()
        Me.ChromeCheckbox1 = New ChromeCheckbox()
        Me.BunifuFlatButton1 = New Bunifu.Framework.UI.BunifuFlatButton()
        Me.BunifuDropdown1 = New Bunifu.Framework.UI.BunifuDropdown()
        Me.vpnServer = New Bunifu.Framework.UI.BunifuDropdown()
        Me.vpnNetwork = New Bunifu.Framework.UI.BunifuDropdown()
        Me.BunifuDropdown2 = New Bunifu.Framework.UI.BunifuDropdown()
        Me.BunifuDropdown3 = New Bunifu.Framework.UI.BunifuDropdown()
        Me.BunifuSwitch1 = New Bunifu.Framework.UI.BunifuSwitch()
        Me.BunifuSwitch2 = New Bunifu.Framework.UI.BunifuSwitch()
        Me.cp1 = New Bunifu.Framework.UI.BunifuCheckbox()
        Me.cp3 = New Bunifu.Framework.UI.BunifuCheckbox()
        Me.ButtonBlue2 = New ButtonBlue()
        Me.ButtonBlue3 = New ButtonBlue()
        Me.Button3 = New ButtonBlue()
        Me.Button1 = New Bunifu.Framework.UI.BunifuFlatButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.picgraph = New System.Windows.Forms.PictureBox()
        Me.BunifuImageButton1 = New Bunifu.Framework.UI.BunifuImageButton()
        Me.BunifuImageButton2 = New Bunifu.Framework.UI.BunifuImageButton()
        Me.BunifuImageButton3 = New Bunifu.Framework.UI.BunifuImageButton()
        Me.BunifuImageButton4 = New Bunifu.Framework.UI.BunifuImageButton()
        Me.BunifuImageButton5 = New Bunifu.Framework.UI.BunifuImageButton()
        Me.BunifuImageButton6 = New Bunifu.Framework.UI.BunifuImageButton()
        Me.BunifuImageButton7 = New Bunifu.Framework.UI.BunifuImageButton()
        Me.BunifuImageButton8 = New Bunifu.Framework.UI.BunifuImageButton()
        Me.BunifuImageButton9 = New Bunifu.Framework.UI.BunifuImageButton()
        Me.BunifuImageButtonback = New Bunifu.Framework.UI.BunifuImageButton()
        Me.updateholder = New System.Windows.Forms.TextBox()
        Me.offver = New System.Windows.Forms.TextBox()
        Me.onver = New System.Windows.Forms.TextBox()
        Me.logholder = New System.Windows.Forms.TextBox()
        Me.lblCon = New System.Windows.Forms.TextBox()
        Me.myLogs = New System.Windows.Forms.TextBox()
        Me.jsonreader = New System.Windows.Forms.TextBox()
        Me.jsonstring = New System.Windows.Forms.TextBox()
        Me.encryptString = New System.Windows.Forms.TextBox()
        Me.confholder = New System.Windows.Forms.TextBox()
        Me.DataBox = New System.Windows.Forms.TextBox()
        Me.bidek = New System.Windows.Forms.TextBox()
        Me.FirstExtraTextBox = New System.Windows.Forms.TextBox()
        Me.pingholder = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.op1 = New System.Windows.Forms.TextBox()
        Me.op2 = New System.Windows.Forms.TextBox()
        Me.op3 = New System.Windows.Forms.TextBox()
        Me.op4 = New System.Windows.Forms.TextBox()
        Me.sportholder = New TxtBox()
        Me.messageholder = New System.Windows.Forms.ComboBox()
        Me.portholder = New System.Windows.Forms.ComboBox()
        Me.proxyholder = New System.Windows.Forms.ComboBox()
        Me.payloadholder = New System.Windows.Forms.ComboBox()
        Me.serverholder = New System.Windows.Forms.ComboBox()
        Me.sniholder = New System.Windows.Forms.ComboBox()
        Me.TimerLog = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSR = New System.Windows.Forms.Timer(Me.components)
        Me.tmrElapsed = New System.Windows.Forms.Timer(Me.components)
        Me.torrent = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.intro = New System.Windows.Forms.Timer(Me.components)
        Me.recon_gtm = New System.Windows.Forms.Timer(Me.components)
        Me.TimerBandwidth = New System.Windows.Forms.Timer(Me.components)
        Me.BandwidthUpdateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisconnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BunifuElipse1 = New Bunifu.Framework.UI.BunifuElipse(Me.components)
        Me.BunifuDragControl1 = New Bunifu.Framework.UI.BunifuDragControl(Me.components)
        Me.BunifuDragControl2 = New Bunifu.Framework.UI.BunifuDragControl(Me.components)
        Me.SuspendLayout()
        '
        'Panel1: the title bar
        '
        Me.Panel1.BackColor = System.Drawing.Color.Maroon
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Size = New System.Drawing.Size(560, 36)
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.ValueLabel, Me.BunifuImageButton2, Me.BunifuImageButton1})
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Text = "BradeMex"
        Me.ValueLabel.AutoSize = True
        Me.ValueLabel.Location = New System.Drawing.Point(110, 12)
        Me.ValueLabel.Text = "BradeMex Main"
        Me.BunifuImageButton2.Location = New System.Drawing.Point(496, 5)
        Me.BunifuImageButton1.Location = New System.Drawing.Point(526, 5)
        '
        'accountPanel
        '
        Me.accountPanel.Location = New System.Drawing.Point(10, 44)
        Me.accountPanel.Size = New System.Drawing.Size(280, 90)
        Me.accountPanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label2, Me.Textbox1, Me.Textbox2, Me.ChromeCheckbox1, Me.BunifuFlatButton1, Me.OptionCheckbox, Me.Label3})
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Text = "Account (username, password)"
        Me.Textbox1.Location = New System.Drawing.Point(0, 20)
        Me.Textbox1.Size = New System.Drawing.Size(135, 24)
        Me.Textbox2.Location = New System.Drawing.Point(145, 20)
        Me.Textbox2.Size = New System.Drawing.Size(135, 24)
        Me.Textbox2.isPassword = True
        Me.BunifuFlatButton1.Location = New System.Drawing.Point(0, 54)
        Me.BunifuFlatButton1.Size = New System.Drawing.Size(135, 28)
        Me.BunifuFlatButton1.Text = "Check account"
        Me.ChromeCheckbox1.Location = New System.Drawing.Point(145, 57)
        Me.ChromeCheckbox1.Size = New System.Drawing.Size(135, 22)
        Me.ChromeCheckbox1.Text = "Show password"
        Me.OptionCheckbox.Visible = False
        Me.Label3.Visible = False
        '
        'The choices: tier, server, network, mode and SSL port
        '
        Me.Label16.Location = New System.Drawing.Point(10, 146)
        Me.Label16.Text = "Tier"
        Me.BunifuDropdown1.Location = New System.Drawing.Point(80, 142)
        Me.Label17.Location = New System.Drawing.Point(10, 176)
        Me.Label17.Text = "Server"
        Me.vpnServer.Location = New System.Drawing.Point(80, 172)
        Me.Label18.Location = New System.Drawing.Point(10, 206)
        Me.Label18.Text = "Network"
        Me.vpnNetwork.Location = New System.Drawing.Point(80, 202)
        Me.Label9.Location = New System.Drawing.Point(10, 236)
        Me.Label9.Text = "Mode"
        Me.BunifuDropdown2.Location = New System.Drawing.Point(80, 232)
        Me.BunifuDropdown2.Items.AddRange(New Object() {"HTTP Proxy", "UDP", "SSL", "SSH", "SSH over SSL"})
        Me.BunifuDropdown2.SelectedIndex = 0
        Me.Label11.Location = New System.Drawing.Point(10, 266)
        Me.Label11.Text = "SSL port"
        Me.BunifuDropdown3.Location = New System.Drawing.Point(80, 262)
        Me.BunifuDropdown3.Items.AddRange(New Object() {"Default", "443", "441", "1195", "9019"})
        Me.BunifuDropdown3.SelectedIndex = 0
        For Each choice As System.Windows.Forms.Control In New System.Windows.Forms.Control() {Me.BunifuDropdown1, Me.vpnServer, Me.vpnNetwork, Me.BunifuDropdown2, Me.BunifuDropdown3}
            choice.Size = New System.Drawing.Size(210, 24)
        Next
        For Each caption As System.Windows.Forms.Label In New System.Windows.Forms.Label() {Me.Label16, Me.Label17, Me.Label18, Me.Label9, Me.Label11, Me.Label10, Me.Label14, Me.Label15}
            caption.AutoSize = True
        Next
        '
        'Switches: custom payload (BunifuSwitch1, cp1) and auto-reconnect (BunifuSwitch2, cp3)
        '
        Me.BunifuSwitch1.Location = New System.Drawing.Point(10, 296)
        Me.BunifuSwitch1.Size = New System.Drawing.Size(40, 22)
        Me.cp1.Location = New System.Drawing.Point(56, 298)
        Me.cp1.Size = New System.Drawing.Size(18, 18)
        Me.Label10.Location = New System.Drawing.Point(76, 300)
        Me.Label10.Text = "Custom payload"
        Me.BunifuSwitch2.Location = New System.Drawing.Point(174, 296)
        Me.BunifuSwitch2.Size = New System.Drawing.Size(40, 22)
        Me.cp3.Location = New System.Drawing.Point(218, 298)
        Me.cp3.Size = New System.Drawing.Size(18, 18)
        Me.Label14.Location = New System.Drawing.Point(236, 300)
        Me.Label14.Text = "Reconnect"
        '
        'Auto-reconnect countdown
        '
        Me.ButtonBlue2.Location = New System.Drawing.Point(10, 326)
        Me.ButtonBlue2.Size = New System.Drawing.Size(70, 24)
        Me.ButtonBlue2.Text = "Start"
        Me.ButtonBlue3.Location = New System.Drawing.Point(86, 326)
        Me.ButtonBlue3.Size = New System.Drawing.Size(70, 24)
        Me.ButtonBlue3.Text = "Stop"
        Me.Label15.Location = New System.Drawing.Point(166, 331)
        Me.Label15.Text = "Reconnect in"
        Me.Label13.Location = New System.Drawing.Point(250, 331)
        Me.Label13.Size = New System.Drawing.Size(40, 16)
        Me.Label13.Text = "Time"
        '
        'Button1: Connect
        '
        Me.Button1.BackColor = System.Drawing.Color.Maroon
        Me.Button1.Location = New System.Drawing.Point(300, 346)
        Me.Button1.Size = New System.Drawing.Size(250, 36)
        Me.Button1.Text = "Connect"
        '
        'PictureBox1, and the graph in its place while connected
        '
        Me.PictureBox1.Location = New System.Drawing.Point(300, 44)
        Me.PictureBox1.Size = New System.Drawing.Size(250, 90)
        Me.picgraph.BackColor = System.Drawing.Color.Black
        Me.picgraph.Location = New System.Drawing.Point(300, 44)
        Me.picgraph.Size = New System.Drawing.Size(250, 90)
        Me.picgraph.Visible = False
        '
        'statuspanel2
        '
        Me.statuspanel2.Location = New System.Drawing.Point(300, 142)
        Me.statuspanel2.Size = New System.Drawing.Size(250, 196)
        Me.statuspanel2.Visible = False
        Me.statuspanel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label4, Me.Label8, Me.Label5, Me.LabelElapsed, Me.Label6, Me.LabelSent, Me.Label7, Me.LabelRecieve, Me.Label22, Me.LabelUpload1, Me.Label23, Me.LabelDownload1, Me.BunifuImageButton7, Me.LabelUpload, Me.BunifuImageButton8, Me.LabelDownload})
        Dim row As Integer = 0
        For Each caption As System.Windows.Forms.Label In New System.Windows.Forms.Label() {Me.Label4, Me.Label5, Me.Label6, Me.Label7, Me.Label22, Me.Label23}
            caption.Location = New System.Drawing.Point(4, 6 + row * 26)
            caption.Size = New System.Drawing.Size(76, 18)
            row += 1
        Next
        row = 0
        For Each value As System.Windows.Forms.Label In New System.Windows.Forms.Label() {Me.Label8, Me.LabelElapsed, Me.LabelSent, Me.LabelRecieve, Me.LabelUpload1, Me.LabelDownload1}
            value.Location = New System.Drawing.Point(84, 6 + row * 26)
            value.Size = New System.Drawing.Size(162, 18)
            row += 1
        Next
        Me.Label4.Text = "Status"
        Me.Label5.Text = "Elapsed"
        Me.Label6.Text = "Sent"
        Me.Label7.Text = "Received"
        Me.Label22.Text = "Upload"
        Me.Label23.Text = "Download"
        Me.Label8.Text = "Connecting"
        Me.LabelElapsed.Text = "00:00:00"
        Me.LabelSent.Text = "0 Bytes"
        Me.LabelRecieve.Text = "0 Bytes"
        Me.LabelUpload1.Text = "0 B/s"
        Me.LabelDownload1.Text = "0 B/s"
        Me.BunifuImageButton7.Location = New System.Drawing.Point(4, 166)
        Me.LabelUpload.Location = New System.Drawing.Point(30, 170)
        Me.LabelUpload.Text = "0 B/s"
        Me.BunifuImageButton8.Location = New System.Drawing.Point(128, 166)
        Me.LabelDownload.Location = New System.Drawing.Point(154, 170)
        Me.LabelDownload.Text = "0 B/s"
        '
        'menupanel: logs, logs window, update check, settings
        '
        Me.menupanel.BackColor = System.Drawing.Color.Maroon
        Me.menupanel.Location = New System.Drawing.Point(-3, 390)
        Me.menupanel.Size = New System.Drawing.Size(566, 36)
        Me.menupanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.BunifuImageButton3, Me.BunifuImageButton9, Me.BunifuImageButton6, Me.BunifuImageButton4, Me.BunifuImageButton5})
        Me.BunifuImageButton3.Location = New System.Drawing.Point(13, 5)
        Me.BunifuImageButton9.Location = New System.Drawing.Point(49, 5)
        Me.BunifuImageButton6.Location = New System.Drawing.Point(85, 5)
        Me.BunifuImageButton4.Location = New System.Drawing.Point(121, 5)
        Me.BunifuImageButton5.Location = New System.Drawing.Point(529, 5)
        For Each imageButton As Bunifu.Framework.UI.BunifuImageButton In New Bunifu.Framework.UI.BunifuImageButton() {Me.BunifuImageButton1, Me.BunifuImageButton2, Me.BunifuImageButton3, Me.BunifuImageButton4, Me.BunifuImageButton5, Me.BunifuImageButton6, Me.BunifuImageButton7, Me.BunifuImageButton8, Me.BunifuImageButton9, Me.BunifuImageButtonback}
            imageButton.BackColor = System.Drawing.Color.Gray
            imageButton.Size = New System.Drawing.Size(24, 24)
        Next
        '
        'Holders: hidden values that the code reads and writes
        '
        Me.Panel3.Visible = False
        Me.Panel3.Controls.AddRange(New System.Windows.Forms.Control() {Me.updateholder, Me.offver, Me.onver, Me.logholder, Me.lblCon, Me.myLogs, Me.jsonreader, Me.jsonstring, Me.encryptString, Me.confholder, Me.DataBox, Me.bidek, Me.FirstExtraTextBox, Me.pingholder, Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.TextBox6, Me.TextBox7, Me.TextBox8, Me.TextBox9, Me.TextBox10, Me.TextBox11, Me.op1, Me.op2, Me.op3, Me.op4, Me.sportholder, Me.messageholder, Me.portholder, Me.proxyholder, Me.payloadholder, Me.serverholder, Me.sniholder, Me.Button3})
        Me.myLogs.Multiline = True
        Me.myLogs.MaxLength = 0
        Me.bidek.Text = "2"
        Me.TextBox5.Text = "True"
        Me.pingholder.Text = "False"
        '
        'Timers
        '
        Me.TimerLog.Interval = 500
        Me.tmrSR.Interval = 1000
        Me.tmrElapsed.Interval = 1000
        Me.Timer1.Interval = 1000
        Me.Timer2.Interval = 5000
        Me.Timer2.Enabled = True
        Me.intro.Interval = 30
        Me.recon_gtm.Interval = 1000
        Me.TimerBandwidth.Interval = 1000
        Me.TimerBandwidth.Enabled = True
        Me.BandwidthUpdateTimer.Interval = 1000
        Me.BandwidthUpdateTimer.Enabled = True
        '
        'NotifyIcon1 and its menu
        '
        Me.ShowToolStripMenuItem.Text = "Show"
        Me.DisconnectToolStripMenuItem.Text = "Disconnect"
        Me.ExitToolStripMenuItem.Text = "Exit"
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowToolStripMenuItem, Me.DisconnectToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = System.Drawing.SystemIcons.Application
        Me.NotifyIcon1.Text = "BradeMex"
        Me.NotifyIcon1.Visible = True
        '
        'BunifuElipse1, BunifuDragControl1, BunifuDragControl2
        '
        Me.BunifuElipse1.ElipseRadius = 5
        Me.BunifuElipse1.TargetControl = Me
        Me.BunifuDragControl1.TargetControl = Me.Panel1
        Me.BunifuDragControl2.TargetControl = Me.Label1
        '
        'Form1
        '
        Me.BackColor = System.Drawing.Color.FromArgb(48, 48, 48)
        Me.ForeColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(560, 426)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1, Me.accountPanel, Me.Label16, Me.BunifuDropdown1, Me.Label17, Me.vpnServer, Me.Label18, Me.vpnNetwork, Me.Label9, Me.BunifuDropdown2, Me.Label11, Me.BunifuDropdown3, Me.BunifuSwitch1, Me.cp1, Me.Label10, Me.BunifuSwitch2, Me.cp3, Me.Label14, Me.ButtonBlue2, Me.ButtonBlue3, Me.Label15, Me.Label13, Me.Button1, Me.PictureBox1, Me.picgraph, Me.statuspanel2, Me.menupanel, Me.Panel3})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form1"
        Me.Opacity = 0.5
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BradeMex Main"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents vpnNetwork As Bunifu.Framework.UI.BunifuDropdown
    Friend WithEvents vpnServer As Bunifu.Framework.UI.BunifuDropdown
    Friend WithEvents BunifuDragControl1 As Bunifu.Framework.UI.BunifuDragControl
    Friend WithEvents accountPanel As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Textbox1 As Bunifu.Framework.UI.BunifuMaterialTextbox
    Friend WithEvents OptionCheckbox As Bunifu.Framework.UI.BunifuCheckbox
    Friend WithEvents Label3 As Label
    Friend WithEvents menupanel As Panel
    Friend WithEvents updateholder As TextBox
    Friend WithEvents offver As TextBox
    Friend WithEvents onver As TextBox
    Friend WithEvents logholder As TextBox
    Friend WithEvents lblCon As TextBox
    Friend WithEvents myLogs As TextBox
    Friend WithEvents jsonreader As TextBox
    Friend WithEvents messageholder As ComboBox
    Friend WithEvents portholder As ComboBox
    Friend WithEvents proxyholder As ComboBox
    Friend WithEvents payloadholder As ComboBox
    Friend WithEvents serverholder As ComboBox
    Friend WithEvents TimerLog As Timer
    Friend WithEvents tmrSR As Timer
    Friend WithEvents NotifyIcon1 As NotifyIcon
    Friend WithEvents tmrElapsed As Timer
    Friend WithEvents BunifuElipse1 As Bunifu.Framework.UI.BunifuElipse
    Friend WithEvents BunifuImageButton1 As Bunifu.Framework.UI.BunifuImageButton
    Friend WithEvents BunifuImageButton2 As Bunifu.Framework.UI.BunifuImageButton
    Friend WithEvents BunifuImageButton3 As Bunifu.Framework.UI.BunifuImageButton
    Friend WithEvents BunifuImageButton6 As Bunifu.Framework.UI.BunifuImageButton
    Friend WithEvents BunifuImageButton5 As Bunifu.Framework.UI.BunifuImageButton
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents bidek As TextBox
    Friend WithEvents Textbox2 As Bunifu.Framework.UI.BunifuMaterialTextbox
    Friend WithEvents pingholder As TextBox
    Friend WithEvents FirstExtraTextBox As TextBox
    Friend WithEvents ValueLabel As Label
    Friend WithEvents BunifuDragControl2 As Bunifu.Framework.UI.BunifuDragControl
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ShowToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DisconnectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label11 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents encryptString As TextBox
    Friend WithEvents torrent As Timer
    Friend WithEvents confholder As TextBox
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents DataBox As TextBox
    Friend WithEvents Timer1 As Timer
    Friend WithEvents BunifuDropdown1 As Bunifu.Framework.UI.BunifuDropdown
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents Timer2 As Timer
End Class
