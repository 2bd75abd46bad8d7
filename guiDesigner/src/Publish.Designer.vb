<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Publish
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
        Me.txtOutput = New System.Windows.Forms.TextBox()
        Me.lblOutput = New System.Windows.Forms.Label()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.grpPosition = New System.Windows.Forms.GroupBox()
        Me.chkCenterV = New System.Windows.Forms.CheckBox()
        Me.chkCenterH = New System.Windows.Forms.CheckBox()
        Me.txtY = New System.Windows.Forms.TextBox()
        Me.lblY = New System.Windows.Forms.Label()
        Me.txtX = New System.Windows.Forms.TextBox()
        Me.lblX = New System.Windows.Forms.Label()
        Me.lblBGColor = New System.Windows.Forms.Label()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.cboProjects = New System.Windows.Forms.ComboBox()
        Me.lblProject = New System.Windows.Forms.Label()
        Me.picBGColor = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpPosition.SuspendLayout()
        CType(Me.picBGColor, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(277, 163)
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
        Me.OK_Button.Text = "Publish"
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
        'txtOutput
        '
        Me.txtOutput.Location = New System.Drawing.Point(91, 40)
        Me.txtOutput.Margin = New System.Windows.Forms.Padding(2)
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.Size = New System.Drawing.Size(258, 20)
        Me.txtOutput.TabIndex = 5
        '
        'lblOutput
        '
        Me.lblOutput.AutoSize = True
        Me.lblOutput.Location = New System.Drawing.Point(12, 43)
        Me.lblOutput.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOutput.Name = "lblOutput"
        Me.lblOutput.Size = New System.Drawing.Size(75, 13)
        Me.lblOutput.TabIndex = 4
        Me.lblOutput.Text = "Output HTML:"
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(354, 38)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(67, 23)
        Me.btnBrowse.TabIndex = 6
        Me.btnBrowse.Text = "Browse"
        '
        'grpPosition
        '
        Me.grpPosition.Controls.Add(Me.chkCenterV)
        Me.grpPosition.Controls.Add(Me.chkCenterH)
        Me.grpPosition.Controls.Add(Me.txtY)
        Me.grpPosition.Controls.Add(Me.lblY)
        Me.grpPosition.Controls.Add(Me.txtX)
        Me.grpPosition.Controls.Add(Me.lblX)
        Me.grpPosition.Location = New System.Drawing.Point(14, 67)
        Me.grpPosition.Name = "grpPosition"
        Me.grpPosition.Size = New System.Drawing.Size(406, 55)
        Me.grpPosition.TabIndex = 9
        Me.grpPosition.TabStop = False
        Me.grpPosition.Text = "Position"
        '
        'chkCenterV
        '
        Me.chkCenterV.AutoSize = True
        Me.chkCenterV.Location = New System.Drawing.Point(261, 24)
        Me.chkCenterV.Name = "chkCenterV"
        Me.chkCenterV.Size = New System.Drawing.Size(102, 17)
        Me.chkCenterV.TabIndex = 14
        Me.chkCenterV.Text = "Center Vertically"
        Me.chkCenterV.UseVisualStyleBackColor = True
        '
        'chkCenterH
        '
        Me.chkCenterH.AutoSize = True
        Me.chkCenterH.Location = New System.Drawing.Point(141, 24)
        Me.chkCenterH.Name = "chkCenterH"
        Me.chkCenterH.Size = New System.Drawing.Size(114, 17)
        Me.chkCenterH.TabIndex = 13
        Me.chkCenterH.Text = "Center Horizontally"
        Me.chkCenterH.UseVisualStyleBackColor = True
        '
        'txtY
        '
        Me.txtY.Location = New System.Drawing.Point(88, 22)
        Me.txtY.Margin = New System.Windows.Forms.Padding(2)
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(37, 20)
        Me.txtY.TabIndex = 12
        '
        'lblY
        '
        Me.lblY.AutoSize = True
        Me.lblY.Location = New System.Drawing.Point(67, 25)
        Me.lblY.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(17, 13)
        Me.lblY.TabIndex = 11
        Me.lblY.Text = "Y:"
        '
        'txtX
        '
        Me.txtX.Location = New System.Drawing.Point(26, 22)
        Me.txtX.Margin = New System.Windows.Forms.Padding(2)
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(37, 20)
        Me.txtX.TabIndex = 10
        '
        'lblX
        '
        Me.lblX.AutoSize = True
        Me.lblX.Location = New System.Drawing.Point(5, 25)
        Me.lblX.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(17, 13)
        Me.lblX.TabIndex = 9
        Me.lblX.Text = "X:"
        '
        'lblBGColor
        '
        Me.lblBGColor.AutoSize = True
        Me.lblBGColor.Location = New System.Drawing.Point(29, 162)
        Me.lblBGColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBGColor.Name = "lblBGColor"
        Me.lblBGColor.Size = New System.Drawing.Size(52, 13)
        Me.lblBGColor.TabIndex = 24
        Me.lblBGColor.Text = "BG Color:"
        '
        'dlgColor
        '
        Me.dlgColor.FullOpen = True
        '
        'cboProjects
        '
        Me.cboProjects.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProjects.FormattingEnabled = True
        Me.cboProjects.Location = New System.Drawing.Point(91, 11)
        Me.cboProjects.Margin = New System.Windows.Forms.Padding(2)
        Me.cboProjects.Name = "cboProjects"
        Me.cboProjects.Size = New System.Drawing.Size(329, 21)
        Me.cboProjects.TabIndex = 27
        '
        'lblProject
        '
        Me.lblProject.AutoSize = True
        Me.lblProject.Location = New System.Drawing.Point(44, 14)
        Me.lblProject.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblProject.Name = "lblProject"
        Me.lblProject.Size = New System.Drawing.Size(43, 13)
        Me.lblProject.TabIndex = 26
        Me.lblProject.Text = "Project:"
        '
        'picBGColor
        '
        Me.picBGColor.BackColor = System.Drawing.Color.White
        Me.picBGColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBGColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBGColor.Location = New System.Drawing.Point(85, 156)
        Me.picBGColor.Margin = New System.Windows.Forms.Padding(2)
        Me.picBGColor.Name = "picBGColor"
        Me.picBGColor.Size = New System.Drawing.Size(25, 27)
        Me.picBGColor.TabIndex = 25
        Me.picBGColor.TabStop = False
        '
        'Publish
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 204)
        Me.Controls.Add(Me.cboProjects)
        Me.Controls.Add(Me.lblProject)
        Me.Controls.Add(Me.lblBGColor)
        Me.Controls.Add(Me.picBGColor)
        Me.Controls.Add(Me.grpPosition)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtOutput)
        Me.Controls.Add(Me.lblOutput)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Publish"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Publish webViewer HTML"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpPosition.ResumeLayout(False)
        Me.grpPosition.PerformLayout()
        CType(Me.picBGColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents txtOutput As TextBox
    Friend WithEvents lblOutput As Label
    Friend WithEvents btnBrowse As Button
    Friend WithEvents grpPosition As GroupBox
    Friend WithEvents txtX As TextBox
    Friend WithEvents lblX As Label
    Friend WithEvents txtY As TextBox
    Friend WithEvents lblY As Label
    Friend WithEvents chkCenterV As CheckBox
    Friend WithEvents chkCenterH As CheckBox
    Friend WithEvents lblBGColor As Label
    Friend WithEvents picBGColor As PictureBox
    Friend WithEvents dlgColor As ColorDialog
    Friend WithEvents cboProjects As ComboBox
    Friend WithEvents lblProject As Label
End Class
