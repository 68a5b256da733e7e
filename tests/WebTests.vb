''' <summary>The update check and activation, against the web server stand-in.</summary>
<Collection("Program")>
Public Class WebTests
    Implements IDisposable
    Dim server As Net.HttpListener

    Public Sub New(ByVal program As ProgramFixture)
    End Sub

    ''' <summary>Starts the stand-in on a free port and sends the program's requests to it.</summary>
    Friend Shared Function Serve(ByVal version As String) As Net.HttpListener
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & port)
        Return WebServer.Start(port, version, "http://dorvinex.org/download")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Stop()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:1")
    End Sub

    Private Shared Function CheckForUpdates() As String
        Dim checking = Begin(Sub() Forms.Software.UpdateBut.PerformClick())
        Dim said As String = Answer(DialogResult.No)
        Finish(checking)
        Return said
    End Function

    <Fact>
    Public Sub UpdateCheckOffersANewerVersionAndTellsOfWrongDataOrNoConnection()
        ' The running version is the entry assembly's, here the test runner's 2.9.3.0.
        server = Serve("9.1")
        ' Asked again and again, as the start-up check and the button do.
        For check As Integer = 1 To 3
            Assert.Equal("A new version (9.1) is available, do you want to go to the download page?", CheckForUpdates())
        Next
        server.Stop()
        server = Serve("garbage")
        Assert.Equal(Language.lang_IncorrectUpdateInformationOnDorvinexOrg, CheckForUpdates())
        server.Stop()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:1")
        Assert.Equal("Error-No Connection", Run(Function() Forms.Software.UpdateCheck(0)))
        Assert.Equal(Language.lang_IncorrectUpdateInformationOnDorvinexOrg, CheckForUpdates())
    End Sub

    <Fact>
    Public Sub WithoutAValidKeyActivationIsAskedAndRefused()
        server = Serve("1.0")
        Microsoft.Win32.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\dorvinex.org\mp3fsm", "Name", "")
        Dim checking = Begin(Sub() Forms.Software.checkreg())
        Dim act As Act = WaitFor(Of Act)()

        Windows.Forms.Clipboard.SetText("ABCD1234EFGH567")
        Dim pasting = Begin(Sub() Raise(act.lab_clipcop, "OnClick", EventArgs.Empty))
        Assert.Equal("This is not the correct length of the Key", Answer(DialogResult.OK))
        Finish(pasting)
        Windows.Forms.Clipboard.SetText("ABCD1234EFGH5678")
        Run(Sub() Raise(act.lab_clipcop, "OnClick", EventArgs.Empty))
        Assert.Equal({"ABCD", "1234", "EFGH", "5678"}, Run(Function() {act.ser1.Text, act.ser2.Text, act.ser3.Text, act.ser4.Text}))

        Run(Sub()
                act.txtname.Text = "Some One"
                act.txtemail.Text = "some@one.example"
            End Sub)
        For attempt As Integer = 1 To 3
            Dim activating = Begin(Sub() act.but_activate.PerformClick())
            Assert.Equal("refused", Answer(DialogResult.OK))
            Assert.Equal("Incorrect information!", Answer(DialogResult.OK))
            Finish(activating)
        Next

        Close(act, DialogResult.Cancel)
        ' checkreg asks again until the program is activated or ends; a dialog that is already shown
        ' can't be shown modally, which ends its loop here.
        Run(Sub() act.Show())
        Assert.Equal("To use this software, you need to activate it, Are you sure you want to Cancel?", Answer(DialogResult.No))
        Assert.Throws(Of AggregateException)(Sub() Finish(checking))
        Run(Sub() act.Close())
    End Sub
End Class
