' Finds files in the shared list Software.FileList2 that lack an artist, title or album, shows the
' chosen file's ID3v1 and ID3v2.3 fields in a grid, and writes ticked fields back to MP3 files.
' Choosing a filter in lb_fileswithout fills fl_untagged, selecting a row there fills dg_append,
' and the save button writes from dg_append and then reruns the filter so the list matches the
' files on disk. MP3 fields are read from the file through UltraID3, while other files take theirs
' from columns 1 to 3 of the shared list. Leaving the form calls Software.RefreshAllID3.
Imports HundredMilesSoftware.UltraID3Lib

Public Class badlytagged
    ''' <summary>
    ''' One reader is reused for the scan and for showing a selection, so its tags always belong to
    ''' the last file read; saving uses a fresh reader for each write.
    ''' </summary>
    Dim m_UltraID3 As New UltraID3

    Private Sub badlytagged_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        Software.RefreshAllID3()
    End Sub

    Private Sub badlytagged_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order of these items sets the indexes the scan tests: 0 is "Clear", 1 artist, 2
        ' title, 3 album.
        lb_fileswithout.Items.Clear()
        lb_fileswithout.Items.Add("Clear")
        lb_fileswithout.Items.Add(Language.lang_Artist)
        lb_fileswithout.Items.Add(Language.lang_Title)
        lb_fileswithout.Items.Add(Language.lang_Album)
    End Sub
    Private Sub lb_fileswithout_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lb_fileswithout.SelectedIndexChanged
        fl_untagged.Rows.Clear()
        ' Index 0 leaves the list empty. Index -1 (no item selected) still runs the scan, but no
        ' branch below matches it, so no row is added.
        If lb_fileswithout.SelectedIndex = 0 Then
            fl_untagged.Rows.Clear()
        Else
            ' A file whose tags raise an exception is left out, and the scan goes on with the next.
            For j = 0 To (Software.FileList2.Rows.Count()) - 1
                Try
                    Dim fname = Software.FileList2.Rows(j).Cells(0).Value.ToString
                    ' The extension is the text after the last dot, lowercased, so "Song.MP3"
                    ' gives "mp3". A name without a dot gives the whole name, because LastIndexOf
                    ' returns -1.
                    Dim ext = fname.Substring(fname.LastIndexOf(".") + 1).ToLower
                    Dim id3_artist As Object = ""
                    Dim id3_title As Object = ""
                    Dim id3_album As Object = ""
                    If ext = "mp3" Then
                        ' For MP3s only the ID3v1 fields are tested, so a file with an ID3v2
                        ' artist but an empty ID3v1 artist is still listed.
                        m_UltraID3.Read(fname)
                        id3_artist = m_UltraID3.ID3v1Tag.Artist
                        id3_title = m_UltraID3.ID3v1Tag.Title
                        id3_album = m_UltraID3.ID3v1Tag.Album
                    Else
                        id3_artist = Software.FileList2.Rows(j).Cells(1).Value.ToString()
                        id3_title = Software.FileList2.Rows(j).Cells(2).Value.ToString()
                        id3_album = Software.FileList2.Rows(j).Cells(3).Value.ToString()

                    End If

                    If lb_fileswithout.SelectedIndex = 1 Then
                        If id3_artist = "" Then

                            ' Cell 0 holds the path that the selection and save handlers read
                            ' back.
                            fl_untagged.Rows.Add(fname, id3_artist, id3_title, id3_album, fname)
                        End If
                    ElseIf lb_fileswithout.SelectedIndex = 2 Then
                        If id3_title = "" Then

                            fl_untagged.Rows.Add(fname, id3_artist, id3_title, id3_album, fname)
                        End If
                    ElseIf lb_fileswithout.SelectedIndex = 3 Then
                        If id3_album = "" Then

                            fl_untagged.Rows.Add(fname, id3_artist, id3_title, id3_album, fname)
                        End If
                    End If
                Catch ex As Exception
                End Try
            Next
        End If
    End Sub

    Private Sub fl_untagged_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fl_untagged.SelectionChanged
        ' This skips the handler when nothing is selected or when the selected row has an empty
        ' first cell.
        If fl_untagged.SelectedRows.Count > 0 AndAlso fl_untagged.SelectedRows(0).Cells(0).Value IsNot Nothing Then
            dg_append.Rows.Clear()
            Dim fname = fl_untagged.SelectedRows(0).Cells(0).Value.ToString
            lab_fname.Text = Language.lang_filename + " " + fname
            Dim ext = fname.Substring(fname.LastIndexOf(".") + 1).ToLower
            Dim fullid3_artist
            Dim fullid3_title
            Dim fullid3_album
            Dim id3_artist = ""
            Dim id3_title = ""
            Dim id3_album = ""
            If ext = "mp3" Then
                m_UltraID3.Read(fname)
                fullid3_artist = m_UltraID3.ID3v23Tag.Artist
                fullid3_title = m_UltraID3.ID3v23Tag.Title
                fullid3_album = m_UltraID3.ID3v23Tag.Album
                id3_artist = m_UltraID3.ID3v1Tag.Artist
                id3_title = m_UltraID3.ID3v1Tag.Title
                id3_album = m_UltraID3.ID3v1Tag.Album
                ' Each row holds a tick box, a key, the value to write and the value as read. The
                ' save handler writes column 2 and matches the key against the same strings, so
                ' the two must stay in step.
                dg_append.Rows.Add(False, "ID3V1_artist", id3_artist, id3_artist)
                dg_append.Rows.Add(False, "ID3V1_title", id3_title, id3_title)
                dg_append.Rows.Add(False, "ID3V1_album", id3_album, id3_album)
                ' The separator's key matches no case on save. Ticking it still rewrites the file,
                ' but no field changes.
                dg_append.Rows.Add(False, " ", " ---- ")
                dg_append.Rows.Add(False, "ID3V2_artist", fullid3_artist, fullid3_artist)
                dg_append.Rows.Add(False, "ID3V2_title", fullid3_title, fullid3_title)
                dg_append.Rows.Add(False, "ID3V2_album", fullid3_album, fullid3_album)
                but_save.Enabled = True
            Else
                ' Other formats get only a notice, and save is disabled, so a write is never tried
                ' on them.
                dg_append.Rows.Add(False, ext.ToUpper & "-files are")
                dg_append.Rows.Add(False, "NOT Supported (yet)!")
                but_save.Enabled = False

            End If


        End If
    End Sub

    Private Sub but_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but_save.Click
        If fl_untagged.SelectedRows.Count = 0 Then Exit Sub
        Dim fname = fl_untagged.SelectedRows(0).Cells(0).Value.ToString
        Dim ext = fname.Substring(fname.LastIndexOf(".") + 1).ToLower
        If ext = "mp3" Then
            For j = 0 To (dg_append.Rows.Count()) - 1
                ' Each ticked row re-reads the file, sets one field, flags both tag versions for
                ' writing and writes. Ticking the ID3v1 artist and the ID3v2 title therefore gives
                ' two full read-write passes, and the second builds on the first.
                If dg_append.Rows(j).Cells(0).Value = True Then
                    Dim tagsetting As String = dg_append.Rows(j).Cells(1).Value.ToString

                    Dim idtag As New UltraID3
                    idtag.Read(fl_untagged.SelectedRows(0).Cells(0).Value.ToString)
                    With idtag
                        With .ID3v1Tag
                            .WriteFlag = True
                            Select Case tagsetting
                                Case "ID3V1_artist"
                                    .Artist = dg_append.Rows(j).Cells(2).Value.ToString
                                Case "ID3V1_title"
                                    .Title = dg_append.Rows(j).Cells(2).Value.ToString
                                Case "ID3V1_album"
                                    .Album = dg_append.Rows(j).Cells(2).Value.ToString
                                Case Else
                            End Select
                        End With
                        With .ID3v23Tag
                            .WriteFlag = True
                            Select Case tagsetting
                                Case "ID3V2_artist"
                                    .Artist = dg_append.Rows(j).Cells(2).Value.ToString
                                Case "ID3V2_title"
                                    .Title = dg_append.Rows(j).Cells(2).Value.ToString
                                Case "ID3V2_album"
                                    .Album = dg_append.Rows(j).Cells(2).Value.ToString
                                Case Else
                            End Select
                        End With
                        .Write()

                    End With
                End If
            Next
            ' The current filter is kept so it can be selected again after the writes.
            Dim filterIndex = lb_fileswithout.SelectedIndex
            lb_fileswithout.SelectedIndex = 0
            ' Setting the index it already has raises no SelectedIndexChanged, so it passes
            ' through 0 first. Coming back to it rescans the files, and a file whose searched field
            ' is now filled drops out of the list.
            lb_fileswithout.SelectedIndex = filterIndex
        Else
            ' Only MP3 files can be written.
            MessageBox.Show("File not supported!")
        End If

    End Sub
End Class
