<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GaugeProperties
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
        Me.cboTheme = New System.Windows.Forms.ComboBox()
        Me.lblActiveTheme = New System.Windows.Forms.Label()
        Me.txtJoin = New System.Windows.Forms.TextBox()
        Me.lblJoin = New System.Windows.Forms.Label()
        Me.grpPosition = New System.Windows.Forms.GroupBox()
        Me.txtH = New System.Windows.Forms.TextBox()
        Me.lblH = New System.Windows.Forms.Label()
        Me.txtW = New System.Windows.Forms.TextBox()
        Me.lblW = New System.Windows.Forms.Label()
        Me.txtY = New System.Windows.Forms.TextBox()
        Me.lblY = New System.Windows.Forms.Label()
        Me.txtX = New System.Windows.Forms.TextBox()
        Me.lblX = New System.Windows.Forms.Label()
        Me.valPreview = New System.Windows.Forms.TrackBar()
        Me.lblPreview = New System.Windows.Forms.Label()
        Me.chkInvert = New System.Windows.Forms.CheckBox()
        Me.PreviewHost = New System.Windows.Forms.Integration.ElementHost()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpPosition.SuspendLayout()
        CType(Me.valPreview, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(305, 217)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 7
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
        'cboTheme
        '
        Me.cboTheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTheme.FormattingEnabled = True
        Me.cboTheme.Location = New System.Drawing.Point(92, 89)
        Me.cboTheme.Margin = New System.Windows.Forms.Padding(2)
        Me.cboTheme.Name = "cboTheme"
        Me.cboTheme.Size = New System.Drawing.Size(185, 21)
        Me.cboTheme.TabIndex = 4
        '
        'lblActiveTheme
        '
        Me.lblActiveTheme.AutoSize = True
        Me.lblActiveTheme.Location = New System.Drawing.Point(45, 92)
        Me.lblActiveTheme.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblActiveTheme.Name = "lblActiveTheme"
        Me.lblActiveTheme.Size = New System.Drawing.Size(43, 13)
        Me.lblActiveTheme.TabIndex = 3
        Me.lblActiveTheme.Text = "Theme:"
        '
        'txtJoin
        '
        Me.txtJoin.Location = New System.Drawing.Point(74, 11)
        Me.txtJoin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtJoin.Name = "txtJoin"
        Me.txtJoin.Size = New System.Drawing.Size(60, 20)
        Me.txtJoin.TabIndex = 1
        Me.txtJoin.Text = "0"
        Me.txtJoin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblJoin
        '
        Me.lblJoin.AutoSize = True
        Me.lblJoin.Location = New System.Drawing.Point(5, 14)
        Me.lblJoin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblJoin.Name = "lblJoin"
        Me.lblJoin.Size = New System.Drawing.Size(65, 13)
        Me.lblJoin.TabIndex = 0
        Me.lblJoin.Text = "Analog Join:"
        '
        'grpPosition
        '
        Me.grpPosition.Controls.Add(Me.txtH)
        Me.grpPosition.Controls.Add(Me.lblH)
        Me.grpPosition.Controls.Add(Me.txtW)
        Me.grpPosition.Controls.Add(Me.lblW)
        Me.grpPosition.Controls.Add(Me.txtY)
        Me.grpPosition.Controls.Add(Me.lblY)
        Me.grpPosition.Controls.Add(Me.txtX)
        Me.grpPosition.Controls.Add(Me.lblX)
        Me.grpPosition.Location = New System.Drawing.Point(10, 36)
        Me.grpPosition.Margin = New System.Windows.Forms.Padding(2)
        Me.grpPosition.Name = "grpPosition"
        Me.grpPosition.Padding = New System.Windows.Forms.Padding(2)
        Me.grpPosition.Size = New System.Drawing.Size(267, 49)
        Me.grpPosition.TabIndex = 2
        Me.grpPosition.TabStop = False
        Me.grpPosition.Text = "Position"
        '
        'txtH
        '
        Me.txtH.Location = New System.Drawing.Point(227, 16)
        Me.txtH.Margin = New System.Windows.Forms.Padding(2)
        Me.txtH.Name = "txtH"
        Me.txtH.Size = New System.Drawing.Size(30, 20)
        Me.txtH.TabIndex = 7
        Me.txtH.Text = "0"
        Me.txtH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblH
        '
        Me.lblH.AutoSize = True
        Me.lblH.Location = New System.Drawing.Point(207, 19)
        Me.lblH.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblH.Name = "lblH"
        Me.lblH.Size = New System.Drawing.Size(18, 13)
        Me.lblH.TabIndex = 6
        Me.lblH.Text = "H:"
        '
        'txtW
        '
        Me.txtW.Location = New System.Drawing.Point(173, 16)
        Me.txtW.Margin = New System.Windows.Forms.Padding(2)
        Me.txtW.Name = "txtW"
        Me.txtW.Size = New System.Drawing.Size(30, 20)
        Me.txtW.TabIndex = 5
        Me.txtW.Text = "0"
        Me.txtW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblW
        '
        Me.lblW.AutoSize = True
        Me.lblW.Location = New System.Drawing.Point(151, 19)
        Me.lblW.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblW.Name = "lblW"
        Me.lblW.Size = New System.Drawing.Size(21, 13)
        Me.lblW.TabIndex = 4
        Me.lblW.Text = "W:"
        '
        'txtY
        '
        Me.txtY.Location = New System.Drawing.Point(117, 16)
        Me.txtY.Margin = New System.Windows.Forms.Padding(2)
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(30, 20)
        Me.txtY.TabIndex = 3
        Me.txtY.Text = "0"
        Me.txtY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblY
        '
        Me.lblY.AutoSize = True
        Me.lblY.Location = New System.Drawing.Point(98, 19)
        Me.lblY.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(17, 13)
        Me.lblY.TabIndex = 2
        Me.lblY.Text = "Y:"
        '
        'txtX
        '
        Me.txtX.Location = New System.Drawing.Point(64, 16)
        Me.txtX.Margin = New System.Windows.Forms.Padding(2)
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(30, 20)
        Me.txtX.TabIndex = 1
        Me.txtX.Text = "0"
        Me.txtX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblX
        '
        Me.lblX.AutoSize = True
        Me.lblX.Location = New System.Drawing.Point(44, 19)
        Me.lblX.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(17, 13)
        Me.lblX.TabIndex = 0
        Me.lblX.Text = "X:"
        '
        'valPreview
        '
        Me.valPreview.LargeChange = 5000
        Me.valPreview.Location = New System.Drawing.Point(92, 166)
        Me.valPreview.Margin = New System.Windows.Forms.Padding(2)
        Me.valPreview.Maximum = 65535
        Me.valPreview.Name = "valPreview"
        Me.valPreview.Size = New System.Drawing.Size(184, 45)
        Me.valPreview.SmallChange = 1000
        Me.valPreview.TabIndex = 6
        Me.valPreview.TickFrequency = 2000
        Me.valPreview.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'lblPreview
        '
        Me.lblPreview.AutoSize = True
        Me.lblPreview.Location = New System.Drawing.Point(12, 177)
        Me.lblPreview.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPreview.Name = "lblPreview"
        Me.lblPreview.Size = New System.Drawing.Size(78, 13)
        Me.lblPreview.TabIndex = 5
        Me.lblPreview.Text = "Preview Value:"
        '
        'chkInvert
        '
        Me.chkInvert.AutoSize = True
        Me.chkInvert.Location = New System.Drawing.Point(92, 126)
        Me.chkInvert.Name = "chkInvert"
        Me.chkInvert.Size = New System.Drawing.Size(153, 17)
        Me.chkInvert.TabIndex = 47
        Me.chkInvert.Text = "Invert (fill gauge in reverse)"
        Me.chkInvert.UseVisualStyleBackColor = True
        '
        'PreviewHost
        '
        Me.PreviewHost.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PreviewHost.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PreviewHost.Location = New System.Drawing.Point(282, 12)
        Me.PreviewHost.Name = "PreviewHost"
        Me.PreviewHost.Size = New System.Drawing.Size(199, 199)
        Me.PreviewHost.TabIndex = 48
        Me.PreviewHost.Text = "ElementHost1"
        Me.PreviewHost.Child = Nothing
        '
        'GaugeProperties
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(493, 257)
        Me.Controls.Add(Me.PreviewHost)
        Me.Controls.Add(Me.chkInvert)
        Me.Controls.Add(Me.lblPreview)
        Me.Controls.Add(Me.valPreview)
        Me.Controls.Add(Me.cboTheme)
        Me.Controls.Add(Me.lblActiveTheme)
        Me.Controls.Add(Me.txtJoin)
        Me.Controls.Add(Me.lblJoin)
        Me.Controls.Add(Me.grpPosition)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(501, 291)
        Me.Name = "GaugeProperties"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Gauge Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpPosition.ResumeLayout(False)
        Me.grpPosition.PerformLayout()
        CType(Me.valPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents cboTheme As System.Windows.Forms.ComboBox
    Friend WithEvents lblActiveTheme As System.Windows.Forms.Label
    Friend WithEvents txtJoin As System.Windows.Forms.TextBox
    Friend WithEvents lblJoin As System.Windows.Forms.Label
    Friend WithEvents grpPosition As System.Windows.Forms.GroupBox
    Friend WithEvents txtH As System.Windows.Forms.TextBox
    Friend WithEvents lblH As System.Windows.Forms.Label
    Friend WithEvents txtW As System.Windows.Forms.TextBox
    Friend WithEvents lblW As System.Windows.Forms.Label
    Friend WithEvents txtY As System.Windows.Forms.TextBox
    Friend WithEvents lblY As System.Windows.Forms.Label
    Friend WithEvents txtX As System.Windows.Forms.TextBox
    Friend WithEvents lblX As System.Windows.Forms.Label
    Friend WithEvents valPreview As System.Windows.Forms.TrackBar
    Friend WithEvents lblPreview As System.Windows.Forms.Label
    Friend WithEvents chkInvert As System.Windows.Forms.CheckBox
    Friend WithEvents PreviewHost As System.Windows.Forms.Integration.ElementHost

End Class
