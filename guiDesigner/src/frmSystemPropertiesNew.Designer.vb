<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystemPropertiesNew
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSystemPropertiesNew))
        Me.cboProtocol = New System.Windows.Forms.ComboBox()
        Me.lblProtocol = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.propSystem = New PropertyGridEx.PropertyGridEx()
        Me.linkHelp = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboProtocol
        '
        Me.cboProtocol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboProtocol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProtocol.FormattingEnabled = True
        Me.cboProtocol.Location = New System.Drawing.Point(88, 38)
        Me.cboProtocol.Name = "cboProtocol"
        Me.cboProtocol.Size = New System.Drawing.Size(290, 21)
        Me.cboProtocol.TabIndex = 7
        '
        'lblProtocol
        '
        Me.lblProtocol.AutoSize = True
        Me.lblProtocol.Location = New System.Drawing.Point(33, 41)
        Me.lblProtocol.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblProtocol.Name = "lblProtocol"
        Me.lblProtocol.Size = New System.Drawing.Size(49, 13)
        Me.lblProtocol.TabIndex = 6
        Me.lblProtocol.Text = "Protocol:"
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(88, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(290, 20)
        Me.txtName.TabIndex = 5
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(7, 15)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(75, 13)
        Me.lblName.TabIndex = 4
        Me.lblName.Text = "System Name:"
        '
        'lblDesc
        '
        Me.lblDesc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDesc.Location = New System.Drawing.Point(88, 66)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(290, 44)
        Me.lblDesc.TabIndex = 9
        Me.lblDesc.Text = "Select a protocol above."
        '
        'propSystem
        '
        Me.propSystem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.propSystem.CommandsDisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        '
        '
        Me.propSystem.DocCommentDescription.AccessibleName = ""
        Me.propSystem.DocCommentDescription.AutoEllipsis = True
        Me.propSystem.DocCommentDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.propSystem.DocCommentDescription.Location = New System.Drawing.Point(3, 18)
        Me.propSystem.DocCommentDescription.Name = ""
        Me.propSystem.DocCommentDescription.Size = New System.Drawing.Size(362, 37)
        Me.propSystem.DocCommentDescription.TabIndex = 1
        Me.propSystem.DocCommentImage = Nothing
        '
        '
        '
        Me.propSystem.DocCommentTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.propSystem.DocCommentTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.propSystem.DocCommentTitle.Location = New System.Drawing.Point(3, 3)
        Me.propSystem.DocCommentTitle.Name = ""
        Me.propSystem.DocCommentTitle.Size = New System.Drawing.Size(362, 15)
        Me.propSystem.DocCommentTitle.TabIndex = 0
        Me.propSystem.DocCommentTitle.UseMnemonic = False
        Me.propSystem.Location = New System.Drawing.Point(10, 113)
        Me.propSystem.Name = "propSystem"
        Me.propSystem.PropertySort = System.Windows.Forms.PropertySort.Categorized
        Me.propSystem.SelectedObject = resources.GetObject("propSystem.SelectedObject")
        Me.propSystem.ShowCustomProperties = True
        Me.propSystem.Size = New System.Drawing.Size(368, 303)
        Me.propSystem.TabIndex = 15
        Me.propSystem.ToolbarVisible = False
        '
        '
        '
        Me.propSystem.ToolStrip.AccessibleName = "ToolBar"
        Me.propSystem.ToolStrip.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.propSystem.ToolStrip.AllowMerge = False
        Me.propSystem.ToolStrip.AutoSize = False
        Me.propSystem.ToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.propSystem.ToolStrip.CanOverflow = False
        Me.propSystem.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.propSystem.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.propSystem.ToolStrip.Location = New System.Drawing.Point(0, 1)
        Me.propSystem.ToolStrip.Name = ""
        Me.propSystem.ToolStrip.Padding = New System.Windows.Forms.Padding(2, 0, 1, 0)
        Me.propSystem.ToolStrip.Size = New System.Drawing.Size(485, 25)
        Me.propSystem.ToolStrip.TabIndex = 1
        Me.propSystem.ToolStrip.TabStop = True
        Me.propSystem.ToolStrip.Text = "PropertyGridToolBar"
        Me.propSystem.ToolStrip.Visible = False
        '
        'linkHelp
        '
        Me.linkHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.linkHelp.AutoSize = True
        Me.linkHelp.Location = New System.Drawing.Point(12, 430)
        Me.linkHelp.Name = "linkHelp"
        Me.linkHelp.Size = New System.Drawing.Size(29, 13)
        Me.linkHelp.TabIndex = 40
        Me.linkHelp.TabStop = True
        Me.linkHelp.Text = "Help"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(232, 422)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 41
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
        'picIcon
        '
        Me.picIcon.Location = New System.Drawing.Point(36, 66)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picIcon.TabIndex = 42
        Me.picIcon.TabStop = False
        '
        'frmSystemPropertiesNew
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(390, 463)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.linkHelp)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.propSystem)
        Me.Controls.Add(Me.lblDesc)
        Me.Controls.Add(Me.cboProtocol)
        Me.Controls.Add(Me.lblProtocol)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(332, 393)
        Me.Name = "frmSystemPropertiesNew"
        Me.ShowIcon = False
        Me.Text = "System Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cboProtocol As Windows.Forms.ComboBox
    Friend WithEvents lblProtocol As Windows.Forms.Label
    Friend WithEvents txtName As Windows.Forms.TextBox
    Friend WithEvents lblName As Windows.Forms.Label
    Friend WithEvents lblDesc As Windows.Forms.Label
    Friend WithEvents propSystem As PropertyGridEx.PropertyGridEx
    Friend WithEvents linkHelp As Windows.Forms.LinkLabel
    Friend WithEvents TableLayoutPanel1 As Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As Windows.Forms.Button
    Friend WithEvents Cancel_Button As Windows.Forms.Button
    Friend WithEvents picIcon As Windows.Forms.PictureBox
End Class
