Imports System.IO

Public Class Software
    Public Shared logfl As String
    Dim oWrite As IO.StreamWriter
    Dim InputDir As String
    Public Shared OutputDir As String
    Dim logfiledir As String = System.AppDomain.CurrentDomain.BaseDirectory & "logs"
    Dim Doselect, started, errors, succes As Integer
    Dim ver As String = "1.211"
    Dim log As Integer = 1
    Dim noprof As Integer = 0
    Public Shared langdir As String = System.AppDomain.CurrentDomain.BaseDirectory & "lang"
    Dim m_UltraID3 As New HundredMilesSoftware.UltraID3Lib.UltraID3

#Region "file+directory_browsing , Listbox code.. etc"

    ''' <summary>
    ''' Each dropped path is looked up again from the drop data by index. A folder goes to Scan,
    ''' which is told not to complain when it finds nothing. An existing file goes to
    ''' AddFileToListbox on its own, and the first row is then selected. A path that is neither a
    ''' file nor a folder is skipped without a message. Any exception, such as a tag reader failing,
    ''' stops the loop for the remaining paths and is shown once.
    ''' </summary>
    Private Sub FileList2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FileList2.DragDrop
        Try
            Dim n, x As Integer
            x = e.Data.GetData(DataFormats.FileDrop).length
            For n = 1 To x
                If FolderExists(e.Data.GetData(DataFormats.FileDrop)(n - 1).ToString) = True Then
                    Scan(e.Data.GetData(DataFormats.FileDrop)(n - 1).ToString, False)
                Else
                    If FileExists(e.Data.GetData(DataFormats.FileDrop)(n - 1).ToString) = True Then
                        AddFileToListbox(e.Data.GetData(DataFormats.FileDrop)(n - 1).ToString)
                        If FileList2.Rows.Count > 0 Then
                            FileList2.Rows.Item(0).Selected = True
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(Language.lang_ErrorDoingDragNDrop + "(" + ex.Message + ")")
        End Try
    End Sub
    Private Sub FileList2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FileList2.DragEnter
        ' Only file-drop data gets the Copy effect. Any other kind of drag keeps its default
        ' effect, so it cannot be dropped on the grid.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
            If FolderExists(e.Data.GetData(DataFormats.FileDrop)(0).ToString) Then
            Else
            End If

        End If
    End Sub

#End Region
#Region "File Exists"

    ''' <summary>
    ''' Reads the tags of a track into the detail text boxes, choosing the reader by extension. The
    ''' extension is the text after the last dot, lowercased, so "Song.MP3" gives "mp3". A name
    ''' without a dot yields the whole name. Any extension other than mp3, wma, flac or ogg leaves
    ''' the text boxes as they were.
    ''' </summary>
    Private Sub ReadTrack(ByVal trackFileName As String)
        Dim ext As String = trackFileName.Substring(trackFileName.LastIndexOf("."c) + 1).ToLower
        If ext = "mp3" Then
            ReadMP3(trackFileName)
        Else
            If ext = "wma" Then
                ReadWMA(trackFileName)
            Else
                If ext = "flac" Then
                    ReadFlac(trackFileName)
                Else
                    If ext = "ogg" Then
                        ReadOgg(trackFileName)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the detail boxes from the WMA tag reader, which is late bound because mytags is
    ''' untyped. The result is False only when reading throws and the user agrees to drop the file.
    ''' AddFileToListbox relies on that False to skip adding the row. If the user declines, the
    ''' result is True and the boxes keep whatever was set before the failure.
    ''' </summary>
    Private Function ReadWMA(ByVal trackFileName As String) As Boolean
        Dim mytags
        Try
            mytags = New WMAID3Tag(trackFileName)
            Artisttxt.Text = mytags.artist
            Titletxt.Text = mytags.title
            Albumtxt.Text = mytags.album
            genretxt.Text = mytags.genre
            ' An empty year is shown as "-1", the same marker ReadMP3 and Start use for a missing
            ' year.
            If mytags.year.ToString = "" Then
                yeartxt.Text = "-1"
            Else
                yeartxt.Text = mytags.year
            End If
            If Len(mytags.track) > 0 Then
                tracknrtxt.Text = mytags.track
            Else
                tracknrtxt.Text = "-1"
            End If

            ' The first letter feeds the %firstletter% placeholder. An empty artist maps to the
            ' "Rest" group, and otherwise the first character is uppercased, so "abba" gives "A".
            If mytags.artist = "" Then
                firstlettertxt.Text = "Rest"
            Else
                firstlettertxt.Text = mytags.artist.Substring(0, 1).ToString.ToUpper
            End If
        Catch ex As Exception
            ' The default answer is Yes, so pressing Enter removes the file. RemoveFromQueue finds
            ' no row while the file is still being added.
            If AskYesOrNo(trackFileName & " " + Language.lang_IsNotAValidTaggedDeleteFromQueue, "Error", True) = True Then
                RemoveFromQueue(trackFileName)
                Return False
            End If
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Reads an MP3 into the shared m_UltraID3 reader and copies its tags into the detail boxes.
    ''' Start calls this first and then reads m_UltraID3 directly, so the reader must hold this
    ''' file's tags afterwards. A zero-length file is not read at all, which leaves both the boxes
    ''' and the reader unchanged.
    ''' </summary>
    Public Sub ReadMP3(ByVal trackFileName As String)
        Try
            If FileLen(trackFileName) > 0 Then
                Try
                    m_UltraID3.Read(trackFileName)
                Catch ex As Exception
                    ' An unreadable file reads as untagged, not with the tags of the file before it.
                    m_UltraID3 = New HundredMilesSoftware.UltraID3Lib.UltraID3
                End Try
                ' ID3v2.3 values are shown first. Artist, title and album are then overwritten
                ' below with an ID3v1 fallback. Genre, year and track number come from the v2.3
                ' tag only.
                With m_UltraID3.ID3v23Tag
                    Artisttxt.Text = .Artist
                    Titletxt.Text = .Title
                    Albumtxt.Text = .Album
                    genretxt.Text = .Genre
                    If .Year.ToString = "" Then
                        yeartxt.Text = "-1"
                    Else
                        yeartxt.Text = CStr(.Year)
                    End If
                    If Len(.TrackNum) > 0 Then
                        tracknrtxt.Text = CStr(.TrackNum)
                    Else
                        tracknrtxt.Text = "-1"
                    End If

                    ' When v2.3 has no artist, the v1 artist supplies both the first letter and
                    ' the artist box. When neither tag has one, only the first letter changes, to
                    ' "Rest", and the artist box stays empty.
                    If m_UltraID3.ID3v23Tag.Artist = "" Then
                        If m_UltraID3.ID3v1Tag.Artist = "" Then
                            firstlettertxt.Text = "Rest"
                        Else
                            firstlettertxt.Text = m_UltraID3.ID3v1Tag.Artist.Substring(0, 1).ToUpper
                            Artisttxt.Text = m_UltraID3.ID3v1Tag.Artist
                        End If
                    Else
                        firstlettertxt.Text = .Artist.Substring(0, 1).ToUpper
                    End If
                    ' Title and album fall back from v2.3 to v1 and then to "Unknown".
                    ' ReplaceOrUnknown later turns "Unknown" into "Unknown Title" or "Unknown
                    ' Album" for the preview.
                    If m_UltraID3.ID3v23Tag.Title = "" Then
                        If m_UltraID3.ID3v1Tag.Title = "" Then
                            Titletxt.Text = "Unknown"
                        Else
                            Titletxt.Text = m_UltraID3.ID3v1Tag.Title
                        End If
                    Else
                        Titletxt.Text = .Title
                    End If
                    If m_UltraID3.ID3v23Tag.Album = "" Then
                        If m_UltraID3.ID3v1Tag.Album = "" Then
                            Albumtxt.Text = "Unknown"
                        Else
                            Albumtxt.Text = m_UltraID3.ID3v1Tag.Album
                        End If
                    Else
                        Albumtxt.Text = .Album
                    End If

                End With
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Ogg counterpart of ReadWMA. It has the same return contract, but the error prompt shows the
    ''' exception text instead of the file name. The year is always shown as "Unknown" because no
    ''' year is read from the Xiph comments here.
    ''' </summary>
    Public Function ReadOgg(ByVal trackFileName As String) As Boolean
        Dim mytags
        Try
            mytags = New Luminescence.Xiph.OggTagger(trackFileName)
            Artisttxt.Text = mytags.artist
            Titletxt.Text = mytags.title
            Albumtxt.Text = mytags.album
            genretxt.Text = mytags.genre
            yeartxt.Text = "Unknown"
            ' A track number is taken as text, so a value such as "3/12" is shown unchanged. Only
            ' Start reduces it to a number.
            If Len(mytags.tracknumber) > 0 Then
                tracknrtxt.Text = mytags.tracknumber
            Else
                tracknrtxt.Text = "-1"
            End If

            If mytags.artist = "" Then
                firstlettertxt.Text = "Rest"
            Else
                firstlettertxt.Text = mytags.artist.Substring(0, 1).ToString.ToUpper
            End If
        Catch ex As Exception
            If AskYesOrNo(Language.lang_Error & " (" + ex.Message + ")", "Error", True) = True Then
                RemoveFromQueue(trackFileName)
                Return False
            End If
        End Try
        Return True
    End Function
    ''' <summary>
    ''' FLAC counterpart of ReadOgg, with identical field handling and the same
    ''' False-only-when-removed result.
    ''' </summary>
    Public Function ReadFlac(ByVal trackFileName As String) As Boolean
        Dim mytags
        Try
            mytags = New Luminescence.Xiph.FlacTagger(trackFileName)
            Artisttxt.Text = mytags.artist
            Titletxt.Text = mytags.title
            Albumtxt.Text = mytags.album
            genretxt.Text = mytags.genre
            yeartxt.Text = "Unknown"
            If Len(mytags.tracknumber) > 0 Then
                tracknrtxt.Text = mytags.tracknumber
            Else
                tracknrtxt.Text = "-1"
            End If

            If mytags.artist = "" Then
                firstlettertxt.Text = "Rest"
            Else
                firstlettertxt.Text = mytags.artist.Substring(0, 1).ToString.ToUpper
            End If
        Catch ex As Exception
            If AskYesOrNo(Language.lang_Error & " (" + ex.Message + ")", "Error", True) = True Then
                RemoveFromQueue(trackFileName)
                Return False
            End If
        End Try
        Return True
    End Function
    ''' <summary>
    ''' FileInfo.Exists is False for a directory, and DirectoryInfo.Exists below is False for a
    ''' file. Together they let the drop handler tell folders from files.
    ''' </summary>
    Public Function FileExists(ByVal FileFullPath As String) As Boolean
        Dim _fi As New System.IO.FileInfo(FileFullPath)
        FileExists = _fi.Exists
    End Function
    Public Function FolderExists(ByVal FolderPath As String) As Boolean
        Dim _fi As New System.IO.DirectoryInfo(FolderPath)
        FolderExists = _fi.Exists
    End Function
