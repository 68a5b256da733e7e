''' <summary>
''' Checks what the shared fixture's one first start left behind (splash, language prompt,
''' settings.conf, main-window labels, the standard profile), then runs the load handler again to
''' show that the saved language is used without the chooser appearing.
''' </summary>
<Collection("Program")>
Public Class StartupTests
    ReadOnly program As ProgramFixture

    Public Sub New(ByVal program As ProgramFixture)
        Me.program = program
    End Sub

    <Fact>
    Public Sub FirstStartShowsSplashAsksLanguageAndLabelsMainWindow()
        Assert.True(program.SplashShown)
        Assert.True(program.LanguageAsked)
        Assert.Equal("0", File.ReadAllText(Path.Combine(Folder, "settings.conf")).Trim())
        Assert.Equal("English", Language.lang_Name)
        Assert.Equal(Language.lang_AddDirectory, Run(Function() Forms.Software.ButChooseDir.Text))
        Assert.Contains("standard", Run(Function() Forms.Software.lb_profiles.Items.Cast(Of String).ToList()))
    End Sub

    <Fact>
    Public Sub LaterStartUsesTheSavedLanguageWithoutAsking()
        ' Form1_Load is private, so reflection calls it on the program's thread; Begin is used
        ' because the test waits for the splash while the load is still running.
        Dim loading = Begin(Sub() GetType(Software).GetMethod("Form1_Load", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Forms.Software, {Nothing, EventArgs.Empty}))
        WaitFor(Of Splash)()
        Finish(loading)
        Assert.Equal({"English", "0"}, Run(Function() {CStr(Forms.Language.lang_list.SelectedItem), CStr(Forms.Language.lang_list.SelectedIndex)}))
    End Sub
End Class
