<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThemeGaugeForm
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
        Me.lblHeight = New System.Windows.Forms.Label()
        Me.grpPreview = New System.Windows.Forms.GroupBox()
        Me.lblPreview = New System.Windows.Forms.Label()
        Me.valPreview = New System.Windows.Forms.TrackBar()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.txtWidth = New System.Windows.Forms.TextBox()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.btnInactive = New System.Windows.Forms.Button()
        Me.txtInactive = New System.Windows.Forms.TextBox()
        Me.lblInactiveImage = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.dlgFile = New System.Windows.Forms.OpenFileDialog()
        Me.btnActive = New System.Windows.Forms.Button()
        Me.txtActive = New System.Windows.Forms.TextBox()
        Me.lblActive = New System.Windows.Forms.Label()
        Me.btnInactiveClear = New System.Windows.Forms.Button()
        Me.btnActiveClear = New System.Windows.Forms.Button()
        Me.PreviewHost = New System.Windows.Forms.Integration.ElementHost()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpPreview.SuspendLayout()
        CType(Me.valPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(58, 224)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 11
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
        'lblHeight
        '
        Me.lblHeight.AutoSize = True
        Me.lblHeight.Location = New System.Drawing.Point(115, 19)
        Me.lblHeight.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(41, 13)
        Me.lblHeight.TabIndex = 2
        Me.lblHeight.Text = "Height:"
        '
        'grpPreview
        '
        Me.grpPreview.Controls.Add(Me.lblPreview)
        Me.grpPreview.Controls.Add(Me.valPreview)
        Me.grpPreview.Controls.Add(Me.txtHeight)
        Me.grpPreview.Controls.Add(Me.lblHeight)
        Me.grpPreview.Controls.Add(Me.txtWidth)
        Me.grpPreview.Controls.Add(Me.lblWidth)
        Me.grpPreview.Location = New System.Drawing.Point(9, 123)
        Me.grpPreview.Margin = New System.Windows.Forms.Padding(2)
        Me.grpPreview.Name = "grpPreview"
        Me.grpPreview.Padding = New System.Windows.Forms.Padding(2)
        Me.grpPreview.Size = New System.Drawing.Size(245, 92)
        Me.grpPreview.TabIndex = 10
        Me.grpPreview.TabStop = False
        Me.grpPreview.Text = "Preview"
        '
        'lblPreview
        '
        Me.lblPreview.AutoSize = True
        Me.lblPreview.Location = New System.Drawing.Point(40, 54)
        Me.lblPreview.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPreview.Name = "lblPreview"
        Me.lblPreview.Size = New System.Drawing.Size(37, 13)
        Me.lblPreview.TabIndex = 4
        Me.lblPreview.Text = "Value:"
        '
        'valPreview
        '
        Me.valPreview.LargeChange = 5000
        Me.valPreview.Location = New System.Drawing.Point(74, 42)
        Me.valPreview.Margin = New System.Windows.Forms.Padding(2)
        Me.valPreview.Maximum = 65535
        Me.valPreview.Name = "valPreview"
        Me.valPreview.Size = New System.Drawing.Size(170, 45)
        Me.valPreview.SmallChange = 1000
        Me.valPreview.TabIndex = 5
        Me.valPreview.TickFrequency = 2000
        Me.valPreview.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(160, 17)
        Me.txtHeight.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(30, 20)
        Me.txtHeight.TabIndex = 3
        Me.txtHeight.Text = "25"
        Me.txtHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWidth
        '
        Me.txtWidth.Location = New System.Drawing.Point(81, 17)
        Me.txtWidth.Margin = New System.Windows.Forms.Padding(2)
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(30, 20)
        Me.txtWidth.TabIndex = 1
        Me.txtWidth.Text = "120"
        Me.txtWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblWidth
        '
        Me.lblWidth.AutoSize = True
        Me.lblWidth.Location = New System.Drawing.Point(39, 19)
        Me.lblWidth.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(38, 13)
        Me.lblWidth.TabIndex = 0
        Me.lblWidth.Text = "Width:"
        '
        'btnInactive
        '
        Me.btnInactive.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnInactive.Location = New System.Drawing.Point(137, 53)
        Me.btnInactive.Margin = New System.Windows.Forms.Padding(2)
        Me.btnInactive.Name = "btnInactive"
        Me.btnInactive.Size = New System.Drawing.Size(56, 19)
        Me.btnInactive.TabIndex = 4
        Me.btnInactive.Text = "Browse"
        Me.btnInactive.UseVisualStyleBackColor = True
        '
        'txtInactive
        '
        Me.txtInactive.Location = New System.Drawing.Point(90, 30)
        Me.txtInactive.Margin = New System.Windows.Forms.Padding(2)
        Me.txtInactive.Name = "txtInactive"
        Me.txtInactive.Size = New System.Drawing.Size(165, 20)
        Me.txtInactive.TabIndex = 3
        '
        'lblInactiveImage
        '
        Me.lblInactiveImage.AutoSize = True
        Me.lblInactiveImage.Location = New System.Drawing.Point(8, 33)
        Me.lblInactiveImage.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblInactiveImage.Name = "lblInactiveImage"
        Me.lblInactiveImage.Size = New System.Drawing.Size(80, 13)
        Me.lblInactiveImage.TabIndex = 2
        Me.lblInactiveImage.Text = "Inactive Image:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(90, 7)
        Me.txtName.Margin = New System.Windows.Forms.Padding(2)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(165, 20)
        Me.txtName.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(48, 10)
        Me.lblName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(38, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name:"
        '
        'btnActive
        '
        Me.btnActive.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnActive.Location = New System.Drawing.Point(137, 99)
        Me.btnActive.Margin = New System.Windows.Forms.Padding(2)
        Me.btnActive.Name = "btnActive"
        Me.btnActive.Size = New System.Drawing.Size(56, 19)
        Me.btnActive.TabIndex = 8
        Me.btnActive.Text = "Browse"
        Me.btnActive.UseVisualStyleBackColor = True
        '
        'txtActive
        '
        Me.txtActive.Location = New System.Drawing.Point(90, 76)
        Me.txtActive.Margin = New System.Windows.Forms.Padding(2)
        Me.txtActive.Name = "txtActive"
        Me.txtActive.Size = New System.Drawing.Size(165, 20)
        Me.txtActive.TabIndex = 7
        '
        'lblActive
        '
        Me.lblActive.AutoSize = True
        Me.lblActive.Location = New System.Drawing.Point(14, 79)
        Me.lblActive.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblActive.Name = "lblActive"
        Me.lblActive.Size = New System.Drawing.Size(72, 13)
        Me.lblActive.TabIndex = 6
        Me.lblActive.Text = "Active Image:"
        '
        'btnInactiveClear
        '
        Me.btnInactiveClear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnInactiveClear.Location = New System.Drawing.Point(198, 53)
        Me.btnInactiveClear.Margin = New System.Windows.Forms.Padding(2)
        Me.btnInactiveClear.Name = "btnInactiveClear"
        Me.btnInactiveClear.Size = New System.Drawing.Size(56, 19)
        Me.btnInactiveClear.TabIndex = 5
        Me.btnInactiveClear.Text = "Clear"
        Me.btnInactiveClear.UseVisualStyleBackColor = True
        '
        'btnActiveClear
        '
        Me.btnActiveClear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnActiveClear.Location = New System.Drawing.Point(198, 99)
        Me.btnActiveClear.Margin = New System.Windows.Forms.Padding(2)
        Me.btnActiveClear.Name = "btnActiveClear"
        Me.btnActiveClear.Size = New System.Drawing.Size(56, 19)
        Me.btnActiveClear.TabIndex = 9
        Me.btnActiveClear.Text = "Clear"
        Me.btnActiveClear.UseVisualStyleBackColor = True
        '
        'PreviewHost
        '
        Me.PreviewHost.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PreviewHost.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PreviewHost.Location = New System.Drawing.Point(260, 7)
        Me.PreviewHost.Name = "PreviewHost"
        Me.PreviewHost.Size = New System.Drawing.Size(237, 247)
        Me.PreviewHost.TabIndex = 47
        Me.PreviewHost.Text = "ElementHost1"
        Me.PreviewHost.Child = Nothing
        '
        'ThemeGaugeForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(509, 266)
        Me.Controls.Add(Me.PreviewHost)
        Me.Controls.Add(Me.btnActiveClear)
        Me.Controls.Add(Me.btnInactiveClear)
        Me.Controls.Add(Me.btnActive)
        Me.Controls.Add(Me.txtActive)
        Me.Controls.Add(Me.lblActive)
        Me.Controls.Add(Me.grpPreview)
        Me.Controls.Add(Me.btnInactive)
        Me.Controls.Add(Me.txtInactive)
        Me.Controls.Add(Me.lblInactiveImage)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(517, 300)
        Me.Name = "ThemeGaugeForm"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Gauge/Slider Theme Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpPreview.ResumeLayout(False)
        Me.grpPreview.PerformLayout()
        CType(Me.valPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents grpPreview As System.Windows.Forms.GroupBox
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents btnInactive As System.Windows.Forms.Button
    Friend WithEvents txtInactive As System.Windows.Forms.TextBox
    Friend WithEvents lblInactiveImage As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents dlgFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblPreview As System.Windows.Forms.Label
    Friend WithEvents valPreview As System.Windows.Forms.TrackBar
    Friend WithEvents btnActive As System.Windows.Forms.Button
    Friend WithEvents txtActive As System.Windows.Forms.TextBox
    Friend WithEvents lblActive As System.Windows.Forms.Label
    Friend WithEvents btnInactiveClear As System.Windows.Forms.Button
    Friend WithEvents btnActiveClear As System.Windows.Forms.Button
    Friend WithEvents PreviewHost As System.Windows.Forms.Integration.ElementHost

End Class
