''' <summary>Filling the queue, the templates, deleting, the output directory.</summary>
<Collection("Program")>
Public Class QueueTests
    ''' <summary>
    ''' Every test starts from an empty queue.
    ''' </summary>
    Public Sub New(ByVal program As ProgramFixture)
        Run(Sub() Forms.Software.FileList2.Rows.Clear())
    End Sub

    ''' <summary>
    ''' Reads each queued row as its file name and second cell, which the assertions show holds the
    ''' artist, as in zeta.mp3:Zeta Ray.
    ''' </summary>
    Private Shared Function Queue() As List(Of String)
        Return Run(Function() Forms.Software.FileList2.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(Path.GetFileName(r.Cells(0).Value) & ":" & r.Cells(1).Value)).ToList())
    End Function

    <Fact>
    Public Sub AddDirectoryQueuesMp3sBelowItAndWmasAfterYes()
        Dim dir As String = Samples("zeta.mp3", "harbor.wma")
        ' A copy in a subfolder shows that the directory scan goes below the chosen folder.
        Directory.CreateDirectory(Path.Combine(dir, "sub"))
        File.Copy(Path.Combine(dir, "zeta.mp3"), Path.Combine(dir, "sub", "deeper.mp3"))
        Dim adding = Begin(Sub() Forms.Software.ButChooseDir.PerformClick())
        Pick(Run(Function() Forms.Software.FolderBrowserI), dir)
        ' The mp3 files are queued without asking, while the wma file is counted and queued only
        ' after Yes, giving 3 Files in all.
        Assert.Equal("There are 1 WMA-files found, Do you want to add them?", Answer(DialogResult.Yes))
        Finish(adding)
        Assert.Equal({"deeper.mp3:Zeta Ray", "harbor.wma:Cold Harbor", "zeta.mp3:Zeta Ray"}, Queue().OrderBy(Function(q) q))
        Assert.Equal("3 Files", Run(Function() Forms.Software.FileCount.Text))

        Run(Sub() Forms.Software.FileList2.Rows.Clear())
        ' Scanning again and answering No leaves the wma file out.
        adding = Begin(Sub() Forms.Software.Scan(dir))
        Answer(DialogResult.No)
        Finish(adding)
        Assert.Equal({"deeper.mp3:Zeta Ray", "zeta.mp3:Zeta Ray"}, Queue().OrderBy(Function(q) q))

        ' A folder holding no files gives the No Files Found message instead of the wma question.
        adding = Begin(Sub() Forms.Software.Scan(Samples()))
        Assert.Equal("No Files Found!", Answer(DialogResult.OK))
        Finish(adding)
    End Sub

    <Fact>
    Public Sub AddSeparateFilesQueuesThePickedMp3AndWmaFiles()
        ' echo.ogg is present but not picked, so only the two picked files are queued.
        Dim dir As String = Samples("bluelake.mp3", "harbor.wma", "echo.ogg")
        Dim adding = Begin(Sub() Forms.Software.ScanFiles.PerformClick())
        Pick(Run(Function() Forms.Software.FileBrowserI), Path.Combine(dir, "bluelake.mp3"), Path.Combine(dir, "harbor.wma"))
        Finish(adding)
        Assert.Equal({"bluelake.mp3:Blue Lake", "harbor.wma:Cold Harbor"}, Queue().OrderBy(Function(q) q))
    End Sub

    <Fact>
    Public Sub DroppedFoldersAreScannedAndDroppedFilesAdded()
        Dim folder As String = Samples("zeta.mp3")
        Dim files As String = Samples("echo.ogg", "fern.flac", "bluelake.mp3")
        ' The drop holds a folder and three files: the folder is scanned and yields zeta.mp3,
        ' while the ogg, flac and mp3 files are added directly.
        Dim drop As New DataObject(DataFormats.FileDrop, New String() {folder, Path.Combine(files, "echo.ogg"), Path.Combine(files, "fern.flac"), Path.Combine(files, "bluelake.mp3")})
        Run(Sub() Raise(Forms.Software.FileList2, "OnDragDrop", New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)))
        Assert.Equal({"bluelake.mp3:Blue Lake", "echo.ogg:Echo Vale", "fern.flac:Fern Hill", "zeta.mp3:Zeta Ray"}, Queue().OrderBy(Function(q) q))
    End Sub

    <Fact>
    Public Sub ExampleFollowsTheFileTemplateAndAnEmptyOneDisablesStart()
        TagTests.Shown(Path.Combine(Samples("zeta.mp3"), "zeta.mp3"))
        Run(Sub() Forms.Software.Mp3format.Text = "%artist% - %year% %genre%")
        ' The example combines zeta.mp3's tags with both templates: Z\Zeta Ray\Roads from the
        ' folder template and Zeta Ray - 1999 Rock from this file template.
        Assert.Equal({"Z\Zeta Ray\Roads\Zeta Ray - 1999 Rock.mp3", "True"}, Run(Function() {Forms.Software.exampletxt.Text, CStr(Forms.Software.StartBut.Enabled)}))
        ' An empty file template puts back the standard example text and disables Start; setting a
        ' template again re-enables it.
        Run(Sub() Forms.Software.Mp3format.Text = "")
        Assert.Equal({Language.lang_exampleofstructure, "False"}, Run(Function() {Forms.Software.exampletxt.Text, CStr(Forms.Software.StartBut.Enabled)}))
        Run(Sub() Forms.Software.Mp3format.Text = "%title%")
        Assert.True(Run(Function() Forms.Software.StartBut.Enabled))
    End Sub

    <Fact>
    Public Sub DeleteSelectedAndDeleteAllAskAndTellWhenThereIsNothing()
        ' Delete All on an empty queue only reports that there is nothing to delete.
        Dim deleting = Begin(Sub() Forms.Software.DeleteAllBut.PerformClick())
        Assert.Equal(Language.lang_ThereAreNoValuesToDelete, Answer(DialogResult.OK))
        Finish(deleting)
        Dim dir As String = Samples("zeta.mp3", "bluelake.mp3", "oldtimer.mp3")
        Run(Sub()
                For Each name As String In {"zeta.mp3", "bluelake.mp3", "oldtimer.mp3"}
                    Forms.Software.AddFileToListbox(Path.Combine(dir, name))
                Next
                ' With no rows selected, Delete Selected only reports that.
                Forms.Software.FileList2.ClearSelection()
            End Sub)
        deleting = Begin(Sub() Forms.Software.DeleteSelBut.PerformClick())
        Assert.Equal(Language.lang_NoItemsSelected, Answer(DialogResult.OK))
        Finish(deleting)
        Run(Sub()
                ' Row 1 is bluelake.mp3, the second file added, so the other two remain and the
                ' count drops to 2.
                Forms.Software.FileList2.Rows(1).Selected = True
                Forms.Software.DeleteSelBut.PerformClick()
            End Sub)
        Assert.Equal({"oldtimer.mp3:Old Timer", "zeta.mp3:Zeta Ray"}, Queue().OrderBy(Function(q) q))
        Assert.Equal("2 Files", Run(Function() Forms.Software.FileCount.Text))
        ' Delete All asks first: No keeps both rows, and Yes empties the queue.
        deleting = Begin(Sub() Forms.Software.DeleteAllBut.PerformClick())
        Assert.Equal(Language.lang_AreYouSureYouWantToDeleteAllValues, Answer(DialogResult.No))
        Finish(deleting)
        Assert.Equal(2, Queue().Count)
        deleting = Begin(Sub() Forms.Software.DeleteAllBut.PerformClick())
        Answer(DialogResult.Yes)
        Finish(deleting)
        Assert.Empty(Queue())
    End Sub

    <Fact>
    Public Sub ChooseSetsTheOutputDirectory()
        Dim dir As String = Samples()
        ' The chosen folder is stored in Software.OutputDir and shown in brackets beside the
        ' button.
        Dim choosing = Begin(Sub() Forms.Software.ButChooseOutput.PerformClick())
        Pick(Run(Function() Forms.Software.FolderBrowserO), dir)
        Finish(choosing)
        Assert.Equal({dir, "(" & dir & ")"}, Run(Function() {Software.OutputDir, Forms.Software.OutputDirInfo.Text}))
    End Sub
End Class
