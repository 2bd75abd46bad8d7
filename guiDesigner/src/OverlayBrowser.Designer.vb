<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OverlayBrowser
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
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.cboOverlaySet = New System.Windows.Forms.ComboBox
        Me.lblOverlaySet = New System.Windows.Forms.Label
        Me.imagesList = New System.Windows.Forms.ImageList(Me.components)
        Me.dlgColor = New System.Windows.Forms.ColorDialog
        Me.lblBG = New System.Windows.Forms.Label
        Me.picBG = New System.Windows.Forms.PictureBox
        Me.imageView = New guiDesigner.ImageViewer
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picBG, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(381, 335)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 4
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
        'cboOverlaySet
        '
        Me.cboOverlaySet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboOverlaySet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOverlaySet.FormattingEnabled = True
        Me.cboOverlaySet.Location = New System.Drawing.Point(76, 10)
        Me.cboOverlaySet.Margin = New System.Windows.Forms.Padding(2)
        Me.cboOverlaySet.Name = "cboOverlaySet"
        Me.cboOverlaySet.Size = New System.Drawing.Size(456, 21)
        Me.cboOverlaySet.TabIndex = 1
        '
        'lblOverlaySet
        '
        Me.lblOverlaySet.AutoSize = True
        Me.lblOverlaySet.Location = New System.Drawing.Point(8, 12)
        Me.lblOverlaySet.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOverlaySet.Name = "lblOverlaySet"
        Me.lblOverlaySet.Size = New System.Drawing.Size(65, 13)
        Me.lblOverlaySet.TabIndex = 0
        Me.lblOverlaySet.Text = "Overlay Set:"
        '
        'imagesList
        '
        Me.imagesList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imagesList.ImageSize = New System.Drawing.Size(16, 16)
        Me.imagesList.TransparentColor = System.Drawing.Color.Transparent
        '
        'dlgColor
        '
        Me.dlgColor.FullOpen = True
        '
        'lblBG
        '
        Me.lblBG.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBG.AutoSize = True
        Me.lblBG.Location = New System.Drawing.Point(38, 343)
        Me.lblBG.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBG.Name = "lblBG"
        Me.lblBG.Size = New System.Drawing.Size(109, 13)
        Me.lblBG.TabIndex = 3
        Me.lblBG.Text = "List background color"
        '
        'picBG
        '
        Me.picBG.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picBG.BackColor = System.Drawing.Color.White
        Me.picBG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBG.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBG.Location = New System.Drawing.Point(9, 335)
        Me.picBG.Margin = New System.Windows.Forms.Padding(2)
        Me.picBG.Name = "picBG"
        Me.picBG.Size = New System.Drawing.Size(25, 27)
        Me.picBG.TabIndex = 20
        Me.picBG.TabStop = False
        '
        'imageView
        '
        Me.imageView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imageView.BackColor = System.Drawing.Color.White
        Me.imageView.Border = 0
        Me.imageView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imageView.Location = New System.Drawing.Point(9, 35)
        Me.imageView.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.imageView.Name = "imageView"
        Me.imageView.SelectedItem = Nothing
        Me.imageView.Size = New System.Drawing.Size(522, 295)
        Me.imageView.TabIndex = 2
        '
        'OverlayBrowser
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(540, 373)
        Me.Controls.Add(Me.imageView)
        Me.Controls.Add(Me.lblBG)
        Me.Controls.Add(Me.picBG)
        Me.Controls.Add(Me.cboOverlaySet)
        Me.Controls.Add(Me.lblOverlaySet)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(548, 407)
        Me.Name = "OverlayBrowser"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "OverlayBrowser"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.picBG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents cboOverlaySet As System.Windows.Forms.ComboBox
    Friend WithEvents lblOverlaySet As System.Windows.Forms.Label
    Friend WithEvents imagesList As System.Windows.Forms.ImageList
    Friend WithEvents dlgColor As System.Windows.Forms.ColorDialog
    Friend WithEvents lblBG As System.Windows.Forms.Label
    Friend WithEvents picBG As System.Windows.Forms.PictureBox
    Friend WithEvents imageView As guiDesigner.ImageViewer

End Class
