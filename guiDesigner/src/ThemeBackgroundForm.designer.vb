<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThemeBackgroundForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ThemeBackgroundForm))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.btnBGImage = New System.Windows.Forms.Button()
        Me.txtBGImage = New System.Windows.Forms.TextBox()
        Me.lblBGImage = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblBGColor = New System.Windows.Forms.Label()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.dlgFile = New System.Windows.Forms.OpenFileDialog()
        Me.chkTile = New System.Windows.Forms.CheckBox()
        Me.picBGColor = New System.Windows.Forms.PictureBox()
        Me.btnClearBG = New System.Windows.Forms.Button()
        Me.btnClearColor = New System.Windows.Forms.Button()
        Me.PreviewHost = New System.Windows.Forms.Integration.ElementHost()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picBGColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(71, 310)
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
        'btnBGImage
        '
        Me.btnBGImage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBGImage.Location = New System.Drawing.Point(195, 32)
        Me.btnBGImage.Margin = New System.Windows.Forms.Padding(2)
        Me.btnBGImage.Name = "btnBGImage"
        Me.btnBGImage.Size = New System.Drawing.Size(56, 19)
        Me.btnBGImage.TabIndex = 4
        Me.btnBGImage.Text = "Browse"
        Me.btnBGImage.UseVisualStyleBackColor = True
        '
        'txtBGImage
        '
        Me.txtBGImage.Location = New System.Drawing.Point(66, 32)
        Me.txtBGImage.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBGImage.Name = "txtBGImage"
        Me.txtBGImage.Size = New System.Drawing.Size(126, 20)
        Me.txtBGImage.TabIndex = 3
        '
        'lblBGImage
        '
        Me.lblBGImage.AutoSize = True
        Me.lblBGImage.Location = New System.Drawing.Point(6, 32)
        Me.lblBGImage.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBGImage.Name = "lblBGImage"
        Me.lblBGImage.Size = New System.Drawing.Size(57, 13)
        Me.lblBGImage.TabIndex = 2
        Me.lblBGImage.Text = "BG Image:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(66, 10)
        Me.txtName.Margin = New System.Windows.Forms.Padding(2)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(210, 20)
        Me.txtName.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(25, 10)
        Me.lblName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(38, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name:"
        '
        'lblBGColor
        '
        Me.lblBGColor.AutoSize = True
        Me.lblBGColor.Location = New System.Drawing.Point(10, 59)
        Me.lblBGColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBGColor.Name = "lblBGColor"
        Me.lblBGColor.Size = New System.Drawing.Size(52, 13)
        Me.lblBGColor.TabIndex = 6
        Me.lblBGColor.Text = "BG Color:"
        '
        'dlgColor
        '
        Me.dlgColor.FullOpen = True
        '
        'dlgFile
        '
        Me.dlgFile.DefaultExt = "png"
        Me.dlgFile.Title = "Select background image"
        '
        'chkTile
        '
        Me.chkTile.AutoSize = True
        Me.chkTile.Location = New System.Drawing.Point(130, 61)
        Me.chkTile.Margin = New System.Windows.Forms.Padding(2)
        Me.chkTile.Name = "chkTile"
        Me.chkTile.Size = New System.Drawing.Size(140, 17)
        Me.chkTile.TabIndex = 7
        Me.chkTile.Text = "Tile background image?"
        Me.chkTile.UseVisualStyleBackColor = True
        '
        'picBGColor
        '
        Me.picBGColor.BackColor = System.Drawing.Color.White
        Me.picBGColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBGColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBGColor.Image = CType(resources.GetObject("picBGColor.Image"), System.Drawing.Image)
        Me.picBGColor.Location = New System.Drawing.Point(66, 55)
        Me.picBGColor.Margin = New System.Windows.Forms.Padding(2)
        Me.picBGColor.Name = "picBGColor"
        Me.picBGColor.Size = New System.Drawing.Size(27, 27)
        Me.picBGColor.TabIndex = 23
        Me.picBGColor.TabStop = False
        '
        'btnClearBG
        '
        Me.btnClearBG.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClearBG.Location = New System.Drawing.Point(256, 32)
        Me.btnClearBG.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClearBG.Name = "btnClearBG"
        Me.btnClearBG.Size = New System.Drawing.Size(20, 19)
        Me.btnClearBG.TabIndex = 5
        Me.btnClearBG.Text = "X"
        Me.btnClearBG.UseVisualStyleBackColor = True
        '
        'btnClearColor
        '
        Me.btnClearColor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClearColor.Location = New System.Drawing.Point(97, 59)
        Me.btnClearColor.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClearColor.Name = "btnClearColor"
        Me.btnClearColor.Size = New System.Drawing.Size(20, 19)
        Me.btnClearColor.TabIndex = 26
        Me.btnClearColor.Text = "X"
        Me.btnClearColor.UseVisualStyleBackColor = True
        '
        'PreviewHost
        '
        Me.PreviewHost.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PreviewHost.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PreviewHost.Location = New System.Drawing.Point(12, 87)
        Me.PreviewHost.Name = "PreviewHost"
        Me.PreviewHost.Size = New System.Drawing.Size(264, 217)
        Me.PreviewHost.TabIndex = 47
        Me.PreviewHost.Text = "ElementHost1"
        Me.PreviewHost.Child = Nothing
        '
        'ThemeBackgroundForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(287, 342)
        Me.Controls.Add(Me.PreviewHost)
        Me.Controls.Add(Me.btnClearColor)
        Me.Controls.Add(Me.btnClearBG)
        Me.Controls.Add(Me.chkTile)
        Me.Controls.Add(Me.lblBGColor)
        Me.Controls.Add(Me.btnBGImage)
        Me.Controls.Add(Me.txtBGImage)
        Me.Controls.Add(Me.lblBGImage)
        Me.Controls.Add(Me.picBGColor)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(303, 380)
        Me.Name = "ThemeBackgroundForm"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Background Theme Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.picBGColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents btnBGImage As System.Windows.Forms.Button
    Friend WithEvents txtBGImage As System.Windows.Forms.TextBox
    Friend WithEvents lblBGImage As System.Windows.Forms.Label
    Friend WithEvents picBGColor As System.Windows.Forms.PictureBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblBGColor As System.Windows.Forms.Label
    Friend WithEvents dlgColor As System.Windows.Forms.ColorDialog
    Friend WithEvents dlgFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkTile As System.Windows.Forms.CheckBox
    Friend WithEvents btnClearBG As System.Windows.Forms.Button
    Friend WithEvents btnClearColor As System.Windows.Forms.Button
    Friend WithEvents PreviewHost As System.Windows.Forms.Integration.ElementHost
End Class
