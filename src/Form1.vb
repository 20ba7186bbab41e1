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
    Dim objProcess As Process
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

    Dim stopwatch As Stopwatch
    Dim Xmove As Integer
    ''' <summary>
    ''' Both variables are Single, because in VB.NET the As clause applies to every name in the
    ''' list.
    ''' </summary>
    Dim OldValue, NewValue As Single

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
