<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeedbackProperties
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
        Me.components = New System.ComponentModel.Container()
        Dim TreeNodeAdvStyleInfo1 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFeedbackProperties))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.cboSystem = New System.Windows.Forms.ComboBox()
        Me.lblSystemName = New System.Windows.Forms.Label()
        Me.txtRegex = New System.Windows.Forms.TextBox()
        Me.lblValue = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblGroups = New System.Windows.Forms.Label()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.treeFeedback = New Syncfusion.Windows.Forms.Tools.TreeViewAdv()
        Me.imgFBType = New System.Windows.Forms.ImageList(Me.components)
        Me.imgDataType = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnAddCapture = New System.Windows.Forms.ToolStripButton()
        Me.btnAddMatch = New System.Windows.Forms.ToolStripButton()
        Me.btnMoveUp = New System.Windows.Forms.ToolStripButton()
        Me.btnMoveDown = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.propsFB = New PropertyGridEx.PropertyGridEx()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtListJoin = New System.Windows.Forms.TextBox()
        Me.cmnuFBItem = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuDuplicate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.DirectoryEntry1 = New System.DirectoryServices.DirectoryEntry()
        Me.chkReadOnly = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        CType(Me.treeFeedback, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.cmnuFBItem.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(512, 332)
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
        'cboSystem
        '
        Me.cboSystem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystem.FormattingEnabled = True
        Me.cboSystem.Location = New System.Drawing.Point(104, 12)
        Me.cboSystem.Name = "cboSystem"
        Me.cboSystem.Size = New System.Drawing.Size(390, 21)
        Me.cboSystem.TabIndex = 1
        '
        'lblSystemName
        '
        Me.lblSystemName.AutoSize = True
        Me.lblSystemName.Location = New System.Drawing.Point(55, 15)
        Me.lblSystemName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSystemName.Name = "lblSystemName"
        Me.lblSystemName.Size = New System.Drawing.Size(44, 13)
        Me.lblSystemName.TabIndex = 0
        Me.lblSystemName.Text = "System:"
        '
        'txtRegex
        '
        Me.txtRegex.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRegex.Location = New System.Drawing.Point(104, 64)
        Me.txtRegex.Margin = New System.Windows.Forms.Padding(2)
        Me.txtRegex.Name = "txtRegex"
        Me.txtRegex.Size = New System.Drawing.Size(554, 20)
        Me.txtRegex.TabIndex = 7
        '
        'lblValue
        '
        Me.lblValue.AutoSize = True
        Me.lblValue.Location = New System.Drawing.Point(58, 67)
        Me.lblValue.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.Size = New System.Drawing.Size(41, 13)
        Me.lblValue.TabIndex = 6
        Me.lblValue.Text = "Regex:"
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(104, 39)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(554, 20)
        Me.txtName.TabIndex = 5
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(10, 42)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(89, 13)
        Me.lblName.TabIndex = 4
        Me.lblName.Text = "Feedback Name:"
        '
        'lblGroups
        '
        Me.lblGroups.AutoSize = True
        Me.lblGroups.Location = New System.Drawing.Point(11, 93)
        Me.lblGroups.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGroups.Name = "lblGroups"
        Me.lblGroups.Size = New System.Drawing.Size(142, 13)
        Me.lblGroups.TabIndex = 8
        Me.lblGroups.Text = "Feedback Processing Order:"
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.treeFeedback)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(366, 192)
        Me.ToolStripContainer1.Location = New System.Drawing.Point(14, 109)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(366, 217)
        Me.ToolStripContainer1.TabIndex = 10
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'treeFeedback
        '
        Me.treeFeedback.AllowDrop = True
        TreeNodeAdvStyleInfo1.EnsureDefaultOptionedChild = True
        Me.treeFeedback.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo1)})
        Me.treeFeedback.Border3DStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.treeFeedback.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeFeedback.DragOnText = False
        Me.treeFeedback.FullRowSelect = True
        '
        '
        '
        Me.treeFeedback.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.treeFeedback.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.treeFeedback.HelpTextControl.Name = "helpText"
        Me.treeFeedback.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.treeFeedback.HelpTextControl.TabIndex = 0
        Me.treeFeedback.HelpTextControl.Text = "help text"
        Me.treeFeedback.LeftImageList = Me.imgFBType
        Me.treeFeedback.Location = New System.Drawing.Point(0, 0)
        Me.treeFeedback.Name = "treeFeedback"
        Me.treeFeedback.RightImageList = Me.imgDataType
        Me.treeFeedback.ShowPlusMinus = False
        Me.treeFeedback.ShowRootLines = False
        Me.treeFeedback.Size = New System.Drawing.Size(366, 192)
        Me.treeFeedback.TabIndex = 0
        Me.treeFeedback.Text = "TreeViewAdv1"
        '
        '
        '
        Me.treeFeedback.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.treeFeedback.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.treeFeedback.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.treeFeedback.ToolTipControl.Name = "toolTip"
        Me.treeFeedback.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.treeFeedback.ToolTipControl.TabIndex = 1
        Me.treeFeedback.ToolTipControl.Text = "toolTip"
        '
        'imgFBType
        '
        Me.imgFBType.ImageStream = CType(resources.GetObject("imgFBType.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgFBType.TransparentColor = System.Drawing.Color.Transparent
        Me.imgFBType.Images.SetKeyName(0, "16x16_feedback_group.png")
        Me.imgFBType.Images.SetKeyName(1, "16x16_feedback_match.png")
        '
        'imgDataType
        '
        Me.imgDataType.ImageStream = CType(resources.GetObject("imgDataType.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgDataType.TransparentColor = System.Drawing.Color.Transparent
        Me.imgDataType.Images.SetKeyName(0, "16x16_digital.png")
        Me.imgDataType.Images.SetKeyName(1, "16x16_analog.png")
        Me.imgDataType.Images.SetKeyName(2, "16x16_serial.png")
        Me.imgDataType.Images.SetKeyName(3, "16x16_list.png")
        Me.imgDataType.Images.SetKeyName(4, "16x16_global.png")
        Me.imgDataType.Images.SetKeyName(5, "16x16_tag.png")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddCapture, Me.btnAddMatch, Me.btnMoveUp, Me.btnMoveDown, Me.btnDelete})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(366, 25)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 0
        '
        'btnAddCapture
        '
        Me.btnAddCapture.Image = CType(resources.GetObject("btnAddCapture.Image"), System.Drawing.Image)
        Me.btnAddCapture.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddCapture.Name = "btnAddCapture"
        Me.btnAddCapture.Size = New System.Drawing.Size(85, 22)
        Me.btnAddCapture.Text = "Add Group"
        '
        'btnAddMatch
        '
        Me.btnAddMatch.Image = CType(resources.GetObject("btnAddMatch.Image"), System.Drawing.Image)
        Me.btnAddMatch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddMatch.Name = "btnAddMatch"
        Me.btnAddMatch.Size = New System.Drawing.Size(102, 22)
        Me.btnAddMatch.Text = "Add OnMatch"
        '
        'btnMoveUp
        '
        Me.btnMoveUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoveUp.Image = CType(resources.GetObject("btnMoveUp.Image"), System.Drawing.Image)
        Me.btnMoveUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(23, 22)
        Me.btnMoveUp.Text = "Move Up"
        '
        'btnMoveDown
        '
        Me.btnMoveDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoveDown.Image = CType(resources.GetObject("btnMoveDown.Image"), System.Drawing.Image)
        Me.btnMoveDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(23, 22)
        Me.btnMoveDown.Text = "Move Down"
        '
        'btnDelete
        '
        Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(23, 22)
        Me.btnDelete.Text = "Delete Selected"
        '
        'propsFB
        '
        Me.propsFB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.propsFB.CommandsDisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        '
        '
        Me.propsFB.DocCommentDescription.AccessibleName = ""
        Me.propsFB.DocCommentDescription.AutoEllipsis = True
        Me.propsFB.DocCommentDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.propsFB.DocCommentDescription.Location = New System.Drawing.Point(3, 18)
        Me.propsFB.DocCommentDescription.Name = ""
        Me.propsFB.DocCommentDescription.Size = New System.Drawing.Size(266, 37)
        Me.propsFB.DocCommentDescription.TabIndex = 1
        Me.propsFB.DocCommentImage = Nothing
        '
        '
        '
        Me.propsFB.DocCommentTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.propsFB.DocCommentTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.propsFB.DocCommentTitle.Location = New System.Drawing.Point(3, 3)
        Me.propsFB.DocCommentTitle.Name = ""
        Me.propsFB.DocCommentTitle.Size = New System.Drawing.Size(266, 15)
        Me.propsFB.DocCommentTitle.TabIndex = 0
        Me.propsFB.DocCommentTitle.UseMnemonic = False
        Me.propsFB.Location = New System.Drawing.Point(386, 109)
        Me.propsFB.Name = "propsFB"
        Me.propsFB.PropertySort = System.Windows.Forms.PropertySort.NoSort
        Me.propsFB.SelectedObject = resources.GetObject("propsFB.SelectedObject")
        Me.propsFB.ShowCustomProperties = True
        Me.propsFB.Size = New System.Drawing.Size(272, 217)
        Me.propsFB.TabIndex = 9
        Me.propsFB.ToolbarVisible = False
        '
        '
        '
        Me.propsFB.ToolStrip.AccessibleName = "ToolBar"
        Me.propsFB.ToolStrip.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.propsFB.ToolStrip.AllowMerge = False
        Me.propsFB.ToolStrip.AutoSize = False
        Me.propsFB.ToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.propsFB.ToolStrip.CanOverflow = False
        Me.propsFB.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.propsFB.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.propsFB.ToolStrip.Location = New System.Drawing.Point(0, 1)
        Me.propsFB.ToolStrip.Name = ""
        Me.propsFB.ToolStrip.Padding = New System.Windows.Forms.Padding(2, 0, 1, 0)
        Me.propsFB.ToolStrip.Size = New System.Drawing.Size(272, 25)
        Me.propsFB.ToolStrip.TabIndex = 1
        Me.propsFB.ToolStrip.TabStop = True
        Me.propsFB.ToolStrip.Text = "PropertyGridToolBar"
        Me.propsFB.ToolStrip.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(546, 15)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "List Join:"
        '
        'txtListJoin
        '
        Me.txtListJoin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtListJoin.Location = New System.Drawing.Point(598, 13)
        Me.txtListJoin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtListJoin.Name = "txtListJoin"
        Me.txtListJoin.Size = New System.Drawing.Size(60, 20)
        Me.txtListJoin.TabIndex = 3
        Me.txtListJoin.Text = "0"
        Me.txtListJoin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmnuFBItem
        '
        Me.cmnuFBItem.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDuplicate, Me.mnuMoveUp, Me.mnuMoveDown, Me.mnuDelete})
        Me.cmnuFBItem.Name = "cmnuFBItem"
        Me.cmnuFBItem.Size = New System.Drawing.Size(139, 92)
        '
        'mnuDuplicate
        '
        Me.mnuDuplicate.Name = "mnuDuplicate"
        Me.mnuDuplicate.Size = New System.Drawing.Size(138, 22)
        Me.mnuDuplicate.Text = "Duplicate"
        '
        'mnuMoveUp
        '
        Me.mnuMoveUp.Image = CType(resources.GetObject("mnuMoveUp.Image"), System.Drawing.Image)
        Me.mnuMoveUp.Name = "mnuMoveUp"
        Me.mnuMoveUp.Size = New System.Drawing.Size(138, 22)
        Me.mnuMoveUp.Text = "Move Up"
        '
        'mnuMoveDown
        '
        Me.mnuMoveDown.Image = CType(resources.GetObject("mnuMoveDown.Image"), System.Drawing.Image)
        Me.mnuMoveDown.Name = "mnuMoveDown"
        Me.mnuMoveDown.Size = New System.Drawing.Size(138, 22)
        Me.mnuMoveDown.Text = "Move Down"
        '
        'mnuDelete
        '
        Me.mnuDelete.Image = CType(resources.GetObject("mnuDelete.Image"), System.Drawing.Image)
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(138, 22)
        Me.mnuDelete.Text = "Delete"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(14, 333)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(216, 13)
        Me.LinkLabel1.TabIndex = 10
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Get help defining feedback items on our wiki"
        '
        'chkReadOnly
        '
        Me.chkReadOnly.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkReadOnly.AutoSize = True
        Me.chkReadOnly.Location = New System.Drawing.Point(386, 339)
        Me.chkReadOnly.Name = "chkReadOnly"
        Me.chkReadOnly.Size = New System.Drawing.Size(76, 17)
        Me.chkReadOnly.TabIndex = 12
        Me.chkReadOnly.Text = "Read Only"
        Me.chkReadOnly.UseVisualStyleBackColor = True
        '
        'frmFeedbackProperties
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(670, 373)
        Me.Controls.Add(Me.chkReadOnly)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.txtListJoin)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.propsFB)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.lblGroups)
        Me.Controls.Add(Me.cboSystem)
        Me.Controls.Add(Me.lblSystemName)
        Me.Controls.Add(Me.txtRegex)
        Me.Controls.Add(Me.lblValue)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(686, 411)
        Me.Name = "frmFeedbackProperties"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Feedback Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        CType(Me.treeFeedback, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.cmnuFBItem.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents cboSystem As System.Windows.Forms.ComboBox
    Friend WithEvents lblSystemName As System.Windows.Forms.Label
    Friend WithEvents txtRegex As System.Windows.Forms.TextBox
    Friend WithEvents lblValue As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblGroups As System.Windows.Forms.Label
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents treeFeedback As Syncfusion.Windows.Forms.Tools.TreeViewAdv
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAddCapture As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnAddMatch As System.Windows.Forms.ToolStripButton
    Friend WithEvents propsFB As PropertyGridEx.PropertyGridEx
    Friend WithEvents btnMoveUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMoveDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents imgDataType As System.Windows.Forms.ImageList
    Friend WithEvents imgFBType As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtListJoin As System.Windows.Forms.TextBox
    Friend WithEvents cmnuFBItem As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuDuplicate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoveUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoveDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents DirectoryEntry1 As System.DirectoryServices.DirectoryEntry
    Friend WithEvents chkReadOnly As System.Windows.Forms.CheckBox

End Class
