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
End Class
