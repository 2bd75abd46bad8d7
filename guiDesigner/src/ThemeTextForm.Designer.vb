<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThemeTextForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ThemeTextForm))
        Me.chkWrap = New System.Windows.Forms.CheckBox()
        Me.grpPreview = New System.Windows.Forms.GroupBox()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.lblHeight = New System.Windows.Forms.Label()
        Me.txtWidth = New System.Windows.Forms.TextBox()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.txtPreviewText = New System.Windows.Forms.TextBox()
        Me.lblPreviewText = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.lblSize = New System.Windows.Forms.Label()
        Me.txtSize = New System.Windows.Forms.TextBox()
        Me.lblPt = New System.Windows.Forms.Label()
        Me.picTextColor = New System.Windows.Forms.PictureBox()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.lblAlignment = New System.Windows.Forms.Label()
        Me.lblAlignmentVal = New System.Windows.Forms.Label()
        Me.grpText = New System.Windows.Forms.GroupBox()
        Me.chkUnderline = New System.Windows.Forms.CheckBox()
        Me.btnFontSystem = New System.Windows.Forms.Button()
        Me.lblFontName = New System.Windows.Forms.Label()
        Me.btnFontDevice = New System.Windows.Forms.Button()
        Me.alignTool = New guiDesigner.AlignmentTool()
        Me.chkShadow = New System.Windows.Forms.CheckBox()
        Me.grpTextShadow = New System.Windows.Forms.GroupBox()
        Me.txtOpacity = New System.Windows.Forms.TextBox()
        Me.lblOpacity = New System.Windows.Forms.Label()
        Me.picTextShadowColor = New System.Windows.Forms.PictureBox()
        Me.txtBlur = New System.Windows.Forms.TextBox()
        Me.lblBlur = New System.Windows.Forms.Label()
        Me.txtOffsetY = New System.Windows.Forms.TextBox()
        Me.lblOffsetY = New System.Windows.Forms.Label()
        Me.txtOffsetX = New System.Windows.Forms.TextBox()
        Me.lblOffsetX = New System.Windows.Forms.Label()
        Me.dlgFile = New System.Windows.Forms.OpenFileDialog()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.dlgFont = New System.Windows.Forms.FontDialog()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.PreviewHost = New System.Windows.Forms.Integration.ElementHost()
        Me.grpPreview.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picTextColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpText.SuspendLayout()
        Me.grpTextShadow.SuspendLayout()
        CType(Me.picTextShadowColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkWrap
        '
        Me.chkWrap.AutoSize = True
        Me.chkWrap.Location = New System.Drawing.Point(46, 66)
        Me.chkWrap.Margin = New System.Windows.Forms.Padding(2)
        Me.chkWrap.Name = "chkWrap"
        Me.chkWrap.Size = New System.Drawing.Size(78, 17)
        Me.chkWrap.TabIndex = 6
        Me.chkWrap.Text = "Wrap text?"
        Me.chkWrap.UseVisualStyleBackColor = True
        '
        'grpPreview
        '
        Me.grpPreview.Controls.Add(Me.chkWrap)
        Me.grpPreview.Controls.Add(Me.txtHeight)
        Me.grpPreview.Controls.Add(Me.lblHeight)
        Me.grpPreview.Controls.Add(Me.txtWidth)
        Me.grpPreview.Controls.Add(Me.lblWidth)
        Me.grpPreview.Controls.Add(Me.txtPreviewText)
        Me.grpPreview.Controls.Add(Me.lblPreviewText)
        Me.grpPreview.Location = New System.Drawing.Point(6, 275)
        Me.grpPreview.Margin = New System.Windows.Forms.Padding(2)
        Me.grpPreview.Name = "grpPreview"
        Me.grpPreview.Padding = New System.Windows.Forms.Padding(2)
        Me.grpPreview.Size = New System.Drawing.Size(245, 89)
        Me.grpPreview.TabIndex = 5
        Me.grpPreview.TabStop = False
        Me.grpPreview.Text = "Preview"
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(124, 44)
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
        Me.lblHeight.Location = New System.Drawing.Point(80, 46)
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
        Me.lblWidth.Location = New System.Drawing.Point(5, 45)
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
        Me.lblPreviewText.Location = New System.Drawing.Point(12, 20)
        Me.lblPreviewText.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPreviewText.Name = "lblPreviewText"
        Me.lblPreviewText.Size = New System.Drawing.Size(31, 13)
        Me.lblPreviewText.TabIndex = 0
        Me.lblPreviewText.Text = "Text:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(58, 8)
        Me.txtName.Margin = New System.Windows.Forms.Padding(2)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(210, 20)
        Me.txtName.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(16, 11)
        Me.lblName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(38, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(328, 330)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 6
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "&OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "&Cancel"
        '
        'lblFont
        '
        Me.lblFont.AutoSize = True
        Me.lblFont.Location = New System.Drawing.Point(18, 45)
        Me.lblFont.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(31, 13)
        Me.lblFont.TabIndex = 2
        Me.lblFont.Text = "Font:"
        '
        'lblSize
        '
        Me.lblSize.AutoSize = True
        Me.lblSize.Location = New System.Drawing.Point(19, 71)
        Me.lblSize.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(30, 13)
        Me.lblSize.TabIndex = 4
        Me.lblSize.Text = "Size:"
        '
        'txtSize
        '
        Me.txtSize.Location = New System.Drawing.Point(52, 69)
        Me.txtSize.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSize.Name = "txtSize"
        Me.txtSize.Size = New System.Drawing.Size(26, 20)
        Me.txtSize.TabIndex = 5
        Me.txtSize.Text = "12"
        Me.txtSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPt
        '
        Me.lblPt.AutoSize = True
        Me.lblPt.Location = New System.Drawing.Point(79, 71)
        Me.lblPt.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPt.Name = "lblPt"
        Me.lblPt.Size = New System.Drawing.Size(16, 13)
        Me.lblPt.TabIndex = 6
        Me.lblPt.Text = "pt"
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
        Me.lblColor.Location = New System.Drawing.Point(14, 94)
        Me.lblColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(34, 13)
        Me.lblColor.TabIndex = 7
        Me.lblColor.Text = "Color:"
        '
        'lblAlignment
        '
        Me.lblAlignment.AutoSize = True
        Me.lblAlignment.Location = New System.Drawing.Point(124, 92)
        Me.lblAlignment.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAlignment.Name = "lblAlignment"
        Me.lblAlignment.Size = New System.Drawing.Size(56, 13)
        Me.lblAlignment.TabIndex = 8
        Me.lblAlignment.Text = "Alignment:"
        '
        'lblAlignmentVal
        '
        Me.lblAlignmentVal.Location = New System.Drawing.Point(87, 112)
        Me.lblAlignmentVal.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAlignmentVal.Name = "lblAlignmentVal"
        Me.lblAlignmentVal.Size = New System.Drawing.Size(92, 16)
        Me.lblAlignmentVal.TabIndex = 9
        Me.lblAlignmentVal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpText
        '
        Me.grpText.Controls.Add(Me.chkUnderline)
        Me.grpText.Controls.Add(Me.btnFontSystem)
        Me.grpText.Controls.Add(Me.lblFontName)
        Me.grpText.Controls.Add(Me.btnFontDevice)
        Me.grpText.Controls.Add(Me.lblAlignmentVal)
        Me.grpText.Controls.Add(Me.alignTool)
        Me.grpText.Controls.Add(Me.lblAlignment)
        Me.grpText.Controls.Add(Me.lblColor)
        Me.grpText.Controls.Add(Me.picTextColor)
        Me.grpText.Controls.Add(Me.lblPt)
        Me.grpText.Controls.Add(Me.txtSize)
        Me.grpText.Controls.Add(Me.lblSize)
        Me.grpText.Controls.Add(Me.lblFont)
        Me.grpText.Location = New System.Drawing.Point(6, 32)
        Me.grpText.Margin = New System.Windows.Forms.Padding(2)
        Me.grpText.Name = "grpText"
        Me.grpText.Padding = New System.Windows.Forms.Padding(2)
        Me.grpText.Size = New System.Drawing.Size(262, 147)
        Me.grpText.TabIndex = 2
        Me.grpText.TabStop = False
        Me.grpText.Text = "Text Style"
        '
        'chkUnderline
        '
        Me.chkUnderline.AutoSize = True
        Me.chkUnderline.Location = New System.Drawing.Point(52, 123)
        Me.chkUnderline.Name = "chkUnderline"
        Me.chkUnderline.Size = New System.Drawing.Size(71, 17)
        Me.chkUnderline.TabIndex = 10
        Me.chkUnderline.Text = "Underline"
        Me.chkUnderline.UseVisualStyleBackColor = True
        '
        'btnFontSystem
        '
        Me.btnFontSystem.Location = New System.Drawing.Point(128, 18)
        Me.btnFontSystem.Name = "btnFontSystem"
        Me.btnFontSystem.Size = New System.Drawing.Size(129, 23)
        Me.btnFontSystem.TabIndex = 1
        Me.btnFontSystem.Text = "Windows Font Chooser"
        Me.btnFontSystem.UseVisualStyleBackColor = True
        '
        'lblFontName
        '
        Me.lblFontName.Location = New System.Drawing.Point(53, 45)
        Me.lblFontName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFontName.Name = "lblFontName"
        Me.lblFontName.Size = New System.Drawing.Size(204, 22)
        Me.lblFontName.TabIndex = 3
        Me.lblFontName.Text = "FontFamily-Style"
        '
        'btnFontDevice
        '
        Me.btnFontDevice.Location = New System.Drawing.Point(5, 18)
        Me.btnFontDevice.Name = "btnFontDevice"
        Me.btnFontDevice.Size = New System.Drawing.Size(119, 23)
        Me.btnFontDevice.TabIndex = 0
        Me.btnFontDevice.Text = "Device Font Chooser"
        Me.btnFontDevice.UseVisualStyleBackColor = True
        '
        'alignTool
        '
        Me.alignTool.BackColor = System.Drawing.Color.Transparent
        Me.alignTool.BackgroundImage = CType(resources.GetObject("alignTool.BackgroundImage"), System.Drawing.Image)
        Me.alignTool.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.alignTool.Location = New System.Drawing.Point(186, 71)
        Me.alignTool.Margin = New System.Windows.Forms.Padding(2)
        Me.alignTool.Name = "alignTool"
        Me.alignTool.OffImage = CType(resources.GetObject("alignTool.OffImage"), System.Drawing.Image)
        Me.alignTool.OnImage = CType(resources.GetObject("alignTool.OnImage"), System.Drawing.Image)
        Me.alignTool.SelectedAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.alignTool.SelectedAlignmentH = System.Windows.HorizontalAlignment.Center
        Me.alignTool.SelectedAlignmentV = System.Windows.VerticalAlignment.Center
        Me.alignTool.Size = New System.Drawing.Size(71, 71)
        Me.alignTool.TabIndex = 9
        '
        'chkShadow
        '
        Me.chkShadow.AutoSize = True
        Me.chkShadow.Location = New System.Drawing.Point(6, 183)
        Me.chkShadow.Margin = New System.Windows.Forms.Padding(2)
        Me.chkShadow.Name = "chkShadow"
        Me.chkShadow.Size = New System.Drawing.Size(99, 17)
        Me.chkShadow.TabIndex = 3
        Me.chkShadow.Text = "Enable shadow"
        Me.chkShadow.UseVisualStyleBackColor = True
        '
        'grpTextShadow
        '
        Me.grpTextShadow.Controls.Add(Me.txtOpacity)
        Me.grpTextShadow.Controls.Add(Me.lblOpacity)
        Me.grpTextShadow.Controls.Add(Me.picTextShadowColor)
        Me.grpTextShadow.Controls.Add(Me.txtBlur)
        Me.grpTextShadow.Controls.Add(Me.lblBlur)
        Me.grpTextShadow.Controls.Add(Me.txtOffsetY)
        Me.grpTextShadow.Controls.Add(Me.lblOffsetY)
        Me.grpTextShadow.Controls.Add(Me.txtOffsetX)
        Me.grpTextShadow.Controls.Add(Me.lblOffsetX)
        Me.grpTextShadow.Enabled = False
        Me.grpTextShadow.Location = New System.Drawing.Point(6, 204)
        Me.grpTextShadow.Margin = New System.Windows.Forms.Padding(2)
        Me.grpTextShadow.Name = "grpTextShadow"
        Me.grpTextShadow.Padding = New System.Windows.Forms.Padding(2)
        Me.grpTextShadow.Size = New System.Drawing.Size(262, 66)
        Me.grpTextShadow.TabIndex = 4
        Me.grpTextShadow.TabStop = False
        Me.grpTextShadow.Text = "Text Shadow"
        '
        'txtOpacity
        '
        Me.txtOpacity.Location = New System.Drawing.Point(97, 41)
        Me.txtOpacity.Margin = New System.Windows.Forms.Padding(2)
        Me.txtOpacity.Name = "txtOpacity"
        Me.txtOpacity.Size = New System.Drawing.Size(26, 20)
        Me.txtOpacity.TabIndex = 5
        Me.txtOpacity.Text = "0"
        Me.txtOpacity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOpacity
        '
        Me.lblOpacity.AutoSize = True
        Me.lblOpacity.Location = New System.Drawing.Point(52, 42)
        Me.lblOpacity.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOpacity.Name = "lblOpacity"
        Me.lblOpacity.Size = New System.Drawing.Size(46, 13)
        Me.lblOpacity.TabIndex = 4
        Me.lblOpacity.Text = "Opacity:"
        '
        'picTextShadowColor
        '
        Me.picTextShadowColor.BackColor = System.Drawing.Color.White
        Me.picTextShadowColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTextShadowColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picTextShadowColor.Location = New System.Drawing.Point(11, 24)
        Me.picTextShadowColor.Margin = New System.Windows.Forms.Padding(2)
        Me.picTextShadowColor.Name = "picTextShadowColor"
        Me.picTextShadowColor.Size = New System.Drawing.Size(27, 27)
        Me.picTextShadowColor.TabIndex = 17
        Me.picTextShadowColor.TabStop = False
        '
        'txtBlur
        '
        Me.txtBlur.Location = New System.Drawing.Point(177, 42)
        Me.txtBlur.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBlur.Name = "txtBlur"
        Me.txtBlur.Size = New System.Drawing.Size(26, 20)
        Me.txtBlur.TabIndex = 7
        Me.txtBlur.Text = "0"
        Me.txtBlur.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBlur
        '
        Me.lblBlur.AutoSize = True
        Me.lblBlur.Location = New System.Drawing.Point(149, 44)
        Me.lblBlur.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBlur.Name = "lblBlur"
        Me.lblBlur.Size = New System.Drawing.Size(28, 13)
        Me.lblBlur.TabIndex = 6
        Me.lblBlur.Text = "Blur:"
        '
        'txtOffsetY
        '
        Me.txtOffsetY.Location = New System.Drawing.Point(177, 18)
        Me.txtOffsetY.Margin = New System.Windows.Forms.Padding(2)
        Me.txtOffsetY.Name = "txtOffsetY"
        Me.txtOffsetY.Size = New System.Drawing.Size(26, 20)
        Me.txtOffsetY.TabIndex = 3
        Me.txtOffsetY.Text = "0"
        Me.txtOffsetY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOffsetY
        '
        Me.lblOffsetY.AutoSize = True
        Me.lblOffsetY.Location = New System.Drawing.Point(130, 20)
        Me.lblOffsetY.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOffsetY.Name = "lblOffsetY"
        Me.lblOffsetY.Size = New System.Drawing.Size(48, 13)
        Me.lblOffsetY.TabIndex = 2
        Me.lblOffsetY.Text = "Offset Y:"
        '
        'txtOffsetX
        '
        Me.txtOffsetX.Location = New System.Drawing.Point(97, 18)
        Me.txtOffsetX.Margin = New System.Windows.Forms.Padding(2)
        Me.txtOffsetX.Name = "txtOffsetX"
        Me.txtOffsetX.Size = New System.Drawing.Size(26, 20)
        Me.txtOffsetX.TabIndex = 1
        Me.txtOffsetX.Text = "0"
        Me.txtOffsetX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOffsetX
        '
        Me.lblOffsetX.AutoSize = True
        Me.lblOffsetX.Location = New System.Drawing.Point(50, 20)
        Me.lblOffsetX.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOffsetX.Name = "lblOffsetX"
        Me.lblOffsetX.Size = New System.Drawing.Size(48, 13)
        Me.lblOffsetX.TabIndex = 0
        Me.lblOffsetX.Text = "Offset X:"
        '
        'dlgFile
        '
        Me.dlgFile.DefaultExt = "png"
        Me.dlgFile.Title = "Select background image"
        '
        'dlgColor
        '
        Me.dlgColor.FullOpen = True
        '
        'dlgFont
        '
        Me.dlgFont.FontMustExist = True
        '
        'lblWarning
        '
        Me.lblWarning.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.Location = New System.Drawing.Point(278, 275)
        Me.lblWarning.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(250, 40)
        Me.lblWarning.TabIndex = 50
        Me.lblWarning.Text = "Warning: Selected font is not available on your PC." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Preview shape and size are appro" & _
    "ximate."
        Me.lblWarning.Visible = False
        '
        'PreviewHost
        '
        Me.PreviewHost.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PreviewHost.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PreviewHost.Location = New System.Drawing.Point(273, 8)
        Me.PreviewHost.Name = "PreviewHost"
        Me.PreviewHost.Size = New System.Drawing.Size(247, 264)
        Me.PreviewHost.TabIndex = 51
        Me.PreviewHost.Text = "ElementHost1"
        Me.PreviewHost.Child = Nothing
        '
        'ThemeTextForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(532, 371)
        Me.Controls.Add(Me.PreviewHost)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.chkShadow)
        Me.Controls.Add(Me.grpTextShadow)
        Me.Controls.Add(Me.grpPreview)
        Me.Controls.Add(Me.grpText)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(548, 409)
        Me.Name = "ThemeTextForm"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Text Theme Properties"
        Me.grpPreview.ResumeLayout(False)
        Me.grpPreview.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.picTextColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpText.ResumeLayout(False)
        Me.grpText.PerformLayout()
        Me.grpTextShadow.ResumeLayout(False)
        Me.grpTextShadow.PerformLayout()
        CType(Me.picTextShadowColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkWrap As CheckBox
    Friend WithEvents grpPreview As GroupBox
    Friend WithEvents txtHeight As TextBox
    Friend WithEvents lblHeight As Label
    Friend WithEvents txtWidth As TextBox
    Friend WithEvents lblWidth As Label
    Friend WithEvents txtPreviewText As TextBox
    Friend WithEvents lblPreviewText As Label
    Friend WithEvents txtName As TextBox
    Friend WithEvents lblName As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents lblFont As Label
    Friend WithEvents lblSize As Label
    Friend WithEvents txtSize As TextBox
    Friend WithEvents lblPt As Label
    Friend WithEvents picTextColor As PictureBox
    Friend WithEvents lblColor As Label
    Friend WithEvents lblAlignment As Label
    Friend WithEvents alignTool As AlignmentTool
    Friend WithEvents lblAlignmentVal As Label
    Friend WithEvents grpText As GroupBox
    Friend WithEvents chkShadow As CheckBox
    Friend WithEvents grpTextShadow As GroupBox
    Friend WithEvents txtOpacity As TextBox
    Friend WithEvents lblOpacity As Label
    Friend WithEvents picTextShadowColor As PictureBox
    Friend WithEvents txtBlur As TextBox
    Friend WithEvents lblBlur As Label
    Friend WithEvents txtOffsetY As TextBox
    Friend WithEvents lblOffsetY As Label
    Friend WithEvents txtOffsetX As TextBox
    Friend WithEvents lblOffsetX As Label
    Friend WithEvents dlgFile As OpenFileDialog
    Friend WithEvents dlgColor As ColorDialog
    Friend WithEvents btnFontDevice As Button
    Friend WithEvents btnFontSystem As Button
    Friend WithEvents dlgFont As FontDialog
    Friend WithEvents lblFontName As Label
    Friend WithEvents chkUnderline As CheckBox
    Friend WithEvents lblWarning As Label
    Friend WithEvents PreviewHost As Integration.ElementHost
End Class
