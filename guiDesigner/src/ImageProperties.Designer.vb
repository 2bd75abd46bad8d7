<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImageProperties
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
        Me.lblImageFile = New System.Windows.Forms.Label()
        Me.txtImageFile = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.lblJoin = New System.Windows.Forms.Label()
        Me.txtJoin = New System.Windows.Forms.TextBox()
        Me.lblRefresh = New System.Windows.Forms.Label()
        Me.txtRefresh = New System.Windows.Forms.TextBox()
        Me.chkClickThrough = New System.Windows.Forms.CheckBox()
        Me.chkCache = New System.Windows.Forms.CheckBox()
        Me.chkDownloadIndicator = New System.Windows.Forms.CheckBox()
        Me.chkClearOnURLChange = New System.Windows.Forms.CheckBox()
        Me.dlgFile = New System.Windows.Forms.OpenFileDialog()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(196, 187)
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
        'lblImageFile
        '
        Me.lblImageFile.AutoSize = True
        Me.lblImageFile.Location = New System.Drawing.Point(12, 15)
        Me.lblImageFile.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblImageFile.Name = "lblImageFile"
        Me.lblImageFile.Size = New System.Drawing.Size(58, 13)
        Me.lblImageFile.TabIndex = 0
        Me.lblImageFile.Text = "Image File:"
        '
        'txtImageFile
        '
        Me.txtImageFile.Location = New System.Drawing.Point(92, 12)
        Me.txtImageFile.Margin = New System.Windows.Forms.Padding(2)
        Me.txtImageFile.Name = "txtImageFile"
        Me.txtImageFile.Size = New System.Drawing.Size(175, 20)
        Me.txtImageFile.TabIndex = 1
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(272, 10)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(70, 23)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "Browse..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'lblJoin
        '
        Me.lblJoin.AutoSize = True
        Me.lblJoin.Location = New System.Drawing.Point(12, 41)
        Me.lblJoin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblJoin.Name = "lblJoin"
        Me.lblJoin.Size = New System.Drawing.Size(58, 13)
        Me.lblJoin.TabIndex = 3
        Me.lblJoin.Text = "Serial Join:"
        '
        'txtJoin
        '
        Me.txtJoin.Location = New System.Drawing.Point(92, 38)
        Me.txtJoin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtJoin.Name = "txtJoin"
        Me.txtJoin.Size = New System.Drawing.Size(60, 20)
        Me.txtJoin.TabIndex = 4
        Me.txtJoin.Text = "0"
        Me.txtJoin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRefresh
        '
        Me.lblRefresh.AutoSize = True
        Me.lblRefresh.Location = New System.Drawing.Point(12, 67)
        Me.lblRefresh.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblRefresh.Name = "lblRefresh"
        Me.lblRefresh.Size = New System.Drawing.Size(73, 13)
        Me.lblRefresh.TabIndex = 5
        Me.lblRefresh.Text = "Refresh Rate:"
        '
        'txtRefresh
        '
        Me.txtRefresh.Location = New System.Drawing.Point(92, 64)
        Me.txtRefresh.Margin = New System.Windows.Forms.Padding(2)
        Me.txtRefresh.Name = "txtRefresh"
        Me.txtRefresh.Size = New System.Drawing.Size(60, 20)
        Me.txtRefresh.TabIndex = 6
        Me.txtRefresh.Text = "0"
        Me.txtRefresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkClickThrough
        '
        Me.chkClickThrough.AutoSize = True
        Me.chkClickThrough.Location = New System.Drawing.Point(92, 92)
        Me.chkClickThrough.Name = "chkClickThrough"
        Me.chkClickThrough.Size = New System.Drawing.Size(91, 17)
        Me.chkClickThrough.TabIndex = 7
        Me.chkClickThrough.Text = "Click Through"
        Me.chkClickThrough.UseVisualStyleBackColor = True
        '
        'chkCache
        '
        Me.chkCache.AutoSize = True
        Me.chkCache.Location = New System.Drawing.Point(92, 115)
        Me.chkCache.Name = "chkCache"
        Me.chkCache.Size = New System.Drawing.Size(91, 17)
        Me.chkCache.TabIndex = 8
        Me.chkCache.Text = "Allow Caching"
        Me.chkCache.UseVisualStyleBackColor = True
        '
        'chkDownloadIndicator
        '
        Me.chkDownloadIndicator.AutoSize = True
        Me.chkDownloadIndicator.Location = New System.Drawing.Point(92, 138)
        Me.chkDownloadIndicator.Name = "chkDownloadIndicator"
        Me.chkDownloadIndicator.Size = New System.Drawing.Size(149, 17)
        Me.chkDownloadIndicator.TabIndex = 9
        Me.chkDownloadIndicator.Text = "Show Download Indicator"
        Me.chkDownloadIndicator.UseVisualStyleBackColor = True
        '
        'chkClearOnURLChange
        '
        Me.chkClearOnURLChange.AutoSize = True
        Me.chkClearOnURLChange.Location = New System.Drawing.Point(92, 161)
        Me.chkClearOnURLChange.Name = "chkClearOnURLChange"
        Me.chkClearOnURLChange.Size = New System.Drawing.Size(155, 17)
        Me.chkClearOnURLChange.TabIndex = 10
        Me.chkClearOnURLChange.Text = "Clear Image on URL Change"
        Me.chkClearOnURLChange.UseVisualStyleBackColor = True
        '
        'dlgFile
        '
        Me.dlgFile.Filter = "Image Files (*.png, *.jpg)|*.png;*.jpg"
        Me.dlgFile.Title = "Select Image"
        '
        'ImageProperties
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(354, 228)
        Me.Controls.Add(Me.chkClearOnURLChange)
        Me.Controls.Add(Me.chkDownloadIndicator)
        Me.Controls.Add(Me.chkCache)
        Me.Controls.Add(Me.chkClickThrough)
        Me.Controls.Add(Me.txtRefresh)
        Me.Controls.Add(Me.lblRefresh)
        Me.Controls.Add(Me.txtJoin)
        Me.Controls.Add(Me.lblJoin)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtImageFile)
        Me.Controls.Add(Me.lblImageFile)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ImageProperties"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Image Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblImageFile As System.Windows.Forms.Label
    Friend WithEvents txtImageFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents lblJoin As System.Windows.Forms.Label
    Friend WithEvents txtJoin As System.Windows.Forms.TextBox
    Friend WithEvents lblRefresh As System.Windows.Forms.Label
    Friend WithEvents txtRefresh As System.Windows.Forms.TextBox
    Friend WithEvents chkClickThrough As System.Windows.Forms.CheckBox
    Friend WithEvents chkCache As System.Windows.Forms.CheckBox
    Friend WithEvents chkDownloadIndicator As System.Windows.Forms.CheckBox
    Friend WithEvents chkClearOnURLChange As System.Windows.Forms.CheckBox
    Friend WithEvents dlgFile As System.Windows.Forms.OpenFileDialog
End Class
