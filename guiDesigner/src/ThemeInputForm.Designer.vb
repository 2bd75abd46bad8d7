<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThemeInputForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ThemeInputForm))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.grpPreview = New System.Windows.Forms.GroupBox()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.lblHeight = New System.Windows.Forms.Label()
        Me.txtWidth = New System.Windows.Forms.TextBox()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.txtPreviewText = New System.Windows.Forms.TextBox()
        Me.lblPreviewText = New System.Windows.Forms.Label()
        Me.grpText = New System.Windows.Forms.GroupBox()
        Me.chkUnderline = New System.Windows.Forms.CheckBox()
        Me.lblFontName = New System.Windows.Forms.Label()
        Me.btnFontSystem = New System.Windows.Forms.Button()
        Me.btnFontDevice = New System.Windows.Forms.Button()
        Me.lblAlignmentVal = New System.Windows.Forms.Label()
        Me.alignTool = New guiDesigner.AlignmentTool()
        Me.picTextColor = New System.Windows.Forms.PictureBox()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.lblAlignment = New System.Windows.Forms.Label()
        Me.lblPt = New System.Windows.Forms.Label()
        Me.txtSize = New System.Windows.Forms.TextBox()
        Me.lblSize = New System.Windows.Forms.Label()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.dlgFile = New System.Windows.Forms.OpenFileDialog()
        Me.grpAppearance = New System.Windows.Forms.GroupBox()
        Me.lblPX = New System.Windows.Forms.Label()
        Me.txtBorderSize = New System.Windows.Forms.TextBox()
        Me.lblBorderSize = New System.Windows.Forms.Label()
        Me.picBorderColor = New System.Windows.Forms.PictureBox()
        Me.lblBorderColor = New System.Windows.Forms.Label()
        Me.picBGColor = New System.Windows.Forms.PictureBox()
        Me.lblBGColor = New System.Windows.Forms.Label()
        Me.chkTransparent = New System.Windows.Forms.CheckBox()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.dlgFont = New System.Windows.Forms.FontDialog()
        Me.PreviewHost = New System.Windows.Forms.Integration.ElementHost()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpPreview.SuspendLayout()
        Me.grpText.SuspendLayout()
        CType(Me.picTextColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAppearance.SuspendLayout()
        CType(Me.picBorderColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBGColor, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(380, 274)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 5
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
        Me.Cancel_Button.TabIndex = 0
        Me.Cancel_Button.Text = "Cancel"
        '
        'grpPreview
        '
        Me.grpPreview.Controls.Add(Me.txtHeight)
        Me.grpPreview.Controls.Add(Me.lblHeight)
        Me.grpPreview.Controls.Add(Me.txtWidth)
        Me.grpPreview.Controls.Add(Me.lblWidth)
        Me.grpPreview.Controls.Add(Me.txtPreviewText)
        Me.grpPreview.Controls.Add(Me.lblPreviewText)
        Me.grpPreview.Location = New System.Drawing.Point(277, 83)
        Me.grpPreview.Margin = New System.Windows.Forms.Padding(2)
        Me.grpPreview.Name = "grpPreview"
        Me.grpPreview.Padding = New System.Windows.Forms.Padding(2)
        Me.grpPreview.Size = New System.Drawing.Size(245, 70)
        Me.grpPreview.TabIndex = 4
        Me.grpPreview.TabStop = False
        Me.grpPreview.Text = "Preview"
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(125, 43)
        Me.txtHeight.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(30, 20)
        Me.txtHeight.TabIndex = 5
        Me.txtHeight.Text = "50"
        Me.txtHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHeight
        '
        Me.lblHeight.AutoSize = True
        Me.lblHeight.Location = New System.Drawing.Point(80, 45)
        Me.lblHeight.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(41, 13)
        Me.lblHeight.TabIndex = 4
        Me.lblHeight.Text = "Height:"
        '
        'txtWidth
        '
        Me.txtWidth.Location = New System.Drawing.Point(46, 43)
        Me.txtWidth.Margin = New System.Windows.Forms.Padding(2)
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(30, 20)
        Me.txtWidth.TabIndex = 3
        Me.txtWidth.Text = "80"
        Me.txtWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblWidth
        '
        Me.lblWidth.AutoSize = True
        Me.lblWidth.Location = New System.Drawing.Point(4, 45)
        Me.lblWidth.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(38, 13)
        Me.lblWidth.TabIndex = 2
        Me.lblWidth.Text = "Width:"
        '
        'txtPreviewText
        '
        Me.txtPreviewText.Location = New System.Drawing.Point(46, 20)
        Me.txtPreviewText.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPreviewText.Name = "txtPreviewText"
        Me.txtPreviewText.Size = New System.Drawing.Size(186, 20)
        Me.txtPreviewText.TabIndex = 1
        Me.txtPreviewText.Text = "Text"
        '
        'lblPreviewText
        '
        Me.lblPreviewText.AutoSize = True
        Me.lblPreviewText.Location = New System.Drawing.Point(11, 23)
        Me.lblPreviewText.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPreviewText.Name = "lblPreviewText"
        Me.lblPreviewText.Size = New System.Drawing.Size(31, 13)
        Me.lblPreviewText.TabIndex = 0
        Me.lblPreviewText.Text = "Text:"
        '
        'grpText
        '
        Me.grpText.Controls.Add(Me.chkUnderline)
        Me.grpText.Controls.Add(Me.lblFontName)
        Me.grpText.Controls.Add(Me.btnFontSystem)
        Me.grpText.Controls.Add(Me.btnFontDevice)
        Me.grpText.Controls.Add(Me.lblAlignmentVal)
        Me.grpText.Controls.Add(Me.alignTool)
        Me.grpText.Controls.Add(Me.picTextColor)
        Me.grpText.Controls.Add(Me.lblColor)
        Me.grpText.Controls.Add(Me.lblAlignment)
        Me.grpText.Controls.Add(Me.lblPt)
        Me.grpText.Controls.Add(Me.txtSize)
        Me.grpText.Controls.Add(Me.lblSize)
        Me.grpText.Controls.Add(Me.lblFont)
        Me.grpText.Location = New System.Drawing.Point(11, 34)
        Me.grpText.Margin = New System.Windows.Forms.Padding(2)
        Me.grpText.Name = "grpText"
        Me.grpText.Padding = New System.Windows.Forms.Padding(2)
        Me.grpText.Size = New System.Drawing.Size(262, 149)
        Me.grpText.TabIndex = 2
        Me.grpText.TabStop = False
        Me.grpText.Text = "Text"
        '
        'chkUnderline
        '
        Me.chkUnderline.AutoSize = True
        Me.chkUnderline.Location = New System.Drawing.Point(52, 126)
        Me.chkUnderline.Name = "chkUnderline"
        Me.chkUnderline.Size = New System.Drawing.Size(71, 17)
        Me.chkUnderline.TabIndex = 54
        Me.chkUnderline.Text = "Underline"
        Me.chkUnderline.UseVisualStyleBackColor = True
        '
        'lblFontName
        '
        Me.lblFontName.Location = New System.Drawing.Point(52, 45)
        Me.lblFontName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFontName.Name = "lblFontName"
        Me.lblFontName.Size = New System.Drawing.Size(204, 19)
        Me.lblFontName.TabIndex = 53
        Me.lblFontName.Text = "FontFamily-Style"
        '
        'btnFontSystem
        '
        Me.btnFontSystem.Location = New System.Drawing.Point(124, 14)
        Me.btnFontSystem.Name = "btnFontSystem"
        Me.btnFontSystem.Size = New System.Drawing.Size(129, 23)
        Me.btnFontSystem.TabIndex = 52
        Me.btnFontSystem.Text = "Windows Font Chooser"
        Me.btnFontSystem.UseVisualStyleBackColor = True
        '
        'btnFontDevice
        '
        Me.btnFontDevice.Location = New System.Drawing.Point(4, 14)
        Me.btnFontDevice.Name = "btnFontDevice"
        Me.btnFontDevice.Size = New System.Drawing.Size(118, 23)
        Me.btnFontDevice.TabIndex = 51
        Me.btnFontDevice.Text = "Device Font Chooser"
        Me.btnFontDevice.UseVisualStyleBackColor = True
        '
        'lblAlignmentVal
        '
        Me.lblAlignmentVal.Location = New System.Drawing.Point(87, 110)
        Me.lblAlignmentVal.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAlignmentVal.Name = "lblAlignmentVal"
        Me.lblAlignmentVal.Size = New System.Drawing.Size(92, 16)
        Me.lblAlignmentVal.TabIndex = 9
        Me.lblAlignmentVal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'alignTool
        '
        Me.alignTool.BackColor = System.Drawing.Color.Transparent
        Me.alignTool.BackgroundImage = CType(resources.GetObject("alignTool.BackgroundImage"), System.Drawing.Image)
        Me.alignTool.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.alignTool.Location = New System.Drawing.Point(186, 69)
        Me.alignTool.Margin = New System.Windows.Forms.Padding(2)
        Me.alignTool.Name = "alignTool"
        Me.alignTool.OffImage = CType(resources.GetObject("alignTool.OffImage"), System.Drawing.Image)
        Me.alignTool.OnImage = CType(resources.GetObject("alignTool.OnImage"), System.Drawing.Image)
        Me.alignTool.SelectedAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.alignTool.SelectedAlignmentH = System.Windows.HorizontalAlignment.Center
        Me.alignTool.SelectedAlignmentV = System.Windows.VerticalAlignment.Center
        Me.alignTool.Size = New System.Drawing.Size(71, 71)
        Me.alignTool.TabIndex = 8
        '
        'picTextColor
        '
        Me.picTextColor.BackColor = System.Drawing.Color.White
        Me.picTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTextColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picTextColor.Location = New System.Drawing.Point(52, 91)
        Me.picTextColor.Margin = New System.Windows.Forms.Padding(2)
        Me.picTextColor.Name = "picTextColor"
        Me.picTextColor.Size = New System.Drawing.Size(27, 27)
        Me.picTextColor.TabIndex = 18
        Me.picTextColor.TabStop = False
        '
        'lblColor
        '
        Me.lblColor.AutoSize = True
        Me.lblColor.Location = New System.Drawing.Point(14, 97)
        Me.lblColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(34, 13)
        Me.lblColor.TabIndex = 6
        Me.lblColor.Text = "Color:"
        '
        'lblAlignment
        '
        Me.lblAlignment.AutoSize = True
        Me.lblAlignment.Location = New System.Drawing.Point(124, 90)
        Me.lblAlignment.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAlignment.Name = "lblAlignment"
        Me.lblAlignment.Size = New System.Drawing.Size(56, 13)
        Me.lblAlignment.TabIndex = 7
        Me.lblAlignment.Text = "Alignment:"
        '
        'lblPt
        '
        Me.lblPt.AutoSize = True
        Me.lblPt.Location = New System.Drawing.Point(79, 69)
        Me.lblPt.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPt.Name = "lblPt"
        Me.lblPt.Size = New System.Drawing.Size(16, 13)
        Me.lblPt.TabIndex = 4
        Me.lblPt.Text = "pt"
        '
        'txtSize
        '
        Me.txtSize.Location = New System.Drawing.Point(52, 67)
        Me.txtSize.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSize.Name = "txtSize"
        Me.txtSize.Size = New System.Drawing.Size(26, 20)
        Me.txtSize.TabIndex = 3
        Me.txtSize.Text = "12"
        Me.txtSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSize
        '
        Me.lblSize.AutoSize = True
        Me.lblSize.Location = New System.Drawing.Point(18, 69)
        Me.lblSize.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(30, 13)
        Me.lblSize.TabIndex = 2
        Me.lblSize.Text = "Size:"
        '
        'lblFont
        '
        Me.lblFont.AutoSize = True
        Me.lblFont.Location = New System.Drawing.Point(17, 45)
        Me.lblFont.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(31, 13)
        Me.lblFont.TabIndex = 0
        Me.lblFont.Text = "Font:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(63, 9)
        Me.txtName.Margin = New System.Windows.Forms.Padding(2)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(186, 20)
        Me.txtName.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(21, 12)
        Me.lblName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(38, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name:"
        '
        'dlgColor
        '
        Me.dlgColor.FullOpen = True
        '
        'dlgFile
        '
        Me.dlgFile.DefaultExt = "png"
        Me.dlgFile.Title = "Select background image"
        '
        'grpAppearance
        '
        Me.grpAppearance.Controls.Add(Me.lblPX)
        Me.grpAppearance.Controls.Add(Me.txtBorderSize)
        Me.grpAppearance.Controls.Add(Me.lblBorderSize)
        Me.grpAppearance.Controls.Add(Me.picBorderColor)
        Me.grpAppearance.Controls.Add(Me.lblBorderColor)
        Me.grpAppearance.Controls.Add(Me.picBGColor)
        Me.grpAppearance.Controls.Add(Me.lblBGColor)
        Me.grpAppearance.Controls.Add(Me.chkTransparent)
        Me.grpAppearance.Location = New System.Drawing.Point(278, 6)
        Me.grpAppearance.Name = "grpAppearance"
        Me.grpAppearance.Size = New System.Drawing.Size(244, 73)
        Me.grpAppearance.TabIndex = 3
        Me.grpAppearance.TabStop = False
        Me.grpAppearance.Text = "Appearance"
        '
        'lblPX
        '
        Me.lblPX.AutoSize = True
        Me.lblPX.Location = New System.Drawing.Point(169, 47)
        Me.lblPX.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPX.Name = "lblPX"
        Me.lblPX.Size = New System.Drawing.Size(18, 13)
        Me.lblPX.TabIndex = 5
        Me.lblPX.Text = "px"
        '
        'txtBorderSize
        '
        Me.txtBorderSize.Location = New System.Drawing.Point(142, 44)
        Me.txtBorderSize.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBorderSize.Name = "txtBorderSize"
        Me.txtBorderSize.Size = New System.Drawing.Size(26, 20)
        Me.txtBorderSize.TabIndex = 4
        Me.txtBorderSize.Text = "1"
        Me.txtBorderSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBorderSize
        '
        Me.lblBorderSize.AutoSize = True
        Me.lblBorderSize.Location = New System.Drawing.Point(108, 47)
        Me.lblBorderSize.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBorderSize.Name = "lblBorderSize"
        Me.lblBorderSize.Size = New System.Drawing.Size(30, 13)
        Me.lblBorderSize.TabIndex = 3
        Me.lblBorderSize.Text = "Size:"
        '
        'picBorderColor
        '
        Me.picBorderColor.BackColor = System.Drawing.Color.White
        Me.picBorderColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBorderColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBorderColor.Location = New System.Drawing.Point(77, 41)
        Me.picBorderColor.Margin = New System.Windows.Forms.Padding(2)
        Me.picBorderColor.Name = "picBorderColor"
        Me.picBorderColor.Size = New System.Drawing.Size(27, 27)
        Me.picBorderColor.TabIndex = 46
        Me.picBorderColor.TabStop = False
        '
        'lblBorderColor
        '
        Me.lblBorderColor.AutoSize = True
        Me.lblBorderColor.Location = New System.Drawing.Point(5, 47)
        Me.lblBorderColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBorderColor.Name = "lblBorderColor"
        Me.lblBorderColor.Size = New System.Drawing.Size(68, 13)
        Me.lblBorderColor.TabIndex = 2
        Me.lblBorderColor.Text = "Border Color:"
        '
        'picBGColor
        '
        Me.picBGColor.BackColor = System.Drawing.Color.White
        Me.picBGColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBGColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBGColor.Location = New System.Drawing.Point(77, 10)
        Me.picBGColor.Margin = New System.Windows.Forms.Padding(2)
        Me.picBGColor.Name = "picBGColor"
        Me.picBGColor.Size = New System.Drawing.Size(27, 27)
        Me.picBGColor.TabIndex = 44
        Me.picBGColor.TabStop = False
        '
        'lblBGColor
        '
        Me.lblBGColor.AutoSize = True
        Me.lblBGColor.Location = New System.Drawing.Point(21, 17)
        Me.lblBGColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBGColor.Name = "lblBGColor"
        Me.lblBGColor.Size = New System.Drawing.Size(52, 13)
        Me.lblBGColor.TabIndex = 0
        Me.lblBGColor.Text = "BG Color:"
        '
        'chkTransparent
        '
        Me.chkTransparent.AutoSize = True
        Me.chkTransparent.Location = New System.Drawing.Point(112, 16)
        Me.chkTransparent.Margin = New System.Windows.Forms.Padding(2)
        Me.chkTransparent.Name = "chkTransparent"
        Me.chkTransparent.Size = New System.Drawing.Size(83, 17)
        Me.chkTransparent.TabIndex = 1
        Me.chkTransparent.Text = "Transparent"
        Me.chkTransparent.UseVisualStyleBackColor = True
        '
        'lblWarning
        '
        Me.lblWarning.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.Location = New System.Drawing.Point(11, 271)
        Me.lblWarning.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(253, 40)
        Me.lblWarning.TabIndex = 52
        Me.lblWarning.Text = "Warning: Selected font is not available on your PC." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Preview shape and size are a" & _
    "pproximate."
        Me.lblWarning.Visible = False
        '
        'dlgFont
        '
        Me.dlgFont.FontMustExist = True
        '
        'PreviewHost
        '
        Me.PreviewHost.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PreviewHost.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PreviewHost.Location = New System.Drawing.Point(11, 188)
        Me.PreviewHost.Name = "PreviewHost"
        Me.PreviewHost.Size = New System.Drawing.Size(515, 80)
        Me.PreviewHost.TabIndex = 53
        Me.PreviewHost.Text = "ElementHost1"
        Me.PreviewHost.Child = Nothing
        '
        'ThemeInputForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(538, 315)
        Me.Controls.Add(Me.PreviewHost)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.grpAppearance)
        Me.Controls.Add(Me.grpPreview)
        Me.Controls.Add(Me.grpText)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(546, 349)
        Me.Name = "ThemeInputForm"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Input Field Theme Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpPreview.ResumeLayout(False)
        Me.grpPreview.PerformLayout()
        Me.grpText.ResumeLayout(False)
        Me.grpText.PerformLayout()
        CType(Me.picTextColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAppearance.ResumeLayout(False)
        Me.grpAppearance.PerformLayout()
        CType(Me.picBorderColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBGColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents grpPreview As System.Windows.Forms.GroupBox
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents txtPreviewText As System.Windows.Forms.TextBox
    Friend WithEvents lblPreviewText As System.Windows.Forms.Label
    Friend WithEvents grpText As System.Windows.Forms.GroupBox
    Friend WithEvents lblAlignmentVal As System.Windows.Forms.Label
    Friend WithEvents alignTool As guiDesigner.AlignmentTool
    Friend WithEvents lblAlignment As System.Windows.Forms.Label
    Friend WithEvents lblColor As System.Windows.Forms.Label
    Friend WithEvents picTextColor As System.Windows.Forms.PictureBox
    Friend WithEvents lblPt As System.Windows.Forms.Label
    Friend WithEvents txtSize As System.Windows.Forms.TextBox
    Friend WithEvents lblSize As System.Windows.Forms.Label
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents dlgColor As System.Windows.Forms.ColorDialog
    Friend WithEvents dlgFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents grpAppearance As System.Windows.Forms.GroupBox
    Friend WithEvents lblPX As System.Windows.Forms.Label
    Friend WithEvents txtBorderSize As System.Windows.Forms.TextBox
    Friend WithEvents lblBorderSize As System.Windows.Forms.Label
    Friend WithEvents picBorderColor As System.Windows.Forms.PictureBox
    Friend WithEvents lblBorderColor As System.Windows.Forms.Label
    Friend WithEvents picBGColor As System.Windows.Forms.PictureBox
    Friend WithEvents lblBGColor As System.Windows.Forms.Label
    Friend WithEvents chkTransparent As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnderline As System.Windows.Forms.CheckBox
    Friend WithEvents lblFontName As System.Windows.Forms.Label
    Friend WithEvents btnFontSystem As System.Windows.Forms.Button
    Friend WithEvents btnFontDevice As System.Windows.Forms.Button
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents dlgFont As System.Windows.Forms.FontDialog
    Friend WithEvents PreviewHost As System.Windows.Forms.Integration.ElementHost
End Class
