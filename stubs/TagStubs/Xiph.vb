' Stand-in for Luminescence.Xiph, which no registry serves: reads the Vorbis comments of ogg and
' flac files through TagLibSharp. A field the file lacks reads as "".
Namespace Luminescence.Xiph

    Public MustInherit Class XiphTagger
        Public ReadOnly Property Artist As String
        Public ReadOnly Property Title As String
        Public ReadOnly Property Album As String
        Public ReadOnly Property Genre As String
        Public ReadOnly Property TrackNumber As String

        ''' <summary>Throws when the file is not of the given kind.</summary>
        Protected Sub New(ByVal path As String, ByVal mimeType As String)
            Using file As TagLib.File = TagLib.File.Create(path, mimeType, TagLib.ReadStyle.None)
                Dim comment As TagLib.Ogg.XiphComment = file.GetTag(TagLib.TagTypes.Xiph, True)
                Artist = If(comment.GetFirstField("ARTIST"), "")
                Title = If(comment.GetFirstField("TITLE"), "")
                Album = If(comment.GetFirstField("ALBUM"), "")
                Genre = If(comment.GetFirstField("GENRE"), "")
                TrackNumber = If(comment.GetFirstField("TRACKNUMBER"), "")
            End Using
        End Sub
    End Class

    Public Class OggTagger
        Inherits XiphTagger
        Public Sub New(ByVal path As String)
            MyBase.New(path, "taglib/ogg")
        End Sub
    End Class

    Public Class FlacTagger
        Inherits XiphTagger
        Public Sub New(ByVal path As String)
            MyBase.New(path, "taglib/flac")
        End Sub
    End Class
End Namespace
