Imports System.Threading
Imports Xunit
Imports swx600

' The program's forms live on one thread and libgdiplus is not thread-safe: tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, as a user would (Module1.Main on its own STA thread, after the
''' installer's ExePath value is set), and the device stand-in on a free loopback port. Tests run
''' their steps on the program's thread through Run.
''' </summary>
Public Class ProgramFixture
    Implements IDisposable

    Public ReadOnly DevicePort As Integer
    ''' <summary>The IP Address list as the program's start leaves it, before any connection.</summary>
    Public StartAddresses As String()
    ''' <summary>The device stand-in's trace lines so far (lock it to read).</summary>
    Public ReadOnly DeviceTrace As New List(Of String)
    Private ReadOnly _device As Process
    Private ReadOnly _main As Thread

    Public Shared ReadOnly Property RepoRoot As String
        Get
            Dim dir As String = IO.Path.GetDirectoryName(GetType(ProgramFixture).Assembly.Location)
            While Not IO.Directory.Exists(IO.Path.Combine(dir, ".ci"))
                dir = IO.Path.GetDirectoryName(dir.TrimEnd("/"c))
            End While
            Return dir
        End Get
    End Property

    Public Sub New()
        Dim exeDir As String = IO.Path.GetDirectoryName(GetType(formRemote).Assembly.Location)
        Microsoft.Win32.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\RALMEDEX INSIGHT Tools\SWX600\Basic", "ExePath", exeDir)
        ' One stored address from an earlier run, behind the INI entry in the address list.
        SaveSetting("SWX600", "IP", "IP1", "localhost")

        ' The port box holds four hex digits that Val reads as a Short, so the port stays below &H8000.
        For DevicePort = 20000 To 32000
            Try
                Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, DevicePort)
                listener.Start()
                listener.Stop()
                Exit For
            Catch ex As Net.Sockets.SocketException
            End Try
        Next
        Dim device As String = IO.Path.Combine(RepoRoot, "stubs/device/bin/Debug/net48/device.exe")
        _device = Process.Start(New ProcessStartInfo("mono", """" & device & """ " & DevicePort) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler _device.OutputDataReceived, Sub(s, e)
                                                   If e.Data IsNot Nothing Then SyncLock DeviceTrace : DeviceTrace.Add(e.Data) : End SyncLock
                                               End Sub
        _device.BeginOutputReadLine()
        Dim ready As Date = Date.Now.AddSeconds(20)
        Do
            Try
                Using probe As New Net.Sockets.TcpClient("127.0.0.1", DevicePort)
                End Using
                Exit Do
            Catch ex As Net.Sockets.SocketException
                If Date.Now > ready OrElse _device.HasExited Then Throw New InvalidOperationException("The device stand-in did not start: " & device)
                Thread.Sleep(100)
            End Try
        Loop

        _main = New Thread(AddressOf Module1.Main)
        _main.SetApartmentState(ApartmentState.STA)
        _main.IsBackground = True
        _main.Start()
        Dim until As Date = Date.Now.AddSeconds(60)
        While Date.Now < until AndAlso Not (Module1.Remote IsNot Nothing AndAlso Module1.COM_form_shown)
            Thread.Sleep(50)
        End While
        Run(Sub()
                StartAddresses = Module1.Remote.cmbAddress.Items.Cast(Of String)().ToArray()
                Module1.Remote.cmbAddress.Text = "127.0.0.1"
                Module1.Remote.cmbPort.Text = Hex(DevicePort)
            End Sub)
    End Sub

    ''' <summary>
    ''' Runs body on the program's thread while a timer there answers the dialogs: each message
    ''' box gets OK (Yes where its text is one of yes) and its text goes into messages; answer is
    ''' offered each other new visible dialog until it returns True for it.
    ''' </summary>
    Public Shared Sub Answering(ByVal messages As List(Of String), ByVal answer As Func(Of System.Windows.Forms.Form, Boolean), ByVal body As Action, Optional ByVal yes As String() = Nothing)
        Dim handled As New HashSet(Of System.Windows.Forms.Form)
        Dim busy As Boolean = False
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().ToList()
                                   If f Is Module1.Remote OrElse Not f.Visible OrElse handled.Contains(f) Then Continue For
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       handled.Add(f)
                                       Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                       messages.Add(CStr(field.GetValue(f)))
                                       f.DialogResult = If(yes IsNot Nothing AndAlso yes.Contains(messages.Last()), System.Windows.Forms.DialogResult.Yes, System.Windows.Forms.DialogResult.OK)
                                   ElseIf Not busy Then
                                       busy = True
                                       Try
                                           If answer(f) Then handled.Add(f)
                                       Finally
                                           busy = False
                                       End Try
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            body()
        Finally
            t.Stop()
            t.Dispose()
        End Try
    End Sub

    Private Shared ReadOnly _pressing As New HashSet(Of System.Windows.Forms.Form)

    ''' <summary>
    ''' Answers Mono's open or save file dialog (its DialogForm) with path: types it and presses
    ''' Open or Save. Always False, so the press is made again while the dialog stays open (Mono
    ''' can lose one made as the dialog comes up), but never while the last one still runs.
    ''' </summary>
    Public Shared Function ChooseFile(ByVal d As System.Windows.Forms.Form, ByVal path As String) As Boolean
        If d.GetType().Name <> "DialogForm" OrElse _pressing.Contains(d) Then Return False
        Dim all As New List(Of System.Windows.Forms.Control)
        Dim pending As New Queue(Of System.Windows.Forms.Control)({d})
        While pending.Count > 0
            For Each c As System.Windows.Forms.Control In pending.Dequeue().Controls
                all.Add(c)
                pending.Enqueue(c)
            Next
        End While
        all.First(Function(c) c.GetType() Is GetType(System.Windows.Forms.ComboBox) AndAlso (c.Text = "" OrElse c.Text = path)).Text = path
        Dim ok As System.Windows.Forms.Button = all.OfType(Of System.Windows.Forms.Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save")
        _pressing.Add(d)
        d.BeginInvoke(New Action(Sub()
                                     ok.PerformClick()
                                     _pressing.Remove(d)
                                 End Sub))
        Return False
    End Function

    ''' <summary>Runs a step on the program's thread and waits for it.</summary>
    Public Sub Run(ByVal stepToRun As Action)
        Module1.Remote.Invoke(stepToRun)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Run(Sub() Module1.Remote.Close())
            _main.Join(10000)
        Catch ex As Exception
        End Try
        If Not _device.HasExited Then _device.Kill()
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class
