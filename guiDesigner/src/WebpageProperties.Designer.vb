<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WebpageProperties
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
        Me.lblURL = New System.Windows.Forms.Label()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.lblJoin = New System.Windows.Forms.Label()
        Me.txtJoin = New System.Windows.Forms.TextBox()
        Me.lblJoinTitle = New System.Windows.Forms.Label()
        Me.txtJoinTitle = New System.Windows.Forms.TextBox()
        Me.grpDigital = New System.Windows.Forms.GroupBox()
        Me.lblBack = New System.Windows.Forms.Label()
        Me.txtJoinBack = New System.Windows.Forms.TextBox()
        Me.lblForward = New System.Windows.Forms.Label()
        Me.txtJoinForward = New System.Windows.Forms.TextBox()
        Me.lblRefresh = New System.Windows.Forms.Label()
        Me.txtJoinRefresh = New System.Windows.Forms.TextBox()
        Me.lblStop = New System.Windows.Forms.Label()
        Me.txtJoinStop = New System.Windows.Forms.TextBox()
        Me.chkStopInBG = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpDigital.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(196, 199)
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
        'lblURL
        '
        Me.lblURL.AutoSize = True
        Me.lblURL.Location = New System.Drawing.Point(12, 15)
        Me.lblURL.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(32, 13)
        Me.lblURL.TabIndex = 0
        Me.lblURL.Text = "URL:"
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(92, 12)
        Me.txtURL.Margin = New System.Windows.Forms.Padding(2)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(250, 20)
        Me.txtURL.TabIndex = 1
        '
        'lblJoin
        '
        Me.lblJoin.AutoSize = True
        Me.lblJoin.Location = New System.Drawing.Point(12, 41)
        Me.lblJoin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblJoin.Name = "lblJoin"
        Me.lblJoin.Size = New System.Drawing.Size(58, 13)
        Me.lblJoin.TabIndex = 2
        Me.lblJoin.Text = "Serial Join:"
        '
        'txtJoin
        '
        Me.txtJoin.Location = New System.Drawing.Point(92, 38)
        Me.txtJoin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtJoin.Name = "txtJoin"
        Me.txtJoin.Size = New System.Drawing.Size(60, 20)
        Me.txtJoin.TabIndex = 3
        Me.txtJoin.Text = "0"
        Me.txtJoin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblJoinTitle
        '
        Me.lblJoinTitle.AutoSize = True
        Me.lblJoinTitle.Location = New System.Drawing.Point(12, 67)
        Me.lblJoinTitle.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblJoinTitle.Name = "lblJoinTitle"
        Me.lblJoinTitle.Size = New System.Drawing.Size(54, 13)
        Me.lblJoinTitle.TabIndex = 4
        Me.lblJoinTitle.Text = "Title Join:"
        '
        'txtJoinTitle
        '
        Me.txtJoinTitle.Location = New System.Drawing.Point(92, 64)
        Me.txtJoinTitle.Margin = New System.Windows.Forms.Padding(2)
        Me.txtJoinTitle.Name = "txtJoinTitle"
        Me.txtJoinTitle.Size = New System.Drawing.Size(60, 20)
        Me.txtJoinTitle.TabIndex = 5
        Me.txtJoinTitle.Text = "0"
        Me.txtJoinTitle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpDigital
        '
        Me.grpDigital.Controls.Add(Me.lblBack)
        Me.grpDigital.Controls.Add(Me.txtJoinBack)
        Me.grpDigital.Controls.Add(Me.lblForward)
        Me.grpDigital.Controls.Add(Me.txtJoinForward)
        Me.grpDigital.Controls.Add(Me.lblRefresh)
        Me.grpDigital.Controls.Add(Me.txtJoinRefresh)
        Me.grpDigital.Controls.Add(Me.lblStop)
        Me.grpDigital.Controls.Add(Me.txtJoinStop)
        Me.grpDigital.Location = New System.Drawing.Point(12, 92)
        Me.grpDigital.Margin = New System.Windows.Forms.Padding(2)
        Me.grpDigital.Name = "grpDigital"
        Me.grpDigital.Padding = New System.Windows.Forms.Padding(2)
        Me.grpDigital.Size = New System.Drawing.Size(330, 74)
        Me.grpDigital.TabIndex = 6
        Me.grpDigital.TabStop = False
        Me.grpDigital.Text = "Digital Joins"
        '
        'lblBack
        '
        Me.lblBack.AutoSize = True
        Me.lblBack.Location = New System.Drawing.Point(10, 22)
        Me.lblBack.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBack.Name = "lblBack"
        Me.lblBack.Size = New System.Drawing.Size(35, 13)
        Me.lblBack.TabIndex = 0
        Me.lblBack.Text = "Back:"
        '
        'txtJoinBack
        '
        Me.txtJoinBack.Location = New System.Drawing.Point(80, 19)
        Me.txtJoinBack.Margin = New System.Windows.Forms.Padding(2)
        Me.txtJoinBack.Name = "txtJoinBack"
        Me.txtJoinBack.Size = New System.Drawing.Size(60, 20)
        Me.txtJoinBack.TabIndex = 1
        Me.txtJoinBack.Text = "0"
        Me.txtJoinBack.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblForward
        '
        Me.lblForward.AutoSize = True
        Me.lblForward.Location = New System.Drawing.Point(170, 22)
        Me.lblForward.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblForward.Name = "lblForward"
        Me.lblForward.Size = New System.Drawing.Size(48, 13)
        Me.lblForward.TabIndex = 2
        Me.lblForward.Text = "Forward:"
        '
        'txtJoinForward
        '
        Me.txtJoinForward.Location = New System.Drawing.Point(240, 19)
        Me.txtJoinForward.Margin = New System.Windows.Forms.Padding(2)
        Me.txtJoinForward.Name = "txtJoinForward"
        Me.txtJoinForward.Size = New System.Drawing.Size(60, 20)
        Me.txtJoinForward.TabIndex = 3
        Me.txtJoinForward.Text = "0"
        Me.txtJoinForward.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRefresh
        '
        Me.lblRefresh.AutoSize = True
        Me.lblRefresh.Location = New System.Drawing.Point(10, 48)
        Me.lblRefresh.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblRefresh.Name = "lblRefresh"
        Me.lblRefresh.Size = New System.Drawing.Size(47, 13)
        Me.lblRefresh.TabIndex = 4
        Me.lblRefresh.Text = "Refresh:"
        '
        'txtJoinRefresh
        '
        Me.txtJoinRefresh.Location = New System.Drawing.Point(80, 45)
        Me.txtJoinRefresh.Margin = New System.Windows.Forms.Padding(2)
        Me.txtJoinRefresh.Name = "txtJoinRefresh"
        Me.txtJoinRefresh.Size = New System.Drawing.Size(60, 20)
        Me.txtJoinRefresh.TabIndex = 5
        Me.txtJoinRefresh.Text = "0"
        Me.txtJoinRefresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblStop
        '
        Me.lblStop.AutoSize = True
        Me.lblStop.Location = New System.Drawing.Point(170, 48)
        Me.lblStop.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStop.Name = "lblStop"
        Me.lblStop.Size = New System.Drawing.Size(32, 13)
        Me.lblStop.TabIndex = 6
        Me.lblStop.Text = "Stop:"
        '
        'txtJoinStop
        '
        Me.txtJoinStop.Location = New System.Drawing.Point(240, 45)
        Me.txtJoinStop.Margin = New System.Windows.Forms.Padding(2)
        Me.txtJoinStop.Name = "txtJoinStop"
        Me.txtJoinStop.Size = New System.Drawing.Size(60, 20)
        Me.txtJoinStop.TabIndex = 7
        Me.txtJoinStop.Text = "0"
        Me.txtJoinStop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkStopInBG
        '
        Me.chkStopInBG.AutoSize = True
        Me.chkStopInBG.Location = New System.Drawing.Point(92, 174)
        Me.chkStopInBG.Name = "chkStopInBG"
        Me.chkStopInBG.Size = New System.Drawing.Size(130, 17)
        Me.chkStopInBG.TabIndex = 7
        Me.chkStopInBG.Text = "Stop when not visible"
        Me.chkStopInBG.UseVisualStyleBackColor = True
        '
        'WebpageProperties
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(354, 240)
        Me.Controls.Add(Me.chkStopInBG)
        Me.Controls.Add(Me.grpDigital)
        Me.Controls.Add(Me.txtJoinTitle)
        Me.Controls.Add(Me.lblJoinTitle)
        Me.Controls.Add(Me.txtJoin)
        Me.Controls.Add(Me.lblJoin)
        Me.Controls.Add(Me.txtURL)
        Me.Controls.Add(Me.lblURL)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WebpageProperties"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Webpage Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpDigital.ResumeLayout(False)
        Me.grpDigital.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblURL As System.Windows.Forms.Label
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents lblJoin As System.Windows.Forms.Label
    Friend WithEvents txtJoin As System.Windows.Forms.TextBox
    Friend WithEvents lblJoinTitle As System.Windows.Forms.Label
    Friend WithEvents txtJoinTitle As System.Windows.Forms.TextBox
    Friend WithEvents grpDigital As System.Windows.Forms.GroupBox
    Friend WithEvents lblBack As System.Windows.Forms.Label
    Friend WithEvents txtJoinBack As System.Windows.Forms.TextBox
    Friend WithEvents lblForward As System.Windows.Forms.Label
    Friend WithEvents txtJoinForward As System.Windows.Forms.TextBox
    Friend WithEvents lblRefresh As System.Windows.Forms.Label
    Friend WithEvents txtJoinRefresh As System.Windows.Forms.TextBox
    Friend WithEvents lblStop As System.Windows.Forms.Label
    Friend WithEvents txtJoinStop As System.Windows.Forms.TextBox
    Friend WithEvents chkStopInBG As System.Windows.Forms.CheckBox
End Class
