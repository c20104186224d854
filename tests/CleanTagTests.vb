''' <summary>
''' WheelTag.CleanTag's steps, each switched on by its own setting, and WriteTag cleaning on save.
''' </summary>
Public Class CleanTagTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test starts from its own
    ''' DefaultSettings() result.
    ''' </summary>
    Private ReadOnly m_Settings As WheelTag.My.MySettings = DefaultSettings()

    ''' <summary>
    ''' CleanTag updates sFilename through its argument, which is why the name is read back after
    ''' the call, and the four text fields come first so that one assert covers all five values.
    ''' </summary>
    Private Shared Function Cleaned(ByVal myTag As Tag, ByVal sFilename As String) As String()
        myTag = wt.CleanTag(myTag, sFilename)
        Return {myTag.Artist, myTag.Title, myTag.Album, myTag.Comments, sFilename}
    End Function

    <Theory>
    <InlineData("TagClean_DoReplaceChars", "a_b", "a b")>
    <InlineData("TagClean_DoStripChars", "a[b]", "ab")>
    <InlineData("TagClean_ReplacePerc20", "a%20b", "a b")>
    <InlineData("TagClean_SpaceHyphenSpace", "a-b", "a - b")>
    <InlineData("TagClean_RemoveMultiSpaces", "a   b  c", "a b c")>
    <InlineData("TagClean_ProperCasing", "hey jude", "Hey Jude")>
    Public Sub EachStepCleansTheTextFieldsAndTheFileName(ByVal sSetting As String, ByVal sText As String, ByVal sExpected As String)
        ' Both character lists are set in every case, but only the step named by sSetting is
        ' switched on, e.g. "a[b]" loses its brackets only when TagClean_DoStripChars is the one
        ' set.
        m_Settings.TagClean_CharsToReplace = "_"
        m_Settings.TagClean_CharsToStrip = "[]"
        m_Settings(sSetting) = True

        Assert.Equal({sExpected, sExpected, sExpected, sExpected, sExpected}, Cleaned(New Tag With {.Artist = sText, .Title = sText, .Album = sText, .Comments = sText}, sText))
    End Sub

    <Fact>
    Public Sub TrackNumbersLeaveOnlyTheTitleAndTheCommentIsReplaced()
        m_Settings.TagClean_RemoveTrackNumbersFromTitle = True
        m_Settings.TagClean_DoReplaceComment = True
        m_Settings.TagClean_ReplaceCommentString = "tagged"

        ' Only Title loses its "01 - " prefix, while Artist, Album and the file name keep it. The
        ' comment is replaced whatever it held.
        Assert.Equal({"01 - A", "Song", "01 - A", "tagged", "01 - A"}, Cleaned(New Tag With {.Artist = "01 - A", .Title = "01 - Song", .Album = "01 - A", .Comments = "old"}, "01 - A"))
    End Sub

    <Fact>
    Public Sub StepsRunInTheirOrder()
        ' Hyphen spacing before space collapsing, casing after both, the comment replaced last.
        m_Settings.TagClean_SpaceHyphenSpace = True
        m_Settings.TagClean_RemoveMultiSpaces = True
        m_Settings.TagClean_ProperCasing = True
        m_Settings.TagClean_DoReplaceComment = True
        m_Settings.TagClean_ReplaceCommentString = "as-is"

        ' "a-b" is spaced to "a - b" and then cased to "A - B". The comment's "as-is" keeps its
        ' lower case and its bare hyphen, which holds only if the replacement comes after spacing
        ' and casing.
        Assert.Equal({"A - B", "A - B", "A - B", "as-is", "A - B"}, Cleaned(New Tag With {.Artist = "a - b", .Title = "a-b", .Album = "a - b", .Comments = "a - b"}, "a - b"))
    End Sub

    <Fact>
    Public Sub WriteTagWritesTheCleanedTagAndRenamesTheFile()
        Dim sFile As String = NewMp3("my_song.mp3")
        ' AutoCleanTags makes WriteTag clean the tag, and ApplyToFilename makes it rename the file
        ' too.
        m_Settings.AutoCleanTags = True
        m_Settings.TagClean_ApplyToFilename = True
        m_Settings.TagClean_DoReplaceChars = True
        m_Settings.TagClean_CharsToReplace = "_"

        wt.WriteTag(sFile, New Tag With {.Artist = "the_band", .Title = "a_song", .Album = "", .Comments = ""})

        Dim sRenamed As String = IO.Path.Combine(IO.Path.GetDirectoryName(sFile), "my song.mp3")
        ' The old name is gone, so the file was moved, not copied.
        Assert.False(IO.File.Exists(sFile))
        Dim t As Tag = wt.ReadTag(sRenamed)
        Assert.Equal({"the band", "a song"}, {t.Artist, t.Title})

        ' A second file whose cleaned name is now taken keeps its own name, and gets the cleaned tag.
        Dim sSecond As String = NewMp3("my_song.mp3", IO.Path.GetDirectoryName(sFile))
        ' The rename is refused with one message of that caption, but the tag is still written.
        Assert.Equal({"Error applying cleaned filename"}, MessageBoxCaptions(Sub() wt.WriteTag(sSecond, New Tag With {.Artist = "the_band", .Title = "", .Album = "", .Comments = ""})))
        Assert.Equal("the band", wt.ReadTag(sSecond).Artist)
        ' The first file's tag is untouched by the second write.
        Assert.Equal("a song", wt.ReadTag(sRenamed).Title)
    End Sub

End Class
