<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFontChooser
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
        Me.lblPlatform = New System.Windows.Forms.Label()
        Me.cboPlatform = New System.Windows.Forms.ComboBox()
        Me.cboFamily = New System.Windows.Forms.ComboBox()
        Me.lblVersions = New System.Windows.Forms.Label()
        Me.lblFamily = New System.Windows.Forms.Label()
        Me.lblFontStyle = New System.Windows.Forms.Label()
        Me.cboStyle = New System.Windows.Forms.ComboBox()
        Me.lblVersionsInfo = New System.Windows.Forms.Label()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(177, 131)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 8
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
        'lblPlatform
        '
        Me.lblPlatform.AutoSize = True
        Me.lblPlatform.Location = New System.Drawing.Point(47, 15)
        Me.lblPlatform.Name = "lblPlatform"
        Me.lblPlatform.Size = New System.Drawing.Size(48, 13)
        Me.lblPlatform.TabIndex = 0
        Me.lblPlatform.Text = "Platform:"
        Me.lblPlatform.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboPlatform
        '
        Me.cboPlatform.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlatform.FormattingEnabled = True
        Me.cboPlatform.Location = New System.Drawing.Point(101, 12)
        Me.cboPlatform.Name = "cboPlatform"
        Me.cboPlatform.Size = New System.Drawing.Size(219, 21)
        Me.cboPlatform.TabIndex = 1
        '
        'cboFamily
        '
        Me.cboFamily.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFamily.FormattingEnabled = True
        Me.cboFamily.Location = New System.Drawing.Point(101, 39)
        Me.cboFamily.Name = "cboFamily"
        Me.cboFamily.Size = New System.Drawing.Size(219, 21)
        Me.cboFamily.TabIndex = 3
        '
        'lblVersions
        '
        Me.lblVersions.AutoSize = True
        Me.lblVersions.Location = New System.Drawing.Point(7, 93)
        Me.lblVersions.Name = "lblVersions"
        Me.lblVersions.Size = New System.Drawing.Size(88, 13)
        Me.lblVersions.TabIndex = 6
        Me.lblVersions.Text = "Min OS Versions:"
        Me.lblVersions.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFamily
        '
        Me.lblFamily.AutoSize = True
        Me.lblFamily.Location = New System.Drawing.Point(32, 42)
        Me.lblFamily.Name = "lblFamily"
        Me.lblFamily.Size = New System.Drawing.Size(63, 13)
        Me.lblFamily.TabIndex = 2
        Me.lblFamily.Text = "Font Family:"
        Me.lblFamily.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFontStyle
        '
        Me.lblFontStyle.AutoSize = True
        Me.lblFontStyle.Location = New System.Drawing.Point(38, 69)
        Me.lblFontStyle.Name = "lblFontStyle"
        Me.lblFontStyle.Size = New System.Drawing.Size(57, 13)
        Me.lblFontStyle.TabIndex = 4
        Me.lblFontStyle.Text = "Font Style:"
        Me.lblFontStyle.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboStyle
        '
        Me.cboStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStyle.FormattingEnabled = True
        Me.cboStyle.Location = New System.Drawing.Point(101, 66)
        Me.cboStyle.Name = "cboStyle"
        Me.cboStyle.Size = New System.Drawing.Size(219, 21)
        Me.cboStyle.TabIndex = 5
        '
        'lblVersionsInfo
        '
        Me.lblVersionsInfo.Location = New System.Drawing.Point(101, 93)
        Me.lblVersionsInfo.Name = "lblVersionsInfo"
        Me.lblVersionsInfo.Size = New System.Drawing.Size(219, 34)
        Me.lblVersionsInfo.TabIndex = 7
        '
        'frmFontChooser
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(335, 172)
        Me.Controls.Add(Me.lblVersionsInfo)
        Me.Controls.Add(Me.lblFontStyle)
        Me.Controls.Add(Me.cboStyle)
        Me.Controls.Add(Me.lblFamily)
        Me.Controls.Add(Me.cboFamily)
        Me.Controls.Add(Me.lblVersions)
        Me.Controls.Add(Me.cboPlatform)
        Me.Controls.Add(Me.lblPlatform)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFontChooser"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Device Font Chooser"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblPlatform As System.Windows.Forms.Label
    Friend WithEvents cboPlatform As System.Windows.Forms.ComboBox
    Friend WithEvents cboFamily As System.Windows.Forms.ComboBox
    Friend WithEvents lblVersions As System.Windows.Forms.Label
    Friend WithEvents lblFamily As System.Windows.Forms.Label
    Friend WithEvents lblFontStyle As System.Windows.Forms.Label
    Friend WithEvents cboStyle As System.Windows.Forms.ComboBox
    Friend WithEvents lblVersionsInfo As System.Windows.Forms.Label

End Class
