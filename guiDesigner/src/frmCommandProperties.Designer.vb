<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandProperties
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
        Me.cboSystem = New System.Windows.Forms.ComboBox()
        Me.lblSystemName = New System.Windows.Forms.Label()
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.lblValue = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.grpTarget = New System.Windows.Forms.GroupBox()
        Me.cboJoinType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTargetValue = New System.Windows.Forms.TextBox()
        Me.lblTargetValue = New System.Windows.Forms.Label()
        Me.txtJoinNumber = New System.Windows.Forms.TextBox()
        Me.lblJoinNumber = New System.Windows.Forms.Label()
        Me.chkReadonly = New System.Windows.Forms.CheckBox()
        Me.chkStopMacro = New System.Windows.Forms.CheckBox()
        Me.grpStopMacro = New System.Windows.Forms.GroupBox()
        Me.cboStopMacro = New System.Windows.Forms.ComboBox()
        Me.lblMacroName = New System.Windows.Forms.Label()
        Me.chkEnable = New System.Windows.Forms.CheckBox()
        Me.txtScript = New System.Windows.Forms.TextBox()
        Me.lblScript = New System.Windows.Forms.Label()
        Me.chkScript = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpTarget.SuspendLayout()
        Me.grpStopMacro.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(178, 303)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 14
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
        'cboSystem
        '
        Me.cboSystem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystem.FormattingEnabled = True
        Me.cboSystem.Location = New System.Drawing.Point(105, 12)
        Me.cboSystem.Name = "cboSystem"
        Me.cboSystem.Size = New System.Drawing.Size(219, 21)
        Me.cboSystem.TabIndex = 1
        '
        'lblSystemName
        '
        Me.lblSystemName.AutoSize = True
        Me.lblSystemName.Location = New System.Drawing.Point(56, 15)
        Me.lblSystemName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSystemName.Name = "lblSystemName"
        Me.lblSystemName.Size = New System.Drawing.Size(44, 13)
        Me.lblSystemName.TabIndex = 0
        Me.lblSystemName.Text = "System:"
        '
        'txtValue
        '
        Me.txtValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValue.Location = New System.Drawing.Point(105, 64)
        Me.txtValue.Margin = New System.Windows.Forms.Padding(2)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(219, 20)
        Me.txtValue.TabIndex = 5
        '
        'lblValue
        '
        Me.lblValue.AutoSize = True
        Me.lblValue.Location = New System.Drawing.Point(13, 67)
        Me.lblValue.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.Size = New System.Drawing.Size(87, 13)
        Me.lblValue.TabIndex = 4
        Me.lblValue.Text = "Command Value:"
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(105, 39)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(219, 20)
        Me.txtName.TabIndex = 3
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(12, 42)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(88, 13)
        Me.lblName.TabIndex = 2
        Me.lblName.Text = "Command Name:"
        '
        'grpTarget
        '
        Me.grpTarget.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTarget.Controls.Add(Me.cboJoinType)
        Me.grpTarget.Controls.Add(Me.Label1)
        Me.grpTarget.Controls.Add(Me.txtTargetValue)
        Me.grpTarget.Controls.Add(Me.lblTargetValue)
        Me.grpTarget.Controls.Add(Me.txtJoinNumber)
        Me.grpTarget.Controls.Add(Me.lblJoinNumber)
        Me.grpTarget.Enabled = False
        Me.grpTarget.Location = New System.Drawing.Point(16, 136)
        Me.grpTarget.Name = "grpTarget"
        Me.grpTarget.Size = New System.Drawing.Size(308, 104)
        Me.grpTarget.TabIndex = 10
        Me.grpTarget.TabStop = False
        Me.grpTarget.Text = "        Optional Join Value Assignment"
        '
        'cboJoinType
        '
        Me.cboJoinType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboJoinType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJoinType.FormattingEnabled = True
        Me.cboJoinType.Items.AddRange(New Object() {"Digital", "Analog", "Serial", "List"})
        Me.cboJoinType.Location = New System.Drawing.Point(89, 21)
        Me.cboJoinType.Name = "cboJoinType"
        Me.cboJoinType.Size = New System.Drawing.Size(213, 21)
        Me.cboJoinType.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 24)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Join Type:"
        '
        'txtTargetValue
        '
        Me.txtTargetValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTargetValue.Location = New System.Drawing.Point(89, 73)
        Me.txtTargetValue.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTargetValue.Name = "txtTargetValue"
        Me.txtTargetValue.Size = New System.Drawing.Size(213, 20)
        Me.txtTargetValue.TabIndex = 5
        '
        'lblTargetValue
        '
        Me.lblTargetValue.AutoSize = True
        Me.lblTargetValue.Location = New System.Drawing.Point(27, 76)
        Me.lblTargetValue.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTargetValue.Name = "lblTargetValue"
        Me.lblTargetValue.Size = New System.Drawing.Size(56, 13)
        Me.lblTargetValue.TabIndex = 4
        Me.lblTargetValue.Text = "Set Value:"
        '
        'txtJoinNumber
        '
        Me.txtJoinNumber.Location = New System.Drawing.Point(89, 48)
        Me.txtJoinNumber.Name = "txtJoinNumber"
        Me.txtJoinNumber.Size = New System.Drawing.Size(46, 20)
        Me.txtJoinNumber.TabIndex = 3
        '
        'lblJoinNumber
        '
        Me.lblJoinNumber.AutoSize = True
        Me.lblJoinNumber.Location = New System.Drawing.Point(14, 51)
        Me.lblJoinNumber.Name = "lblJoinNumber"
        Me.lblJoinNumber.Size = New System.Drawing.Size(69, 13)
        Me.lblJoinNumber.TabIndex = 2
        Me.lblJoinNumber.Text = "Join Number:"
        '
        'chkReadonly
        '
        Me.chkReadonly.AutoSize = True
        Me.chkReadonly.Location = New System.Drawing.Point(16, 310)
        Me.chkReadonly.Name = "chkReadonly"
        Me.chkReadonly.Size = New System.Drawing.Size(77, 17)
        Me.chkReadonly.TabIndex = 13
        Me.chkReadonly.Text = "Readonly?"
        Me.chkReadonly.UseVisualStyleBackColor = True
        '
        'chkStopMacro
        '
        Me.chkStopMacro.AutoSize = True
        Me.chkStopMacro.Location = New System.Drawing.Point(30, 246)
        Me.chkStopMacro.Name = "chkStopMacro"
        Me.chkStopMacro.Size = New System.Drawing.Size(15, 14)
        Me.chkStopMacro.TabIndex = 11
        Me.chkStopMacro.UseVisualStyleBackColor = True
        '
        'grpStopMacro
        '
        Me.grpStopMacro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStopMacro.Controls.Add(Me.cboStopMacro)
        Me.grpStopMacro.Controls.Add(Me.lblMacroName)
        Me.grpStopMacro.Enabled = False
        Me.grpStopMacro.Location = New System.Drawing.Point(16, 246)
        Me.grpStopMacro.Name = "grpStopMacro"
        Me.grpStopMacro.Size = New System.Drawing.Size(308, 51)
        Me.grpStopMacro.TabIndex = 12
        Me.grpStopMacro.TabStop = False
        Me.grpStopMacro.Text = "        Optionally Stop Macro when Command fires"
        '
        'cboStopMacro
        '
        Me.cboStopMacro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboStopMacro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStopMacro.FormattingEnabled = True
        Me.cboStopMacro.Items.AddRange(New Object() {"Digital", "Analog", "Serial", "List"})
        Me.cboStopMacro.Location = New System.Drawing.Point(89, 21)
        Me.cboStopMacro.Name = "cboStopMacro"
        Me.cboStopMacro.Size = New System.Drawing.Size(213, 21)
        Me.cboStopMacro.TabIndex = 1
        '
        'lblMacroName
        '
        Me.lblMacroName.AutoSize = True
        Me.lblMacroName.Location = New System.Drawing.Point(13, 24)
        Me.lblMacroName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMacroName.Name = "lblMacroName"
        Me.lblMacroName.Size = New System.Drawing.Size(71, 13)
        Me.lblMacroName.TabIndex = 0
        Me.lblMacroName.Text = "Macro Name:"
        '
        'chkEnable
        '
        Me.chkEnable.AutoSize = True
        Me.chkEnable.Location = New System.Drawing.Point(30, 136)
        Me.chkEnable.Name = "chkEnable"
        Me.chkEnable.Size = New System.Drawing.Size(15, 14)
        Me.chkEnable.TabIndex = 9
        Me.chkEnable.UseVisualStyleBackColor = True
        '
        'txtScript
        '
        Me.txtScript.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtScript.Location = New System.Drawing.Point(105, 88)
        Me.txtScript.Margin = New System.Windows.Forms.Padding(2)
        Me.txtScript.Name = "txtScript"
        Me.txtScript.Size = New System.Drawing.Size(219, 20)
        Me.txtScript.TabIndex = 7
        '
        'lblScript
        '
        Me.lblScript.AutoSize = True
        Me.lblScript.Location = New System.Drawing.Point(41, 91)
        Me.lblScript.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblScript.Name = "lblScript"
        Me.lblScript.Size = New System.Drawing.Size(60, 13)
        Me.lblScript.TabIndex = 6
        Me.lblScript.Text = "JavaScript:"
        '
        'chkScript
        '
        Me.chkScript.AutoSize = True
        Me.chkScript.Location = New System.Drawing.Point(105, 113)
        Me.chkScript.Name = "chkScript"
        Me.chkScript.Size = New System.Drawing.Size(191, 17)
        Me.chkScript.TabIndex = 8
        Me.chkScript.Text = "JavaScript sends command value?"
        Me.chkScript.UseVisualStyleBackColor = True
        '
        'frmCommandProperties
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(344, 340)
        Me.Controls.Add(Me.chkScript)
        Me.Controls.Add(Me.txtScript)
        Me.Controls.Add(Me.lblScript)
        Me.Controls.Add(Me.chkStopMacro)
        Me.Controls.Add(Me.grpStopMacro)
        Me.Controls.Add(Me.chkReadonly)
        Me.Controls.Add(Me.chkEnable)
        Me.Controls.Add(Me.grpTarget)
        Me.Controls.Add(Me.cboSystem)
        Me.Controls.Add(Me.lblSystemName)
        Me.Controls.Add(Me.txtValue)
        Me.Controls.Add(Me.lblValue)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(352, 374)
        Me.Name = "frmCommandProperties"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Command Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpTarget.ResumeLayout(False)
        Me.grpTarget.PerformLayout()
        Me.grpStopMacro.ResumeLayout(False)
        Me.grpStopMacro.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents cboSystem As System.Windows.Forms.ComboBox
    Friend WithEvents lblSystemName As System.Windows.Forms.Label
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents lblValue As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents grpTarget As System.Windows.Forms.GroupBox
    Friend WithEvents cboJoinType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTargetValue As System.Windows.Forms.TextBox
    Friend WithEvents lblTargetValue As System.Windows.Forms.Label
    Friend WithEvents txtJoinNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblJoinNumber As System.Windows.Forms.Label
    Friend WithEvents chkReadonly As System.Windows.Forms.CheckBox
    Friend WithEvents chkStopMacro As System.Windows.Forms.CheckBox
    Friend WithEvents grpStopMacro As System.Windows.Forms.GroupBox
    Friend WithEvents cboStopMacro As ComboBox
    Friend WithEvents lblMacroName As Label
    Friend WithEvents chkEnable As CheckBox
    Friend WithEvents txtScript As TextBox
    Friend WithEvents lblScript As Label
    Friend WithEvents chkScript As CheckBox
End Class
