<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ListProperties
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.cboHeaderSubpage = New System.Windows.Forms.ComboBox()
        Me.lblHeaderSubpage = New System.Windows.Forms.Label()
        Me.txtJoin = New System.Windows.Forms.TextBox()
        Me.lblJoin = New System.Windows.Forms.Label()
        Me.grpPosition = New System.Windows.Forms.GroupBox()
        Me.btnClearColor = New System.Windows.Forms.Button()
        Me.txtH = New System.Windows.Forms.TextBox()
        Me.lblBGColor = New System.Windows.Forms.Label()
        Me.radHorizontal = New System.Windows.Forms.RadioButton()
        Me.picBGColor = New System.Windows.Forms.PictureBox()
        Me.lblH = New System.Windows.Forms.Label()
        Me.radVertical = New System.Windows.Forms.RadioButton()
        Me.txtW = New System.Windows.Forms.TextBox()
        Me.lblW = New System.Windows.Forms.Label()
        Me.cboFooterSubpage = New System.Windows.Forms.ComboBox()
        Me.txtY = New System.Windows.Forms.TextBox()
        Me.lblFooterSubpage = New System.Windows.Forms.Label()
        Me.lblY = New System.Windows.Forms.Label()
        Me.cboContentSubpage = New System.Windows.Forms.ComboBox()
        Me.txtX = New System.Windows.Forms.TextBox()
        Me.lblContentSubpage = New System.Windows.Forms.Label()
        Me.lblX = New System.Windows.Forms.Label()
        Me.cboTitleSubpage = New System.Windows.Forms.ComboBox()
        Me.lblTitleSubpage = New System.Windows.Forms.Label()
        Me.chkSwipeDelete = New System.Windows.Forms.CheckBox()
        Me.grpScroll = New System.Windows.Forms.GroupBox()
        Me.lblMilliseconds = New System.Windows.Forms.Label()
        Me.txtScrollInterval = New System.Windows.Forms.TextBox()
        Me.lblScrollInterval = New System.Windows.Forms.Label()
        Me.cboScrollMacro = New System.Windows.Forms.ComboBox()
        Me.lblMacroScroll = New System.Windows.Forms.Label()
        Me.cboScrollCmd = New System.Windows.Forms.ComboBox()
        Me.lblCmdScroll = New System.Windows.Forms.Label()
        Me.txtPreviewData = New System.Windows.Forms.TextBox()
        Me.lblPreviewData = New System.Windows.Forms.Label()
        Me.grpPreviewData = New System.Windows.Forms.GroupBox()
        Me.valPreview = New System.Windows.Forms.TrackBar()
        Me.lblScrollValue = New System.Windows.Forms.Label()
        Me.dlgFile = New System.Windows.Forms.OpenFileDialog()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.lblPreviewDataFormat = New System.Windows.Forms.Label()
        Me.grpListEnd = New System.Windows.Forms.GroupBox()
        Me.txtEndOffset = New System.Windows.Forms.TextBox()
        Me.lblOffsetEnd = New System.Windows.Forms.Label()
        Me.cboEndMacro = New System.Windows.Forms.ComboBox()
        Me.lblMacroEnd = New System.Windows.Forms.Label()
        Me.cboEndCmd = New System.Windows.Forms.ComboBox()
        Me.lblCmdEnd = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpPosition.SuspendLayout()
        CType(Me.picBGColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpScroll.SuspendLayout()
        Me.grpPreviewData.SuspendLayout()
        CType(Me.valPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpListEnd.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(450, 304)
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
        'cboHeaderSubpage
        '
        Me.cboHeaderSubpage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboHeaderSubpage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHeaderSubpage.FormattingEnabled = True
        Me.cboHeaderSubpage.Location = New System.Drawing.Point(101, 42)
        Me.cboHeaderSubpage.Margin = New System.Windows.Forms.Padding(2)
        Me.cboHeaderSubpage.Name = "cboHeaderSubpage"
        Me.cboHeaderSubpage.Size = New System.Drawing.Size(177, 21)
        Me.cboHeaderSubpage.TabIndex = 9
        '
        'lblHeaderSubpage
        '
        Me.lblHeaderSubpage.AutoSize = True
        Me.lblHeaderSubpage.Location = New System.Drawing.Point(6, 45)
        Me.lblHeaderSubpage.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHeaderSubpage.Name = "lblHeaderSubpage"
        Me.lblHeaderSubpage.Size = New System.Drawing.Size(91, 13)
        Me.lblHeaderSubpage.TabIndex = 8
        Me.lblHeaderSubpage.Text = "Header Subpage:"
        '
        'txtJoin
        '
        Me.txtJoin.Location = New System.Drawing.Point(63, 6)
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
        Me.lblJoin.Location = New System.Drawing.Point(11, 9)
        Me.lblJoin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblJoin.Name = "lblJoin"
        Me.lblJoin.Size = New System.Drawing.Size(48, 13)
        Me.lblJoin.TabIndex = 0
        Me.lblJoin.Text = "List Join:"
        '
        'grpPosition
        '
        Me.grpPosition.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPosition.Controls.Add(Me.btnClearColor)
        Me.grpPosition.Controls.Add(Me.txtH)
        Me.grpPosition.Controls.Add(Me.lblBGColor)
        Me.grpPosition.Controls.Add(Me.radHorizontal)
        Me.grpPosition.Controls.Add(Me.picBGColor)
        Me.grpPosition.Controls.Add(Me.lblH)
        Me.grpPosition.Controls.Add(Me.radVertical)
        Me.grpPosition.Controls.Add(Me.txtW)
        Me.grpPosition.Controls.Add(Me.lblW)
        Me.grpPosition.Controls.Add(Me.cboFooterSubpage)
        Me.grpPosition.Controls.Add(Me.txtY)
        Me.grpPosition.Controls.Add(Me.lblFooterSubpage)
        Me.grpPosition.Controls.Add(Me.lblY)
        Me.grpPosition.Controls.Add(Me.cboContentSubpage)
        Me.grpPosition.Controls.Add(Me.txtX)
        Me.grpPosition.Controls.Add(Me.lblContentSubpage)
        Me.grpPosition.Controls.Add(Me.lblX)
        Me.grpPosition.Controls.Add(Me.cboTitleSubpage)
        Me.grpPosition.Controls.Add(Me.cboHeaderSubpage)
        Me.grpPosition.Controls.Add(Me.lblTitleSubpage)
        Me.grpPosition.Controls.Add(Me.lblHeaderSubpage)
        Me.grpPosition.Location = New System.Drawing.Point(11, 29)
        Me.grpPosition.Margin = New System.Windows.Forms.Padding(2)
        Me.grpPosition.Name = "grpPosition"
        Me.grpPosition.Padding = New System.Windows.Forms.Padding(2)
        Me.grpPosition.Size = New System.Drawing.Size(300, 204)
        Me.grpPosition.TabIndex = 3
        Me.grpPosition.TabStop = False
        Me.grpPosition.Text = "Appearance"
        '
        'btnClearColor
        '
        Me.btnClearColor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClearColor.Location = New System.Drawing.Point(134, 167)
        Me.btnClearColor.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClearColor.Name = "btnClearColor"
        Me.btnClearColor.Size = New System.Drawing.Size(69, 23)
        Me.btnClearColor.TabIndex = 29
        Me.btnClearColor.Text = "Transparent"
        Me.btnClearColor.UseVisualStyleBackColor = True
        '
        'txtH
        '
        Me.txtH.Location = New System.Drawing.Point(264, 17)
        Me.txtH.Margin = New System.Windows.Forms.Padding(2)
        Me.txtH.Name = "txtH"
        Me.txtH.Size = New System.Drawing.Size(30, 20)
        Me.txtH.TabIndex = 7
        Me.txtH.Text = "0"
        Me.txtH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBGColor
        '
        Me.lblBGColor.AutoSize = True
        Me.lblBGColor.Location = New System.Drawing.Point(45, 172)
        Me.lblBGColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBGColor.Name = "lblBGColor"
        Me.lblBGColor.Size = New System.Drawing.Size(52, 13)
        Me.lblBGColor.TabIndex = 27
        Me.lblBGColor.Text = "BG Color:"
        '
        'radHorizontal
        '
        Me.radHorizontal.AutoSize = True
        Me.radHorizontal.Location = New System.Drawing.Point(167, 142)
        Me.radHorizontal.Name = "radHorizontal"
        Me.radHorizontal.Size = New System.Drawing.Size(72, 17)
        Me.radHorizontal.TabIndex = 17
        Me.radHorizontal.TabStop = True
        Me.radHorizontal.Text = "Horizontal"
        Me.radHorizontal.UseVisualStyleBackColor = True
        '
        'picBGColor
        '
        Me.picBGColor.BackColor = System.Drawing.Color.White
        Me.picBGColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBGColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBGColor.Location = New System.Drawing.Point(101, 165)
        Me.picBGColor.Margin = New System.Windows.Forms.Padding(2)
        Me.picBGColor.Name = "picBGColor"
        Me.picBGColor.Size = New System.Drawing.Size(27, 27)
        Me.picBGColor.TabIndex = 28
        Me.picBGColor.TabStop = False
        '
        'lblH
        '
        Me.lblH.AutoSize = True
        Me.lblH.Location = New System.Drawing.Point(244, 20)
        Me.lblH.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblH.Name = "lblH"
        Me.lblH.Size = New System.Drawing.Size(18, 13)
        Me.lblH.TabIndex = 6
        Me.lblH.Text = "H:"
        '
        'radVertical
        '
        Me.radVertical.AutoSize = True
        Me.radVertical.Location = New System.Drawing.Point(101, 143)
        Me.radVertical.Name = "radVertical"
        Me.radVertical.Size = New System.Drawing.Size(60, 17)
        Me.radVertical.TabIndex = 16
        Me.radVertical.TabStop = True
        Me.radVertical.Text = "Vertical"
        Me.radVertical.UseVisualStyleBackColor = True
        '
        'txtW
        '
        Me.txtW.Location = New System.Drawing.Point(210, 17)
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
        Me.lblW.Location = New System.Drawing.Point(188, 20)
        Me.lblW.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblW.Name = "lblW"
        Me.lblW.Size = New System.Drawing.Size(21, 13)
        Me.lblW.TabIndex = 4
        Me.lblW.Text = "W:"
        '
        'cboFooterSubpage
        '
        Me.cboFooterSubpage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFooterSubpage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFooterSubpage.FormattingEnabled = True
        Me.cboFooterSubpage.Location = New System.Drawing.Point(101, 117)
        Me.cboFooterSubpage.Margin = New System.Windows.Forms.Padding(2)
        Me.cboFooterSubpage.Name = "cboFooterSubpage"
        Me.cboFooterSubpage.Size = New System.Drawing.Size(177, 21)
        Me.cboFooterSubpage.TabIndex = 15
        '
        'txtY
        '
        Me.txtY.Location = New System.Drawing.Point(154, 17)
        Me.txtY.Margin = New System.Windows.Forms.Padding(2)
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(30, 20)
        Me.txtY.TabIndex = 3
        Me.txtY.Text = "0"
        Me.txtY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFooterSubpage
        '
        Me.lblFooterSubpage.AutoSize = True
        Me.lblFooterSubpage.Location = New System.Drawing.Point(11, 120)
        Me.lblFooterSubpage.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFooterSubpage.Name = "lblFooterSubpage"
        Me.lblFooterSubpage.Size = New System.Drawing.Size(86, 13)
        Me.lblFooterSubpage.TabIndex = 14
        Me.lblFooterSubpage.Text = "Footer Subpage:"
        '
        'lblY
        '
        Me.lblY.AutoSize = True
        Me.lblY.Location = New System.Drawing.Point(135, 20)
        Me.lblY.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(17, 13)
        Me.lblY.TabIndex = 2
        Me.lblY.Text = "Y:"
        '
        'cboContentSubpage
        '
        Me.cboContentSubpage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboContentSubpage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboContentSubpage.FormattingEnabled = True
        Me.cboContentSubpage.Location = New System.Drawing.Point(101, 92)
        Me.cboContentSubpage.Margin = New System.Windows.Forms.Padding(2)
        Me.cboContentSubpage.Name = "cboContentSubpage"
        Me.cboContentSubpage.Size = New System.Drawing.Size(177, 21)
        Me.cboContentSubpage.TabIndex = 13
        '
        'txtX
        '
        Me.txtX.Location = New System.Drawing.Point(101, 17)
        Me.txtX.Margin = New System.Windows.Forms.Padding(2)
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(30, 20)
        Me.txtX.TabIndex = 1
        Me.txtX.Text = "0"
        Me.txtX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblContentSubpage
        '
        Me.lblContentSubpage.AutoSize = True
        Me.lblContentSubpage.Location = New System.Drawing.Point(4, 95)
        Me.lblContentSubpage.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblContentSubpage.Name = "lblContentSubpage"
        Me.lblContentSubpage.Size = New System.Drawing.Size(93, 13)
        Me.lblContentSubpage.TabIndex = 12
        Me.lblContentSubpage.Text = "Content Subpage:"
        '
        'lblX
        '
        Me.lblX.AutoSize = True
        Me.lblX.Location = New System.Drawing.Point(81, 20)
        Me.lblX.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(17, 13)
        Me.lblX.TabIndex = 0
        Me.lblX.Text = "X:"
        '
        'cboTitleSubpage
        '
        Me.cboTitleSubpage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTitleSubpage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTitleSubpage.FormattingEnabled = True
        Me.cboTitleSubpage.Location = New System.Drawing.Point(101, 67)
        Me.cboTitleSubpage.Margin = New System.Windows.Forms.Padding(2)
        Me.cboTitleSubpage.Name = "cboTitleSubpage"
        Me.cboTitleSubpage.Size = New System.Drawing.Size(177, 21)
        Me.cboTitleSubpage.TabIndex = 11
        '
        'lblTitleSubpage
        '
        Me.lblTitleSubpage.AutoSize = True
        Me.lblTitleSubpage.Location = New System.Drawing.Point(21, 70)
        Me.lblTitleSubpage.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTitleSubpage.Name = "lblTitleSubpage"
        Me.lblTitleSubpage.Size = New System.Drawing.Size(76, 13)
        Me.lblTitleSubpage.TabIndex = 10
        Me.lblTitleSubpage.Text = "Title Subpage:"
        '
        'chkSwipeDelete
        '
        Me.chkSwipeDelete.AutoSize = True
        Me.chkSwipeDelete.Location = New System.Drawing.Point(128, 8)
        Me.chkSwipeDelete.Name = "chkSwipeDelete"
        Me.chkSwipeDelete.Size = New System.Drawing.Size(121, 17)
        Me.chkSwipeDelete.TabIndex = 2
        Me.chkSwipeDelete.Text = "Enable swipe delete"
        Me.chkSwipeDelete.UseVisualStyleBackColor = True
        Me.chkSwipeDelete.Visible = False
        '
        'grpScroll
        '
        Me.grpScroll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpScroll.Controls.Add(Me.lblMilliseconds)
        Me.grpScroll.Controls.Add(Me.txtScrollInterval)
        Me.grpScroll.Controls.Add(Me.lblScrollInterval)
        Me.grpScroll.Controls.Add(Me.cboScrollMacro)
        Me.grpScroll.Controls.Add(Me.lblMacroScroll)
        Me.grpScroll.Controls.Add(Me.cboScrollCmd)
        Me.grpScroll.Controls.Add(Me.lblCmdScroll)
        Me.grpScroll.Location = New System.Drawing.Point(316, 29)
        Me.grpScroll.Margin = New System.Windows.Forms.Padding(2)
        Me.grpScroll.Name = "grpScroll"
        Me.grpScroll.Padding = New System.Windows.Forms.Padding(2)
        Me.grpScroll.Size = New System.Drawing.Size(284, 86)
        Me.grpScroll.TabIndex = 17
        Me.grpScroll.TabStop = False
        Me.grpScroll.Text = "Scroll Event Command && Macro"
        '
        'lblMilliseconds
        '
        Me.lblMilliseconds.AutoSize = True
        Me.lblMilliseconds.Location = New System.Drawing.Point(154, 65)
        Me.lblMilliseconds.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMilliseconds.Name = "lblMilliseconds"
        Me.lblMilliseconds.Size = New System.Drawing.Size(20, 13)
        Me.lblMilliseconds.TabIndex = 16
        Me.lblMilliseconds.Text = "ms"
        '
        'txtScrollInterval
        '
        Me.txtScrollInterval.Location = New System.Drawing.Point(94, 63)
        Me.txtScrollInterval.Margin = New System.Windows.Forms.Padding(2)
        Me.txtScrollInterval.Name = "txtScrollInterval"
        Me.txtScrollInterval.Size = New System.Drawing.Size(60, 20)
        Me.txtScrollInterval.TabIndex = 15
        Me.txtScrollInterval.Text = "0"
        Me.txtScrollInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblScrollInterval
        '
        Me.lblScrollInterval.AutoSize = True
        Me.lblScrollInterval.Location = New System.Drawing.Point(17, 65)
        Me.lblScrollInterval.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblScrollInterval.Name = "lblScrollInterval"
        Me.lblScrollInterval.Size = New System.Drawing.Size(74, 13)
        Me.lblScrollInterval.TabIndex = 14
        Me.lblScrollInterval.Text = "Scroll Interval:"
        '
        'cboScrollMacro
        '
        Me.cboScrollMacro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboScrollMacro.FormattingEnabled = True
        Me.cboScrollMacro.Location = New System.Drawing.Point(94, 40)
        Me.cboScrollMacro.Margin = New System.Windows.Forms.Padding(2)
        Me.cboScrollMacro.Name = "cboScrollMacro"
        Me.cboScrollMacro.Size = New System.Drawing.Size(186, 21)
        Me.cboScrollMacro.TabIndex = 13
        '
        'lblMacroScroll
        '
        Me.lblMacroScroll.AutoSize = True
        Me.lblMacroScroll.Location = New System.Drawing.Point(22, 42)
        Me.lblMacroScroll.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMacroScroll.Name = "lblMacroScroll"
        Me.lblMacroScroll.Size = New System.Drawing.Size(69, 13)
        Me.lblMacroScroll.TabIndex = 12
        Me.lblMacroScroll.Text = "Scroll Macro:"
        '
        'cboScrollCmd
        '
        Me.cboScrollCmd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboScrollCmd.FormattingEnabled = True
        Me.cboScrollCmd.Location = New System.Drawing.Point(94, 17)
        Me.cboScrollCmd.Margin = New System.Windows.Forms.Padding(2)
        Me.cboScrollCmd.Name = "cboScrollCmd"
        Me.cboScrollCmd.Size = New System.Drawing.Size(186, 21)
        Me.cboScrollCmd.TabIndex = 11
        '
        'lblCmdScroll
        '
        Me.lblCmdScroll.AutoSize = True
        Me.lblCmdScroll.Location = New System.Drawing.Point(4, 20)
        Me.lblCmdScroll.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCmdScroll.Name = "lblCmdScroll"
        Me.lblCmdScroll.Size = New System.Drawing.Size(86, 13)
        Me.lblCmdScroll.TabIndex = 10
        Me.lblCmdScroll.Text = "Scroll Command:"
        '
        'txtPreviewData
        '
        Me.txtPreviewData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPreviewData.Location = New System.Drawing.Point(81, 20)
        Me.txtPreviewData.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPreviewData.Name = "txtPreviewData"
        Me.txtPreviewData.Size = New System.Drawing.Size(177, 20)
        Me.txtPreviewData.TabIndex = 1
        Me.txtPreviewData.Text = "htccccctccccccctcccccf"
        '
        'lblPreviewData
        '
        Me.lblPreviewData.AutoSize = True
        Me.lblPreviewData.Location = New System.Drawing.Point(12, 23)
        Me.lblPreviewData.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPreviewData.Name = "lblPreviewData"
        Me.lblPreviewData.Size = New System.Drawing.Size(65, 13)
        Me.lblPreviewData.TabIndex = 0
        Me.lblPreviewData.Text = "Item Format:"
        '
        'grpPreviewData
        '
        Me.grpPreviewData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPreviewData.Controls.Add(Me.valPreview)
        Me.grpPreviewData.Controls.Add(Me.lblScrollValue)
        Me.grpPreviewData.Controls.Add(Me.txtPreviewData)
        Me.grpPreviewData.Controls.Add(Me.lblPreviewData)
        Me.grpPreviewData.Location = New System.Drawing.Point(11, 238)
        Me.grpPreviewData.Name = "grpPreviewData"
        Me.grpPreviewData.Size = New System.Drawing.Size(588, 60)
        Me.grpPreviewData.TabIndex = 4
        Me.grpPreviewData.TabStop = False
        Me.grpPreviewData.Text = "Preview Data"
        '
        'valPreview
        '
        Me.valPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.valPreview.LargeChange = 10
        Me.valPreview.Location = New System.Drawing.Point(343, 12)
        Me.valPreview.Maximum = 100
        Me.valPreview.Name = "valPreview"
        Me.valPreview.Size = New System.Drawing.Size(233, 45)
        Me.valPreview.TabIndex = 3
        Me.valPreview.TickFrequency = 5
        Me.valPreview.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.valPreview.Visible = False
        '
        'lblScrollValue
        '
        Me.lblScrollValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblScrollValue.AutoSize = True
        Me.lblScrollValue.Location = New System.Drawing.Point(262, 23)
        Me.lblScrollValue.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblScrollValue.Name = "lblScrollValue"
        Me.lblScrollValue.Size = New System.Drawing.Size(76, 13)
        Me.lblScrollValue.TabIndex = 2
        Me.lblScrollValue.Text = "Scroll Position:"
        Me.lblScrollValue.Visible = False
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
        'lblPreviewDataFormat
        '
        Me.lblPreviewDataFormat.AutoSize = True
        Me.lblPreviewDataFormat.Location = New System.Drawing.Point(23, 312)
        Me.lblPreviewDataFormat.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPreviewDataFormat.Name = "lblPreviewDataFormat"
        Me.lblPreviewDataFormat.Size = New System.Drawing.Size(372, 13)
        Me.lblPreviewDataFormat.TabIndex = 4
        Me.lblPreviewDataFormat.Text = "Preview Data Format: h=header item, t=title item, c=content item, f=footer item"
        '
        'grpListEnd
        '
        Me.grpListEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpListEnd.Controls.Add(Me.txtEndOffset)
        Me.grpListEnd.Controls.Add(Me.lblOffsetEnd)
        Me.grpListEnd.Controls.Add(Me.cboEndMacro)
        Me.grpListEnd.Controls.Add(Me.lblMacroEnd)
        Me.grpListEnd.Controls.Add(Me.cboEndCmd)
        Me.grpListEnd.Controls.Add(Me.lblCmdEnd)
        Me.grpListEnd.Location = New System.Drawing.Point(316, 119)
        Me.grpListEnd.Margin = New System.Windows.Forms.Padding(2)
        Me.grpListEnd.Name = "grpListEnd"
        Me.grpListEnd.Padding = New System.Windows.Forms.Padding(2)
        Me.grpListEnd.Size = New System.Drawing.Size(284, 86)
        Me.grpListEnd.TabIndex = 18
        Me.grpListEnd.TabStop = False
        Me.grpListEnd.Text = "List End Command && Macro"
        '
        'txtEndOffset
        '
        Me.txtEndOffset.Location = New System.Drawing.Point(94, 63)
        Me.txtEndOffset.Margin = New System.Windows.Forms.Padding(2)
        Me.txtEndOffset.Name = "txtEndOffset"
        Me.txtEndOffset.Size = New System.Drawing.Size(60, 20)
        Me.txtEndOffset.TabIndex = 15
        Me.txtEndOffset.Text = "0"
        Me.txtEndOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOffsetEnd
        '
        Me.lblOffsetEnd.AutoSize = True
        Me.lblOffsetEnd.Location = New System.Drawing.Point(8, 65)
        Me.lblOffsetEnd.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOffsetEnd.Name = "lblOffsetEnd"
        Me.lblOffsetEnd.Size = New System.Drawing.Size(83, 13)
        Me.lblOffsetEnd.TabIndex = 14
        Me.lblOffsetEnd.Text = "End Item Offset:"
        '
        'cboEndMacro
        '
        Me.cboEndMacro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEndMacro.FormattingEnabled = True
        Me.cboEndMacro.Location = New System.Drawing.Point(94, 40)
        Me.cboEndMacro.Margin = New System.Windows.Forms.Padding(2)
        Me.cboEndMacro.Name = "cboEndMacro"
        Me.cboEndMacro.Size = New System.Drawing.Size(186, 21)
        Me.cboEndMacro.TabIndex = 13
        '
        'lblMacroEnd
        '
        Me.lblMacroEnd.AutoSize = True
        Me.lblMacroEnd.Location = New System.Drawing.Point(52, 42)
        Me.lblMacroEnd.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMacroEnd.Name = "lblMacroEnd"
        Me.lblMacroEnd.Size = New System.Drawing.Size(40, 13)
        Me.lblMacroEnd.TabIndex = 12
        Me.lblMacroEnd.Text = "Macro:"
        '
        'cboEndCmd
        '
        Me.cboEndCmd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEndCmd.FormattingEnabled = True
        Me.cboEndCmd.Location = New System.Drawing.Point(94, 17)
        Me.cboEndCmd.Margin = New System.Windows.Forms.Padding(2)
        Me.cboEndCmd.Name = "cboEndCmd"
        Me.cboEndCmd.Size = New System.Drawing.Size(186, 21)
        Me.cboEndCmd.TabIndex = 11
        '
        'lblCmdEnd
        '
        Me.lblCmdEnd.AutoSize = True
        Me.lblCmdEnd.Location = New System.Drawing.Point(34, 20)
        Me.lblCmdEnd.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCmdEnd.Name = "lblCmdEnd"
        Me.lblCmdEnd.Size = New System.Drawing.Size(57, 13)
        Me.lblCmdEnd.TabIndex = 10
        Me.lblCmdEnd.Text = "Command:"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(406, 206)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(193, 13)
        Me.LinkLabel1.TabIndex = 19
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Get help defining list actions on our wiki"
        '
        'ListProperties
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(606, 343)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.grpListEnd)
        Me.Controls.Add(Me.lblPreviewDataFormat)
        Me.Controls.Add(Me.grpPreviewData)
        Me.Controls.Add(Me.grpScroll)
        Me.Controls.Add(Me.txtJoin)
        Me.Controls.Add(Me.lblJoin)
        Me.Controls.Add(Me.grpPosition)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.chkSwipeDelete)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ListProperties"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "List Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpPosition.ResumeLayout(False)
        Me.grpPosition.PerformLayout()
        CType(Me.picBGColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpScroll.ResumeLayout(False)
        Me.grpScroll.PerformLayout()
        Me.grpPreviewData.ResumeLayout(False)
        Me.grpPreviewData.PerformLayout()
        CType(Me.valPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpListEnd.ResumeLayout(False)
        Me.grpListEnd.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents cboHeaderSubpage As System.Windows.Forms.ComboBox
    Friend WithEvents lblHeaderSubpage As System.Windows.Forms.Label
    Friend WithEvents txtJoin As System.Windows.Forms.TextBox
    Friend WithEvents lblJoin As System.Windows.Forms.Label
    Friend WithEvents grpPosition As System.Windows.Forms.GroupBox
    Friend WithEvents txtH As System.Windows.Forms.TextBox
    Friend WithEvents lblH As System.Windows.Forms.Label
    Friend WithEvents txtW As System.Windows.Forms.TextBox
    Friend WithEvents lblW As System.Windows.Forms.Label
    Friend WithEvents txtY As System.Windows.Forms.TextBox
    Friend WithEvents lblY As System.Windows.Forms.Label
    Friend WithEvents txtX As System.Windows.Forms.TextBox
    Friend WithEvents lblX As System.Windows.Forms.Label
    Friend WithEvents cboTitleSubpage As System.Windows.Forms.ComboBox
    Friend WithEvents lblTitleSubpage As System.Windows.Forms.Label
    Friend WithEvents cboContentSubpage As System.Windows.Forms.ComboBox
    Friend WithEvents lblContentSubpage As System.Windows.Forms.Label
    Friend WithEvents cboFooterSubpage As System.Windows.Forms.ComboBox
    Friend WithEvents lblFooterSubpage As System.Windows.Forms.Label
    Friend WithEvents chkSwipeDelete As System.Windows.Forms.CheckBox
    Friend WithEvents radVertical As System.Windows.Forms.RadioButton
    Friend WithEvents radHorizontal As System.Windows.Forms.RadioButton
    Friend WithEvents grpScroll As System.Windows.Forms.GroupBox
    Friend WithEvents txtPreviewData As System.Windows.Forms.TextBox
    Friend WithEvents lblPreviewData As System.Windows.Forms.Label
    Friend WithEvents grpPreviewData As System.Windows.Forms.GroupBox
    Friend WithEvents valPreview As System.Windows.Forms.TrackBar
    Friend WithEvents lblScrollValue As System.Windows.Forms.Label
    Friend WithEvents dlgFile As OpenFileDialog
    Friend WithEvents btnClearColor As Button
    Friend WithEvents lblBGColor As Label
    Friend WithEvents picBGColor As PictureBox
    Friend WithEvents dlgColor As ColorDialog
    Friend WithEvents lblPreviewDataFormat As Label
    Friend WithEvents txtScrollInterval As TextBox
    Friend WithEvents lblScrollInterval As Label
    Friend WithEvents cboScrollMacro As ComboBox
    Friend WithEvents lblMacroScroll As Label
    Friend WithEvents cboScrollCmd As ComboBox
    Friend WithEvents lblCmdScroll As Label
    Friend WithEvents grpListEnd As System.Windows.Forms.GroupBox
    Friend WithEvents txtEndOffset As System.Windows.Forms.TextBox
    Friend WithEvents lblOffsetEnd As System.Windows.Forms.Label
    Friend WithEvents cboEndMacro As System.Windows.Forms.ComboBox
    Friend WithEvents lblMacroEnd As System.Windows.Forms.Label
    Friend WithEvents cboEndCmd As System.Windows.Forms.ComboBox
    Friend WithEvents lblCmdEnd As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblMilliseconds As Label
End Class
