' Stand-in for HundredMilesSoftware.UltraID3Lib, which no registry serves: only the members the
' program calls, reading and writing the ID3v2 and ID3v1 tags of an mp3 through TagLibSharp.
Namespace HundredMilesSoftware.UltraID3Lib

    Public Class UltraID3
        Dim path As String
        Public ReadOnly Property ID3v23Tag As New ID3v23Tag
        Public ReadOnly Property ID3v1Tag As New ID3v1Tag

        ''' <summary>Loads both tags of the file; a tag the file lacks reads as empty.</summary>
        Public Sub Read(ByVal fileName As String)
            path = fileName
            Using file As TagLib.File = TagLib.File.Create(fileName, "taglib/mp3", TagLib.ReadStyle.None)
                ' TagLib makes both tags for every mp3; only those on disk are read.
                Dim v2 As TagLib.Tag = If(file.TagTypesOnDisk.HasFlag(TagLib.TagTypes.Id3v2), file.GetTag(TagLib.TagTypes.Id3v2), Nothing)
                Dim v1 As TagLib.Tag = If(file.TagTypesOnDisk.HasFlag(TagLib.TagTypes.Id3v1), file.GetTag(TagLib.TagTypes.Id3v1), Nothing)
                ID3v23Tag.Load(v2)
                ID3v1Tag.Load(v1)
                ID3v23Tag.Genre = If(v2 Is Nothing, "", If(v2.FirstGenre, ""))
                ID3v1Tag.GenreName = If(v1 Is Nothing, "", If(v1.FirstGenre, ""))
            End Using
        End Sub

        ''' <summary>Saves the fields of each tag whose WriteFlag is set into the file last read.</summary>
        Public Sub Write()
            Using file As TagLib.File = TagLib.File.Create(path, "taglib/mp3", TagLib.ReadStyle.None)
                If ID3v23Tag.WriteFlag Then
                    Dim v2 As TagLib.Id3v2.Tag = file.GetTag(TagLib.TagTypes.Id3v2, True)
                    v2.Version = 3
                    ID3v23Tag.Store(v2)
                    v2.Genres = If(ID3v23Tag.Genre = "", New String() {}, New String() {ID3v23Tag.Genre})
                End If
                If ID3v1Tag.WriteFlag Then
                    Dim v1 As TagLib.Tag = file.GetTag(TagLib.TagTypes.Id3v1, True)
                    ID3v1Tag.Store(v1)
                    v1.Genres = If(ID3v1Tag.GenreName = "", New String() {}, New String() {ID3v1Tag.GenreName})
                End If
                ' A tag that is neither on disk nor flagged is not written.
                file.RemoveTags(Not file.TagTypesOnDisk And Not If(ID3v23Tag.WriteFlag, TagLib.TagTypes.Id3v2, 0) And Not If(ID3v1Tag.WriteFlag, TagLib.TagTypes.Id3v1, 0))
                file.Save()
            End Using
        End Sub
    End Class

    ''' <summary>The fields both tag versions share. Year and TrackNum are Nothing where the tag has none.</summary>
    Public MustInherit Class ID3Tag
        Public Property Artist As String = ""
        Public Property Title As String = ""
        Public Property Album As String = ""
        Public Property Year As Short?
        Public Property TrackNum As Short?
        Public Property WriteFlag As Boolean

        Friend Sub Load(ByVal tag As TagLib.Tag)
            Artist = "" : Title = "" : Album = "" : Year = Nothing : TrackNum = Nothing
            If tag Is Nothing Then Exit Sub
            Artist = If(tag.FirstPerformer, "")
            Title = If(tag.Title, "")
            Album = If(tag.Album, "")
            If tag.Year > 0 Then Year = CShort(tag.Year)
            If tag.Track > 0 Then TrackNum = CShort(tag.Track)
        End Sub

        Friend Sub Store(ByVal tag As TagLib.Tag)
            tag.Performers = If(Artist = "", New String() {}, New String() {Artist})
            tag.Title = Title
            tag.Album = Album
            tag.Year = CUInt(Year.GetValueOrDefault)
            tag.Track = CUInt(TrackNum.GetValueOrDefault)
        End Sub
    End Class

    Public Class ID3v23Tag
        Inherits ID3Tag
        Public Property Genre As String = ""
    End Class

    Public Class ID3v1Tag
        Inherits ID3Tag
        Public Property GenreName As String = ""
    End Class
End Namespace
