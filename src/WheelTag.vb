' Reads, writes, removes and cleans ID3 tags of audio files, all through one shared UltraID3
' object. ReadTag, ReadV1Tag and ReadV2Tag each load a file and copy one view of its tags into a
' Tag: the combined view, version 1 only, or version 2 only. Each also gathers the library's
' errors and warnings into that Tag. WriteTag can first clean the tag text and rename the file,
' then rereads the file and copies the given fields into both tag versions before writing. Every
' method works on the same m_Tag, so a Write always saves to the file most recently read. Timed
' lyrics pass between ReadV2Tag and WriteTag as "position|lyric" strings.
Imports HundredMilesSoftware.UltraID3Lib
Imports System.IO
Imports Utils.MessageBoxExLib


Public Class WheelTag


    ''' <summary>
    ''' Each Read replaces what this object holds, so its state always belongs to the last file read
    ''' by any method of this class.
    ''' </summary>
    Private m_Tag As New UltraID3
    Private m_StopSearch As Boolean
    ''' <summary>
    ''' Searches cover only the top folder unless a caller changes this.
    ''' </summary>
    Private m_SearchOption As Microsoft.VisualBasic.FileIO.SearchOption = FileIO.SearchOption.SearchTopLevelOnly
    Private m_SearchPath As String
    Private m_CurrentFile As String = ""
    Private m_TagToWrite As New Tag
    Private m_GenreList As New GenreInfoCollection
    Private m_X As Integer
    Private m_Y As Integer
    Private m_GridAltRowStyle As DataGridViewCellStyle




#Region "Properties"

    Public Property StopSearch() As Boolean
        Get
            Return m_StopSearch
        End Get
        Set(ByVal value As Boolean)
            m_StopSearch = value
        End Set
    End Property

    Public Property SearchOption() As FileIO.SearchOption
        Get
            Return m_SearchOption
        End Get
        Set(ByVal value As FileIO.SearchOption)
            m_SearchOption = value
        End Set
    End Property

    Public Property SearchPath() As String
        Get
            Return m_SearchPath
        End Get
        Set(ByVal value As String)
            m_SearchPath = value
        End Set
    End Property

    Public Property CurrentFile() As String
        Get
            Return m_CurrentFile
        End Get
        Set(ByVal value As String)
            m_CurrentFile = value
        End Set
    End Property

    Public Property TagToWrite() As Tag
        Get
            Return m_TagToWrite
        End Get
        Set(ByVal value As Tag)
            m_TagToWrite = value
        End Set
    End Property

    Public ReadOnly Property GenreList() As GenreInfoCollection
        Get
            Return m_GenreList
        End Get
    End Property

    Public Property X() As Integer
        Get
            Return m_X
        End Get
        Set(ByVal value As Integer)
            m_X = value
        End Set
    End Property

    Public Property Y() As Integer
        Get
            Return m_Y
        End Get
        Set(ByVal value As Integer)
            m_Y = value
        End Set
    End Property

    Public Property GridAltRowStyle() As DataGridViewCellStyle
        Get
            Return m_GridAltRowStyle
        End Get
        Set(ByVal value As DataGridViewCellStyle)
            m_GridAltRowStyle = value
        End Set
    End Property

#End Region

#Region "Methods"

#Region "Get tags"

    ''' <summary>
    ''' Returns the combined view of both tag versions. Any failure is rethrown as a new exception
    ''' carrying the file name, so callers must catch it. Library errors and warnings are joined one
    ''' per line, except those whose text contains "Comments".
    ''' </summary>
    Public Function ReadTag(ByVal sFile As String) As Tag

        Dim MyData As New Tag
        Dim ex As Exception
        Dim i As Integer
        Dim j As Integer
        Dim errs As ID3MetaDataException()
        Dim warns As ID3MetaDataException()

        ' Lyrics are not read here, so writing this Tag back leaves the file's lyrics as they are.
        MyData.LyricsS = Nothing
        Try
            m_Tag.Read(sFile)
            errs = m_Tag.GetExceptions(ID3ExceptionLevels.ErrorExceptionsLevel)
            warns = m_Tag.GetExceptions(ID3ExceptionLevels.WarningExceptionsLevel)


            If errs.Length > 0 Then
                For i = 0 To errs.Length - 1
                    ' InStr returns 0 when the text is absent, so only messages without "Comments"
                    ' are kept.
                    If InStr(errs(i).Message, "Comments") = 0 Then
                        MyData.Errors &= errs(i).Message & vbCrLf
                    End If
                Next

            End If

            If warns.Length > 0 Then
                For j = 0 To warns.Length - 1
                    If InStr(warns(j).Message, "Comments") = 0 Then
                        MyData.Warnings &= warns(j).Message & vbCrLf
                    End If
                Next

            End If


            MyData.Artist = m_Tag.Artist
            MyData.Title = m_Tag.Title
            MyData.TrackNum = m_Tag.TrackNum
            MyData.Album = m_Tag.Album
            MyData.Year = m_Tag.Year
            MyData.Genre = m_Tag.Genre
            ' The bitrate comes from the first MPEG frame only, which need not match the rest of
            ' the file.
            MyData.Bitrate = m_Tag.FirstMPEGFrameInfo.Bitrate.ToString
            ' The minutes include the hours. Minutes and seconds are padded to two digits and
            ' milliseconds to three. For example, 1 h 3 min 5 s 42 ms gives "63:05:042".
            MyData.Duration = Format(Int(m_Tag.Duration.TotalMinutes), "00") & ":" & Format(m_Tag.Duration.Seconds, "00") & ":" & Format(m_Tag.Duration.Milliseconds, "000")
            ' Trimming removes leading and trailing NUL characters, which fixed-length tag fields
            ' can hold as padding.
            MyData.Comments = m_Tag.Comments.Trim(ChrW(0))


            ' HasV1Tag and HasV2Tag hold "Y" or an empty string, not a Boolean.
            If m_Tag.ID3v1Tag.WasFound Then
                MyData.HasV1Tag = "Y"
            Else
                MyData.HasV1Tag = ""
            End If

            If m_Tag.ID3v2Tag.WasFound Then
                MyData.HasV2Tag = "Y"

            Else
                MyData.HasV2Tag = ""
            End If


        Catch ex

            Throw New Exception("Error reading track " & sFile & vbCrLf & vbCrLf & ex.Message)

        End Try

        Return MyData

    End Function

    ''' <summary>
    ''' Returns only the version 1 fields. Unlike ReadTag, a failure is shown in a message box, and
    ''' the Tag is returned with whatever was filled before the failure.
    ''' </summary>
    Public Function ReadV1Tag(ByVal sFile As String) As Tag

        Dim MyData As New Tag
        Dim ex As Exception
        Dim i As Integer
        Dim j As Integer
        Dim errs As ID3MetaDataException()
        Dim warns As ID3MetaDataException()

        MyData.LyricsS = Nothing
        Try
            m_Tag.Read(sFile)
            errs = m_Tag.GetExceptions(ID3ExceptionLevels.ErrorExceptionsLevel)
            warns = m_Tag.GetExceptions(ID3ExceptionLevels.WarningExceptionsLevel)


            If errs.Length > 0 Then
                For i = 0 To errs.Length - 1
                    If InStr(errs(i).Message, "Comments") = 0 Then
                        MyData.Errors &= errs(i).Message & vbCr
                    End If
                Next

            End If

            If warns.Length > 0 Then
                For j = 0 To warns.Length - 1
                    If InStr(warns(j).Message, "Comments") = 0 Then
                        MyData.Warnings &= warns(j).Message & vbCrLf
                    End If
                Next

            End If


            MyData.Artist = m_Tag.ID3v1Tag.Artist
            MyData.Title = m_Tag.ID3v1Tag.Title

            ' A missing track number or year becomes Nothing, not zero.
            If m_Tag.ID3v1Tag.TrackNum.HasValue Then
                MyData.TrackNum = m_Tag.ID3v1Tag.TrackNum
            Else
                MyData.TrackNum = Nothing
            End If

            MyData.Album = m_Tag.ID3v1Tag.Album

            If m_Tag.ID3v1Tag.Year.HasValue Then
                MyData.Year = m_Tag.ID3v1Tag.Year
            Else
                MyData.Year = Nothing
            End If

            MyData.Genre = m_Tag.ID3v1Tag.Genre.ToString
            MyData.Comments = m_Tag.ID3v1Tag.Comments.Trim(ChrW(0))

        Catch ex
            MsgBox(ex.Message)

        End Try


        Return MyData

    End Function

    ''' <summary>
    ''' Returns the version 2 fields plus both kinds of lyrics. As in ReadV1Tag, failures go to a
    ''' message box and a partly filled Tag is returned.
    ''' </summary>
    Public Function ReadV2Tag(ByVal sFile As String) As Tag

        Dim myData As New Tag
        Dim frame As ID3v2UnsynchedLyricsFrame
        Dim frame2 As ID3v23SynchronizedLyricsFrame
        Dim ex As Exception
        Dim i As Integer
        Dim j As Integer

        Dim errs As ID3MetaDataException()
        Dim warns As ID3MetaDataException()
        Dim k As Integer

        Try
            m_Tag.Read(sFile)
            errs = m_Tag.GetExceptions(ID3ExceptionLevels.ErrorExceptionsLevel)
            warns = m_Tag.GetExceptions(ID3ExceptionLevels.WarningExceptionsLevel)

            If errs.Length > 0 Then
                For i = 0 To errs.Length - 1
                    If InStr(errs(i).Message, "Comments") = 0 Then
                        myData.Errors &= errs(i).Message & vbCr
                    End If
                Next

            End If

            If warns.Length > 0 Then
                For j = 0 To warns.Length - 1
                    If InStr(warns(j).Message, "Comments") = 0 Then
                        myData.Warnings &= warns(j).Message & vbCrLf
                    End If
                Next

            End If


            myData.Artist = m_Tag.ID3v2Tag.Artist
            myData.Title = m_Tag.ID3v2Tag.Title

            If m_Tag.ID3v2Tag.TrackNum.HasValue Then
                myData.TrackNum = m_Tag.ID3v2Tag.TrackNum
            Else
                myData.TrackNum = Nothing
            End If

            myData.Album = m_Tag.ID3v2Tag.Album

            If m_Tag.ID3v2Tag.Year.HasValue Then
                myData.Year = m_Tag.ID3v2Tag.Year
            Else
                myData.Year = Nothing
            End If

            myData.Genre = m_Tag.ID3v2Tag.Genre

            ' Comments stays unset when the version 2 tag has none.
            If Not IsNothing(m_Tag.ID3v2Tag.Comments) Then
                myData.Comments = m_Tag.ID3v2Tag.Comments.Trim(ChrW(0))
            End If

            ' All unsynchronised lyrics frames are joined with no separator, so frames holding
            ' "ab" and "cd" give "abcd".
            For Each frame In m_Tag.ID3v2Tag.Frames.GetFrames(MultipleInstanceID3v2FrameTypes.UnsynchronizedLyrics)
                myData.LyricsUS &= frame.UnsynchedLyrics
            Next

            For Each frame2 In m_Tag.ID3v2Tag.Frames.GetFrames(MultipleInstanceID3v2FrameTypes.SynchronizedLyrics)
                For k = 0 To frame2.SynchronizedLyrics.Count - 1
                    ' Each timed line becomes "position|lyric". For example, position 1500 with
                    ' "Hello" gives "1500|Hello", which WriteTag splits at the first bar to
                    ' rebuild the frame.
                    myData.LyricsS.Add(frame2.SynchronizedLyrics.Item(k).Position.ToString & "|" & frame2.SynchronizedLyrics.Item(k).Lyric.ToString)
                Next
            Next


        Catch ex
            MsgBox(ex.Message)

        End Try

        Return myData

    End Function



