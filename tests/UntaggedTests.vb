''' <summary>Listing untagged files and editing their tags.</summary>
<Collection("Program")>
Public Class UntaggedTests
    ''' <summary>
    ''' The constructor parameter only ties the class to the shared program fixture.
    ''' </summary>
    Public Sub New(ByVal program As ProgramFixture)
    End Sub

    <Fact>
    Public Sub FilterEditSaveAndRefreshTheQueue()
        Dim dir As String = Samples("untagged.mp3", "broken.mp3", "bluelake.mp3", "zeta.mp3", "harbor.wma")
        ' Removing harbor.wma's title gives the wma a missing field, so it appears under filter 2.
        Using wma As TagLib.File = TagLib.File.Create(Path.Combine(dir, "harbor.wma"))
            wma.Tag.Title = Nothing
            wma.Save()
        End Using
        Run(Sub()
                Forms.Software.FileList2.Rows.Clear()
                ' An unreadable file is passed over, and the files after it are still judged.
                For Each name As String In {"untagged.mp3", "broken.mp3", "bluelake.mp3", "zeta.mp3", "harbor.wma"}
                    Forms.Software.AddFileToListbox(Path.Combine(dir, name))
                Next
            End Sub)
        ' The untagged list is a modal dialog, so the click is begun and only finished after the
        ' dialog is closed.
        Dim opening = Begin(Sub() Forms.Software.but_ListUntaggedFiles.PerformClick())
        Dim dialog As badlytagged = WaitFor(Of badlytagged)()
        ' listed sets the filter index and returns the sorted file names, so the assertions don't
        ' depend on row order.
        Dim listed As Func(Of Integer, String()) = Function(filter)
                                                        dialog.lb_fileswithout.SelectedIndex = filter
                                                        Return dialog.fl_untagged.Rows.Cast(Of DataGridViewRow).Select(Function(r) Path.GetFileName(CStr(r.Cells(0).Value))).OrderBy(Function(n) n).ToArray()
                                                    End Function
        ' An mp3 is judged by its ID3v1 tag, so zeta.mp3, tagged in ID3v2 only, lacks all three.
        Assert.Equal({"untagged.mp3", "zeta.mp3"}, Run(Function() listed(1)))
        Assert.Equal({"untagged.mp3", "zeta.mp3"}, Run(Function() listed(3)))
        ' broken.mp3 and bluelake.mp3 are never listed, and harbor.wma appears only under filter
        ' 2.
        Assert.Equal({"harbor.wma", "untagged.mp3", "zeta.mp3"}, Run(Function() listed(2)))

        Run(Sub()
                Dim row As DataGridViewRow = dialog.fl_untagged.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value).EndsWith("harbor.wma"))
                dialog.fl_untagged.ClearSelection()
                row.Selected = True
            End Sub)
        ' Selecting the wma fills the edit grid with a not-supported notice and disables saving.
        Assert.Equal({"WMA-files are", "NOT Supported (yet)!", "False"}, Run(Function() {CStr(dialog.dg_append.Rows(0).Cells(1).Value), CStr(dialog.dg_append.Rows(1).Cells(1).Value), CStr(dialog.but_save.Enabled)}))

        ' Going back to filter 1 drops harbor.wma from the list before untagged.mp3 is picked.
        Run(Function() listed(1))
        Run(Sub()
                Dim row As DataGridViewRow = dialog.fl_untagged.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value).EndsWith("untagged.mp3"))
                dialog.fl_untagged.ClearSelection()
                row.Selected = True
            End Sub)
        ' Rows 0 to 2 hold ID3v1 fields, row 3 is a blank separator and rows 4 to 6 hold ID3v2
        ' fields, so rows 0 and 5 below are the v1 artist and the v2 title.
        Assert.Equal({"ID3V1_artist", "ID3V1_title", "ID3V1_album", " ", "ID3V2_artist", "ID3V2_title", "ID3V2_album"},
                     Run(Function() dialog.dg_append.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).Take(7).ToArray()))
        Run(Sub()
                dialog.dg_append.Rows(0).Cells(0).Value = True
                dialog.dg_append.Rows(0).Cells(2).Value = "New Artist"
                dialog.dg_append.Rows(5).Cells(0).Value = True
                dialog.dg_append.Rows(5).Cells(2).Value = "New Title"
                dialog.but_save.PerformClick()
            End Sub)
        ' After saving, untagged.mp3 no longer matches filter 1 and leaves the list.
        Assert.Equal({"zeta.mp3"}, Run(Function() dialog.fl_untagged.Rows.Cast(Of DataGridViewRow).Select(Function(r) Path.GetFileName(CStr(r.Cells(0).Value))).ToArray()))

        Close(dialog, DialogResult.Cancel)
        Finish(opening)
        ' untagged.mp3 was queued first, so row 0 of the main queue now shows the saved artist and
        ' title in columns 1 and 2.
        Assert.Equal({"New Artist", "New Title"}, Run(Function() {CStr(Forms.Software.FileList2.Rows(0).Cells(1).Value), CStr(Forms.Software.FileList2.Rows(0).Cells(2).Value)}))
    End Sub
End Class
