' Lets the user search a music website in an embedded browser, reads an album's track list from
' each loaded page into grdCDDB, and writes those rows as tags onto the files listed in
' frmMain.grdTag. Showing the form clicks Search, which sets the browser URL, and every
' DocumentCompleted then runs AutoParse, which enables Update only when at least one track row was
' read. Update pairs rows by index, so found row i tags the file in row i of the main grid, and
' both grids must list tracks in the same order. The main grid is shared state: it supplies file
' paths and receives the new values.
Imports WheelTag.modPublic

Public Class frmCDDB

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click

        ' Spaces become plus signs before escaping. EscapeDataString turns each plus into %2B, and
        ' the Replace on the next line turns those back, so "Pink Floyd" reaches the query as
        ' Pink+Floyd. The text box itself keeps the plus signs.
        txtSearch.Text = txtSearch.Text.Replace(" ", "+")
        ' Update stays off until a newly loaded page yields track rows in AutoParse.
        cmdUpdate.Enabled = False
        lblStatus.Text = "Searching the Gracenote website..."
        WebBrowser.Url = New Uri("http://www.gracenote.com/music/search.html?q=" & Uri.EscapeDataString(txtSearch.Text).Replace("%2B", "+") & "+&f=artist&f=disc&x=20&y=16")

    End Sub

    ''' <summary>
    ''' Looks for a table whose HTML carries class=tracklist, splits its visible text into lines at
    ''' carriage returns, and treats the first line starting with "1." as the start of the track
    ''' block. It stops at the first table that yields rows. If none does, the grid stays empty and
    ''' Update stays disabled.
    ''' </summary>
    Private Sub AutoParse()

        ' Cleared on every page load, so browsing to another page discards the rows read from the
        ' previous one.
        grdCDDB.Rows.Clear()

        For Each Table As HtmlElement In WebBrowser.Document.GetElementsByTagName("table")
            If InStr(Table.OuterHtml, "class=tracklist") > 0 Then
                lblStatus.Text = "Reading Album data, please wait..."
                Refresh()
                Cursor = Cursors.WaitCursor

                Dim sTitles() As String = Split(Table.OuterText, vbCr)
                Dim sYear As String = ""
                Dim sArtist As String = ""
                Dim sAlbum As String = ""

                For i As Integer = LBound(sTitles) To UBound(sTitles)
                    ' The header is searched for in up to ten lines above the first track. Because
                    ' the walk goes upward, a match farther up overwrites a nearer one.
                    If sTitles(i).Trim.StartsWith("1.") Then
                        For x As Integer = 1 To Math.Min(10, i)
                            If InStr(sTitles(i - x), "Year:") > 0 Then
                                ' Keeps everything after "Year:", so "Year: 1973" gives " 1973"
                                ' with its leading space. The Int16 conversion in Update accepts
                                ' surrounding whitespace.
                                sYear = sTitles(i - x).Substring(sTitles(i - x).IndexOf("Year:") + 5)
                            End If

                            ' A line with a slash and no colon is read as "Album / Artist".
                            ' IndexOf("/") - 1 also drops the character just before the slash, so
                            ' "Dark Side / Band" gives album "Dark Side" and artist "Band".
                            If InStr(sTitles(i - x), ":") = 0 And InStr(sTitles(i - x), "/") > 0 Then
                                sAlbum = sTitles(i - x).Substring(0, sTitles(i - x).IndexOf("/") - 1).Trim
                                sArtist = sTitles(i - x).Substring(sTitles(i - x).IndexOf("/") + 1).Trim
                            End If
                        Next

                        ' This advances the outer index, so the outer loop carries on after the
                        ' track block.
                        Do While i <= UBound(sTitles)
                            ' Each line has its own Try, so a line that cannot be split shows its
                            ' message and the walk moves on to the next line.
                            Try
                                If sTitles(i).Trim.Length > 0 Then
                                    ' A row needs a leading digit and a dot past position zero.
                                    ' The title is everything after the first dot, left untrimmed
                                    ' here and trimmed in Update. The track length comes from the
                                    ' untrimmed line, so the code expects one leading whitespace
                                    ' character: " 12. Song" gives track "12".
                                    If Char.IsDigit(sTitles(i).Trim.Substring(0, 1)) And sTitles(i).IndexOf(".") > 0 Then
                                        grdCDDB.Rows.Add(sAlbum, sTitles(i).Substring(sTitles(i).IndexOf(".") + 1), sTitles(i).Trim.Substring(0, sTitles(i).IndexOf(".") - 1), sArtist, sYear)
                                    End If
                                End If
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                            i += 1
                        Loop
                        ' Only a table that produced rows ends the scan. Otherwise i is already
                        ' past the last line, so the outer loop moves on to the next table.
                        If grdCDDB.Rows.Count > 0 Then
                            lblStatus.Text = "Album read"
                            Cursor = Cursors.Default
                            cmdUpdate.Enabled = True
                            Exit Sub
                        End If
                    End If
                Next
            End If
        Next
        ' Reached when no table produced rows. The wait cursor is reset, and the status text keeps
        ' its last value.
        Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Fires for each completed document, so every page the user browses to is parsed
    ''' automatically.
    ''' </summary>
    Private Sub WebBrowser_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser.DocumentCompleted
        lblStatus.Text = "Browse to the page containing the Album you are tagging"
        AutoParse()
        WebBrowser.Document.Focus()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        WebBrowser.Dispose()
        Me.Close()
    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click

        'Does the album we have just found contain more tracks than the album we are trying to tag?
        'If so, lets make sure the user wants to use just the first x tracks that the two albums have in common
        Dim iNumFoundTracks As Integer = grdCDDB.Rows.Count
        Dim iNumGridTracks As Integer = frmMain.grdTag.Rows.Count

        If iNumFoundTracks > iNumGridTracks Then
            Dim Result As DialogResult = MessageBox.Show("The album you have found contains " & iNumFoundTracks & " tracks" & vbNewLine & _
                                                         "However, the album you are trying to tag only contains " & iNumGridTracks & " tracks" & vbNewLine & vbNewLine & _
                                                         "Would you like to use the first " & iNumGridTracks & " tracks to tag your album?", "*** Potential album mismatch", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Result = vbNo Then
                Exit Sub
            End If
        End If

        ' This is the reverse case, with fewer found tracks than files. Yes tags only as many
        ' files as there are found rows.
        If iNumGridTracks > iNumFoundTracks Then
            Dim Result As DialogResult = MessageBox.Show("The album you have found contains " & iNumFoundTracks & " tracks" & vbNewLine & _
                                                         "However, the album you are trying to tag contains " & iNumGridTracks & " tracks" & vbNewLine & vbNewLine & _
                                                         "Would you like to tag the first " & iNumFoundTracks & " tracks in your album using the FreeDB data?", "*** Potential album mismatch", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Result = vbNo Then
                Exit Sub
            End If
        End If

        With prgProgress
            .Value = 0
            ' One step per found row. The bar only advances for rows that have a matching file
            ' row, so with extra found tracks it stops short of its maximum.
            .Maximum = grdCDDB.Rows.Count
            .Visible = True
        End With

        ' All three buttons are disabled while tags are written, so no search, second update or
        ' cancel can start mid-loop.
        cmdSearch.Enabled = False
        cmdUpdate.Enabled = False
        cmdCancel.Enabled = False
        lblStatus.Text = "Updating the album tags, please wait..."

        Dim FreeDBTag As Tag

        For i As Integer = 0 To (grdCDDB.Rows.Count - 1)
            ' Found rows past the end of the main grid are skipped. This is how a Yes to the first
            ' question limits tagging to the available files.
            If i <= frmMain.grdTag.Rows.Count - 1 Then
                FreeDBTag = New Tag
                With FreeDBTag
                    ' A blank cell leaves that property as New Tag set it, so only found values
                    ' are assigned.
                    .LyricsS = Nothing
                    If grdCDDB.Item("Artist", i).Value.ToString.Trim.Length > 0 Then
                        .Artist = grdCDDB.Item("Artist", i).Value.ToString.Trim
                    End If

                    If grdCDDB.Item("Title", i).Value.ToString.Trim.Length > 0 Then
                        .Title = grdCDDB.Item("Title", i).Value.ToString.Trim
                    End If

                    If grdCDDB.Item("Track", i).Value.ToString.Trim.Length > 0 Then
                        ' Track text such as "12" becomes 12. Non-numeric or out-of-range text
                        ' throws, and nothing here catches it.
                        .TrackNum = Convert.ToInt16(grdCDDB.Item("Track", i).Value)
                    End If

                    If grdCDDB.Item("Album", i).Value.ToString.Trim.Length > 0 Then
                        .Album = grdCDDB.Item("Album", i).Value.ToString.Trim
                    End If

                    If grdCDDB.Item("Year", i).Value.ToString.Trim.Length > 0 Then
                        .Year = Convert.ToInt16(grdCDDB.Item("Year", i).Value)
                    End If

                    If cboGenre.SelectedIndex > -1 Then
                        .Genre = cboGenre.Text
                    End If
                End With

                ' The main grid holds the folder and the base name separately. The full file name
                ' is rebuilt with a backslash and the .mp3 extension.
                Dim strPath As String = frmMain.grdTag.Item("Path", i).Value.ToString & "\"
                Dim strFilename As String = frmMain.grdTag.Item("Filename", i).Value.ToString & ".mp3"

                wt.WriteTag(strPath & strFilename, FreeDBTag)
                ' Copies the written values back into the main grid so it matches the files. The
                ' track number is shown zero-padded, so 3 becomes "03".
                With frmMain.grdTag
                    .Item("Artist", i).Value = FreeDBTag.Artist
                    .Item("Title", i).Value = FreeDBTag.Title
                    .Item("Track", i).Value = Format(Convert.ToInt32(FreeDBTag.TrackNum), "00")
                    .Item("Album", i).Value = FreeDBTag.Album
                    .Item("Year", i).Value = FreeDBTag.Year
                    If cboGenre.SelectedIndex > -1 Then
                        .Item("Genre", i).Value = cboGenre.Text
                    End If
                End With
                prgProgress.Value += 1
                ' Repaints so the progress bar visibly advances while the loop holds the UI
                ' thread.
                Me.Refresh()
            End If
        Next

        prgProgress.Visible = False

        frmMain.grdTag.AutoResizeColumns()

        cmdSearch.Enabled = True
        cmdUpdate.Enabled = True
        cmdCancel.Enabled = True

        ' The buttons are re-enabled first, so a form left open can run another update from the
        ' same rows.
        If chkCloseAfterUpdate.Checked = True Then
            WebBrowser.Dispose()
            Me.Close()
        End If

    End Sub

    Private Sub frmCDDB_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Runs the first search with the text already in txtSearch.
        cmdSearch.PerformClick()
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        ' Going back loads a page, so DocumentCompleted parses the earlier page again.
        WebBrowser.GoBack()
    End Sub

    Private Sub WebBrowser_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser.Navigated
        lblStatus.Text = "Loading page..."
    End Sub

    Private Sub frmCDDB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Genre names are added in wt.GenreList order. Update applies a genre only when one is
        ' selected.
        For x As Integer = 0 To wt.GenreList.Count - 1
            cboGenre.Items.Add(wt.GenreList(x).Name)
        Next

    End Sub

    Private Sub frmCDDB_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The layout is computed by hand from the form size, using fixed pixel margins.
        panButtons.Top = StatusStrip1.Top - panButtons.Height - 10
        panButtons.Width = Me.Width
        SplitContainer1.Height = Me.Height - 200
        SplitContainer1.Width = Me.Width - 30
        Panel1.Width = Me.Width + 20
        cmdCancel.Left = grdCDDB.Left + grdCDDB.Width - cmdCancel.Width
    End Sub


End Class