#End Region


    ''' <summary>
    ''' Can clean the tag and rename the file first. It then rereads the file, so frames not set
    ''' here survive, and copies each field that is not Nothing into both tag versions before
    ''' writing. Fields left Nothing keep the file's values. Failures are rethrown with the file
    ''' name; otherwise it returns True.
    ''' </summary>
    Public Function WriteTag(ByVal sFile As String, ByVal sNewTag As Tag) As Boolean
        Dim ex As Exception
        Dim unsyncFrame As ID3v23UnsynchedLyricsFrame
        Dim unsyncFrames As ID3FrameCollection
        Dim syncFrame As ID3v23SynchronizedLyricsFrame
        Dim syncFrames As ID3FrameCollection
        Dim kk As Integer
        Dim sLyric As String
        Dim nPos As Integer
        Dim sNewFilename As String


        ' With TagClean_ApplyToFilename, the bare file name goes to CleanTag ByRef, and CleanTag
        ' may change it. The cleaning runs on the shared instance wt.
        If My.Settings.AutoCleanTags Then

            sNewFilename = IO.Path.GetFileNameWithoutExtension(sFile)
            If My.Settings.TagClean_ApplyToFilename Then
                sNewTag = wt.CleanTag(sNewTag, sNewFilename)
            Else
                sNewTag = wt.CleanTag(sNewTag)
            End If

            ' The new name always gets the ".mp3" extension. sFile changes only after both renames
            ' succeed. If renaming fails, a message is shown and the tag is still written under
            ' the old name.
            If sNewFilename <> IO.Path.GetFileNameWithoutExtension(sFile) Then
                Try
                    ' The rename goes through a fixed name in the same folder. If a file with that
                    ' name already exists there, the first step throws. If the second step throws,
                    ' the file goes back to its old name.
                    FileIO.FileSystem.RenameFile(sFile, "WheelTag.mp3")
                    Try
                        FileIO.FileSystem.RenameFile(IO.Path.GetDirectoryName(sFile) & "\WheelTag.mp3", sNewFilename & ".mp3")
                    Catch
                        FileIO.FileSystem.RenameFile(IO.Path.GetDirectoryName(sFile) & "\WheelTag.mp3", IO.Path.GetFileName(sFile))
                        Throw
                    End Try
                    sFile = IO.Path.GetDirectoryName(sFile) & "\" & sNewFilename & ".mp3"

                Catch extn As Exception
                    MessageBox.Show(extn.Message, "Error applying cleaned filename", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End Try
            End If
        End If

        Try
            ' Reading first loads the file's existing tags into m_Tag, so the Write below goes to
            ' this file and keeps everything not overwritten.
            m_Tag.Read(sFile)

            Dim V1tag As ID3v1Tag = m_Tag.ID3v1Tag

            V1tag.WillWrite = True

            ' ID3v1 text fields hold 30 characters, so values are cut before trimming. The comment
            ' gets 28, because ID3v1.1 keeps the last two bytes of that field for the track
            ' number.
            If Not IsNothing(sNewTag.Artist) Then : V1tag.Artist = Left(sNewTag.Artist, 30).Trim : End If
            If Not IsNothing(sNewTag.Title) Then : V1tag.Title = Left(sNewTag.Title, 30).Trim : End If
            If Not IsNothing(sNewTag.Comments) Then : V1tag.Comments = Left(sNewTag.Comments, 28).Trim : End If

            ' IsNothing is True for a nullable with no value, so an empty track number clears the
            ' v1 track number. An empty year below instead keeps the year read from the file.
            If Not IsNothing(sNewTag.TrackNum) Then
                If sNewTag.TrackNum.HasValue Then
                    V1tag.TrackNum = CType(sNewTag.TrackNum, Byte)
                End If
            Else
                V1tag.TrackNum = Nothing
            End If

            If Not IsNothing(sNewTag.Album) Then : V1tag.Album = Left(sNewTag.Album, 30).Trim : End If
            If Not IsNothing(sNewTag.Year) Then
                If sNewTag.Year.HasValue Then
                    V1tag.Year = sNewTag.Year
                End If
            End If


            If Not IsNothing(sNewTag.Genre) AndAlso sNewTag.Genre.Length > 0 Then
                Dim byt As Byte

                Try

                    ' If the lookup gives a value outside 0 to 255, Convert.ToByte throws, and the
                    ' v1 genre keeps its value from the file.
                    byt = Convert.ToByte(GenreInfoCollection.IndexOfName(sNewTag.Genre))

                    V1tag.Genre = byt
                Catch ex
                    'Likely not a valid genre so just ignore
                End Try
            End If

            Dim V2tag As ID3v2Tag = m_Tag.ID3v2Tag

            V2tag.WillWrite = True

            ' Version 2 fields are only trimmed, not cut to a length.
            If Not IsNothing(sNewTag.Artist) Then : V2tag.Artist = sNewTag.Artist.Trim : End If
            If Not IsNothing(sNewTag.Title) Then : V2tag.Title = sNewTag.Title.Trim : End If
            If Not IsNothing(sNewTag.Comments) Then : V2tag.Comments = sNewTag.Comments.Trim : End If

            ' Unlike version 1, an empty track number leaves the v2 track number as read.
            If Not IsNothing(sNewTag.TrackNum) Then
                If sNewTag.TrackNum.HasValue Then : V2tag.TrackNum = sNewTag.TrackNum : End If
            End If

            If Not IsNothing(sNewTag.Album) Then : V2tag.Album = sNewTag.Album.Trim : End If

            If Not IsNothing(sNewTag.Year) Then
                If sNewTag.Year.HasValue Then : V2tag.Year = sNewTag.Year : End If
            End If

            ' The genre goes in as text. An empty string, which the v1 branch skips, is still
            ' written to version 2.
            If Not IsNothing(sNewTag.Genre) Then
                V2tag.Genre = sNewTag.Genre
            End If

            ' ReplaceFrames swaps every existing unsynchronised lyrics frame for this one frame.
            ' An empty but non-Nothing string still replaces them.
            If Not IsNothing(sNewTag.LyricsUS) Then
                unsyncFrame = New ID3v23UnsynchedLyricsFrame()
                unsyncFrame.UnsynchedLyrics = sNewTag.LyricsUS
                unsyncFrames = New ID3FrameCollection(m_Tag.ID3v2Tag)
                unsyncFrames.Add(unsyncFrame)
                V2tag.Frames.ReplaceFrames(unsyncFrames, ID3v2FrameTypes.UnsynchronizedLyrics)
            End If


            If Not IsNothing(sNewTag.LyricsS) Then

                ' All timed lines go into a single synchronised lyrics frame, which replaces every
                ' existing one.
                syncFrame = New ID3v23SynchronizedLyricsFrame
                syncFrames = New ID3FrameCollection(m_Tag.ID3v2Tag)

                For kk = 0 To sNewTag.LyricsS.Count - 1

                    ' "1500|Hello" gives position 1500 and lyric "Hello", and later bars stay in
                    ' the lyric. An entry with no bar, or a non-numeric position, throws into the
                    ' outer Catch, so nothing is written.
                    nPos = CType(sNewTag.LyricsS(kk).ToString.Substring(0, sNewTag.LyricsS.Item(kk).ToString.IndexOf("|")), Integer)
                    sLyric = sNewTag.LyricsS(kk).ToString.Substring(sNewTag.LyricsS.Item(kk).ToString.IndexOf("|") + 1)
                    syncFrame.SynchronizedLyrics.Add(sLyric, nPos)

                Next
                syncFrames.Add(syncFrame)

                V2tag.Frames.ReplaceFrames(syncFrames, ID3v2FrameTypes.SynchronizedLyrics)
            End If

            Try
                m_Tag.Write()
            Catch ex
                ' The outer Catch adds the file name.
                Throw
            End Try

            'Slow things down a bit to prevent crashing
            Try
                System.Windows.Forms.Application.DoEvents()
            Catch
            End Try

        Catch ex
            ' Every failure while reading, copying or writing ends here with the file name added.
            ' The rename above reports its own errors and does not stop the write.
            Throw New Exception("Problem updating file: " & Path.GetFileName(sFile) & vbCrLf & vbCrLf & ex.Message)

        End Try


        Return True

    End Function

    ''' <summary>
    ''' Clear empties the tags held in m_Tag, and Write saves them. With bReadFirst False, the write
    ''' goes to whichever file m_Tag last read, so sFile must have been read through this instance
    ''' just before. Exceptions are not caught here.
    ''' </summary>
    Public Function RemoveTag(ByVal sFile As String, ByVal bReadFirst As Boolean) As Boolean

        If bReadFirst Then m_Tag.Read(sFile)
        m_Tag.Clear()
        m_Tag.Write()
        Return True

    End Function

    ''' <summary>
    ''' VB compares Nothing as equal to String.Empty, so blank or Nothing gives Nothing. Other text
    ''' goes to Byte.Parse, which throws for text such as "x" or "300".
    ''' </summary>
    Public Function GetNullableByte(ByVal value As String) As Nullable(Of Byte)
        If value <> String.Empty Then
            Return System.Byte.Parse(value)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Blank text gives Nothing. Text that Int16.Parse rejects, such as "abc" or "40000", is
    ''' swallowed by the inner Catch, and the function falls through to its end, which also returns
    ''' Nothing.
    ''' </summary>
    Public Function GetNullableShort(ByVal value As String) As Nullable(Of Short)
        Dim er As Exception
        Try
            If value <> String.Empty Then
                Try
                    Return System.Int16.Parse(value)
                Catch er
                    'Just return nothing below if text value is bad
                End Try
            Else
                Return Nothing
            End If
        Catch ex As OverflowException
            MessageBox.Show("Year must be blank or a 4 digit number", "Input Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' The grid needs a column named "Genre", and r must be a valid row index.
    ''' </summary>
    Public Sub InsertGenreInGrid(ByRef grd As DataGridView, ByVal r As Integer, ByVal sGenre As String)

        grd.Item("Genre", r).Value = sGenre

    End Sub

    ''' <summary>
    ''' Applies each enabled setting in a fixed order to Artist, Title, Comments, Album and, when
    ''' given, the file name, which changes in place through ByRef. Any exception, such as a field
    ''' that is Nothing, shows a message, and the tag is returned as cleaned up to that step.
    ''' </summary>
    Public Function CleanTag(ByVal myTag As Tag, Optional ByRef sFilename As String = "") As Tag


        Dim sChar As Char
        Dim sChar2 As Char
        Dim bDone As Boolean
        Dim sFirstChar As Char

        Try

            With myTag
                If My.Settings.TagClean_DoReplaceChars Then
                    'Loop through each character in the "chars to replace with space" setting
                    For Each sChar In My.Settings.TagClean_CharsToReplace
                        'Replace each character with a space
                        .Artist = .Artist.Replace(sChar, Chr(32))
                        .Title = .Title.Replace(sChar, Chr(32))
                        .Comments = .Comments.Replace(sChar, Chr(32))
                        .Album = .Album.Replace(sChar, Chr(32))
                        ' File name steps are skipped when none was passed, because its default is
                        ' "".
                        If sFilename.Length > 0 Then sFilename = sFilename.Replace(sChar, Chr(32))
                    Next

                End If

                If My.Settings.TagClean_DoStripChars Then
                    'Loop through each character in the "chars to strip" setting
                    For Each sChar2 In My.Settings.TagClean_CharsToStrip
                        'Replace each character with nothing
                        .Artist = .Artist.Replace(sChar2, "")
                        .Title = .Title.Replace(sChar2, "")
                        .Comments = .Comments.Replace(sChar2, "")
                        .Album = .Album.Replace(sChar2, "")
                        If sFilename.Length > 0 Then sFilename = sFilename.Replace(sChar2, "")
                    Next

                End If



                ' The literal text "%20" becomes a space in every field.
                If My.Settings.TagClean_ReplacePerc20 Then
                    .Artist = .Artist.Replace("%20", Chr(32))
                    .Title = .Title.Replace("%20", Chr(32))
                    .Comments = .Comments.Replace("%20", Chr(32))
                    .Album = .Album.Replace("%20", Chr(32))
                    If sFilename.Length > 0 Then sFilename = sFilename.Replace("%20", Chr(32))
                End If

                If My.Settings.TagClean_RemoveTrackNumbersFromTitle Then
                    ' Drops every leading character that is not a letter, so "01 - Song" becomes
                    ' "Song" and an all-digit title becomes empty. The file name is not touched by
                    ' this step.
                    If .Title.Length > 0 Then
                        bDone = False
                        While bDone = False AndAlso .Title.Length > 0
                            sFirstChar = .Title.Substring(0, 1)
                            If Not Char.IsLetter(sFirstChar) Then
                                .Title = .Title.Substring(1)
                            Else
                                bDone = True
                            End If
                        End While

                    End If
                End If

                ' This runs before space collapsing, so "A - B" first becomes "A   -   B", and
                ' with RemoveMultiSpaces on it returns to "A - B".
                If My.Settings.TagClean_SpaceHyphenSpace Then
                    .Artist = .Artist.Replace("-", " - ")
                    .Title = .Title.Replace("-", " - ")
                    .Comments = .Comments.Replace("-", " - ")
                    .Album = .Album.Replace("-", " - ")
                    If sFilename.Length > 0 Then sFilename = sFilename.Replace("-", " - ")
                End If

                If My.Settings.TagClean_RemoveMultiSpaces Then
                    .Artist = RemoveMultipleSpaces(.Artist)
                    .Title = RemoveMultipleSpaces(.Title)
                    .Comments = RemoveMultipleSpaces(.Comments)
                    .Album = RemoveMultipleSpaces(.Album)
                    If sFilename.Length > 0 Then sFilename = RemoveMultipleSpaces(sFilename)
                End If

                If My.Settings.TagClean_ProperCasing Then
                    ' ProperCase capitalises the first letter of each word and lower-cases the
                    ' rest, so "THE BEST of" becomes "The Best Of".
                    .Artist = StrConv(.Artist, VbStrConv.ProperCase)
                    .Title = StrConv(.Title, VbStrConv.ProperCase)
                    .Comments = StrConv(.Comments, VbStrConv.ProperCase)
                    .Album = StrConv(.Album, VbStrConv.ProperCase)
                    If sFilename.Length > 0 Then sFilename = StrConv(sFilename, VbStrConv.ProperCase)
                End If

                ' This runs last, so it overrides every earlier step on Comments.
                If My.Settings.TagClean_DoReplaceComment Then

                    .Comments = My.Settings.TagClean_ReplaceCommentString
                End If



            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return myTag

    End Function


    ''' <summary>
    ''' Collapses each run of spaces that has a character before it down to one space, so "a   "
    ''' becomes "a ". A run at the very start never meets a character before it in the backward
    ''' walk, so "   a" stays unchanged.
    ''' </summary>
    Private Function RemoveMultipleSpaces(ByVal sString As String) As String
        'Remove any multiple spaces from a string

        Dim last_space As Integer = -1
        Dim i As Integer

        ' Walks backwards, and last_space holds the index of the last space in the current run.
        ' For "a   b", the run at 1 to 3 is met at i = 0, and Remove(1, 2) leaves "a b".
        For i = sString.Length - 1 To 0 Step -1
            If sString.Substring(i, 1) = " " Then
                If last_space = -1 Then last_space = i
            ElseIf last_space > -1 Then
                sString = sString.Remove(i + 1, last_space - (i + 1))
                last_space = -1
            End If
        Next i

        Return sString

    End Function

#End Region


End Class
