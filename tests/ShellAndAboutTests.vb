''' <summary>The log folder, About, the bug-tracker and site links, opening a queued file.</summary>
<Collection("Program")>
Public Class ShellAndAboutTests
    ''' <summary>
    ''' The script is named explorer.exe so that, once its folder leads PATH, a search for that
    ''' program name finds it first; Samples() with no names gives a new empty temp folder for it.
    ''' </summary>
    ReadOnly recorder As String = Path.Combine(Samples(), "explorer.exe")

    ''' <summary>A program that writes down what it was asked to open, standing in for the shell or a browser.</summary>
    Public Sub New(ByVal program As ProgramFixture)
        ' The shell script writes its arguments to a file named after itself plus ".asked" ($0 is
        ' the script's own path), so the test can read what it was asked to open.
        File.WriteAllText(recorder, "#!/bin/sh" & vbLf & "echo ""$@"" > ""$0.asked""" & vbLf)
        ' Without the execute bit the OS would refuse to start the script; waiting for chmod makes
        ' sure the bit is set before any test runs it.
        Process.Start("chmod", "+x """ & recorder & """").WaitForExit()
    End Sub

    ''' <summary>
    ''' The launched process runs on its own, so Run returning does not mean the file has been
    ''' written; this polls 100 times at 50 ms, about five seconds, and returns Nothing if nothing
    ''' arrives, which fails the caller's Assert.Equal. Trim drops echo's trailing newline.
    ''' </summary>
    Private Function Asked() As String
        For tries As Integer = 1 To 100
            If File.Exists(recorder & ".asked") Then Return File.ReadAllText(recorder & ".asked").Trim()
            Threading.Thread.Sleep(50)
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub ViewLogfilesOpensTheLogsFolderInTheShell()
        Dim logs As String = Path.Combine(Folder, "logs")
        Directory.CreateDirectory(logs)
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        ' ':' is the Unix PATH separator; putting the recorder's folder first makes it win over
        ' any real program of the same name.
        Environment.SetEnvironmentVariable("PATH", Path.GetDirectoryName(recorder) & ":" & searchPath)
        Try
            Run(Sub() Forms.Software.viewlogfiles.PerformClick())
            Assert.Equal(logs, Asked())
        Finally
            ' PATH is restored in Finally because every test in the collection shares this one
            ' process.
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
        ' With the folder moved away, the handler takes its not-found branch, which blocks in a
        ' modal box; hence Begin, Answer, then Finish instead of Run.
        Directory.Move(logs, logs & ".away")
        Try
            Dim viewing = Begin(Sub() Forms.Software.viewlogfiles.PerformClick())
            Assert.Equal("Logfile directory not found", Answer(DialogResult.OK))
            Finish(viewing)
        Finally
            Directory.Move(logs & ".away", logs)
        End Try
    End Sub

    ''' <summary>Mono 6.8 hands a document to no program, so its refusal shows that the shell was asked.</summary>
    <Fact>
    Public Sub DoubleClickAsksTheShellToOpenTheQueuedFile()
        TagTests.Shown(Path.Combine(Samples("zeta.mp3"), "zeta.mp3"))
        ' An exception in the handler is set on Begin's task, so Finish's Wait throws an
        ' AggregateException around it; GetBaseException reaches the Win32Exception beneath.
        Dim thrown As Exception = Assert.ThrowsAny(Of Exception)(Sub() Run(Sub() Raise(Forms.Software.FileList2, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))))
        Assert.IsType(Of ComponentModel.Win32Exception)(thrown.GetBaseException())
        Assert.Contains("Software.FileList2_MouseDoubleClick", thrown.GetBaseException().StackTrace)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Run(Sub() Forms.Software.AboutButton.PerformClick())
        ' Run hands back the label text read on the program's thread.
        Assert.Equal(Reflection.Assembly.GetEntryAssembly().GetName().Version.ToString(), Run(Function() Forms.About.LabelVersion.Text))
        Run(Sub() Forms.About.OKButton.PerformClick())
    End Sub

    <Fact>
    Public Sub ReportBugAndSiteStartTheRegisteredBrowser()
        Dim command As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey("htmlfile\shell\open\command")
        ' The old default value is written back only if there was one; otherwise the recorder
        ' stays registered.
        Dim before As Object = command.GetValue("")
        command.SetValue("", """" & recorder & """ %1")
        Try
            Run(Sub() Forms.Software.BugBut.PerformClick())
            Assert.Equal("http://bugs.dorvinex.org/?project=mp3folderstruct", Asked())
            ' Deleting the output between clicks keeps Asked from returning the previous URL.
            File.Delete(recorder & ".asked")
            Run(Sub() Forms.Software.ToolStripStatusLabel1.PerformClick())
            Assert.Equal("http://dorvinex.org", Asked())
            ' The download page of a newer version opens in the same browser.
            File.Delete(recorder & ".asked")
            Dim server As Net.HttpListener = WebTests.Serve("9.1")
            Dim checking = Begin(Sub() Forms.Software.UpdateBut.PerformClick())
            Answer(DialogResult.Yes)
            Finish(checking)
            server.Stop()
            ' Pointing the proxy at port 1 again leaves later checks with no connection, as at
            ' start-up.
            Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:1")
            Assert.Equal("http://dorvinex.org/download", Asked())
        Finally
            If before IsNot Nothing Then command.SetValue("", before)
        End Try
    End Sub
End Class
