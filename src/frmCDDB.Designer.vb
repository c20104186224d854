<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCDDB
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCDDB))
        Me.WebBrowser = New System.Windows.Forms.WebBrowser
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.grdCDDB = New System.Windows.Forms.DataGridView
        Me.Artist = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Title = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Track = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Album = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Year = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdUpdate = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.chkCloseAfterUpdate = New System.Windows.Forms.CheckBox
        Me.cmdBack = New System.Windows.Forms.Button
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboGenre = New System.Windows.Forms.ComboBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.prgProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.Label3 = New System.Windows.Forms.Label
        Me.panButtons = New System.Windows.Forms.Panel
        CType(Me.grdCDDB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.panButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.Size = New System.Drawing.Size(752, 269)
        Me.WebBrowser.TabIndex = 0
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(12, 64)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(231, 21)
        Me.txtSearch.TabIndex = 1
        Me.txtSearch.Text = "the strokes first impressions of earth"
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(249, 62)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(164, 23)
        Me.cmdSearch.TabIndex = 2
        Me.cmdSearch.Text = "Search Gracenote Website"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'grdCDDB
        '
        Me.grdCDDB.AllowUserToAddRows = False
        Me.grdCDDB.AllowUserToDeleteRows = False
        Me.grdCDDB.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdCDDB.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.grdCDDB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCDDB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Artist, Me.Title, Me.Track, Me.Album, Me.Year})
        Me.grdCDDB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdCDDB.Location = New System.Drawing.Point(0, 0)
        Me.grdCDDB.Name = "grdCDDB"
        Me.grdCDDB.ReadOnly = True
        Me.grdCDDB.RowHeadersVisible = False
        Me.grdCDDB.Size = New System.Drawing.Size(752, 130)
        Me.grdCDDB.TabIndex = 4
        '
        'Artist
        '
        Me.Artist.HeaderText = "Artist"
        Me.Artist.Name = "Artist"
        Me.Artist.ReadOnly = True
        Me.Artist.Width = 58
        '
        'Title
        '
        Me.Title.HeaderText = "Title"
        Me.Title.Name = "Title"
        Me.Title.ReadOnly = True
        Me.Title.Width = 52
        '
        'Track
        '
        Me.Track.HeaderText = "Track"
        Me.Track.Name = "Track"
        Me.Track.ReadOnly = True
        Me.Track.Width = 58
        '
        'Album
        '
        Me.Album.HeaderText = "Album"
        Me.Album.Name = "Album"
        Me.Album.ReadOnly = True
        Me.Album.Width = 61
        '
        'Year
        '
        Me.Year.HeaderText = "Year"
        Me.Year.Name = "Year"
        Me.Year.ReadOnly = True
        Me.Year.Width = 54
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Enabled = False
        Me.cmdUpdate.Image = My.Resources.Resources.imgCDDB
        Me.cmdUpdate.Location = New System.Drawing.Point(12, 3)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(104, 30)
        Me.cmdUpdate.TabIndex = 5
        Me.cmdUpdate.Text = "Auto-Tag"
        Me.cmdUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdUpdate.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(419, 64)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(345, 19)
        Me.lblStatus.TabIndex = 6
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(660, 3)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(104, 30)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Close"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'chkCloseAfterUpdate
        '
        Me.chkCloseAfterUpdate.AutoSize = True
        Me.chkCloseAfterUpdate.Checked = True
        Me.chkCloseAfterUpdate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCloseAfterUpdate.Location = New System.Drawing.Point(122, 10)
        Me.chkCloseAfterUpdate.Name = "chkCloseAfterUpdate"
        Me.chkCloseAfterUpdate.Size = New System.Drawing.Size(117, 17)
        Me.chkCloseAfterUpdate.TabIndex = 9
        Me.chkCloseAfterUpdate.Text = "Close after Update"
        Me.chkCloseAfterUpdate.UseVisualStyleBackColor = True
        '
        'cmdBack
        '
        Me.cmdBack.AutoSize = True
        Me.cmdBack.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdBack.Image = My.Resources.Resources.imgBack
        Me.cmdBack.Location = New System.Drawing.Point(0, 0)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(55, 23)
        Me.cmdBack.TabIndex = 10
        Me.cmdBack.Text = "Back"
        Me.cmdBack.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdBack.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 90)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdBack)
        Me.SplitContainer1.Panel1.Controls.Add(Me.WebBrowser)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grdCDDB)
        Me.SplitContainer1.Size = New System.Drawing.Size(752, 403)
        Me.SplitContainer1.SplitterDistance = 269
        Me.SplitContainer1.TabIndex = 11
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(-12, -8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(817, 66)
        Me.Panel1.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(47, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(740, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(28, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Auto-Tag Album"
        '
        'cboGenre
        '
        Me.cboGenre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGenre.FormattingEnabled = True
        Me.cboGenre.Location = New System.Drawing.Point(329, 8)
        Me.cboGenre.Name = "cboGenre"
        Me.cboGenre.Size = New System.Drawing.Size(159, 21)
        Me.cboGenre.TabIndex = 13
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.prgProgress})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 536)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(776, 22)
        Me.StatusStrip1.TabIndex = 14
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'prgProgress
        '
        Me.prgProgress.Name = "prgProgress"
        Me.prgProgress.Size = New System.Drawing.Size(250, 16)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(250, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Assign Genre:"
        '
        'panButtons
        '
        Me.panButtons.Controls.Add(Me.cmdCancel)
        Me.panButtons.Controls.Add(Me.Label3)
        Me.panButtons.Controls.Add(Me.cboGenre)
        Me.panButtons.Controls.Add(Me.chkCloseAfterUpdate)
        Me.panButtons.Controls.Add(Me.cmdUpdate)
        Me.panButtons.Location = New System.Drawing.Point(0, 499)
        Me.panButtons.Name = "panButtons"
        Me.panButtons.Size = New System.Drawing.Size(776, 34)
        Me.panButtons.TabIndex = 16
        '
        'frmCDDB
        '
        Me.AcceptButton = Me.cmdSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(776, 558)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.panButtons)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCDDB"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WheelTag"
        Me.TopMost = True
        CType(Me.grdCDDB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.panButtons.ResumeLayout(False)
        Me.panButtons.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WebBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents grdCDDB As System.Windows.Forms.DataGridView
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents chkCloseAfterUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents Artist As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Track As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Album As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Year As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboGenre As System.Windows.Forms.ComboBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents prgProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents panButtons As System.Windows.Forms.Panel
End Class
