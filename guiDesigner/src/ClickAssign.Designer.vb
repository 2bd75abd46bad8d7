<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClickAssign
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
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.radIncrement = New System.Windows.Forms.RadioButton()
        Me.radStatic = New System.Windows.Forms.RadioButton()
        Me.lblJoin = New System.Windows.Forms.Label()
        Me.txtJoin = New System.Windows.Forms.TextBox()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.radCustom = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(57, 122)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(2)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 5
        Me.OK_Button.Text = "&OK"
        '
        'radIncrement
        '
        Me.radIncrement.AutoSize = True
        Me.radIncrement.Checked = True
        Me.radIncrement.Location = New System.Drawing.Point(9, 10)
        Me.radIncrement.Margin = New System.Windows.Forms.Padding(2)
        Me.radIncrement.Name = "radIncrement"
        Me.radIncrement.Size = New System.Drawing.Size(139, 17)
        Me.radIncrement.TabIndex = 0
        Me.radIncrement.TabStop = True
        Me.radIncrement.Text = "Start at the selected join"
        Me.radIncrement.UseVisualStyleBackColor = True
        '
        'radStatic
        '
        Me.radStatic.AutoSize = True
        Me.radStatic.Location = New System.Drawing.Point(9, 32)
        Me.radStatic.Margin = New System.Windows.Forms.Padding(2)
        Me.radStatic.Name = "radStatic"
        Me.radStatic.Size = New System.Drawing.Size(158, 17)
        Me.radStatic.TabIndex = 1
        Me.radStatic.Text = "Always use the selected join"
        Me.radStatic.UseVisualStyleBackColor = True
        '
        'lblJoin
        '
        Me.lblJoin.AutoSize = True
        Me.lblJoin.Location = New System.Drawing.Point(6, 85)
        Me.lblJoin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblJoin.Name = "lblJoin"
        Me.lblJoin.Size = New System.Drawing.Size(74, 13)
        Me.lblJoin.TabIndex = 3
        Me.lblJoin.Text = "Selected Join:"
        '
        'txtJoin
        '
        Me.txtJoin.Location = New System.Drawing.Point(84, 82)
        Me.txtJoin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtJoin.Name = "txtJoin"
        Me.txtJoin.Size = New System.Drawing.Size(57, 20)
        Me.txtJoin.TabIndex = 4
        Me.txtJoin.Text = "1"
        Me.txtJoin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(128, 122)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(2)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 6
        Me.Cancel_Button.Text = "&Cancel"
        '
        'radCustom
        '
        Me.radCustom.AutoSize = True
        Me.radCustom.Location = New System.Drawing.Point(9, 53)
        Me.radCustom.Margin = New System.Windows.Forms.Padding(2)
        Me.radCustom.Name = "radCustom"
        Me.radCustom.Size = New System.Drawing.Size(158, 17)
        Me.radCustom.TabIndex = 2
        Me.radCustom.Text = "Enter custom join each click"
        Me.radCustom.UseVisualStyleBackColor = True
        '
        'ClickAssign
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(256, 156)
        Me.Controls.Add(Me.radCustom)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.txtJoin)
        Me.Controls.Add(Me.lblJoin)
        Me.Controls.Add(Me.radStatic)
        Me.Controls.Add(Me.radIncrement)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "ClickAssign"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Click Assign Joins"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents radIncrement As System.Windows.Forms.RadioButton
    Friend WithEvents radStatic As System.Windows.Forms.RadioButton
    Friend WithEvents lblJoin As System.Windows.Forms.Label
    Friend WithEvents txtJoin As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents radCustom As System.Windows.Forms.RadioButton

End Class
