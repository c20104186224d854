<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCharsToReplace = New System.Windows.Forms.TextBox
        Me.chkTagClean_ReplaceChars = New System.Windows.Forms.CheckBox
        Me.txtCharsToStrip = New System.Windows.Forms.TextBox
        Me.chkTagClean_StripChars = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtTagClean_ReplaceCommentString = New System.Windows.Forms.TextBox
        Me.chkTagClean_DoReplaceComment = New System.Windows.Forms.CheckBox
        Me.chkTagClean_RemoveMultiSpaces = New System.Windows.Forms.CheckBox
        Me.chkTagClean_ApplyToFilename = New System.Windows.Forms.CheckBox
        Me.chkTagClean_RemoveTrackNumbers = New System.Windows.Forms.CheckBox
        Me.chkTagClean_RemovePerc20 = New System.Windows.Forms.CheckBox
        Me.chkTagClean_ProperCase = New System.Windows.Forms.CheckBox
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.chkAutoCleanTags = New System.Windows.Forms.CheckBox
        Me.chkTagClean_SpaceHyphenSpace = New System.Windows.Forms.CheckBox
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(-15, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(663, 66)
        Me.Panel1.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(47, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(400, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Change WheelTag's settings as you require, click on 'Save' when you are finished" & _
            "."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(28, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "WheelTag Settings"
        '
        'txtCharsToReplace
        '
        Me.txtCharsToReplace.Location = New System.Drawing.Point(266, 85)
        Me.txtCharsToReplace.Name = "txtCharsToReplace"
        Me.txtCharsToReplace.Size = New System.Drawing.Size(212, 21)
        Me.txtCharsToReplace.TabIndex = 9
        Me.txtCharsToReplace.Text = "_/\.,#+"
        '
        'chkTagClean_ReplaceChars
        '
        Me.chkTagClean_ReplaceChars.AutoSize = True
        Me.chkTagClean_ReplaceChars.Checked = True
        Me.chkTagClean_ReplaceChars.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTagClean_ReplaceChars.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTagClean_ReplaceChars.Location = New System.Drawing.Point(13, 89)
        Me.chkTagClean_ReplaceChars.Name = "chkTagClean_ReplaceChars"
        Me.chkTagClean_ReplaceChars.Size = New System.Drawing.Size(246, 17)
        Me.chkTagClean_ReplaceChars.TabIndex = 8
        Me.chkTagClean_ReplaceChars.Text = "Replace the following characters with a Space"
        Me.chkTagClean_ReplaceChars.UseVisualStyleBackColor = True
        '
        'txtCharsToStrip
        '
        Me.txtCharsToStrip.Location = New System.Drawing.Point(266, 62)
        Me.txtCharsToStrip.Name = "txtCharsToStrip"
        Me.txtCharsToStrip.Size = New System.Drawing.Size(212, 21)
        Me.txtCharsToStrip.TabIndex = 7
        '
        'chkTagClean_StripChars
        '
        Me.chkTagClean_StripChars.AutoSize = True
        Me.chkTagClean_StripChars.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTagClean_StripChars.Location = New System.Drawing.Point(13, 66)
        Me.chkTagClean_StripChars.Name = "chkTagClean_StripChars"
        Me.chkTagClean_StripChars.Size = New System.Drawing.Size(221, 17)
        Me.chkTagClean_StripChars.TabIndex = 6
        Me.chkTagClean_StripChars.Text = "Strip out the following characters/strings"
        Me.chkTagClean_StripChars.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkTagClean_SpaceHyphenSpace)
        Me.GroupBox2.Controls.Add(Me.chkAutoCleanTags)
        Me.GroupBox2.Controls.Add(Me.txtTagClean_ReplaceCommentString)
        Me.GroupBox2.Controls.Add(Me.chkTagClean_DoReplaceComment)
        Me.GroupBox2.Controls.Add(Me.chkTagClean_RemoveMultiSpaces)
        Me.GroupBox2.Controls.Add(Me.chkTagClean_ApplyToFilename)
        Me.GroupBox2.Controls.Add(Me.chkTagClean_RemoveTrackNumbers)
        Me.GroupBox2.Controls.Add(Me.chkTagClean_RemovePerc20)
        Me.GroupBox2.Controls.Add(Me.chkTagClean_ProperCase)
        Me.GroupBox2.Controls.Add(Me.chkTagClean_StripChars)
        Me.GroupBox2.Controls.Add(Me.txtCharsToReplace)
        Me.GroupBox2.Controls.Add(Me.txtCharsToStrip)
        Me.GroupBox2.Controls.Add(Me.chkTagClean_ReplaceChars)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 73)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(508, 290)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tag Cleaning Options"
        '
        'txtTagClean_ReplaceCommentString
        '
        Me.txtTagClean_ReplaceCommentString.Location = New System.Drawing.Point(266, 181)
        Me.txtTagClean_ReplaceCommentString.Name = "txtTagClean_ReplaceCommentString"
        Me.txtTagClean_ReplaceCommentString.Size = New System.Drawing.Size(212, 21)
        Me.txtTagClean_ReplaceCommentString.TabIndex = 16
        '
        'chkTagClean_DoReplaceComment
        '
        Me.chkTagClean_DoReplaceComment.AutoSize = True
        Me.chkTagClean_DoReplaceComment.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTagClean_DoReplaceComment.Location = New System.Drawing.Point(14, 181)
        Me.chkTagClean_DoReplaceComment.Name = "chkTagClean_DoReplaceComment"
        Me.chkTagClean_DoReplaceComment.Size = New System.Drawing.Size(184, 17)
        Me.chkTagClean_DoReplaceComment.TabIndex = 15
        Me.chkTagClean_DoReplaceComment.Text = "Replace all 'Comment' fields with:"
        Me.chkTagClean_DoReplaceComment.UseVisualStyleBackColor = True
        '
        'chkTagClean_RemoveMultiSpaces
        '
        Me.chkTagClean_RemoveMultiSpaces.AutoSize = True
        Me.chkTagClean_RemoveMultiSpaces.Checked = True
        Me.chkTagClean_RemoveMultiSpaces.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTagClean_RemoveMultiSpaces.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTagClean_RemoveMultiSpaces.Location = New System.Drawing.Point(13, 158)
        Me.chkTagClean_RemoveMultiSpaces.Name = "chkTagClean_RemoveMultiSpaces"
        Me.chkTagClean_RemoveMultiSpaces.Size = New System.Drawing.Size(385, 17)
        Me.chkTagClean_RemoveMultiSpaces.TabIndex = 14
        Me.chkTagClean_RemoveMultiSpaces.Text = "Replace multiple Spaces with a single Space (i.e. Hey    Jude --> Hey Jude)"
        Me.chkTagClean_RemoveMultiSpaces.UseVisualStyleBackColor = True
        '
        'chkTagClean_ApplyToFilename
        '
        Me.chkTagClean_ApplyToFilename.AutoSize = True
        Me.chkTagClean_ApplyToFilename.Checked = True
        Me.chkTagClean_ApplyToFilename.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTagClean_ApplyToFilename.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTagClean_ApplyToFilename.Location = New System.Drawing.Point(13, 250)
        Me.chkTagClean_ApplyToFilename.Name = "chkTagClean_ApplyToFilename"
        Me.chkTagClean_ApplyToFilename.Size = New System.Drawing.Size(315, 17)
        Me.chkTagClean_ApplyToFilename.TabIndex = 13
        Me.chkTagClean_ApplyToFilename.Text = "Apply all possible options to the Filename aswell as Tag Data"
        Me.chkTagClean_ApplyToFilename.UseVisualStyleBackColor = True
        '
        'chkTagClean_RemoveTrackNumbers
        '
        Me.chkTagClean_RemoveTrackNumbers.AutoSize = True
        Me.chkTagClean_RemoveTrackNumbers.Checked = True
        Me.chkTagClean_RemoveTrackNumbers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTagClean_RemoveTrackNumbers.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTagClean_RemoveTrackNumbers.Location = New System.Drawing.Point(13, 135)
        Me.chkTagClean_RemoveTrackNumbers.Name = "chkTagClean_RemoveTrackNumbers"
        Me.chkTagClean_RemoveTrackNumbers.Size = New System.Drawing.Size(273, 17)
        Me.chkTagClean_RemoveTrackNumbers.TabIndex = 12
        Me.chkTagClean_RemoveTrackNumbers.Text = "Remove Track Numbers from the beginning of Titles"
        Me.chkTagClean_RemoveTrackNumbers.UseVisualStyleBackColor = True
        '
        'chkTagClean_RemovePerc20
        '
        Me.chkTagClean_RemovePerc20.AutoSize = True
        Me.chkTagClean_RemovePerc20.Checked = True
        Me.chkTagClean_RemovePerc20.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTagClean_RemovePerc20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTagClean_RemovePerc20.Location = New System.Drawing.Point(13, 112)
        Me.chkTagClean_RemovePerc20.Name = "chkTagClean_RemovePerc20"
        Me.chkTagClean_RemovePerc20.Size = New System.Drawing.Size(232, 17)
        Me.chkTagClean_RemovePerc20.TabIndex = 11
        Me.chkTagClean_RemovePerc20.Text = "Replace occurrances of '%20' with a Space"
        Me.chkTagClean_RemovePerc20.UseVisualStyleBackColor = True
        '
        'chkTagClean_ProperCase
        '
        Me.chkTagClean_ProperCase.AutoSize = True
        Me.chkTagClean_ProperCase.Checked = True
        Me.chkTagClean_ProperCase.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTagClean_ProperCase.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTagClean_ProperCase.Location = New System.Drawing.Point(13, 43)
        Me.chkTagClean_ProperCase.Name = "chkTagClean_ProperCase"
        Me.chkTagClean_ProperCase.Size = New System.Drawing.Size(198, 17)
        Me.chkTagClean_ProperCase.TabIndex = 10
        Me.chkTagClean_ProperCase.Text = "Capitalise The First Letter Of Words"
        Me.chkTagClean_ProperCase.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.imgSave
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(31, 375)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(102, 26)
        Me.cmdSave.TabIndex = 11
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(403, 375)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(102, 26)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'chkAutoCleanTags
        '
        Me.chkAutoCleanTags.AutoSize = True
        Me.chkAutoCleanTags.Checked = True
        Me.chkAutoCleanTags.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoCleanTags.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoCleanTags.Location = New System.Drawing.Point(14, 20)
        Me.chkAutoCleanTags.Name = "chkAutoCleanTags"
        Me.chkAutoCleanTags.Size = New System.Drawing.Size(242, 17)
        Me.chkAutoCleanTags.TabIndex = 17
        Me.chkAutoCleanTags.Text = "Clean Tags automatically when Saving"
        Me.chkAutoCleanTags.UseVisualStyleBackColor = True
        '
        'chkTagClean_SpaceHyphenSpace
        '
        Me.chkTagClean_SpaceHyphenSpace.AutoSize = True
        Me.chkTagClean_SpaceHyphenSpace.Checked = True
        Me.chkTagClean_SpaceHyphenSpace.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTagClean_SpaceHyphenSpace.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTagClean_SpaceHyphenSpace.Location = New System.Drawing.Point(14, 204)
        Me.chkTagClean_SpaceHyphenSpace.Name = "chkTagClean_SpaceHyphenSpace"
        Me.chkTagClean_SpaceHyphenSpace.Size = New System.Drawing.Size(462, 17)
        Me.chkTagClean_SpaceHyphenSpace.TabIndex = 18
        Me.chkTagClean_SpaceHyphenSpace.Text = "Put a Space either side of Hyphens (i.e. The Beatles-Hey Jude --> The Beatles - H" & _
            "ey Jude)"
        Me.chkTagClean_SpaceHyphenSpace.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(537, 410)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "WheelTag Settings"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCharsToReplace As System.Windows.Forms.TextBox
    Friend WithEvents chkTagClean_ReplaceChars As System.Windows.Forms.CheckBox
    Friend WithEvents txtCharsToStrip As System.Windows.Forms.TextBox
    Friend WithEvents chkTagClean_StripChars As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents chkTagClean_ProperCase As System.Windows.Forms.CheckBox
    Friend WithEvents chkTagClean_RemoveTrackNumbers As System.Windows.Forms.CheckBox
    Friend WithEvents chkTagClean_RemovePerc20 As System.Windows.Forms.CheckBox
    Friend WithEvents chkTagClean_ApplyToFilename As System.Windows.Forms.CheckBox
    Friend WithEvents chkTagClean_RemoveMultiSpaces As System.Windows.Forms.CheckBox
    Friend WithEvents chkTagClean_DoReplaceComment As System.Windows.Forms.CheckBox
    Friend WithEvents txtTagClean_ReplaceCommentString As System.Windows.Forms.TextBox
    Friend WithEvents chkAutoCleanTags As System.Windows.Forms.CheckBox
    Friend WithEvents chkTagClean_SpaceHyphenSpace As System.Windows.Forms.CheckBox
End Class
