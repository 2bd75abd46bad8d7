<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystemManager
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
        Me.components = New System.ComponentModel.Container()
        Me.toolSystems = New System.Windows.Forms.ToolStrip()
        Me.btnAdd = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuAddSystem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddCommand = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddFeedback = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddMacro = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnEdit = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.btnSearch = New System.Windows.Forms.ToolStripButton()
        Me.treeSystems = New System.Windows.Forms.TreeView()
        Me.imagesTree = New System.Windows.Forms.ImageList(Me.components)
        Me.toolSystems.SuspendLayout()
        Me.SuspendLayout()
        '
        'toolSystems
        '
        Me.toolSystems.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolSystems.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAdd, Me.btnEdit, Me.btnDelete, Me.btnSearch})
        Me.toolSystems.Location = New System.Drawing.Point(0, 0)
        Me.toolSystems.Name = "toolSystems"
        Me.toolSystems.Size = New System.Drawing.Size(240, 25)
        Me.toolSystems.TabIndex = 0
        '
        'btnAdd
        '
        Me.btnAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddSystem, Me.mnuAddCommand, Me.mnuAddFeedback, Me.mnuAddMacro})
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(42, 22)
        Me.btnAdd.Text = "Add"
        '
        'mnuAddSystem
        '
        Me.mnuAddSystem.Name = "mnuAddSystem"
        Me.mnuAddSystem.Size = New System.Drawing.Size(140, 22)
        Me.mnuAddSystem.Text = "System..."
        '
        'mnuAddCommand
        '
        Me.mnuAddCommand.Name = "mnuAddCommand"
        Me.mnuAddCommand.Size = New System.Drawing.Size(140, 22)
        Me.mnuAddCommand.Text = "Command..."
        '
        'mnuAddFeedback
        '
        Me.mnuAddFeedback.Name = "mnuAddFeedback"
        Me.mnuAddFeedback.Size = New System.Drawing.Size(140, 22)
        Me.mnuAddFeedback.Text = "Feedback..."
        '
        'mnuAddMacro
        '
        Me.mnuAddMacro.Name = "mnuAddMacro"
        Me.mnuAddMacro.Size = New System.Drawing.Size(140, 22)
        Me.mnuAddMacro.Text = "Macro..."
        '
        'btnEdit
        '
        Me.btnEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(31, 22)
        Me.btnEdit.Text = "Edit"
        '
        'btnDelete
        '
        Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(44, 22)
        Me.btnDelete.Text = "Delete"
        '
        'btnSearch
        '
        Me.btnSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(60, 22)
        Me.btnSearch.Text = "Replace..."
        '
        'treeSystems
        '
        Me.treeSystems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeSystems.HideSelection = False
        Me.treeSystems.ImageList = Me.imagesTree
        Me.treeSystems.Location = New System.Drawing.Point(0, 25)
        Me.treeSystems.Name = "treeSystems"
        Me.treeSystems.Size = New System.Drawing.Size(240, 375)
        Me.treeSystems.TabIndex = 1
        '
        'imagesTree
        '
        Me.imagesTree.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imagesTree.ImageSize = New System.Drawing.Size(16, 16)
        Me.imagesTree.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmSystemManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(240, 400)
        Me.Controls.Add(Me.treeSystems)
        Me.Controls.Add(Me.toolSystems)
        Me.Name = "frmSystemManager"
        Me.Text = "System Manager"
        Me.toolSystems.ResumeLayout(False)
        Me.toolSystems.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents toolSystems As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAdd As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuAddSystem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddCommand As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddFeedback As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddMacro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents treeSystems As System.Windows.Forms.TreeView
    Friend WithEvents imagesTree As System.Windows.Forms.ImageList
End Class
