<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SubpageReferenceProperties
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
        Me.lblSubpageName = New System.Windows.Forms.Label()
        Me.txtSubpageName = New System.Windows.Forms.TextBox()
        Me.txtSubpageJoin = New System.Windows.Forms.TextBox()
        Me.lblSubpageJoin = New System.Windows.Forms.Label()
        Me.chkVisible = New System.Windows.Forms.CheckBox()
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
        Me.txtY = New System.Windows.Forms.TextBox()
        Me.lblY = New System.Windows.Forms.Label()
        Me.txtX = New System.Windows.Forms.TextBox()
        Me.lblX = New System.Windows.Forms.Label()
        Me.txtH = New System.Windows.Forms.TextBox()
        Me.lblH = New System.Windows.Forms.Label()
        Me.txtW = New System.Windows.Forms.TextBox()
        Me.lblW = New System.Windows.Forms.Label()
        Me.grpTransitionOut = New System.Windows.Forms.GroupBox()
        Me.chkEaseOut2 = New System.Windows.Forms.CheckBox()
        Me.chkEaseIn2 = New System.Windows.Forms.CheckBox()
        Me.cboSubTypeOut = New System.Windows.Forms.ComboBox()
        Me.lblSubtypeOut = New System.Windows.Forms.Label()
        Me.lblSecondsOut = New System.Windows.Forms.Label()
        Me.lblTimeOut = New System.Windows.Forms.Label()
        Me.txtTimeOut = New System.Windows.Forms.TextBox()
        Me.cboTransitionsOut = New System.Windows.Forms.ComboBox()
        Me.lblTypeOut = New System.Windows.Forms.Label()
        Me.chkClickThrough = New System.Windows.Forms.CheckBox()
        Me.chkTopMost = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpTransition.SuspendLayout()
        Me.grpTransitionOut.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(149, 339)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 16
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
        'lblSubpageName
        '
        Me.lblSubpageName.AutoSize = True
        Me.lblSubpageName.Location = New System.Drawing.Point(28, 10)
        Me.lblSubpageName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSubpageName.Name = "lblSubpageName"
        Me.lblSubpageName.Size = New System.Drawing.Size(38, 13)
        Me.lblSubpageName.TabIndex = 0
        Me.lblSubpageName.Text = "Name:"
        '
        'txtSubpageName
        '
        Me.txtSubpageName.Enabled = False
        Me.txtSubpageName.Location = New System.Drawing.Point(70, 7)
        Me.txtSubpageName.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSubpageName.Name = "txtSubpageName"
        Me.txtSubpageName.Size = New System.Drawing.Size(192, 20)
        Me.txtSubpageName.TabIndex = 1
        '
        'txtSubpageJoin
        '
        Me.txtSubpageJoin.Location = New System.Drawing.Point(70, 30)
        Me.txtSubpageJoin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSubpageJoin.Name = "txtSubpageJoin"
        Me.txtSubpageJoin.Size = New System.Drawing.Size(74, 20)
        Me.txtSubpageJoin.TabIndex = 3
        '
        'lblSubpageJoin
        '
        Me.lblSubpageJoin.AutoSize = True
        Me.lblSubpageJoin.Location = New System.Drawing.Point(5, 33)
        Me.lblSubpageJoin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSubpageJoin.Name = "lblSubpageJoin"
        Me.lblSubpageJoin.Size = New System.Drawing.Size(61, 13)
        Me.lblSubpageJoin.TabIndex = 2
        Me.lblSubpageJoin.Text = "Digital Join:"
        '
        'chkVisible
        '
        Me.chkVisible.AutoSize = True
        Me.chkVisible.Location = New System.Drawing.Point(148, 32)
        Me.chkVisible.Margin = New System.Windows.Forms.Padding(2)
        Me.chkVisible.Name = "chkVisible"
        Me.chkVisible.Size = New System.Drawing.Size(132, 17)
        Me.chkVisible.TabIndex = 4
        Me.chkVisible.Text = "Visible in guiDesigner?"
        Me.chkVisible.UseVisualStyleBackColor = True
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
        Me.grpTransition.Location = New System.Drawing.Point(8, 97)
        Me.grpTransition.Margin = New System.Windows.Forms.Padding(2)
        Me.grpTransition.Name = "grpTransition"
        Me.grpTransition.Padding = New System.Windows.Forms.Padding(2)
        Me.grpTransition.Size = New System.Drawing.Size(285, 112)
        Me.grpTransition.TabIndex = 14
        Me.grpTransition.TabStop = False
        Me.grpTransition.Text = "Transition In"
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
        'txtY
        '
        Me.txtY.Location = New System.Drawing.Point(123, 53)
        Me.txtY.Margin = New System.Windows.Forms.Padding(2)
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(30, 20)
        Me.txtY.TabIndex = 8
        Me.txtY.Text = "0"
        Me.txtY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblY
        '
        Me.lblY.AutoSize = True
        Me.lblY.Location = New System.Drawing.Point(103, 56)
        Me.lblY.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(17, 13)
        Me.lblY.TabIndex = 7
        Me.lblY.Text = "Y:"
        '
        'txtX
        '
        Me.txtX.Location = New System.Drawing.Point(70, 53)
        Me.txtX.Margin = New System.Windows.Forms.Padding(2)
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(30, 20)
        Me.txtX.TabIndex = 6
        Me.txtX.Text = "0"
        Me.txtX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblX
        '
        Me.lblX.AutoSize = True
        Me.lblX.Location = New System.Drawing.Point(49, 56)
        Me.lblX.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(17, 13)
        Me.lblX.TabIndex = 5
        Me.lblX.Text = "X:"
        '
        'txtH
        '
        Me.txtH.Enabled = False
        Me.txtH.Location = New System.Drawing.Point(234, 53)
        Me.txtH.Margin = New System.Windows.Forms.Padding(2)
        Me.txtH.Name = "txtH"
        Me.txtH.Size = New System.Drawing.Size(30, 20)
        Me.txtH.TabIndex = 12
        Me.txtH.Text = "0"
        Me.txtH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblH
        '
        Me.lblH.AutoSize = True
        Me.lblH.Location = New System.Drawing.Point(213, 56)
        Me.lblH.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblH.Name = "lblH"
        Me.lblH.Size = New System.Drawing.Size(18, 13)
        Me.lblH.TabIndex = 11
        Me.lblH.Text = "H:"
        '
        'txtW
        '
        Me.txtW.Enabled = False
        Me.txtW.Location = New System.Drawing.Point(180, 53)
        Me.txtW.Margin = New System.Windows.Forms.Padding(2)
        Me.txtW.Name = "txtW"
        Me.txtW.Size = New System.Drawing.Size(30, 20)
        Me.txtW.TabIndex = 10
        Me.txtW.Text = "0"
        Me.txtW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblW
        '
        Me.lblW.AutoSize = True
        Me.lblW.Location = New System.Drawing.Point(156, 56)
        Me.lblW.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblW.Name = "lblW"
        Me.lblW.Size = New System.Drawing.Size(21, 13)
        Me.lblW.TabIndex = 9
        Me.lblW.Text = "W:"
        '
        'grpTransitionOut
        '
        Me.grpTransitionOut.Controls.Add(Me.chkEaseOut2)
        Me.grpTransitionOut.Controls.Add(Me.chkEaseIn2)
        Me.grpTransitionOut.Controls.Add(Me.cboSubTypeOut)
        Me.grpTransitionOut.Controls.Add(Me.lblSubtypeOut)
        Me.grpTransitionOut.Controls.Add(Me.lblSecondsOut)
        Me.grpTransitionOut.Controls.Add(Me.lblTimeOut)
        Me.grpTransitionOut.Controls.Add(Me.txtTimeOut)
        Me.grpTransitionOut.Controls.Add(Me.cboTransitionsOut)
        Me.grpTransitionOut.Controls.Add(Me.lblTypeOut)
        Me.grpTransitionOut.Location = New System.Drawing.Point(8, 213)
        Me.grpTransitionOut.Margin = New System.Windows.Forms.Padding(2)
        Me.grpTransitionOut.Name = "grpTransitionOut"
        Me.grpTransitionOut.Padding = New System.Windows.Forms.Padding(2)
        Me.grpTransitionOut.Size = New System.Drawing.Size(285, 112)
        Me.grpTransitionOut.TabIndex = 15
        Me.grpTransitionOut.TabStop = False
        Me.grpTransitionOut.Text = "Transition Out"
        '
        'chkEaseOut2
        '
        Me.chkEaseOut2.AutoSize = True
        Me.chkEaseOut2.Location = New System.Drawing.Point(161, 89)
        Me.chkEaseOut2.Margin = New System.Windows.Forms.Padding(2)
        Me.chkEaseOut2.Name = "chkEaseOut2"
        Me.chkEaseOut2.Size = New System.Drawing.Size(70, 17)
        Me.chkEaseOut2.TabIndex = 8
        Me.chkEaseOut2.Text = "Ease Out"
        Me.chkEaseOut2.UseVisualStyleBackColor = True
        '
        'chkEaseIn2
        '
        Me.chkEaseIn2.AutoSize = True
        Me.chkEaseIn2.Location = New System.Drawing.Point(99, 89)
        Me.chkEaseIn2.Margin = New System.Windows.Forms.Padding(2)
        Me.chkEaseIn2.Name = "chkEaseIn2"
        Me.chkEaseIn2.Size = New System.Drawing.Size(62, 17)
        Me.chkEaseIn2.TabIndex = 7
        Me.chkEaseIn2.Text = "Ease In"
        Me.chkEaseIn2.UseVisualStyleBackColor = True
        '
        'cboSubTypeOut
        '
        Me.cboSubTypeOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubTypeOut.FormattingEnabled = True
        Me.cboSubTypeOut.Items.AddRange(New Object() {"None", "fromLeft", "fromRight", "fromTop", "fromBottom"})
        Me.cboSubTypeOut.Location = New System.Drawing.Point(99, 41)
        Me.cboSubTypeOut.Margin = New System.Windows.Forms.Padding(2)
        Me.cboSubTypeOut.Name = "cboSubTypeOut"
        Me.cboSubTypeOut.Size = New System.Drawing.Size(174, 21)
        Me.cboSubTypeOut.TabIndex = 3
        '
        'lblSubtypeOut
        '
        Me.lblSubtypeOut.AutoSize = True
        Me.lblSubtypeOut.Location = New System.Drawing.Point(45, 44)
        Me.lblSubtypeOut.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSubtypeOut.Name = "lblSubtypeOut"
        Me.lblSubtypeOut.Size = New System.Drawing.Size(49, 13)
        Me.lblSubtypeOut.TabIndex = 2
        Me.lblSubtypeOut.Text = "Subtype:"
        '
        'lblSecondsOut
        '
        Me.lblSecondsOut.AutoSize = True
        Me.lblSecondsOut.Location = New System.Drawing.Point(167, 67)
        Me.lblSecondsOut.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSecondsOut.Name = "lblSecondsOut"
        Me.lblSecondsOut.Size = New System.Drawing.Size(47, 13)
        Me.lblSecondsOut.TabIndex = 6
        Me.lblSecondsOut.Text = "seconds"
        '
        'lblTimeOut
        '
        Me.lblTimeOut.AutoSize = True
        Me.lblTimeOut.Location = New System.Drawing.Point(61, 67)
        Me.lblTimeOut.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTimeOut.Name = "lblTimeOut"
        Me.lblTimeOut.Size = New System.Drawing.Size(33, 13)
        Me.lblTimeOut.TabIndex = 4
        Me.lblTimeOut.Text = "Time:"
        '
        'txtTimeOut
        '
        Me.txtTimeOut.Location = New System.Drawing.Point(99, 66)
        Me.txtTimeOut.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTimeOut.Name = "txtTimeOut"
        Me.txtTimeOut.Size = New System.Drawing.Size(67, 20)
        Me.txtTimeOut.TabIndex = 5
        Me.txtTimeOut.Text = "1"
        '
        'cboTransitionsOut
        '
        Me.cboTransitionsOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTransitionsOut.FormattingEnabled = True
        Me.cboTransitionsOut.Items.AddRange(New Object() {"None", "fade", "moveIn", "push", "reveal"})
        Me.cboTransitionsOut.Location = New System.Drawing.Point(99, 17)
        Me.cboTransitionsOut.Margin = New System.Windows.Forms.Padding(2)
        Me.cboTransitionsOut.Name = "cboTransitionsOut"
        Me.cboTransitionsOut.Size = New System.Drawing.Size(174, 21)
        Me.cboTransitionsOut.TabIndex = 1
        '
        'lblTypeOut
        '
        Me.lblTypeOut.AutoSize = True
        Me.lblTypeOut.Location = New System.Drawing.Point(60, 20)
        Me.lblTypeOut.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTypeOut.Name = "lblTypeOut"
        Me.lblTypeOut.Size = New System.Drawing.Size(34, 13)
        Me.lblTypeOut.TabIndex = 0
        Me.lblTypeOut.Text = "Type:"
        '
        'chkClickThrough
        '
        Me.chkClickThrough.AutoSize = True
        Me.chkClickThrough.Location = New System.Drawing.Point(70, 77)
        Me.chkClickThrough.Margin = New System.Windows.Forms.Padding(2)
        Me.chkClickThrough.Name = "chkClickThrough"
        Me.chkClickThrough.Size = New System.Drawing.Size(92, 17)
        Me.chkClickThrough.TabIndex = 13
        Me.chkClickThrough.Text = "Click Through"
        Me.chkClickThrough.UseVisualStyleBackColor = True
        '
        'chkTopMost
        '
        Me.chkTopMost.AutoSize = True
        Me.chkTopMost.Location = New System.Drawing.Point(166, 77)
        Me.chkTopMost.Margin = New System.Windows.Forms.Padding(2)
        Me.chkTopMost.Name = "chkTopMost"
        Me.chkTopMost.Size = New System.Drawing.Size(98, 17)
        Me.chkTopMost.TabIndex = 17
        Me.chkTopMost.Text = "Always On Top"
        Me.chkTopMost.UseVisualStyleBackColor = True
        '
        'SubpageReferenceProperties
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(301, 379)
        Me.Controls.Add(Me.chkTopMost)
        Me.Controls.Add(Me.chkClickThrough)
        Me.Controls.Add(Me.grpTransitionOut)
        Me.Controls.Add(Me.txtH)
        Me.Controls.Add(Me.lblH)
        Me.Controls.Add(Me.txtW)
        Me.Controls.Add(Me.lblW)
        Me.Controls.Add(Me.txtY)
        Me.Controls.Add(Me.lblY)
        Me.Controls.Add(Me.txtX)
        Me.Controls.Add(Me.lblX)
        Me.Controls.Add(Me.grpTransition)
        Me.Controls.Add(Me.chkVisible)
        Me.Controls.Add(Me.txtSubpageJoin)
        Me.Controls.Add(Me.lblSubpageJoin)
        Me.Controls.Add(Me.txtSubpageName)
        Me.Controls.Add(Me.lblSubpageName)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SubpageReferenceProperties"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Subpage Reference Properties: "
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpTransition.ResumeLayout(False)
        Me.grpTransition.PerformLayout()
        Me.grpTransitionOut.ResumeLayout(False)
        Me.grpTransitionOut.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblSubpageName As System.Windows.Forms.Label
    Friend WithEvents txtSubpageName As System.Windows.Forms.TextBox
    Friend WithEvents txtSubpageJoin As System.Windows.Forms.TextBox
    Friend WithEvents lblSubpageJoin As System.Windows.Forms.Label
    Friend WithEvents chkVisible As System.Windows.Forms.CheckBox
    Friend WithEvents grpTransition As System.Windows.Forms.GroupBox
    Friend WithEvents chkEaseOut As System.Windows.Forms.CheckBox
    Friend WithEvents chkEaseIn As System.Windows.Forms.CheckBox
    Friend WithEvents cboSubType As System.Windows.Forms.ComboBox
    Friend WithEvents lblSubtype As System.Windows.Forms.Label
    Friend WithEvents lblSeconds As System.Windows.Forms.Label
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
    Friend WithEvents cboTransitions As System.Windows.Forms.ComboBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents txtY As System.Windows.Forms.TextBox
    Friend WithEvents lblY As System.Windows.Forms.Label
    Friend WithEvents txtX As System.Windows.Forms.TextBox
    Friend WithEvents lblX As System.Windows.Forms.Label
    Friend WithEvents txtH As System.Windows.Forms.TextBox
    Friend WithEvents lblH As System.Windows.Forms.Label
    Friend WithEvents txtW As System.Windows.Forms.TextBox
    Friend WithEvents lblW As System.Windows.Forms.Label
    Friend WithEvents grpTransitionOut As System.Windows.Forms.GroupBox
    Friend WithEvents chkEaseOut2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEaseIn2 As System.Windows.Forms.CheckBox
    Friend WithEvents cboSubTypeOut As System.Windows.Forms.ComboBox
    Friend WithEvents lblSubtypeOut As System.Windows.Forms.Label
    Friend WithEvents lblSecondsOut As System.Windows.Forms.Label
    Friend WithEvents lblTimeOut As System.Windows.Forms.Label
    Friend WithEvents txtTimeOut As System.Windows.Forms.TextBox
    Friend WithEvents cboTransitionsOut As System.Windows.Forms.ComboBox
    Friend WithEvents lblTypeOut As System.Windows.Forms.Label
    Friend WithEvents chkClickThrough As System.Windows.Forms.CheckBox
    Friend WithEvents chkTopMost As System.Windows.Forms.CheckBox

End Class
