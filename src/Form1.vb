Imports Bunifu
Imports BunifuAnimatorNS
Imports System.Text
Imports System.Net.Sockets
Imports System.ComponentModel
Imports System.Threading
Imports System.Diagnostics
Imports Bunifu.Framework.UI
Imports Bunifu.Framework.Lib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Bandwidth"

    ''' <summary>
    ''' The array stays Nothing until it is assigned, so anything that loops over it needs it filled
    ''' first.
    ''' </summary>
    Dim Adapters() As System.Net.NetworkInformation.NetworkInterface
    Private CurrentNetworkInterface As System.Net.NetworkInformation.NetworkInterface
    Private InitNicStats As Boolean
    Private NicStat As System.Net.NetworkInformation.IPv4InterfaceStatistics

#End Region

    'VPN
    Public vpn As String
    Public vpn2 As String
    Dim objProcess As New Process
    Dim strOutput As String
    Public ssl As String
    Dim TAP As String
    Dim strError As String

    ''' <summary>
    ''' Byte counters are Long because interface totals pass Int32's 2,147,483,647 after about 2 GiB
    ''' of traffic. IPv4InterfaceStatistics also reports BytesSent and BytesReceived as Long.
    ''' </summary>
    Dim DLoad As Long
    Dim ULoad As Long
    Dim LastULoad As Long
    Dim LastDLoad As Long
    Dim SString() As String
    Dim TotalSent As String
    Dim TotalRcve As String
    Public PerformClick As Long

    Private lSeconds As String
    Private Start As DateTime
    Private timercount As Integer
    Private doAfterSecondPass As Boolean
    Dim enc As UTF8Encoding
    ''' <summary>
    ''' ICryptoTransform is IDisposable. Whether one instance can process several messages depends
    ''' on its CanReuseTransform value.
    ''' </summary>
    Private encryptor As System.Security.Cryptography.ICryptoTransform
    Private decryptor As System.Security.Cryptography.ICryptoTransform
    Private formlogs As Object
    ''' <summary>
    ''' A Process holds a native handle until Close or Dispose is called. If the field is replaced
    ''' without either, that handle is left to the finalizer.
    ''' </summary>
    Dim Bitvise As Process
    Dim respiteinj As Process

    Dim stopwatch As New Stopwatch
    Dim Xmove As Integer
    ''' <summary>
    ''' Both variables are Single, because in VB.NET the As clause applies to every name in the
    ''' list.
    ''' </summary>
    Dim OldValue, NewValue As Single

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        formlogs = frmLogs
        jsonreader.Text = IO.File.ReadAllText(Application.StartupPath & "\data\config.json")
        Xmove = 5
        DrawGuidelines(picgraph)
        intro.Start()
    End Sub

    'Locks the user's choices while a connection runs, and unlocks them after.
    Private Function Choices() As Control()
        Return {accountPanel, BunifuDropdown1, vpnServer, vpnNetwork, BunifuDropdown2, BunifuDropdown3, BunifuSwitch1, BunifuSwitch2, cp1, cp3}
    End Function

    Private Sub CloseButtons()
        For Each choice As Control In Choices()
            choice.Enabled = False
        Next
    End Sub

    Private Sub OpenButtons()
        For Each choice As Control In Choices()
            choice.Enabled = True
        Next
        vpnNetwork.Enabled = Not BunifuSwitch1.Value
    End Sub

    Private Sub mestart()
        Shell(Application.StartupPath + "\lib\mestart.dll", vbHide)
    End Sub

    ''' <summary>
    ''' Each line that a started program prints goes to myLogs and to the logs window, on the
    ''' window's thread.
    ''' </summary>
    Private Sub OutputHandler(sender As Object, e As DataReceivedEventArgs)
        BeginInvoke(Sub()
                        myLogs.AppendText(e.Data & vbCrLf)
                        frmLogs.AddLog(e.Data)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Follows the output of stnlc, started as ssh: True once it says it has authenticated. When its
    ''' output ends first, as it does when stnlc exits, False; and unless a disconnect or a new connect
    ''' ended it, the connection is stopped as the tray's Disconnect stops it and the failure is shown.
    ''' </summary>
    Private Async Function SshAuthenticated(ssh As Process) As Task(Of Boolean)
        Dim answer As New TaskCompletionSource(Of Boolean)
        AddHandler ssh.OutputDataReceived, Sub(source, line) If line.Data Is Nothing OrElse line.Data.StartsWith("Authenticated") Then answer.TrySetResult(line.Data IsNot Nothing)
        If Await answer.Task Then Return True
        If ssh Is Bitvise AndAlso Button1.Text = "Disconnect" Then
            DisconnectToolStripMenuItem_Click(Nothing, EventArgs.Empty)
            frm_notification.Show()
            frm_notification.lbl(Color.Red, "🙁🙁Authentication Failed")
        End If
        Return False
    End Function

    ''' <summary>
    ''' Asks the provider's account service about the account in Textbox1 and Textbox2, and shows
    ''' its answer.
    ''' </summary>
    Public Sub CheckAcc()
        If Textbox1.Text = "" Or Textbox2.Text = "" Then
            MsgBox("Please input your Account information", MsgBoxStyle.Critical)
            Return
        End If
        Try
            Dim client As New System.Net.WebClient
            Dim account As New System.Collections.Specialized.NameValueCollection From {{"user", Textbox1.Text}, {"pass", Textbox2.Text}}
            Dim answer As String = Encoding.UTF8.GetString(client.UploadValues(ConfigurationManager.AppSettings("AccountService"), account))
            MsgBox(answer, vbInformation, "BradeMex Main")
        Catch ex As Exception
            MsgBox("Please check your internet connection.", vbInformation, "Unable to Connect")
        End Try
    End Sub

End Class
