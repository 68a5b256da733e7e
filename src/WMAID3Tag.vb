''' <summary>
''' Reads the tags of a wma (ASF) file as text; a field the file lacks reads as "". Throws when
''' the file is not a wma file.
''' </summary>
Public Class WMAID3Tag
    Public artist, title, album, genre, year, track As String

    Public Sub New(ByVal path As String)
        Using file As TagLib.File = TagLib.File.Create(path, "taglib/wma", TagLib.ReadStyle.None)
            Dim tag As TagLib.Tag = file.GetTag(TagLib.TagTypes.Asf, True)
            artist = If(tag.FirstPerformer, "")
            title = If(tag.Title, "")
            album = If(tag.Album, "")
            genre = If(tag.FirstGenre, "")
            year = If(tag.Year = 0, "", tag.Year.ToString)
            track = If(tag.Track = 0, "", tag.Track.ToString)
        End Using
    End Sub
End Class
