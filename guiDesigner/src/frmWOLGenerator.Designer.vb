<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWOLGenerator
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
        Me.lblMac = New System.Windows.Forms.Label()
        Me.txtMac = New System.Windows.Forms.TextBox()
        Me.btnGenerate = New System.Windows.Forms.Button()
        Me.txtMagicPacket = New System.Windows.Forms.TextBox()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.lblMagicPacket = New System.Windows.Forms.Label()
        Me.chkFormat = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lblMac
        '
        Me.lblMac.AutoSize = True
        Me.lblMac.Location = New System.Drawing.Point(13, 13)
        Me.lblMac.Name = "lblMac"
        Me.lblMac.Size = New System.Drawing.Size(74, 13)
        Me.lblMac.TabIndex = 0
        Me.lblMac.Text = "MAC Address:"
        '
        'txtMac
        '
        Me.txtMac.Location = New System.Drawing.Point(93, 10)
        Me.txtMac.Name = "txtMac"
        Me.txtMac.Size = New System.Drawing.Size(147, 20)
        Me.txtMac.TabIndex = 1
        '
        'btnGenerate
        '
        Me.btnGenerate.Location = New System.Drawing.Point(93, 36)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.Size = New System.Drawing.Size(147, 23)
        Me.btnGenerate.TabIndex = 2
        Me.btnGenerate.Text = "Generate Magic Packet"
        Me.btnGenerate.UseVisualStyleBackColor = True
        '
        'txtMagicPacket
        '
        Me.txtMagicPacket.Location = New System.Drawing.Point(12, 95)
        Me.txtMagicPacket.Multiline = True
        Me.txtMagicPacket.Name = "txtMagicPacket"
        Me.txtMagicPacket.Size = New System.Drawing.Size(228, 130)
        Me.txtMagicPacket.TabIndex = 3
        '
        'btnCopy
        '
        Me.btnCopy.Location = New System.Drawing.Point(183, 66)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(57, 23)
        Me.btnCopy.TabIndex = 4
        Me.btnCopy.Text = "Copy"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'lblMagicPacket
        '
        Me.lblMagicPacket.AutoSize = True
        Me.lblMagicPacket.Location = New System.Drawing.Point(13, 71)
        Me.lblMagicPacket.Name = "lblMagicPacket"
        Me.lblMagicPacket.Size = New System.Drawing.Size(104, 13)
        Me.lblMagicPacket.TabIndex = 5
        Me.lblMagicPacket.Text = "WOL Magic Packet:"
        '
        'chkFormat
        '
        Me.chkFormat.AutoSize = True
        Me.chkFormat.Checked = True
        Me.chkFormat.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFormat.Location = New System.Drawing.Point(16, 40)
        Me.chkFormat.Name = "chkFormat"
        Me.chkFormat.Size = New System.Drawing.Size(77, 17)
        Me.chkFormat.TabIndex = 6
        Me.chkFormat.Text = "Hex format"
        Me.chkFormat.UseVisualStyleBackColor = True
        '
        'frmWOLGenerator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(252, 239)
        Me.Controls.Add(Me.chkFormat)
        Me.Controls.Add(Me.lblMagicPacket)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.txtMagicPacket)
        Me.Controls.Add(Me.btnGenerate)
        Me.Controls.Add(Me.txtMac)
        Me.Controls.Add(Me.lblMac)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximumSize = New System.Drawing.Size(252, 239)
        Me.MinimumSize = New System.Drawing.Size(252, 239)
        Me.Name = "frmWOLGenerator"
        Me.Text = "WOL Generator"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMac As System.Windows.Forms.Label
    Friend WithEvents txtMac As System.Windows.Forms.TextBox
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
    Friend WithEvents txtMagicPacket As System.Windows.Forms.TextBox
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents lblMagicPacket As System.Windows.Forms.Label
    Friend WithEvents chkFormat As CheckBox
End Class
