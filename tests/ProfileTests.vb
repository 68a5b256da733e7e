''' <summary>Saving, selecting, loading and deleting profiles.</summary>
<Collection("Program")>
Public Class ProfileTests
    ''' <summary>
    ''' The profile these tests save and load; every test begins with it deleted.
    ''' </summary>
    ReadOnly profile As String = Path.Combine(Folder, "profiles", "my profile.fsm")

    ''' <summary>
    ''' Sets the four values a profile holds: folder template, file template, delete after transfer
    ''' and output directory.
    ''' </summary>
    Public Sub New(ByVal program As ProgramFixture)
        File.Delete(profile)
        Run(Sub()
                With Forms.Software
                    .FolderStructure.Text = "%genre%\%artist%"
                    .Mp3format.Text = "%tracknr% %title%"
                    .delaftertransfer.Checked = True
                    Software.OutputDir = "/music/sorted"
                End With
            End Sub)
    End Sub

    ''' <summary>
    ''' Opens the save dialog without waiting for it. Blanking the name box first means setting the
    ''' name always changes its text, even when the box already held that name.
    ''' </summary>
    Private Shared Function OpenSaveDialog(ByVal name As String) As SaveProfile
        Begin(Sub() Forms.Software.but_saveprofile.PerformClick())
        Dim dialog As SaveProfile = WaitFor(Of SaveProfile)()
        Run(Sub()
                dialog.tb_saveprofile.Text = ""
                dialog.tb_saveprofile.Text = name
            End Sub)
        Return dialog
    End Function

    <Fact>
    Public Sub SaveCleansTheNameAndAsksBeforeOverwriting()
        ' Slashes, ?, quotes, |, < and > are stripped from the typed name, so my/ pro?file becomes
        ' my profile.
        Dim dialog As SaveProfile = OpenSaveDialog("my/ pro?file""|<>\")
        Assert.Equal({"my profile", "Save"}, Run(Function() {dialog.tb_saveprofile.Text, dialog.but_saveprofile.Text}))
        Dim saving = Begin(Sub() dialog.but_saveprofile.PerformClick())
        Assert.Equal("Profile Saved as: 'profiles/my profile.fsm'", Answer(DialogResult.OK))
        Finish(saving)
        ' The saved file has one line per value, in the order the constructor set them, with the
        ' check box written as True.
        Assert.Equal({"%genre%\%artist%", "%tracknr% %title%", "True", "/music/sorted"}, File.ReadAllLines(profile))
        Assert.Contains("my profile", Run(Function() Forms.Software.lb_profiles.Items.Cast(Of String).ToList()))

        Run(Sub() Forms.Software.Mp3format.Text = "%original%")
        dialog = OpenSaveDialog("my profile")
        ' An existing name turns the button into Overwrite, and pressing it asks first: No keeps
        ' the old second line, while Yes writes the new template and then shows the saved message.
        Assert.Equal("Overwrite", Run(Function() dialog.but_saveprofile.Text))
        saving = Begin(Sub() dialog.but_saveprofile.PerformClick())
        Assert.Equal("Do you want to overwrite the old file?", Answer(DialogResult.No))
        Finish(saving)
        Assert.Equal("%tracknr% %title%", File.ReadAllLines(profile)(1))
        saving = Begin(Sub() dialog.but_saveprofile.PerformClick())
        Answer(DialogResult.Yes)
        Answer(DialogResult.OK)
        Finish(saving)
        Assert.Equal("%original%", File.ReadAllLines(profile)(1))

        dialog = OpenSaveDialog("other")
        ' Button1 leaves the dialog without writing a file for the typed name.
        Run(Sub() dialog.Button1.PerformClick())
        Assert.False(File.Exists(Path.Combine(Folder, "profiles", "other.fsm")))
    End Sub

    <Fact>
    Public Sub SelectLoadAndDelete()
        ' Written by hand in the saved layout so loading is checked apart from saving.
        File.WriteAllLines(profile, {"%year%", "%artist% %title%", "False", "/music/other"})
        Run(Sub() Forms.Software.RefreshProfiles())
        Dim buttons As Func(Of String()) = Function() {CStr(Forms.Software.but_loadprofile.Enabled), CStr(Forms.Software.but_delprofile.Enabled)}
        ' The built-in standard profile can be loaded but not deleted, while a user profile allows
        ' both.
        Run(Sub() Forms.Software.lb_profiles.SelectedItem = "standard")
        Assert.Equal({"True", "False"}, Run(buttons))
        Run(Sub() Forms.Software.lb_profiles.SelectedItem = "my profile")
        Assert.Equal({"True", "True"}, Run(buttons))

        Dim loaded As Func(Of String()) = Function() {Forms.Software.FolderStructure.Text, Forms.Software.Mp3format.Text, CStr(Forms.Software.delaftertransfer.Checked), Software.OutputDir, Forms.Software.OutputDirInfo.Text}
        Run(Sub() Forms.Software.but_loadprofile.PerformClick())
        Assert.Equal({"%year%", "%artist% %title%", "False", "/music/other", "(/music/other)"}, Run(loaded))
        Run(Sub() Forms.Software.lb_profiles.SelectedItem = "standard")
        ' A left double-click loads the selected profile. Here that is standard, whose values are
        ' %firstletter%\%artist%, %original%, no deletion and no output directory, shown as empty
        ' brackets.
        Run(Sub() Raise(Forms.Software.lb_profiles, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)))
        Assert.Equal({"%firstletter%\%artist%", "%original%", "False", "", "()"}, Run(loaded))

        Run(Sub() Forms.Software.lb_profiles.SelectedItem = "my profile")
        ' Delete asks first: No keeps the file, and Yes removes it and drops it from the list.
        Dim deleting = Begin(Sub() Forms.Software.but_delprofile.PerformClick())
        Assert.Equal("Are you sure you want to Delete Profile: 'my profile'", Answer(DialogResult.No))
        Finish(deleting)
        Assert.True(File.Exists(profile))
        deleting = Begin(Sub() Forms.Software.but_delprofile.PerformClick())
        Answer(DialogResult.Yes)
        Finish(deleting)
        Assert.False(File.Exists(profile))
        Assert.DoesNotContain("my profile", Run(Function() Forms.Software.lb_profiles.Items.Cast(Of String).ToList()))
    End Sub
End Class
