<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonProperties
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ButtonProperties))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.grpOverlayImage = New System.Windows.Forms.GroupBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnOverlay = New System.Windows.Forms.Button()
        Me.txtImgH = New System.Windows.Forms.TextBox()
        Me.btnImage = New System.Windows.Forms.Button()
        Me.lblImgH = New System.Windows.Forms.Label()
        Me.txtImage = New System.Windows.Forms.TextBox()
        Me.txtImgW = New System.Windows.Forms.TextBox()
        Me.lblImage = New System.Windows.Forms.Label()
        Me.lblImgW = New System.Windows.Forms.Label()
        Me.txtImgX = New System.Windows.Forms.TextBox()
        Me.txtImgY = New System.Windows.Forms.TextBox()
        Me.lblImgX = New System.Windows.Forms.Label()
        Me.lblImgY = New System.Windows.Forms.Label()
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
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.lblText = New System.Windows.Forms.Label()
        Me.lblTheme = New System.Windows.Forms.Label()
        Me.cboTheme = New System.Windows.Forms.ComboBox()
        Me.txtSerialJoin = New System.Windows.Forms.TextBox()
        Me.lblIndirect = New System.Windows.Forms.Label()
        Me.radActive = New System.Windows.Forms.RadioButton()
        Me.radInactive = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dlgFile = New System.Windows.Forms.OpenFileDialog()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.lblURL = New System.Windows.Forms.Label()
        Me.cboPageFlip = New System.Windows.Forms.ComboBox()
        Me.lblFlip = New System.Windows.Forms.Label()
        Me.chkSyncStates = New System.Windows.Forms.CheckBox()
        Me.chkSim = New System.Windows.Forms.CheckBox()
        Me.radSimMomentary = New System.Windows.Forms.RadioButton()
        Me.radSimToggle = New System.Windows.Forms.RadioButton()
        Me.grpStates = New System.Windows.Forms.GroupBox()
        Me.cboCmdPress = New System.Windows.Forms.ComboBox()
        Me.lblCmdPress = New System.Windows.Forms.Label()
        Me.txtRepeatDelay = New System.Windows.Forms.TextBox()
        Me.lblRepeatDelay = New System.Windows.Forms.Label()
        Me.lblDisableRepeat = New System.Windows.Forms.Label()
        Me.grpBasic = New System.Windows.Forms.GroupBox()
        Me.txtScript = New System.Windows.Forms.TextBox()
        Me.lblScript = New System.Windows.Forms.Label()
        Me.cboMacroPress = New System.Windows.Forms.ComboBox()
        Me.lblMacroPress = New System.Windows.Forms.Label()
        Me.radAdvanced = New System.Windows.Forms.RadioButton()
        Me.radBasic = New System.Windows.Forms.RadioButton()
        Me.btnAdvanced = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabDesign = New System.Windows.Forms.TabPage()
        Me.grpThemeOverrides = New System.Windows.Forms.GroupBox()
        Me.alignTool = New guiDesigner.AlignmentTool()
        Me.lblAlignment = New System.Windows.Forms.Label()
        Me.lblTextColor = New System.Windows.Forms.Label()
        Me.picTextColor = New System.Windows.Forms.PictureBox()
        Me.lblPt = New System.Windows.Forms.Label()
        Me.txtOverrideFontSize = New System.Windows.Forms.TextBox()
        Me.lblTextSize = New System.Windows.Forms.Label()
        Me.PreviewHost = New System.Windows.Forms.Integration.ElementHost()
        Me.tabActions = New System.Windows.Forms.TabPage()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.btnTags = New System.Windows.Forms.Button()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.lblAlignmentVal = New System.Windows.Forms.Label()
        Me.btnResetThemeOverrides = New System.Windows.Forms.Button()
        Me.btnClearOverrideFontColor = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout
        Me.grpOverlayImage.SuspendLayout
        Me.grpPosition.SuspendLayout
        Me.grpStates.SuspendLayout
        Me.grpBasic.SuspendLayout
        Me.Panel1.SuspendLayout
        Me.tabMain.SuspendLayout
        Me.tabDesign.SuspendLayout
        Me.grpThemeOverrides.SuspendLayout
        CType(Me.picTextColor,System.ComponentModel.ISupportInitialize).BeginInit
        Me.tabActions.SuspendLayout
        Me.SuspendLayout
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(491, 515)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 18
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
        'grpOverlayImage
        '
        Me.grpOverlayImage.Controls.Add(Me.btnClear)
        Me.grpOverlayImage.Controls.Add(Me.btnOverlay)
        Me.grpOverlayImage.Controls.Add(Me.txtImgH)
        Me.grpOverlayImage.Controls.Add(Me.btnImage)
        Me.grpOverlayImage.Controls.Add(Me.lblImgH)
        Me.grpOverlayImage.Controls.Add(Me.txtImage)
        Me.grpOverlayImage.Controls.Add(Me.txtImgW)
        Me.grpOverlayImage.Controls.Add(Me.lblImage)
        Me.grpOverlayImage.Controls.Add(Me.lblImgW)
        Me.grpOverlayImage.Controls.Add(Me.txtImgX)
        Me.grpOverlayImage.Controls.Add(Me.txtImgY)
        Me.grpOverlayImage.Controls.Add(Me.lblImgX)
        Me.grpOverlayImage.Controls.Add(Me.lblImgY)
        Me.grpOverlayImage.Location = New System.Drawing.Point(5, 350)
        Me.grpOverlayImage.Margin = New System.Windows.Forms.Padding(2)
        Me.grpOverlayImage.Name = "grpOverlayImage"
        Me.grpOverlayImage.Padding = New System.Windows.Forms.Padding(2)
        Me.grpOverlayImage.Size = New System.Drawing.Size(269, 94)
        Me.grpOverlayImage.TabIndex = 11
        Me.grpOverlayImage.TabStop = false
        Me.grpOverlayImage.Text = "Overlay Image"
        '
        'btnClear
        '
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClear.Location = New System.Drawing.Point(194, 17)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(68, 19)
        Me.btnClear.TabIndex = 1
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = true
        '
        'btnOverlay
        '
        Me.btnOverlay.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOverlay.Location = New System.Drawing.Point(65, 17)
        Me.btnOverlay.Margin = New System.Windows.Forms.Padding(2)
        Me.btnOverlay.Name = "btnOverlay"
        Me.btnOverlay.Size = New System.Drawing.Size(124, 19)
        Me.btnOverlay.TabIndex = 0
        Me.btnOverlay.Text = "Overlay &Browser"
        Me.btnOverlay.UseVisualStyleBackColor = true
        '
        'txtImgH
        '
        Me.txtImgH.Location = New System.Drawing.Point(214, 63)
        Me.txtImgH.Margin = New System.Windows.Forms.Padding(2)
        Me.txtImgH.Name = "txtImgH"
        Me.txtImgH.Size = New System.Drawing.Size(26, 20)
        Me.txtImgH.TabIndex = 12
        Me.txtImgH.Text = "0"
        Me.txtImgH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnImage
        '
        Me.btnImage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnImage.Location = New System.Drawing.Point(194, 41)
        Me.btnImage.Margin = New System.Windows.Forms.Padding(2)
        Me.btnImage.Name = "btnImage"
        Me.btnImage.Size = New System.Drawing.Size(68, 19)
        Me.btnImage.TabIndex = 4
        Me.btnImage.Text = "Choose &File"
        Me.btnImage.UseVisualStyleBackColor = true
        '
        'lblImgH
        '
        Me.lblImgH.AutoSize = true
        Me.lblImgH.Location = New System.Drawing.Point(194, 66)
        Me.lblImgH.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblImgH.Name = "lblImgH"
        Me.lblImgH.Size = New System.Drawing.Size(18, 13)
        Me.lblImgH.TabIndex = 11
        Me.lblImgH.Text = "H:"
        '
        'txtImage
        '
        Me.txtImage.Location = New System.Drawing.Point(65, 41)
        Me.txtImage.Margin = New System.Windows.Forms.Padding(2)
        Me.txtImage.Name = "txtImage"
        Me.txtImage.ReadOnly = true
        Me.txtImage.Size = New System.Drawing.Size(126, 20)
        Me.txtImage.TabIndex = 3
        '
        'txtImgW
        '
        Me.txtImgW.Location = New System.Drawing.Point(165, 63)
        Me.txtImgW.Margin = New System.Windows.Forms.Padding(2)
        Me.txtImgW.Name = "txtImgW"
        Me.txtImgW.Size = New System.Drawing.Size(26, 20)
        Me.txtImgW.TabIndex = 10
        Me.txtImgW.Text = "0"
        Me.txtImgW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImage
        '
        Me.lblImage.AutoSize = true
        Me.lblImage.Location = New System.Drawing.Point(23, 41)
        Me.lblImage.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblImage.Name = "lblImage"
        Me.lblImage.Size = New System.Drawing.Size(39, 13)
        Me.lblImage.TabIndex = 2
        Me.lblImage.Text = "Image:"
        '
        'lblImgW
        '
        Me.lblImgW.AutoSize = true
        Me.lblImgW.Location = New System.Drawing.Point(142, 66)
        Me.lblImgW.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblImgW.Name = "lblImgW"
        Me.lblImgW.Size = New System.Drawing.Size(21, 13)
        Me.lblImgW.TabIndex = 9
        Me.lblImgW.Text = "W:"
        '
        'txtImgX
        '
        Me.txtImgX.Location = New System.Drawing.Point(65, 63)
        Me.txtImgX.Margin = New System.Windows.Forms.Padding(2)
        Me.txtImgX.Name = "txtImgX"
        Me.txtImgX.Size = New System.Drawing.Size(26, 20)
        Me.txtImgX.TabIndex = 6
        Me.txtImgX.Text = "0"
        Me.txtImgX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtImgY
        '
        Me.txtImgY.Location = New System.Drawing.Point(113, 63)
        Me.txtImgY.Margin = New System.Windows.Forms.Padding(2)
        Me.txtImgY.Name = "txtImgY"
        Me.txtImgY.Size = New System.Drawing.Size(26, 20)
        Me.txtImgY.TabIndex = 8
        Me.txtImgY.Text = "0"
        Me.txtImgY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImgX
        '
        Me.lblImgX.AutoSize = true
        Me.lblImgX.Location = New System.Drawing.Point(45, 66)
        Me.lblImgX.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblImgX.Name = "lblImgX"
        Me.lblImgX.Size = New System.Drawing.Size(17, 13)
        Me.lblImgX.TabIndex = 5
        Me.lblImgX.Text = "X:"
        '
        'lblImgY
        '
        Me.lblImgY.AutoSize = true
        Me.lblImgY.Location = New System.Drawing.Point(94, 66)
        Me.lblImgY.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblImgY.Name = "lblImgY"
        Me.lblImgY.Size = New System.Drawing.Size(17, 13)
        Me.lblImgY.TabIndex = 7
        Me.lblImgY.Text = "Y:"
        '
        'txtJoin
        '
        Me.txtJoin.Location = New System.Drawing.Point(123, 7)
        Me.txtJoin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtJoin.Name = "txtJoin"
        Me.txtJoin.Size = New System.Drawing.Size(60, 20)
        Me.txtJoin.TabIndex = 1
        Me.txtJoin.Text = "0"
        Me.txtJoin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblJoin
        '
        Me.lblJoin.AutoSize = true
        Me.lblJoin.Location = New System.Drawing.Point(58, 8)
        Me.lblJoin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblJoin.Name = "lblJoin"
        Me.lblJoin.Size = New System.Drawing.Size(61, 13)
        Me.lblJoin.TabIndex = 0
        Me.lblJoin.Text = "Digital Join:"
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
        Me.grpPosition.Location = New System.Drawing.Point(5, 144)
        Me.grpPosition.Margin = New System.Windows.Forms.Padding(2)
        Me.grpPosition.Name = "grpPosition"
        Me.grpPosition.Padding = New System.Windows.Forms.Padding(2)
        Me.grpPosition.Size = New System.Drawing.Size(269, 49)
        Me.grpPosition.TabIndex = 9
        Me.grpPosition.TabStop = false
        Me.grpPosition.Text = "Position"
        '
        'txtH
        '
        Me.txtH.Location = New System.Drawing.Point(229, 20)
        Me.txtH.Margin = New System.Windows.Forms.Padding(2)
        Me.txtH.Name = "txtH"
        Me.txtH.Size = New System.Drawing.Size(30, 20)
        Me.txtH.TabIndex = 7
        Me.txtH.Text = "0"
        Me.txtH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblH
        '
        Me.lblH.AutoSize = true
        Me.lblH.Location = New System.Drawing.Point(209, 22)
        Me.lblH.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblH.Name = "lblH"
        Me.lblH.Size = New System.Drawing.Size(18, 13)
        Me.lblH.TabIndex = 6
        Me.lblH.Text = "H:"
        '
        'txtW
        '
        Me.txtW.Location = New System.Drawing.Point(175, 20)
        Me.txtW.Margin = New System.Windows.Forms.Padding(2)
        Me.txtW.Name = "txtW"
        Me.txtW.Size = New System.Drawing.Size(30, 20)
        Me.txtW.TabIndex = 5
        Me.txtW.Text = "0"
        Me.txtW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblW
        '
        Me.lblW.AutoSize = true
        Me.lblW.Location = New System.Drawing.Point(152, 22)
        Me.lblW.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblW.Name = "lblW"
        Me.lblW.Size = New System.Drawing.Size(21, 13)
        Me.lblW.TabIndex = 4
        Me.lblW.Text = "W:"
        '
        'txtY
        '
        Me.txtY.Location = New System.Drawing.Point(118, 20)
        Me.txtY.Margin = New System.Windows.Forms.Padding(2)
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(30, 20)
        Me.txtY.TabIndex = 3
        Me.txtY.Text = "0"
        Me.txtY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblY
        '
        Me.lblY.AutoSize = true
        Me.lblY.Location = New System.Drawing.Point(99, 22)
        Me.lblY.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(17, 13)
        Me.lblY.TabIndex = 2
        Me.lblY.Text = "Y:"
        '
        'txtX
        '
        Me.txtX.Location = New System.Drawing.Point(65, 20)
        Me.txtX.Margin = New System.Windows.Forms.Padding(2)
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(30, 20)
        Me.txtX.TabIndex = 1
        Me.txtX.Text = "0"
        Me.txtX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblX
        '
        Me.lblX.AutoSize = true
        Me.lblX.Location = New System.Drawing.Point(45, 22)
        Me.lblX.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(17, 13)
        Me.lblX.TabIndex = 0
        Me.lblX.Text = "X:"
        '
        'txtText
        '
        Me.txtText.AcceptsReturn = true
        Me.txtText.Location = New System.Drawing.Point(65, 36)
        Me.txtText.Margin = New System.Windows.Forms.Padding(2)
        Me.txtText.Multiline = true
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(197, 77)
        Me.txtText.TabIndex = 4
        '
        'lblText
        '
        Me.lblText.AutoSize = true
        Me.lblText.Location = New System.Drawing.Point(31, 36)
        Me.lblText.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(31, 13)
        Me.lblText.TabIndex = 3
        Me.lblText.Text = "Text:"
        '
        'lblTheme
        '
        Me.lblTheme.AutoSize = true
        Me.lblTheme.Location = New System.Drawing.Point(24, 10)
        Me.lblTheme.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTheme.Name = "lblTheme"
        Me.lblTheme.Size = New System.Drawing.Size(43, 13)
        Me.lblTheme.TabIndex = 5
        Me.lblTheme.Text = "Theme:"
        '
        'cboTheme
        '
        Me.cboTheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTheme.FormattingEnabled = true
        Me.cboTheme.Location = New System.Drawing.Point(70, 8)
        Me.cboTheme.Margin = New System.Windows.Forms.Padding(2)
        Me.cboTheme.Name = "cboTheme"
        Me.cboTheme.Size = New System.Drawing.Size(204, 21)
        Me.cboTheme.TabIndex = 6
        '
        'txtSerialJoin
        '
        Me.txtSerialJoin.Location = New System.Drawing.Point(65, 119)
        Me.txtSerialJoin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSerialJoin.Name = "txtSerialJoin"
        Me.txtSerialJoin.Size = New System.Drawing.Size(60, 20)
        Me.txtSerialJoin.TabIndex = 6
        Me.txtSerialJoin.Text = "0"
        Me.txtSerialJoin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblIndirect
        '
        Me.lblIndirect.AutoSize = true
        Me.lblIndirect.Location = New System.Drawing.Point(2, 121)
        Me.lblIndirect.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblIndirect.Name = "lblIndirect"
        Me.lblIndirect.Size = New System.Drawing.Size(58, 13)
        Me.lblIndirect.TabIndex = 5
        Me.lblIndirect.Text = "Serial Join:"
        '
        'radActive
        '
        Me.radActive.AutoSize = true
        Me.radActive.Location = New System.Drawing.Point(72, 15)
        Me.radActive.Margin = New System.Windows.Forms.Padding(2)
        Me.radActive.Name = "radActive"
        Me.radActive.Size = New System.Drawing.Size(55, 17)
        Me.radActive.TabIndex = 1
        Me.radActive.Text = "Active"
        Me.radActive.UseVisualStyleBackColor = true
        '
        'radInactive
        '
        Me.radInactive.AutoSize = true
        Me.radInactive.Location = New System.Drawing.Point(5, 15)
        Me.radInactive.Margin = New System.Windows.Forms.Padding(2)
        Me.radInactive.Name = "radInactive"
        Me.radInactive.Size = New System.Drawing.Size(63, 17)
        Me.radInactive.TabIndex = 0
        Me.radInactive.Text = "Inactive"
        Me.radInactive.UseVisualStyleBackColor = true
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(125, 120)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "zero = disable indirect text"
        '
        'dlgFile
        '
        Me.dlgFile.Title = "Select Button Overlay Image"
        '
        'txtURL
        '
        Me.txtURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtURL.Location = New System.Drawing.Point(108, 30)
        Me.txtURL.Margin = New System.Windows.Forms.Padding(2)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(415, 20)
        Me.txtURL.TabIndex = 3
        '
        'lblURL
        '
        Me.lblURL.AutoSize = true
        Me.lblURL.Location = New System.Drawing.Point(72, 33)
        Me.lblURL.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(32, 13)
        Me.lblURL.TabIndex = 2
        Me.lblURL.Text = "URL:"
        '
        'cboPageFlip
        '
        Me.cboPageFlip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboPageFlip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPageFlip.FormattingEnabled = true
        Me.cboPageFlip.Items.AddRange(New Object() {"None", "Return", "--------"})
        Me.cboPageFlip.Location = New System.Drawing.Point(108, 5)
        Me.cboPageFlip.Margin = New System.Windows.Forms.Padding(2)
        Me.cboPageFlip.Name = "cboPageFlip"
        Me.cboPageFlip.Size = New System.Drawing.Size(415, 21)
        Me.cboPageFlip.TabIndex = 1
        '
        'lblFlip
        '
        Me.lblFlip.AutoSize = true
        Me.lblFlip.Location = New System.Drawing.Point(50, 7)
        Me.lblFlip.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFlip.Name = "lblFlip"
        Me.lblFlip.Size = New System.Drawing.Size(54, 13)
        Me.lblFlip.TabIndex = 0
        Me.lblFlip.Text = "Page Flip:"
        '
        'chkSyncStates
        '
        Me.chkSyncStates.AutoSize = true
        Me.chkSyncStates.Location = New System.Drawing.Point(179, 15)
        Me.chkSyncStates.Margin = New System.Windows.Forms.Padding(2)
        Me.chkSyncStates.Name = "chkSyncStates"
        Me.chkSyncStates.Size = New System.Drawing.Size(83, 17)
        Me.chkSyncStates.TabIndex = 2
        Me.chkSyncStates.Text = "Sync States"
        Me.chkSyncStates.UseVisualStyleBackColor = true
        '
        'chkSim
        '
        Me.chkSim.AutoSize = true
        Me.chkSim.Location = New System.Drawing.Point(187, 9)
        Me.chkSim.Margin = New System.Windows.Forms.Padding(2)
        Me.chkSim.Name = "chkSim"
        Me.chkSim.Size = New System.Drawing.Size(117, 17)
        Me.chkSim.TabIndex = 2
        Me.chkSim.Text = "Simulate Feedback"
        Me.chkSim.UseVisualStyleBackColor = true
        '
        'radSimMomentary
        '
        Me.radSimMomentary.AutoSize = true
        Me.radSimMomentary.Checked = true
        Me.radSimMomentary.Enabled = false
        Me.radSimMomentary.Location = New System.Drawing.Point(309, 8)
        Me.radSimMomentary.Name = "radSimMomentary"
        Me.radSimMomentary.Size = New System.Drawing.Size(77, 17)
        Me.radSimMomentary.TabIndex = 3
        Me.radSimMomentary.TabStop = true
        Me.radSimMomentary.Text = "Momentary"
        Me.radSimMomentary.UseVisualStyleBackColor = true
        '
        'radSimToggle
        '
        Me.radSimToggle.AutoSize = true
        Me.radSimToggle.Enabled = false
        Me.radSimToggle.Location = New System.Drawing.Point(392, 8)
        Me.radSimToggle.Name = "radSimToggle"
        Me.radSimToggle.Size = New System.Drawing.Size(58, 17)
        Me.radSimToggle.TabIndex = 4
        Me.radSimToggle.Text = "Toggle"
        Me.radSimToggle.UseVisualStyleBackColor = true
        '
        'grpStates
        '
        Me.grpStates.Controls.Add(Me.txtText)
        Me.grpStates.Controls.Add(Me.lblText)
        Me.grpStates.Controls.Add(Me.lblIndirect)
        Me.grpStates.Controls.Add(Me.chkSyncStates)
        Me.grpStates.Controls.Add(Me.txtSerialJoin)
        Me.grpStates.Controls.Add(Me.radInactive)
        Me.grpStates.Controls.Add(Me.radActive)
        Me.grpStates.Controls.Add(Me.Label1)
        Me.grpStates.Location = New System.Drawing.Point(6, 198)
        Me.grpStates.Name = "grpStates"
        Me.grpStates.Size = New System.Drawing.Size(269, 147)
        Me.grpStates.TabIndex = 10
        Me.grpStates.TabStop = false
        Me.grpStates.Text = "State Details"
        '
        'cboCmdPress
        '
        Me.cboCmdPress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboCmdPress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCmdPress.FormattingEnabled = true
        Me.cboCmdPress.Location = New System.Drawing.Point(105, 18)
        Me.cboCmdPress.Margin = New System.Windows.Forms.Padding(2)
        Me.cboCmdPress.Name = "cboCmdPress"
        Me.cboCmdPress.Size = New System.Drawing.Size(498, 21)
        Me.cboCmdPress.TabIndex = 1
        '
        'lblCmdPress
        '
        Me.lblCmdPress.AutoSize = true
        Me.lblCmdPress.Location = New System.Drawing.Point(15, 21)
        Me.lblCmdPress.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCmdPress.Name = "lblCmdPress"
        Me.lblCmdPress.Size = New System.Drawing.Size(86, 13)
        Me.lblCmdPress.TabIndex = 0
        Me.lblCmdPress.Text = "Press Command:"
        '
        'txtRepeatDelay
        '
        Me.txtRepeatDelay.Location = New System.Drawing.Point(105, 92)
        Me.txtRepeatDelay.Margin = New System.Windows.Forms.Padding(2)
        Me.txtRepeatDelay.Name = "txtRepeatDelay"
        Me.txtRepeatDelay.Size = New System.Drawing.Size(60, 20)
        Me.txtRepeatDelay.TabIndex = 7
        Me.txtRepeatDelay.Text = "0"
        Me.txtRepeatDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRepeatDelay
        '
        Me.lblRepeatDelay.AutoSize = true
        Me.lblRepeatDelay.Location = New System.Drawing.Point(26, 95)
        Me.lblRepeatDelay.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblRepeatDelay.Name = "lblRepeatDelay"
        Me.lblRepeatDelay.Size = New System.Drawing.Size(75, 13)
        Me.lblRepeatDelay.TabIndex = 6
        Me.lblRepeatDelay.Text = "Repeat Delay:"
        '
        'lblDisableRepeat
        '
        Me.lblDisableRepeat.AutoSize = true
        Me.lblDisableRepeat.Location = New System.Drawing.Point(165, 95)
        Me.lblDisableRepeat.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDisableRepeat.Name = "lblDisableRepeat"
        Me.lblDisableRepeat.Size = New System.Drawing.Size(144, 13)
        Me.lblDisableRepeat.TabIndex = 8
        Me.lblDisableRepeat.Text = "ms. (zero = disable repeating)"
        '
        'grpBasic
        '
        Me.grpBasic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.grpBasic.Controls.Add(Me.txtScript)
        Me.grpBasic.Controls.Add(Me.lblScript)
        Me.grpBasic.Controls.Add(Me.cboMacroPress)
        Me.grpBasic.Controls.Add(Me.lblMacroPress)
        Me.grpBasic.Controls.Add(Me.cboCmdPress)
        Me.grpBasic.Controls.Add(Me.lblCmdPress)
        Me.grpBasic.Controls.Add(Me.lblRepeatDelay)
        Me.grpBasic.Controls.Add(Me.lblDisableRepeat)
        Me.grpBasic.Controls.Add(Me.txtRepeatDelay)
        Me.grpBasic.Location = New System.Drawing.Point(6, 92)
        Me.grpBasic.Name = "grpBasic"
        Me.grpBasic.Size = New System.Drawing.Size(608, 127)
        Me.grpBasic.TabIndex = 6
        Me.grpBasic.TabStop = false
        Me.grpBasic.Text = "Basic Actions"
        '
        'txtScript
        '
        Me.txtScript.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtScript.Location = New System.Drawing.Point(105, 68)
        Me.txtScript.Margin = New System.Windows.Forms.Padding(2)
        Me.txtScript.Name = "txtScript"
        Me.txtScript.Size = New System.Drawing.Size(498, 20)
        Me.txtScript.TabIndex = 5
        '
        'lblScript
        '
        Me.lblScript.AutoSize = true
        Me.lblScript.Location = New System.Drawing.Point(41, 71)
        Me.lblScript.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblScript.Name = "lblScript"
        Me.lblScript.Size = New System.Drawing.Size(60, 13)
        Me.lblScript.TabIndex = 4
        Me.lblScript.Text = "JavaScript:"
        '
        'cboMacroPress
        '
        Me.cboMacroPress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboMacroPress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMacroPress.FormattingEnabled = true
        Me.cboMacroPress.Location = New System.Drawing.Point(105, 43)
        Me.cboMacroPress.Margin = New System.Windows.Forms.Padding(2)
        Me.cboMacroPress.Name = "cboMacroPress"
        Me.cboMacroPress.Size = New System.Drawing.Size(498, 21)
        Me.cboMacroPress.TabIndex = 3
        '
        'lblMacroPress
        '
        Me.lblMacroPress.AutoSize = true
        Me.lblMacroPress.Location = New System.Drawing.Point(32, 46)
        Me.lblMacroPress.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMacroPress.Name = "lblMacroPress"
        Me.lblMacroPress.Size = New System.Drawing.Size(69, 13)
        Me.lblMacroPress.TabIndex = 2
        Me.lblMacroPress.Text = "Press Macro:"
        '
        'radAdvanced
        '
        Me.radAdvanced.AutoSize = true
        Me.radAdvanced.Location = New System.Drawing.Point(103, 6)
        Me.radAdvanced.Name = "radAdvanced"
        Me.radAdvanced.Size = New System.Drawing.Size(112, 17)
        Me.radAdvanced.TabIndex = 1
        Me.radAdvanced.Text = "Advanced Actions"
        Me.radAdvanced.UseVisualStyleBackColor = true
        '
        'radBasic
        '
        Me.radBasic.AutoSize = true
        Me.radBasic.Checked = true
        Me.radBasic.Location = New System.Drawing.Point(12, 6)
        Me.radBasic.Name = "radBasic"
        Me.radBasic.Size = New System.Drawing.Size(89, 17)
        Me.radBasic.TabIndex = 0
        Me.radBasic.TabStop = true
        Me.radBasic.Text = "Basic Actions"
        Me.radBasic.UseVisualStyleBackColor = true
        '
        'btnAdvanced
        '
        Me.btnAdvanced.Location = New System.Drawing.Point(217, 3)
        Me.btnAdvanced.Name = "btnAdvanced"
        Me.btnAdvanced.Size = New System.Drawing.Size(124, 23)
        Me.btnAdvanced.TabIndex = 2
        Me.btnAdvanced.Text = "Edit Advanced Actions"
        Me.btnAdvanced.UseVisualStyleBackColor = true
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnAdvanced)
        Me.Panel1.Controls.Add(Me.radBasic)
        Me.Panel1.Controls.Add(Me.radAdvanced)
        Me.Panel1.Location = New System.Drawing.Point(98, 55)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(346, 31)
        Me.Panel1.TabIndex = 5
        '
        'tabMain
        '
        Me.tabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.tabMain.Controls.Add(Me.tabDesign)
        Me.tabMain.Controls.Add(Me.tabActions)
        Me.tabMain.Location = New System.Drawing.Point(12, 30)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(626, 481)
        Me.tabMain.TabIndex = 19
        '
        'tabDesign
        '
        Me.tabDesign.Controls.Add(Me.grpThemeOverrides)
        Me.tabDesign.Controls.Add(Me.PreviewHost)
        Me.tabDesign.Controls.Add(Me.cboTheme)
        Me.tabDesign.Controls.Add(Me.lblTheme)
        Me.tabDesign.Controls.Add(Me.grpPosition)
        Me.tabDesign.Controls.Add(Me.grpStates)
        Me.tabDesign.Controls.Add(Me.grpOverlayImage)
        Me.tabDesign.Location = New System.Drawing.Point(4, 22)
        Me.tabDesign.Name = "tabDesign"
        Me.tabDesign.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDesign.Size = New System.Drawing.Size(618, 455)
        Me.tabDesign.TabIndex = 0
        Me.tabDesign.Text = "Design"
        Me.tabDesign.UseVisualStyleBackColor = true
        '
        'grpThemeOverrides
        '
        Me.grpThemeOverrides.Controls.Add(Me.btnClearOverrideFontColor)
        Me.grpThemeOverrides.Controls.Add(Me.btnResetThemeOverrides)
        Me.grpThemeOverrides.Controls.Add(Me.lblAlignmentVal)
        Me.grpThemeOverrides.Controls.Add(Me.alignTool)
        Me.grpThemeOverrides.Controls.Add(Me.lblAlignment)
        Me.grpThemeOverrides.Controls.Add(Me.lblTextColor)
        Me.grpThemeOverrides.Controls.Add(Me.picTextColor)
        Me.grpThemeOverrides.Controls.Add(Me.lblPt)
        Me.grpThemeOverrides.Controls.Add(Me.txtOverrideFontSize)
        Me.grpThemeOverrides.Controls.Add(Me.lblTextSize)
        Me.grpThemeOverrides.Location = New System.Drawing.Point(5, 33)
        Me.grpThemeOverrides.Margin = New System.Windows.Forms.Padding(2)
        Me.grpThemeOverrides.Name = "grpThemeOverrides"
        Me.grpThemeOverrides.Padding = New System.Windows.Forms.Padding(2)
        Me.grpThemeOverrides.Size = New System.Drawing.Size(269, 107)
        Me.grpThemeOverrides.TabIndex = 10
        Me.grpThemeOverrides.TabStop = false
        Me.grpThemeOverrides.Text = "Theme Overrides (both button states)"
        '
        'alignTool
        '
        Me.alignTool.BackColor = System.Drawing.Color.Transparent
        Me.alignTool.BackgroundImage = CType(resources.GetObject("alignTool.BackgroundImage"),System.Drawing.Image)
        Me.alignTool.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.alignTool.Location = New System.Drawing.Point(191, 34)
        Me.alignTool.Margin = New System.Windows.Forms.Padding(2)
        Me.alignTool.Name = "alignTool"
        Me.alignTool.OffImage = CType(resources.GetObject("alignTool.OffImage"),System.Drawing.Image)
        Me.alignTool.OnImage = CType(resources.GetObject("alignTool.OnImage"),System.Drawing.Image)
        Me.alignTool.SelectedAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.alignTool.SelectedAlignmentH = System.Windows.HorizontalAlignment.Center
        Me.alignTool.SelectedAlignmentV = System.Windows.VerticalAlignment.Center
        Me.alignTool.Size = New System.Drawing.Size(71, 69)
        Me.alignTool.TabIndex = 23
        '
        'lblAlignment
        '
        Me.lblAlignment.AutoSize = true
        Me.lblAlignment.Location = New System.Drawing.Point(181, 18)
        Me.lblAlignment.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAlignment.Name = "lblAlignment"
        Me.lblAlignment.Size = New System.Drawing.Size(80, 13)
        Me.lblAlignment.TabIndex = 22
        Me.lblAlignment.Text = "Text Alignment:"
        '
        'lblTextColor
        '
        Me.lblTextColor.AutoSize = true
        Me.lblTextColor.Location = New System.Drawing.Point(40, 49)
        Me.lblTextColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTextColor.Name = "lblTextColor"
        Me.lblTextColor.Size = New System.Drawing.Size(58, 13)
        Me.lblTextColor.TabIndex = 21
        Me.lblTextColor.Text = "Text Color:"
        '
        'picTextColor
        '
        Me.picTextColor.BackColor = System.Drawing.Color.White
        Me.picTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTextColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picTextColor.Location = New System.Drawing.Point(102, 43)
        Me.picTextColor.Margin = New System.Windows.Forms.Padding(2)
        Me.picTextColor.Name = "picTextColor"
        Me.picTextColor.Size = New System.Drawing.Size(25, 27)
        Me.picTextColor.TabIndex = 20
        Me.picTextColor.TabStop = false
        '
        'lblPt
        '
        Me.lblPt.AutoSize = true
        Me.lblPt.Location = New System.Drawing.Point(132, 22)
        Me.lblPt.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPt.Name = "lblPt"
        Me.lblPt.Size = New System.Drawing.Size(16, 13)
        Me.lblPt.TabIndex = 19
        Me.lblPt.Text = "pt"
        '
        'txtOverrideFontSize
        '
        Me.txtOverrideFontSize.Location = New System.Drawing.Point(102, 19)
        Me.txtOverrideFontSize.Margin = New System.Windows.Forms.Padding(2)
        Me.txtOverrideFontSize.Name = "txtOverrideFontSize"
        Me.txtOverrideFontSize.Size = New System.Drawing.Size(30, 20)
        Me.txtOverrideFontSize.TabIndex = 1
        Me.txtOverrideFontSize.Text = "0"
        Me.txtOverrideFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTextSize
        '
        Me.lblTextSize.AutoSize = true
        Me.lblTextSize.Location = New System.Drawing.Point(9, 22)
        Me.lblTextSize.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTextSize.Name = "lblTextSize"
        Me.lblTextSize.Size = New System.Drawing.Size(94, 13)
        Me.lblTextSize.TabIndex = 0
        Me.lblTextSize.Text = "Text Size Change:"
        '
        'PreviewHost
        '
        Me.PreviewHost.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.PreviewHost.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PreviewHost.Location = New System.Drawing.Point(281, 8)
        Me.PreviewHost.Name = "PreviewHost"
        Me.PreviewHost.Size = New System.Drawing.Size(331, 436)
        Me.PreviewHost.TabIndex = 12
        Me.PreviewHost.Text = "ElementHost1"
        Me.PreviewHost.Child = Nothing
        '
        'tabActions
        '
        Me.tabActions.Controls.Add(Me.LinkLabel1)
        Me.tabActions.Controls.Add(Me.cboPageFlip)
        Me.tabActions.Controls.Add(Me.Panel1)
        Me.tabActions.Controls.Add(Me.lblFlip)
        Me.tabActions.Controls.Add(Me.grpBasic)
        Me.tabActions.Controls.Add(Me.txtURL)
        Me.tabActions.Controls.Add(Me.lblURL)
        Me.tabActions.Location = New System.Drawing.Point(4, 22)
        Me.tabActions.Name = "tabActions"
        Me.tabActions.Padding = New System.Windows.Forms.Padding(3)
        Me.tabActions.Size = New System.Drawing.Size(618, 455)
        Me.tabActions.TabIndex = 1
        Me.tabActions.Text = "Actions"
        Me.tabActions.UseVisualStyleBackColor = true
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = true
        Me.LinkLabel1.Location = New System.Drawing.Point(528, 33)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(68, 13)
        Me.LinkLabel1.TabIndex = 7
        Me.LinkLabel1.TabStop = true
        Me.LinkLabel1.Text = "Link GUI File"
        '
        'btnTags
        '
        Me.btnTags.AutoSize = true
        Me.btnTags.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnTags.Location = New System.Drawing.Point(12, 3)
        Me.btnTags.Name = "btnTags"
        Me.btnTags.Size = New System.Drawing.Size(41, 23)
        Me.btnTags.TabIndex = 20
        Me.btnTags.Text = "Tags"
        Me.btnTags.UseVisualStyleBackColor = true
        '
        'dlgColor
        '
        Me.dlgColor.FullOpen = true
        '
        'lblAlignmentVal
        '
        Me.lblAlignmentVal.Location = New System.Drawing.Point(91, 79)
        Me.lblAlignmentVal.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAlignmentVal.Name = "lblAlignmentVal"
        Me.lblAlignmentVal.Size = New System.Drawing.Size(92, 16)
        Me.lblAlignmentVal.TabIndex = 24
        Me.lblAlignmentVal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnResetThemeOverrides
        '
        Me.btnResetThemeOverrides.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnResetThemeOverrides.Location = New System.Drawing.Point(224, -1)
        Me.btnResetThemeOverrides.Margin = New System.Windows.Forms.Padding(2)
        Me.btnResetThemeOverrides.Name = "btnResetThemeOverrides"
        Me.btnResetThemeOverrides.Size = New System.Drawing.Size(37, 19)
        Me.btnResetThemeOverrides.TabIndex = 25
        Me.btnResetThemeOverrides.Text = "Reset"
        Me.btnResetThemeOverrides.UseVisualStyleBackColor = true
        '
        'btnClearOverrideFontColor
        '
        Me.btnClearOverrideFontColor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClearOverrideFontColor.Location = New System.Drawing.Point(131, 47)
        Me.btnClearOverrideFontColor.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClearOverrideFontColor.Name = "btnClearOverrideFontColor"
        Me.btnClearOverrideFontColor.Size = New System.Drawing.Size(37, 19)
        Me.btnClearOverrideFontColor.TabIndex = 26
        Me.btnClearOverrideFontColor.Text = "Clear"
        Me.btnClearOverrideFontColor.UseVisualStyleBackColor = true
        '
        'ButtonProperties
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(649, 556)
        Me.Controls.Add(Me.btnTags)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.radSimToggle)
        Me.Controls.Add(Me.radSimMomentary)
        Me.Controls.Add(Me.chkSim)
        Me.Controls.Add(Me.txtJoin)
        Me.Controls.Add(Me.lblJoin)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.MinimumSize = New System.Drawing.Size(657, 479)
        Me.Name = "ButtonProperties"
        Me.ShowIcon = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Button Properties"
        Me.TableLayoutPanel1.ResumeLayout(false)
        Me.grpOverlayImage.ResumeLayout(false)
        Me.grpOverlayImage.PerformLayout
        Me.grpPosition.ResumeLayout(false)
        Me.grpPosition.PerformLayout
        Me.grpStates.ResumeLayout(false)
        Me.grpStates.PerformLayout
        Me.grpBasic.ResumeLayout(false)
        Me.grpBasic.PerformLayout
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.tabMain.ResumeLayout(false)
        Me.tabDesign.ResumeLayout(false)
        Me.tabDesign.PerformLayout
        Me.grpThemeOverrides.ResumeLayout(false)
        Me.grpThemeOverrides.PerformLayout
        CType(Me.picTextColor,System.ComponentModel.ISupportInitialize).EndInit
        Me.tabActions.ResumeLayout(false)
        Me.tabActions.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents grpOverlayImage As System.Windows.Forms.GroupBox
    Friend WithEvents btnImage As System.Windows.Forms.Button
    Friend WithEvents txtImage As System.Windows.Forms.TextBox
    Friend WithEvents lblImage As System.Windows.Forms.Label
    Friend WithEvents txtJoin As System.Windows.Forms.TextBox
    Friend WithEvents lblJoin As System.Windows.Forms.Label
    Friend WithEvents txtImgH As System.Windows.Forms.TextBox
    Friend WithEvents lblImgH As System.Windows.Forms.Label
    Friend WithEvents txtImgW As System.Windows.Forms.TextBox
    Friend WithEvents lblImgW As System.Windows.Forms.Label
    Friend WithEvents txtImgX As System.Windows.Forms.TextBox
    Friend WithEvents txtImgY As System.Windows.Forms.TextBox
    Friend WithEvents lblImgX As System.Windows.Forms.Label
    Friend WithEvents lblImgY As System.Windows.Forms.Label
    Friend WithEvents grpPosition As System.Windows.Forms.GroupBox
    Friend WithEvents txtH As System.Windows.Forms.TextBox
    Friend WithEvents lblH As System.Windows.Forms.Label
    Friend WithEvents txtW As System.Windows.Forms.TextBox
    Friend WithEvents lblW As System.Windows.Forms.Label
    Friend WithEvents txtY As System.Windows.Forms.TextBox
    Friend WithEvents lblY As System.Windows.Forms.Label
    Friend WithEvents txtX As System.Windows.Forms.TextBox
    Friend WithEvents lblX As System.Windows.Forms.Label
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents lblTheme As System.Windows.Forms.Label
    Friend WithEvents cboTheme As System.Windows.Forms.ComboBox
    Friend WithEvents txtSerialJoin As System.Windows.Forms.TextBox
    Friend WithEvents lblIndirect As System.Windows.Forms.Label
    Friend WithEvents radActive As System.Windows.Forms.RadioButton
    Friend WithEvents radInactive As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dlgFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents lblURL As System.Windows.Forms.Label
    Friend WithEvents cboPageFlip As System.Windows.Forms.ComboBox
    Friend WithEvents lblFlip As System.Windows.Forms.Label
    Friend WithEvents chkSyncStates As System.Windows.Forms.CheckBox
    Friend WithEvents btnOverlay As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents chkSim As System.Windows.Forms.CheckBox
    Friend WithEvents radSimMomentary As System.Windows.Forms.RadioButton
    Friend WithEvents radSimToggle As System.Windows.Forms.RadioButton
    Friend WithEvents grpStates As System.Windows.Forms.GroupBox
    Friend WithEvents cboCmdPress As System.Windows.Forms.ComboBox
    Friend WithEvents lblCmdPress As System.Windows.Forms.Label
    Friend WithEvents txtRepeatDelay As System.Windows.Forms.TextBox
    Friend WithEvents lblRepeatDelay As System.Windows.Forms.Label
    Friend WithEvents lblDisableRepeat As System.Windows.Forms.Label
    Friend WithEvents grpBasic As System.Windows.Forms.GroupBox
    Friend WithEvents cboMacroPress As System.Windows.Forms.ComboBox
    Friend WithEvents lblMacroPress As System.Windows.Forms.Label
    Friend WithEvents radAdvanced As System.Windows.Forms.RadioButton
    Friend WithEvents radBasic As System.Windows.Forms.RadioButton
    Friend WithEvents btnAdvanced As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabDesign As System.Windows.Forms.TabPage
    Friend WithEvents tabActions As System.Windows.Forms.TabPage
    Friend WithEvents txtScript As System.Windows.Forms.TextBox
    Friend WithEvents lblScript As System.Windows.Forms.Label
    Friend WithEvents PreviewHost As System.Windows.Forms.Integration.ElementHost
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnTags As System.Windows.Forms.Button
    Friend WithEvents grpThemeOverrides As System.Windows.Forms.GroupBox
    Friend WithEvents txtOverrideFontSize As System.Windows.Forms.TextBox
    Friend WithEvents lblTextSize As System.Windows.Forms.Label
    Friend WithEvents lblTextColor As System.Windows.Forms.Label
    Friend WithEvents picTextColor As System.Windows.Forms.PictureBox
    Friend WithEvents lblPt As System.Windows.Forms.Label
    Friend WithEvents alignTool As AlignmentTool
    Friend WithEvents lblAlignment As System.Windows.Forms.Label
    Friend WithEvents dlgColor As System.Windows.Forms.ColorDialog
    Friend WithEvents lblAlignmentVal As System.Windows.Forms.Label
    Friend WithEvents btnResetThemeOverrides As System.Windows.Forms.Button
    Friend WithEvents btnClearOverrideFontColor As System.Windows.Forms.Button
End Class
