''' <summary>
''' Edits the tag-cleaning and auto-clean options stored in My.Settings: Load copies each stored
''' value into its control, Save copies them back, persists them and closes the form, and Cancel
''' closes it without writing anything.
''' </summary>
Public Class frmSettings

    ''' <summary>
    ''' Each assignment pairs one control with one setting, mirroring the Load handler; the two
    ''' lists must stay matched so a value shown on the form is the one written back.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        With My.Settings
            .TagClean_DoStripChars = chkTagClean_StripChars.Checked
            .TagClean_CharsToStrip = txtCharsToStrip.Text
            .TagClean_DoReplaceChars = chkTagClean_ReplaceChars.Checked
            .TagClean_CharsToReplace = txtCharsToReplace.Text
            .TagClean_ProperCasing = chkTagClean_ProperCase.Checked
            .TagClean_ReplacePerc20 = chkTagClean_RemovePerc20.Checked
            .TagClean_RemoveTrackNumbersFromTitle = chkTagClean_RemoveTrackNumbers.Checked
            .TagClean_ApplyToFilename = chkTagClean_ApplyToFilename.Checked
            .TagClean_RemoveMultiSpaces = chkTagClean_RemoveMultiSpaces.Checked
            .TagClean_DoReplaceComment = chkTagClean_DoReplaceComment.Checked
            .TagClean_ReplaceCommentString = txtTagClean_ReplaceCommentString.Text
            .TagClean_SpaceHyphenSpace = chkTagClean_SpaceHyphenSpace.Checked
            .AutoCleanTags = chkAutoCleanTags.Checked
            ' Save writes the assigned values to the settings store; assignments alone only change
            ' the in-memory values.
            .Save()

        End With

        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closing without writing drops any edits made on the form, and the next Load refills the
        ' controls from the stored values.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs before the form is shown, so every control starts from the currently stored setting
    ''' rather than its designer default.
    ''' </summary>
    Private Sub frmSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With My.Settings
            chkTagClean_StripChars.Checked = .TagClean_DoStripChars
            txtCharsToStrip.Text = .TagClean_CharsToStrip
            chkTagClean_ReplaceChars.Checked = .TagClean_DoReplaceChars
            txtCharsToReplace.Text = .TagClean_CharsToReplace
            chkTagClean_ProperCase.Checked = .TagClean_ProperCasing
            chkTagClean_RemovePerc20.Checked = .TagClean_ReplacePerc20
            chkTagClean_RemoveTrackNumbers.Checked = .TagClean_RemoveTrackNumbersFromTitle
            chkTagClean_ApplyToFilename.Checked = .TagClean_ApplyToFilename
            chkTagClean_RemoveMultiSpaces.Checked = .TagClean_RemoveMultiSpaces
            chkTagClean_DoReplaceComment.Checked = .TagClean_DoReplaceComment
            txtTagClean_ReplaceCommentString.Text = .TagClean_ReplaceCommentString
            chkTagClean_SpaceHyphenSpace.Checked = .TagClean_SpaceHyphenSpace
            chkAutoCleanTags.Checked = .AutoCleanTags
        End With
    End Sub
End Class
