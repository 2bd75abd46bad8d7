<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThemeButtonForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ThemeButtonForm))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtBGImage = New System.Windows.Forms.TextBox()
        Me.lblBGImage = New System.Windows.Forms.Label()
        Me.btnBGImage = New System.Windows.Forms.Button()
        Me.grpBorder = New System.Windows.Forms.GroupBox()
        Me.txtBorderBottom = New System.Windows.Forms.TextBox()
        Me.lblBorderBottom = New System.Windows.Forms.Label()
        Me.txtBorderTop = New System.Windows.Forms.TextBox()
        Me.lblBorderTop = New System.Windows.Forms.Label()
        Me.txtBorderRight = New System.Windows.Forms.TextBox()
        Me.lblBorderRight = New System.Windows.Forms.Label()
        Me.txtBorderLeft = New System.Windows.Forms.TextBox()
        Me.lblBorderLeft = New System.Windows.Forms.Label()
        Me.radInactive = New System.Windows.Forms.RadioButton()
        Me.radActive = New System.Windows.Forms.RadioButton()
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
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.grpText = New System.Windows.Forms.GroupBox()
        Me.chkUnderline = New System.Windows.Forms.CheckBox()
        Me.lblFontName = New System.Windows.Forms.Label()
        Me.btnFontSystem = New System.Windows.Forms.Button()
        Me.btnFontDevice = New System.Windows.Forms.Button()
        Me.lblAlignmentVal = New System.Windows.Forms.Label()
        Me.alignTool = New guiDesigner.AlignmentTool()
        Me.lblAlignment = New System.Windows.Forms.Label()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.picTextColor = New System.Windows.Forms.PictureBox()
        Me.lblPt = New System.Windows.Forms.Label()
        Me.txtSize = New System.Windows.Forms.TextBox()
        Me.lblSize = New System.Windows.Forms.Label()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.chkShadow = New System.Windows.Forms.CheckBox()
        Me.dlgFile = New System.Windows.Forms.OpenFileDialog()
        Me.grpPreview = New System.Windows.Forms.GroupBox()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.lblHeight = New System.Windows.Forms.Label()
        Me.txtWidth = New System.Windows.Forms.TextBox()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.txtPreviewText = New System.Windows.Forms.TextBox()
        Me.lblPreviewText = New System.Windows.Forms.Label()
        Me.chkBgBorder = New System.Windows.Forms.CheckBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.picBGColor = New System.Windows.Forms.PictureBox()
        Me.lblBGColor = New System.Windows.Forms.Label()
        Me.sliderBGOpacity = New System.Windows.Forms.TrackBar()
        Me.lblBGOpacity = New System.Windows.Forms.Label()
        Me.btnCloneState = New System.Windows.Forms.Button()
        Me.dlgFont = New System.Windows.Forms.FontDialog()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.PreviewHost = New System.Windows.Forms.Integration.ElementHost()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpBorder.SuspendLayout()
        Me.grpTextShadow.SuspendLayout()
        CType(Me.picTextShadowColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpText.SuspendLayout()
        CType(Me.picTextColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPreview.SuspendLayout()
        CType(Me.picBGColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sliderBGOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(327, 419)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 17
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
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(64, 7)
        Me.txtName.Margin = New System.Windows.Forms.Padding(2)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(213, 20)
        Me.txtName.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(22, 7)
        Me.lblName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(38, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name:"
        '
        'txtBGImage
        '
        Me.txtBGImage.Location = New System.Drawing.Point(64, 56)
        Me.txtBGImage.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBGImage.Name = "txtBGImage"
        Me.txtBGImage.Size = New System.Drawing.Size(153, 20)
        Me.txtBGImage.TabIndex = 5
        '
        'lblBGImage
        '
        Me.lblBGImage.AutoSize = True
        Me.lblBGImage.Location = New System.Drawing.Point(4, 56)
        Me.lblBGImage.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBGImage.Name = "lblBGImage"
        Me.lblBGImage.Size = New System.Drawing.Size(57, 13)
        Me.lblBGImage.TabIndex = 4
        Me.lblBGImage.Text = "BG Image:"
        '
        'btnBGImage
        '
        Me.btnBGImage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBGImage.Location = New System.Drawing.Point(221, 56)
        Me.btnBGImage.Margin = New System.Windows.Forms.Padding(2)
        Me.btnBGImage.Name = "btnBGImage"
        Me.btnBGImage.Size = New System.Drawing.Size(56, 19)
        Me.btnBGImage.TabIndex = 6
        Me.btnBGImage.Text = "Browse"
        Me.btnBGImage.UseVisualStyleBackColor = True
        '
        'grpBorder
        '
        Me.grpBorder.Controls.Add(Me.txtBorderBottom)
        Me.grpBorder.Controls.Add(Me.lblBorderBottom)
        Me.grpBorder.Controls.Add(Me.txtBorderTop)
        Me.grpBorder.Controls.Add(Me.lblBorderTop)
        Me.grpBorder.Controls.Add(Me.txtBorderRight)
        Me.grpBorder.Controls.Add(Me.lblBorderRight)
        Me.grpBorder.Controls.Add(Me.txtBorderLeft)
        Me.grpBorder.Controls.Add(Me.lblBorderLeft)
        Me.grpBorder.Location = New System.Drawing.Point(6, 165)
        Me.grpBorder.Margin = New System.Windows.Forms.Padding(2)
        Me.grpBorder.Name = "grpBorder"
        Me.grpBorder.Padding = New System.Windows.Forms.Padding(2)
        Me.grpBorder.Size = New System.Drawing.Size(258, 46)
        Me.grpBorder.TabIndex = 12
        Me.grpBorder.TabStop = False
        Me.grpBorder.Text = "Border Margin"
        '
        'txtBorderBottom
        '
        Me.txtBorderBottom.Location = New System.Drawing.Point(216, 18)
        Me.txtBorderBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBorderBottom.Name = "txtBorderBottom"
        Me.txtBorderBottom.Size = New System.Drawing.Size(26, 20)
        Me.txtBorderBottom.TabIndex = 7
        Me.txtBorderBottom.Text = "0"
        Me.txtBorderBottom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBorderBottom
        '
        Me.lblBorderBottom.AutoSize = True
        Me.lblBorderBottom.Location = New System.Drawing.Point(174, 20)
        Me.lblBorderBottom.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBorderBottom.Name = "lblBorderBottom"
        Me.lblBorderBottom.Size = New System.Drawing.Size(43, 13)
        Me.lblBorderBottom.TabIndex = 6
        Me.lblBorderBottom.Text = "Bottom:"
        '
        'txtBorderTop
        '
        Me.txtBorderTop.Location = New System.Drawing.Point(146, 18)
        Me.txtBorderTop.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBorderTop.Name = "txtBorderTop"
        Me.txtBorderTop.Size = New System.Drawing.Size(26, 20)
        Me.txtBorderTop.TabIndex = 5
        Me.txtBorderTop.Text = "0"
        Me.txtBorderTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBorderTop
        '
        Me.lblBorderTop.AutoSize = True
        Me.lblBorderTop.Location = New System.Drawing.Point(118, 20)
        Me.lblBorderTop.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBorderTop.Name = "lblBorderTop"
        Me.lblBorderTop.Size = New System.Drawing.Size(29, 13)
        Me.lblBorderTop.TabIndex = 4
        Me.lblBorderTop.Text = "Top:"
        '
        'txtBorderRight
        '
        Me.txtBorderRight.Location = New System.Drawing.Point(92, 18)
        Me.txtBorderRight.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBorderRight.Name = "txtBorderRight"
        Me.txtBorderRight.Size = New System.Drawing.Size(26, 20)
        Me.txtBorderRight.TabIndex = 3
        Me.txtBorderRight.Text = "0"
        Me.txtBorderRight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBorderRight
        '
        Me.lblBorderRight.AutoSize = True
        Me.lblBorderRight.Location = New System.Drawing.Point(57, 20)
        Me.lblBorderRight.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBorderRight.Name = "lblBorderRight"
        Me.lblBorderRight.Size = New System.Drawing.Size(35, 13)
        Me.lblBorderRight.TabIndex = 2
        Me.lblBorderRight.Text = "Right:"
        '
        'txtBorderLeft
        '
        Me.txtBorderLeft.Location = New System.Drawing.Point(30, 18)
        Me.txtBorderLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBorderLeft.Name = "txtBorderLeft"
        Me.txtBorderLeft.Size = New System.Drawing.Size(26, 20)
        Me.txtBorderLeft.TabIndex = 1
        Me.txtBorderLeft.Text = "0"
        Me.txtBorderLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBorderLeft
        '
        Me.lblBorderLeft.AutoSize = True
        Me.lblBorderLeft.Location = New System.Drawing.Point(2, 20)
        Me.lblBorderLeft.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBorderLeft.Name = "lblBorderLeft"
        Me.lblBorderLeft.Size = New System.Drawing.Size(28, 13)
        Me.lblBorderLeft.TabIndex = 0
        Me.lblBorderLeft.Text = "Left:"
        '
        'radInactive
        '
        Me.radInactive.AutoSize = True
        Me.radInactive.Checked = True
        Me.radInactive.Location = New System.Drawing.Point(64, 32)
        Me.radInactive.Margin = New System.Windows.Forms.Padding(2)
        Me.radInactive.Name = "radInactive"
        Me.radInactive.Size = New System.Drawing.Size(63, 17)
        Me.radInactive.TabIndex = 2
        Me.radInactive.TabStop = True
        Me.radInactive.Text = "Inactive"
        Me.radInactive.UseVisualStyleBackColor = True
        '
        'radActive
        '
        Me.radActive.AutoSize = True
        Me.radActive.Location = New System.Drawing.Point(131, 32)
        Me.radActive.Margin = New System.Windows.Forms.Padding(2)
        Me.radActive.Name = "radActive"
        Me.radActive.Size = New System.Drawing.Size(55, 17)
        Me.radActive.TabIndex = 3
        Me.radActive.Text = "Active"
        Me.radActive.UseVisualStyleBackColor = True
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
        Me.grpTextShadow.Location = New System.Drawing.Point(6, 235)
        Me.grpTextShadow.Margin = New System.Windows.Forms.Padding(2)
        Me.grpTextShadow.Name = "grpTextShadow"
        Me.grpTextShadow.Padding = New System.Windows.Forms.Padding(2)
        Me.grpTextShadow.Size = New System.Drawing.Size(258, 66)
        Me.grpTextShadow.TabIndex = 14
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
        Me.lblOpacity.Location = New System.Drawing.Point(47, 44)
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
        Me.picTextShadowColor.Size = New System.Drawing.Size(25, 27)
        Me.picTextShadowColor.TabIndex = 17
        Me.picTextShadowColor.TabStop = False
        '
        'txtBlur
        '
        Me.txtBlur.Location = New System.Drawing.Point(179, 42)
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
        Me.lblBlur.Location = New System.Drawing.Point(147, 45)
        Me.lblBlur.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBlur.Name = "lblBlur"
        Me.lblBlur.Size = New System.Drawing.Size(28, 13)
        Me.lblBlur.TabIndex = 6
        Me.lblBlur.Text = "Blur:"
        '
        'txtOffsetY
        '
        Me.txtOffsetY.Location = New System.Drawing.Point(179, 18)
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
        Me.lblOffsetY.Location = New System.Drawing.Point(127, 21)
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
        Me.lblOffsetX.Location = New System.Drawing.Point(45, 21)
        Me.lblOffsetX.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOffsetX.Name = "lblOffsetX"
        Me.lblOffsetX.Size = New System.Drawing.Size(48, 13)
        Me.lblOffsetX.TabIndex = 0
        Me.lblOffsetX.Text = "Offset X:"
        '
        'dlgColor
        '
        Me.dlgColor.FullOpen = True
        '
        'grpText
        '
        Me.grpText.Controls.Add(Me.chkUnderline)
        Me.grpText.Controls.Add(Me.lblFontName)
        Me.grpText.Controls.Add(Me.btnFontSystem)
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
        Me.grpText.Location = New System.Drawing.Point(6, 306)
        Me.grpText.Margin = New System.Windows.Forms.Padding(2)
        Me.grpText.Name = "grpText"
        Me.grpText.Padding = New System.Windows.Forms.Padding(2)
        Me.grpText.Size = New System.Drawing.Size(258, 152)
        Me.grpText.TabIndex = 15
        Me.grpText.TabStop = False
        Me.grpText.Text = "Text"
        '
        'chkUnderline
        '
        Me.chkUnderline.AutoSize = True
        Me.chkUnderline.Location = New System.Drawing.Point(52, 132)
        Me.chkUnderline.Name = "chkUnderline"
        Me.chkUnderline.Size = New System.Drawing.Size(71, 17)
        Me.chkUnderline.TabIndex = 50
        Me.chkUnderline.Text = "Underline"
        Me.chkUnderline.UseVisualStyleBackColor = True
        '
        'lblFontName
        '
        Me.lblFontName.Location = New System.Drawing.Point(53, 48)
        Me.lblFontName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFontName.Name = "lblFontName"
        Me.lblFontName.Size = New System.Drawing.Size(204, 19)
        Me.lblFontName.TabIndex = 49
        Me.lblFontName.Text = "FontFamily-Style"
        '
        'btnFontSystem
        '
        Me.btnFontSystem.Location = New System.Drawing.Point(125, 17)
        Me.btnFontSystem.Name = "btnFontSystem"
        Me.btnFontSystem.Size = New System.Drawing.Size(129, 23)
        Me.btnFontSystem.TabIndex = 48
        Me.btnFontSystem.Text = "Windows Font Chooser"
        Me.btnFontSystem.UseVisualStyleBackColor = True
        '
        'btnFontDevice
        '
        Me.btnFontDevice.Location = New System.Drawing.Point(5, 17)
        Me.btnFontDevice.Name = "btnFontDevice"
        Me.btnFontDevice.Size = New System.Drawing.Size(118, 23)
        Me.btnFontDevice.TabIndex = 47
        Me.btnFontDevice.Text = "Device Font Chooser"
        Me.btnFontDevice.UseVisualStyleBackColor = True
        '
        'lblAlignmentVal
        '
        Me.lblAlignmentVal.Location = New System.Drawing.Point(87, 114)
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
        Me.alignTool.Location = New System.Drawing.Point(186, 68)
        Me.alignTool.Margin = New System.Windows.Forms.Padding(2)
        Me.alignTool.Name = "alignTool"
        Me.alignTool.OffImage = CType(resources.GetObject("alignTool.OffImage"), System.Drawing.Image)
        Me.alignTool.OnImage = CType(resources.GetObject("alignTool.OnImage"), System.Drawing.Image)
        Me.alignTool.SelectedAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.alignTool.SelectedAlignmentH = System.Windows.HorizontalAlignment.Center
        Me.alignTool.SelectedAlignmentV = System.Windows.VerticalAlignment.Center
        Me.alignTool.Size = New System.Drawing.Size(71, 69)
        Me.alignTool.TabIndex = 8
        '
        'lblAlignment
        '
        Me.lblAlignment.AutoSize = True
        Me.lblAlignment.Location = New System.Drawing.Point(124, 94)
        Me.lblAlignment.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAlignment.Name = "lblAlignment"
        Me.lblAlignment.Size = New System.Drawing.Size(56, 13)
        Me.lblAlignment.TabIndex = 7
        Me.lblAlignment.Text = "Alignment:"
        '
        'lblColor
        '
        Me.lblColor.AutoSize = True
        Me.lblColor.Location = New System.Drawing.Point(14, 101)
        Me.lblColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(34, 13)
        Me.lblColor.TabIndex = 6
        Me.lblColor.Text = "Color:"
        '
        'picTextColor
        '
        Me.picTextColor.BackColor = System.Drawing.Color.White
        Me.picTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTextColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picTextColor.Location = New System.Drawing.Point(52, 98)
        Me.picTextColor.Margin = New System.Windows.Forms.Padding(2)
        Me.picTextColor.Name = "picTextColor"
        Me.picTextColor.Size = New System.Drawing.Size(25, 27)
        Me.picTextColor.TabIndex = 18
        Me.picTextColor.TabStop = False
        '
        'lblPt
        '
        Me.lblPt.AutoSize = True
        Me.lblPt.Location = New System.Drawing.Point(78, 73)
        Me.lblPt.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPt.Name = "lblPt"
        Me.lblPt.Size = New System.Drawing.Size(16, 13)
        Me.lblPt.TabIndex = 4
        Me.lblPt.Text = "pt"
        '
        'txtSize
        '
        Me.txtSize.Location = New System.Drawing.Point(52, 71)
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
        Me.lblSize.Location = New System.Drawing.Point(19, 73)
        Me.lblSize.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(30, 13)
        Me.lblSize.TabIndex = 2
        Me.lblSize.Text = "Size:"
        '
        'lblFont
        '
        Me.lblFont.AutoSize = True
        Me.lblFont.Location = New System.Drawing.Point(18, 48)
        Me.lblFont.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(31, 13)
        Me.lblFont.TabIndex = 0
        Me.lblFont.Text = "Font:"
        '
        'chkShadow
        '
        Me.chkShadow.AutoSize = True
        Me.chkShadow.Location = New System.Drawing.Point(16, 217)
        Me.chkShadow.Margin = New System.Windows.Forms.Padding(2)
        Me.chkShadow.Name = "chkShadow"
        Me.chkShadow.Size = New System.Drawing.Size(99, 17)
        Me.chkShadow.TabIndex = 13
        Me.chkShadow.Text = "Enable shadow"
        Me.chkShadow.UseVisualStyleBackColor = True
        '
        'dlgFile
        '
        Me.dlgFile.DefaultExt = "png"
        Me.dlgFile.Title = "Select background image"
        '
        'grpPreview
        '
        Me.grpPreview.Controls.Add(Me.txtHeight)
        Me.grpPreview.Controls.Add(Me.lblHeight)
        Me.grpPreview.Controls.Add(Me.txtWidth)
        Me.grpPreview.Controls.Add(Me.lblWidth)
        Me.grpPreview.Controls.Add(Me.txtPreviewText)
        Me.grpPreview.Controls.Add(Me.lblPreviewText)
        Me.grpPreview.Location = New System.Drawing.Point(281, 2)
        Me.grpPreview.Margin = New System.Windows.Forms.Padding(2)
        Me.grpPreview.Name = "grpPreview"
        Me.grpPreview.Padding = New System.Windows.Forms.Padding(2)
        Me.grpPreview.Size = New System.Drawing.Size(245, 72)
        Me.grpPreview.TabIndex = 16
        Me.grpPreview.TabStop = False
        Me.grpPreview.Text = "Preview"
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(124, 43)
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
        'chkBgBorder
        '
        Me.chkBgBorder.AutoSize = True
        Me.chkBgBorder.Location = New System.Drawing.Point(64, 84)
        Me.chkBgBorder.Margin = New System.Windows.Forms.Padding(2)
        Me.chkBgBorder.Name = "chkBgBorder"
        Me.chkBgBorder.Size = New System.Drawing.Size(176, 17)
        Me.chkBgBorder.TabIndex = 8
        Me.chkBgBorder.Text = "BG Image uses border margins?"
        Me.chkBgBorder.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClear.Location = New System.Drawing.Point(239, 79)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(37, 19)
        Me.btnClear.TabIndex = 7
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'picBGColor
        '
        Me.picBGColor.BackColor = System.Drawing.Color.White
        Me.picBGColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBGColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBGColor.Location = New System.Drawing.Point(64, 112)
        Me.picBGColor.Margin = New System.Windows.Forms.Padding(2)
        Me.picBGColor.Name = "picBGColor"
        Me.picBGColor.Size = New System.Drawing.Size(25, 27)
        Me.picBGColor.TabIndex = 23
        Me.picBGColor.TabStop = False
        '
        'lblBGColor
        '
        Me.lblBGColor.AutoSize = True
        Me.lblBGColor.Location = New System.Drawing.Point(8, 118)
        Me.lblBGColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBGColor.Name = "lblBGColor"
        Me.lblBGColor.Size = New System.Drawing.Size(52, 13)
        Me.lblBGColor.TabIndex = 9
        Me.lblBGColor.Text = "BG Color:"
        '
        'sliderBGOpacity
        '
        Me.sliderBGOpacity.LargeChange = 10
        Me.sliderBGOpacity.Location = New System.Drawing.Point(94, 119)
        Me.sliderBGOpacity.Maximum = 100
        Me.sliderBGOpacity.Name = "sliderBGOpacity"
        Me.sliderBGOpacity.Size = New System.Drawing.Size(141, 45)
        Me.sliderBGOpacity.TabIndex = 11
        Me.sliderBGOpacity.TickFrequency = 5
        '
        'lblBGOpacity
        '
        Me.lblBGOpacity.AutoSize = True
        Me.lblBGOpacity.Location = New System.Drawing.Point(100, 105)
        Me.lblBGOpacity.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBGOpacity.Name = "lblBGOpacity"
        Me.lblBGOpacity.Size = New System.Drawing.Size(46, 13)
        Me.lblBGOpacity.TabIndex = 10
        Me.lblBGOpacity.Text = "Opacity:"
        '
        'btnCloneState
        '
        Me.btnCloneState.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCloneState.Location = New System.Drawing.Point(185, 31)
        Me.btnCloneState.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCloneState.Name = "btnCloneState"
        Me.btnCloneState.Size = New System.Drawing.Size(92, 19)
        Me.btnCloneState.TabIndex = 24
        Me.btnCloneState.Text = "Copy other state"
        Me.btnCloneState.UseVisualStyleBackColor = True
        '
        'dlgFont
        '
        Me.dlgFont.FontMustExist = True
        '
        'lblWarning
        '
        Me.lblWarning.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.Location = New System.Drawing.Point(278, 376)
        Me.lblWarning.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(253, 40)
        Me.lblWarning.TabIndex = 51
        Me.lblWarning.Text = "Warning: Selected font is not available on your PC." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Preview shape and size are approximate."
        Me.lblWarning.Visible = False
        '
        'PreviewHost
        '
        Me.PreviewHost.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PreviewHost.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PreviewHost.Location = New System.Drawing.Point(281, 79)
        Me.PreviewHost.Name = "PreviewHost"
        Me.PreviewHost.Size = New System.Drawing.Size(245, 294)
        Me.PreviewHost.TabIndex = 52
        Me.PreviewHost.Text = "ElementHost1"
        Me.PreviewHost.Child = Nothing
        '
        'ThemeButtonForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(538, 464)
        Me.Controls.Add(Me.PreviewHost)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.btnCloneState)
        Me.Controls.Add(Me.lblBGOpacity)
        Me.Controls.Add(Me.sliderBGOpacity)
        Me.Controls.Add(Me.lblBGColor)
        Me.Controls.Add(Me.picBGColor)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.chkBgBorder)
        Me.Controls.Add(Me.grpPreview)
        Me.Controls.Add(Me.chkShadow)
        Me.Controls.Add(Me.grpText)
        Me.Controls.Add(Me.grpTextShadow)
        Me.Controls.Add(Me.radActive)
        Me.Controls.Add(Me.radInactive)
        Me.Controls.Add(Me.grpBorder)
        Me.Controls.Add(Me.btnBGImage)
        Me.Controls.Add(Me.txtBGImage)
        Me.Controls.Add(Me.lblBGImage)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(546, 479)
        Me.Name = "ThemeButtonForm"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Button Theme Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpBorder.ResumeLayout(False)
        Me.grpBorder.PerformLayout()
        Me.grpTextShadow.ResumeLayout(False)
        Me.grpTextShadow.PerformLayout()
        CType(Me.picTextShadowColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpText.ResumeLayout(False)
        Me.grpText.PerformLayout()
        CType(Me.picTextColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPreview.ResumeLayout(False)
        Me.grpPreview.PerformLayout()
        CType(Me.picBGColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sliderBGOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtBGImage As System.Windows.Forms.TextBox
    Friend WithEvents lblBGImage As System.Windows.Forms.Label
    Friend WithEvents btnBGImage As System.Windows.Forms.Button
    Friend WithEvents grpBorder As System.Windows.Forms.GroupBox
    Friend WithEvents txtBorderBottom As System.Windows.Forms.TextBox
    Friend WithEvents lblBorderBottom As System.Windows.Forms.Label
    Friend WithEvents txtBorderTop As System.Windows.Forms.TextBox
    Friend WithEvents lblBorderTop As System.Windows.Forms.Label
    Friend WithEvents txtBorderRight As System.Windows.Forms.TextBox
    Friend WithEvents lblBorderRight As System.Windows.Forms.Label
    Friend WithEvents txtBorderLeft As System.Windows.Forms.TextBox
    Friend WithEvents lblBorderLeft As System.Windows.Forms.Label
    Friend WithEvents radInactive As System.Windows.Forms.RadioButton
    Friend WithEvents radActive As System.Windows.Forms.RadioButton
    Friend WithEvents grpTextShadow As System.Windows.Forms.GroupBox
    Friend WithEvents txtBlur As System.Windows.Forms.TextBox
    Friend WithEvents lblBlur As System.Windows.Forms.Label
    Friend WithEvents txtOffsetY As System.Windows.Forms.TextBox
    Friend WithEvents lblOffsetY As System.Windows.Forms.Label
    Friend WithEvents txtOffsetX As System.Windows.Forms.TextBox
    Friend WithEvents lblOffsetX As System.Windows.Forms.Label
    Friend WithEvents picTextShadowColor As System.Windows.Forms.PictureBox
    Friend WithEvents dlgColor As System.Windows.Forms.ColorDialog
    Friend WithEvents grpText As System.Windows.Forms.GroupBox
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents txtSize As System.Windows.Forms.TextBox
    Friend WithEvents lblSize As System.Windows.Forms.Label
    Friend WithEvents lblPt As System.Windows.Forms.Label
    Friend WithEvents lblColor As System.Windows.Forms.Label
    Friend WithEvents picTextColor As System.Windows.Forms.PictureBox
    Friend WithEvents lblAlignment As System.Windows.Forms.Label
    Friend WithEvents alignTool As guiDesigner.AlignmentTool
    Friend WithEvents lblAlignmentVal As System.Windows.Forms.Label
    Friend WithEvents chkShadow As System.Windows.Forms.CheckBox
    Friend WithEvents dlgFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents grpPreview As System.Windows.Forms.GroupBox
    Friend WithEvents txtPreviewText As System.Windows.Forms.TextBox
    Friend WithEvents lblPreviewText As System.Windows.Forms.Label
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents chkBgBorder As System.Windows.Forms.CheckBox
    Friend WithEvents txtOpacity As System.Windows.Forms.TextBox
    Friend WithEvents lblOpacity As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents picBGColor As System.Windows.Forms.PictureBox
    Friend WithEvents lblBGColor As System.Windows.Forms.Label
    Friend WithEvents sliderBGOpacity As System.Windows.Forms.TrackBar
    Friend WithEvents lblBGOpacity As System.Windows.Forms.Label
    Friend WithEvents btnCloneState As System.Windows.Forms.Button
    Friend WithEvents btnFontSystem As System.Windows.Forms.Button
    Friend WithEvents btnFontDevice As System.Windows.Forms.Button
    Friend WithEvents dlgFont As System.Windows.Forms.FontDialog
    Friend WithEvents chkUnderline As System.Windows.Forms.CheckBox
    Friend WithEvents lblFontName As System.Windows.Forms.Label
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents PreviewHost As System.Windows.Forms.Integration.ElementHost

End Class
