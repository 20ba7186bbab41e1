Imports System.Reflection
Imports System.Collections.Generic
Imports System.Linq
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's own Form1 once, on a UI thread of its own, as Sub Main starts it, with the
''' stand-ins laid out in Application.StartupPath, and lets the tests work it from their threads.
''' </summary>
Public Module Ui
    Public ReadOnly Stubs As String = IO.Path.GetFullPath(IO.Path.Combine(AppContext.BaseDirectory, "../../../../stubs"))
    Private Main As BradeMex.Form1
    Private Service As Process

    Public Function Form() As BradeMex.Form1
        SyncLock Stubs
            If Main Is Nothing Then Start()
        End SyncLock
        Return Main
    End Function

    Private Sub Start()
        Environment.CurrentDirectory = Application.StartupPath
        Environment.SetEnvironmentVariable("PATH", Stubs & "/path:" & Environment.GetEnvironmentVariable("PATH"))
        Process.Start("sh", Stubs & "/layout.sh " & Application.StartupPath).WaitForExit()
        StartService()
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() Service.Kill()
        Dim started As Form1 = Nothing
        Dim failure As Exception = Nothing
        Dim pump As New Thread(Sub()
                                     Try
                                         started = BradeMex.My.MyProject.Forms.Form1
                                         BradeMex.Program.Main()
                                     Catch ex As Exception
                                         failure = ex
                                     End Try
                                 End Sub)
        pump.IsBackground = True
        pump.Start()
        Do Until started IsNot Nothing AndAlso started.IsHandleCreated
            If failure IsNot Nothing Then Throw failure
            Thread.Sleep(100)
        Loop
        Main = started
        ' Ends the form's message loop before the test domain unloads, which otherwise may wait for
        ' the UI thread in X11's poll for ever.
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub()
                                                             Main.Invoke(New MethodInvoker(AddressOf Application.ExitThread))
                                                             pump.Join()
                                                         End Sub
        Thread.Sleep(1000)
    End Sub

    ''' <summary>Starts the account and update service stand-in on 127.0.0.1:8712 and waits until it answers.</summary>
    Public Sub StartService()
        Service = Process.Start("python3", Stubs & "/account-service.py 8712")
        Do Until Answers()
            Thread.Sleep(100)
        Loop
    End Sub

    Public Sub StopService()
        Service.Kill()
        Service.WaitForExit()
    End Sub

    Private Function Answers() As Boolean
        Try
            Using client As New Net.Sockets.TcpClient("127.0.0.1", 8712)
                Return True
            End Using
        Catch
            Return False
        End Try
    End Function

    Public Function OnUi(Of T)(work As Func(Of T)) As T
        Return CType(Form().Invoke(work), T)
    End Function

    Public Sub OnUi(work As Action)
        Form().Invoke(work)
    End Sub

    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 15) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until OnUi(condition)
            If Now > deadline Then Return False
            Thread.Sleep(100)
        Loop
        Return True
    End Function

    ''' <summary>Runs work on the UI thread, closes the message boxes it shows, and returns their texts.</summary>
    Public Function MessageOf(work As Action) As String
        Dim texts As New List(Of String)
        OnUi(Sub()
                 Dim watcher As New System.Windows.Forms.Timer With {.Interval = 100}
                 AddHandler watcher.Tick, Sub()
                                              For Each open As Form In Application.OpenForms
                                                  If open.GetType().Name = "MessageBoxForm" Then
                                                      texts.Add(CStr(open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open)))
                                                      open.Close()
                                                      Exit For
                                                  End If
                                              Next
                                          End Sub
                 watcher.Start()
                 work()
                 watcher.Stop()
             End Sub)
        Return String.Join(" | ", texts)
    End Function

    ''' <summary>Clicks a control as the user does, through its OnClick.</summary>
    Public Sub Click(control As Control)
        OnUi(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty}))
    End Sub

    Public Function Running(image As String) As Boolean
        For Each proc In IO.Directory.GetDirectories("/proc")
            Try
                If IO.File.ReadAllText(proc & "/cmdline").Split(ChrW(0)).Take(2).Any(Function(arg) IO.Path.GetFileName(arg) = image) Then Return True
            Catch
            End Try
        Next
        Return False
    End Function

    ''' <summary>
    ''' Waits until the programs a connection started and the kill commands that end them are gone,
    ''' so that a late taskkill can't end the next test's programs.
    ''' </summary>
    Public Sub Settle()
        Assert.True(WaitFor(Function() Not {"cmd", "taskkill", "ping", "nmdvpn", "nmdvpn.exe", "stnlc.exe", "x-injector.exe", "c-payload.exe", "mestart.dll", "stunnel.exe", "Proxifier.exe"}.Any(AddressOf Running)))
    End Sub
End Module
