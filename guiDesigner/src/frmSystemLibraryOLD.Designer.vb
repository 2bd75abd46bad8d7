<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystemLibrary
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.tabControl = New Syncfusion.Windows.Forms.Tools.TabControlAdv()
        Me.tabLibrary = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.propGrid = New System.Windows.Forms.PropertyGrid()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.treeSystems = New System.Windows.Forms.TreeView()
        Me.tabCommand = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.colElement = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.panelBottom = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabCustom = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.propCustomCmd = New System.Windows.Forms.PropertyGrid()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.tabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabControl.SuspendLayout()
        Me.tabLibrary.SuspendLayout()
        Me.tabCommand.SuspendLayout()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelBottom.SuspendLayout()
        Me.tabCustom.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(528, 6)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Add"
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
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnUpdate)
        Me.Panel1.Controls.Add(Me.btnRefresh)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 362)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(686, 42)
        Me.Panel1.TabIndex = 1
        '
        'btnUpdate
        '
        Me.btnUpdate.AutoSize = True
        Me.btnUpdate.Location = New System.Drawing.Point(126, 9)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(88, 23)
        Me.btnUpdate.TabIndex = 1
        Me.btnUpdate.Text = "Online Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.AutoSize = True
        Me.btnRefresh.Location = New System.Drawing.Point(3, 9)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(117, 23)
        Me.btnRefresh.TabIndex = 0
        Me.btnRefresh.Text = "Refresh Local Library"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'tabControl
        '
        Me.tabControl.ActiveTabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tabControl.Controls.Add(Me.tabLibrary)
        Me.tabControl.Controls.Add(Me.tabCommand)
        Me.tabControl.Controls.Add(Me.tabCustom)
        Me.tabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabControl.Location = New System.Drawing.Point(0, 0)
        Me.tabControl.Name = "tabControl"
        Me.tabControl.PersistTabState = True
        Me.tabControl.Size = New System.Drawing.Size(686, 362)
        Me.tabControl.TabIndex = 0
        Me.tabControl.TabStyle = GetType(Syncfusion.Windows.Forms.Tools.TabRendererWhidbey)
        '
        'tabLibrary
        '
        Me.tabLibrary.Controls.Add(Me.propGrid)
        Me.tabLibrary.Controls.Add(Me.Splitter1)
        Me.tabLibrary.Controls.Add(Me.treeSystems)
        Me.tabLibrary.Location = New System.Drawing.Point(1, 27)
        Me.tabLibrary.Name = "tabLibrary"
        Me.tabLibrary.Size = New System.Drawing.Size(683, 333)
        Me.tabLibrary.TabIndex = 1
        Me.tabLibrary.Text = "System Library"
        Me.tabLibrary.ThemesEnabled = False
        '
        'propGrid
        '
        Me.propGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.propGrid.Location = New System.Drawing.Point(223, 0)
        Me.propGrid.Name = "propGrid"
        Me.propGrid.PropertySort = System.Windows.Forms.PropertySort.Categorized
        Me.propGrid.Size = New System.Drawing.Size(460, 333)
        Me.propGrid.TabIndex = 7
        Me.propGrid.ToolbarVisible = False
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(220, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 333)
        Me.Splitter1.TabIndex = 6
        Me.Splitter1.TabStop = False
        '
        'treeSystems
        '
        Me.treeSystems.Dock = System.Windows.Forms.DockStyle.Left
        Me.treeSystems.Location = New System.Drawing.Point(0, 0)
        Me.treeSystems.Name = "treeSystems"
        Me.treeSystems.Size = New System.Drawing.Size(220, 333)
        Me.treeSystems.TabIndex = 5
        '
        'tabCommand
        '
        Me.tabCommand.Controls.Add(Me.grid)
        Me.tabCommand.Controls.Add(Me.panelBottom)
        Me.tabCommand.Location = New System.Drawing.Point(1, 27)
        Me.tabCommand.Name = "tabCommand"
        Me.tabCommand.Size = New System.Drawing.Size(683, 333)
        Me.tabCommand.TabIndex = 3
        Me.tabCommand.Text = "Library Command"
        Me.tabCommand.ThemesEnabled = False
        '
        'grid
        '
        Me.grid.AllowUserToAddRows = False
        Me.grid.AllowUserToDeleteRows = False
        Me.grid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.ColumnHeadersVisible = False
        Me.grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colElement, Me.colValue, Me.colDesc})
        Me.grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grid.Location = New System.Drawing.Point(0, 0)
        Me.grid.MultiSelect = False
        Me.grid.Name = "grid"
        Me.grid.RowHeadersVisible = False
        Me.grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grid.Size = New System.Drawing.Size(683, 298)
        Me.grid.TabIndex = 2
        '
        'colElement
        '
        Me.colElement.HeaderText = "Element"
        Me.colElement.Name = "colElement"
        Me.colElement.ReadOnly = True
        Me.colElement.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colElement.Width = 120
        '
        'colValue
        '
        Me.colValue.HeaderText = "Value"
        Me.colValue.Name = "colValue"
        Me.colValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colValue.Width = 150
        '
        'colDesc
        '
        Me.colDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDesc.HeaderText = "Description"
        Me.colDesc.Name = "colDesc"
        Me.colDesc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'panelBottom
        '
        Me.panelBottom.Controls.Add(Me.Label1)
        Me.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelBottom.Location = New System.Drawing.Point(0, 298)
        Me.panelBottom.Name = "panelBottom"
        Me.panelBottom.Size = New System.Drawing.Size(683, 35)
        Me.panelBottom.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(275, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Data Types: n = numeric, s = string, h = hex (\x00 format)"
        '
        'tabCustom
        '
        Me.tabCustom.Controls.Add(Me.propCustomCmd)
        Me.tabCustom.Location = New System.Drawing.Point(1, 27)
        Me.tabCustom.Name = "tabCustom"
        Me.tabCustom.Size = New System.Drawing.Size(683, 333)
        Me.tabCustom.TabIndex = 2
        Me.tabCustom.Text = "Custom Command"
        Me.tabCustom.ThemesEnabled = False
        '
        'propCustomCmd
        '
        Me.propCustomCmd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.propCustomCmd.Location = New System.Drawing.Point(0, 0)
        Me.propCustomCmd.Name = "propCustomCmd"
        Me.propCustomCmd.PropertySort = System.Windows.Forms.PropertySort.Categorized
        Me.propCustomCmd.Size = New System.Drawing.Size(683, 333)
        Me.propCustomCmd.TabIndex = 8
        Me.propCustomCmd.ToolbarVisible = False
        '
        'frmSystemLibraryOLD
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(686, 404)
        Me.Controls.Add(Me.tabControl)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(442, 333)
        Me.Name = "frm QuameDex.SystemLibrary"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "System Library - Browse Commands"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.tabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabControl.ResumeLayout(False)
        Me.tabLibrary.ResumeLayout(False)
        Me.tabCommand.ResumeLayout(False)
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelBottom.ResumeLayout(False)
        Me.panelBottom.PerformLayout()
        Me.tabCustom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents tabControl As Syncfusion.Windows.Forms.Tools.TabControlAdv
    Friend WithEvents tabLibrary As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents propGrid As PropertyGrid
    Friend WithEvents Splitter1 As Splitter
    Friend WithEvents treeSystems As TreeView
    Friend WithEvents tabCustom As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents propCustomCmd As PropertyGrid
    Friend WithEvents tabCommand As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents grid As DataGridView
    Friend WithEvents panelBottom As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents colElement As DataGridViewTextBoxColumn
    Friend WithEvents colValue As DataGridViewTextBoxColumn
    Friend WithEvents colDesc As DataGridViewTextBoxColumn
    Friend WithEvents btnUpdate As Button
End Class
