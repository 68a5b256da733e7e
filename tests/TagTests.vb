''' <summary>A queued file's tags, read through Software's own readers, and its example path.</summary>
<Collection("Program")>
Public Class TagTests
    ''' <summary>
    ''' The fixture parameter only tells xUnit to give this class the collection's single running
    ''' program; it is not stored.
    ''' </summary>
    Public Sub New(ByVal program As ProgramFixture)
    End Sub

    ''' <summary>Queues the file as the program does, selects its row and returns what the labels show.</summary>
    Friend Shared Function Shown(ByVal file As String) As String
        Run(Sub()
                With Forms.Software
                    ' Fixed patterns make the example predictable, e.g. for bluelake.mp3: B + Blue
                    ' Lake + First Light, then 3 - Morning Song plus .mp3.
                    .FolderStructure.Text = "%firstletter%\%artist%\%album%"
                    .Mp3format.Text = "%tracknr% - %title%"
                    ' Clearing puts the new file at row 0 whatever earlier tests queued.
                    .FileList2.Rows.Clear()
                    .AddFileToListbox(file)
                    ' Clearing first makes selecting row 0 a real change even if row 0 was already
                    ' selected.
                    .FileList2.ClearSelection()
                    .FileList2.Rows(0).Selected = True
                End With
            End Sub)
        ' The labels are read in a second Run, after the queuing and selection have finished, and
        ' joined with "|" in the same order as the expected strings.
        Return Run(Function()
                       With Forms.Software
                           Return String.Join("|", .Artisttxt.Text, .Titletxt.Text, .Albumtxt.Text, .genretxt.Text, .yeartxt.Text, .tracknrtxt.Text,
                                              .firstlettertxt.Text, .Fnametxt.Text, .fextensiontxt.Text, .exampletxt.Text)
                       End With
                   End Function)
    End Function

    ''' <summary>
    ''' The expected strings include the program's fallbacks: -1 for a missing year or track,
    ''' Unknown, and the Rest letter, e.g. untagged.mp3 gives Rest\Unknown Artist\Unknown Album.
    ''' </summary>
    <Theory>
    <InlineData("bluelake.mp3", "Blue Lake|Morning Song|First Light|Pop|2001|3|B|bluelake|.mp3|B\Blue Lake\First Light\3 - Morning Song.mp3")>
    <InlineData("zeta.mp3", "Zeta Ray|Night Drive|Roads|Rock|1999|7|Z|zeta|.mp3|Z\Zeta Ray\Roads\7 - Night Drive.mp3")>
    <InlineData("oldtimer.mp3", "Old Timer|Vinyl|Attic||-1|-1|O|oldtimer|.mp3|O\Old Timer\Attic\-1 - Vinyl.mp3")>
    <InlineData("untagged.mp3", "|Unknown|Unknown||-1|-1|Rest|untagged|.mp3|Rest\Unknown Artist\Unknown Album\-1 - Unknown Title.mp3")>
    <InlineData("harbor.wma", "Cold Harbor|Tide|Sea|Jazz|-1|2|C|harbor|.wma|C\Cold Harbor\Sea\2 - Tide.wma")>
    <InlineData("echo.ogg", "Echo Vale|Hollow|Caves|Ambient|Unknown|4|E|echo|.ogg|E\Echo Vale\Caves\4 - Hollow.ogg")>
    <InlineData("fern.flac", "Fern Hill|Green|Woods|Folk|Unknown|5|F|fern|.flac|F\Fern Hill\Woods\5 - Green.flac")>
    Public Sub SelectedFileShowsItsTagsAndExample(ByVal name As String, ByVal expected As String)
        Assert.Equal(expected, Shown(Path.Combine(Samples(name), name)))
    End Sub

    <Fact>
    Public Sub UnreadableMp3ShowsAsUntaggedAndNotAsTheFileBefore()
        ' Showing zeta.mp3 first means a label left over from it would show up in the broken.mp3
        ' result.
        Shown(Path.Combine(Samples("zeta.mp3"), "zeta.mp3"))
        Assert.Equal("|Unknown|Unknown||-1|-1|Rest|broken|.mp3|Rest\Unknown Artist\Unknown Album\-1 - Unknown Title.mp3", Shown(Path.Combine(Samples("broken.mp3"), "broken.mp3")))
    End Sub

    <Fact>
    Public Sub UnreadableFileOffersToLeaveTheQueue()
        Dim file As String = Path.Combine(Samples("broken.wma"), "broken.wma")
        ' Left out while it is being added, the file takes no other row with it.
        Shown(Path.Combine(Samples("zeta.mp3"), "zeta.mp3"))
        ' Adding an unreadable file blocks in a modal box, so it is begun and answered; Yes leaves
        ' it out, so only zeta.mp3 stays.
        Dim adding = Begin(Sub() Forms.Software.AddFileToListbox(file))
        Answer(DialogResult.Yes)
        Finish(adding)
        Assert.Equal({"zeta.mp3"}, Run(Function() Forms.Software.FileList2.Rows.Cast(Of DataGridViewRow).Select(Function(r) Path.GetFileName(CStr(r.Cells(0).Value))).ToArray()))

        ' The second pass answers No, keeping the file queued; selecting its row then asks again,
        ' and Yes there empties the queue.
        Run(Sub() Forms.Software.FileList2.Rows.Clear())
        adding = Begin(Sub() Forms.Software.AddFileToListbox(file))
        Answer(DialogResult.No)
        Finish(adding)
        Dim selecting = Begin(Sub()
                                  Forms.Software.FileList2.ClearSelection()
                                  Forms.Software.FileList2.Rows(0).Selected = True
                              End Sub)
        Assert.StartsWith(file & " " & Language.lang_IsNotAValidTaggedDeleteFromQueue, Answer(DialogResult.Yes))
        Finish(selecting)
        Assert.Equal(0, Run(Function() Forms.Software.FileList2.Rows.Count))
    End Sub
End Class
