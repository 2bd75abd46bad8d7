Partial Class SliderProperties
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lblPreview = New System.Windows.Forms.Label()
        Me.valPreview = New System.Windows.Forms.TrackBar()
        Me.cboTheme = New System.Windows.Forms.ComboBox()
        Me.lblActiveTheme = New System.Windows.Forms.Label()
        Me.txtJoin = New System.Windows.Forms.TextBox()
        Me.lblJoin = New System.Windows.Forms.Label()
        Me.grpPosition = New System.Windows.Forms.GroupBox()
        Me.txtH = New System.Windows.Forms.TextBox()
        Me.lblH = New System.Windows.Forms.Label()
        Me.txtW = New System.Windows.Forms.TextBox()
        Me.lblW = New System.Windows.Forms.Label()
        Me.txtY = New System.Windows.Forms.TextBox()
        Me.lblY = New System.Windows.Forms.Label()
        Me.txtX = New System.Windows.Forms.TextBox()
        Me.lblX = New System.Windows.Forms.Label()
        Me.txtPressJoin = New System.Windows.Forms.TextBox()
        Me.lblDigitalJoin = New System.Windows.Forms.Label()
        Me.dlgFile = New System.Windows.Forms.OpenFileDialog()
        Me.grpValue = New System.Windows.Forms.GroupBox()
        Me.txtDecimals = New System.Windows.Forms.TextBox()
        Me.lblDecimal = New System.Windows.Forms.Label()
        Me.txtMax = New System.Windows.Forms.TextBox()
        Me.lblMax = New System.Windows.Forms.Label()
        Me.txtMin = New System.Windows.Forms.TextBox()
        Me.lblMin = New System.Windows.Forms.Label()
        Me.tabSlider = New System.Windows.Forms.TabControl()
        Me.tabSliderOff = New System.Windows.Forms.TabPage()
        Me.chkHidden = New System.Windows.Forms.CheckBox()
        Me.grpIndicatorOffImage = New System.Windows.Forms.GroupBox()
        Me.btnBrowseOff = New System.Windows.Forms.Button()
        Me.txtIndicatorImageOff = New System.Windows.Forms.TextBox()
        Me.lblIndicatorImageOff = New System.Windows.Forms.Label()
        Me.txtOffsetYOff = New System.Windows.Forms.TextBox()
        Me.lblOffsetYOff = New System.Windows.Forms.Label()
        Me.txtOffsetXOff = New System.Windows.Forms.TextBox()
        Me.lblOffsetXOff = New System.Windows.Forms.Label()
        Me.grpIndicatorOffText = New System.Windows.Forms.GroupBox()
        Me.cboIndicatorThemeOff = New System.Windows.Forms.ComboBox()
        Me.lblIndicatorThemeOff = New System.Windows.Forms.Label()
        Me.txtIndicatorHOff = New System.Windows.Forms.TextBox()
        Me.lblTxtHOff = New System.Windows.Forms.Label()
        Me.txtIndicatorWOff = New System.Windows.Forms.TextBox()
        Me.lblTxtWOff = New System.Windows.Forms.Label()
        Me.txtIndicatorYOff = New System.Windows.Forms.TextBox()
        Me.lblTxtYOff = New System.Windows.Forms.Label()
        Me.txtIndicatorXOff = New System.Windows.Forms.TextBox()
        Me.lblTxtXOff = New System.Windows.Forms.Label()
        Me.tabSliderOn = New System.Windows.Forms.TabPage()
        Me.chkHideActive = New System.Windows.Forms.CheckBox()
        Me.txtZoomOffsetY = New System.Windows.Forms.TextBox()
        Me.lblZoomOffsetY = New System.Windows.Forms.Label()
        Me.txtZoomOffsetX = New System.Windows.Forms.TextBox()
        Me.lblZoomOffsetX = New System.Windows.Forms.Label()
        Me.txtZoom = New System.Windows.Forms.TextBox()
        Me.chkZoom = New System.Windows.Forms.CheckBox()
        Me.grpIndicatorOnImage = New System.Windows.Forms.GroupBox()
        Me.btnBrowseOn = New System.Windows.Forms.Button()
        Me.txtIndicatorImageOn = New System.Windows.Forms.TextBox()
        Me.lblIndicatorImageOn = New System.Windows.Forms.Label()
        Me.txtOffsetYOn = New System.Windows.Forms.TextBox()
        Me.lblOffsetYOn = New System.Windows.Forms.Label()
        Me.txtOffsetXOn = New System.Windows.Forms.TextBox()
        Me.lblOffsetXOn = New System.Windows.Forms.Label()
        Me.grpIndicatorOnText = New System.Windows.Forms.GroupBox()
        Me.cboIndicatorThemeOn = New System.Windows.Forms.ComboBox()
        Me.lblIndicatorThemeOn = New System.Windows.Forms.Label()
        Me.txtIndicatorHOn = New System.Windows.Forms.TextBox()
        Me.lblTxtHOn = New System.Windows.Forms.Label()
        Me.txtIndicatorWOn = New System.Windows.Forms.TextBox()
        Me.lblTxtWOn = New System.Windows.Forms.Label()
        Me.txtIndicatorYOn = New System.Windows.Forms.TextBox()
        Me.lblTxtYOn = New System.Windows.Forms.Label()
        Me.txtIndicatorXOn = New System.Windows.Forms.TextBox()
        Me.lblTxtXOn = New System.Windows.Forms.Label()
        Me.chkSim = New System.Windows.Forms.CheckBox()
        Me.grpCommands = New System.Windows.Forms.GroupBox()
        Me.lblSliderVal = New System.Windows.Forms.Label()
        Me.radHexString = New System.Windows.Forms.RadioButton()
        Me.radHex = New System.Windows.Forms.RadioButton()
        Me.radDec = New System.Windows.Forms.RadioButton()
        Me.cboOnRelease = New System.Windows.Forms.ComboBox()
        Me.lblOnRelease = New System.Windows.Forms.Label()
        Me.cboOnDrag = New System.Windows.Forms.ComboBox()
        Me.lblOnDrag = New System.Windows.Forms.Label()
        Me.cboOnPress = New System.Windows.Forms.ComboBox()
        Me.lblOnPress = New System.Windows.Forms.Label()
        Me.chkInvert = New System.Windows.Forms.CheckBox()
        Me.tabSliderInfo = New System.Windows.Forms.TabControl()
        Me.tabDesign = New System.Windows.Forms.TabPage()
        Me.tabActions = New System.Windows.Forms.TabPage()
        Me.PreviewHost = New System.Windows.Forms.Integration.ElementHost()
        Me.txtHOff = New System.Windows.Forms.TextBox()
        Me.lblHOff = New System.Windows.Forms.Label()
        Me.txtWOff = New System.Windows.Forms.TextBox()
        Me.lblWOff = New System.Windows.Forms.Label()
        Me.txtHOn = New System.Windows.Forms.TextBox()
        Me.lblHOn = New System.Windows.Forms.Label()
        Me.txtWOn = New System.Windows.Forms.TextBox()
        Me.lblWOn = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.valPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPosition.SuspendLayout()
        Me.grpValue.SuspendLayout()
        Me.tabSlider.SuspendLayout()
        Me.tabSliderOff.SuspendLayout()
        Me.grpIndicatorOffImage.SuspendLayout()
        Me.grpIndicatorOffText.SuspendLayout()
        Me.tabSliderOn.SuspendLayout()
        Me.grpIndicatorOnImage.SuspendLayout()
        Me.grpIndicatorOnText.SuspendLayout()
        Me.grpCommands.SuspendLayout()
        Me.tabSliderInfo.SuspendLayout()
        Me.tabDesign.SuspendLayout()
        Me.tabActions.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(386, 445)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 13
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
        'lblPreview
        '
        Me.lblPreview.AutoSize = True
        Me.lblPreview.Location = New System.Drawing.Point(323, 18)
        Me.lblPreview.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPreview.Name = "lblPreview"
        Me.lblPreview.Size = New System.Drawing.Size(78, 13)
        Me.lblPreview.TabIndex = 11
        Me.lblPreview.Text = "Preview Value:"
        '
        'valPreview
        '
        Me.valPreview.LargeChange = 5000
        Me.valPreview.Location = New System.Drawing.Point(326, 33)
        Me.valPreview.Margin = New System.Windows.Forms.Padding(2)
        Me.valPreview.Maximum = 65535
        Me.valPreview.Name = "valPreview"
        Me.valPreview.Size = New System.Drawing.Size(260, 45)
        Me.valPreview.SmallChange = 1000
        Me.valPreview.TabIndex = 12
        Me.valPreview.TickFrequency = 2000
        Me.valPreview.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'cboTheme
        '
        Me.cboTheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTheme.FormattingEnabled = True
        Me.cboTheme.Location = New System.Drawing.Point(74, 5)
        Me.cboTheme.Margin = New System.Windows.Forms.Padding(2)
        Me.cboTheme.Name = "cboTheme"
        Me.cboTheme.Size = New System.Drawing.Size(221, 21)
        Me.cboTheme.TabIndex = 1
        '
        'lblActiveTheme
        '
        Me.lblActiveTheme.AutoSize = True
        Me.lblActiveTheme.Location = New System.Drawing.Point(27, 8)
        Me.lblActiveTheme.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblActiveTheme.Name = "lblActiveTheme"
        Me.lblActiveTheme.Size = New System.Drawing.Size(43, 13)
        Me.lblActiveTheme.TabIndex = 0
        Me.lblActiveTheme.Text = "Theme:"
        '
        'txtJoin
        '
        Me.txtJoin.Location = New System.Drawing.Point(103, 11)
        Me.txtJoin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtJoin.Name = "txtJoin"
        Me.txtJoin.Size = New System.Drawing.Size(60, 20)
        Me.txtJoin.TabIndex = 1
        Me.txtJoin.Text = "0"
        Me.txtJoin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblJoin
        '
        Me.lblJoin.AutoSize = True
        Me.lblJoin.Location = New System.Drawing.Point(34, 14)
        Me.lblJoin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblJoin.Name = "lblJoin"
        Me.lblJoin.Size = New System.Drawing.Size(65, 13)
        Me.lblJoin.TabIndex = 0
        Me.lblJoin.Text = "Analog Join:"
        '
        'grpPosition
        '
        Me.grpPosition.Controls.Add(Me.txtH)
        Me.grpPosition.Controls.Add(Me.lblH)
        Me.grpPosition.Controls.Add(Me.txtW)
        Me.grpPosition.Controls.Add(Me.lblW)
        Me.grpPosition.Controls.Add(Me.txtY)
        Me.grpPosition.Controls.Add(Me.lblY)
        Me.grpPosition.Controls.Add(Me.txtX)
        Me.grpPosition.Controls.Add(Me.lblX)
        Me.grpPosition.Location = New System.Drawing.Point(5, 139)
        Me.grpPosition.Margin = New System.Windows.Forms.Padding(2)
        Me.grpPosition.Name = "grpPosition"
        Me.grpPosition.Padding = New System.Windows.Forms.Padding(2)
        Me.grpPosition.Size = New System.Drawing.Size(288, 49)
        Me.grpPosition.TabIndex = 8
        Me.grpPosition.TabStop = False
        Me.grpPosition.Text = "Position"
        '
        'txtH
        '
        Me.txtH.Location = New System.Drawing.Point(232, 17)
        Me.txtH.Margin = New System.Windows.Forms.Padding(2)
        Me.txtH.Name = "txtH"
        Me.txtH.Size = New System.Drawing.Size(30, 20)
        Me.txtH.TabIndex = 7
        Me.txtH.Text = "0"
        Me.txtH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblH
        '
        Me.lblH.AutoSize = True
        Me.lblH.Location = New System.Drawing.Point(212, 20)
        Me.lblH.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblH.Name = "lblH"
        Me.lblH.Size = New System.Drawing.Size(18, 13)
        Me.lblH.TabIndex = 6
        Me.lblH.Text = "H:"
        '
        'txtW
        '
        Me.txtW.Location = New System.Drawing.Point(178, 17)
        Me.txtW.Margin = New System.Windows.Forms.Padding(2)
        Me.txtW.Name = "txtW"
        Me.txtW.Size = New System.Drawing.Size(30, 20)
        Me.txtW.TabIndex = 5
        Me.txtW.Text = "0"
        Me.txtW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblW
        '
        Me.lblW.AutoSize = True
        Me.lblW.Location = New System.Drawing.Point(156, 20)
        Me.lblW.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblW.Name = "lblW"
        Me.lblW.Size = New System.Drawing.Size(21, 13)
        Me.lblW.TabIndex = 4
        Me.lblW.Text = "W:"
        '
        'txtY
        '
        Me.txtY.Location = New System.Drawing.Point(122, 17)
        Me.txtY.Margin = New System.Windows.Forms.Padding(2)
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(30, 20)
        Me.txtY.TabIndex = 3
        Me.txtY.Text = "0"
        Me.txtY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblY
        '
        Me.lblY.AutoSize = True
        Me.lblY.Location = New System.Drawing.Point(103, 20)
        Me.lblY.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(17, 13)
        Me.lblY.TabIndex = 2
        Me.lblY.Text = "Y:"
        '
        'txtX
        '
        Me.txtX.Location = New System.Drawing.Point(69, 17)
        Me.txtX.Margin = New System.Windows.Forms.Padding(2)
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(30, 20)
        Me.txtX.TabIndex = 1
        Me.txtX.Text = "0"
        Me.txtX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblX
        '
        Me.lblX.AutoSize = True
        Me.lblX.Location = New System.Drawing.Point(49, 20)
        Me.lblX.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(17, 13)
        Me.lblX.TabIndex = 0
        Me.lblX.Text = "X:"
        '
        'txtPressJoin
        '
        Me.txtPressJoin.Location = New System.Drawing.Point(103, 35)
        Me.txtPressJoin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPressJoin.Name = "txtPressJoin"
        Me.txtPressJoin.Size = New System.Drawing.Size(60, 20)
        Me.txtPressJoin.TabIndex = 4
        Me.txtPressJoin.Text = "0"
        Me.txtPressJoin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDigitalJoin
        '
        Me.lblDigitalJoin.AutoSize = True
        Me.lblDigitalJoin.Location = New System.Drawing.Point(9, 38)
        Me.lblDigitalJoin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDigitalJoin.Name = "lblDigitalJoin"
        Me.lblDigitalJoin.Size = New System.Drawing.Size(90, 13)
        Me.lblDigitalJoin.TabIndex = 3
        Me.lblDigitalJoin.Text = "Digital Press Join:"
        '
        'dlgFile
        '
        Me.dlgFile.Title = "Select Slider Indicator image"
        '
        'grpValue
        '
        Me.grpValue.Controls.Add(Me.txtDecimals)
        Me.grpValue.Controls.Add(Me.lblDecimal)
        Me.grpValue.Controls.Add(Me.txtMax)
        Me.grpValue.Controls.Add(Me.lblMax)
        Me.grpValue.Controls.Add(Me.txtMin)
        Me.grpValue.Controls.Add(Me.lblMin)
        Me.grpValue.Location = New System.Drawing.Point(6, 61)
        Me.grpValue.Name = "grpValue"
        Me.grpValue.Size = New System.Drawing.Size(288, 73)
        Me.grpValue.TabIndex = 3
        Me.grpValue.TabStop = False
        Me.grpValue.Text = "Indicator Value"
        '
        'txtDecimals
        '
        Me.txtDecimals.Location = New System.Drawing.Point(68, 42)
        Me.txtDecimals.Margin = New System.Windows.Forms.Padding(2)
        Me.txtDecimals.Name = "txtDecimals"
        Me.txtDecimals.Size = New System.Drawing.Size(26, 20)
        Me.txtDecimals.TabIndex = 5
        Me.txtDecimals.Text = "0"
        Me.txtDecimals.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDecimal
        '
        Me.lblDecimal.AutoSize = True
        Me.lblDecimal.Location = New System.Drawing.Point(11, 45)
        Me.lblDecimal.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDecimal.Name = "lblDecimal"
        Me.lblDecimal.Size = New System.Drawing.Size(53, 13)
        Me.lblDecimal.TabIndex = 4
        Me.lblDecimal.Text = "Decimals:"
        '
        'txtMax
        '
        Me.txtMax.Location = New System.Drawing.Point(168, 18)
        Me.txtMax.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMax.Name = "txtMax"
        Me.txtMax.Size = New System.Drawing.Size(60, 20)
        Me.txtMax.TabIndex = 3
        Me.txtMax.Text = "100"
        Me.txtMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMax
        '
        Me.lblMax.AutoSize = True
        Me.lblMax.Location = New System.Drawing.Point(137, 21)
        Me.lblMax.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMax.Name = "lblMax"
        Me.lblMax.Size = New System.Drawing.Size(30, 13)
        Me.lblMax.TabIndex = 2
        Me.lblMax.Text = "Max:"
        '
        'txtMin
        '
        Me.txtMin.Location = New System.Drawing.Point(68, 18)
        Me.txtMin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMin.Name = "txtMin"
        Me.txtMin.Size = New System.Drawing.Size(60, 20)
        Me.txtMin.TabIndex = 1
        Me.txtMin.Text = "0"
        Me.txtMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMin
        '
        Me.lblMin.AutoSize = True
        Me.lblMin.Location = New System.Drawing.Point(37, 21)
        Me.lblMin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(27, 13)
        Me.lblMin.TabIndex = 0
        Me.lblMin.Text = "Min:"
        '
        'tabSlider
        '
        Me.tabSlider.Controls.Add(Me.tabSliderOff)
        Me.tabSlider.Controls.Add(Me.tabSliderOn)
        Me.tabSlider.Location = New System.Drawing.Point(6, 193)
        Me.tabSlider.Name = "tabSlider"
        Me.tabSlider.SelectedIndex = 0
        Me.tabSlider.Size = New System.Drawing.Size(288, 203)
        Me.tabSlider.TabIndex = 9
        '
        'tabSliderOff
        '
        Me.tabSliderOff.Controls.Add(Me.chkHidden)
        Me.tabSliderOff.Controls.Add(Me.grpIndicatorOffImage)
        Me.tabSliderOff.Controls.Add(Me.grpIndicatorOffText)
        Me.tabSliderOff.Location = New System.Drawing.Point(4, 22)
        Me.tabSliderOff.Name = "tabSliderOff"
        Me.tabSliderOff.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSliderOff.Size = New System.Drawing.Size(280, 177)
        Me.tabSliderOff.TabIndex = 0
        Me.tabSliderOff.Text = "Inactive"
        Me.tabSliderOff.UseVisualStyleBackColor = True
        '
        'chkHidden
        '
        Me.chkHidden.AutoSize = True
        Me.chkHidden.Checked = True
        Me.chkHidden.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHidden.Location = New System.Drawing.Point(6, 6)
        Me.chkHidden.Name = "chkHidden"
        Me.chkHidden.Size = New System.Drawing.Size(66, 17)
        Me.chkHidden.TabIndex = 12
        Me.chkHidden.Text = "Hidden?"
        Me.chkHidden.UseVisualStyleBackColor = True
        '
        'grpIndicatorOffImage
        '
        Me.grpIndicatorOffImage.Controls.Add(Me.txtHOff)
        Me.grpIndicatorOffImage.Controls.Add(Me.lblHOff)
        Me.grpIndicatorOffImage.Controls.Add(Me.txtWOff)
        Me.grpIndicatorOffImage.Controls.Add(Me.lblWOff)
        Me.grpIndicatorOffImage.Controls.Add(Me.btnBrowseOff)
        Me.grpIndicatorOffImage.Controls.Add(Me.txtIndicatorImageOff)
        Me.grpIndicatorOffImage.Controls.Add(Me.lblIndicatorImageOff)
        Me.grpIndicatorOffImage.Controls.Add(Me.txtOffsetYOff)
        Me.grpIndicatorOffImage.Controls.Add(Me.lblOffsetYOff)
        Me.grpIndicatorOffImage.Controls.Add(Me.txtOffsetXOff)
        Me.grpIndicatorOffImage.Controls.Add(Me.lblOffsetXOff)
        Me.grpIndicatorOffImage.Location = New System.Drawing.Point(5, 28)
        Me.grpIndicatorOffImage.Margin = New System.Windows.Forms.Padding(2)
        Me.grpIndicatorOffImage.Name = "grpIndicatorOffImage"
        Me.grpIndicatorOffImage.Padding = New System.Windows.Forms.Padding(2)
        Me.grpIndicatorOffImage.Size = New System.Drawing.Size(261, 69)
        Me.grpIndicatorOffImage.TabIndex = 10
        Me.grpIndicatorOffImage.TabStop = False
        Me.grpIndicatorOffImage.Text = "Indicator Image"
        '
        'btnBrowseOff
        '
        Me.btnBrowseOff.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowseOff.Location = New System.Drawing.Point(193, 39)
        Me.btnBrowseOff.Name = "btnBrowseOff"
        Me.btnBrowseOff.Size = New System.Drawing.Size(63, 23)
        Me.btnBrowseOff.TabIndex = 4
        Me.btnBrowseOff.Text = "Browse"
        Me.btnBrowseOff.UseVisualStyleBackColor = True
        '
        'txtIndicatorImageOff
        '
        Me.txtIndicatorImageOff.Location = New System.Drawing.Point(69, 41)
        Me.txtIndicatorImageOff.Margin = New System.Windows.Forms.Padding(2)
        Me.txtIndicatorImageOff.Name = "txtIndicatorImageOff"
        Me.txtIndicatorImageOff.Size = New System.Drawing.Size(119, 20)
        Me.txtIndicatorImageOff.TabIndex = 6
        Me.txtIndicatorImageOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblIndicatorImageOff
        '
        Me.lblIndicatorImageOff.AutoSize = True
        Me.lblIndicatorImageOff.Location = New System.Drawing.Point(26, 44)
        Me.lblIndicatorImageOff.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblIndicatorImageOff.Name = "lblIndicatorImageOff"
        Me.lblIndicatorImageOff.Size = New System.Drawing.Size(39, 13)
        Me.lblIndicatorImageOff.TabIndex = 5
        Me.lblIndicatorImageOff.Text = "Image:"
        '
        'txtOffsetYOff
        '
        Me.txtOffsetYOff.Location = New System.Drawing.Point(117, 17)
        Me.txtOffsetYOff.Margin = New System.Windows.Forms.Padding(2)
        Me.txtOffsetYOff.Name = "txtOffsetYOff"
        Me.txtOffsetYOff.Size = New System.Drawing.Size(26, 20)
        Me.txtOffsetYOff.TabIndex = 3
        Me.txtOffsetYOff.Text = "0"
        Me.txtOffsetYOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOffsetYOff
        '
        Me.lblOffsetYOff.AutoSize = True
        Me.lblOffsetYOff.Location = New System.Drawing.Point(98, 20)
        Me.lblOffsetYOff.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOffsetYOff.Name = "lblOffsetYOff"
        Me.lblOffsetYOff.Size = New System.Drawing.Size(17, 13)
        Me.lblOffsetYOff.TabIndex = 2
        Me.lblOffsetYOff.Text = "Y:"
        '
        'txtOffsetXOff
        '
        Me.txtOffsetXOff.Location = New System.Drawing.Point(69, 17)
        Me.txtOffsetXOff.Margin = New System.Windows.Forms.Padding(2)
        Me.txtOffsetXOff.Name = "txtOffsetXOff"
        Me.txtOffsetXOff.Size = New System.Drawing.Size(26, 20)
        Me.txtOffsetXOff.TabIndex = 1
        Me.txtOffsetXOff.Text = "0"
        Me.txtOffsetXOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOffsetXOff
        '
        Me.lblOffsetXOff.AutoSize = True
        Me.lblOffsetXOff.Location = New System.Drawing.Point(17, 20)
        Me.lblOffsetXOff.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOffsetXOff.Name = "lblOffsetXOff"
        Me.lblOffsetXOff.Size = New System.Drawing.Size(48, 13)
        Me.lblOffsetXOff.TabIndex = 0
        Me.lblOffsetXOff.Text = "Offset X:"
        '
        'grpIndicatorOffText
        '
        Me.grpIndicatorOffText.Controls.Add(Me.cboIndicatorThemeOff)
        Me.grpIndicatorOffText.Controls.Add(Me.lblIndicatorThemeOff)
        Me.grpIndicatorOffText.Controls.Add(Me.txtIndicatorHOff)
        Me.grpIndicatorOffText.Controls.Add(Me.lblTxtHOff)
        Me.grpIndicatorOffText.Controls.Add(Me.txtIndicatorWOff)
        Me.grpIndicatorOffText.Controls.Add(Me.lblTxtWOff)
        Me.grpIndicatorOffText.Controls.Add(Me.txtIndicatorYOff)
        Me.grpIndicatorOffText.Controls.Add(Me.lblTxtYOff)
        Me.grpIndicatorOffText.Controls.Add(Me.txtIndicatorXOff)
        Me.grpIndicatorOffText.Controls.Add(Me.lblTxtXOff)
        Me.grpIndicatorOffText.Location = New System.Drawing.Point(5, 101)
        Me.grpIndicatorOffText.Margin = New System.Windows.Forms.Padding(2)
        Me.grpIndicatorOffText.Name = "grpIndicatorOffText"
        Me.grpIndicatorOffText.Padding = New System.Windows.Forms.Padding(2)
        Me.grpIndicatorOffText.Size = New System.Drawing.Size(261, 69)
        Me.grpIndicatorOffText.TabIndex = 11
        Me.grpIndicatorOffText.TabStop = False
        Me.grpIndicatorOffText.Text = "Indicator Text"
        '
        'cboIndicatorThemeOff
        '
        Me.cboIndicatorThemeOff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIndicatorThemeOff.FormattingEnabled = True
        Me.cboIndicatorThemeOff.Location = New System.Drawing.Point(69, 40)
        Me.cboIndicatorThemeOff.Margin = New System.Windows.Forms.Padding(2)
        Me.cboIndicatorThemeOff.Name = "cboIndicatorThemeOff"
        Me.cboIndicatorThemeOff.Size = New System.Drawing.Size(188, 21)
        Me.cboIndicatorThemeOff.TabIndex = 9
        '
        'lblIndicatorThemeOff
        '
        Me.lblIndicatorThemeOff.AutoSize = True
        Me.lblIndicatorThemeOff.Location = New System.Drawing.Point(22, 43)
        Me.lblIndicatorThemeOff.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblIndicatorThemeOff.Name = "lblIndicatorThemeOff"
        Me.lblIndicatorThemeOff.Size = New System.Drawing.Size(43, 13)
        Me.lblIndicatorThemeOff.TabIndex = 8
        Me.lblIndicatorThemeOff.Text = "Theme:"
        '
        'txtIndicatorHOff
        '
        Me.txtIndicatorHOff.Location = New System.Drawing.Point(219, 16)
        Me.txtIndicatorHOff.Margin = New System.Windows.Forms.Padding(2)
        Me.txtIndicatorHOff.Name = "txtIndicatorHOff"
        Me.txtIndicatorHOff.Size = New System.Drawing.Size(26, 20)
        Me.txtIndicatorHOff.TabIndex = 7
        Me.txtIndicatorHOff.Text = "0"
        Me.txtIndicatorHOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTxtHOff
        '
        Me.lblTxtHOff.AutoSize = True
        Me.lblTxtHOff.Location = New System.Drawing.Point(199, 19)
        Me.lblTxtHOff.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTxtHOff.Name = "lblTxtHOff"
        Me.lblTxtHOff.Size = New System.Drawing.Size(18, 13)
        Me.lblTxtHOff.TabIndex = 6
        Me.lblTxtHOff.Text = "H:"
        '
        'txtIndicatorWOff
        '
        Me.txtIndicatorWOff.Location = New System.Drawing.Point(169, 16)
        Me.txtIndicatorWOff.Margin = New System.Windows.Forms.Padding(2)
        Me.txtIndicatorWOff.Name = "txtIndicatorWOff"
        Me.txtIndicatorWOff.Size = New System.Drawing.Size(26, 20)
        Me.txtIndicatorWOff.TabIndex = 5
        Me.txtIndicatorWOff.Text = "0"
        Me.txtIndicatorWOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTxtWOff
        '
        Me.lblTxtWOff.AutoSize = True
        Me.lblTxtWOff.Location = New System.Drawing.Point(147, 19)
        Me.lblTxtWOff.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTxtWOff.Name = "lblTxtWOff"
        Me.lblTxtWOff.Size = New System.Drawing.Size(21, 13)
        Me.lblTxtWOff.TabIndex = 4
        Me.lblTxtWOff.Text = "W:"
        '
        'txtIndicatorYOff
        '
        Me.txtIndicatorYOff.Location = New System.Drawing.Point(117, 16)
        Me.txtIndicatorYOff.Margin = New System.Windows.Forms.Padding(2)
        Me.txtIndicatorYOff.Name = "txtIndicatorYOff"
        Me.txtIndicatorYOff.Size = New System.Drawing.Size(26, 20)
        Me.txtIndicatorYOff.TabIndex = 3
        Me.txtIndicatorYOff.Text = "0"
        Me.txtIndicatorYOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTxtYOff
        '
        Me.lblTxtYOff.AutoSize = True
        Me.lblTxtYOff.Location = New System.Drawing.Point(98, 19)
        Me.lblTxtYOff.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTxtYOff.Name = "lblTxtYOff"
        Me.lblTxtYOff.Size = New System.Drawing.Size(17, 13)
        Me.lblTxtYOff.TabIndex = 2
        Me.lblTxtYOff.Text = "Y:"
        '
        'txtIndicatorXOff
        '
        Me.txtIndicatorXOff.Location = New System.Drawing.Point(69, 16)
        Me.txtIndicatorXOff.Margin = New System.Windows.Forms.Padding(2)
        Me.txtIndicatorXOff.Name = "txtIndicatorXOff"
        Me.txtIndicatorXOff.Size = New System.Drawing.Size(26, 20)
        Me.txtIndicatorXOff.TabIndex = 1
        Me.txtIndicatorXOff.Text = "0"
        Me.txtIndicatorXOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTxtXOff
        '
        Me.lblTxtXOff.AutoSize = True
        Me.lblTxtXOff.Location = New System.Drawing.Point(48, 19)
        Me.lblTxtXOff.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTxtXOff.Name = "lblTxtXOff"
        Me.lblTxtXOff.Size = New System.Drawing.Size(17, 13)
        Me.lblTxtXOff.TabIndex = 0
        Me.lblTxtXOff.Text = "X:"
        '
        'tabSliderOn
        '
        Me.tabSliderOn.Controls.Add(Me.chkHideActive)
        Me.tabSliderOn.Controls.Add(Me.txtZoomOffsetY)
        Me.tabSliderOn.Controls.Add(Me.lblZoomOffsetY)
        Me.tabSliderOn.Controls.Add(Me.txtZoomOffsetX)
        Me.tabSliderOn.Controls.Add(Me.lblZoomOffsetX)
        Me.tabSliderOn.Controls.Add(Me.txtZoom)
        Me.tabSliderOn.Controls.Add(Me.chkZoom)
        Me.tabSliderOn.Controls.Add(Me.grpIndicatorOnImage)
        Me.tabSliderOn.Controls.Add(Me.grpIndicatorOnText)
        Me.tabSliderOn.Location = New System.Drawing.Point(4, 22)
        Me.tabSliderOn.Name = "tabSliderOn"
        Me.tabSliderOn.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSliderOn.Size = New System.Drawing.Size(280, 177)
        Me.tabSliderOn.TabIndex = 1
        Me.tabSliderOn.Text = "Active"
        Me.tabSliderOn.UseVisualStyleBackColor = True
        '
        'chkHideActive
        '
        Me.chkHideActive.AutoSize = True
        Me.chkHideActive.Checked = True
        Me.chkHideActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHideActive.Location = New System.Drawing.Point(6, 6)
        Me.chkHideActive.Name = "chkHideActive"
        Me.chkHideActive.Size = New System.Drawing.Size(48, 17)
        Me.chkHideActive.TabIndex = 20
        Me.chkHideActive.Text = "Hide"
        Me.chkHideActive.UseVisualStyleBackColor = True
        '
        'txtZoomOffsetY
        '
        Me.txtZoomOffsetY.Enabled = False
        Me.txtZoomOffsetY.Location = New System.Drawing.Point(250, 4)
        Me.txtZoomOffsetY.Margin = New System.Windows.Forms.Padding(2)
        Me.txtZoomOffsetY.Name = "txtZoomOffsetY"
        Me.txtZoomOffsetY.Size = New System.Drawing.Size(26, 20)
        Me.txtZoomOffsetY.TabIndex = 19
        Me.txtZoomOffsetY.Text = "0"
        Me.txtZoomOffsetY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblZoomOffsetY
        '
        Me.lblZoomOffsetY.AutoSize = True
        Me.lblZoomOffsetY.Location = New System.Drawing.Point(229, 7)
        Me.lblZoomOffsetY.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblZoomOffsetY.Name = "lblZoomOffsetY"
        Me.lblZoomOffsetY.Size = New System.Drawing.Size(17, 13)
        Me.lblZoomOffsetY.TabIndex = 18
        Me.lblZoomOffsetY.Text = "Y:"
        '
        'txtZoomOffsetX
        '
        Me.txtZoomOffsetX.Enabled = False
        Me.txtZoomOffsetX.Location = New System.Drawing.Point(200, 4)
        Me.txtZoomOffsetX.Margin = New System.Windows.Forms.Padding(2)
        Me.txtZoomOffsetX.Name = "txtZoomOffsetX"
        Me.txtZoomOffsetX.Size = New System.Drawing.Size(26, 20)
        Me.txtZoomOffsetX.TabIndex = 17
        Me.txtZoomOffsetX.Text = "0"
        Me.txtZoomOffsetX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblZoomOffsetX
        '
        Me.lblZoomOffsetX.AutoSize = True
        Me.lblZoomOffsetX.Location = New System.Drawing.Point(148, 7)
        Me.lblZoomOffsetX.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblZoomOffsetX.Name = "lblZoomOffsetX"
        Me.lblZoomOffsetX.Size = New System.Drawing.Size(48, 13)
        Me.lblZoomOffsetX.TabIndex = 16
        Me.lblZoomOffsetX.Text = "Offset X:"
        '
        'txtZoom
        '
        Me.txtZoom.Enabled = False
        Me.txtZoom.Location = New System.Drawing.Point(107, 4)
        Me.txtZoom.Margin = New System.Windows.Forms.Padding(2)
        Me.txtZoom.Name = "txtZoom"
        Me.txtZoom.Size = New System.Drawing.Size(36, 20)
        Me.txtZoom.TabIndex = 15
        Me.txtZoom.Text = "0"
        Me.txtZoom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkZoom
        '
        Me.chkZoom.AutoSize = True
        Me.chkZoom.Location = New System.Drawing.Point(57, 6)
        Me.chkZoom.Name = "chkZoom"
        Me.chkZoom.Size = New System.Drawing.Size(53, 17)
        Me.chkZoom.TabIndex = 14
        Me.chkZoom.Text = "Zoom"
        Me.chkZoom.UseVisualStyleBackColor = True
        '
        'grpIndicatorOnImage
        '
        Me.grpIndicatorOnImage.Controls.Add(Me.txtHOn)
        Me.grpIndicatorOnImage.Controls.Add(Me.lblHOn)
        Me.grpIndicatorOnImage.Controls.Add(Me.txtWOn)
        Me.grpIndicatorOnImage.Controls.Add(Me.lblWOn)
        Me.grpIndicatorOnImage.Controls.Add(Me.btnBrowseOn)
        Me.grpIndicatorOnImage.Controls.Add(Me.txtIndicatorImageOn)
        Me.grpIndicatorOnImage.Controls.Add(Me.lblIndicatorImageOn)
        Me.grpIndicatorOnImage.Controls.Add(Me.txtOffsetYOn)
        Me.grpIndicatorOnImage.Controls.Add(Me.lblOffsetYOn)
        Me.grpIndicatorOnImage.Controls.Add(Me.txtOffsetXOn)
        Me.grpIndicatorOnImage.Controls.Add(Me.lblOffsetXOn)
        Me.grpIndicatorOnImage.Enabled = False
        Me.grpIndicatorOnImage.Location = New System.Drawing.Point(5, 28)
        Me.grpIndicatorOnImage.Margin = New System.Windows.Forms.Padding(2)
        Me.grpIndicatorOnImage.Name = "grpIndicatorOnImage"
        Me.grpIndicatorOnImage.Padding = New System.Windows.Forms.Padding(2)
        Me.grpIndicatorOnImage.Size = New System.Drawing.Size(261, 69)
        Me.grpIndicatorOnImage.TabIndex = 12
        Me.grpIndicatorOnImage.TabStop = False
        Me.grpIndicatorOnImage.Text = "Indicator Image"
        '
        'btnBrowseOn
        '
        Me.btnBrowseOn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowseOn.Location = New System.Drawing.Point(193, 39)
        Me.btnBrowseOn.Name = "btnBrowseOn"
        Me.btnBrowseOn.Size = New System.Drawing.Size(63, 23)
        Me.btnBrowseOn.TabIndex = 4
        Me.btnBrowseOn.Text = "Browse"
        Me.btnBrowseOn.UseVisualStyleBackColor = True
        '
        'txtIndicatorImageOn
        '
        Me.txtIndicatorImageOn.Location = New System.Drawing.Point(69, 41)
        Me.txtIndicatorImageOn.Margin = New System.Windows.Forms.Padding(2)
        Me.txtIndicatorImageOn.Name = "txtIndicatorImageOn"
        Me.txtIndicatorImageOn.Size = New System.Drawing.Size(119, 20)
        Me.txtIndicatorImageOn.TabIndex = 6
        Me.txtIndicatorImageOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblIndicatorImageOn
        '
        Me.lblIndicatorImageOn.AutoSize = True
        Me.lblIndicatorImageOn.Location = New System.Drawing.Point(26, 44)
        Me.lblIndicatorImageOn.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblIndicatorImageOn.Name = "lblIndicatorImageOn"
        Me.lblIndicatorImageOn.Size = New System.Drawing.Size(39, 13)
        Me.lblIndicatorImageOn.TabIndex = 5
        Me.lblIndicatorImageOn.Text = "Image:"
        '
        'txtOffsetYOn
        '
        Me.txtOffsetYOn.Location = New System.Drawing.Point(117, 17)
        Me.txtOffsetYOn.Margin = New System.Windows.Forms.Padding(2)
        Me.txtOffsetYOn.Name = "txtOffsetYOn"
        Me.txtOffsetYOn.Size = New System.Drawing.Size(26, 20)
        Me.txtOffsetYOn.TabIndex = 3
        Me.txtOffsetYOn.Text = "0"
        Me.txtOffsetYOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOffsetYOn
        '
        Me.lblOffsetYOn.AutoSize = True
        Me.lblOffsetYOn.Location = New System.Drawing.Point(98, 20)
        Me.lblOffsetYOn.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOffsetYOn.Name = "lblOffsetYOn"
        Me.lblOffsetYOn.Size = New System.Drawing.Size(17, 13)
        Me.lblOffsetYOn.TabIndex = 2
        Me.lblOffsetYOn.Text = "Y:"
        '
        'txtOffsetXOn
        '
        Me.txtOffsetXOn.Location = New System.Drawing.Point(69, 17)
        Me.txtOffsetXOn.Margin = New System.Windows.Forms.Padding(2)
        Me.txtOffsetXOn.Name = "txtOffsetXOn"
        Me.txtOffsetXOn.Size = New System.Drawing.Size(26, 20)
        Me.txtOffsetXOn.TabIndex = 1
        Me.txtOffsetXOn.Text = "0"
        Me.txtOffsetXOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOffsetXOn
        '
        Me.lblOffsetXOn.AutoSize = True
        Me.lblOffsetXOn.Location = New System.Drawing.Point(17, 20)
        Me.lblOffsetXOn.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOffsetXOn.Name = "lblOffsetXOn"
        Me.lblOffsetXOn.Size = New System.Drawing.Size(48, 13)
        Me.lblOffsetXOn.TabIndex = 0
        Me.lblOffsetXOn.Text = "Offset X:"
        '
        'grpIndicatorOnText
        '
        Me.grpIndicatorOnText.Controls.Add(Me.cboIndicatorThemeOn)
        Me.grpIndicatorOnText.Controls.Add(Me.lblIndicatorThemeOn)
        Me.grpIndicatorOnText.Controls.Add(Me.txtIndicatorHOn)
        Me.grpIndicatorOnText.Controls.Add(Me.lblTxtHOn)
        Me.grpIndicatorOnText.Controls.Add(Me.txtIndicatorWOn)
        Me.grpIndicatorOnText.Controls.Add(Me.lblTxtWOn)
        Me.grpIndicatorOnText.Controls.Add(Me.txtIndicatorYOn)
        Me.grpIndicatorOnText.Controls.Add(Me.lblTxtYOn)
        Me.grpIndicatorOnText.Controls.Add(Me.txtIndicatorXOn)
        Me.grpIndicatorOnText.Controls.Add(Me.lblTxtXOn)
        Me.grpIndicatorOnText.Enabled = False
        Me.grpIndicatorOnText.Location = New System.Drawing.Point(5, 101)
        Me.grpIndicatorOnText.Margin = New System.Windows.Forms.Padding(2)
        Me.grpIndicatorOnText.Name = "grpIndicatorOnText"
        Me.grpIndicatorOnText.Padding = New System.Windows.Forms.Padding(2)
        Me.grpIndicatorOnText.Size = New System.Drawing.Size(261, 69)
        Me.grpIndicatorOnText.TabIndex = 13
        Me.grpIndicatorOnText.TabStop = False
        Me.grpIndicatorOnText.Text = "Indicator Text"
        '
        'cboIndicatorThemeOn
        '
        Me.cboIndicatorThemeOn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIndicatorThemeOn.FormattingEnabled = True
        Me.cboIndicatorThemeOn.Location = New System.Drawing.Point(69, 40)
        Me.cboIndicatorThemeOn.Margin = New System.Windows.Forms.Padding(2)
        Me.cboIndicatorThemeOn.Name = "cboIndicatorThemeOn"
        Me.cboIndicatorThemeOn.Size = New System.Drawing.Size(188, 21)
        Me.cboIndicatorThemeOn.TabIndex = 9
        '
        'lblIndicatorThemeOn
        '
        Me.lblIndicatorThemeOn.AutoSize = True
        Me.lblIndicatorThemeOn.Location = New System.Drawing.Point(22, 43)
        Me.lblIndicatorThemeOn.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblIndicatorThemeOn.Name = "lblIndicatorThemeOn"
        Me.lblIndicatorThemeOn.Size = New System.Drawing.Size(43, 13)
        Me.lblIndicatorThemeOn.TabIndex = 8
        Me.lblIndicatorThemeOn.Text = "Theme:"
        '
        'txtIndicatorHOn
        '
        Me.txtIndicatorHOn.Location = New System.Drawing.Point(219, 16)
        Me.txtIndicatorHOn.Margin = New System.Windows.Forms.Padding(2)
        Me.txtIndicatorHOn.Name = "txtIndicatorHOn"
        Me.txtIndicatorHOn.Size = New System.Drawing.Size(26, 20)
        Me.txtIndicatorHOn.TabIndex = 7
        Me.txtIndicatorHOn.Text = "0"
        Me.txtIndicatorHOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTxtHOn
        '
        Me.lblTxtHOn.AutoSize = True
        Me.lblTxtHOn.Location = New System.Drawing.Point(199, 19)
        Me.lblTxtHOn.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTxtHOn.Name = "lblTxtHOn"
        Me.lblTxtHOn.Size = New System.Drawing.Size(18, 13)
        Me.lblTxtHOn.TabIndex = 6
        Me.lblTxtHOn.Text = "H:"
        '
        'txtIndicatorWOn
        '
        Me.txtIndicatorWOn.Location = New System.Drawing.Point(169, 16)
        Me.txtIndicatorWOn.Margin = New System.Windows.Forms.Padding(2)
        Me.txtIndicatorWOn.Name = "txtIndicatorWOn"
        Me.txtIndicatorWOn.Size = New System.Drawing.Size(26, 20)
        Me.txtIndicatorWOn.TabIndex = 5
        Me.txtIndicatorWOn.Text = "0"
        Me.txtIndicatorWOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTxtWOn
        '
        Me.lblTxtWOn.AutoSize = True
        Me.lblTxtWOn.Location = New System.Drawing.Point(147, 19)
        Me.lblTxtWOn.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTxtWOn.Name = "lblTxtWOn"
        Me.lblTxtWOn.Size = New System.Drawing.Size(21, 13)
        Me.lblTxtWOn.TabIndex = 4
        Me.lblTxtWOn.Text = "W:"
        '
        'txtIndicatorYOn
        '
        Me.txtIndicatorYOn.Location = New System.Drawing.Point(117, 16)
        Me.txtIndicatorYOn.Margin = New System.Windows.Forms.Padding(2)
        Me.txtIndicatorYOn.Name = "txtIndicatorYOn"
        Me.txtIndicatorYOn.Size = New System.Drawing.Size(26, 20)
        Me.txtIndicatorYOn.TabIndex = 3
        Me.txtIndicatorYOn.Text = "0"
        Me.txtIndicatorYOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTxtYOn
        '
        Me.lblTxtYOn.AutoSize = True
        Me.lblTxtYOn.Location = New System.Drawing.Point(98, 19)
        Me.lblTxtYOn.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTxtYOn.Name = "lblTxtYOn"
        Me.lblTxtYOn.Size = New System.Drawing.Size(17, 13)
        Me.lblTxtYOn.TabIndex = 2
        Me.lblTxtYOn.Text = "Y:"
        '
        'txtIndicatorXOn
        '
        Me.txtIndicatorXOn.Location = New System.Drawing.Point(69, 16)
        Me.txtIndicatorXOn.Margin = New System.Windows.Forms.Padding(2)
        Me.txtIndicatorXOn.Name = "txtIndicatorXOn"
        Me.txtIndicatorXOn.Size = New System.Drawing.Size(26, 20)
        Me.txtIndicatorXOn.TabIndex = 1
        Me.txtIndicatorXOn.Text = "0"
        Me.txtIndicatorXOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTxtXOn
        '
        Me.lblTxtXOn.AutoSize = True
        Me.lblTxtXOn.Location = New System.Drawing.Point(48, 19)
        Me.lblTxtXOn.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTxtXOn.Name = "lblTxtXOn"
        Me.lblTxtXOn.Size = New System.Drawing.Size(17, 13)
        Me.lblTxtXOn.TabIndex = 0
        Me.lblTxtXOn.Text = "X:"
        '
        'chkSim
        '
        Me.chkSim.AutoSize = True
        Me.chkSim.Location = New System.Drawing.Point(167, 13)
        Me.chkSim.Margin = New System.Windows.Forms.Padding(2)
        Me.chkSim.Name = "chkSim"
        Me.chkSim.Size = New System.Drawing.Size(117, 17)
        Me.chkSim.TabIndex = 2
        Me.chkSim.Text = "Simulate Feedback"
        Me.chkSim.UseVisualStyleBackColor = True
        '
        'grpCommands
        '
        Me.grpCommands.Controls.Add(Me.lblSliderVal)
        Me.grpCommands.Controls.Add(Me.radHexString)
        Me.grpCommands.Controls.Add(Me.radHex)
        Me.grpCommands.Controls.Add(Me.radDec)
        Me.grpCommands.Controls.Add(Me.cboOnRelease)
        Me.grpCommands.Controls.Add(Me.lblOnRelease)
        Me.grpCommands.Controls.Add(Me.cboOnDrag)
        Me.grpCommands.Controls.Add(Me.lblOnDrag)
        Me.grpCommands.Controls.Add(Me.cboOnPress)
        Me.grpCommands.Controls.Add(Me.lblOnPress)
        Me.grpCommands.Location = New System.Drawing.Point(6, 6)
        Me.grpCommands.Name = "grpCommands"
        Me.grpCommands.Size = New System.Drawing.Size(288, 115)
        Me.grpCommands.TabIndex = 0
        Me.grpCommands.TabStop = False
        Me.grpCommands.Text = "System Commands"
        '
        'lblSliderVal
        '
        Me.lblSliderVal.AutoSize = True
        Me.lblSliderVal.Location = New System.Drawing.Point(5, 96)
        Me.lblSliderVal.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSliderVal.Name = "lblSliderVal"
        Me.lblSliderVal.Size = New System.Drawing.Size(66, 13)
        Me.lblSliderVal.TabIndex = 6
        Me.lblSliderVal.Text = "Slider Value:"
        '
        'radHexString
        '
        Me.radHexString.AutoSize = True
        Me.radHexString.Location = New System.Drawing.Point(177, 94)
        Me.radHexString.Name = "radHexString"
        Me.radHexString.Size = New System.Drawing.Size(74, 17)
        Me.radHexString.TabIndex = 9
        Me.radHexString.TabStop = True
        Me.radHexString.Text = "Hex String"
        Me.radHexString.UseVisualStyleBackColor = True
        '
        'radHex
        '
        Me.radHex.AutoSize = True
        Me.radHex.Location = New System.Drawing.Point(127, 94)
        Me.radHex.Name = "radHex"
        Me.radHex.Size = New System.Drawing.Size(44, 17)
        Me.radHex.TabIndex = 8
        Me.radHex.TabStop = True
        Me.radHex.Text = "Hex"
        Me.radHex.UseVisualStyleBackColor = True
        '
        'radDec
        '
        Me.radDec.AutoSize = True
        Me.radDec.Location = New System.Drawing.Point(76, 94)
        Me.radDec.Name = "radDec"
        Me.radDec.Size = New System.Drawing.Size(45, 17)
        Me.radDec.TabIndex = 7
        Me.radDec.TabStop = True
        Me.radDec.Text = "Dec"
        Me.radDec.UseVisualStyleBackColor = True
        '
        'cboOnRelease
        '
        Me.cboOnRelease.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOnRelease.FormattingEnabled = True
        Me.cboOnRelease.Location = New System.Drawing.Point(75, 68)
        Me.cboOnRelease.Margin = New System.Windows.Forms.Padding(2)
        Me.cboOnRelease.Name = "cboOnRelease"
        Me.cboOnRelease.Size = New System.Drawing.Size(193, 21)
        Me.cboOnRelease.TabIndex = 5
        '
        'lblOnRelease
        '
        Me.lblOnRelease.AutoSize = True
        Me.lblOnRelease.Location = New System.Drawing.Point(5, 71)
        Me.lblOnRelease.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOnRelease.Name = "lblOnRelease"
        Me.lblOnRelease.Size = New System.Drawing.Size(66, 13)
        Me.lblOnRelease.TabIndex = 4
        Me.lblOnRelease.Text = "On Release:"
        '
        'cboOnDrag
        '
        Me.cboOnDrag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOnDrag.FormattingEnabled = True
        Me.cboOnDrag.Location = New System.Drawing.Point(75, 43)
        Me.cboOnDrag.Margin = New System.Windows.Forms.Padding(2)
        Me.cboOnDrag.Name = "cboOnDrag"
        Me.cboOnDrag.Size = New System.Drawing.Size(193, 21)
        Me.cboOnDrag.TabIndex = 3
        '
        'lblOnDrag
        '
        Me.lblOnDrag.AutoSize = True
        Me.lblOnDrag.Location = New System.Drawing.Point(21, 46)
        Me.lblOnDrag.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOnDrag.Name = "lblOnDrag"
        Me.lblOnDrag.Size = New System.Drawing.Size(50, 13)
        Me.lblOnDrag.TabIndex = 2
        Me.lblOnDrag.Text = "On Drag:"
        '
        'cboOnPress
        '
        Me.cboOnPress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOnPress.FormattingEnabled = True
        Me.cboOnPress.Location = New System.Drawing.Point(75, 18)
        Me.cboOnPress.Margin = New System.Windows.Forms.Padding(2)
        Me.cboOnPress.Name = "cboOnPress"
        Me.cboOnPress.Size = New System.Drawing.Size(193, 21)
        Me.cboOnPress.TabIndex = 1
        '
        'lblOnPress
        '
        Me.lblOnPress.AutoSize = True
        Me.lblOnPress.Location = New System.Drawing.Point(18, 21)
        Me.lblOnPress.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOnPress.Name = "lblOnPress"
        Me.lblOnPress.Size = New System.Drawing.Size(53, 13)
        Me.lblOnPress.TabIndex = 0
        Me.lblOnPress.Text = "On Press:"
        '
        'chkInvert
        '
        Me.chkInvert.AutoSize = True
        Me.chkInvert.Location = New System.Drawing.Point(74, 36)
        Me.chkInvert.Margin = New System.Windows.Forms.Padding(2)
        Me.chkInvert.Name = "chkInvert"
        Me.chkInvert.Size = New System.Drawing.Size(147, 17)
        Me.chkInvert.TabIndex = 2
        Me.chkInvert.Text = "Invert (fill slider in reverse)"
        Me.chkInvert.UseVisualStyleBackColor = True
        '
        'tabSliderInfo
        '
        Me.tabSliderInfo.Controls.Add(Me.tabDesign)
        Me.tabSliderInfo.Controls.Add(Me.tabActions)
        Me.tabSliderInfo.Location = New System.Drawing.Point(12, 60)
        Me.tabSliderInfo.Name = "tabSliderInfo"
        Me.tabSliderInfo.SelectedIndex = 0
        Me.tabSliderInfo.Size = New System.Drawing.Size(308, 428)
        Me.tabSliderInfo.TabIndex = 48
        '
        'tabDesign
        '
        Me.tabDesign.Controls.Add(Me.lblActiveTheme)
        Me.tabDesign.Controls.Add(Me.chkInvert)
        Me.tabDesign.Controls.Add(Me.grpPosition)
        Me.tabDesign.Controls.Add(Me.cboTheme)
        Me.tabDesign.Controls.Add(Me.grpValue)
        Me.tabDesign.Controls.Add(Me.tabSlider)
        Me.tabDesign.Location = New System.Drawing.Point(4, 22)
        Me.tabDesign.Name = "tabDesign"
        Me.tabDesign.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDesign.Size = New System.Drawing.Size(300, 402)
        Me.tabDesign.TabIndex = 0
        Me.tabDesign.Text = "Design"
        Me.tabDesign.UseVisualStyleBackColor = True
        '
        'tabActions
        '
        Me.tabActions.Controls.Add(Me.grpCommands)
        Me.tabActions.Location = New System.Drawing.Point(4, 22)
        Me.tabActions.Name = "tabActions"
        Me.tabActions.Padding = New System.Windows.Forms.Padding(3)
        Me.tabActions.Size = New System.Drawing.Size(300, 402)
        Me.tabActions.TabIndex = 1
        Me.tabActions.Text = "Actions"
        Me.tabActions.UseVisualStyleBackColor = True
        '
        'PreviewHost
        '
        Me.PreviewHost.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PreviewHost.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PreviewHost.Location = New System.Drawing.Point(326, 82)
        Me.PreviewHost.Name = "PreviewHost"
        Me.PreviewHost.Size = New System.Drawing.Size(262, 357)
        Me.PreviewHost.TabIndex = 49
        Me.PreviewHost.Text = "ElementHost1"
        Me.PreviewHost.Child = Nothing
        '
        'txtHOff
        '
        Me.txtHOff.Location = New System.Drawing.Point(219, 17)
        Me.txtHOff.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHOff.Name = "txtHOff"
        Me.txtHOff.Size = New System.Drawing.Size(26, 20)
        Me.txtHOff.TabIndex = 11
        Me.txtHOff.Text = "0"
        Me.txtHOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHOff
        '
        Me.lblHOff.AutoSize = True
        Me.lblHOff.Location = New System.Drawing.Point(199, 20)
        Me.lblHOff.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHOff.Name = "lblHOff"
        Me.lblHOff.Size = New System.Drawing.Size(18, 13)
        Me.lblHOff.TabIndex = 10
        Me.lblHOff.Text = "H:"
        '
        'txtWOff
        '
        Me.txtWOff.Location = New System.Drawing.Point(169, 17)
        Me.txtWOff.Margin = New System.Windows.Forms.Padding(2)
        Me.txtWOff.Name = "txtWOff"
        Me.txtWOff.Size = New System.Drawing.Size(26, 20)
        Me.txtWOff.TabIndex = 9
        Me.txtWOff.Text = "0"
        Me.txtWOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblWOff
        '
        Me.lblWOff.AutoSize = True
        Me.lblWOff.Location = New System.Drawing.Point(147, 20)
        Me.lblWOff.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblWOff.Name = "lblWOff"
        Me.lblWOff.Size = New System.Drawing.Size(21, 13)
        Me.lblWOff.TabIndex = 8
        Me.lblWOff.Text = "W:"
        '
        'txtHOn
        '
        Me.txtHOn.Location = New System.Drawing.Point(219, 17)
        Me.txtHOn.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHOn.Name = "txtHOn"
        Me.txtHOn.Size = New System.Drawing.Size(26, 20)
        Me.txtHOn.TabIndex = 15
        Me.txtHOn.Text = "0"
        Me.txtHOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHOn
        '
        Me.lblHOn.AutoSize = True
        Me.lblHOn.Location = New System.Drawing.Point(199, 20)
        Me.lblHOn.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHOn.Name = "lblHOn"
        Me.lblHOn.Size = New System.Drawing.Size(18, 13)
        Me.lblHOn.TabIndex = 14
        Me.lblHOn.Text = "H:"
        '
        'txtWOn
        '
        Me.txtWOn.Location = New System.Drawing.Point(169, 17)
        Me.txtWOn.Margin = New System.Windows.Forms.Padding(2)
        Me.txtWOn.Name = "txtWOn"
        Me.txtWOn.Size = New System.Drawing.Size(26, 20)
        Me.txtWOn.TabIndex = 13
        Me.txtWOn.Text = "0"
        Me.txtWOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblWOn
        '
        Me.lblWOn.AutoSize = True
        Me.lblWOn.Location = New System.Drawing.Point(147, 20)
        Me.lblWOn.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblWOn.Name = "lblWOn"
        Me.lblWOn.Size = New System.Drawing.Size(21, 13)
        Me.lblWOn.TabIndex = 12
        Me.lblWOn.Text = "W:"
        '
        'SliderProperties
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(600, 499)
        Me.Controls.Add(Me.PreviewHost)
        Me.Controls.Add(Me.tabSliderInfo)
        Me.Controls.Add(Me.chkSim)
        Me.Controls.Add(Me.txtPressJoin)
        Me.Controls.Add(Me.lblDigitalJoin)
        Me.Controls.Add(Me.lblPreview)
        Me.Controls.Add(Me.valPreview)
        Me.Controls.Add(Me.txtJoin)
        Me.Controls.Add(Me.lblJoin)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(601, 440)
        Me.Name = "SliderProperties"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Slider Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.valPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPosition.ResumeLayout(False)
        Me.grpPosition.PerformLayout()
        Me.grpValue.ResumeLayout(False)
        Me.grpValue.PerformLayout()
        Me.tabSlider.ResumeLayout(False)
        Me.tabSliderOff.ResumeLayout(False)
        Me.tabSliderOff.PerformLayout()
        Me.grpIndicatorOffImage.ResumeLayout(False)
        Me.grpIndicatorOffImage.PerformLayout()
        Me.grpIndicatorOffText.ResumeLayout(False)
        Me.grpIndicatorOffText.PerformLayout()
        Me.tabSliderOn.ResumeLayout(False)
        Me.tabSliderOn.PerformLayout()
        Me.grpIndicatorOnImage.ResumeLayout(False)
        Me.grpIndicatorOnImage.PerformLayout()
        Me.grpIndicatorOnText.ResumeLayout(False)
        Me.grpIndicatorOnText.PerformLayout()
        Me.grpCommands.ResumeLayout(False)
        Me.grpCommands.PerformLayout()
        Me.tabSliderInfo.ResumeLayout(False)
        Me.tabDesign.ResumeLayout(False)
        Me.tabDesign.PerformLayout()
        Me.tabActions.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
