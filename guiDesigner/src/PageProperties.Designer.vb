<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PageProperties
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
        Me.lblPageName = New System.Windows.Forms.Label()
        Me.txtPageName = New System.Windows.Forms.TextBox()
        Me.txtPageJoin = New System.Windows.Forms.TextBox()
        Me.lblPageJoin = New System.Windows.Forms.Label()
        Me.chkStartPage = New System.Windows.Forms.CheckBox()
        Me.cboLandscapeTheme = New System.Windows.Forms.ComboBox()
        Me.lblLandscapeTheme = New System.Windows.Forms.Label()
        Me.cboPortraitTheme = New System.Windows.Forms.ComboBox()
        Me.lblPortraitTheme = New System.Windows.Forms.Label()
        Me.grpTransition = New System.Windows.Forms.GroupBox()
        Me.chkEaseOut = New System.Windows.Forms.CheckBox()
        Me.chkEaseIn = New System.Windows.Forms.CheckBox()
        Me.cboSubType = New System.Windows.Forms.ComboBox()
        Me.lblSubtype = New System.Windows.Forms.Label()
        Me.lblSeconds = New System.Windows.Forms.Label()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.txtTime = New System.Windows.Forms.TextBox()
        Me.cboTransitions = New System.Windows.Forms.ComboBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpTransition.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(160, 245)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 10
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
        'lblPageName
        '
        Me.lblPageName.AutoSize = True
        Me.lblPageName.Location = New System.Drawing.Point(67, 7)
        Me.lblPageName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPageName.Name = "lblPageName"
        Me.lblPageName.Size = New System.Drawing.Size(38, 13)
        Me.lblPageName.TabIndex = 0
        Me.lblPageName.Text = "Name:"
        '
        'txtPageName
        '
        Me.txtPageName.Location = New System.Drawing.Point(108, 7)
        Me.txtPageName.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPageName.Name = "txtPageName"
        Me.txtPageName.Size = New System.Drawing.Size(207, 20)
        Me.txtPageName.TabIndex = 1
        '
        'txtPageJoin
        '
        Me.txtPageJoin.Location = New System.Drawing.Point(108, 30)
        Me.txtPageJoin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPageJoin.Name = "txtPageJoin"
        Me.txtPageJoin.Size = New System.Drawing.Size(67, 20)
        Me.txtPageJoin.TabIndex = 3
        '
        'lblPageJoin
        '
        Me.lblPageJoin.AutoSize = True
        Me.lblPageJoin.Location = New System.Drawing.Point(43, 30)
        Me.lblPageJoin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPageJoin.Name = "lblPageJoin"
        Me.lblPageJoin.Size = New System.Drawing.Size(61, 13)
        Me.lblPageJoin.TabIndex = 2
        Me.lblPageJoin.Text = "Digital Join:"
        '
        'chkStartPage
        '
        Me.chkStartPage.AutoSize = True
        Me.chkStartPage.Location = New System.Drawing.Point(108, 54)
        Me.chkStartPage.Margin = New System.Windows.Forms.Padding(2)
        Me.chkStartPage.Name = "chkStartPage"
        Me.chkStartPage.Size = New System.Drawing.Size(76, 17)
        Me.chkStartPage.TabIndex = 4
        Me.chkStartPage.Text = "Start Page"
        Me.chkStartPage.UseVisualStyleBackColor = True
        '
        'cboLandscapeTheme
        '
        Me.cboLandscapeTheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLandscapeTheme.FormattingEnabled = True
        Me.cboLandscapeTheme.Location = New System.Drawing.Point(108, 100)
        Me.cboLandscapeTheme.Margin = New System.Windows.Forms.Padding(2)
        Me.cboLandscapeTheme.Name = "cboLandscapeTheme"
        Me.cboLandscapeTheme.Size = New System.Drawing.Size(174, 21)
        Me.cboLandscapeTheme.TabIndex = 8
        '
        'lblLandscapeTheme
        '
        Me.lblLandscapeTheme.AutoSize = True
        Me.lblLandscapeTheme.Location = New System.Drawing.Point(4, 102)
        Me.lblLandscapeTheme.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLandscapeTheme.Name = "lblLandscapeTheme"
        Me.lblLandscapeTheme.Size = New System.Drawing.Size(99, 13)
        Me.lblLandscapeTheme.TabIndex = 7
        Me.lblLandscapeTheme.Text = "Landscape Theme:"
        '
        'cboPortraitTheme
        '
        Me.cboPortraitTheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPortraitTheme.FormattingEnabled = True
        Me.cboPortraitTheme.Location = New System.Drawing.Point(108, 76)
        Me.cboPortraitTheme.Margin = New System.Windows.Forms.Padding(2)
        Me.cboPortraitTheme.Name = "cboPortraitTheme"
        Me.cboPortraitTheme.Size = New System.Drawing.Size(174, 21)
        Me.cboPortraitTheme.TabIndex = 6
        '
        'lblPortraitTheme
        '
        Me.lblPortraitTheme.AutoSize = True
        Me.lblPortraitTheme.Location = New System.Drawing.Point(22, 78)
        Me.lblPortraitTheme.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPortraitTheme.Name = "lblPortraitTheme"
        Me.lblPortraitTheme.Size = New System.Drawing.Size(79, 13)
        Me.lblPortraitTheme.TabIndex = 5
        Me.lblPortraitTheme.Text = "Portrait Theme:"
        '
        'grpTransition
        '
        Me.grpTransition.Controls.Add(Me.chkEaseOut)
        Me.grpTransition.Controls.Add(Me.chkEaseIn)
        Me.grpTransition.Controls.Add(Me.cboSubType)
        Me.grpTransition.Controls.Add(Me.lblSubtype)
        Me.grpTransition.Controls.Add(Me.lblSeconds)
        Me.grpTransition.Controls.Add(Me.lblTime)
        Me.grpTransition.Controls.Add(Me.txtTime)
        Me.grpTransition.Controls.Add(Me.cboTransitions)
        Me.grpTransition.Controls.Add(Me.lblType)
        Me.grpTransition.Location = New System.Drawing.Point(9, 124)
        Me.grpTransition.Margin = New System.Windows.Forms.Padding(2)
        Me.grpTransition.Name = "grpTransition"
        Me.grpTransition.Padding = New System.Windows.Forms.Padding(2)
        Me.grpTransition.Size = New System.Drawing.Size(305, 112)
        Me.grpTransition.TabIndex = 9
        Me.grpTransition.TabStop = False
        Me.grpTransition.Text = "Transition"
        '
        'chkEaseOut
        '
        Me.chkEaseOut.AutoSize = True
        Me.chkEaseOut.Location = New System.Drawing.Point(161, 89)
        Me.chkEaseOut.Margin = New System.Windows.Forms.Padding(2)
        Me.chkEaseOut.Name = "chkEaseOut"
        Me.chkEaseOut.Size = New System.Drawing.Size(70, 17)
        Me.chkEaseOut.TabIndex = 8
        Me.chkEaseOut.Text = "Ease Out"
        Me.chkEaseOut.UseVisualStyleBackColor = True
        '
        'chkEaseIn
        '
        Me.chkEaseIn.AutoSize = True
        Me.chkEaseIn.Location = New System.Drawing.Point(99, 89)
        Me.chkEaseIn.Margin = New System.Windows.Forms.Padding(2)
        Me.chkEaseIn.Name = "chkEaseIn"
        Me.chkEaseIn.Size = New System.Drawing.Size(62, 17)
        Me.chkEaseIn.TabIndex = 7
        Me.chkEaseIn.Text = "Ease In"
        Me.chkEaseIn.UseVisualStyleBackColor = True
        '
        'cboSubType
        '
        Me.cboSubType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubType.FormattingEnabled = True
        Me.cboSubType.Items.AddRange(New Object() {"None", "fromLeft", "fromRight", "fromTop", "fromBottom"})
        Me.cboSubType.Location = New System.Drawing.Point(99, 41)
        Me.cboSubType.Margin = New System.Windows.Forms.Padding(2)
        Me.cboSubType.Name = "cboSubType"
        Me.cboSubType.Size = New System.Drawing.Size(174, 21)
        Me.cboSubType.TabIndex = 3
        '
        'lblSubtype
        '
        Me.lblSubtype.AutoSize = True
        Me.lblSubtype.Location = New System.Drawing.Point(45, 44)
        Me.lblSubtype.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSubtype.Name = "lblSubtype"
        Me.lblSubtype.Size = New System.Drawing.Size(49, 13)
        Me.lblSubtype.TabIndex = 2
        Me.lblSubtype.Text = "Subtype:"
        '
        'lblSeconds
        '
        Me.lblSeconds.AutoSize = True
        Me.lblSeconds.Location = New System.Drawing.Point(167, 67)
        Me.lblSeconds.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSeconds.Name = "lblSeconds"
        Me.lblSeconds.Size = New System.Drawing.Size(47, 13)
        Me.lblSeconds.TabIndex = 6
        Me.lblSeconds.Text = "seconds"
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Location = New System.Drawing.Point(61, 67)
        Me.lblTime.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(33, 13)
        Me.lblTime.TabIndex = 4
        Me.lblTime.Text = "Time:"
        '
        'txtTime
        '
        Me.txtTime.Location = New System.Drawing.Point(99, 66)
        Me.txtTime.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(67, 20)
        Me.txtTime.TabIndex = 5
        Me.txtTime.Text = "1"
        '
        'cboTransitions
        '
        Me.cboTransitions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTransitions.FormattingEnabled = True
        Me.cboTransitions.Items.AddRange(New Object() {"None", "fade", "moveIn", "push", "reveal"})
        Me.cboTransitions.Location = New System.Drawing.Point(99, 17)
        Me.cboTransitions.Margin = New System.Windows.Forms.Padding(2)
        Me.cboTransitions.Name = "cboTransitions"
        Me.cboTransitions.Size = New System.Drawing.Size(174, 21)
        Me.cboTransitions.TabIndex = 1
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(60, 20)
        Me.lblType.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(34, 13)
        Me.lblType.TabIndex = 0
        Me.lblType.Text = "Type:"
        '
        'PageProperties
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(319, 286)
        Me.Controls.Add(Me.grpTransition)
        Me.Controls.Add(Me.cboLandscapeTheme)
        Me.Controls.Add(Me.lblLandscapeTheme)
        Me.Controls.Add(Me.cboPortraitTheme)
        Me.Controls.Add(Me.lblPortraitTheme)
        Me.Controls.Add(Me.chkStartPage)
        Me.Controls.Add(Me.txtPageJoin)
        Me.Controls.Add(Me.lblPageJoin)
        Me.Controls.Add(Me.txtPageName)
        Me.Controls.Add(Me.lblPageName)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PageProperties"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Page Properties: "
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpTransition.ResumeLayout(False)
        Me.grpTransition.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblPageName As System.Windows.Forms.Label
    Friend WithEvents txtPageName As System.Windows.Forms.TextBox
    Friend WithEvents txtPageJoin As System.Windows.Forms.TextBox
    Friend WithEvents lblPageJoin As System.Windows.Forms.Label
    Friend WithEvents chkStartPage As System.Windows.Forms.CheckBox
    Friend WithEvents cboLandscapeTheme As System.Windows.Forms.ComboBox
    Friend WithEvents lblLandscapeTheme As System.Windows.Forms.Label
    Friend WithEvents cboPortraitTheme As System.Windows.Forms.ComboBox
    Friend WithEvents lblPortraitTheme As System.Windows.Forms.Label
    Friend WithEvents grpTransition As System.Windows.Forms.GroupBox
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
    Friend WithEvents cboTransitions As System.Windows.Forms.ComboBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lblSeconds As System.Windows.Forms.Label
    Friend WithEvents cboSubType As System.Windows.Forms.ComboBox
    Friend WithEvents lblSubtype As System.Windows.Forms.Label
    Friend WithEvents chkEaseOut As System.Windows.Forms.CheckBox
    Friend WithEvents chkEaseIn As System.Windows.Forms.CheckBox

End Class
