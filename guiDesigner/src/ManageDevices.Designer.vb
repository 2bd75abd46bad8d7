<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageDevices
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lstDevices = New System.Windows.Forms.ListView()
        Me.colName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colRegCode = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmnuDeviceList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpAddDevice = New System.Windows.Forms.GroupBox()
        Me.txtDeviceName = New System.Windows.Forms.TextBox()
        Me.lblDeviceName = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.txtRegCode = New System.Windows.Forms.TextBox()
        Me.lblRegCode = New System.Windows.Forms.Label()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.btnOnline = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.cmnuDeviceList.SuspendLayout()
        Me.grpAddDevice.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(308, 296)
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
        'lstDevices
        '
        Me.lstDevices.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lstDevices.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName, Me.colRegCode})
        Me.lstDevices.ContextMenuStrip = Me.cmnuDeviceList
        Me.lstDevices.FullRowSelect = True
        Me.lstDevices.Location = New System.Drawing.Point(13, 29)
        Me.lstDevices.Name = "lstDevices"
        Me.lstDevices.Size = New System.Drawing.Size(441, 113)
        Me.lstDevices.TabIndex = 1
        Me.lstDevices.UseCompatibleStateImageBehavior = False
        Me.lstDevices.View = System.Windows.Forms.View.Details
        '
        'colName
        '
        Me.colName.Text = "Device Name"
        Me.colName.Width = 200
        '
        'colRegCode
        '
        Me.colRegCode.Text = "License Code"
        Me.colRegCode.Width = 220
        '
        'cmnuDeviceList
        '
        Me.cmnuDeviceList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRemove})
        Me.cmnuDeviceList.Name = "cmnuDeviceList"
        Me.cmnuDeviceList.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.cmnuDeviceList.Size = New System.Drawing.Size(174, 26)
        '
        'mnuRemove
        '
        Me.mnuRemove.Name = "mnuRemove"
        Me.mnuRemove.Size = New System.Drawing.Size(173, 22)
        Me.mnuRemove.Text = "Remove Selected..."
        '
        'grpAddDevice
        '
        Me.grpAddDevice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.grpAddDevice.Controls.Add(Me.txtDeviceName)
        Me.grpAddDevice.Controls.Add(Me.lblDeviceName)
        Me.grpAddDevice.Controls.Add(Me.btnAdd)
        Me.grpAddDevice.Controls.Add(Me.txtRegCode)
        Me.grpAddDevice.Controls.Add(Me.lblRegCode)
        Me.grpAddDevice.Location = New System.Drawing.Point(13, 188)
        Me.grpAddDevice.Name = "grpAddDevice"
        Me.grpAddDevice.Size = New System.Drawing.Size(441, 102)
        Me.grpAddDevice.TabIndex = 4
        Me.grpAddDevice.TabStop = False
        Me.grpAddDevice.Text = "Manually Add Device License"
        '
        'txtDeviceName
        '
        Me.txtDeviceName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtDeviceName.Location = New System.Drawing.Point(107, 18)
        Me.txtDeviceName.Name = "txtDeviceName"
        Me.txtDeviceName.Size = New System.Drawing.Size(328, 20)
        Me.txtDeviceName.TabIndex = 1
        '
        'lblDeviceName
        '
        Me.lblDeviceName.AutoSize = True
        Me.lblDeviceName.Location = New System.Drawing.Point(26, 21)
        Me.lblDeviceName.Name = "lblDeviceName"
        Me.lblDeviceName.Size = New System.Drawing.Size(75, 13)
        Me.lblDeviceName.TabIndex = 0
        Me.lblDeviceName.Text = "Device Name:"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(360, 70)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 5
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'txtRegCode
        '
        Me.txtRegCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtRegCode.Location = New System.Drawing.Point(107, 44)
        Me.txtRegCode.Name = "txtRegCode"
        Me.txtRegCode.Size = New System.Drawing.Size(328, 20)
        Me.txtRegCode.TabIndex = 3
        '
        'lblRegCode
        '
        Me.lblRegCode.AutoSize = True
        Me.lblRegCode.Location = New System.Drawing.Point(26, 47)
        Me.lblRegCode.Name = "lblRegCode"
        Me.lblRegCode.Size = New System.Drawing.Size(75, 13)
        Me.lblRegCode.TabIndex = 2
        Me.lblRegCode.Text = "License Code:"
        '
        'btnImport
        '
        Me.btnImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.btnImport.Location = New System.Drawing.Point(115, 148)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(97, 23)
        Me.btnImport.TabIndex = 3
        Me.btnImport.Text = "&Import from file..."
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(12, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(210, 13)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Devices licensed to run the current project:"
        '
        'btnExport
        '
        Me.btnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.btnExport.Location = New System.Drawing.Point(12, 148)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(97, 23)
        Me.btnExport.TabIndex = 2
        Me.btnExport.Text = "&Export to file..."
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'dlgOpen
        '
        Me.dlgOpen.DefaultExt = "cfl"
        Me.dlgOpen.Filter = "QuameDex Licenses|*.cfl"
        '
        'dlgSave
        '
        Me.dlgSave.DefaultExt = "cfl"
        Me.dlgSave.Filter = "QuameDex Licenses|*.cfl"
        '
        'btnOnline
        '
        Me.btnOnline.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnOnline.Location = New System.Drawing.Point(338, 148)
        Me.btnOnline.Name = "btnOnline"
        Me.btnOnline.Size = New System.Drawing.Size(115, 23)
        Me.btnOnline.TabIndex = 6
        Me.btnOnline.Text = "Get From Account"
        Me.btnOnline.UseVisualStyleBackColor = True
        '
        'ManageDevices
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(466, 337)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnOnline)
        Me.Controls.Add(Me.lstDevices)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.grpAddDevice)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(482, 371)
        Me.Name = "ManageDevices"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Manage Devices"
        Me.TableLayoutPanel1.ResumeLayout(false)
        Me.cmnuDeviceList.ResumeLayout(false)
        Me.grpAddDevice.ResumeLayout(false)
        Me.grpAddDevice.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lstDevices As System.Windows.Forms.ListView
    Friend WithEvents colRegCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents grpAddDevice As System.Windows.Forms.GroupBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents txtRegCode As System.Windows.Forms.TextBox
    Friend WithEvents lblRegCode As System.Windows.Forms.Label
    Friend WithEvents txtDeviceName As System.Windows.Forms.TextBox
    Friend WithEvents lblDeviceName As System.Windows.Forms.Label
    Friend WithEvents cmnuDeviceList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnOnline As Button
End Class
