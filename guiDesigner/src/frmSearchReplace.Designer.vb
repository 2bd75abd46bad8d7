<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchReplace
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboFind = New System.Windows.Forms.ComboBox()
        Me.cboReplace = New System.Windows.Forms.ComboBox()
        Me.grpFindIn = New System.Windows.Forms.GroupBox()
        Me.chkFolders = New System.Windows.Forms.CheckBox()
        Me.chkSystemName = New System.Windows.Forms.CheckBox()
        Me.chkSelectAll = New System.Windows.Forms.CheckBox()
        Me.chkMacroName = New System.Windows.Forms.CheckBox()
        Me.chkFeedbackRegex = New System.Windows.Forms.CheckBox()
        Me.chkFeedbackName = New System.Windows.Forms.CheckBox()
        Me.chkCommandValue = New System.Windows.Forms.CheckBox()
        Me.chkCommandName = New System.Windows.Forms.CheckBox()
        Me.chkRegex = New System.Windows.Forms.CheckBox()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpFindIn.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(277, 190)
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Find:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Replace:"
        '
        'cboFind
        '
        Me.cboFind.FormattingEnabled = True
        Me.cboFind.Location = New System.Drawing.Point(68, 10)
        Me.cboFind.Name = "cboFind"
        Me.cboFind.Size = New System.Drawing.Size(355, 21)
        Me.cboFind.TabIndex = 6
        '
        'cboReplace
        '
        Me.cboReplace.FormattingEnabled = True
        Me.cboReplace.Location = New System.Drawing.Point(68, 39)
        Me.cboReplace.Name = "cboReplace"
        Me.cboReplace.Size = New System.Drawing.Size(355, 21)
        Me.cboReplace.TabIndex = 7
        '
        'grpFindIn
        '
        Me.grpFindIn.Controls.Add(Me.chkFolders)
        Me.grpFindIn.Controls.Add(Me.chkSystemName)
        Me.grpFindIn.Controls.Add(Me.chkSelectAll)
        Me.grpFindIn.Controls.Add(Me.chkMacroName)
        Me.grpFindIn.Controls.Add(Me.chkFeedbackRegex)
        Me.grpFindIn.Controls.Add(Me.chkFeedbackName)
        Me.grpFindIn.Controls.Add(Me.chkCommandValue)
        Me.grpFindIn.Controls.Add(Me.chkCommandName)
        Me.grpFindIn.Location = New System.Drawing.Point(65, 89)
        Me.grpFindIn.Name = "grpFindIn"
        Me.grpFindIn.Size = New System.Drawing.Size(355, 94)
        Me.grpFindIn.TabIndex = 8
        Me.grpFindIn.TabStop = False
        Me.grpFindIn.Text = "Find && Replace in..."
        '
        'chkFolders
        '
        Me.chkFolders.AutoSize = True
        Me.chkFolders.Checked = True
        Me.chkFolders.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFolders.Location = New System.Drawing.Point(223, 65)
        Me.chkFolders.Name = "chkFolders"
        Me.chkFolders.Size = New System.Drawing.Size(91, 17)
        Me.chkFolders.TabIndex = 13
        Me.chkFolders.Text = "Folder Names"
        Me.chkFolders.UseVisualStyleBackColor = True
        '
        'chkSystemName
        '
        Me.chkSystemName.AutoSize = True
        Me.chkSystemName.Checked = True
        Me.chkSystemName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSystemName.Location = New System.Drawing.Point(121, 65)
        Me.chkSystemName.Name = "chkSystemName"
        Me.chkSystemName.Size = New System.Drawing.Size(96, 17)
        Me.chkSystemName.TabIndex = 12
        Me.chkSystemName.Text = "System Names"
        Me.chkSystemName.UseVisualStyleBackColor = True
        '
        'chkSelectAll
        '
        Me.chkSelectAll.AutoSize = True
        Me.chkSelectAll.Checked = True
        Me.chkSelectAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSelectAll.Location = New System.Drawing.Point(279, 0)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAll.TabIndex = 11
        Me.chkSelectAll.Text = "Select All"
        Me.chkSelectAll.UseVisualStyleBackColor = True
        '
        'chkMacroName
        '
        Me.chkMacroName.AutoSize = True
        Me.chkMacroName.Checked = True
        Me.chkMacroName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMacroName.Location = New System.Drawing.Point(6, 65)
        Me.chkMacroName.Name = "chkMacroName"
        Me.chkMacroName.Size = New System.Drawing.Size(92, 17)
        Me.chkMacroName.TabIndex = 10
        Me.chkMacroName.Text = "Macro Names"
        Me.chkMacroName.UseVisualStyleBackColor = True
        '
        'chkFeedbackRegex
        '
        Me.chkFeedbackRegex.AutoSize = True
        Me.chkFeedbackRegex.Checked = True
        Me.chkFeedbackRegex.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFeedbackRegex.Location = New System.Drawing.Point(121, 42)
        Me.chkFeedbackRegex.Name = "chkFeedbackRegex"
        Me.chkFeedbackRegex.Size = New System.Drawing.Size(143, 17)
        Me.chkFeedbackRegex.TabIndex = 9
        Me.chkFeedbackRegex.Text = "Feedback Regex Values"
        Me.chkFeedbackRegex.UseVisualStyleBackColor = True
        '
        'chkFeedbackName
        '
        Me.chkFeedbackName.AutoSize = True
        Me.chkFeedbackName.Checked = True
        Me.chkFeedbackName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFeedbackName.Location = New System.Drawing.Point(6, 42)
        Me.chkFeedbackName.Name = "chkFeedbackName"
        Me.chkFeedbackName.Size = New System.Drawing.Size(110, 17)
        Me.chkFeedbackName.TabIndex = 8
        Me.chkFeedbackName.Text = "Feedback Names"
        Me.chkFeedbackName.UseVisualStyleBackColor = True
        '
        'chkCommandValue
        '
        Me.chkCommandValue.AutoSize = True
        Me.chkCommandValue.Checked = True
        Me.chkCommandValue.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCommandValue.Location = New System.Drawing.Point(121, 19)
        Me.chkCommandValue.Name = "chkCommandValue"
        Me.chkCommandValue.Size = New System.Drawing.Size(108, 17)
        Me.chkCommandValue.TabIndex = 7
        Me.chkCommandValue.Text = "Command Values"
        Me.chkCommandValue.UseVisualStyleBackColor = True
        '
        'chkCommandName
        '
        Me.chkCommandName.AutoSize = True
        Me.chkCommandName.Checked = True
        Me.chkCommandName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCommandName.Location = New System.Drawing.Point(6, 19)
        Me.chkCommandName.Name = "chkCommandName"
        Me.chkCommandName.Size = New System.Drawing.Size(109, 17)
        Me.chkCommandName.TabIndex = 6
        Me.chkCommandName.Text = "Command Names"
        Me.chkCommandName.UseVisualStyleBackColor = True
        '
        'chkRegex
        '
        Me.chkRegex.AutoSize = True
        Me.chkRegex.Location = New System.Drawing.Point(71, 66)
        Me.chkRegex.Name = "chkRegex"
        Me.chkRegex.Size = New System.Drawing.Size(204, 17)
        Me.chkRegex.TabIndex = 9
        Me.chkRegex.Text = "Use Regular Expression as Find string"
        Me.chkRegex.UseVisualStyleBackColor = True
        '
        'lblMsg
        '
        Me.lblMsg.Location = New System.Drawing.Point(12, 198)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(259, 23)
        Me.lblMsg.TabIndex = 10
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmSearchReplace
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 231)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.chkRegex)
        Me.Controls.Add(Me.grpFindIn)
        Me.Controls.Add(Me.cboReplace)
        Me.Controls.Add(Me.cboFind)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSearchReplace"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Find & Replace"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpFindIn.ResumeLayout(False)
        Me.grpFindIn.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboFind As System.Windows.Forms.ComboBox
    Friend WithEvents cboReplace As System.Windows.Forms.ComboBox
    Friend WithEvents grpFindIn As System.Windows.Forms.GroupBox
    Friend WithEvents chkFeedbackRegex As System.Windows.Forms.CheckBox
    Friend WithEvents chkFeedbackName As System.Windows.Forms.CheckBox
    Friend WithEvents chkCommandValue As System.Windows.Forms.CheckBox
    Friend WithEvents chkCommandName As System.Windows.Forms.CheckBox
    Friend WithEvents chkRegex As System.Windows.Forms.CheckBox
    Friend WithEvents chkMacroName As System.Windows.Forms.CheckBox
    Friend WithEvents chkSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkSystemName As System.Windows.Forms.CheckBox
    Friend WithEvents chkFolders As System.Windows.Forms.CheckBox
    Friend WithEvents lblMsg As System.Windows.Forms.Label

End Class
