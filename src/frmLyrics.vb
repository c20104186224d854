''' <summary>
''' Edits a song's lyrics as plain text in a textbox and as timed entries in a grid of time stamp
''' and lyric cells. Saving gathers both into a Tag object and hands it to wt.WriteTag, together
''' with the string held in the form's own Tag property. While a grid cell is being edited, its
''' editing textbox is captured so that key presses in the time stamp column can be filtered.
''' </summary>
Public Class frmLyrics
    ''' <summary>
    ''' Because it is declared WithEvents, each new assignment moves the KeyPress handler onto the
    ''' newly captured editing control.
    ''' </summary>
    Private WithEvents txtBox As TextBox ' used to restrict input in the grid

    Private Sub cmdCancel_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                              Handles cmdSave.Click
        Try
            Dim lyricTag As New Tag
            Dim x As Integer
            lyricTag.LyricsUS = Me.txtLyrics.Text
            ' The last grid row is skipped, so with 4 rows only indices 0 to 2 are saved. An empty
            ' cell value makes ToString throw, and the Catch block reports it.
            For x = 0 To grdSync.RowCount - 2
                ' Each synced entry is stored as "timestamp|lyric", for example "1500|Hello".
                lyricTag.LyricsS.Add(grdSync.Item("colTimeStamp", x).Value.ToString & "|" & grdSync.Item("colLyric", x).Value.ToString)
            Next
            ' The cursor is reset on both paths. The form closes only after a successful write, so
            ' a failed write leaves the edits open.
            Me.Cursor = Cursors.WaitCursor
            wt.WriteTag(Me.Tag.ToString, lyricTag)
            Me.Cursor = Cursors.Default
            Me.Close()
        Catch exSave As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(exSave.Message, "Error writing Lyrics", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmLyrics_Shown(ByVal sender As Object, _
                                ByVal e As System.EventArgs) _
                                Handles Me.Shown
        ' Clears any selection so the loaded text does not appear highlighted when the form opens.
        txtLyrics.SelectionLength = 0
    End Sub

    Private Sub grdSync_EditingControlShowing(ByVal sender As Object, _
                                      ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) _
                                      Handles grdSync.EditingControlShowing

        ' assign the textbox of the editing cell to the private txtbox
        ' thus giving it access to the previously entered value
        txtBox = CType(grdSync.EditingControl, TextBox)

    End Sub

    Private Sub GridCellKeypress(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                 Handles txtBox.KeyPress
        ' only the time stamp column is restricted, the lyric column takes any text
        If grdSync.CurrentCell IsNot Nothing AndAlso grdSync.CurrentCell.OwningColumn Is colTimeStamp Then
            ' Lets through digits, control keys such as Backspace, and colons, so typing "a" is
            ' swallowed.
            If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) And Not e.KeyChar = ":"c Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub tabs_SelectedIndexChanged(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) _
                                          Handles tabs.SelectedIndexChanged
        ' Tab index 0 holds the plain lyrics text box, and every other tab gets the time stamp
        ' instructions.
        If tabs.SelectedIndex = 0 Then
            Me.lblInstructions.Text = "Enter the Lyrics for the song in the box below.  You could also use Copy && Paste from the internet."
        Else
            Me.lblInstructions.Text = "Enter the time in milliseconds in the 'Time Stamp' column, then enter the corresponding Lyric in the 'Lyrics' column"
        End If
    End Sub

    Private Sub txtLyrics_Click(ByVal sender As Object, _
                                ByVal e As System.EventArgs) _
                                Handles txtLyrics.Click
    End Sub
End Class
