' Dialog that saves the main form's current settings as a profile file named after the text box,
' under the profiles folder of the application directory. Typing cleans the name and relabels the
' button, and clicking it asks before replacing an existing profile, writes the file and refreshes
' the profile list.
Option Explicit On
Imports System.IO

Public Class SaveProfile
    Public Function saveprofile()
        Dim fs As StreamWriter
        ' False means the file is overwritten rather than appended to.
        fs = My.Computer.FileSystem.OpenTextFileWriter(System.AppDomain.CurrentDomain.BaseDirectory + "profiles/" + tb_saveprofile.Text + ".fsm", False)
        ' Four lines in fixed order; anything reading a profile must expect this order, with the
        ' checkbox written as True or False.
        fs.WriteLine(Software.FolderStructure.Text)
        fs.WriteLine(Software.Mp3format.Text)
        fs.WriteLine(Software.delaftertransfer.Checked)
        fs.WriteLine(Software.OutputDir)
        fs.Close()
        MessageBox.Show("Profile Saved as: 'profiles/" + tb_saveprofile.Text + ".fsm'", "Saved!", MessageBoxButtons.OK)
        ' When the dialog is shown modally, this closes it.
        Me.DialogResult = DialogResult.OK
        Return 1
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub tb_saveprofile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_saveprofile.TextChanged
        ' Drops these characters from the name, so "a/b?" becomes "ab".
        tb_saveprofile.Text = tb_saveprofile.Text.Replace("/", "")
        tb_saveprofile.Text = tb_saveprofile.Text.Replace("\", "")
        tb_saveprofile.Text = tb_saveprofile.Text.Replace("?", "")
        tb_saveprofile.Text = tb_saveprofile.Text.Replace(">", "")
        tb_saveprofile.Text = tb_saveprofile.Text.Replace("<", "")
        tb_saveprofile.Text = tb_saveprofile.Text.Replace("|", "")
        tb_saveprofile.Text = tb_saveprofile.Text.Replace("""", "")

        If tb_saveprofile.Text.Length = 0 Then
            but_saveprofile.Enabled = False
            but_saveprofile.Text = "Save"
        Else
            but_saveprofile.Enabled = True
            ' The button label warns when this name already has a profile.
            If Software.FileExists(System.AppDomain.CurrentDomain.BaseDirectory + "profiles/" + tb_saveprofile.Text + ".fsm") = True Then
                but_saveprofile.Text = "Overwrite"
            Else
                but_saveprofile.Text = "Save"
            End If
        End If

    End Sub

    Private Sub but_saveprofile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but_saveprofile.Click
        If tb_saveprofile.TextLength > 0 Then
            If Software.FileExists(System.AppDomain.CurrentDomain.BaseDirectory + "profiles/" + tb_saveprofile.Text + ".fsm") Then
                ' Declining leaves the old file untouched, though the profile list is still
                ' refreshed below.
                If Software.AskYesOrNo("Do you want to overwrite the old file?", "Overwrite action..", False) = True Then
                    My.Computer.FileSystem.DeleteFile(System.AppDomain.CurrentDomain.BaseDirectory + "profiles/" + tb_saveprofile.Text + ".fsm")
                    saveprofile()
                End If
            Else
                saveprofile()
            End If
            Software.RefreshProfiles()
        End If
    End Sub
End Class