#End Region
#Region "Functions"
    ''' <summary>
    ''' Substitutes a tag value into a template, giving an empty value or the text "Unknown" a typed
    ''' placeholder. For example, Replacement "" with type "Album" becomes "Unknown Album". This
    ''' matches the defaults Start uses, so the preview names missing tags the way the copy does.
    ''' </summary>
    Public Function ReplaceOrUnknown(ByVal Expression As String, ByVal Find As String, _
                 ByVal Replacement As String, ByVal type As String)
        If Replacement = "" Or Replacement = "Unknown" Then Replacement = "Unknown " & type
        ReplaceOrUnknown = Replace(Expression, Find, Replacement)
    End Function
    ''' <summary>
    ''' Builds the preview path shown in exampletxt from the templates and the current detail boxes.
    ''' It follows the same substitution order as Start, but takes values from the text boxes rather
    ''' than from the tag readers. It needs a selected row, because SelectedRows(0) throws when
    ''' nothing is selected. The Mp3format_TextChanged handler guards against that. The result is
    ''' always 1.
    ''' </summary>
    Public Function creExample()
        Dim filename, fullpath As String
        Dim folderTemplate, folder, fileTemplate As String
        folderTemplate = FolderStructure.Text
        fileTemplate = Mp3format.Text

        fullpath = FileList2.SelectedRows(0).Cells(0).Value.ToString

        ' Folder example: template "%firstletter%\%artist%\%album%" with artist "Abba", first
        ' letter "A" and an empty album gives "A\Abba\Unknown Album".
        folder = ReplaceOrUnknown(folderTemplate, "%album%", Albumtxt.Text, "Album")
        folder = Replace(folder, "%firstletter%", firstlettertxt.Text)
        folder = ReplaceOrUnknown(folder, "%artist%", Artisttxt.Text, "Artist")
        folder = Replace(folder, "%year%", yeartxt.Text)
        folder = ReplaceOrUnknown(folder, "%genre%", genretxt.Text, "Genre")
        ' Backslashes in the folder template are kept, so the template can describe nested
        ' folders. The characters Windows rejects in names are then removed one by one.
        folder = replaceraretekens(folder, False)
        folder = Replace(folder, ":", "")
        folder = Replace(folder, "*", "")
        folder = Replace(folder, "?", "")
        folder = Replace(folder, ">", "")
        folder = Replace(folder, "|", "")
        folder = Replace(folder, "<", "")
        folder = Replace(folder, """", "")
        ' File name placeholders are replaced in this order, then the same invalid characters are
        ' stripped. The extension is appended separately from fextensiontxt.
        filename = ReplaceOrUnknown(fileTemplate, "%title%", Titletxt.Text, "Title")
        filename = ReplaceOrUnknown(filename, "%artist%", Artisttxt.Text, "Artist")
        filename = ReplaceOrUnknown(filename, "%album%", Albumtxt.Text, "Album")
        filename = Replace(filename, "%original%", Fnametxt.Text)
        filename = Replace(filename, "%tracknr%", tracknrtxt.Text)
        filename = Replace(filename, "%year%", yeartxt.Text)
        filename = ReplaceOrUnknown(filename, "%genre%", genretxt.Text, "Genre")
        filename = Replace(filename, ":", "")
        filename = Replace(filename, "*", "")
        filename = Replace(filename, "?", "")
        filename = Replace(filename, ">", "")
        filename = Replace(filename, "<", "")
        filename = Replace(filename, "|", "")
        filename = Replace(filename, """", "")

        exampletxt.Text = folder & "\" & filename & fextensiontxt.Text

        creExample = 1
    End Function
    ''' <summary>
    ''' Opens the multi-select file dialog with MP3 and WMA filters only, and returns the chosen
    ''' paths as an untyped value. Clearing FileName first stops a previous choice from showing
    ''' again.
    ''' </summary>
    Public Function ChooseIFiles()
        FileBrowserI.FileName = ""
        FileBrowserI.Multiselect = True
        FileBrowserI.Filter = "MP3 & WMAs (*.mp3;*.wma)|*.mp3;*.wma|Only MP3 (*.mp3)|*.mp3|Only WMA (*.wma)|*.wma"
        FileBrowserI.ShowDialog()
        ChooseIFiles = FileBrowserI.FileNames
    End Function
    ''' <summary>
    ''' Returns the dialog's SelectedPath whatever button closes it. Cancelling leaves it at
    ''' opendir, so the caller gets the starting folder back.
    ''' </summary>
    Public Function ChooseIDir(ByVal opendir As String)
        FolderBrowserI.ShowNewFolderButton = False
        FolderBrowserI.SelectedPath = opendir
        FolderBrowserI.ShowDialog()
        ChooseIDir = FolderBrowserI.SelectedPath
    End Function
    ''' <summary>
    ''' Refills the profile list from the "*.fsm" files in the profiles folder beside the
    ''' executable, creating that folder on first use. Once the folder cannot be made, noprof
    ''' becomes 1. Every later call then only clears the list, and the profile controls stay
    ''' disabled.
    ''' </summary>
    Public Function RefreshProfiles()
        Dim sc As String
        Dim j As Integer
        Dim myFiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        lb_profiles.Items.Clear()
        If noprof = 0 Then
            If FolderExists(System.AppDomain.CurrentDomain.BaseDirectory & "profiles") = False Then My.Computer.FileSystem.CreateDirectory(System.AppDomain.CurrentDomain.BaseDirectory & "profiles")
            If FolderExists(System.AppDomain.CurrentDomain.BaseDirectory & "profiles") = True Then
                myFiles = My.Computer.FileSystem.GetFiles(System.AppDomain.CurrentDomain.BaseDirectory & "profiles", FileIO.SearchOption.SearchTopLevelOnly, "*.fsm")
                If myFiles.Count > 0 Then

                    For j = 0 To myFiles.Count - 1
                        ' The name after the last directory separator is kept, and its last four
                        ' characters, ".fsm", are cut off. For example,
                        ' "...\profiles\standard.fsm" is listed as "standard", the name the
                        ' selection handler protects from deletion.
                        sc = Mid(myFiles(j), InStrRev(myFiles(j), Path.DirectorySeparatorChar) + 1)
                        lb_profiles.Items.Add(sc.Substring(0, sc.Length - 4))
                    Next j
                End If
            Else
                MessageBox.Show(Language.lang_CannotCreateProfilesDirectoryFSMProfileFunctionsDisabled)
                noprof = 1
                lb_profiles.Enabled = False
                SaveProfile.tb_saveprofile.Enabled = False
            End If
        End If
        Return 1
    End Function
    ''' <summary>
    ''' Like ChooseIDir, but it allows creating folders and shows the returned path in
    ''' OutputDirInfo. Cancelling returns the opendir it was given.
    ''' </summary>
    Public Function ChooseODir(ByVal opendir As String)
        FolderBrowserO.ShowNewFolderButton = True
        FolderBrowserO.SelectedPath = opendir
        FolderBrowserO.ShowDialog()
        OutputDirInfo.Text = "(" & FolderBrowserO.SelectedPath & ")"
        ChooseODir = FolderBrowserO.SelectedPath
    End Function
    Public Function ChooseLogDir(ByVal opendir As String)
        FolderBrowserLD.ShowNewFolderButton = True
        FolderBrowserLD.SelectedPath = opendir
        FolderBrowserLD.ShowDialog()
        ChooseLogDir = FolderBrowserLD.SelectedPath
    End Function
    ''' <summary>
    ''' Shows a Yes/No question. defaultAnswer picks which button Enter presses: True makes Yes the
    ''' default and False makes No the default. It returns True only for Yes.
    ''' </summary>
    Public Function AskYesOrNo(ByVal text As String, ByVal title As String, ByVal defaultAnswer As Boolean) As Boolean
        Dim result As Windows.Forms.DialogResult
        Dim defbutton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button2
        If defaultAnswer = True Then defbutton = MessageBoxDefaultButton.Button1
        result = MessageBox.Show(text, title, MessageBoxButtons.YesNo, MessageBoxIcon.Question, defbutton)
        If result = Windows.Forms.DialogResult.Yes Then
            AskYesOrNo = True
        Else
            AskYesOrNo = False
        End If
    End Function
    ''' <summary>
    ''' Update forces the label to repaint at once, which matters while long loops keep the message
    ''' queue busy.
    ''' </summary>
    Public Function UpdateFileCount()
        FileCount.Text = FileList2.Rows.Count & " " + Language.lang_Files
        FileCount.Update()
        Return 1
    End Function
    ''' <summary>
    ''' Compares the first cell of every row with fname, using a late-bound equality on the cell
    ''' value. It keeps scanning after a match, and the result is True if any row matched.
    ''' </summary>
    Public Function RowExists(ByVal grid As DataGridView, ByVal fname As String) As Boolean
        RowExists = False

        If grid.Rows.Count > 0 Then
            Dim row As Object
            For Each row In grid.Rows
                If row.Cells(0).Value = fname Then
                    RowExists = True
                End If
            Next
        End If
    End Function
    ''' <summary>Takes the file's row out of the queue; a file that is still being added has none.</summary>
    Private Sub RemoveFromQueue(ByVal fname As String)
        For Each row As DataGridViewRow In FileList2.Rows
            If row.Cells(0).Value = fname Then FileList2.Rows.Remove(row) : Exit For
        Next
    End Sub
    ''' <summary>
    ''' Adds a queue row holding the path, artist, title, album and path again. The values come from
    ''' the detail boxes just filled by the matching reader, so every add overwrites what the boxes
    ''' showed. Only the mp3 branch checks RowExists before adding. For the other formats, a False
    ''' from the reader means the user chose to drop the file, and no row is added. Other extensions
    ''' are ignored, and the result is always 1.
    ''' </summary>
    Public Function AddFileToListbox(ByVal fname As String)
        Dim ext As String = fname.Substring(fname.LastIndexOf("."c) + 1).ToLower
        If ext = "mp3" Then
            If RowExists(FileList2, fname) = False Then
                ReadMP3(fname)
                FileList2.Rows.Add(fname, Artisttxt.Text, Titletxt.Text, Albumtxt.Text, fname)
            End If
        Else
            If ext = "wma" Then
                If ReadWMA(fname) Then FileList2.Rows.Add(fname, Artisttxt.Text, Titletxt.Text, Albumtxt.Text, fname)
            Else
                If ext = "flac" Then
                    If ReadFlac(fname) Then FileList2.Rows.Add(fname, Artisttxt.Text, Titletxt.Text, Albumtxt.Text, fname)
                Else
                    If ext = "ogg" Then
                        If ReadOgg(fname) Then FileList2.Rows.Add(fname, Artisttxt.Text, Titletxt.Text, Albumtxt.Text, fname)
                    End If
                End If
            End If
        End If
        Return 1
    End Function
    ''' <summary>
    ''' Searches scandir and all its subfolders for MP3 and WMA files. WMA files are added only
    ''' after a Yes to a confirmation. The result is 1 when MP3s were found or WMA rows were added,
    ''' and 0 for an empty path or when nothing came of the scan. The row count captured in queued
    ''' before scanning is what tells whether WMA adds happened.
    ''' </summary>
    Public Function Scan(ByVal scandir As String, Optional ByVal showmessifnofiles As Boolean = True)
        Dim myFiles, myFiles2 As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        Dim i As Integer
        Dim queued As Integer = FileList2.Rows.Count
        If scandir = "" Then
            Return 0
        Else
            myFiles = My.Computer.FileSystem.GetFiles(scandir, FileIO.SearchOption.SearchAllSubDirectories, "*.mp3")
            myFiles2 = My.Computer.FileSystem.GetFiles(scandir, FileIO.SearchOption.SearchAllSubDirectories, "*.wma")
            ProgressBar.Visible = True
            ProgressBar.Enabled = True
            ProgressBar.Minimum = 0
            ProgressBar.Maximum = myFiles.Count
            ProgressBar.Value = 0
            ' The WMA files are added before the MP3 files, and the progress maximum grows to
            ' cover both. With 3 MP3s and 2 accepted WMAs the maximum is 5: the WMA loop sets the
            ' value to 1 and 2, then the MP3 loop restarts it at 1, 2, 3.
            If myFiles2.Count <> 0 Then
                If AskYesOrNo("There are " & myFiles2.Count.ToString & " WMA-files found, Do you want to add them?", "WMA Files Found", True) = True Then
                    ProgressBar.Maximum = myFiles.Count + myFiles2.Count
                    For i = 0 To myFiles2.Count - 1
                        AddFileToListbox(myFiles2(i))
                        ProgressBar.Value = i + 1
                    Next
                End If
            End If
            ' This branch runs even when only WMA rows were added, in which case the MP3 loop does
            ' nothing. It hides the progress bar, updates the file count and selects the first
            ' row.
            If myFiles.Count > 0 Or FileList2.Rows.Count > queued Then
                ProgressBar.Visible = True
                ProgressBar.Enabled = True
                For i = 0 To myFiles.Count - 1
                    AddFileToListbox(myFiles(i))
                    ProgressBar.Value = i + 1
                Next
                ProgressBar.Value = 0
                ProgressBar.Visible = False
                ProgressBar.Enabled = False
                UpdateFileCount()
                FileList2.Rows.Item(0).Selected = True
                Return 1
            Else
                ProgressBar.Visible = False
                ProgressBar.Enabled = False
                ' Drag and drop passes False so that dropping a folder with no audio shows no
                ' message box.
                If showmessifnofiles = True Then MsgBox("No Files Found!")
                Return 0
            End If


        End If
    End Function
    ''' <summary>
    ''' Copies every queued file into OutputDir under a folder and file name built from its tags and
    ''' the two templates, optionally logging and deleting the source. It runs on the UI thread.
    ''' Application.DoEvents lets a second Start click, handled by StartBut_Click, set started to 0,
    ''' which the loop checks before each file. The log file is reopened in append mode for each
    ''' file and closed at the end of the iteration. The result is 0 when no output folder was
    ''' picked, otherwise 1.
    ''' </summary>
    Public Function Start()
        Dim LogDir As String = System.AppDomain.CurrentDomain.BaseDirectory & "logs"
        Dim logTime As String
        Dim DirEx, FirstLetter, album, Track, Artist, Genre, Year, Title As String
        Dim filename, SourceName As String
        Dim extension As String
        Dim CurDate As String
        ' The logging flag is taken from the checkbox on every run. It may be cleared below if the
        ' log folder or log file cannot be written.
        If DoLog.Checked = True Then
            log = 1
        Else
            log = 0
        End If
        ' This tests the dialog's SelectedPath rather than OutputDir. Loading a profile sets both,
        ' and so does choosing through ChooseODir.
        If FolderBrowserO.SelectedPath = "" Then
            Return 0
        Else
            If log = 1 Then
                If FolderExists(LogDir) = False Then
                    MkDir(LogDir)
                End If
                If FolderExists(LogDir) = False Then
                    MsgBox("Error Creating Log Folder!")
                    log = 0
                End If
            End If
            If log = 1 Then
                Try
                    ' The colons are removed from the time because they are invalid in file names,
                    ' so "14:05:09" becomes "140509". The log name combines DateString with that
                    ' time, making each run's log file distinct to the second.
                    logTime = TimeString
                    logTime = Replace(logTime, ":", "")
                    logfl = "/log (" & DateString & " " & logTime & ").txt"
                    CurDate = "[" & DateString & " - " & TimeString & "]"

                    ' The header is written and the file closed right away. Each queued file later
                    ' appends to the same logfl name.
                    oWrite = File.AppendText(LogDir & "\" & logfl)
                    oWrite.WriteLine("---------------------------------")
                    oWrite.WriteLine("-          dorvinex.org           -")
                    oWrite.WriteLine("-   Mp3 Folder Structure Maker  -")
                    oWrite.WriteLine("-           v" & My.Application.Info.Version.ToString & "            -")
                    oWrite.WriteLine("---------------------------------")
                    oWrite.WriteLine("Outputdir: " & OutputDir)
                    oWrite.WriteLine("Folder Structure: " & FolderStructure.Text)
                    oWrite.WriteLine("File Structure: " & Mp3format.Text)
                    oWrite.WriteLine("---------------------------------")
                    oWrite.WriteLine("Operation Started! @ " & CurDate & "!")
                    oWrite.WriteLine("Total Files: " & FileList2.Rows.Count.ToString)
                    oWrite.WriteLine("---------------------------------------------------------")
                    oWrite.Close()
                Catch ex As Exception
                    MessageBox.Show("Log cannot be saved, Logging is turned off..")
                    log = 0
                End Try
            End If

            CurAction.Text = Language.lang_Busy
            StartBut.Text = Language.lang_Stop
            ' The counters are reset and started is set to 1. The controls that change the queue
            ' or the output folder are disabled, since DoEvents in the loop lets other clicks
            ' through. StartBut stays enabled and now reads as Stop.
            errors = 0
            succes = 0
            started = 1
            ButChooseDir.Enabled = False
            ScanFiles.Enabled = False
            DeleteSelBut.Enabled = False
            DeleteAllBut.Enabled = False
            ButChooseOutput.Enabled = False
            FileList2.Enabled = False
            Dim folderTemplate, fileTemplate As String
            folderTemplate = FolderStructure.Text
            fileTemplate = Mp3format.Text
            Dim i As Integer

            ' Each file accounts for three progress steps: after naming, after the folder step,
            ' and after the copy step. A missing source adds none of them, and a folder that
            ' cannot be created adds only two.
            ProgressBar.Maximum = FileList2.Rows.Count * 3
            ProgressBar.Minimum = 0
            ProgressBar.Value = 0
            ProgressBar.Visible = True
            For i = 0 To FileList2.Rows.Count - 1
                If log = 1 Then oWrite = File.AppendText(LogDir & "\" & logfl)
                CurDate = "[" & DateString & " - " & TimeString & "]"
                ' Once started is 0, the remaining iterations only show the stopping state and
                ' skip their files. The loop still runs to the end of the queue.
                If started = 0 Then
                    StartBut.Enabled = False
                    StartBut.Text = Language.lang_Stopping
                    CurAction.Text = Language.lang_StoppingOperation
                Else
                    Application.DoEvents()
                    DirEx = FileList2.Rows.Item(i).Cells(0).Value.ToString
                    ' The source name is split on dots. Everything but the last part is rejoined
                    ' as the original name, and the last part becomes the extension. For example,
                    ' "My.Song.mp3" gives OriginalName "My.Song" and extension ".mp3". A name
                    ' without a dot gives an empty OriginalName and the whole name as the
                    ' extension.
                    SourceName = Mid(DirEx, InStrRev(DirEx, Path.DirectorySeparatorChar) + 1)
                    Dim NameParts() As String = SourceName.Split(".")
                    Dim OriginalName As String = ""
                    For i2 As Int32 = 0 To NameParts.Length - 2
                        If i2 > 0 Then
                            OriginalName &= "." & NameParts(i2)
                        Else
                            OriginalName = NameParts(i2)
                        End If
                    Next
                    filename = OriginalName
                    extension = "." & NameParts(NameParts.Length - 1)
                    If FileExists(DirEx) = True Then
                        Dim fileext As String = DirEx.Substring(DirEx.LastIndexOf("."c) + 1).ToLower

                        ' For MP3 the file is read into the shared reader through ReadMP3, and
                        ' each field then falls back from ID3v2.3 to ID3v1 and then to a typed
                        ' "Unknown ..." default.
                        If fileext = "mp3" Then
                            ReadMP3(DirEx)
                            Me.Update()

                            If m_UltraID3.ID3v23Tag.Album = "" Then
                                If m_UltraID3.ID3v1Tag.Album = "" Then
                                    album = "Unknown Album"
                                Else
                                    album = m_UltraID3.ID3v1Tag.Album
                                End If
                            Else
                                album = m_UltraID3.ID3v23Tag.Album
                            End If

                            Me.Update()
                            ' Track numbers are padded to two digits with the "00" format, so 7
                            ' becomes "07". A track missing from both tags becomes "-1".
                            If Len(m_UltraID3.ID3v23Tag.TrackNum) = 0 Then
                                If Len(m_UltraID3.ID3v1Tag.TrackNum) = 0 Then
                                    Track = "-1"
                                Else
                                    Track = Format(m_UltraID3.ID3v1Tag.TrackNum, "00")
                                End If
                            Else
                                Track = Format(m_UltraID3.ID3v23Tag.TrackNum, "00")
                            End If
                            If m_UltraID3.ID3v23Tag.Artist = "" Then
                                If m_UltraID3.ID3v1Tag.Artist = "" Then
                                    Artist = "Unknown Artist"
                                    FirstLetter = "Rest"
                                Else
                                    Artist = m_UltraID3.ID3v1Tag.Artist
                                    FirstLetter = Artist.Substring(0, 1)
                                End If
                            Else
                                Artist = m_UltraID3.ID3v23Tag.Artist
                                FirstLetter = Artist.Substring(0, 1)
                            End If
                            If m_UltraID3.ID3v23Tag.Title = "" Then
                                If m_UltraID3.ID3v1Tag.Title = "" Then
                                    Title = "Unknown Title"
                                Else
                                    Title = m_UltraID3.ID3v1Tag.Title
                                End If
                            Else
                                Title = m_UltraID3.ID3v23Tag.Title
                            End If

                            If m_UltraID3.ID3v23Tag.Genre = "" Then
                                ' Genre falls back to the v1 GenreName, which is the genre's name
                                ' rather than its numeric code.
                                If m_UltraID3.ID3v1Tag.GenreName = "" Then
                                    Genre = "Unknown Genre"
                                Else
                                    Genre = m_UltraID3.ID3v1Tag.GenreName
                                End If
                            Else
                                Genre = m_UltraID3.ID3v23Tag.Genre
                            End If

                            If m_UltraID3.ID3v23Tag.Year.ToString = "" Then
                                If m_UltraID3.ID3v1Tag.Year.ToString = "" Then
                                    Year = "-1"
                                Else
                                    Year = CStr(m_UltraID3.ID3v1Tag.Year)
                                End If
                            Else
                                Year = CStr(m_UltraID3.ID3v23Tag.Year)
                            End If
                        Else
                            Try
                                ' Every WMA field creates a new tag reader, so the file is opened
                                ' once per field. Missing year, title, first letter and track get
                                ' defaults. An empty album or genre is used as it is, leaving its
                                ' placeholder empty.
                                If fileext = "wma" Then
                                    Year = New WMAID3Tag(DirEx).year.ToString
                                    If Year = "" Then
                                        Year = "-1"
                                    End If
                                    Genre = New WMAID3Tag(DirEx).genre

                                    Title = New WMAID3Tag(DirEx).title
                                    If Title = "" Then
                                        Title = "Unknown Title"
                                    End If
                                    Artist = New WMAID3Tag(DirEx).artist
                                    If Artist = "" Then
                                        FirstLetter = "Rest"
                                    Else
                                        FirstLetter = Artist.Substring(0, 1)
                                    End If
                                    Track = CStr(New WMAID3Tag(DirEx).track)
                                    If Len(Track) = 0 Then
                                        Track = "-1"
                                    Else
                                        Track = Format(CInt(Track), "00")
                                    End If
                                    album = New WMAID3Tag(DirEx).album
                                Else
                                    ' ogg and flac are named from their Xiph comments, the year as their reader shows it.
                                    Dim xiph As Object = If(fileext = "ogg", CObj(New Luminescence.Xiph.OggTagger(DirEx)), New Luminescence.Xiph.FlacTagger(DirEx))
                                    Artist = xiph.artist
                                    FirstLetter = If(Artist = "", "Rest", Artist.Substring(0, 1))
                                    Title = xiph.title
                                    album = xiph.album
                                    Genre = xiph.genre
                                    Year = "Unknown"
                                    ' Val reads the leading number and stops at the first
                                    ' character it cannot use, so "3/12" gives 3 and then "03".
                                    Track = If(Len(xiph.tracknumber) > 0, Format(Val(xiph.tracknumber), "00"), "-1")
                                End If
                            Catch ex As Exception
                                ' An unreadable file is named as an untagged one, not from the file before it.
                                Artist = "Unknown Artist"
                                FirstLetter = "Rest"
                                Title = "Unknown Title"
                                album = "Unknown Album"
                                Genre = "Unknown Genre"
                                Year = "-1"
                                Track = "-1"
                            End Try
                        End If
                        Application.DoEvents()
                        ' Path separators and other unsafe characters are removed from each tag
                        ' value before substitution, so a tag cannot add folder levels. For
                        ' example, artist "AC/DC" becomes "ACDC".
                        album = replaceraretekens(album, True)
                        Title = replaceraretekens(Title, True)
                        Artist = replaceraretekens(Artist, True)
                        Genre = replaceraretekens(Genre, True)
                        Year = replaceraretekens(Year, True)
                        Dim SourcePath As String = DirEx
                        ' The folder template is filled in and cleaned the same way as in
                        ' creExample, keeping the template's own backslashes so that nested
                        ' folders survive.
                        DirEx = Replace(folderTemplate, "%album%", album)
                        DirEx = Replace(DirEx, "%firstletter%", FirstLetter)
                        DirEx = Replace(DirEx, "%artist%", Artist)
                        DirEx = Replace(DirEx, "%year%", Year)
                        DirEx = Replace(DirEx, "%genre%", Genre)
                        DirEx = replaceraretekens(DirEx, False)
                        DirEx = Replace(DirEx, ":", "")
                        DirEx = Replace(DirEx, "*", "")
                        DirEx = Replace(DirEx, "?", "")
                        DirEx = Replace(DirEx, ">", "")
                        DirEx = Replace(DirEx, "|", "")
                        DirEx = Replace(DirEx, "<", "")
                        DirEx = Replace(DirEx, """", "")
                        filename = Replace(fileTemplate, "%title%", Title)
                        filename = Replace(filename, "%artist%", Artist)
                        filename = Replace(filename, "%album%", album)
                        filename = Replace(filename, "%original%", OriginalName)
                        filename = Replace(filename, "%tracknr%", Track)
                        filename = Replace(filename, "%year%", Year)
                        filename = Replace(filename, "%genre%", Genre)
                        filename = Replace(filename, ":", "")
                        filename = Replace(filename, "*", "")
                        filename = Replace(filename, "?", "")
                        filename = Replace(filename, ">", "")
                        filename = Replace(filename, "<", "")
                        filename = Replace(filename, "|", "")
                        filename = Replace(filename, """", "")
                        ' The original extension is reattached unchanged, so the copy keeps the
                        ' source's file type whatever the template contains.
                        filename = filename & extension

                        Application.DoEvents()
                        ProgressBar.Value += 1
                        ' The complete target path must resolve to a location inside OutputDir. A
                        ' template that leads elsewhere is counted as an error and the file is not
                        ' copied.
                        Dim insideOutput As Boolean = IsInsideFolder(OutputDir, OutputDir & "\" & DirEx & "\" & filename)
                        ' Creation errors are swallowed here. The FolderExists check below decides
                        ' whether the folder is usable.
                        If insideOutput AndAlso FolderExists(OutputDir & "\" & DirEx) = False Then
                            ' A folder that cannot be made is reported below.
                            Try
                                MkDir(OutputDir & "\" & DirEx)
                            Catch ex As Exception
                            End Try
                        End If
                        ProgressBar.Value += 1
                        If Not insideOutput Then
                            errors = errors + 1
                            If log = 1 Then oWrite.WriteLine(CurDate & " - Error: Target path lies outside the output directory (" & SourceName & ")!")
                            ProgressBar.Value += 1
                        ElseIf FolderExists(OutputDir & "\" & DirEx) = False Then
                            MsgBox(Language.lang_CannotCreateDirectoryWriteProtection)
                            If log = 1 Then
                                oWrite.WriteLine()
                                oWrite.WriteLine()
                                oWrite.WriteLine("---------------------------------------------------------")
                                oWrite.WriteLine(CurDate & " Error: Folder cannot be created.. (" & SourceName & ")!")
                            End If
                            started = 0
                        Else
                            CurAction.Text = "Busy.. [" & CStr(i) & "/" & FileList2.Rows.Count & "] [" & filename & "] Copying File.."
                            CurAction.Update()
                            Me.Update()
                            ' An existing target is never overwritten. The file is skipped and
                            ' counted as an error.
                            If FileExists(OutputDir & "\" & DirEx & "\" & filename) = False Then
                                Try
                                    ' Copy errors are swallowed, and success is judged only by
                                    ' whether the target exists afterwards.
                                    FileCopy(SourcePath, OutputDir & "\" & DirEx & "\" & filename)
                                Catch ex As Exception
                                End Try
                                If FileExists(OutputDir & "\" & DirEx & "\" & filename) = True Then
                                    If chksucces.Checked = True And log = 1 Then
                                        oWrite.WriteLine(CurDate & " (" & DirEx & ")  File Copied Successfully (" & SourceName & ")!")
                                    End If
                                    ' The source is deleted only after the copy is confirmed. A
                                    ' failed delete adds an error, but the file still counts as
                                    ' copied, so one file can raise both counters.
                                    If delaftertransfer.Checked = True Then
                                        Try
                                            File.Delete(SourcePath)
                                        Catch ex As Exception
                                        End Try
                                        If FileExists(SourcePath) = True Then
                                            If log = 1 Then
                                                oWrite.WriteLine(CurDate & " (" & SourcePath & ")  Error Deleting Source File (" & SourceName & ")!")
                                            End If
                                            errors = errors + 1
                                        End If
                                    End If
                                    succes = succes + 1
                                Else
                                    errors = errors + 1
                                    If log = 1 Then oWrite.WriteLine(CurDate & " - Error: File not Copied? (" & SourceName & ")!")
                                End If
                            Else
                                errors = errors + 1
                                If log = 1 Then oWrite.WriteLine(CurDate & " - Error: File allready exist [skipped] (" & SourceName & ")!")
                            End If
                            ProgressBar.Value += 1
                        End If
                    Else
                        errors = errors + 1
                        If log = 1 Then oWrite.WriteLine(CurDate & " - Error: File not found (" & SourceName & ")!")
                    End If
                End If

                Me.Update()

                ' Closing the log after each file writes that file's lines to disk before the next
                ' file starts.
                If log = 1 Then oWrite.Close()
                Application.DoEvents()
            Next
            ' Every control disabled for the run is enabled again. The status text is set to the
            ' stopped message first and replaced below when the run finished normally.
            ButChooseDir.Enabled = True
            ScanFiles.Enabled = True
            DeleteSelBut.Enabled = True
            DeleteAllBut.Enabled = True
            ButChooseOutput.Enabled = True
            FileList2.Enabled = True
            StartBut.Enabled = True
            StartBut.Text = Language.lang_Start
            CurAction.Text = Language.lang_StoppedByUser
            Me.Update()
            ' started is 0 here after a user stop or a folder that could not be created, and both
            ' cases get the cancelled summary. The count shown is the number of copies out of the
            ' whole queue.
            If started = 0 Then
                MsgBox("Operation Canceled! (" & CStr(errors) & " Errors Occurred!) (Copied " & CStr(succes) & "/" & FileList2.Rows.Count & ")")
                If log = 1 Then
                    oWrite = File.AppendText(LogDir & "\" & logfl)
                    CurDate = "[" & DateString & " - " & TimeString & "]"
                    oWrite.WriteLine()
                    oWrite.WriteLine()
                    oWrite.WriteLine("---------------------------------------------------------")
                    oWrite.WriteLine(CurDate & " Operation Stopped by user! (Copied " & CStr(succes) & "/" & FileList2.Rows.Count & ")")
                    oWrite.Close()
                    If AskYesOrNo("Do you want to view the logfile?", "Logfile", True) = True Then
                        Process.Start(LogDir & "\" & logfl)
                    End If
                End If
                CurAction.Text = Language.lang_StoppedByUser

            Else
                If log = 1 Then
                    oWrite = File.AppendText(LogDir & "\" & logfl)
                    oWrite.WriteLine()
                    oWrite.WriteLine()
                    oWrite.WriteLine("---------------------------------------------------------")
                    oWrite.WriteLine(CurDate & " Operation Done! (Copied " & CStr(succes) & "/" & FileList2.Rows.Count & ")")
                    oWrite.WriteLine(CStr(errors) & " Errors Occurred!)")
                    oWrite.Close()
                End If
                CurAction.Text = Language.lang_OperationDone
                MsgBox(Language.lang_OperationDone + " " + CStr(errors) + " " + Language.lang_ErrorsOccurred)
                If log = 1 Then
                    If AskYesOrNo("Do you want to view the logfile?", "Logfile", True) = True Then
                        Process.Start(LogDir & "\" & logfl)
                    End If
                End If
            End If
            ProgressBar.Visible = False
            ProgressBar.Value = 0
        End If
        ' Resetting started lets the next Start click begin a new run instead of being read as a
        ' stop request.
        started = 0
        Start = 1
    End Function
#End Region
#Region "speciaal"
    ''' <summary>
    ''' Removes "/", "?", "&gt;", "&lt;" and "|", and also "\" when alsobslash is True. Tag values
    ''' use True so they stay a single path segment. The folder template uses False so its
    ''' separators survive. For example, ("Rock/Pop?", True) gives "RockPop".
    ''' </summary>
    Public Function replaceraretekens(ByVal input As String, ByVal alsobslash As Boolean) As String
        input = Replace(input, "/", "")
        If alsobslash = True Then input = Replace(input, "\", "")
        input = Replace(input, "?", "")
        input = Replace(input, ">", "")
        input = Replace(input, "<", "")
        input = Replace(input, "|", "")
        replaceraretekens = input
    End Function
    ''' <summary>
    ''' Both paths are made absolute with GetFullPath, which resolves segments such as "..". The
    ''' base gets exactly one trailing separator, so "C:\Out" does not match "C:\Output\x". The
    ''' comparison ignores case, as Windows paths do.
    ''' </summary>
    Private Function IsInsideFolder(ByVal baseDir As String, ByVal target As String) As Boolean
        Dim basePath As String = Path.GetFullPath(baseDir).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim fullTarget As String = Path.GetFullPath(target)
        Return fullTarget.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
    End Function
#End Region
#Region "Other"
    ''' <summary>
    ''' Re-reads the tags of every queued file through ReadTrack and copies the artist, title and
    ''' album boxes into cells 1 to 3. Afterwards the detail boxes show the last row's tags. The
    ''' result is always 1.
    ''' </summary>
    Public Function RefreshAllID3()
        Dim i As Integer
        For i = 0 To FileList2.Rows.Count - 1
            ReadTrack(FileList2.Rows.Item(i).Cells(0).Value.ToString)
            FileList2.Rows.Item(i).Cells(1).Value = Artisttxt.Text
            FileList2.Rows.Item(i).Cells(2).Value = Titletxt.Text
            FileList2.Rows.Item(i).Cells(3).Value = Albumtxt.Text
        Next
        Return 1
    End Function
#End Region
#Region "Form_actieve Code"

    ''' <summary>
    ''' Startup order: languages are loaded first so that Language.lang_list is filled, then the
    ''' splash is shown modally. Next the saved language is read from settings.conf, the update
    ''' check runs quietly, and the profile list is filled.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim savedLanguage As Integer = 0
        Dim askLanguage As Boolean = True
        Language.LoadLangs()

        Me.Text = "Mp3 Folder Structure Maker v" & My.Application.Info.Version.ToString & " (by dorvinex.org)"

        Doselect = 1
        started = 0
        errors = 0
        Splash.ShowDialog()
        Splash.Dispose()
        Try
            ' A missing settings.conf is created with the value 0 and the language dialog is
            ' shown. When the file exists, its first line is the saved language index. An
            ' unreadable or unwritable file ends up in the Catch, where askLanguage stays True.
            If FileExists(System.AppDomain.CurrentDomain.BaseDirectory & "settings.conf") = False Then
                Dim Output As System.IO.StreamWriter
                Output = My.Computer.FileSystem.OpenTextFileWriter(System.AppDomain.CurrentDomain.BaseDirectory & "settings.conf", False)
                Output.WriteLine(0)
                Output.Close()
                askLanguage = True
            Else
                Dim Reader As System.IO.StreamReader
                Reader = My.Computer.FileSystem.OpenTextFileReader(System.AppDomain.CurrentDomain.BaseDirectory & "settings.conf")
                savedLanguage = CInt(Reader.ReadLine)
                Reader.Close()

                If IsNumeric(savedLanguage) Then
                    askLanguage = False
                Else
                    askLanguage = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Settings Won't be saved, Write Restrictions")
        End Try
        ' A saved index of 0 selects the first installed language. With no languages installed,
        ' the program ends here. A negative index also falls back to the first entry.
        If savedLanguage > -1 Then
            If savedLanguage = 0 Then
                If Language.lang_list.Items.Count > 0 Then
                    Language.lang_list.SelectedIndex = savedLanguage
                Else
                    MessageBox.Show("There are no languages installed!")
                    End
                End If
            End If
        Else
            Language.lang_list.SelectedIndex = 0
        End If


        ' The language dialog must end with OK. Any other result ends the program.
        If askLanguage = True Then
            Do While Language.ShowDialog <> Windows.Forms.DialogResult.OK
                End
            Loop
        End If

        UpdateSoftware(False)
        Me.Enabled = True
        RefreshProfiles()
    End Sub
    ''' <summary>
    ''' Returns the MD5 of the string's ASCII bytes as 32 lowercase hex characters, two per byte.
    ''' Characters outside ASCII are encoded as "?" before hashing. An empty input returns a fixed
    ''' hex constant without hashing.
    ''' </summary>
    Public Function MD5Hash(ByVal strToHash As String) As String
        Dim md5Obj As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim bytesToHash() As Byte
        MD5Hash = ""
        If strToHash = "" Then
            MD5Hash = "d41d8cd98f00b204e9800998ecf8427e"
        Else
            bytesToHash = System.Text.Encoding.ASCII.GetBytes(strToHash)
            bytesToHash = md5Obj.ComputeHash(bytesToHash)
            For Each b As Byte In bytesToHash
                MD5Hash += b.ToString("x2")
            Next
        End If
    End Function
    ''' <summary>
    ''' Derives a 16-character string from a name and an email, and checkreg compares it with the
    ''' stored key. The name is hashed three times, then cut to its first 14 hex characters and
    ''' rehashed twice more, ending at 14 characters. Its letters are then mapped to digits. The
    ''' email is hashed once, cut to 14 characters and mapped with a table where "c" maps to 6
    ''' instead of 7. The email part followed by the name part is hashed, mapped again and cut to
    ''' the first 16 characters.
    ''' </summary>
    Public Function check(ByVal name As String, ByVal email As String)
        name = MD5Hash(name)
        name = MD5Hash(name)
        name = MD5Hash(name)
        ' Remove(14, 18) drops the last 18 of the 32 hex characters, keeping the first 14.
        name = name.Remove(14, 18)
        name = MD5Hash(name)
        name = name.Remove(14, 18)
        name = MD5Hash(name)
        name = name.Remove(14, 18)
        name = name.Replace("a", "2")
        name = name.Replace("b", "4")
        name = name.Replace("c", "7")
        name = name.Replace("d", "8")
        name = name.Replace("e", "0")
        name = name.Replace("f", "1")
        name = name.Replace("g", "3")
        name = name.Replace("h", "5")
        name = name.Replace("i", "7")
        name = name.Replace("j", "9")
        name = name.Replace("k", "2")
        name = name.Replace("l", "4")
        name = name.Replace("m", "6")
        name = name.Replace("n", "8")
        name = name.Replace("o", "0")
        name = name.Replace("p", "1")
        name = name.Replace("q", "3")
        name = name.Replace("r", "5")
        name = name.Replace("s", "7")
        name = name.Replace("t", "9")
        name = name.Replace("u", "2")
        name = name.Replace("v", "4")
        name = name.Replace("w", "6")
        name = name.Replace("x", "8")
        name = name.Replace("y", "0")
        name = name.Replace("z", "1")
        name = name.Replace(" ", "1")
        email = MD5Hash(email)
        email = email.Remove(14, 18)
        email = email.Replace("a", "2")
        email = email.Replace("b", "4")
        email = email.Replace("c", "6")
        email = email.Replace("d", "8")
        email = email.Replace("e", "0")
        email = email.Replace("f", "1")
        email = email.Replace("g", "3")
        email = email.Replace("h", "5")
        email = email.Replace("i", "7")
        email = email.Replace("j", "9")
        email = email.Replace("k", "2")
        email = email.Replace("l", "4")
        email = email.Replace("m", "6")
        email = email.Replace("n", "8")
        email = email.Replace("o", "0")
        email = email.Replace("p", "1")
        email = email.Replace("q", "3")
        email = email.Replace("r", "5")
        email = email.Replace("s", "7")
        email = email.Replace("t", "9")
        email = email.Replace("u", "2")
        email = email.Replace("v", "4")
        email = email.Replace("w", "6")
        email = email.Replace("x", "8")
        email = email.Replace("y", "0")
        email = email.Replace("z", "1")
        email = email.Replace("@", "1")
        email = email.Replace("_", "1")
        email = email.Replace("!", "1")
        email = email.Replace("-", "1")
        Dim hash As String
        hash = email & name
        hash = MD5Hash(hash)
        hash = hash.Replace("a", "2")
        hash = hash.Replace("b", "4")
        hash = hash.Replace("c", "6")
        hash = hash.Replace("d", "8")
        hash = hash.Replace("e", "0")
        hash = hash.Replace("f", "1")
        hash = hash.Replace("g", "3")
        hash = hash.Replace("h", "5")
        hash = hash.Replace("i", "7")
        hash = hash.Replace("j", "9")
        hash = hash.Replace("k", "2")
        hash = hash.Replace("l", "4")
        hash = hash.Replace("m", "6")
        hash = hash.Replace("n", "8")
        hash = hash.Replace("o", "0")
        hash = hash.Replace("p", "1")
        hash = hash.Replace("q", "3")
        hash = hash.Replace("r", "5")
        hash = hash.Replace("s", "7")
        hash = hash.Replace("t", "9")
        hash = hash.Replace("u", "2")
        hash = hash.Replace("v", "4")
        hash = hash.Replace("w", "6")
        hash = hash.Replace("x", "8")
        hash = hash.Replace("y", "0")
        hash = hash.Replace("z", "1")
        ' Remove(16, 16) keeps the first 16 characters of the 32-character mapped hash.
        hash = hash.Remove(16, 16)
        Return hash
    End Function
    ''' <summary>
    ''' Reads Name, Email and Key from the program's key under HKEY_LOCAL_MACHINE. When Name is
    ''' empty, the three values are written empty instead. The activation form is shown until it
    ''' returns OK or the derived key already matches. Cancelling asks for confirmation, and Yes
    ''' ends the program. The result is always 0.
    ''' </summary>
    Public Function checkreg()
        Dim x As Integer = 0
        If Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\dorvinex.org\mp3fsm", "Name", String.Empty) = "" Then
            Microsoft.Win32.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\dorvinex.org\mp3fsm", "Name", String.Empty)
            Microsoft.Win32.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\dorvinex.org\mp3fsm", "Email", String.Empty)
            Microsoft.Win32.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\dorvinex.org\mp3fsm", "Key", String.Empty)
        Else
            Dim name As Object = Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\dorvinex.org\mp3fsm", "Name", "")
            Dim email As Object = Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\dorvinex.org\mp3fsm", "Email", "")
            Dim serial As Object = Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\dorvinex.org\mp3fsm", "Key", "")
            ' The registry values arrive as Object and are passed late bound into check, whose
            ' result is compared with the stored key.
            If check(name, email) = serial Then
                x = 1
            End If
        End If


        Dim actForm As New Act
        Dim res As Object
        Do While x = 0
            res = actForm.ShowDialog()
            If res = Windows.Forms.DialogResult.OK Then
                x = 1
            ElseIf res = Windows.Forms.DialogResult.Cancel Then
                If AskYesOrNo("To use this software, you need to activate it, Are you sure you want to Cancel?", "Cancel?", False) = True Then End
            Else
                x = 0
            End If
        Loop
        Return 0
    End Function
    Private Sub ChooseDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChooseDir.Click
        ' ChooseIDir returns the previous folder on Cancel. A non-empty path is therefore scanned
        ' again even when the dialog was cancelled.
        InputDir = CStr(ChooseIDir(InputDir))
        If InputDir <> "" Then
            Scan(InputDir)
        End If
    End Sub
    Private Sub ScanFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScanFiles.Click
        Dim openfiles() As String
        openfiles = ChooseIFiles()
        If openfiles(0) = "" Then Exit Sub
        Dim i As Integer
        Dim k As String
        ' Only mp3 and wma picks are added, and the first row is reselected after each add, which
        ' also refreshes the preview.
        For i = 0 To openfiles.Length - 1
            k = openfiles(i).Substring(openfiles(i).LastIndexOf("."c) + 1).ToLower
            If k = "mp3" Or k = "wma" Then
                AddFileToListbox(openfiles(i))
                If FileList2.Rows.Count > 0 Then
                    FileList2.Rows.Item(0).Selected = True
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Each pass removes the first selected row, because removing a row shrinks SelectedRows.
    ''' Doselect is 0 meanwhile so the selection handler does not read tags for rows that briefly
    ''' become selected. Afterwards the detail boxes are reset to their caption texts.
    ''' </summary>
    Private Sub DeleteSelBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteSelBut.Click
        If FileList2.SelectedRows.Count > 0 Then
            Doselect = 0
            Dim i As Integer
            For i = 0 To FileList2.SelectedRows.Count - 1
                FileList2.Rows.Remove(FileList2.SelectedRows.Item(0))
                UpdateFileCount()
                Me.Update()
            Next
            Doselect = 1
            Artisttxt.Text = Language.lang_Artist
            Titletxt.Text = Language.lang_Title
            Albumtxt.Text = Language.lang_Album
            Fnametxt.Text = Language.lang_FilenameOfTheSelecteditem
            firstlettertxt.Text = Language.lang_Firstletter
        Else
            MsgBox(Language.lang_NoItemsSelected)
        End If

    End Sub
    Private Sub DeleteAllBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllBut.Click
        If FileList2.Rows.Count = 0 Then
            MsgBox(Language.lang_ThereAreNoValuesToDelete)
        Else
            If AskYesOrNo(Language.lang_AreYouSureYouWantToDeleteAllValues, Language.lang_AreyouSure, False) = True Then
                FileList2.Rows.Clear()
                UpdateFileCount()
            End If
        End If
    End Sub
    Private Sub ButChooseOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChooseOutput.Click
        OutputDir = CStr(ChooseODir(OutputDir))
    End Sub
    Private Sub AboutButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutButton.Click
        About.Show()
        About.Activate()
        About.BringToFront()
    End Sub
    ''' <summary>
    ''' Fills the detail boxes and the preview for the selected row. It does nothing while Doselect
    ''' is 0 or the row has no path.
    ''' </summary>
    Private Sub FileList2_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileList2.SelectionChanged
        Dim fname As String
        If FileList2.SelectedRows.Count > 0 AndAlso FileList2.SelectedRows.Item(0).Cells(0).Value IsNot Nothing Then
            If FileList2.Rows.Count > 0 And Doselect = 1 Then
                fname = FileList2.SelectedRows.Item(0).Cells(0).Value.ToString
                If FileLen(fname) > 0 Then
                    ' ReadTrack may remove the row when the user drops an unreadable WMA, Ogg or
                    ' FLAC file, so the row's existence is checked again before its name is used.
                    ReadTrack(fname)
                    If RowExists(FileList2, fname) = False Then Exit Sub


                    Dim SourceName As String
                    Dim NameParts() As String
                    SourceName = Mid(fname, InStrRev(fname, Path.DirectorySeparatorChar) + 1)
                    ' Splits the name as Start does: "My.Song.mp3" shows "My.Song" as the original
                    ' name and ".mp3" as the extension.
                    NameParts = SourceName.Split(".")
                    Dim OriginalName As String = ""
                    For i As Int32 = 0 To NameParts.Length - 2
                        If i > 0 Then
                            OriginalName &= "." & NameParts(i)
                        Else
                            OriginalName = NameParts(i)
                        End If
                    Next
                    Fnametxt.Text = OriginalName
                    fextensiontxt.Text = "." & NameParts(NameParts.Length - 1)

                    creExample()
                Else
                    MsgBox("FileSize is Zero!")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Acts as a Start/Stop toggle. While Start runs, its DoEvents calls deliver this click, and
    ''' setting started to 0 makes the loop stop before the next file. With an empty queue, or no
    ''' output folder, nothing starts.
    ''' </summary>
    Private Sub StartBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartBut.Click
        If FileList2.Rows.Count = 0 Then
            MessageBox.Show(Language.lang_ThereAreNoFilesToProcess, "Error", MessageBoxButtons.OK)
            started = 0
        Else
            If OutputDir = "" Then
                If AskYesOrNo(Language.lang_NoOutputDirectorySpecifiedDoYouWantToSpecifyOneNow, Language.lang_Error, True) = True Then
                    ' Picking a folder here does not start the run. The user has to press Start
                    ' again.
                    OutputDir = CStr(ChooseODir(OutputDir))
                End If
                started = 0
            Else
                If started = 0 Then
                    Start()
                Else
                    started = 0
                End If
            End If
        End If
    End Sub
    Private Sub BugBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BugBut.Click
        ' The default HTML handler's command is read from HKEY_CLASSES_ROOT. The text between its
        ' first pair of quotes is taken as the browser executable, which expects the command to
        ' begin with a quoted path.
        Dim rk As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("htmlfile\shell\open\command", False)
        Dim regkey As String = DirectCast(rk.GetValue(Nothing, Nothing), String)
        Dim myBrowser As String = regkey.Split(New Char() {""""c})(1)
        launchBrowser(myBrowser, "http://bugs.dorvinex.org/?project=mp3folderstruct")
    End Sub
    Private Sub launchBrowser(ByVal browser As String, ByVal url As String)
        Try
            Dim p As System.Diagnostics.Process = System.Diagnostics.Process.Start(browser, url)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.Click
        Dim rk As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("htmlfile\shell\open\command", False)
        Dim regkey As String = DirectCast(rk.GetValue(Nothing, Nothing), String)
        Dim myBrowser As String = regkey.Split(New Char() {""""c})(1)
        launchBrowser(myBrowser, "http://dorvinex.org")
    End Sub
    ''' <summary>
    ''' Compares the version from UpdateCheck with the running version and offers the download link
    ''' when the server reports a greater one. The reply "version-link" is split on "-". When
    ''' messages is False, as at startup, only the newer-version prompt can appear.
    ''' </summary>
    Public Function UpdateSoftware(ByVal messages As Boolean)
        Dim list As String = UpdateCheck(0)
        Dim dt() As String = list.Split(New Char() {"-"c})
        If IsNumeric(dt(0)) Then
            ' Both sides are strings, so they are compared as text, character by character, not as
            ' version numbers.
            If dt(0) > My.Application.Info.Version.ToString Then
                If AskYesOrNo(Language.lang_ANewVersionVERIsAvailableDoYouWantToGoToTheDownloadPage.ToString.Replace("{VER}", dt(0)), "Newer version Available", True) = True Then launchBrowser(Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("htmlfile\shell\open\command", False).GetValue(Nothing).ToString.Split(New Char() {""""c})(1), dt(1))
            ElseIf dt(0) = My.Application.Info.Version.ToString Then
                If messages = True Then MessageBox.Show(Language.lang_YouHaveTheMostRecentVersionOfMP3FolderStructureMaker.ToString)
            Else
                ' This branch also covers a failed check. UpdateCheck then returns 0, which splits
                ' to "0" and sorts below the running version.
                If messages = True Then MessageBox.Show(Language.lang_IncorrectUpdateInformationOnDorvinexOrg)
            End If
        Else
            If messages = True Then MessageBox.Show(Language.lang_IncorrectUpdateInformationOnDorvinexOrg)
        End If
        Return 1
    End Function
    Private Sub UpdateBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateBut.Click
        UpdateSoftware(True)
    End Sub
    ''' <summary>
    ''' Makes a request to the site only to see whether any response arrives. Every exception counts
    ''' as unreachable.
    ''' </summary>
    Private Function IsConnectionAvailable() As Boolean

        Dim objUrl As New System.Uri("http://www.dorvinex.org/")
        Dim objWebReq As System.Net.WebRequest
        objWebReq = System.Net.WebRequest.Create(objUrl)
        Dim objResp As System.Net.WebResponse

        Try

            'Get response from site
            objResp = objWebReq.GetResponse()
            'Close connection
            objResp.Close()
            objWebReq = Nothing
            'Return that the URL exists
            Return True

        Catch ex As Exception

            objWebReq = Nothing
            'Return that the URL doesn't exist   
            Return False

        End Try
    End Function
    ''' <summary>
    ''' Returns "version-link" built from the first two lines of the update page. It returns 0 after
    ''' a non-OK status or an exception, both reported in a message box, and "Error-No Connection"
    ''' when the connectivity probe fails. A successful result therefore needs two network round
    ''' trips.
    ''' </summary>
    Public Function UpdateCheck(ByVal type As Integer)
        Dim url As String = "http://dorvinex.org/update/softver.php?sftwr=mp3fsm"
        Dim request As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
        If IsConnectionAvailable() = True Then
            request.Method = "GET"
            request.UserAgent = "dorvinex.org MP3FSM " & My.Application.Info.Version.ToString & " " + Language.lang_Name
            request.Accept = "text/xml,application/xml,application/xhtml+xml,text/html;q=0.9,text/plain;q=0.8,image/png,*/*;q=0.5"
            request.Headers.Add(System.Net.HttpRequestHeader.AcceptLanguage, "en-us,en;q=0.5")
            request.Headers.Add(System.Net.HttpRequestHeader.AcceptCharset, "ISO-8859-1,utf-8;q=0.7,*;q=0.7")
            request.Headers.Add(System.Net.HttpRequestHeader.Pragma, "no-cache")
            request.Headers.Add(System.Net.HttpRequestHeader.CacheControl, "no-cache")
            Try
                Dim response As System.Net.HttpWebResponse = CType(request.GetResponse(), System.Net.HttpWebResponse)
                Dim sr As New IO.StreamReader(response.GetResponseStream(), System.Text.Encoding.Default)
                If response.StatusCode = Net.HttpStatusCode.OK Then
                    Dim ver, link As Object
                    ver = sr.ReadLine
                    link = sr.ReadLine
                    response.Close()
                    UpdateCheck = ver + "-" + link
                Else
                    MessageBox.Show("Unable to get the latest information..")
                    UpdateCheck = 0
                End If
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
                UpdateCheck = 0
            End Try
        Else
            UpdateCheck = "Error-No Connection"
        End If
    End Function
    ''' <summary>
    ''' Logging of successful copies only makes sense with logging on, so its checkbox follows
    ''' DoLog.
    ''' </summary>
    Private Sub DoLog_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoLog.CheckedChanged
        If DoLog.Checked = True Then
            chksucces.Enabled = True
        Else
            chksucces.Enabled = False
        End If
    End Sub
    Private Sub lb_profiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lb_profiles.SelectedIndexChanged
        If lb_profiles.SelectedIndex > -1 Then
            If FileExists(System.AppDomain.CurrentDomain.BaseDirectory & "profiles/" & lb_profiles.SelectedItem.ToString & ".fsm") Then
                ' The "standard" profile can be loaded but not deleted. A listed name whose file
                ' has vanished disables both buttons.
                If lb_profiles.SelectedItem.ToString = "standard" Then
                    but_loadprofile.Enabled = True
                    but_delprofile.Enabled = False
                Else
                    but_loadprofile.Enabled = True
                    but_delprofile.Enabled = True
                End If
            Else
                but_loadprofile.Enabled = False
                but_delprofile.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' A .fsm profile is four lines: folder template, file template, the delete-after-copy flag as
    ''' text that CBool accepts, and the output folder. The output folder goes into OutputDir, the
    ''' dialog's path and the label, so Start's SelectedPath check passes without opening the
    ''' dialog.
    ''' </summary>
    Private Sub but_loadprofile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but_loadprofile.Click
        Dim Reader As System.IO.StreamReader
        Reader = My.Computer.FileSystem.OpenTextFileReader(System.AppDomain.CurrentDomain.BaseDirectory & "profiles/" & lb_profiles.SelectedItem.ToString & ".fsm")

        FolderStructure.Text = Reader.ReadLine
        Mp3format.Text = Reader.ReadLine
        delaftertransfer.Checked = CBool(Reader.ReadLine)
        Dim r As String = Reader.ReadLine
        OutputDir = r
        FolderBrowserO.SelectedPath = r
        OutputDirInfo.Text = "(" & r & ")"
        Reader.Close()
    End Sub
    ''' <summary>
    ''' Double-clicking loads the selected profile the same way as the Load button.
    ''' </summary>
    Private Sub lb_profiles_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lb_profiles.MouseDoubleClick
        If lb_profiles.SelectedIndex > -1 Then
            Dim Reader As System.IO.StreamReader
            Reader = My.Computer.FileSystem.OpenTextFileReader(System.AppDomain.CurrentDomain.BaseDirectory & "profiles/" & lb_profiles.SelectedItem.ToString & ".fsm")

            FolderStructure.Text = Reader.ReadLine
            Mp3format.Text = Reader.ReadLine
            delaftertransfer.Checked = CBool(Reader.ReadLine)
            Dim r As String = Reader.ReadLine
            FolderBrowserO.SelectedPath = r
            OutputDir = r
            OutputDirInfo.Text = "(" & r & ")"
            Reader.Close()
        End If
    End Sub
    ''' <summary>
    ''' Deletes the selected profile's file after confirmation and rebuilds the list from disk.
    ''' </summary>
    Private Sub but_delprofile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but_delprofile.Click
        If AskYesOrNo("Are you sure you want to Delete Profile: '" & lb_profiles.SelectedItem.ToString & "'", "Are you sure?", False) = True Then
            My.Computer.FileSystem.DeleteFile(System.AppDomain.CurrentDomain.BaseDirectory & "profiles/" & lb_profiles.SelectedItem.ToString & ".fsm")
            RefreshProfiles()
        End If
    End Sub
    ''' <summary>
    ''' An empty file template disables Start and shows the placeholder text. The Try absorbs the
    ''' exception creExample raises when no row is selected.
    ''' </summary>
    Private Sub Mp3format_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mp3format.TextChanged
        Try
            If Mp3format.Text.Length = 0 Then
                StartBut.Enabled = False
                exampletxt.Text = Language.lang_exampleofstructure
            Else
                StartBut.Enabled = True
                If FolderStructure.Text.Length > 0 Then
                    creExample()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FileList2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FileList2.MouseDoubleClick
        If FileList2.SelectedRows.Count > 0 AndAlso FileList2.SelectedRows.Item(0).Index <> -1 Then
            ' Opens the queued file with its shell-associated program.
            Process.Start(FileList2.SelectedRows.Item(0).Cells(0).Value.ToString)
        End If

    End Sub
    Private Sub viewlogfiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewlogfiles.Click
        If FolderExists(logfiledir) Then
            Process.Start("explorer.exe", logfiledir)
        Else
            MessageBox.Show("Logfile directory not found")
        End If

    End Sub
    Private Sub LangBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LangBut.Click
        Language.ShowDialog()
    End Sub
    ''' <summary>
    ''' After the badly tagged files dialog closes, every row is re-read so the grid shows the
    ''' current tags.
    ''' </summary>
    Private Sub but_ListUntaggedFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but_ListUntaggedFiles.Click
        badlytagged.ShowDialog()
        RefreshAllID3()

    End Sub
    Private Sub but_saveprofile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but_saveprofile.Click
        SaveProfile.ShowDialog()
    End Sub
#End Region

End Class
