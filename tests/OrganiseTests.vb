''' <summary>Start copies each queued file to the folder and name its templates give.</summary>
<Collection("Program")>
Public Class OrganiseTests
    ''' <summary>
    ''' Each test instance gets its own folder with no files as the output, so the file listings
    ''' below count only what a run wrote.
    ''' </summary>
    ReadOnly output As String = Samples()

    ''' <summary>
    ''' Resets the shared Software form before each test: an empty queue, the folder and file
    ''' templates the expected paths rely on, logging and chksucces on so a log with success lines
    ''' exists, no deletion after transfer, and the output set both in the browser and in
    ''' Software.OutputDir.
    ''' </summary>
    Public Sub New(ByVal program As ProgramFixture)
        Run(Sub()
                With Forms.Software
                    .FileList2.Rows.Clear()
                    .FolderStructure.Text = "%firstletter%\%artist%\%album%"
                    .Mp3format.Text = "%tracknr% - %title%"
                    .DoLog.Checked = True
                    .chksucces.Checked = True
                    .delaftertransfer.Checked = False
                    .FolderBrowserO.SelectedPath = output
                    Software.OutputDir = output
                End With
            End Sub)
    End Sub

    ''' <summary>Queues the files, presses Start, answers the summary and returns it with the run's log.</summary>
    Private Shared Function Organise(ByVal dir As String, ByVal ParamArray names() As String) As String()
        Dim logs As String = Path.Combine(Folder, "logs")
        ' Logs that exist before the run are recorded so the run's own log is the one new file
        ' that Except finds afterwards.
        Dim before As String() = If(Directory.Exists(logs), Directory.GetFiles(logs), New String() {})
        Run(Sub()
                For Each name As String In names
                    Forms.Software.AddFileToListbox(Path.Combine(dir, name))
                Next
            End Sub)
        ' The log is named by the second it starts in.
        Threading.Thread.Sleep(1000 - Date.Now.Millisecond)
        Dim starting = Begin(Sub() Forms.Software.StartBut.PerformClick())
        ' The first message is the summary, which is returned; the second asks about the log, and
        ' answering No ends the press.
        Dim summary As String = Answer(DialogResult.OK)
        Assert.Equal("Do you want to view the logfile?", Answer(DialogResult.No))
        Finish(starting)
        ' Single fails if the run wrote no log or more than one.
        Dim log As String = Directory.GetFiles(logs).Except(before).Single()
        Return {summary, File.ReadAllText(log)}
    End Function

    <Fact>
    Public Sub FilesLandInFoldersAndNamesFromTheirTags()
        ' The samples are mp3 files with and without tags, plus one wma, one ogg and one flac
        ' file.
        Dim dir As String = Samples("bluelake.mp3", "oldtimer.mp3", "untagged.mp3", "harbor.wma", "echo.ogg", "fern.flac")
        Dim result As String() = Organise(dir, "bluelake.mp3", "oldtimer.mp3", "untagged.mp3", "harbor.wma", "echo.ogg", "fern.flac")
        Assert.Equal(Language.lang_OperationDone & " 0 " & Language.lang_ErrorsOccurred, result(0))
        ' With %firstletter%\%artist%\%album% and %tracknr% - %title%, bluelake.mp3 becomes B/Blue
        ' Lake/First Light/03 - Morning Song.mp3, while the untagged file lands under Rest with
        ' Unknown Artist, Unknown Album, track -1 and Unknown Title.
        Assert.Equal({"B/Blue Lake/First Light/03 - Morning Song.mp3", "C/Cold Harbor/Sea/02 - Tide.wma", "E/Echo Vale/Caves/04 - Hollow.ogg", "F/Fern Hill/Woods/05 - Green.flac",
                      "O/Old Timer/Attic/09 - Vinyl.mp3", "Rest/Unknown Artist/Unknown Album/-1 - Unknown Title.mp3"},
                     Directory.GetFiles(output, "*", SearchOption.AllDirectories).Select(Function(f) f.Substring(output.Length + 1)).OrderBy(Function(f) f))
        ' The log records the output folder, the number of queued files, a success line for each
        ' file because chksucces is on, and the copied tally.
        Assert.Contains("Outputdir: " & output, result(1))
        Assert.Contains("Total Files: 6", result(1))
        Assert.Contains("File Copied Successfully (harbor.wma)!", result(1))
        Assert.Contains("Operation Done! (Copied 6/6)", result(1))
        ' Delete after transfer is off, so each source file stays where it was.
        Assert.True(File.Exists(Path.Combine(dir, "bluelake.mp3")))
    End Sub

    <Fact>
    Public Sub OtherTemplateFieldsAndDeleteAfterTransfer()
        Dim dir As String = Samples("zeta.mp3", "echo.ogg")
        Run(Sub()
                ' Genre and year form the folders, and %original% is the source name without its
                ' extension, so zeta.mp3 becomes Rock\1999\zeta Zeta Ray Roads.mp3.
                Forms.Software.FolderStructure.Text = "%genre%\%year%"
                Forms.Software.Mp3format.Text = "%original% %artist% %album%"
                Forms.Software.delaftertransfer.Checked = True
            End Sub)
        Organise(dir, "zeta.mp3")
        Assert.True(File.Exists(Path.Combine(output, "Rock", "1999", "zeta Zeta Ray Roads.mp3")))
        ' With delaftertransfer on, the source file is gone once it has been copied.
        Assert.False(File.Exists(Path.Combine(dir, "zeta.mp3")))
    End Sub

    <Fact>
    Public Sub ExistingTargetIsSkippedAndATargetOutsideTheOutputRefused()
        Dim dir As String = Samples("zeta.mp3", "bluelake.mp3")
        ' The file that zeta.mp3 maps to under the constructor's templates is made first, so the
        ' run counts one error and leaves that file's content untouched.
        Directory.CreateDirectory(Path.Combine(output, "Z", "Zeta Ray", "Roads"))
        File.WriteAllText(Path.Combine(output, "Z", "Zeta Ray", "Roads", "07 - Night Drive.mp3"), "already here")
        Dim result As String() = Organise(dir, "zeta.mp3")
        Assert.Equal(Language.lang_OperationDone & " 1 " & Language.lang_ErrorsOccurred, result(0))
        Assert.Contains("Error: File allready exist [skipped] (zeta.mp3)!", result(1))
        Assert.Equal("already here", File.ReadAllText(Path.Combine(output, "Z", "Zeta Ray", "Roads", "07 - Night Drive.mp3")))

        Run(Sub()
                Forms.Software.FileList2.Rows.Clear()
                ' A folder template that climbs out with .. must be refused, and nothing may be
                ' created beside the output folder.
                Forms.Software.FolderStructure.Text = "..\elsewhere"
            End Sub)
        result = Organise(dir, "bluelake.mp3")
        Assert.Contains("Error: Target path lies outside the output directory (bluelake.mp3)!", result(1))
        Assert.False(Directory.Exists(Path.Combine(Path.GetDirectoryName(output), "elsewhere")))
    End Sub

    <Fact>
    Public Sub AnUnreadableFileKeptInTheQueueLandsAsUntagged()
        Dim dir As String = Samples("broken.wma")
        ' broken.wma cannot be read; answering No to the prompt that adding it shows keeps it in
        ' the queue.
        Dim adding = Begin(Sub() Forms.Software.AddFileToListbox(Path.Combine(dir, "broken.wma")))
        Answer(DialogResult.No)
        Finish(adding)
        ' With no names, Organise only starts the run on what is already queued; the unreadable
        ' file is then named like an untagged one.
        Organise(dir)
        Assert.True(File.Exists(Path.Combine(output, "Rest", "Unknown Artist", "Unknown Album", "-1 - Unknown Title.wma")))
    End Sub

    <Fact>
    Public Sub AFolderThatCannotBeMadeIsToldAndEndsTheRun()
        ' A plain file named Z stands where zeta.mp3's first folder belongs, so that folder cannot
        ' be made.
        File.WriteAllText(Path.Combine(output, "Z"), "a file where the folder belongs")
        Run(Sub() Forms.Software.AddFileToListbox(Path.Combine(Samples("zeta.mp3"), "zeta.mp3")))
        Dim starting = Begin(Sub() Forms.Software.StartBut.PerformClick())
        ' The failure shows its own message, then a cancelled summary with 0 of 1 copied, then the
        ' log question; afterwards Start is enabled again.
        Assert.Equal(Language.lang_CannotCreateDirectoryWriteProtection, Answer(DialogResult.OK))
        Assert.Equal("Operation Canceled! (0 Errors Occurred!) (Copied 0/1)", Answer(DialogResult.OK))
        Answer(DialogResult.No)
        Finish(starting)
        Assert.True(Run(Function() Forms.Software.StartBut.Enabled))
    End Sub

    <Fact>
    Public Sub StopEndsTheRun()
        Dim dir As String = Samples("zeta.mp3", "bluelake.mp3", "oldtimer.mp3")
        Run(Sub()
                For Each name As String In {"zeta.mp3", "bluelake.mp3", "oldtimer.mp3"}
                    Forms.Software.AddFileToListbox(Path.Combine(dir, name))
                Next
            End Sub)
        ' Waits for the next second, as Organise does, because the log is named by the second the
        ' run starts in.
        Threading.Thread.Sleep(1000 - Date.Now.Millisecond)
        Dim starting = Begin(Sub() Forms.Software.StartBut.PerformClick())
        ' A second press while the run is going ends it; the summary expects one of the three
        ' files to have been copied first.
        Dim stopping = Begin(Sub() Forms.Software.StartBut.PerformClick())
        Assert.Equal("Operation Canceled! (0 Errors Occurred!) (Copied 1/3)", Answer(DialogResult.OK))
        Answer(DialogResult.No)
        Finish(starting)
        Finish(stopping)
        Assert.Single(Directory.GetFiles(output, "*", SearchOption.AllDirectories))
    End Sub

    <Fact>
    Public Sub NothingRunsWithoutFilesOrOutputDirectory()
        ' With an empty queue, Start only reports that there is nothing to process.
        Dim starting = Begin(Sub() Forms.Software.StartBut.PerformClick())
        Assert.Equal(Language.lang_ThereAreNoFilesToProcess, Answer(DialogResult.OK))
        Finish(starting)
        Run(Sub()
                Forms.Software.AddFileToListbox(Path.Combine(Samples("zeta.mp3"), "zeta.mp3"))
                ' A cleared OutputDir makes Start offer to choose one; answering No ends the press
                ' without copying, so the output folder stays empty.
                Software.OutputDir = ""
            End Sub)
        starting = Begin(Sub() Forms.Software.StartBut.PerformClick())
        Assert.Equal(Language.lang_NoOutputDirectorySpecifiedDoYouWantToSpecifyOneNow, Answer(DialogResult.No))
        Finish(starting)
        Assert.Empty(Directory.GetFileSystemEntries(output))
    End Sub
End Class
