''' <summary>
''' Lists the tags of the MP3 files in a chosen folder as rows of a grid and writes edited rows back
''' to their files. The grid is bound to dv over dt, and ReadFolder fills dt from wt.ReadTag. Save
''' and Remove find each row's file with FileOf, then call ReadFolder so the grid shows the files as
''' they now are. The shared wt object carries the search folder, the search option and the stop
''' flag between the button handlers and ReadFolder. Lyrics, auto-tag and settings each open a modal
''' dialog, and the lyrics dialog gets its file path through its Tag.
''' </summary>
Public Class frmMain

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The grid shows dt through dv, and its columns take their names from dt's, which
        ' frmCDDB reads and writes by name.
        dt = New DataTable
        For Each sColumn As String In New String() {"Path", "Filename", "Artist", "Title", "Track", "Album", "Year", "Genre", "Comments", "Bitrate", "Duration", "V1", "V2", "Errors", "Warnings"}
            dt.Columns.Add(sColumn)
        Next
        dv = New DataView(dt)
        grdTag.DataSource = dv

        For x As Integer = 0 To wt.GenreList.Count - 1
            cboGenre.Items.Add(wt.GenreList(x).Name)
        Next

    End Sub

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        ' The dialog opens at the last folder read, and ReadFolder runs only once a folder has
        ' been confirmed.
        fbdFolder.SelectedPath = wt.SearchPath
        If fbdFolder.ShowDialog() = Windows.Forms.DialogResult.OK Then
            wt.SearchPath = fbdFolder.SelectedPath
            ReadFolder()
        End If
    End Sub

    ''' <summary>
    ''' Only the option changes here, and the grid keeps its rows until ReadFolder runs again.
    ''' </summary>
    Private Sub chkSubfolders_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSubfolders.CheckedChanged
        If chkSubfolders.Checked Then
            wt.SearchOption = FileIO.SearchOption.SearchAllSubDirectories
        Else
            wt.SearchOption = FileIO.SearchOption.SearchTopLevelOnly
        End If
    End Sub

    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        wt.StopSearch = True
    End Sub

    ''' <summary>
    ''' Reads each MP3 in wt.SearchPath into a row of dt. DoEvents before each file keeps the
    ''' window responsive, so that Stop can end the loop.
    ''' </summary>
    Friend Sub ReadFolder()

        Dim myTag As Tag

        ' Before any folder has been chosen, nothing is read and the grid keeps its rows.
        If wt.SearchPath = "" Then Exit Sub
        ' Clearing the flag stops a Stop pressed during an earlier read from ending this one at
        ' once.
        wt.StopSearch = False
        ' Clearing first makes a reread replace the rows rather than add to them.
        dt.Rows.Clear()

        For Each sFile As String In FileIO.FileSystem.GetFiles(wt.SearchPath, wt.SearchOption, "*.mp3")
            Application.DoEvents()
            ' Rows already added stay in the grid when the read is stopped.
            If wt.StopSearch Then Exit For
            Try
                myTag = wt.ReadTag(sFile)
                With myTag
                    dt.Rows.Add(IO.Path.GetDirectoryName(sFile), IO.Path.GetFileNameWithoutExtension(sFile), .Artist, .Title, .TrackNum, .Album, .Year, .Genre, .Comments, .Bitrate, .Duration, .HasV1Tag, .HasV2Tag, .Errors, .Warnings)
                End With
            Catch ex As Exception
                ' A file that fails is reported and skipped, and the loop goes on with the next
                ' file.
                MessageBox.Show(ex.Message, "Error reading tag", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Next

        grdTag.AutoResizeColumns()

    End Sub

    ''' <summary>
    ''' Rebuilds the path that ReadFolder split into directory and name, e.g. Path "C:\music" and
    ''' Filename "song" give "C:\music\song.mp3".
    ''' </summary>
    Private Function FileOf(ByVal row As DataGridViewRow) As String
        Return row.Cells("Path").Value.ToString & "\" & row.Cells("Filename").Value.ToString & ".mp3"
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim myTag As Tag

        ' Commits a cell still being edited, so its new value is in the row before the loop reads
        ' it.
        grdTag.EndEdit()
        ' Every row is written, not just the selected ones.
        For Each row As DataGridViewRow In grdTag.Rows
            Try
                myTag = New Tag
                With myTag
                    .Artist = row.Cells("Artist").Value.ToString
                    .Title = row.Cells("Title").Value.ToString
                    .Album = row.Cells("Album").Value.ToString
                    .Genre = row.Cells("Genre").Value.ToString
                    .Comments = row.Cells("Comments").Value.ToString
                    .TrackNum = wt.GetNullableByte(row.Cells("Track").Value.ToString)
                    ' A cleared Year cell becomes Nothing, so the file keeps its year.
                    .Year = wt.GetNullableShort(row.Cells("Year").Value.ToString)
                    ' The grid does not carry synchronised lyrics, so Nothing keeps the ones on
                    ' the file.
                    .LyricsS = Nothing
                End With
                wt.WriteTag(FileOf(row), myTag)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error saving tag", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Next

        ' WriteTag renames a file when cleaning applies to file names.
        ReadFolder()

    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        For Each row As DataGridViewRow In grdTag.SelectedRows
            wt.RemoveTag(FileOf(row), True)
        Next
        ReadFolder()
    End Sub

    Private Sub cmdGenre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenre.Click
        ' With no genre chosen, nothing changes.
        If cboGenre.SelectedIndex = -1 Then Exit Sub
        For Each row As DataGridViewRow In grdTag.SelectedRows
            ' Only the grid cells change here, and the genre reaches the files when Save writes
            ' the rows.
            wt.InsertGenreInGrid(grdTag, row.Index, cboGenre.Text)
        Next
    End Sub

    Private Sub cmdLyrics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLyrics.Click

        ' Only the first selected row is used.
        If grdTag.SelectedRows.Count = 0 Then Exit Sub

        Dim sFile As String = FileOf(grdTag.SelectedRows(0))
        ' The lyrics are read from the ID3v2 tag alone.
        Dim lyricTag As Tag = wt.ReadV2Tag(sFile)
        Dim frm As New frmLyrics

        ' frmLyrics writes its lyrics to the file named in its Tag.
        frm.Tag = sFile
        frm.lblFile.Text = IO.Path.GetFileName(sFile)
        frm.txtLyrics.Text = lyricTag.LyricsUS
        For Each sLine As String In lyricTag.LyricsS
            ' Split at the first "|" only, as WriteTag does.
            frm.grdSync.Rows.Add(Split(sLine, "|", 2))
        Next
        ' The dialog is modal, so the grid is not reread after it closes.
        frm.ShowDialog()

    End Sub

    Private Sub cmdAutoTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutoTag.Click
        ' A new dialog each time, since its Close disposes its browser.
        Dim frm As New frmCDDB
        frm.ShowDialog()
    End Sub

    Private Sub cmdSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSettings.Click
        Dim frm As New frmSettings
        frm.ShowDialog(Me)
    End Sub

End Class
