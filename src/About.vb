''' <summary>
''' Represents the About form.
''' </summary>
Public NotInheritable Class About

    ''' <summary>
    ''' Initializes a new instance of the About form.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Closes the form when shown modelessly too; the button's DialogResult alone closes only
        ' modal dialogs.
        Me.Close()
    End Sub

    Private Sub About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Read from the assembly at load so the label follows each build.
        LabelVersion.Text = My.Application.Info.Version.ToString ' Dynamic version
    End Sub


End Class
