''' <summary>
''' Start-up splash: shows the program's name and closes itself after a moment.
''' </summary>
Public Class Splash
    Inherits Form
    Dim WithEvents closeTimer As New Timer With {.Interval = 1500}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.CenterScreen
        Size = New Size(360, 120)
        ShowInTaskbar = False
        Controls.Add(New Label With {.Text = "Mp3 Folder Structure Maker", .Dock = DockStyle.Fill,
                                     .TextAlign = ContentAlignment.MiddleCenter, .Font = New Font(Font.FontFamily, 14)})
    End Sub

    Private Sub Splash_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Starting the timer here rather than in New makes the 1.5 seconds run from when the
        ' splash is first shown.
        closeTimer.Start()
    End Sub

    Private Sub closeTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles closeTimer.Tick
        ' Stopped before Close so the tick closes the form only once.
        closeTimer.Stop()
        Close()
    End Sub
End Class
