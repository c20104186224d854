' Stand-in for HundredMilesSoftware's UltraID3Lib, which no package registry serves. It holds
' only the members that WheelTag calls, and hands the reading and writing of the tags and the
' MPEG audio properties on to TagLibSharp.
Imports TagLib
Imports TagLib.Id3v2

Namespace HundredMilesSoftware.UltraID3Lib

    Public Enum ID3ExceptionLevels
        ErrorExceptionsLevel
        WarningExceptionsLevel
    End Enum

    Public Enum MultipleInstanceID3v2FrameTypes
        UnsynchronizedLyrics
        SynchronizedLyrics
    End Enum

    Public Enum ID3v2FrameTypes
        UnsynchronizedLyrics
        SynchronizedLyrics
    End Enum

    ''' <summary>
    ''' A problem that UltraID3.Read met in the file.
    ''' </summary>
    Public Class ID3MetaDataException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    ''' <summary>
    ''' One MP3 file's ID3v1 and ID3v2 tags and its audio properties, as last read.
    ''' </summary>
    Public Class UltraID3

        Private m_File As TagLib.File
        Private m_ID3v1Tag As ID3v1Tag
        Private m_ID3v2Tag As ID3v2Tag

        ''' <summary>
        ''' Throws for a file that TagLib can't read as MPEG audio.
        ''' </summary>
        Public Sub Read(ByVal sFile As String)
            m_File = TagLib.File.Create(sFile)
            WrapTags(m_File.TagTypesOnDisk)
        End Sub

        ''' <summary>
        ''' TagLib tells problems of one level only, the parts of the file it could not make sense
        ''' of; they are given as errors, and no warnings are told apart from them.
        ''' </summary>
        Public Function GetExceptions(ByVal level As ID3ExceptionLevels) As ID3MetaDataException()
            If level = ID3ExceptionLevels.WarningExceptionsLevel OrElse Not m_File.PossiblyCorrupt Then
                Return New ID3MetaDataException() {}
            End If
            Return m_File.CorruptionReasons.Select(Function(s) New ID3MetaDataException(s)).ToArray
        End Function

        ''' <summary>
        ''' Saves to the file last read each tag that was found there or whose WillWrite is set.
        ''' </summary>
        Public Sub Write()
            If Not m_ID3v1Tag.WillWrite AndAlso Not m_ID3v1Tag.WasFound Then m_File.RemoveTags(TagTypes.Id3v1)
            If Not m_ID3v2Tag.WillWrite AndAlso Not m_ID3v2Tag.WasFound Then m_File.RemoveTags(TagTypes.Id3v2)
            m_File.Save()
        End Sub

        ''' <summary>
        ''' Empties both tags, so that the next Write removes them from the file.
        ''' </summary>
        Public Sub Clear()
            m_File.RemoveTags(TagTypes.Id3v1 Or TagTypes.Id3v2)
            WrapTags(TagTypes.None)
        End Sub

        Private Sub WrapTags(ByVal found As TagTypes)
            m_ID3v1Tag = New ID3v1Tag(m_File.GetTag(TagTypes.Id3v1, True), (found And TagTypes.Id3v1) <> 0)
            m_ID3v2Tag = New ID3v2Tag(m_File.GetTag(TagTypes.Id3v2, True), (found And TagTypes.Id3v2) <> 0)
        End Sub

        Public ReadOnly Property ID3v1Tag() As ID3v1Tag
            Get
                Return m_ID3v1Tag
            End Get
        End Property

        Public ReadOnly Property ID3v2Tag() As ID3v2Tag
            Get
                Return m_ID3v2Tag
            End Get
        End Property

        ' The combined view: the ID3v2 value where it has one, else the ID3v1 value.

        Public ReadOnly Property Artist() As String
            Get
                Return If(m_ID3v2Tag.Artist = "", m_ID3v1Tag.Artist, m_ID3v2Tag.Artist)
            End Get
        End Property

        Public ReadOnly Property Title() As String
            Get
                Return If(m_ID3v2Tag.Title = "", m_ID3v1Tag.Title, m_ID3v2Tag.Title)
            End Get
        End Property

        Public ReadOnly Property Album() As String
            Get
                Return If(m_ID3v2Tag.Album = "", m_ID3v1Tag.Album, m_ID3v2Tag.Album)
            End Get
        End Property

        Public ReadOnly Property Comments() As String
            Get
                Return If(m_ID3v2Tag.Comments = "", m_ID3v1Tag.Comments, m_ID3v2Tag.Comments)
            End Get
        End Property

        Public ReadOnly Property Genre() As String
            Get
                Return If(m_ID3v2Tag.Genre = "", If(Genres.IndexToAudio(m_ID3v1Tag.Genre), ""), m_ID3v2Tag.Genre)
            End Get
        End Property

        Public ReadOnly Property TrackNum() As Nullable(Of Short)
            Get
                If m_ID3v2Tag.TrackNum.HasValue Then Return m_ID3v2Tag.TrackNum
                Return m_ID3v1Tag.TrackNum
            End Get
        End Property

        Public ReadOnly Property Year() As Nullable(Of Short)
            Get
                Return If(m_ID3v2Tag.Year.HasValue, m_ID3v2Tag.Year, m_ID3v1Tag.Year)
            End Get
        End Property

        Public ReadOnly Property Duration() As TimeSpan
            Get
                Return m_File.Properties.Duration
            End Get
        End Property

        Public ReadOnly Property FirstMPEGFrameInfo() As MPEGFrameInfo
            Get
                Return New MPEGFrameInfo With {.Bitrate = m_File.Properties.AudioBitrate}
            End Get
        End Property

    End Class

    Public Class MPEGFrameInfo
        ''' <summary>
        ''' In kbit/s.
        ''' </summary>
        Public Property Bitrate As Integer
    End Class

    ''' <summary>
    ''' The fields both tags have, read from and written to TagLib's tag underneath. A text field
    ''' that the tag lacks reads as empty text.
    ''' </summary>
    Public MustInherit Class ID3Tag

        Protected m_Tag As TagLib.Tag
        Private m_WasFound As Boolean

        Friend Sub New(ByVal tag As TagLib.Tag, ByVal found As Boolean)
            m_Tag = tag
            m_WasFound = found
        End Sub

        Public ReadOnly Property WasFound() As Boolean
            Get
                Return m_WasFound
            End Get
        End Property

        Public Property WillWrite As Boolean

        Public Property Artist() As String
            Get
                Return If(m_Tag.FirstPerformer, "")
            End Get
            Set(ByVal value As String)
                m_Tag.Performers = New String() {value}
            End Set
        End Property

        Public Property Title() As String
            Get
                Return If(m_Tag.Title, "")
            End Get
            Set(ByVal value As String)
                m_Tag.Title = value
            End Set
        End Property

        Public Property Album() As String
            Get
                Return If(m_Tag.Album, "")
            End Get
            Set(ByVal value As String)
                m_Tag.Album = value
            End Set
        End Property

        Public Property Comments() As String
            Get
                Return If(m_Tag.Comment, "")
            End Get
            Set(ByVal value As String)
                m_Tag.Comment = value
            End Set
        End Property

        Public Property Year() As Nullable(Of Short)
            Get
                If m_Tag.Year = 0 Then Return Nothing
                Return CShort(m_Tag.Year)
            End Get
            Set(ByVal value As Nullable(Of Short))
                m_Tag.Year = CUInt(value.GetValueOrDefault)
            End Set
        End Property

    End Class

    Public Class ID3v1Tag
        Inherits ID3Tag

        Friend Sub New(ByVal tag As TagLib.Tag, ByVal found As Boolean)
            MyBase.New(tag, found)
        End Sub

        Public Property TrackNum() As Nullable(Of Byte)
            Get
                If m_Tag.Track = 0 Then Return Nothing
                Return CByte(m_Tag.Track)
            End Get
            Set(ByVal value As Nullable(Of Byte))
                m_Tag.Track = value.GetValueOrDefault
            End Set
        End Property

        ''' <summary>
        ''' The genre's index in the genre list; 255 for none.
        ''' </summary>
        Public Property Genre() As Byte
            Get
                Return Genres.AudioToIndex(m_Tag.FirstGenre)
            End Get
            Set(ByVal value As Byte)
                m_Tag.Genres = New String() {Genres.IndexToAudio(value)}
            End Set
        End Property

    End Class

    Public Class ID3v2Tag
        Inherits ID3Tag

        Friend Sub New(ByVal tag As TagLib.Tag, ByVal found As Boolean)
            MyBase.New(tag, found)
        End Sub

        Friend ReadOnly Property TagLibTag() As TagLib.Id3v2.Tag
            Get
                Return m_Tag
            End Get
        End Property

        Public Property TrackNum() As Nullable(Of Short)
            Get
                If m_Tag.Track = 0 Then Return Nothing
                Return CShort(m_Tag.Track)
            End Get
            Set(ByVal value As Nullable(Of Short))
                m_Tag.Track = CUInt(value.GetValueOrDefault)
            End Set
        End Property

        Public Property Genre() As String
            Get
                Return If(m_Tag.FirstGenre, "")
            End Get
            Set(ByVal value As String)
                m_Tag.Genres = New String() {value}
            End Set
        End Property

        Public ReadOnly Property Frames() As ID3FrameCollection
            Get
                Return New ID3FrameCollection(Me)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Frames of one ID3v2 tag: the lyrics frames that WheelTag reads and replaces.
    ''' </summary>
    Public Class ID3FrameCollection
        Inherits ArrayList

        Private m_Tag As ID3v2Tag

        Public Sub New(ByVal tag As ID3v2Tag)
            m_Tag = tag
        End Sub

        ''' <summary>
        ''' Copies of the tag's frames of one kind; they reach the file only through ReplaceFrames.
        ''' </summary>
        Public Function GetFrames(ByVal type As MultipleInstanceID3v2FrameTypes) As ID3FrameCollection
            Dim found As New ID3FrameCollection(m_Tag)
            If type = MultipleInstanceID3v2FrameTypes.UnsynchronizedLyrics Then
                For Each frame As UnsynchronisedLyricsFrame In m_Tag.TagLibTag.GetFrames(Of UnsynchronisedLyricsFrame)()
                    found.Add(New ID3v23UnsynchedLyricsFrame With {.UnsynchedLyrics = frame.Text})
                Next
            Else
                For Each frame As SynchronisedLyricsFrame In m_Tag.TagLibTag.GetFrames(Of SynchronisedLyricsFrame)()
                    Dim lyrics As New ID3v23SynchronizedLyricsFrame
                    For Each line As SynchedText In frame.Text
                        lyrics.SynchronizedLyrics.Add(line.Text, CInt(line.Time))
                    Next
                    found.Add(lyrics)
                Next
            End If
            Return found
        End Function

        ''' <summary>
        ''' Puts frames in place of all the tag's frames of that kind.
        ''' </summary>
        Public Sub ReplaceFrames(ByVal frames As ID3FrameCollection, ByVal type As ID3v2FrameTypes)
            Dim tag As TagLib.Id3v2.Tag = m_Tag.TagLibTag
            If type = ID3v2FrameTypes.UnsynchronizedLyrics Then
                tag.RemoveFrames("USLT")
                For Each frame As ID3v2UnsynchedLyricsFrame In frames
                    tag.AddFrame(New UnsynchronisedLyricsFrame("") With {.Text = frame.UnsynchedLyrics})
                Next
            Else
                tag.RemoveFrames("SYLT")
                For Each frame As ID3v23SynchronizedLyricsFrame In frames
                    tag.AddFrame(New SynchronisedLyricsFrame("", Nothing, SynchedTextType.Lyrics) With {
                        .Format = TimestampFormat.AbsoluteMilliseconds,
                        .Text = frame.SynchronizedLyrics.Select(Function(l) New SynchedText(l.Position, l.Lyric)).ToArray})
                Next
            End If
        End Sub

    End Class

    Public Class ID3v2UnsynchedLyricsFrame
        Public Property UnsynchedLyrics As String
    End Class

    Public Class ID3v23UnsynchedLyricsFrame
        Inherits ID3v2UnsynchedLyricsFrame
    End Class

    Public Class ID3v23SynchronizedLyricsFrame
        Public ReadOnly Property SynchronizedLyrics As New SynchronizedLyricCollection
    End Class

    Public Class SynchronizedLyric
        ''' <summary>
        ''' In milliseconds from the start.
        ''' </summary>
        Public Property Position As Integer
        Public Property Lyric As String
    End Class

    Public Class SynchronizedLyricCollection
        Inherits List(Of SynchronizedLyric)

        Public Overloads Sub Add(ByVal lyric As String, ByVal position As Integer)
            Add(New SynchronizedLyric With {.Lyric = lyric, .Position = position})
        End Sub
    End Class

    ''' <summary>
    ''' The standard ID3v1 genre list, as TagLib holds it.
    ''' </summary>
    Public Class GenreInfoCollection

        Public ReadOnly Property Count() As Integer
            Get
                Return Genres.Audio.Length
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As GenreInfo
            Get
                Return New GenreInfo With {.Name = Genres.Audio(index)}
            End Get
        End Property

        ''' <summary>
        ''' -1 for a name that is not in the list.
        ''' </summary>
        Public Shared Function IndexOfName(ByVal name As String) As Integer
            Return Array.IndexOf(Genres.Audio, name)
        End Function

    End Class

    Public Class GenreInfo
        Public Property Name As String
    End Class

End Namespace
