''' <summary>
''' The Help menu: Options, Check for updates and About.
''' </summary>
Public Class HelpMenuTests

    <Fact>
    Public Sub CheckForUpdatesComparesTheServedVersion()
        SeedEntries()
        Using Server As New VersionServer, Answerer As New DialogAnswerer, Form As MainForm = ShowMainForm()
            AppSettings.Settings.UpdateAddress = Server.Address
            Server.Version = (AppInfo.GetMajorVersion() + 1) & ".0"
            HelpMenu(Form)(3).PerformClick()
            Assert.StartsWith("A newer version is out: " & Server.Version, Answerer.Messages.Last())
            Server.Version = AppInfo.GetMajorVersion() & "." & AppInfo.GetMinorVersion()
            HelpMenu(Form)(3).PerformClick()
            Assert.Equal("This version is current.", Answerer.Messages.Last())
            Server.Version = "latest"
            HelpMenu(Form)(3).PerformClick()
            Assert.StartsWith("The update check failed", Answerer.Messages.Last())
            Server.Dispose()
            HelpMenu(Form)(3).PerformClick()
            Assert.StartsWith("The update check failed", Answerer.Messages.Last())
            Assert.Equal(4, Answerer.Messages.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SingleInstanceCheckKeepsItsMutexThroughACollection()
        ' The first check runs on a thread that ends, so nothing on a stack keeps its mutex alive.
        Dim FirstFound As Boolean = True
        Dim First As New Threading.Thread(Sub() FirstFound = AppInfo.IsAnotherInstanceRunning())
        First.Start()
        First.Join()
        Assert.False(FirstFound)
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Assert.True(AppInfo.IsAnotherInstanceRunning())
    End Sub

    <Fact>
    Public Sub OptionsSavesTheAddressForTheNextStart()
        SeedEntries()
        Using Answerer As New DialogAnswerer(Sub(Dialog)
                                                 Dialog.Controls("TxtUpdateAddress").Text = "http://localhost:8000/version.txt"
                                                 CType(Dialog.Controls("BtnOK"), Button).PerformClick()
                                             End Sub), Form As MainForm = ShowMainForm()
            HelpMenu(Form)(2).PerformClick()
        End Using
        Assert.Equal("http://localhost:8000/version.txt", New AppSettings().UpdateAddress)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndUnregistered()
        SeedEntries()
        Dim Texts As String() = Nothing
        Using Answerer As New DialogAnswerer(Sub(Dialog)
                                                 Texts = Dialog.Controls.Cast(Of Control)().Select(Function(Label) Label.Text).ToArray()
                                                 Dialog.Close()
                                             End Sub), Form As MainForm = ShowMainForm()
            HelpMenu(Form)(5).PerformClick()
        End Using
        Assert.Contains("Version " & AppInfo.GetMajorVersion() & "." & AppInfo.GetMinorVersion(), Texts)
        Assert.Contains("Registered to: Unregistered", Texts)
    End Sub

End Class

''' <summary>
''' A local HTTP server that answers every request with Version.
''' </summary>
Friend NotInheritable Class VersionServer
    Implements IDisposable

    Public Version As String = String.Empty
    Public ReadOnly Address As String
    Private ReadOnly Listener As New Net.HttpListener

    Public Sub New()
        Dim Probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Probe.Start()
        Dim Root As String = "http://127.0.0.1:" & CType(Probe.LocalEndpoint, Net.IPEndPoint).Port & "/"
        Probe.Stop()
        Address = Root & "version.txt"
        Listener.Prefixes.Add(Root)
        Listener.Start()
        Listener.BeginGetContext(AddressOf Serve, Nothing)
    End Sub

    Private Sub Serve(ByVal Result As IAsyncResult)
        Try
            Dim Context As Net.HttpListenerContext = Listener.EndGetContext(Result)
            Listener.BeginGetContext(AddressOf Serve, Nothing)
            Dim Body As Byte() = Text.Encoding.ASCII.GetBytes(Version)
            Context.Response.OutputStream.Write(Body, 0, Body.Length)
            Context.Response.Close()
        Catch
            ' Stopped.
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Close()
    End Sub

End Class
