<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGestureProperties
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGestureProperties))
        Dim CaptionButtonsCollection1 As Syncfusion.Windows.Forms.Tools.CaptionButtonsCollection = New Syncfusion.Windows.Forms.Tools.CaptionButtonsCollection()
        Dim CaptionButtonsCollection2 As Syncfusion.Windows.Forms.Tools.CaptionButtonsCollection = New Syncfusion.Windows.Forms.Tools.CaptionButtonsCollection()
        Dim treeNodeAdvStyleInfo1 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo()
        Me.docMan = New Syncfusion.Windows.Forms.Tools.DockingManager(Me.components)
        Me.panelProps = New System.Windows.Forms.Panel()
        Me.propsGesture = New PropertyGridEx.PropertyGridEx()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.panelTree = New System.Windows.Forms.Panel()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.treeGestures = New Syncfusion.Windows.Forms.Tools.TreeViewAdv()
        Me.imgIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnAddGesture = New System.Windows.Forms.ToolStripButton()
        Me.btnAddAction = New System.Windows.Forms.ToolStripButton()
        Me.btnMoveUp = New System.Windows.Forms.ToolStripButton()
        Me.btnMoveDown = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.btnUndo = New System.Windows.Forms.ToolStripButton()
        Me.lblEditingFor = New System.Windows.Forms.Label()
        Me.lblGestureObject = New System.Windows.Forms.Label()
        Me.cmnuGesture = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuDuplicate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.docMan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelProps.SuspendLayout()
        Me.panelTree.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        CType(Me.treeGestures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.cmnuGesture.SuspendLayout()
        Me.SuspendLayout()
        '
        'docMan
        '
        Me.docMan.ActiveCaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.docMan.AutoHideEnabled = False
        Me.docMan.AutoHideTabFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.docMan.CloseEnabled = False
        Me.docMan.DisallowFloating = True
        Me.docMan.DockLayoutStream = CType(resources.GetObject("docMan.DockLayoutStream"), System.IO.MemoryStream)
        Me.docMan.DockTabFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.docMan.DockToFill = True
        Me.docMan.HostControl = Me
        Me.docMan.InActiveCaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.docMan.MenuButtonEnabled = False
        Me.docMan.Office2007Theme = CType(-1, Syncfusion.Windows.Forms.Office2007Theme)
        Me.docMan.PersistState = True
        Me.docMan.CaptionButtons.Add(New Syncfusion.Windows.Forms.Tools.CaptionButton(Syncfusion.Windows.Forms.Tools.CaptionButtonType.Close, "CloseButton"))
        Me.docMan.CaptionButtons.Add(New Syncfusion.Windows.Forms.Tools.CaptionButton(Syncfusion.Windows.Forms.Tools.CaptionButtonType.Pin, "PinButton"))
        Me.docMan.CaptionButtons.Add(New Syncfusion.Windows.Forms.Tools.CaptionButton(Syncfusion.Windows.Forms.Tools.CaptionButtonType.Menu, "MenuButton"))
        Me.docMan.CaptionButtons.Add(New Syncfusion.Windows.Forms.Tools.CaptionButton(Syncfusion.Windows.Forms.Tools.CaptionButtonType.Maximize, "MaximizeButton"))
        Me.docMan.CaptionButtons.Add(New Syncfusion.Windows.Forms.Tools.CaptionButton(Syncfusion.Windows.Forms.Tools.CaptionButtonType.Restore, "RestoreButton"))
        Me.docMan.SetAllowFloating(Me.panelTree, False)
        CaptionButtonsCollection1.MergeWith(Me.docMan.CaptionButtons, False)
        Me.docMan.SetCustomCaptionButtons(Me.panelTree, CaptionButtonsCollection1)
        Me.docMan.SetDockLabel(Me.panelProps, "Properties")
        Me.docMan.SetAllowFloating(Me.panelProps, False)
        CaptionButtonsCollection2.MergeWith(Me.docMan.CaptionButtons, False)
        Me.docMan.SetCustomCaptionButtons(Me.panelProps, CaptionButtonsCollection2)
        '
        'panelProps
        '
        Me.panelProps.Controls.Add(Me.propsGesture)
        Me.panelProps.Controls.Add(Me.LinkLabel1)
        Me.panelProps.Enabled = False
        Me.docMan.SetEnableDocking(Me.panelProps, True)
        Me.panelProps.Location = New System.Drawing.Point(1, 19)
        Me.panelProps.Name = "panelProps"
        Me.panelProps.Size = New System.Drawing.Size(278, 131)
        Me.panelProps.TabIndex = 22
        '
        'propsGesture
        '
        Me.propsGesture.CommandsDisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        '
        '
        Me.propsGesture.DocCommentDescription.AccessibleName = ""
        Me.propsGesture.DocCommentDescription.AutoEllipsis = True
        Me.propsGesture.DocCommentDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.propsGesture.DocCommentDescription.Location = New System.Drawing.Point(3, 18)
        Me.propsGesture.DocCommentDescription.Name = ""
        Me.propsGesture.DocCommentDescription.Size = New System.Drawing.Size(272, 37)
        Me.propsGesture.DocCommentDescription.TabIndex = 1
        Me.propsGesture.DocCommentImage = Nothing
        '
        '
        '
        Me.propsGesture.DocCommentTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.propsGesture.DocCommentTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.propsGesture.DocCommentTitle.Location = New System.Drawing.Point(3, 3)
        Me.propsGesture.DocCommentTitle.Name = ""
        Me.propsGesture.DocCommentTitle.Size = New System.Drawing.Size(272, 15)
        Me.propsGesture.DocCommentTitle.TabIndex = 0
        Me.propsGesture.DocCommentTitle.UseMnemonic = False
        Me.propsGesture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.propsGesture.Location = New System.Drawing.Point(0, 0)
        Me.propsGesture.Name = "propsGesture"
        Me.propsGesture.PropertySort = System.Windows.Forms.PropertySort.NoSort
        Me.propsGesture.SelectedObject = resources.GetObject("propsGesture.SelectedObject")
        Me.propsGesture.ShowCustomProperties = True
        Me.propsGesture.Size = New System.Drawing.Size(278, 118)
        Me.propsGesture.TabIndex = 14
        Me.propsGesture.ToolbarVisible = False
        '
        '
        '
        Me.propsGesture.ToolStrip.AccessibleName = "ToolBar"
        Me.propsGesture.ToolStrip.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.propsGesture.ToolStrip.AllowMerge = False
        Me.propsGesture.ToolStrip.AutoSize = False
        Me.propsGesture.ToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.propsGesture.ToolStrip.CanOverflow = False
        Me.propsGesture.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.propsGesture.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.propsGesture.ToolStrip.Location = New System.Drawing.Point(0, 1)
        Me.propsGesture.ToolStrip.Name = ""
        Me.propsGesture.ToolStrip.Padding = New System.Windows.Forms.Padding(2, 0, 1, 0)
        Me.propsGesture.ToolStrip.Size = New System.Drawing.Size(272, 25)
        Me.propsGesture.ToolStrip.TabIndex = 1
        Me.propsGesture.ToolStrip.TabStop = True
        Me.propsGesture.ToolStrip.Text = "PropertyGridToolBar"
        Me.propsGesture.ToolStrip.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LinkLabel1.Location = New System.Drawing.Point(0, 118)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(184, 13)
        Me.LinkLabel1.TabIndex = 17
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Get help defining gestures on our wiki"
        '
        'panelTree
        '
        Me.panelTree.Controls.Add(Me.ToolStripContainer1)
        Me.panelTree.Controls.Add(Me.lblEditingFor)
        Me.panelTree.Controls.Add(Me.lblGestureObject)
        Me.panelTree.Enabled = False
        Me.docMan.SetEnableDocking(Me.panelTree, True)
        Me.panelTree.Location = New System.Drawing.Point(1, 19)
        Me.panelTree.Name = "panelTree"
        Me.panelTree.Size = New System.Drawing.Size(278, 87)
        Me.panelTree.TabIndex = 21
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.treeGestures)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(278, 49)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 13)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(278, 74)
        Me.ToolStripContainer1.TabIndex = 15
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'treeGestures
        '
        Me.treeGestures.AllowDrop = True
        TreeNodeAdvStyleInfo1.EnsureDefaultOptionedChild = True
        Me.treeGestures.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo1)})
        Me.treeGestures.Border3DStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.treeGestures.ClosedImgIndex = 0
        Me.treeGestures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeGestures.DragOnText = False
        Me.treeGestures.FullRowSelect = True
        Me.treeGestures.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.treeGestures.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.treeGestures.HelpTextControl.Name = "helpText"
        Me.treeGestures.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.treeGestures.HelpTextControl.TabIndex = 0
        Me.treeGestures.HelpTextControl.Text = "help text"
        Me.treeGestures.LeftImageList = Me.imgIcons
        Me.treeGestures.Location = New System.Drawing.Point(0, 0)
        Me.treeGestures.Name = "treeGestures"
        Me.treeGestures.OpenImgIndex = 0
        Me.treeGestures.Size = New System.Drawing.Size(278, 49)
        Me.treeGestures.TabIndex = 0
        Me.treeGestures.Text = "TreeViewAdv1"
        Me.treeGestures.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.treeGestures.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.treeGestures.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.treeGestures.ToolTipControl.Name = "toolTip"
        Me.treeGestures.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.treeGestures.ToolTipControl.TabIndex = 1
        Me.treeGestures.ToolTipControl.Text = "toolTip"
        '
        'imgIcons
        '
        Me.imgIcons.ImageStream = CType(resources.GetObject("imgIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imgIcons.Images.SetKeyName(0, "16x16_gesturehand.png")
        Me.imgIcons.Images.SetKeyName(1, "16x16_action.png")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddGesture, Me.btnAddAction, Me.btnMoveUp, Me.btnMoveDown, Me.btnDelete, Me.btnUndo})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(278, 25)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 0
        '
        'btnAddGesture
        '
        Me.btnAddGesture.Image = CType(resources.GetObject("btnAddGesture.Image"), System.Drawing.Image)
        Me.btnAddGesture.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddGesture.Name = "btnAddGesture"
        Me.btnAddGesture.Size = New System.Drawing.Size(92, 22)
        Me.btnAddGesture.Text = "Add Gesture"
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
        'btnUndo
        '
        Me.btnUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnUndo.Image = CType(resources.GetObject("btnUndo.Image"), System.Drawing.Image)
        Me.btnUndo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(23, 22)
        Me.btnUndo.Text = "Undo All Changes"
        '
        'lblEditingFor
        '
        Me.lblEditingFor.AutoSize = True
        Me.lblEditingFor.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblEditingFor.Location = New System.Drawing.Point(0, 0)
        Me.lblEditingFor.Name = "lblEditingFor"
        Me.lblEditingFor.Size = New System.Drawing.Size(100, 13)
        Me.lblEditingFor.TabIndex = 19
        Me.lblEditingFor.Text = "Editing gestures for:"
        '
        'lblGestureObject
        '
        Me.lblGestureObject.AutoSize = True
        Me.lblGestureObject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGestureObject.Location = New System.Drawing.Point(106, 0)
        Me.lblGestureObject.Name = "lblGestureObject"
        Me.lblGestureObject.Size = New System.Drawing.Size(114, 13)
        Me.lblGestureObject.TabIndex = 20
        Me.lblGestureObject.Text = "No object selected"
        '
        'cmnuGesture
        '
        Me.cmnuGesture.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDuplicate, Me.mnuMoveUp, Me.mnuMoveDown, Me.mnuDelete})
        Me.cmnuGesture.Name = "cmnuFBItem"
        Me.cmnuGesture.Size = New System.Drawing.Size(139, 92)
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
        'frmGestureProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(280, 262)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(280, 262)
        Me.Name = "frmGestureProperties"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Gesture Manager"
        CType(Me.docMan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelProps.ResumeLayout(False)
        Me.panelProps.PerformLayout()
        Me.panelTree.ResumeLayout(False)
        Me.panelTree.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        CType(Me.treeGestures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.cmnuGesture.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents treeGestures As Syncfusion.Windows.Forms.Tools.TreeViewAdv
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAddGesture As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMoveUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMoveDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents propsGesture As PropertyGridEx.PropertyGridEx
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnAddAction As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblEditingFor As System.Windows.Forms.Label
    Friend WithEvents lblGestureObject As System.Windows.Forms.Label
    Friend WithEvents imgIcons As System.Windows.Forms.ImageList
    Friend WithEvents btnUndo As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmnuGesture As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuDuplicate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoveUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoveDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents docMan As Syncfusion.Windows.Forms.Tools.DockingManager
    Friend WithEvents panelTree As System.Windows.Forms.Panel
    Friend WithEvents panelProps As System.Windows.Forms.Panel
End Class
