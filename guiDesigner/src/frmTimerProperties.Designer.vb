<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimerProperties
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTimerProperties))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lblPageName = New System.Windows.Forms.Label()
        Me.lblPageOrientation = New System.Windows.Forms.Label()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.gridTimers = New System.Windows.Forms.DataGridView()
        Me.colJoin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colInterval = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRepeatCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCommand = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.toolStripTimers = New System.Windows.Forms.ToolStrip()
        Me.btnAddTimer = New System.Windows.Forms.ToolStripButton()
        Me.btnMoveUp = New System.Windows.Forms.ToolStripButton()
        Me.btnMoveDown = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.lblHelp = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        CType(Me.gridTimers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.toolStripTimers.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(277, 274)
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
        'lblPageName
        '
        Me.lblPageName.AutoSize = True
        Me.lblPageName.Location = New System.Drawing.Point(35, 9)
        Me.lblPageName.Name = "lblPageName"
        Me.lblPageName.Size = New System.Drawing.Size(66, 13)
        Me.lblPageName.TabIndex = 1
        Me.lblPageName.Text = "Page Name:"
        '
        'lblPageOrientation
        '
        Me.lblPageOrientation.AutoSize = True
        Me.lblPageOrientation.Location = New System.Drawing.Point(12, 31)
        Me.lblPageOrientation.Name = "lblPageOrientation"
        Me.lblPageOrientation.Size = New System.Drawing.Size(89, 13)
        Me.lblPageOrientation.TabIndex = 2
        Me.lblPageOrientation.Text = "Page Orientation:"
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStripContainer1.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.gridTimers)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(410, 150)
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(13, 64)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(410, 175)
        Me.ToolStripContainer1.TabIndex = 3
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.toolStripTimers)
        '
        'gridTimers
        '
        Me.gridTimers.AllowUserToAddRows = False
        Me.gridTimers.AllowUserToResizeRows = False
        Me.gridTimers.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridTimers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridTimers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colJoin, Me.colInterval, Me.colRepeatCount, Me.colCommand})
        Me.gridTimers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridTimers.Location = New System.Drawing.Point(0, 0)
        Me.gridTimers.MultiSelect = False
        Me.gridTimers.Name = "gridTimers"
        Me.gridTimers.RowHeadersVisible = False
        Me.gridTimers.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.gridTimers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gridTimers.Size = New System.Drawing.Size(410, 150)
        Me.gridTimers.TabIndex = 0
        '
        'colJoin
        '
        Me.colJoin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colJoin.HeaderText = "Join"
        Me.colJoin.Name = "colJoin"
        Me.colJoin.ToolTipText = "Analog join number associated with the timer. This can be used to adjust the inte" & _
    "rval by changing the analog value via feedback processing."
        Me.colJoin.Width = 40
        '
        'colInterval
        '
        Me.colInterval.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.colInterval.HeaderText = "Interval (ms)"
        Me.colInterval.Name = "colInterval"
        Me.colInterval.ToolTipText = "Time between each repeat execution, in milliseconds. First execution will start " & _
    "after this time."
        Me.colInterval.Width = 82
        '
        'colRepeatCount
        '
        Me.colRepeatCount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.colRepeatCount.HeaderText = "Repeat Count"
        Me.colRepeatCount.Name = "colRepeatCount"
        Me.colRepeatCount.ToolTipText = "Enter the number of times the timer is to repeat. 0 = repeat forever."
        Me.colRepeatCount.Width = 90
        '
        'colCommand
        '
        Me.colCommand.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.colCommand.HeaderText = "Command or Macro"
        Me.colCommand.Name = "colCommand"
        Me.colCommand.Resizable = System.Windows.Forms.DataGridViewTriState.True
        Me.colCommand.ToolTipText = "Select the command or macro to run each time the timer executes."
        '
        'toolStripTimers
        '
        Me.toolStripTimers.Dock = System.Windows.Forms.DockStyle.None
        Me.toolStripTimers.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolStripTimers.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddTimer, Me.btnMoveUp, Me.btnMoveDown, Me.btnDelete})
        Me.toolStripTimers.Location = New System.Drawing.Point(0, 0)
        Me.toolStripTimers.Name = "toolStripTimers"
        Me.toolStripTimers.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolStripTimers.Size = New System.Drawing.Size(410, 25)
        Me.toolStripTimers.Stretch = True
        Me.toolStripTimers.TabIndex = 0
        '
        'btnAddTimer
        '
        Me.btnAddTimer.Image = CType(resources.GetObject("btnAddTimer.Image"), System.Drawing.Image)
        Me.btnAddTimer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddTimer.Name = "btnAddTimer"
        Me.btnAddTimer.Size = New System.Drawing.Size(83, 22)
        Me.btnAddTimer.Text = "Add Timer"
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
        'lblHelp
        '
        Me.lblHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblHelp.AutoSize = True
        Me.lblHelp.Location = New System.Drawing.Point(12, 242)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(233, 13)
        Me.lblHelp.TabIndex = 4
        Me.lblHelp.Text = "Hover mouse over headers for more information."
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(252, 242)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(171, 13)
        Me.LinkLabel1.TabIndex = 15
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Get help defining timers on our wiki"
        '
        'frmTimerProperties
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 315)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lblHelp)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.lblPageOrientation)
        Me.Controls.Add(Me.lblPageName)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(451, 353)
        Me.Name = "frmTimerProperties"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Page Timer Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        CType(Me.gridTimers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.toolStripTimers.ResumeLayout(False)
        Me.toolStripTimers.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblPageName As System.Windows.Forms.Label
    Friend WithEvents lblPageOrientation As System.Windows.Forms.Label
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents gridTimers As System.Windows.Forms.DataGridView
    Friend WithEvents toolStripTimers As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAddTimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMoveUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMoveDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents colJoin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInterval As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRepeatCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCommand As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
