<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrefs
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
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.lblDebuggerPath = New System.Windows.Forms.Label()
        Me.txtDebuggerPath = New System.Windows.Forms.TextBox()
        Me.btnBrowseDebugger = New System.Windows.Forms.Button()
        Me.lblDebuggerInfo = New System.Windows.Forms.Label()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.chkLaunchDebugger = New System.Windows.Forms.CheckBox()
        Me.chkCacheComplete = New System.Windows.Forms.CheckBox()
        Me.btnLog = New System.Windows.Forms.Button()
        Me.chkShutdownUpload = New System.Windows.Forms.CheckBox()
        Me.lblUndoLimit = New System.Windows.Forms.Label()
        Me.txtUndoLimit = New System.Windows.Forms.NumericUpDown()
        Me.chkAllowOutsideBounds = New System.Windows.Forms.CheckBox()
        CType(Me.txtUndoLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Location = New System.Drawing.Point(333, 235)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 7
        Me.OK_Button.Text = "OK"
        '
        'lblDebuggerPath
        '
        Me.lblDebuggerPath.AutoSize = True
        Me.lblDebuggerPath.Location = New System.Drawing.Point(12, 9)
        Me.lblDebuggerPath.Name = "lblDebuggerPath"
        Me.lblDebuggerPath.Size = New System.Drawing.Size(140, 13)
        Me.lblDebuggerPath.TabIndex = 0
        Me.lblDebuggerPath.Text = "Path to Debugging Browser:"
        '
        'txtDebuggerPath
        '
        Me.txtDebuggerPath.Location = New System.Drawing.Point(12, 25)
        Me.txtDebuggerPath.Name = "txtDebuggerPath"
        Me.txtDebuggerPath.Size = New System.Drawing.Size(307, 20)
        Me.txtDebuggerPath.TabIndex = 1
        '
        'btnBrowseDebugger
        '
        Me.btnBrowseDebugger.Location = New System.Drawing.Point(325, 23)
        Me.btnBrowseDebugger.Name = "btnBrowseDebugger"
        Me.btnBrowseDebugger.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowseDebugger.TabIndex = 2
        Me.btnBrowseDebugger.Text = "Browse"
        Me.btnBrowseDebugger.UseVisualStyleBackColor = True
        '
        'lblDebuggerInfo
        '
        Me.lblDebuggerInfo.AutoSize = True
        Me.lblDebuggerInfo.Location = New System.Drawing.Point(12, 48)
        Me.lblDebuggerInfo.Name = "lblDebuggerInfo"
        Me.lblDebuggerInfo.Size = New System.Drawing.Size(304, 39)
        Me.lblDebuggerInfo.TabIndex = 3
        Me.lblDebuggerInfo.Text = "We recommend the following browsers for debugging (in order):" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1. Google Chrome" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2. Safari"
        '
        'dlgOpen
        '
        Me.dlgOpen.FileName = "Safari.exe"
        '
        'chkLaunchDebugger
        '
        Me.chkLaunchDebugger.AutoSize = True
        Me.chkLaunchDebugger.Location = New System.Drawing.Point(12, 129)
        Me.chkLaunchDebugger.Name = "chkLaunchDebugger"
        Me.chkLaunchDebugger.Size = New System.Drawing.Size(218, 17)
        Me.chkLaunchDebugger.TabIndex = 4
        Me.chkLaunchDebugger.Text = "Launch Debugger Browser after upload?"
        Me.chkLaunchDebugger.UseVisualStyleBackColor = True
        '
        'chkCacheComplete
        '
        Me.chkCacheComplete.AutoSize = True
        Me.chkCacheComplete.Location = New System.Drawing.Point(12, 152)
        Me.chkCacheComplete.Name = "chkCacheComplete"
        Me.chkCacheComplete.Size = New System.Drawing.Size(191, 17)
        Me.chkCacheComplete.TabIndex = 5
        Me.chkCacheComplete.Text = "Show cache complete notifications"
        Me.chkCacheComplete.UseVisualStyleBackColor = True
        '
        'btnLog
        '
        Me.btnLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLog.Location = New System.Drawing.Point(12, 235)
        Me.btnLog.Name = "btnLog"
        Me.btnLog.Size = New System.Drawing.Size(67, 23)
        Me.btnLog.TabIndex = 6
        Me.btnLog.Text = "View Log"
        '
        'chkShutdownUpload
        '
        Me.chkShutdownUpload.AutoSize = True
        Me.chkShutdownUpload.Location = New System.Drawing.Point(12, 175)
        Me.chkShutdownUpload.Name = "chkShutdownUpload"
        Me.chkShutdownUpload.Size = New System.Drawing.Size(307, 17)
        Me.chkShutdownUpload.TabIndex = 8
        Me.chkShutdownUpload.Text = "Close Upload Service when caching to device is completed"
        Me.chkShutdownUpload.UseVisualStyleBackColor = True
        '
        'lblUndoLimit
        '
        Me.lblUndoLimit.AutoSize = True
        Me.lblUndoLimit.Location = New System.Drawing.Point(9, 101)
        Me.lblUndoLimit.Name = "lblUndoLimit"
        Me.lblUndoLimit.Size = New System.Drawing.Size(60, 13)
        Me.lblUndoLimit.TabIndex = 9
        Me.lblUndoLimit.Text = "Undo Limit:"
        '
        'txtUndoLimit
        '
        Me.txtUndoLimit.Location = New System.Drawing.Point(75, 99)
        Me.txtUndoLimit.Name = "txtUndoLimit"
        Me.txtUndoLimit.Size = New System.Drawing.Size(47, 20)
        Me.txtUndoLimit.TabIndex = 11
        '
        'chkAllowOutsideBounds
        '
        Me.chkAllowOutsideBounds.AutoSize = True
        Me.chkAllowOutsideBounds.Location = New System.Drawing.Point(12, 198)
        Me.chkAllowOutsideBounds.Name = "chkAllowOutsideBounds"
        Me.chkAllowOutsideBounds.Size = New System.Drawing.Size(233, 17)
        Me.chkAllowOutsideBounds.TabIndex = 12
        Me.chkAllowOutsideBounds.Text = "Allow moving objects outside page bounds?"
        Me.chkAllowOutsideBounds.UseVisualStyleBackColor = True
        '
        'frmPrefs
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 270)
        Me.Controls.Add(Me.chkAllowOutsideBounds)
        Me.Controls.Add(Me.txtUndoLimit)
        Me.Controls.Add(Me.lblUndoLimit)
        Me.Controls.Add(Me.chkShutdownUpload)
        Me.Controls.Add(Me.btnLog)
        Me.Controls.Add(Me.chkCacheComplete)
        Me.Controls.Add(Me.chkLaunchDebugger)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.lblDebuggerInfo)
        Me.Controls.Add(Me.btnBrowseDebugger)
        Me.Controls.Add(Me.txtDebuggerPath)
        Me.Controls.Add(Me.lblDebuggerPath)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrefs"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Preferences"
        CType(Me.txtUndoLimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents lblDebuggerPath As System.Windows.Forms.Label
    Friend WithEvents txtDebuggerPath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseDebugger As System.Windows.Forms.Button
    Friend WithEvents lblDebuggerInfo As System.Windows.Forms.Label
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkLaunchDebugger As System.Windows.Forms.CheckBox
    Friend WithEvents chkCacheComplete As System.Windows.Forms.CheckBox
    Friend WithEvents btnLog As System.Windows.Forms.Button
    Friend WithEvents chkShutdownUpload As System.Windows.Forms.CheckBox
    Friend WithEvents lblUndoLimit As System.Windows.Forms.Label
    Friend WithEvents txtUndoLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkAllowOutsideBounds As System.Windows.Forms.CheckBox
End Class
