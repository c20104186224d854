''' <summary>
''' The main window's jobs, through its buttons and the dialogs they open.
''' </summary>
Public Class FormTests

    ''' <summary>
    ''' Each test gets a new instance, so the settings are reset before every test.
    ''' </summary>
    Public Sub New()
        DefaultSettings()
    End Sub

    ''' <summary>
    ''' Reads one column of every grid row as text.
    ''' </summary>
    Private Shared Function Cells(ByVal frm As frmMain, ByVal sColumn As String) As String()
        Return frm.grdTag.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(sColumn).Value.ToString).ToArray
    End Function

    <Fact>
    Public Sub ReadsAFolderTopLevelOnlyOrWithSubfolders()
        Dim sFolder As String = NewFolder()
        NewMp3("one.mp3", sFolder)
        ' One file at the top level and one in a subfolder, so the two search options give
        ' different rows.
        NewMp3("two.mp3", IO.Directory.CreateDirectory(IO.Path.Combine(sFolder, "sub")).FullName)

        Dim frm As frmMain = MainReading(sFolder)
        ' By default only the top level is read.
        Assert.Equal({"one"}, Cells(frm, "Filename"))

        frm.chkSubfolders.Checked = True
        ' Checking the box changes only the search option, so the folder is read again here.
        frm.ReadFolder()
        Assert.Equal({"one", "two"}, Cells(frm, "Filename").OrderBy(Function(s) s))
        Assert.Equal({"128", "128"}, Cells(frm, "Bitrate"))
    End Sub

    <Fact>
    Public Sub SaveWritesEditedCellsAndAClearedYearLeavesTheFilesYear()
        Dim sFolder As String = NewFolder()
        Dim sFile As String = NewMp3("song.mp3", sFolder)
        ' Year and synchronised lyrics are written first, so the test can see that Save leaves
        ' both alone.
        Dim old As New Tag With {.Artist = "Old", .Year = 1999}
        old.LyricsS.Add("500|synced")
        wt.WriteTag(sFile, old)
        Dim frm As frmMain = MainReading(sFolder)

        frm.grdTag.Item("Artist", 0).Value = "New"
        frm.grdTag.Item("Track", 0).Value = "7"
        frm.grdTag.Item("Year", 0).Value = ""
        frm.cmdSave.PerformClick()

        Dim t As Tag = wt.ReadTag(sFile)
        Assert.Equal("New", t.Artist)
        Assert.Equal(7S, t.TrackNum.Value)
        Assert.Equal(1999S, t.Year.Value)
        ' Save rereads the folder, so the grid shows the year kept on the file.
        Assert.Equal({"1999"}, Cells(frm, "Year"))
        ' The lyrics survive because Save passes LyricsS as Nothing.
        Assert.Equal({"500|synced"}, wt.ReadV2Tag(sFile).LyricsS.ToArray)
    End Sub

    <Fact>
    Public Sub RemoveTagsRemovesTheSelectedRowsTags()
        Dim sFolder As String = NewFolder()
        wt.WriteTag(NewMp3("a.mp3", sFolder), New Tag With {.Artist = "A"})
        wt.WriteTag(NewMp3("b.mp3", sFolder), New Tag With {.Artist = "B"})
        Dim frm As frmMain = MainReading(sFolder)
        ' The row is found by name, since the order of the rows is not assumed.
        Dim iRow As Integer = Array.IndexOf(Cells(frm, "Filename"), "a")

        ' Clearing the selection first makes the chosen row the only one selected.
        frm.grdTag.ClearSelection()
        frm.grdTag.Rows(iRow).Selected = True
        frm.cmdRemove.PerformClick()

        ' An empty HasV2Tag means the file no longer has an ID3v2 tag.
        Assert.Equal("", wt.ReadTag(IO.Path.Combine(sFolder, "a.mp3")).HasV2Tag)
        Assert.Equal("B", wt.ReadTag(IO.Path.Combine(sFolder, "b.mp3")).Artist)
        ' After the reread one file shows no ID3v1 tag and the other does. The values are sorted
        ' because the row order is not fixed.
        Assert.Equal({"", "Y"}, Cells(frm, "V1").OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub SetGenrePutsTheGenreInTheSelectedRowsAndSaveWritesIt()
        Dim sFolder As String = NewFolder()
        NewMp3("a.mp3", sFolder)
        NewMp3("b.mp3", sFolder)
        Dim frm As frmMain = MainReading(sFolder)
        Dim iRow As Integer = Array.IndexOf(Cells(frm, "Filename"), "a")

        frm.grdTag.ClearSelection()
        frm.grdTag.Rows(iRow).Selected = True
        ' The combo box was filled from wt.GenreList when the form loaded.
        frm.cboGenre.SelectedItem = "Jazz"
        frm.cmdGenre.PerformClick()
        frm.cmdSave.PerformClick()

        Assert.Equal("Jazz", wt.ReadTag(IO.Path.Combine(sFolder, "a.mp3")).Genre)
        ' A row that was not selected keeps an empty genre.
        Assert.Equal("", wt.ReadTag(IO.Path.Combine(sFolder, "b.mp3")).Genre)
    End Sub

    <Fact>
    Public Sub LyricsOpensTheFilesLyricsAndSavesTheEditedOnes()
        Dim sFolder As String = NewFolder()
        Dim sFile As String = NewMp3("song.mp3", sFolder)
        Dim old As New Tag With {.LyricsUS = "old words"}
        ' A lyric that itself holds "|" checks that only the first "|" separates the position from
        ' the text.
        old.LyricsS.Add("500|old|line")
        wt.WriteTag(sFile, old)
        Dim frm As frmMain = MainReading(sFolder)
        frm.grdTag.Rows(0).Selected = True

        ClickAndHandle(Of frmLyrics)(frm.cmdLyrics,
            Sub(lyrics)
                Assert.Equal("song.mp3", lyrics.lblFile.Text)
                Assert.Equal("old words", lyrics.txtLyrics.Text)
                ' "500|old|line" becomes the cells "500" and "old|line".
                Assert.Equal({"500", "old|line"}, {lyrics.grdSync.Item(0, 0).Value, lyrics.grdSync.Item(1, 0).Value})
                lyrics.txtLyrics.Text = "new words"
                lyrics.grdSync.Rows.Add("1500", "second")
                lyrics.cmdSave.PerformClick()
            End Sub)

        Dim t As Tag = wt.ReadV2Tag(sFile)
        Assert.Equal("new words", t.LyricsUS)
        ' Saved lines come back as "position|lyric" in row order, the new row after the old one.
        Assert.Equal({"500|old|line", "1500|second"}, t.LyricsS.ToArray)
    End Sub

    <Fact>
    Public Sub LyricsTimeStampCellsRefuseLettersAndLyricCellsTakeThem()
        Dim sFolder As String = NewFolder()
        NewMp3("song.mp3", sFolder)
        Dim frm As frmMain = MainReading(sFolder)
        frm.grdTag.Rows(0).Selected = True

        ClickAndHandle(Of frmLyrics)(frm.cmdLyrics,
            Sub(lyrics)
                ' Whether the cell's editing box refuses the key, as a key pressed in it would be.
                Dim Refused = Function(iColumn As Integer, ch As Char) As Boolean
                                  lyrics.grdSync.CurrentCell = lyrics.grdSync.Item(iColumn, 0)
                                  lyrics.grdSync.BeginEdit(True)
                                  Dim e As New KeyPressEventArgs(ch)
                                  ' OnKeyPress is protected, so it is called through reflection,
                                  ' which runs the editing control's KeyPress handlers as a typed
                                  ' key would. Handled being True means the key was refused.
                                  GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lyrics.grdSync.EditingControl, {e})
                                  lyrics.grdSync.EndEdit()
                                  Return e.Handled
                              End Function
                lyrics.tabs.SelectedIndex = 1
                ' The time stamp column refuses letters but takes digits, while the lyric column
                ' takes letters.
                Assert.True(Refused(0, "x"c))
                Assert.False(Refused(0, "1"c))
                Assert.False(Refused(1, "x"c))
            End Sub)
    End Sub

    <Fact>
    Public Sub SettingsSavesWhatALaterSettingsDialogLoads()
        Dim frm As frmMain = MainReading(NewFolder())

        ClickAndHandle(Of frmSettings)(frm.cmdSettings,
            Sub(settings)
                settings.chkAutoCleanTags.Checked = True
                settings.chkTagClean_StripChars.Checked = True
                settings.txtCharsToStrip.Text = "[]"
                settings.txtCharsToReplace.Text = "_"
                settings.cmdSave.PerformClick()
            End Sub)
        ' A second, new dialog shows whether the first one's values were stored.
        ClickAndHandle(Of frmSettings)(frm.cmdSettings,
            Sub(settings)
                Assert.True(settings.chkAutoCleanTags.Checked)
                Assert.True(settings.chkTagClean_StripChars.Checked)
                ' A box left alone keeps its default.
                Assert.False(settings.chkTagClean_ReplaceChars.Checked)
                Assert.Equal("[]", settings.txtCharsToStrip.Text)
                Assert.Equal("_", settings.txtCharsToReplace.Text)
            End Sub)

        ' The value reached the application's default settings object, not just the dialog.
        Assert.Equal("[]", WheelTag.My.MySettings.Default.TagClean_CharsToStrip)
    End Sub

    <Fact>
    Public Sub AutoTagWritesTheFoundTracksToTheFilesInTheMainGrid()
        Dim sFolder As String = NewFolder()
        Dim synced As New Tag
        synced.LyricsS.Add("500|synced")
        wt.WriteTag(NewMp3("x.mp3", sFolder), synced)
        Dim frm As frmMain = MainReading(sFolder)

        ClickAndHandle(Of frmCDDB)(frm.cmdAutoTag,
            Sub(cddb)
                ' The row's cells are artist, title, track, album and year. The title's leading
                ' space shows that the update trims it.
                cddb.grdCDDB.Rows.Add("Band", " Song", "3", "Record", "2001")
                cddb.cboGenre.SelectedItem = "Jazz"
                ' The update button is enabled directly, since no search has run to enable it.
                cddb.cmdUpdate.Enabled = True
                cddb.cmdUpdate.PerformClick()
            End Sub)

        Dim t As Tag = wt.ReadTag(IO.Path.Combine(sFolder, "x.mp3"))
        ' The title is written without its leading space.
        Assert.Equal({"Band", "Song", "Record", "Jazz"}, {t.Artist, t.Title, t.Album, t.Genre})
        Assert.Equal(3S, t.TrackNum.Value)
        Assert.Equal(2001S, t.Year.Value)
        ' The main grid was reread after the update, and the track shows as "03".
        Assert.Equal({"03"}, Cells(frm, "Track"))
        Assert.Equal({"Jazz"}, Cells(frm, "Genre"))
        ' The synchronised lyrics already on the file are kept through the update.
        Assert.Equal({"500|synced"}, wt.ReadV2Tag(IO.Path.Combine(sFolder, "x.mp3")).LyricsS.ToArray)
    End Sub

End Class
