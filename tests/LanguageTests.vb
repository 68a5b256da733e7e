''' <summary>Choosing a language.</summary>
<Collection("Program")>
Public Class LanguageTests
    Public Sub New(ByVal program As ProgramFixture)
    End Sub

    <Fact>
    Public Sub ListsCurrentFilesAndChoiceRelabelsAndIsSaved()
        ' Of the three language files written here, only Newer is expected in the list, the file
        ' named Unknown never appears, and the loading prompt must report exactly one outdated
        ' file.
        Dim lang As String = Path.Combine(Folder, "lang")
        File.WriteAllText(Path.Combine(lang, "Newer.ini"), "[General]" & vbLf & "Name=Newer" & vbLf & "Revision=4")
        File.WriteAllText(Path.Combine(lang, "Older.ini"), "[General]" & vbLf & "Name=Older" & vbLf & "Revision=2")
        File.WriteAllText(Path.Combine(lang, "Nameless.ini"), "[General]" & vbLf & "Name=Unknown" & vbLf & "Revision=3")
        Try
            ' Loading is begun rather than run so the outdated-files message can be answered
            ' before the list is read.
            Dim loading = Begin(Sub() Forms.Language.LoadLangs())
            Assert.Equal("You have 1 Outdated LanguageFiles!", Answer(DialogResult.OK))
            Finish(loading)
            Dim names As List(Of String) = Run(Function() Forms.Language.lang_list.Items.Cast(Of String).ToList())
            Assert.Equal({"English", "Newer"}, names.OrderBy(Function(n) n))

            ' Blanking this caption lets the check further down show that choosing English writes
            ' the label back.
            Run(Sub() Forms.Software.ButChooseDir.Text = "")
            Dim picking = Begin(Sub() Forms.Software.LangBut.PerformClick())
            Dim chooser As Language = WaitFor(Of Language)()
            ' A language with no flag of its own is shown without one.
            Run(Sub() chooser.lang_list.SelectedIndex = names.IndexOf("Newer"))
            ' Newer has a name but no flag image of its own, so pic_langflag stays empty.
            Assert.Equal({"Newer", "False"}, Run(Function() {chooser.txt_langnam.Text, CStr(chooser.pic_langflag.Image IsNot Nothing)}))
            Run(Sub() chooser.lang_list.SelectedIndex = names.IndexOf("English"))
            ' Selecting English fills the name, the revision label and a flag, and relabels
            ' controls on other forms as well, as the next assertion checks.
            Assert.Equal({"English", "dorvinex.org", "True"}, Run(Function() {chooser.txt_langnam.Text, chooser.lab_rev.Text, CStr(chooser.pic_langflag.Image IsNot Nothing)}))
            Assert.Equal({"Add Directory", "Save Profile", "List Untagged Files"},
                         Run(Function() {Forms.Software.ButChooseDir.Text, Forms.SaveProfile.gb_saveprofile.Text, Forms.badlytagged.gb_listuntagged.Text}))
            Run(Sub() chooser.but_chooselang.PerformClick())
            Finish(picking)
            ' The choice is saved to settings.conf as the list index of the chosen language, here
            ' English's position in the list read earlier.
            Assert.Equal(CStr(names.IndexOf("English")), File.ReadAllText(Path.Combine(Folder, "settings.conf")).Trim())
        Finally
            ' Cleanup runs even after a failed assertion, so later tests in the Program collection
            ' see the starting state: the extra files are removed, the list is reloaded and reset
            ' to its first entry, and settings.conf is put back to index 0.
            For Each name As String In {"Newer.ini", "Older.ini", "Nameless.ini"}
                File.Delete(Path.Combine(lang, name))
            Next
            Run(Sub()
                    Forms.Language.LoadLangs()
                    Forms.Language.lang_list.SelectedIndex = 0
                End Sub)
            File.WriteAllText(Path.Combine(Folder, "settings.conf"), "0" & vbLf)
        End Try
    End Sub
End Class
