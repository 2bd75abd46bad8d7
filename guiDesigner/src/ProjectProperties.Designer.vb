<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectProperties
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProjectProperties))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.grpPageSize = New System.Windows.Forms.GroupBox()
        Me.cboPositioning = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.picLandscape = New System.Windows.Forms.PictureBox()
        Me.picPortrait = New System.Windows.Forms.PictureBox()
        Me.cboCommon = New System.Windows.Forms.ComboBox()
        Me.lblCommon = New System.Windows.Forms.Label()
        Me.txtLandscapeH = New System.Windows.Forms.TextBox()
        Me.lblLandscapeH = New System.Windows.Forms.Label()
        Me.txtLandscapeW = New System.Windows.Forms.TextBox()
        Me.lblLandscapeW = New System.Windows.Forms.Label()
        Me.lblLandscape = New System.Windows.Forms.Label()
        Me.txtPortraitH = New System.Windows.Forms.TextBox()
        Me.lblPortraitH = New System.Windows.Forms.Label()
        Me.txtPortraitW = New System.Windows.Forms.TextBox()
        Me.lblPortraitW = New System.Windows.Forms.Label()
        Me.lblPortrait = New System.Windows.Forms.Label()
        Me.txtDesigner = New System.Windows.Forms.TextBox()
        Me.lblDesigner = New System.Windows.Forms.Label()
        Me.txtImageDir = New System.Windows.Forms.TextBox()
        Me.lblImageDir = New System.Windows.Forms.Label()
        Me.btnImageDir = New System.Windows.Forms.Button()
        Me.dlgImageDir = New System.Windows.Forms.FolderBrowserDialog()
        Me.chkDebugMode = New System.Windows.Forms.CheckBox()
        Me.btnGlobalTokens = New System.Windows.Forms.Button()
        Me.btnScriptManager = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpPageSize.SuspendLayout()
        CType(Me.picLandscape, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPortrait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(130, 371)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 11
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(86, 10)
        Me.txtName.Margin = New System.Windows.Forms.Padding(2)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(180, 20)
        Me.txtName.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(9, 11)
        Me.lblName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(74, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Project Name:"
        '
        'grpPageSize
        '
        Me.grpPageSize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPageSize.Controls.Add(Me.cboPositioning)
        Me.grpPageSize.Controls.Add(Me.Label1)
        Me.grpPageSize.Controls.Add(Me.picLandscape)
        Me.grpPageSize.Controls.Add(Me.picPortrait)
        Me.grpPageSize.Controls.Add(Me.cboCommon)
        Me.grpPageSize.Controls.Add(Me.lblCommon)
        Me.grpPageSize.Controls.Add(Me.txtLandscapeH)
        Me.grpPageSize.Controls.Add(Me.lblLandscapeH)
        Me.grpPageSize.Controls.Add(Me.txtLandscapeW)
        Me.grpPageSize.Controls.Add(Me.lblLandscapeW)
        Me.grpPageSize.Controls.Add(Me.lblLandscape)
        Me.grpPageSize.Controls.Add(Me.txtPortraitH)
        Me.grpPageSize.Controls.Add(Me.lblPortraitH)
        Me.grpPageSize.Controls.Add(Me.txtPortraitW)
        Me.grpPageSize.Controls.Add(Me.lblPortraitW)
        Me.grpPageSize.Controls.Add(Me.lblPortrait)
        Me.grpPageSize.Location = New System.Drawing.Point(9, 98)
        Me.grpPageSize.Margin = New System.Windows.Forms.Padding(2)
        Me.grpPageSize.Name = "grpPageSize"
        Me.grpPageSize.Padding = New System.Windows.Forms.Padding(2)
        Me.grpPageSize.Size = New System.Drawing.Size(268, 184)
        Me.grpPageSize.TabIndex = 7
        Me.grpPageSize.TabStop = False
        Me.grpPageSize.Text = "Page Size and Positioning"
        '
        'cboPositioning
        '
        Me.cboPositioning.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPositioning.FormattingEnabled = True
        Me.cboPositioning.Items.AddRange(New Object() {"Scale to fit screen", "Anchor top-left", "Anchor top-center", "Anchor top-right", "Center on screen", "Anchor bottom-left", "Anchor bottom-center", "Anchor bottom-right"})
        Me.cboPositioning.Location = New System.Drawing.Point(77, 150)
        Me.cboPositioning.Margin = New System.Windows.Forms.Padding(2)
        Me.cboPositioning.Name = "cboPositioning"
        Me.cboPositioning.Size = New System.Drawing.Size(180, 21)
        Me.cboPositioning.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 153)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 26)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Positioning:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Android only)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picLandscape
        '
        Me.picLandscape.Image = CType(resources.GetObject("picLandscape.Image"), System.Drawing.Image)
        Me.picLandscape.Location = New System.Drawing.Point(184, 113)
        Me.picLandscape.Margin = New System.Windows.Forms.Padding(2)
        Me.picLandscape.Name = "picLandscape"
        Me.picLandscape.Size = New System.Drawing.Size(17, 15)
        Me.picLandscape.TabIndex = 13
        Me.picLandscape.TabStop = False
        '
        'picPortrait
        '
        Me.picPortrait.Image = CType(resources.GetObject("picPortrait.Image"), System.Drawing.Image)
        Me.picPortrait.Location = New System.Drawing.Point(184, 67)
        Me.picPortrait.Margin = New System.Windows.Forms.Padding(2)
        Me.picPortrait.Name = "picPortrait"
        Me.picPortrait.Size = New System.Drawing.Size(15, 17)
        Me.picPortrait.TabIndex = 12
        Me.picPortrait.TabStop = False
        '
        'cboCommon
        '
        Me.cboCommon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCommon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCommon.FormattingEnabled = True
        Me.cboCommon.Items.AddRange(New Object() {"Custom...", "iPhone5/iPod Touch Gen 4 (568 x 320)", "iPhone/iPod Touch (480 x 320)", "iPad (All Generations including Mini) (1024 x 768)", "800 x 600", "640 x 480", "320 x 240"})
        Me.cboCommon.Location = New System.Drawing.Point(77, 22)
        Me.cboCommon.Margin = New System.Windows.Forms.Padding(2)
        Me.cboCommon.Name = "cboCommon"
        Me.cboCommon.Size = New System.Drawing.Size(180, 21)
        Me.cboCommon.TabIndex = 1
        '
        'lblCommon
        '
        Me.lblCommon.AutoSize = True
        Me.lblCommon.Location = New System.Drawing.Point(19, 24)
        Me.lblCommon.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCommon.Name = "lblCommon"
        Me.lblCommon.Size = New System.Drawing.Size(51, 13)
        Me.lblCommon.TabIndex = 0
        Me.lblCommon.Text = "Common:"
        '
        'txtLandscapeH
        '
        Me.txtLandscapeH.Location = New System.Drawing.Point(140, 113)
        Me.txtLandscapeH.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLandscapeH.Name = "txtLandscapeH"
        Me.txtLandscapeH.Size = New System.Drawing.Size(33, 20)
        Me.txtLandscapeH.TabIndex = 11
        Me.txtLandscapeH.Text = "0"
        Me.txtLandscapeH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLandscapeH
        '
        Me.lblLandscapeH.AutoSize = True
        Me.lblLandscapeH.Location = New System.Drawing.Point(119, 115)
        Me.lblLandscapeH.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLandscapeH.Name = "lblLandscapeH"
        Me.lblLandscapeH.Size = New System.Drawing.Size(18, 13)
        Me.lblLandscapeH.TabIndex = 10
        Me.lblLandscapeH.Text = "H:"
        '
        'txtLandscapeW
        '
        Me.txtLandscapeW.Location = New System.Drawing.Point(77, 113)
        Me.txtLandscapeW.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLandscapeW.Name = "txtLandscapeW"
        Me.txtLandscapeW.Size = New System.Drawing.Size(33, 20)
        Me.txtLandscapeW.TabIndex = 9
        Me.txtLandscapeW.Text = "0"
        Me.txtLandscapeW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLandscapeW
        '
        Me.lblLandscapeW.AutoSize = True
        Me.lblLandscapeW.Location = New System.Drawing.Point(55, 115)
        Me.lblLandscapeW.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLandscapeW.Name = "lblLandscapeW"
        Me.lblLandscapeW.Size = New System.Drawing.Size(21, 13)
        Me.lblLandscapeW.TabIndex = 8
        Me.lblLandscapeW.Text = "W:"
        '
        'lblLandscape
        '
        Me.lblLandscape.AutoSize = True
        Me.lblLandscape.Location = New System.Drawing.Point(8, 96)
        Me.lblLandscape.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLandscape.Name = "lblLandscape"
        Me.lblLandscape.Size = New System.Drawing.Size(63, 13)
        Me.lblLandscape.TabIndex = 7
        Me.lblLandscape.Text = "Landscape:"
        '
        'txtPortraitH
        '
        Me.txtPortraitH.Location = New System.Drawing.Point(140, 67)
        Me.txtPortraitH.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPortraitH.Name = "txtPortraitH"
        Me.txtPortraitH.Size = New System.Drawing.Size(33, 20)
        Me.txtPortraitH.TabIndex = 6
        Me.txtPortraitH.Text = "0"
        Me.txtPortraitH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPortraitH
        '
        Me.lblPortraitH.AutoSize = True
        Me.lblPortraitH.Location = New System.Drawing.Point(119, 69)
        Me.lblPortraitH.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPortraitH.Name = "lblPortraitH"
        Me.lblPortraitH.Size = New System.Drawing.Size(18, 13)
        Me.lblPortraitH.TabIndex = 5
        Me.lblPortraitH.Text = "H:"
        '
        'txtPortraitW
        '
        Me.txtPortraitW.Location = New System.Drawing.Point(77, 67)
        Me.txtPortraitW.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPortraitW.Name = "txtPortraitW"
        Me.txtPortraitW.Size = New System.Drawing.Size(33, 20)
        Me.txtPortraitW.TabIndex = 4
        Me.txtPortraitW.Text = "0"
        Me.txtPortraitW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPortraitW
        '
        Me.lblPortraitW.AutoSize = True
        Me.lblPortraitW.Location = New System.Drawing.Point(55, 69)
        Me.lblPortraitW.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPortraitW.Name = "lblPortraitW"
        Me.lblPortraitW.Size = New System.Drawing.Size(21, 13)
        Me.lblPortraitW.TabIndex = 3
        Me.lblPortraitW.Text = "W:"
        '
        'lblPortrait
        '
        Me.lblPortrait.AutoSize = True
        Me.lblPortrait.Location = New System.Drawing.Point(26, 50)
        Me.lblPortrait.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPortrait.Name = "lblPortrait"
        Me.lblPortrait.Size = New System.Drawing.Size(43, 13)
        Me.lblPortrait.TabIndex = 2
        Me.lblPortrait.Text = "Portrait:"
        '
        'txtDesigner
        '
        Me.txtDesigner.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDesigner.Location = New System.Drawing.Point(86, 32)
        Me.txtDesigner.Margin = New System.Windows.Forms.Padding(2)
        Me.txtDesigner.Name = "txtDesigner"
        Me.txtDesigner.Size = New System.Drawing.Size(180, 20)
        Me.txtDesigner.TabIndex = 3
        '
        'lblDesigner
        '
        Me.lblDesigner.AutoSize = True
        Me.lblDesigner.Location = New System.Drawing.Point(30, 34)
        Me.lblDesigner.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDesigner.Name = "lblDesigner"
        Me.lblDesigner.Size = New System.Drawing.Size(52, 13)
        Me.lblDesigner.TabIndex = 2
        Me.lblDesigner.Text = "Designer:"
        '
        'txtImageDir
        '
        Me.txtImageDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtImageDir.Location = New System.Drawing.Point(86, 55)
        Me.txtImageDir.Margin = New System.Windows.Forms.Padding(2)
        Me.txtImageDir.Name = "txtImageDir"
        Me.txtImageDir.Size = New System.Drawing.Size(180, 20)
        Me.txtImageDir.TabIndex = 5
        '
        'lblImageDir
        '
        Me.lblImageDir.AutoSize = True
        Me.lblImageDir.Location = New System.Drawing.Point(15, 58)
        Me.lblImageDir.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblImageDir.Name = "lblImageDir"
        Me.lblImageDir.Size = New System.Drawing.Size(68, 13)
        Me.lblImageDir.TabIndex = 4
        Me.lblImageDir.Text = "Asset Folder:"
        '
        'btnImageDir
        '
        Me.btnImageDir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImageDir.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnImageDir.Location = New System.Drawing.Point(210, 79)
        Me.btnImageDir.Margin = New System.Windows.Forms.Padding(2)
        Me.btnImageDir.Name = "btnImageDir"
        Me.btnImageDir.Size = New System.Drawing.Size(56, 19)
        Me.btnImageDir.TabIndex = 6
        Me.btnImageDir.Text = "Browse"
        Me.btnImageDir.UseVisualStyleBackColor = True
        '
        'chkDebugMode
        '
        Me.chkDebugMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDebugMode.AutoSize = True
        Me.chkDebugMode.Location = New System.Drawing.Point(155, 345)
        Me.chkDebugMode.Name = "chkDebugMode"
        Me.chkDebugMode.Size = New System.Drawing.Size(124, 17)
        Me.chkDebugMode.TabIndex = 10
        Me.chkDebugMode.Text = "Enable Debug Mode"
        Me.chkDebugMode.UseVisualStyleBackColor = True
        '
        'btnGlobalTokens
        '
        Me.btnGlobalTokens.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGlobalTokens.Location = New System.Drawing.Point(9, 287)
        Me.btnGlobalTokens.Name = "btnGlobalTokens"
        Me.btnGlobalTokens.Size = New System.Drawing.Size(270, 23)
        Me.btnGlobalTokens.TabIndex = 8
        Me.btnGlobalTokens.Text = "Global Token Manager"
        Me.btnGlobalTokens.UseVisualStyleBackColor = True
        '
        'btnScriptManager
        '
        Me.btnScriptManager.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnScriptManager.Location = New System.Drawing.Point(9, 316)
        Me.btnScriptManager.Name = "btnScriptManager"
        Me.btnScriptManager.Size = New System.Drawing.Size(270, 23)
        Me.btnScriptManager.TabIndex = 9
        Me.btnScriptManager.Text = "Script Manager"
        Me.btnScriptManager.UseVisualStyleBackColor = True
        '
        'ProjectProperties
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(288, 412)
        Me.Controls.Add(Me.btnScriptManager)
        Me.Controls.Add(Me.btnGlobalTokens)
        Me.Controls.Add(Me.btnImageDir)
        Me.Controls.Add(Me.txtImageDir)
        Me.Controls.Add(Me.lblImageDir)
        Me.Controls.Add(Me.chkDebugMode)
        Me.Controls.Add(Me.txtDesigner)
        Me.Controls.Add(Me.lblDesigner)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.grpPageSize)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(304, 446)
        Me.Name = "ProjectProperties"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Project Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpPageSize.ResumeLayout(False)
        Me.grpPageSize.PerformLayout()
        CType(Me.picLandscape, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPortrait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents grpPageSize As System.Windows.Forms.GroupBox
    Friend WithEvents txtPortraitH As System.Windows.Forms.TextBox
    Friend WithEvents lblPortraitH As System.Windows.Forms.Label
    Friend WithEvents txtPortraitW As System.Windows.Forms.TextBox
    Friend WithEvents lblPortraitW As System.Windows.Forms.Label
    Friend WithEvents lblPortrait As System.Windows.Forms.Label
    Friend WithEvents txtLandscapeH As System.Windows.Forms.TextBox
    Friend WithEvents lblLandscapeH As System.Windows.Forms.Label
    Friend WithEvents txtLandscapeW As System.Windows.Forms.TextBox
    Friend WithEvents lblLandscapeW As System.Windows.Forms.Label
    Friend WithEvents lblLandscape As System.Windows.Forms.Label
    Friend WithEvents txtDesigner As System.Windows.Forms.TextBox
    Friend WithEvents lblDesigner As System.Windows.Forms.Label
    Friend WithEvents cboCommon As System.Windows.Forms.ComboBox
    Friend WithEvents lblCommon As System.Windows.Forms.Label
    Friend WithEvents txtImageDir As System.Windows.Forms.TextBox
    Friend WithEvents lblImageDir As System.Windows.Forms.Label
    Friend WithEvents btnImageDir As System.Windows.Forms.Button
    Friend WithEvents dlgImageDir As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents picLandscape As System.Windows.Forms.PictureBox
    Friend WithEvents picPortrait As System.Windows.Forms.PictureBox
    Friend WithEvents chkDebugMode As System.Windows.Forms.CheckBox
    Friend WithEvents btnGlobalTokens As System.Windows.Forms.Button
    Friend WithEvents btnScriptManager As System.Windows.Forms.Button
    Friend WithEvents cboPositioning As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
