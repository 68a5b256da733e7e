' Scans a language folder for .ini files, lists the usable ones, and turns the picked file's
' strings into the captions of controls on the Software, SaveProfile and badlytagged forms.
' LoadLangs fills lang_list and the langfile array side by side, so list position i and
' langfile(i) always refer to the same file. Picking an entry reads every key into the shared
' lang_ fields and then calls Processlang, which copies them onto the controls. The confirm button
' saves only the list index to settings.conf, so a saved choice depends on LoadLangs producing the
' same order and filtering again.
Imports System.IO

Public Class Language
    ''' <summary>
    ''' Full paths returned by the folder scan in LoadLangs; only the file name part of each entry
    ''' is used afterwards.
    ''' </summary>
    Dim langfiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
    ''' <summary>
    ''' Base names (without ".ini") of accepted language files, indexed by their position in
    ''' lang_list; the bound 50 gives slots 0 to 50, so a 52nd accepted file would throw when
    ''' stored.
    ''' </summary>
    Dim langfile(50) As String
    ''' <summary>
    ''' Scratch values overwritten for each file during the scan in LoadLangs.
    ''' </summary>
    Dim langnam As String
    Dim langrev As Integer

    ''' <summary>
    ''' The shared fields are declared without a type, so they are Object; each stays Nothing until
    ''' a language is selected, and then holds the text of its key or a visible "{Section:Key}"
    ''' placeholder when the key is missing.
    ''' </summary>
    Public Shared lang_Name
    Public Shared lang_CheckForUpdatesOnline
    Public Shared lang_ReportBug
    Public Shared lang_About
    Public Shared lang_NoItemSelected
    Public Shared lang_ThereAreNoFilesToProcess
    Public Shared lang_NoOutputDirectorySpecifiedDoYouWantToSpecifyOneNow
    Public Shared lang_ErrorDoingDragNDrop
    Public Shared lang_IsNotAValidTaggedDeleteFromQueue
    Public Shared lang_CannotCreateProfilesDirectoryFSMProfileFunctionsDisabled
    Public Shared lang_CannotCreateLogDirectory
    Public Shared lang_CannotCreateDirectoryWriteProtection
    Public Shared lang_ErrorsOccurred
    Public Shared lang_Error
    Public Shared lang_NoItemsSelected
    Public Shared lang_ThereAreNoValuesToDelete
    Public Shared lang_AreYouSureYouWantToDeleteAllValues
    Public Shared lang_AreyouSure
    Public Shared lang_Busy
    Public Shared lang_Stop
    Public Shared lang_Stopping
    Public Shared lang_StoppingOperation
    Public Shared lang_StoppedByUser
    Public Shared lang_OperationDone
    Public Shared lang_Input
    Public Shared lang_Logfile
    Public Shared lang_FSMProfiles
    Public Shared lang_SaveProfile
    Public Shared lang_Output
    Public Shared lang_AddDirectory
    Public Shared lang_AddSeperateFiles
    Public Shared lang_DeleteSelected
    Public Shared lang_DeleteAll
    Public Shared lang_Files
    Public Shared lang_FilenameOfTheSelecteditem
    Public Shared lang_Artist
    Public Shared lang_Title
    Public Shared lang_Album
    Public Shared lang_Firstletter
    Public Shared lang_Year
    Public Shared lang_Genre
    Public Shared lang_TrackNumber
    Public Shared lang_CreateaLogfile
    Public Shared lang_AlsoLogSuccessfulTransferredFiles
    Public Shared lang_ViewLogfiles
    Public Shared lang_Load
    Public Shared lang_Delete
    Public Shared lang_ProfileName
    Public Shared lang_Save
    Public Shared lang_OutputDirectory
    Public Shared lang_NoneChoosen
    Public Shared lang_Choose
    Public Shared lang_FolderStructure
    Public Shared lang_FileStructure
    Public Shared lang_Start
    Public Shared lang_DeleteInputFilesAfterSuccesTransfer
    Public Shared lang_WaitingForAction
    Public Shared lang_YouHaveTheMostRecentVersionOfMP3FolderStructureMaker
    Public Shared lang_IncorrectUpdateInformationOnDorvinexOrg
    Public Shared lang_ANewVersionVERIsAvailableDoYouWantToGoToTheDownloadPage
    Public Shared lang_ListUntaggedFiles
    Public Shared lang_fileswithout
    Public Shared lang_edit
    Public Shared lang_filename
    Public Shared lang_example
    Public Shared lang_exampleofstructure
    ''' <summary>
    ''' Rebuilds the language list from scratch and returns no value; a file is listed only if its
    ''' General Name is not "Unknown" and its Revision is at least 3.
    ''' </summary>
    Public Function LoadLangs()
        lang_list.Items.Clear()
        If Software.FolderExists(Software.langdir) = True Then
            ' Only the top level of the folder is searched, and only names matching *.ini are
            ' returned.
            langfiles = My.Computer.FileSystem.GetFiles(Software.langdir, FileIO.SearchOption.SearchTopLevelOnly, "*.ini")
            If langfiles.Count > 0 Then
                Dim outdated As Integer = 0
                For j As Integer = 0 To langfiles.Count - 1
                    ' Keeps only the part after the last directory separator, e.g.
                    ' "...\lang\English.ini" gives "English.ini".
                    langnam = Mid(langfiles(j), InStrRev(langfiles(j), Path.DirectorySeparatorChar) + 1)
                    ' Reopens the file by joining the folder and the bare file name rather than
                    ' using the full path from the scan.
                    Dim lfile As New IniFile(Software.langdir + "\" + langnam)
                    ' This writes the shared lang_Name, so after the loop it holds the name of the
                    ' last file scanned until a selection sets it again.
                    lang_Name = lfile.GetString("General", "Name", "{General:Name}")
                    ' A file without a Revision key reads as 0 and is therefore counted as
                    ' outdated.
                    langrev = lfile.GetInteger("General", "Revision", 0)
                    ' A Name of "Unknown" skips the file silently, so it is neither listed nor
                    ' counted as outdated; for example Name=Deutsch with Revision=2 is counted as
                    ' outdated, while the same file with Revision=3 is listed.
                    If lang_Name = "Unknown" Then
                    ElseIf langrev >= 3 Then
                        ' Drops the last four characters, turning "English.ini" into "English".
                        ' The slot is taken from the item count before the Add on the next line,
                        ' so the base name lands at the same index the new list item gets;
                        ' swapping these two lines would shift every entry by one.
                        langfile(lang_list.Items.Count) = langnam.Substring(0, langnam.Length - 4)
                        lang_list.Items.Add(lang_Name)
                    Else
                        outdated += 1
                    End If
                Next
                ' One summary message after the whole scan, e.g. two files with revisions 1 and 2
                ' give "You have 2 Outdated LanguageFiles!".
                If outdated > 0 Then
                    MessageBox.Show("You have " + outdated.ToString + " Outdated LanguageFiles!")
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Reads the chosen file, fills every shared string field and then applies them; an index of -1
    ''' (such as after Items.Clear in LoadLangs) does nothing.
    ''' </summary>
    Private Sub lang_list_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lang_list.SelectedIndexChanged
        If lang_list.SelectedIndex > -1 Then
            ' The path is rebuilt from the base name stored at the same index as the selected
            ' item, adding the ".ini" that LoadLangs removed.
            Dim lfile As New IniFile(Software.langdir + "\" + langfile(lang_list.SelectedIndex) + ".ini")
            txt_langnam.Text = lfile.GetString("General", "Name", "{General:Name}")
            ' The flag comes from an embedded resource named "Mp3_F_S_M." plus the language file's
            ' base name plus ".png", so "English.ini" needs "Mp3_F_S_M.English.png". A language
            ' without such a resource shows no flag.
            Dim flag As IO.Stream = Me.GetType().Assembly.GetManifestResourceStream("Mp3_F_S_M." + langfile(lang_list.SelectedIndex) + ".png")
            ' When no matching resource exists, the picture box is cleared instead of keeping the
            ' previous language's flag.
            pic_langflag.Image = If(flag Is Nothing, Nothing, Image.FromStream(flag))
            ' The revision label shows the file's Creator value, not its Revision number.
            lab_rev.Text = lfile.GetString("General", "Creator", "{General:Creator}")
            ' Every lookup below falls back to "{Section:Key}", so an incomplete translation shows
            ' which entry it lacks instead of failing.
            lang_ListUntaggedFiles = lfile.GetString("BadlyTagged", "ListUntaggedFiles", "{BadlyTagged:ListUntaggedFiles}")
            lang_fileswithout = lfile.GetString("BadlyTagged", "FilesWithout", "{BadlyTagged:FilesWithout}")
            lang_filename = lfile.GetString("BadlyTagged", "FileName", "{BadlyTagged:FileName}")
            lang_Name = lfile.GetString("General", "Name", "{General:Name}")
            lang_CheckForUpdatesOnline = lfile.GetString("ToolBar", "CheckForUpdatesOnline", "{ToolBar:CheckForUpdatesOnline}")
            lang_ReportBug = lfile.GetString("ToolBar", "ReportBug", "{ToolBar:ReportBug}")
            lang_About = lfile.GetString("ToolBar", "About", "{ToolBar:About}")
            lang_NoItemSelected = lfile.GetString("Notification", "NoItemSelected", "{Notification:NoItemSelected}")
            lang_ThereAreNoFilesToProcess = lfile.GetString("Notification", "ThereAreNoFilesToProcess", "{Notification:ThereAreNoFilesToProcess}")
            lang_NoOutputDirectorySpecifiedDoYouWantToSpecifyOneNow = lfile.GetString("Notification", "NoOutputDirectorySpecifiedDoYouWantToSpecifyOneNow", "{Notification:NoOutputDirectorySpecifiedDoYouWantToSpecifyOneNow}")
            lang_ErrorDoingDragNDrop = lfile.GetString("Notification", "ErrorDoingDragNDrop", "{Notification:ErrorDoingDragNDrop}")
            lang_IsNotAValidTaggedDeleteFromQueue = lfile.GetString("Notification", "IsNotAValidTaggedDeleteFromQueue", "{Notification:IsNotAValidTaggedDeleteFromQueue}")
            lang_CannotCreateProfilesDirectoryFSMProfileFunctionsDisabled = lfile.GetString("Notification", "CannotCreateProfilesDirectoryFSMProfileFunctionsDisabled", "{Notification:CannotCreateProfilesDirectoryFSMProfileFunctionsDisabled}")
            lang_CannotCreateLogDirectory = lfile.GetString("Notification", "CannotCreateLogDirectory", "{Notification:CannotCreateLogDirectory}")
            lang_CannotCreateDirectoryWriteProtection = lfile.GetString("Notification", "CannotCreateDirectoryWriteProtection", "{Notification:CannotCreateDirectoryWriteProtection}")
            lang_ErrorsOccurred = lfile.GetString("Notification", "ErrorsOccurred", "{Notification:ErrorsOccurred}")
            lang_Error = lfile.GetString("Notification", "Error", "{Notification:Error}")
            lang_NoItemsSelected = lfile.GetString("Notification", "NoItemsSelected", "{Notification:NoItemsSelected}")
            lang_ThereAreNoValuesToDelete = lfile.GetString("Notification", "ThereAreNoValuesToDelete", "{Notification:ThereAreNoValuesToDelete}")
            lang_AreYouSureYouWantToDeleteAllValues = lfile.GetString("Notification", "AreYouSureYouWantToDeleteAllValues", "{Notification:AreYouSureYouWantToDeleteAllValues}")
            lang_AreyouSure = lfile.GetString("Notification", "AreyouSure", "{Notification:AreyouSure}")
            lang_Busy = lfile.GetString("Actions", "Busy", "{Actions:Busy}")
            lang_Stop = lfile.GetString("Actions", "Stop", "{Actions:Stop}")
            lang_Stopping = lfile.GetString("Actions", "Stopping", "{Actions:Stopping}")
            lang_StoppingOperation = lfile.GetString("Actions", "StoppingOperation", "{Actions:StoppingOperation}")
            lang_StoppedByUser = lfile.GetString("Actions", "StoppedByUser", "{Actions:StoppedByUser}")
            lang_OperationDone = lfile.GetString("Actions", "OperationDone", "{Actions:OperationDone}")
            lang_Input = lfile.GetString("Groupboxes", "Input", "{Groupboxes:Input}")
            lang_Logfile = lfile.GetString("Groupboxes", "Logfile", "{Groupboxes:Logfile}")
            lang_FSMProfiles = lfile.GetString("Groupboxes", "FSMProfiles", "{Groupboxes:FSMProfiles}")
            lang_SaveProfile = lfile.GetString("Groupboxes", "SaveProfile", "{Groupboxes:SaveProfile}")
            lang_Output = lfile.GetString("Groupboxes", "Output", "{Groupboxes:Output}")
            lang_AddDirectory = lfile.GetString("Input", "AddDirectory", "{Input:AddDirectory}")
            lang_AddSeperateFiles = lfile.GetString("Input", "AddSeperateFiles", "{Input:AddSeperateFiles}")
            lang_DeleteSelected = lfile.GetString("Input", "DeleteSelected", "{Input:DeleteSelected}")
            lang_DeleteAll = lfile.GetString("Input", "DeleteAll", "{Input:DeleteAll}")
            lang_Files = lfile.GetString("Input", "Files", "{Input:Files}")
            lang_FilenameOfTheSelecteditem = lfile.GetString("Input", "FilenameOfTheSelecteditem", "{Input:FilenameOfTheSelecteditem}")
            lang_Artist = lfile.GetString("Input", "Artist", "{Input:Artist}")
            lang_Title = lfile.GetString("Input", "Title", "{Input:Title}")
            lang_Album = lfile.GetString("Input", "Album", "{Input:Album}")
            lang_Firstletter = lfile.GetString("Input", "Firstletter", "{Input:Firstletter}")
            lang_Year = lfile.GetString("Input", "Year", "{Input:Year}")
            lang_Genre = lfile.GetString("Input", "Genre", "{Input:Genre}")
            lang_TrackNumber = lfile.GetString("Input", "TrackNumber", "{Input:TrackNumber}")
            lang_edit = lfile.GetString("Input", "Edit", "{Input:Edit}")
            lang_example = lfile.GetString("Input", "Example", "{Input:Example}")
            lang_exampleofstructure = lfile.GetString("Input", "ExampleOfStructure", "{Input:ExampleOfStructure}")
            lang_CreateaLogfile = lfile.GetString("Logfile", "CreateaLogfile", "{Logfile:CreateaLogfile}")
            lang_AlsoLogSuccessfulTransferredFiles = lfile.GetString("Logfile", "AlsoLogSuccessfulTransferredFiles", "{Logfile:AlsoLogSuccessfulTransferredFiles}")
            lang_ViewLogfiles = lfile.GetString("Logfile", "ViewLogfiles", "{Logfile:ViewLogfiles}")
            lang_Load = lfile.GetString("FSMProfiles", "Load", "{FSMProfiles:Load}")
            lang_Delete = lfile.GetString("FSMProfiles", "Delete", "{FSMProfiles:Delete}")
            lang_ProfileName = lfile.GetString("FSMProfiles", "ProfileName", "{FSMProfiles:ProfileName}")
            lang_Save = lfile.GetString("FSMProfiles", "Save", "{FSMProfiles:Save}")
            lang_OutputDirectory = lfile.GetString("Output", "OutputDirectory", "{Output:OutputDirectory}")
            lang_NoneChoosen = lfile.GetString("Output", "NoneChoosen", "{Output:NoneChoosen}")
            lang_Choose = lfile.GetString("Output", "Choose", "{Output:Choose}")
            lang_FolderStructure = lfile.GetString("Output", "FolderStructure", "{Output:FolderStructure}")
            lang_FileStructure = lfile.GetString("Output", "FileStructure", "{Output:FileStructure}")
            lang_Start = lfile.GetString("Output", "Start", "{Output:Start}")
            lang_DeleteInputFilesAfterSuccesTransfer = lfile.GetString("Output", "DeleteInputFilesAfterSuccesTransfer", "{Output:DeleteInputFilesAfterSuccesTransfer}")
            lang_WaitingForAction = lfile.GetString("Output", "WaitingForAction", "{Output:WaitingForAction}")
            lang_YouHaveTheMostRecentVersionOfMP3FolderStructureMaker = lfile.GetString("Update", "YouHaveTheMostRecentVersionOfMP3FolderStructureMaker", "{Update:YouHaveTheMostRecentVersionOfMP3FolderStructureMaker}")
            lang_IncorrectUpdateInformationOnDorvinexOrg = lfile.GetString("Update", "IncorrectUpdateInformationOnDorvinexOrg", "{Update:IncorrectUpdateInformationOnDorvinexOrg}")
            lang_ANewVersionVERIsAvailableDoYouWantToGoToTheDownloadPage = lfile.GetString("Update", "ANewVersionVERIsAvailableDoYouWantToGoToTheDownloadPage", "{Update:ANewVersionVERIsAvailableDoYouWantToGoToTheDownloadPage}")
            ' Called only after every field above has been assigned, so the controls never mix
            ' strings from two languages.
            Processlang()
        End If
    End Sub

    ''' <summary>
    ''' Copies the shared strings onto controls of the Software, SaveProfile and badlytagged forms,
    ''' reached through their type names, and always returns 1. It reads nothing from the ini file
    ''' itself, so it only shows what the last selection loaded.
    ''' </summary>
    Public Function Processlang()
        Software.gb_input.Text = lang_Input
        Software.gb_logfile.Text = lang_Logfile
        Software.gb_output.Text = lang_Output
        Software.gb_profiles.Text = lang_FSMProfiles
        ' The same lang_SaveProfile text is used for the group box on the separate profile-saving
        ' form.
        SaveProfile.gb_saveprofile.Text = lang_SaveProfile
        Software.ButChooseDir.Text = lang_AddDirectory
        Software.ScanFiles.Text = lang_AddSeperateFiles
        Software.DeleteSelBut.Text = lang_DeleteSelected
        Software.DeleteAllBut.Text = lang_DeleteAll
        Software.Fnametxt.Text = lang_FilenameOfTheSelecteditem
        Software.Artisttxt.Text = lang_Artist
        Software.Titletxt.Text = lang_Title
        Software.Albumtxt.Text = lang_Album
        Software.firstlettertxt.Text = lang_Firstletter
        Software.yeartxt.Text = lang_Year
        Software.genretxt.Text = lang_Genre
        Software.tracknrtxt.Text = lang_TrackNumber
        ' The file count caption is reset to zero whatever is currently queued, e.g. "0 Files" for
        ' an English file whose Files value is "Files".
        Software.FileCount.Text = "0 " + lang_Files
        Software.lab_example.Text = lang_example
        Software.exampletxt.Text = lang_exampleofstructure
        Software.DoLog.Text = lang_CreateaLogfile
        Software.chksucces.Text = lang_AlsoLogSuccessfulTransferredFiles
        Software.viewlogfiles.Text = lang_ViewLogfiles
        Software.but_loadprofile.Text = lang_Load
        SaveProfile.but_saveprofile.Text = lang_Save
        ' One lang_Save string serves both the save button on SaveProfile and the one on the main
        ' form.
        Software.but_saveprofile.Text = lang_Save
        Software.but_delprofile.Text = lang_Delete
        Software.txt_OutputDirectory.Text = lang_OutputDirectory
        Software.ButChooseOutput.Text = lang_Choose
        Software.FormatUpper.Text = lang_FolderStructure
        Software.FileFormatUpper.Text = lang_FileStructure
        Software.delaftertransfer.Text = lang_DeleteInputFilesAfterSuccesTransfer
        Software.StartBut.Text = lang_Start
        ' The untagged-files string is used both for the main form button and for the group box
        ' title on badlytagged.
        Software.but_ListUntaggedFiles.Text = lang_ListUntaggedFiles
        badlytagged.gb_listuntagged.Text = lang_ListUntaggedFiles
        badlytagged.lab_fileswithout.Text = lang_fileswithout
        badlytagged.gb_edituntagged.Text = lang_edit
        badlytagged.lab_fname.Text = lang_filename
        Return 1
    End Function


    ''' <summary>
    ''' Confirms the selection: stores the list index and closes the dialog with OK. With nothing
    ''' selected the click is ignored and the dialog stays open.
    ''' </summary>
    Private Sub but_chooselang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but_chooselang.Click
        If lang_list.SelectedIndex > -1 Then
            Try
                Dim settings As System.IO.StreamWriter
                ' False means the file is overwritten, not appended to, so settings.conf in the
                ' application's base folder ends up holding only this one index line.
                settings = My.Computer.FileSystem.OpenTextFileWriter(System.AppDomain.CurrentDomain.BaseDirectory & "settings.conf", False)
                ' Only the numeric position is saved, e.g. "2" for the third listed language, not
                ' the file name.
                settings.WriteLine(lang_list.SelectedIndex)
                settings.Close()
            Catch ex As Exception
            End Try
            ' Runs even when the write above threw, because the Catch swallows the error; the
            ' dialog then reports OK although no choice was saved.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
