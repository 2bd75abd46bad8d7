<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SubpageProperties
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
        Me.lblSubpageName = New System.Windows.Forms.Label()
        Me.txtSubpageName = New System.Windows.Forms.TextBox()
        Me.grpSize = New System.Windows.Forms.GroupBox()
        Me.btnSwap = New System.Windows.Forms.Button()
        Me.chkClip = New System.Windows.Forms.CheckBox()
        Me.btnFit = New System.Windows.Forms.Button()
        Me.txtH = New System.Windows.Forms.TextBox()
        Me.lblH = New System.Windows.Forms.Label()
        Me.txtW = New System.Windows.Forms.TextBox()
        Me.lblW = New System.Windows.Forms.Label()
        Me.cboTheme = New System.Windows.Forms.ComboBox()
        Me.lblTheme = New System.Windows.Forms.Label()
        Me.btnFullscreen = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpSize.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(88, 163)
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
        'lblSubpageName
        '
        Me.lblSubpageName.AutoSize = True
        Me.lblSubpageName.Location = New System.Drawing.Point(12, 14)
        Me.lblSubpageName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSubpageName.Name = "lblSubpageName"
        Me.lblSubpageName.Size = New System.Drawing.Size(38, 13)
        Me.lblSubpageName.TabIndex = 0
        Me.lblSubpageName.Text = "Name:"
        '
        'txtSubpageName
        '
        Me.txtSubpageName.Location = New System.Drawing.Point(54, 11)
        Me.txtSubpageName.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSubpageName.Name = "txtSubpageName"
        Me.txtSubpageName.Size = New System.Drawing.Size(174, 20)
        Me.txtSubpageName.TabIndex = 1
        '
        'grpSize
        '
        Me.grpSize.Controls.Add(Me.btnFullscreen)
        Me.grpSize.Controls.Add(Me.btnSwap)
        Me.grpSize.Controls.Add(Me.chkClip)
        Me.grpSize.Controls.Add(Me.btnFit)
        Me.grpSize.Controls.Add(Me.txtH)
        Me.grpSize.Controls.Add(Me.lblH)
        Me.grpSize.Controls.Add(Me.txtW)
        Me.grpSize.Controls.Add(Me.lblW)
        Me.grpSize.Location = New System.Drawing.Point(8, 61)
        Me.grpSize.Margin = New System.Windows.Forms.Padding(2)
        Me.grpSize.Name = "grpSize"
        Me.grpSize.Padding = New System.Windows.Forms.Padding(2)
        Me.grpSize.Size = New System.Drawing.Size(220, 97)
        Me.grpSize.TabIndex = 4
        Me.grpSize.TabStop = False
        Me.grpSize.Text = "Size"
        '
        'btnSwap
        '
        Me.btnSwap.Location = New System.Drawing.Point(144, 15)
        Me.btnSwap.Name = "btnSwap"
        Me.btnSwap.Size = New System.Drawing.Size(71, 23)
        Me.btnSwap.TabIndex = 7
        Me.btnSwap.Text = "Swap"
        Me.btnSwap.UseVisualStyleBackColor = True
        '
        'chkClip
        '
        Me.chkClip.AutoSize = True
        Me.chkClip.Checked = True
        Me.chkClip.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkClip.Location = New System.Drawing.Point(46, 44)
        Me.chkClip.Name = "chkClip"
        Me.chkClip.Size = New System.Drawing.Size(87, 17)
        Me.chkClip.TabIndex = 6
        Me.chkClip.Text = "Clip contents"
        Me.chkClip.UseVisualStyleBackColor = True
        '
        'btnFit
        '
        Me.btnFit.Location = New System.Drawing.Point(144, 42)
        Me.btnFit.Name = "btnFit"
        Me.btnFit.Size = New System.Drawing.Size(71, 23)
        Me.btnFit.TabIndex = 4
        Me.btnFit.Text = "Fit"
        Me.btnFit.UseVisualStyleBackColor = True
        '
        'txtH
        '
        Me.txtH.Location = New System.Drawing.Point(106, 17)
        Me.txtH.Margin = New System.Windows.Forms.Padding(2)
        Me.txtH.Name = "txtH"
        Me.txtH.Size = New System.Drawing.Size(34, 20)
        Me.txtH.TabIndex = 3
        Me.txtH.Text = "0"
        Me.txtH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblH
        '
        Me.lblH.AutoSize = True
        Me.lblH.Location = New System.Drawing.Point(84, 20)
        Me.lblH.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblH.Name = "lblH"
        Me.lblH.Size = New System.Drawing.Size(18, 13)
        Me.lblH.TabIndex = 2
        Me.lblH.Text = "H:"
        '
        'txtW
        '
        Me.txtW.Location = New System.Drawing.Point(46, 17)
        Me.txtW.Margin = New System.Windows.Forms.Padding(2)
        Me.txtW.Name = "txtW"
        Me.txtW.Size = New System.Drawing.Size(34, 20)
        Me.txtW.TabIndex = 1
        Me.txtW.Text = "0"
        Me.txtW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblW
        '
        Me.lblW.AutoSize = True
        Me.lblW.Location = New System.Drawing.Point(21, 20)
        Me.lblW.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblW.Name = "lblW"
        Me.lblW.Size = New System.Drawing.Size(21, 13)
        Me.lblW.TabIndex = 0
        Me.lblW.Text = "W:"
        '
        'cboTheme
        '
        Me.cboTheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTheme.FormattingEnabled = True
        Me.cboTheme.Location = New System.Drawing.Point(54, 35)
        Me.cboTheme.Margin = New System.Windows.Forms.Padding(2)
        Me.cboTheme.Name = "cboTheme"
        Me.cboTheme.Size = New System.Drawing.Size(174, 21)
        Me.cboTheme.TabIndex = 3
        '
        'lblTheme
        '
        Me.lblTheme.AutoSize = True
        Me.lblTheme.Location = New System.Drawing.Point(7, 38)
        Me.lblTheme.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTheme.Name = "lblTheme"
        Me.lblTheme.Size = New System.Drawing.Size(43, 13)
        Me.lblTheme.TabIndex = 2
        Me.lblTheme.Text = "Theme:"
        '
        'btnFullscreen
        '
        Me.btnFullscreen.Location = New System.Drawing.Point(144, 69)
        Me.btnFullscreen.Name = "btnFullscreen"
        Me.btnFullscreen.Size = New System.Drawing.Size(71, 23)
        Me.btnFullscreen.TabIndex = 8
        Me.btnFullscreen.Text = "Fullscreen"
        Me.btnFullscreen.UseVisualStyleBackColor = True
        '
        'SubpageProperties
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(240, 203)
        Me.Controls.Add(Me.cboTheme)
        Me.Controls.Add(Me.lblTheme)
        Me.Controls.Add(Me.grpSize)
        Me.Controls.Add(Me.txtSubpageName)
        Me.Controls.Add(Me.lblSubpageName)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SubpageProperties"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Subpage Properties: "
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpSize.ResumeLayout(False)
        Me.grpSize.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblSubpageName As System.Windows.Forms.Label
    Friend WithEvents txtSubpageName As System.Windows.Forms.TextBox
    Friend WithEvents grpSize As System.Windows.Forms.GroupBox
    Friend WithEvents txtH As System.Windows.Forms.TextBox
    Friend WithEvents lblH As System.Windows.Forms.Label
    Friend WithEvents txtW As System.Windows.Forms.TextBox
    Friend WithEvents lblW As System.Windows.Forms.Label
    Friend WithEvents cboTheme As System.Windows.Forms.ComboBox
    Friend WithEvents lblTheme As System.Windows.Forms.Label
    Friend WithEvents btnFit As System.Windows.Forms.Button
    Friend WithEvents chkClip As System.Windows.Forms.CheckBox
    Friend WithEvents btnSwap As System.Windows.Forms.Button
    Friend WithEvents btnFullscreen As System.Windows.Forms.Button

End Class
