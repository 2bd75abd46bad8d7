<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InputProperties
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
        Me.lblText = New System.Windows.Forms.Label()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.lblTheme = New System.Windows.Forms.Label()
        Me.cboTheme = New System.Windows.Forms.ComboBox()
        Me.lblJoin = New System.Windows.Forms.Label()
        Me.txtJoin = New System.Windows.Forms.TextBox()
        Me.lblSerialJoin = New System.Windows.Forms.Label()
        Me.txtSerialJoin = New System.Windows.Forms.TextBox()
        Me.lblFormat = New System.Windows.Forms.Label()
        Me.cboFormat = New System.Windows.Forms.ComboBox()
        Me.chkPassword = New System.Windows.Forms.CheckBox()
        Me.chkAutoFocus = New System.Windows.Forms.CheckBox()
        Me.lblCommand = New System.Windows.Forms.Label()
        Me.cboCommand = New System.Windows.Forms.ComboBox()
        Me.lblMacro = New System.Windows.Forms.Label()
        Me.cboMacro = New System.Windows.Forms.ComboBox()
        Me.lblCommandChange = New System.Windows.Forms.Label()
        Me.cboCommandChange = New System.Windows.Forms.ComboBox()
        Me.lblMacroChange = New System.Windows.Forms.Label()
        Me.cboMacroChange = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(222, 254)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 20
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
        'lblText
        '
        Me.lblText.AutoSize = True
        Me.lblText.Location = New System.Drawing.Point(12, 12)
        Me.lblText.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(31, 13)
        Me.lblText.TabIndex = 0
        Me.lblText.Text = "Text:"
        '
        'txtText
        '
        Me.txtText.Location = New System.Drawing.Point(110, 9)
        Me.txtText.Margin = New System.Windows.Forms.Padding(2)
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(258, 20)
        Me.txtText.TabIndex = 1
        '
        'lblTheme
        '
        Me.lblTheme.AutoSize = True
        Me.lblTheme.Location = New System.Drawing.Point(12, 39)
        Me.lblTheme.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTheme.Name = "lblTheme"
        Me.lblTheme.Size = New System.Drawing.Size(43, 13)
        Me.lblTheme.TabIndex = 2
        Me.lblTheme.Text = "Theme:"
        '
        'cboTheme
        '
        Me.cboTheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTheme.FormattingEnabled = True
        Me.cboTheme.Location = New System.Drawing.Point(110, 36)
        Me.cboTheme.Margin = New System.Windows.Forms.Padding(2)
        Me.cboTheme.Name = "cboTheme"
        Me.cboTheme.Size = New System.Drawing.Size(258, 21)
        Me.cboTheme.Sorted = True
        Me.cboTheme.TabIndex = 3
        '
        'lblJoin
        '
        Me.lblJoin.AutoSize = True
        Me.lblJoin.Location = New System.Drawing.Point(12, 66)
        Me.lblJoin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblJoin.Name = "lblJoin"
        Me.lblJoin.Size = New System.Drawing.Size(62, 13)
        Me.lblJoin.TabIndex = 4
        Me.lblJoin.Text = "Digital Join:"
        '
        'txtJoin
        '
        Me.txtJoin.Location = New System.Drawing.Point(110, 63)
        Me.txtJoin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtJoin.Name = "txtJoin"
        Me.txtJoin.Size = New System.Drawing.Size(60, 20)
        Me.txtJoin.TabIndex = 5
        Me.txtJoin.Text = "0"
        Me.txtJoin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSerialJoin
        '
        Me.lblSerialJoin.AutoSize = True
        Me.lblSerialJoin.Location = New System.Drawing.Point(190, 66)
        Me.lblSerialJoin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSerialJoin.Name = "lblSerialJoin"
        Me.lblSerialJoin.Size = New System.Drawing.Size(59, 13)
        Me.lblSerialJoin.TabIndex = 6
        Me.lblSerialJoin.Text = "Serial Join:"
        '
        'txtSerialJoin
        '
        Me.txtSerialJoin.Location = New System.Drawing.Point(260, 63)
        Me.txtSerialJoin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSerialJoin.Name = "txtSerialJoin"
        Me.txtSerialJoin.Size = New System.Drawing.Size(60, 20)
        Me.txtSerialJoin.TabIndex = 7
        Me.txtSerialJoin.Text = "0"
        Me.txtSerialJoin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFormat
        '
        Me.lblFormat.AutoSize = True
        Me.lblFormat.Location = New System.Drawing.Point(12, 93)
        Me.lblFormat.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFormat.Name = "lblFormat"
        Me.lblFormat.Size = New System.Drawing.Size(42, 13)
        Me.lblFormat.TabIndex = 8
        Me.lblFormat.Text = "Format:"
        '
        'cboFormat
        '
        Me.cboFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFormat.FormattingEnabled = True
        Me.cboFormat.Items.AddRange(New Object() {"Default", "Numbers & Punctuation", "URL", "Number Pad", "Email Address"})
        Me.cboFormat.Location = New System.Drawing.Point(110, 90)
        Me.cboFormat.Margin = New System.Windows.Forms.Padding(2)
        Me.cboFormat.Name = "cboFormat"
        Me.cboFormat.Size = New System.Drawing.Size(258, 21)
        Me.cboFormat.TabIndex = 9
        '
        'chkPassword
        '
        Me.chkPassword.AutoSize = True
        Me.chkPassword.Location = New System.Drawing.Point(110, 117)
        Me.chkPassword.Name = "chkPassword"
        Me.chkPassword.Size = New System.Drawing.Size(72, 17)
        Me.chkPassword.TabIndex = 10
        Me.chkPassword.Text = "Password"
        Me.chkPassword.UseVisualStyleBackColor = True
        '
        'chkAutoFocus
        '
        Me.chkAutoFocus.AutoSize = True
        Me.chkAutoFocus.Location = New System.Drawing.Point(200, 117)
        Me.chkAutoFocus.Name = "chkAutoFocus"
        Me.chkAutoFocus.Size = New System.Drawing.Size(77, 17)
        Me.chkAutoFocus.TabIndex = 11
        Me.chkAutoFocus.Text = "Auto focus"
        Me.chkAutoFocus.UseVisualStyleBackColor = True
        '
        'lblCommand
        '
        Me.lblCommand.AutoSize = True
        Me.lblCommand.Location = New System.Drawing.Point(12, 145)
        Me.lblCommand.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCommand.Name = "lblCommand"
        Me.lblCommand.Size = New System.Drawing.Size(57, 13)
        Me.lblCommand.TabIndex = 12
        Me.lblCommand.Text = "Command:"
        '
        'cboCommand
        '
        Me.cboCommand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCommand.FormattingEnabled = True
        Me.cboCommand.Location = New System.Drawing.Point(110, 142)
        Me.cboCommand.Margin = New System.Windows.Forms.Padding(2)
        Me.cboCommand.Name = "cboCommand"
        Me.cboCommand.Size = New System.Drawing.Size(258, 21)
        Me.cboCommand.TabIndex = 13
        '
        'lblMacro
        '
        Me.lblMacro.AutoSize = True
        Me.lblMacro.Location = New System.Drawing.Point(12, 172)
        Me.lblMacro.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMacro.Name = "lblMacro"
        Me.lblMacro.Size = New System.Drawing.Size(40, 13)
        Me.lblMacro.TabIndex = 14
        Me.lblMacro.Text = "Macro:"
        '
        'cboMacro
        '
        Me.cboMacro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMacro.FormattingEnabled = True
        Me.cboMacro.Location = New System.Drawing.Point(110, 169)
        Me.cboMacro.Margin = New System.Windows.Forms.Padding(2)
        Me.cboMacro.Name = "cboMacro"
        Me.cboMacro.Size = New System.Drawing.Size(258, 21)
        Me.cboMacro.TabIndex = 15
        '
        'lblCommandChange
        '
        Me.lblCommandChange.AutoSize = True
        Me.lblCommandChange.Location = New System.Drawing.Point(12, 199)
        Me.lblCommandChange.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCommandChange.Name = "lblCommandChange"
        Me.lblCommandChange.Size = New System.Drawing.Size(90, 13)
        Me.lblCommandChange.TabIndex = 16
        Me.lblCommandChange.Text = "Change Command:"
        '
        'cboCommandChange
        '
        Me.cboCommandChange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCommandChange.FormattingEnabled = True
        Me.cboCommandChange.Location = New System.Drawing.Point(110, 196)
        Me.cboCommandChange.Margin = New System.Windows.Forms.Padding(2)
        Me.cboCommandChange.Name = "cboCommandChange"
        Me.cboCommandChange.Size = New System.Drawing.Size(258, 21)
        Me.cboCommandChange.TabIndex = 17
        '
        'lblMacroChange
        '
        Me.lblMacroChange.AutoSize = True
        Me.lblMacroChange.Location = New System.Drawing.Point(12, 226)
        Me.lblMacroChange.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMacroChange.Name = "lblMacroChange"
        Me.lblMacroChange.Size = New System.Drawing.Size(79, 13)
        Me.lblMacroChange.TabIndex = 18
        Me.lblMacroChange.Text = "Change Macro:"
        '
        'cboMacroChange
        '
        Me.cboMacroChange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMacroChange.FormattingEnabled = True
        Me.cboMacroChange.Location = New System.Drawing.Point(110, 223)
        Me.cboMacroChange.Margin = New System.Windows.Forms.Padding(2)
        Me.cboMacroChange.Name = "cboMacroChange"
        Me.cboMacroChange.Size = New System.Drawing.Size(258, 21)
        Me.cboMacroChange.TabIndex = 19
        '
        'InputProperties
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(380, 292)
        Me.Controls.Add(Me.cboMacroChange)
        Me.Controls.Add(Me.lblMacroChange)
        Me.Controls.Add(Me.cboCommandChange)
        Me.Controls.Add(Me.lblCommandChange)
        Me.Controls.Add(Me.cboMacro)
        Me.Controls.Add(Me.lblMacro)
        Me.Controls.Add(Me.cboCommand)
        Me.Controls.Add(Me.lblCommand)
        Me.Controls.Add(Me.chkAutoFocus)
        Me.Controls.Add(Me.chkPassword)
        Me.Controls.Add(Me.cboFormat)
        Me.Controls.Add(Me.lblFormat)
        Me.Controls.Add(Me.txtSerialJoin)
        Me.Controls.Add(Me.lblSerialJoin)
        Me.Controls.Add(Me.txtJoin)
        Me.Controls.Add(Me.lblJoin)
        Me.Controls.Add(Me.cboTheme)
        Me.Controls.Add(Me.lblTheme)
        Me.Controls.Add(Me.txtText)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InputProperties"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Input Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents lblTheme As System.Windows.Forms.Label
    Friend WithEvents cboTheme As System.Windows.Forms.ComboBox
    Friend WithEvents lblJoin As System.Windows.Forms.Label
    Friend WithEvents txtJoin As System.Windows.Forms.TextBox
    Friend WithEvents lblSerialJoin As System.Windows.Forms.Label
    Friend WithEvents txtSerialJoin As System.Windows.Forms.TextBox
    Friend WithEvents lblFormat As System.Windows.Forms.Label
    Friend WithEvents cboFormat As System.Windows.Forms.ComboBox
    Friend WithEvents chkPassword As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoFocus As System.Windows.Forms.CheckBox
    Friend WithEvents lblCommand As System.Windows.Forms.Label
    Friend WithEvents cboCommand As System.Windows.Forms.ComboBox
    Friend WithEvents lblMacro As System.Windows.Forms.Label
    Friend WithEvents cboMacro As System.Windows.Forms.ComboBox
    Friend WithEvents lblCommandChange As System.Windows.Forms.Label
    Friend WithEvents cboCommandChange As System.Windows.Forms.ComboBox
    Friend WithEvents lblMacroChange As System.Windows.Forms.Label
    Friend WithEvents cboMacroChange As System.Windows.Forms.ComboBox
End Class
