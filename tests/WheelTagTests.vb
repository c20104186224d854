''' <summary>
''' WheelTag's reading, writing and removing of tags, through the program's shared wt.
''' </summary>
Public Class WheelTagTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from default settings, and
    ''' the shared settings left by an earlier test don't carry over.
    ''' </summary>
    Public Sub New()
        DefaultSettings()
    End Sub

    <Fact>
    Public Sub ReadTagGivesTheWrittenTagAndTheAudioProperties()
        Dim sFile As String = NewMp3("song.mp3")
        ' A freshly copied silence.mp3 has no tags, and the presence flags are strings: empty when
        ' a tag is absent and "Y" when it is present.
        Dim before As Tag = wt.ReadTag(sFile)
        Assert.Equal({"", ""}, {before.HasV1Tag, before.HasV2Tag})

        wt.WriteTag(sFile, New Tag With {.Artist = "Artist", .Title = "Title", .Album = "Album", .Comments = "Comment", .Genre = "Rock", .TrackNum = 3, .Year = 1999})
        Dim t As Tag = wt.ReadTag(sFile)

        Assert.Equal({"Artist", "Title", "Album", "Comment", "Rock"}, {t.Artist, t.Title, t.Album, t.Comments, t.Genre})
        ' TrackNum and Year are nullable Shorts, so the expected values use the S suffix to
        ' compare as Short.
        Assert.Equal(3S, t.TrackNum.Value)
        Assert.Equal(1999S, t.Year.Value)
        Assert.Equal({"Y", "Y"}, {t.HasV1Tag, t.HasV2Tag})
        ' Bitrate and Duration come from the audio of silence.mp3, not from the tag, so they only
        ' hold for that file.
        Assert.Equal("128", t.Bitrate)
        Assert.Equal("00:01:043", t.Duration)
    End Sub

    <Fact>
    Public Sub ReadTagThrowsWithThePathForAFileThatIsNotAnMp3()
        Dim sFile As String = IO.Path.Combine(NewFolder(), "text.mp3")
        IO.File.WriteAllText(sFile, "no audio here")

        ' Assert.Throws(Of Exception) passes only if exactly Exception is thrown, not a subclass
        ' of it.
        Dim ex As Exception = Assert.Throws(Of Exception)(Function() wt.ReadTag(sFile))

        Assert.Contains(sFile, ex.Message)
    End Sub

    <Fact>
    Public Sub WriteTagCutsV1TextKeepsV2TextWholeAndLeavesFieldsThatAreNothing()
        Dim sFile As String = NewMp3("song.mp3")
        ' Forty characters is more than ID3v1 allows, so Artist is cut to 30 and Comments to 28,
        ' because v1.1 gives the comment's last two bytes to a zero and the track number.
        Dim sLong As String = New String("a"c, 40)
        wt.WriteTag(sFile, New Tag With {.Artist = sLong, .Title = "Old", .Comments = sLong, .Album = "Album", .TrackNum = 3, .Year = 1999})

        ' Only Title is set here, and the asserts below show that the Nothing fields keep their
        ' earlier values in both tags.
        wt.WriteTag(sFile, New Tag With {.Title = "New"})
        Dim v1 As Tag = wt.ReadV1Tag(sFile)
        Dim v2 As Tag = wt.ReadV2Tag(sFile)

        Assert.Equal({New String("a"c, 30), "New", New String("a"c, 28), "Album"}, {v1.Artist, v1.Title, v1.Comments, v1.Album})
        Assert.Equal({sLong, "New", sLong, "Album"}, {v2.Artist, v2.Title, v2.Comments, v2.Album})
        Assert.Equal(1999S, v1.Year.Value)
        Assert.Equal(1999S, v2.Year.Value)
        ' A track of Nothing clears the v1 track number and leaves the v2 one.
        Assert.False(v1.TrackNum.HasValue)
        Assert.Equal(3S, v2.TrackNum.Value)
    End Sub

    <Fact>
    Public Sub WriteTagWritesLyricsThatReadV2TagGivesBack()
        Dim sFile As String = NewMp3("song.mp3")
        Dim lyrics As New Tag With {.LyricsUS = "All the words"}
        lyrics.LyricsS.Add("1000|first|line")
        lyrics.LyricsS.Add("2500|second")

        wt.WriteTag(sFile, lyrics)
        ' Tags read without the lyrics, written back, leave the file's lyrics as they are.
        wt.WriteTag(sFile, wt.ReadTag(sFile))
        wt.WriteTag(sFile, wt.ReadV1Tag(sFile))
        Dim v2 As Tag = wt.ReadV2Tag(sFile)

        Assert.Equal("All the words", v2.LyricsUS)
        Assert.Equal({"1000|first|line", "2500|second"}, v2.LyricsS.ToArray)
    End Sub

    <Fact>
    Public Sub RemoveTagRemovesBothTags()
        Dim sFile As String = NewMp3("song.mp3")
        wt.WriteTag(sFile, New Tag With {.Artist = "Artist", .Title = "Title"})

        ' After removal, ReadTag gives empty strings rather than Nothing for both flags and for
        ' Artist.
        wt.RemoveTag(sFile, True)
        Dim t As Tag = wt.ReadTag(sFile)

        Assert.Equal({"", "", ""}, {t.HasV1Tag, t.HasV2Tag, t.Artist})
    End Sub

    <Fact>
    Public Sub GetNullableByteAndShortTurnEmptyTextIntoNothing()
        Assert.False(wt.GetNullableByte("").HasValue)
        Assert.Equal(7, CInt(wt.GetNullableByte("7")))
        ' 256 is above Byte's limit of 255, so it throws, while GetNullableShort turns non-numeric
        ' text into Nothing instead.
        Assert.Throws(Of OverflowException)(Function() wt.GetNullableByte("256"))

        Assert.False(wt.GetNullableShort("").HasValue)
        Assert.False(wt.GetNullableShort("abc").HasValue)
        Assert.Equal(1999, CInt(wt.GetNullableShort("1999")))
    End Sub

End Class
