<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grdTag = New System.Windows.Forms.DataGridView
        Me.panButtons = New System.Windows.Forms.Panel
        Me.cmdOpen = New System.Windows.Forms.Button
        Me.chkSubfolders = New System.Windows.Forms.CheckBox
        Me.cmdStop = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdRemove = New System.Windows.Forms.Button
        Me.cboGenre = New System.Windows.Forms.ComboBox
        Me.cmdGenre = New System.Windows.Forms.Button
        Me.cmdLyrics = New System.Windows.Forms.Button
        Me.cmdAutoTag = New System.Windows.Forms.Button
        Me.cmdSettings = New System.Windows.Forms.Button
        Me.fbdFolder = New System.Windows.Forms.FolderBrowserDialog
        CType(Me.grdTag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdTag
        '
        Me.grdTag.AllowUserToAddRows = False
        Me.grdTag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdTag.Location = New System.Drawing.Point(0, 40)
        Me.grdTag.Name = "grdTag"
        Me.grdTag.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdTag.Size = New System.Drawing.Size(984, 521)
        Me.grdTag.TabIndex = 0
        '
        'panButtons
        '
        Me.panButtons.Controls.Add(Me.cmdOpen)
        Me.panButtons.Controls.Add(Me.chkSubfolders)
        Me.panButtons.Controls.Add(Me.cmdStop)
        Me.panButtons.Controls.Add(Me.cmdSave)
        Me.panButtons.Controls.Add(Me.cmdRemove)
        Me.panButtons.Controls.Add(Me.cboGenre)
        Me.panButtons.Controls.Add(Me.cmdGenre)
        Me.panButtons.Controls.Add(Me.cmdLyrics)
        Me.panButtons.Controls.Add(Me.cmdAutoTag)
        Me.panButtons.Controls.Add(Me.cmdSettings)
        Me.panButtons.Dock = System.Windows.Forms.DockStyle.Top
        Me.panButtons.Location = New System.Drawing.Point(0, 0)
        Me.panButtons.Name = "panButtons"
        Me.panButtons.Size = New System.Drawing.Size(984, 40)
        Me.panButtons.TabIndex = 1
        '
        'cmdOpen
        '
        Me.cmdOpen.Location = New System.Drawing.Point(12, 8)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(95, 25)
        Me.cmdOpen.TabIndex = 0
        Me.cmdOpen.Text = "Open Folder..."
        Me.cmdOpen.UseVisualStyleBackColor = True
        '
        'chkSubfolders
        '
        Me.chkSubfolders.AutoSize = True
        Me.chkSubfolders.Location = New System.Drawing.Point(113, 12)
        Me.chkSubfolders.Name = "chkSubfolders"
        Me.chkSubfolders.Size = New System.Drawing.Size(120, 17)
        Me.chkSubfolders.TabIndex = 1
        Me.chkSubfolders.Text = "Include subfolders"
        Me.chkSubfolders.UseVisualStyleBackColor = True
        '
        'cmdStop
        '
        Me.cmdStop.Location = New System.Drawing.Point(239, 8)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(60, 25)
        Me.cmdStop.TabIndex = 2
        Me.cmdStop.Text = "Stop"
        Me.cmdStop.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(305, 8)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 25)
        Me.cmdSave.TabIndex = 3
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdRemove
        '
        Me.cmdRemove.Location = New System.Drawing.Point(386, 8)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(90, 25)
        Me.cmdRemove.TabIndex = 4
        Me.cmdRemove.Text = "Remove Tags"
        Me.cmdRemove.UseVisualStyleBackColor = True
        '
        'cboGenre
        '
        Me.cboGenre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGenre.FormattingEnabled = True
        Me.cboGenre.Location = New System.Drawing.Point(482, 10)
        Me.cboGenre.Name = "cboGenre"
        Me.cboGenre.Size = New System.Drawing.Size(140, 21)
        Me.cboGenre.TabIndex = 5
        '
        'cmdGenre
        '
        Me.cmdGenre.Location = New System.Drawing.Point(628, 8)
        Me.cmdGenre.Name = "cmdGenre"
        Me.cmdGenre.Size = New System.Drawing.Size(75, 25)
        Me.cmdGenre.TabIndex = 6
        Me.cmdGenre.Text = "Set Genre"
        Me.cmdGenre.UseVisualStyleBackColor = True
        '
        'cmdLyrics
        '
        Me.cmdLyrics.Location = New System.Drawing.Point(709, 8)
        Me.cmdLyrics.Name = "cmdLyrics"
        Me.cmdLyrics.Size = New System.Drawing.Size(75, 25)
        Me.cmdLyrics.TabIndex = 7
        Me.cmdLyrics.Text = "Lyrics..."
        Me.cmdLyrics.UseVisualStyleBackColor = True
        '
        'cmdAutoTag
        '
        Me.cmdAutoTag.Location = New System.Drawing.Point(790, 8)
        Me.cmdAutoTag.Name = "cmdAutoTag"
        Me.cmdAutoTag.Size = New System.Drawing.Size(80, 25)
        Me.cmdAutoTag.TabIndex = 8
        Me.cmdAutoTag.Text = "Auto-Tag..."
        Me.cmdAutoTag.UseVisualStyleBackColor = True
        '
        'cmdSettings
        '
        Me.cmdSettings.Location = New System.Drawing.Point(876, 8)
        Me.cmdSettings.Name = "cmdSettings"
        Me.cmdSettings.Size = New System.Drawing.Size(80, 25)
        Me.cmdSettings.TabIndex = 9
        Me.cmdSettings.Text = "Settings..."
        Me.cmdSettings.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.grdTag)
        Me.Controls.Add(Me.panButtons)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WheelTag"
        CType(Me.grdTag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panButtons.ResumeLayout(False)
        Me.panButtons.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdTag As System.Windows.Forms.DataGridView
    Friend WithEvents panButtons As System.Windows.Forms.Panel
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents chkSubfolders As System.Windows.Forms.CheckBox
    Friend WithEvents cmdStop As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents cboGenre As System.Windows.Forms.ComboBox
    Friend WithEvents cmdGenre As System.Windows.Forms.Button
    Friend WithEvents cmdLyrics As System.Windows.Forms.Button
    Friend WithEvents cmdAutoTag As System.Windows.Forms.Button
    Friend WithEvents cmdSettings As System.Windows.Forms.Button
    Friend WithEvents fbdFolder As System.Windows.Forms.FolderBrowserDialog
End Class
