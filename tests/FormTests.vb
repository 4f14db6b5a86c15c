Imports System.IO
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

' One class, so that its tests run one after another; the station's stand-in serves Playlist.
Public Class FormTests
    ''' <summary>
    ''' The server reads this file again on every request, so a test changes the station's next
    ''' answer just by rewriting it.
    ''' </summary>
    Private Shared ReadOnly Playlist As String = Path.GetTempFileName()
    ''' <summary>
    ''' Shared initializers run in declaration order, so Playlist already holds a path when
    ''' StartStation hands it to the server thread.
    ''' </summary>
    Private Shared ReadOnly Station As WebProxy = StartStation()
    Private Const FiveFields As String = "{""a"": ""A"", ""b"": ""B"", ""c"": ""C"", ""d"": ""D"", ""e"": ""E""}"

    ''' <summary>
    ''' Binding to port 0 lets the system pick a free port, which Stop releases again for the next
    ''' listener to take.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    Private Shared Function StartStation() As WebProxy
        Dim port As Integer = FreePort()
        ' The server loops forever, so it runs on a background thread that does not keep the test
        ' process alive.
        Dim server As New Thread(Sub() RetroMusicServer.Program.Main({port.ToString(), Playlist})) With {.IsBackground = True}
        server.Start()
        ' Polls for at most 5000 ms until the port shows among the active TCP listeners.
        SpinWait.SpinUntil(Function() IPGlobalProperties.GetIPGlobalProperties().GetActiveTcpListeners().Any(Function(ep) ep.Port = port), 5000)
        ' The form asks for the station's full URL, and the server accepts that proxy form of
        ' request.
        Return New WebProxy("http://127.0.0.1:" & port)
    End Function

    Private Shared Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim deadline As DateTime = DateTime.Now.AddSeconds(20)
        ' DoEvents lets the form's events, timer ticks and worker completions run on this thread
        ' while it waits; after 20 seconds the condition's last value is returned.
        Do Until condition() OrElse DateTime.Now > deadline
            Application.DoEvents()
        Loop
        Return condition()
    End Function

    ' Shows Form1 as the program does and returns once Form1_Show has run.
    Private Shared Function Start(proxy As IWebProxy) As Form1
        ' The proxy is set before the form exists, so its requests already go through it.
        WebRequest.DefaultWebProxy = proxy
        Dim form As New Form1()
        Dim shown As Boolean = False
        AddHandler form.Shown, Sub() shown = True
        form.Show()
        Assert.True(WaitFor(Function() shown))
        Return form
    End Function

    Private Shared Function Labels(form As Form1) As String
        Return String.Join("|", form.Label0.Text, form.Label1.Text, form.Label2.Text, form.Label3.Text)
    End Function

    <Fact>
    Public Sub StartWithStationOutOfReachKeepsWaitingTextAndDot()
        ' Nothing listens on a port just freed by FreePort, so the form's request fails.
        Using form As Form1 = Start(New WebProxy("http://127.0.0.1:" & FreePort()))
            Assert.Equal("Prosím čekejte ...", form.Label1.Text)
            Assert.True(form.OvalShape1.Visible)
        End Using
    End Sub

    ' A short answer leaves the missing labels empty.
    <Theory>
    <InlineData(FiveFields, "A|B|C|D")>
    <InlineData("{""a"": ""A"", ""b"": ""B""}", "A|B""}||")>
    <InlineData("", "|||")>
    Public Sub StartShowsFieldsZeroToThreeAndHidesDot(answer As String, expected As String)
        File.WriteAllText(Playlist, answer)
        Using form As Form1 = Start(Station)
            ' With two fields, Label1 also keeps the closing quote and brace after B.
            Assert.Equal(expected, Labels(form))
            Assert.False(form.OvalShape1.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub TimerTickLoadsChangedPlaylistOnWorker()
        File.WriteAllText(Playlist, FiveFields)
        Using form As Form1 = Start(Station)
            ' Two ticks with a zero-length answer; their connections must be free for the next tick.
            File.WriteAllText(Playlist, "")
            Dim loads As Integer = 0
            AddHandler form.BackgroundWorker1.RunWorkerCompleted, Sub() loads += 1
            ' A short interval brings both empty-answer ticks well inside WaitFor's limit.
            form.Timer1.Interval = 200
            Assert.True(WaitFor(Function() loads >= 2))
            File.WriteAllText(Playlist, "{""a"": ""W"", ""b"": ""X"", ""c"": ""Y"", ""d"": ""Z"", ""e"": ""E""}")
            ' Waiting until the worker is idle means the labels read below are its final state.
            Assert.True(WaitFor(Function() form.Label3.Text = "Z" AndAlso Not form.OvalShape1.Visible AndAlso Not form.BackgroundWorker1.IsBusy))
            ' Stopping the timer keeps a later tick from changing the labels before they are
            ' compared.
            form.Timer1.Stop()
            Assert.Equal("W|X|Y|Z", Labels(form))
        End Using
    End Sub
End Class
