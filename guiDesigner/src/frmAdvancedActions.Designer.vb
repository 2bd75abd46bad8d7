<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAdvancedActions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdvancedActions))
        Dim TreeNodeAdvStyleInfo1 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.propsAction = New PropertyGridEx.PropertyGridEx()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.treeActions = New Syncfusion.Windows.Forms.Tools.TreeViewAdv()
        Me.imgIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnAddActionGroup = New System.Windows.Forms.ToolStripButton()
        Me.btnAddAction = New System.Windows.Forms.ToolStripButton()
        Me.btnMoveUp = New System.Windows.Forms.ToolStripButton()
        Me.btnMoveDown = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        CType(Me.treeActions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(427, 235)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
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
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(12, 243)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(229, 13)
        Me.LinkLabel1.TabIndex = 13
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Get help defining advanced actions on our wiki"
        '
        'propsAction
        '
        Me.propsAction.CommandsDisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        '
        '
        Me.propsAction.DocCommentDescription.AccessibleName = ""
        Me.propsAction.DocCommentDescription.AutoEllipsis = True
        Me.propsAction.DocCommentDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.propsAction.DocCommentDescription.Location = New System.Drawing.Point(3, 18)
        Me.propsAction.DocCommentDescription.Name = ""
        Me.propsAction.DocCommentDescription.Size = New System.Drawing.Size(249, 37)
        Me.propsAction.DocCommentDescription.TabIndex = 1
        Me.propsAction.DocCommentImage = Nothing
        '
        '
        '
        Me.propsAction.DocCommentTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.propsAction.DocCommentTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.propsAction.DocCommentTitle.Location = New System.Drawing.Point(3, 3)
        Me.propsAction.DocCommentTitle.Name = ""
        Me.propsAction.DocCommentTitle.Size = New System.Drawing.Size(249, 15)
        Me.propsAction.DocCommentTitle.TabIndex = 0
        Me.propsAction.DocCommentTitle.UseMnemonic = False
        Me.propsAction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.propsAction.Location = New System.Drawing.Point(0, 0)
        Me.propsAction.Name = "propsAction"
        Me.propsAction.PropertySort = System.Windows.Forms.PropertySort.NoSort
        Me.propsAction.SelectedObject = resources.GetObject("propsAction.SelectedObject")
        Me.propsAction.ShowCustomProperties = True
        Me.propsAction.Size = New System.Drawing.Size(255, 217)
        Me.propsAction.TabIndex = 14
        Me.propsAction.ToolbarVisible = False
        '
        '
        '
        Me.propsAction.ToolStrip.AccessibleName = "ToolBar"
        Me.propsAction.ToolStrip.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.propsAction.ToolStrip.AllowMerge = False
        Me.propsAction.ToolStrip.AutoSize = False
        Me.propsAction.ToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.propsAction.ToolStrip.CanOverflow = False
        Me.propsAction.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.propsAction.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.propsAction.ToolStrip.Location = New System.Drawing.Point(0, 1)
        Me.propsAction.ToolStrip.Name = ""
        Me.propsAction.ToolStrip.Padding = New System.Windows.Forms.Padding(2, 0, 1, 0)
        Me.propsAction.ToolStrip.Size = New System.Drawing.Size(272, 25)
        Me.propsAction.ToolStrip.TabIndex = 1
        Me.propsAction.ToolStrip.TabStop = True
        Me.propsAction.ToolStrip.Text = "PropertyGridToolBar"
        Me.propsAction.ToolStrip.Visible = False
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.treeActions)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(302, 192)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(302, 217)
        Me.ToolStripContainer1.TabIndex = 15
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'treeActions
        '
        Me.treeActions.AllowDrop = True
        TreeNodeAdvStyleInfo1.EnsureDefaultOptionedChild = True
        Me.treeActions.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo1)})
        Me.treeActions.Border3DStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.treeActions.ClosedImgIndex = 0
        Me.treeActions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeActions.DragOnText = False
        Me.treeActions.FullRowSelect = True
        '
        '
        '
        Me.treeActions.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.treeActions.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.treeActions.HelpTextControl.Name = "helpText"
        Me.treeActions.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.treeActions.HelpTextControl.TabIndex = 0
        Me.treeActions.HelpTextControl.Text = "help text"
        Me.treeActions.LeftImageList = Me.imgIcons
        Me.treeActions.Location = New System.Drawing.Point(0, 0)
        Me.treeActions.Name = "treeActions"
        Me.treeActions.OpenImgIndex = 0
        Me.treeActions.Size = New System.Drawing.Size(302, 192)
        Me.treeActions.TabIndex = 0
        Me.treeActions.Text = "TreeViewAdv1"
        '
        '
        '
        Me.treeActions.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.treeActions.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.treeActions.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.treeActions.ToolTipControl.Name = "toolTip"
        Me.treeActions.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.treeActions.ToolTipControl.TabIndex = 1
        Me.treeActions.ToolTipControl.Text = "toolTip"
        '
        'imgIcons
        '
        Me.imgIcons.ImageStream = CType(resources.GetObject("imgIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imgIcons.Images.SetKeyName(0, "16x16_actiongroup.png")
        Me.imgIcons.Images.SetKeyName(1, "16x16_action.png")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddActionGroup, Me.btnAddAction, Me.btnMoveUp, Me.btnMoveDown, Me.btnDelete})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(302, 25)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 0
        '
        'btnAddActionGroup
        '
        Me.btnAddActionGroup.Image = CType(resources.GetObject("btnAddActionGroup.Image"), System.Drawing.Image)
        Me.btnAddActionGroup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddActionGroup.Name = "btnAddActionGroup"
        Me.btnAddActionGroup.Size = New System.Drawing.Size(123, 22)
        Me.btnAddActionGroup.Text = "Add Action Group"
        '
        'btnAddAction
        '
        Me.btnAddAction.Image = CType(resources.GetObject("btnAddAction.Image"), System.Drawing.Image)
        Me.btnAddAction.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddAction.Name = "btnAddAction"
        Me.btnAddAction.Size = New System.Drawing.Size(87, 22)
        Me.btnAddAction.Text = "Add Action"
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
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 12)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStripContainer1)
        Me.SplitContainer1.Panel1MinSize = 285
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.propsAction)
        Me.SplitContainer1.Size = New System.Drawing.Size(561, 217)
        Me.SplitContainer1.SplitterDistance = 302
        Me.SplitContainer1.TabIndex = 16
        '
        'frmAdvancedActions
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(585, 288)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(501, 322)
        Me.Name = "frmAdvancedActions"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Advanced Actions"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        CType(Me.treeActions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents propsAction As PropertyGridEx.PropertyGridEx
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents treeActions As Syncfusion.Windows.Forms.Tools.TreeViewAdv
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAddActionGroup As ToolStripButton
    Friend WithEvents btnAddAction As ToolStripButton
    Friend WithEvents btnMoveUp As ToolStripButton
    Friend WithEvents btnMoveDown As ToolStripButton
    Friend WithEvents btnDelete As ToolStripButton
    Friend WithEvents imgIcons As ImageList
    Friend WithEvents SplitContainer1 As SplitContainer
End Class
