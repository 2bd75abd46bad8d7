<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SoundManager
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
        Me.lstSounds = New System.Windows.Forms.ListView()
        Me.colJoin = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colFilename = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.grpSoundSettings = New System.Windows.Forms.GroupBox()
        Me.btnPlay = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtJoin = New System.Windows.Forms.TextBox()
        Me.lblJoin = New System.Windows.Forms.Label()
        Me.chkStop = New System.Windows.Forms.CheckBox()
        Me.chkLoop = New System.Windows.Forms.CheckBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtFilename = New System.Windows.Forms.TextBox()
        Me.lblFilename = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.dlgFile = New System.Windows.Forms.OpenFileDialog()
        Me.grpSoundSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstSounds
        '
        Me.lstSounds.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstSounds.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colJoin, Me.colName, Me.colFilename})
        Me.lstSounds.FullRowSelect = True
        Me.lstSounds.HideSelection = False
        Me.lstSounds.Location = New System.Drawing.Point(13, 13)
        Me.lstSounds.Name = "lstSounds"
        Me.lstSounds.Size = New System.Drawing.Size(489, 106)
        Me.lstSounds.TabIndex = 0
        Me.lstSounds.UseCompatibleStateImageBehavior = False
        Me.lstSounds.View = System.Windows.Forms.View.Details
        '
        'colJoin
        '
        Me.colJoin.Text = "Join"
        Me.colJoin.Width = 49
        '
        'colName
        '
        Me.colName.Text = "Name"
        Me.colName.Width = 148
        '
        'colFilename
        '
        Me.colFilename.Text = "Filename"
        Me.colFilename.Width = 272
        '
        'grpSoundSettings
        '
        Me.grpSoundSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpSoundSettings.Controls.Add(Me.btnPlay)
        Me.grpSoundSettings.Controls.Add(Me.btnSave)
        Me.grpSoundSettings.Controls.Add(Me.txtJoin)
        Me.grpSoundSettings.Controls.Add(Me.lblJoin)
        Me.grpSoundSettings.Controls.Add(Me.chkStop)
        Me.grpSoundSettings.Controls.Add(Me.chkLoop)
        Me.grpSoundSettings.Controls.Add(Me.btnBrowse)
        Me.grpSoundSettings.Controls.Add(Me.txtFilename)
        Me.grpSoundSettings.Controls.Add(Me.lblFilename)
        Me.grpSoundSettings.Controls.Add(Me.txtName)
        Me.grpSoundSettings.Controls.Add(Me.lblName)
        Me.grpSoundSettings.Enabled = False
        Me.grpSoundSettings.Location = New System.Drawing.Point(12, 154)
        Me.grpSoundSettings.Name = "grpSoundSettings"
        Me.grpSoundSettings.Size = New System.Drawing.Size(489, 106)
        Me.grpSoundSettings.TabIndex = 3
        Me.grpSoundSettings.TabStop = False
        Me.grpSoundSettings.Text = "Sound Settings"
        '
        'btnPlay
        '
        Me.btnPlay.Location = New System.Drawing.Point(415, 17)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(68, 23)
        Me.btnPlay.TabIndex = 4
        Me.btnPlay.Text = "Play"
        Me.btnPlay.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(415, 77)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(68, 23)
        Me.btnSave.TabIndex = 10
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtJoin
        '
        Me.txtJoin.Location = New System.Drawing.Point(343, 19)
        Me.txtJoin.Name = "txtJoin"
        Me.txtJoin.Size = New System.Drawing.Size(66, 20)
        Me.txtJoin.TabIndex = 3
        '
        'lblJoin
        '
        Me.lblJoin.AutoSize = True
        Me.lblJoin.Location = New System.Drawing.Point(308, 22)
        Me.lblJoin.Name = "lblJoin"
        Me.lblJoin.Size = New System.Drawing.Size(29, 13)
        Me.lblJoin.TabIndex = 2
        Me.lblJoin.Text = "Join:"
        '
        'chkStop
        '
        Me.chkStop.AutoSize = True
        Me.chkStop.Location = New System.Drawing.Point(122, 71)
        Me.chkStop.Name = "chkStop"
        Me.chkStop.Size = New System.Drawing.Size(100, 17)
        Me.chkStop.TabIndex = 9
        Me.chkStop.Text = "Stop on release"
        Me.chkStop.UseVisualStyleBackColor = True
        '
        'chkLoop
        '
        Me.chkLoop.AutoSize = True
        Me.chkLoop.Location = New System.Drawing.Point(66, 71)
        Me.chkLoop.Name = "chkLoop"
        Me.chkLoop.Size = New System.Drawing.Size(50, 17)
        Me.chkLoop.TabIndex = 8
        Me.chkLoop.Text = "Loop"
        Me.chkLoop.UseVisualStyleBackColor = True
        '
        'btnBrowse
        '
        Me.btnBrowse.AutoSize = True
        Me.btnBrowse.Location = New System.Drawing.Point(415, 43)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(68, 23)
        Me.btnBrowse.TabIndex = 7
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtFilename
        '
        Me.txtFilename.Location = New System.Drawing.Point(66, 45)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.Size = New System.Drawing.Size(343, 20)
        Me.txtFilename.TabIndex = 6
        '
        'lblFilename
        '
        Me.lblFilename.AutoSize = True
        Me.lblFilename.Location = New System.Drawing.Point(8, 48)
        Me.lblFilename.Name = "lblFilename"
        Me.lblFilename.Size = New System.Drawing.Size(52, 13)
        Me.lblFilename.TabIndex = 5
        Me.lblFilename.Text = "Filename:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(66, 19)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(184, 20)
        Me.txtName.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(21, 22)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(38, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name:"
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Location = New System.Drawing.Point(397, 125)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(105, 23)
        Me.btnNew.TabIndex = 2
        Me.btnNew.Text = "Add New Sound"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Enabled = False
        Me.btnDelete.Location = New System.Drawing.Point(13, 125)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(105, 23)
        Me.btnDelete.TabIndex = 1
        Me.btnDelete.Text = "Delete Selected"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'dlgFile
        '
        Me.dlgFile.DefaultExt = "mp3"
        Me.dlgFile.Filter = "MP3 Files|*.mp3"
        Me.dlgFile.Title = "Select MP3 audio file"
        '
        'SoundManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 272)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.grpSoundSettings)
        Me.Controls.Add(Me.lstSounds)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(514, 272)
        Me.Name = "SoundManager"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sound Manager"
        Me.TopMost = True
        Me.grpSoundSettings.ResumeLayout(False)
        Me.grpSoundSettings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstSounds As System.Windows.Forms.ListView
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colJoin As System.Windows.Forms.ColumnHeader
    Friend WithEvents colFilename As System.Windows.Forms.ColumnHeader
    Friend WithEvents grpSoundSettings As System.Windows.Forms.GroupBox
    Friend WithEvents txtJoin As System.Windows.Forms.TextBox
    Friend WithEvents lblJoin As System.Windows.Forms.Label
    Friend WithEvents chkStop As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoop As System.Windows.Forms.CheckBox
    Friend WithEvents txtFilename As System.Windows.Forms.TextBox
    Friend WithEvents lblFilename As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents dlgFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnPlay As System.Windows.Forms.Button
End Class
