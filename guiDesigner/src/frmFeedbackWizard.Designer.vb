<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeedbackWizard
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
        Me.lblDataOffVal = New System.Windows.Forms.Label
        Me.lblDataUnits = New System.Windows.Forms.Label
        Me.lblDataMaxVal = New System.Windows.Forms.Label
        Me.lblDataMaxValue = New System.Windows.Forms.Label
        Me.lblDataMinVal = New System.Windows.Forms.Label
        Me.lblDataMinValue = New System.Windows.Forms.Label
        Me.page2 = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblStep2 = New System.Windows.Forms.Label
        Me.lblDataTypeVal = New System.Windows.Forms.Label
        Me.lblDataType = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblDataNameVal = New System.Windows.Forms.Label
        Me.cboSystems = New System.Windows.Forms.ComboBox
        Me.lblHelp = New System.Windows.Forms.Label
        Me.page1 = New System.Windows.Forms.TabPage
        Me.treeSystems = New System.Windows.Forms.TreeView
        Me.btnSkip = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.tabPages = New System.Windows.Forms.TabControl
        Me.page3 = New System.Windows.Forms.TabPage
        Me.lblJoin = New System.Windows.Forms.Label
        Me.txtJoin = New System.Windows.Forms.TextBox
        Me.lblDataOnVal = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblDataName = New System.Windows.Forms.Label
        Me.lblStepData = New System.Windows.Forms.Label
        Me.page4 = New System.Windows.Forms.TabPage
        Me.txtValue = New System.Windows.Forms.TextBox
        Me.lblHeartbeatMsg = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.panelBtns = New System.Windows.Forms.Panel
        Me.panel3DLight = New System.Windows.Forms.Panel
        Me.panel3DDark = New System.Windows.Forms.Panel
        Me.page2.SuspendLayout()
        Me.page1.SuspendLayout()
        Me.tabPages.SuspendLayout()
        Me.page3.SuspendLayout()
        Me.page4.SuspendLayout()
        Me.panelBtns.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDataOffVal
        '
        Me.lblDataOffVal.Location = New System.Drawing.Point(77, 119)
        Me.lblDataOffVal.Name = "lblDataOffVal"
        Me.lblDataOffVal.Size = New System.Drawing.Size(231, 13)
        Me.lblDataOffVal.TabIndex = 18
        '
        'lblDataUnits
        '
        Me.lblDataUnits.AutoSize = True
        Me.lblDataUnits.Location = New System.Drawing.Point(17, 119)
        Me.lblDataUnits.Name = "lblDataUnits"
        Me.lblDataUnits.Size = New System.Drawing.Size(54, 13)
        Me.lblDataUnits.TabIndex = 17
        Me.lblDataUnits.Text = "Off Value:"
        '
        'lblDataMaxVal
        '
        Me.lblDataMaxVal.Location = New System.Drawing.Point(77, 97)
        Me.lblDataMaxVal.Name = "lblDataMaxVal"
        Me.lblDataMaxVal.Size = New System.Drawing.Size(231, 13)
        Me.lblDataMaxVal.TabIndex = 16
        Me.lblDataMaxVal.Text = "100"
        '
        'lblDataMaxValue
        '
        Me.lblDataMaxValue.AutoSize = True
        Me.lblDataMaxValue.Location = New System.Drawing.Point(11, 97)
        Me.lblDataMaxValue.Name = "lblDataMaxValue"
        Me.lblDataMaxValue.Size = New System.Drawing.Size(60, 13)
        Me.lblDataMaxValue.TabIndex = 15
        Me.lblDataMaxValue.Text = "Max Value:"
        '
        'lblDataMinVal
        '
        Me.lblDataMinVal.Location = New System.Drawing.Point(77, 75)
        Me.lblDataMinVal.Name = "lblDataMinVal"
        Me.lblDataMinVal.Size = New System.Drawing.Size(231, 13)
        Me.lblDataMinVal.TabIndex = 14
        Me.lblDataMinVal.Text = "0"
        '
        'lblDataMinValue
        '
        Me.lblDataMinValue.AutoSize = True
        Me.lblDataMinValue.Location = New System.Drawing.Point(14, 75)
        Me.lblDataMinValue.Name = "lblDataMinValue"
        Me.lblDataMinValue.Size = New System.Drawing.Size(57, 13)
        Me.lblDataMinValue.TabIndex = 13
        Me.lblDataMinValue.Text = "Min Value:"
        '
        'page2
        '
        Me.page2.Controls.Add(Me.Label5)
        Me.page2.Controls.Add(Me.txtName)
        Me.page2.Controls.Add(Me.Label4)
        Me.page2.Controls.Add(Me.lblStep2)
        Me.page2.Location = New System.Drawing.Point(4, 5)
        Me.page2.Name = "page2"
        Me.page2.Padding = New System.Windows.Forms.Padding(3)
        Me.page2.Size = New System.Drawing.Size(323, 259)
        Me.page2.TabIndex = 1
        Me.page2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(302, 87)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "NOTE: The command name must not be used as the name for any systems or macros in " & _
            "the project."
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(12, 47)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(298, 20)
        Me.txtName.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(189, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Enter a unique name for the feedback:"
        '
        'lblStep2
        '
        Me.lblStep2.AutoSize = True
        Me.lblStep2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep2.Location = New System.Drawing.Point(9, 8)
        Me.lblStep2.Name = "lblStep2"
        Me.lblStep2.Size = New System.Drawing.Size(44, 13)
        Me.lblStep2.TabIndex = 2
        Me.lblStep2.Text = "Step 2"
        '
        'lblDataTypeVal
        '
        Me.lblDataTypeVal.Location = New System.Drawing.Point(77, 53)
        Me.lblDataTypeVal.Name = "lblDataTypeVal"
        Me.lblDataTypeVal.Size = New System.Drawing.Size(231, 13)
        Me.lblDataTypeVal.TabIndex = 12
        Me.lblDataTypeVal.Text = "Digital"
        '
        'lblDataType
        '
        Me.lblDataType.AutoSize = True
        Me.lblDataType.Location = New System.Drawing.Point(11, 53)
        Me.lblDataType.Name = "lblDataType"
        Me.lblDataType.Size = New System.Drawing.Size(60, 13)
        Me.lblDataType.TabIndex = 11
        Me.lblDataType.Text = "Data Type:"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(241, 12)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        '
        'lblDataNameVal
        '
        Me.lblDataNameVal.Location = New System.Drawing.Point(77, 31)
        Me.lblDataNameVal.Name = "lblDataNameVal"
        Me.lblDataNameVal.Size = New System.Drawing.Size(231, 13)
        Me.lblDataNameVal.TabIndex = 10
        Me.lblDataNameVal.Text = "Data Name"
        '
        'cboSystems
        '
        Me.cboSystems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystems.FormattingEnabled = True
        Me.cboSystems.Location = New System.Drawing.Point(10, 105)
        Me.cboSystems.Name = "cboSystems"
        Me.cboSystems.Size = New System.Drawing.Size(303, 21)
        Me.cboSystems.TabIndex = 10
        '
        'lblHelp
        '
        Me.lblHelp.Location = New System.Drawing.Point(6, 190)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(302, 70)
        Me.lblHelp.TabIndex = 9
        Me.lblHelp.Text = "NOTE: The feedback name must not be used as the name for any systems, commands or" & _
            " macros in the project."
        '
        'page1
        '
        Me.page1.Controls.Add(Me.treeSystems)
        Me.page1.Controls.Add(Me.btnSkip)
        Me.page1.Controls.Add(Me.Label3)
        Me.page1.Controls.Add(Me.Label2)
        Me.page1.Controls.Add(Me.Label1)
        Me.page1.Controls.Add(Me.lblTitle)
        Me.page1.Location = New System.Drawing.Point(4, 5)
        Me.page1.Name = "page1"
        Me.page1.Padding = New System.Windows.Forms.Padding(3)
        Me.page1.Size = New System.Drawing.Size(323, 259)
        Me.page1.TabIndex = 0
        Me.page1.UseVisualStyleBackColor = True
        '
        'treeSystems
        '
        Me.treeSystems.Location = New System.Drawing.Point(12, 48)
        Me.treeSystems.Name = "treeSystems"
        Me.treeSystems.Size = New System.Drawing.Size(299, 122)
        Me.treeSystems.TabIndex = 7
        '
        'btnSkip
        '
        Me.btnSkip.Location = New System.Drawing.Point(11, 230)
        Me.btnSkip.Name = "btnSkip"
        Me.btnSkip.Size = New System.Drawing.Size(75, 23)
        Me.btnSkip.TabIndex = 6
        Me.btnSkip.Text = "Skip Wizard"
        Me.btnSkip.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 207)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(287, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Skip this wizard and enter all the feedback details manually."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 180)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "OR"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(246, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Select a feedback template from the system library:"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(9, 8)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(44, 13)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Step 1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 85)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(248, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Choose the existing system to add the feedback to:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(7, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(306, 71)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Once the feedback value is confirmed, the new feedback will be added to your proj" & _
            "ect under the selected system."
        '
        'tabPages
        '
        Me.tabPages.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tabPages.Controls.Add(Me.page1)
        Me.tabPages.Controls.Add(Me.page2)
        Me.tabPages.Controls.Add(Me.page3)
        Me.tabPages.Controls.Add(Me.page4)
        Me.tabPages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabPages.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tabPages.ItemSize = New System.Drawing.Size(1, 1)
        Me.tabPages.Location = New System.Drawing.Point(0, 0)
        Me.tabPages.Name = "tabPages"
        Me.tabPages.Padding = New System.Drawing.Point(0, 0)
        Me.tabPages.SelectedIndex = 0
        Me.tabPages.Size = New System.Drawing.Size(331, 268)
        Me.tabPages.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabPages.TabIndex = 5
        '
        'page3
        '
        Me.page3.Controls.Add(Me.lblJoin)
        Me.page3.Controls.Add(Me.txtJoin)
        Me.page3.Controls.Add(Me.lblDataOnVal)
        Me.page3.Controls.Add(Me.Label11)
        Me.page3.Controls.Add(Me.lblDataOffVal)
        Me.page3.Controls.Add(Me.lblDataUnits)
        Me.page3.Controls.Add(Me.lblDataMaxVal)
        Me.page3.Controls.Add(Me.lblDataMaxValue)
        Me.page3.Controls.Add(Me.lblDataMinVal)
        Me.page3.Controls.Add(Me.lblDataMinValue)
        Me.page3.Controls.Add(Me.lblDataTypeVal)
        Me.page3.Controls.Add(Me.lblDataType)
        Me.page3.Controls.Add(Me.lblDataNameVal)
        Me.page3.Controls.Add(Me.lblHelp)
        Me.page3.Controls.Add(Me.lblDataName)
        Me.page3.Controls.Add(Me.lblStepData)
        Me.page3.Location = New System.Drawing.Point(4, 5)
        Me.page3.Name = "page3"
        Me.page3.Size = New System.Drawing.Size(323, 259)
        Me.page3.TabIndex = 2
        Me.page3.UseVisualStyleBackColor = True
        '
        'lblJoin
        '
        Me.lblJoin.AutoSize = True
        Me.lblJoin.Location = New System.Drawing.Point(42, 164)
        Me.lblJoin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblJoin.Name = "lblJoin"
        Me.lblJoin.Size = New System.Drawing.Size(29, 13)
        Me.lblJoin.TabIndex = 21
        Me.lblJoin.Text = "Join:"
        '
        'txtJoin
        '
        Me.txtJoin.Location = New System.Drawing.Point(75, 161)
        Me.txtJoin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtJoin.Name = "txtJoin"
        Me.txtJoin.Size = New System.Drawing.Size(44, 20)
        Me.txtJoin.TabIndex = 22
        Me.txtJoin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDataOnVal
        '
        Me.lblDataOnVal.Location = New System.Drawing.Point(77, 141)
        Me.lblDataOnVal.Name = "lblDataOnVal"
        Me.lblDataOnVal.Size = New System.Drawing.Size(231, 13)
        Me.lblDataOnVal.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 141)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "On Value:"
        '
        'lblDataName
        '
        Me.lblDataName.AutoSize = True
        Me.lblDataName.Location = New System.Drawing.Point(7, 31)
        Me.lblDataName.Name = "lblDataName"
        Me.lblDataName.Size = New System.Drawing.Size(64, 13)
        Me.lblDataName.TabIndex = 7
        Me.lblDataName.Text = "Data Name:"
        '
        'lblStepData
        '
        Me.lblStepData.AutoSize = True
        Me.lblStepData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStepData.Location = New System.Drawing.Point(8, 9)
        Me.lblStepData.Name = "lblStepData"
        Me.lblStepData.Size = New System.Drawing.Size(167, 13)
        Me.lblStepData.TabIndex = 6
        Me.lblStepData.Text = "Step 3 - Enter feedback join"
        '
        'page4
        '
        Me.page4.Controls.Add(Me.cboSystems)
        Me.page4.Controls.Add(Me.Label7)
        Me.page4.Controls.Add(Me.Label6)
        Me.page4.Controls.Add(Me.txtValue)
        Me.page4.Controls.Add(Me.lblHeartbeatMsg)
        Me.page4.Controls.Add(Me.Label9)
        Me.page4.Controls.Add(Me.Label10)
        Me.page4.Location = New System.Drawing.Point(4, 5)
        Me.page4.Name = "page4"
        Me.page4.Size = New System.Drawing.Size(323, 259)
        Me.page4.TabIndex = 3
        Me.page4.UseVisualStyleBackColor = True
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(10, 54)
        Me.txtValue.Margin = New System.Windows.Forms.Padding(2)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(303, 20)
        Me.txtValue.TabIndex = 7
        '
        'lblHeartbeatMsg
        '
        Me.lblHeartbeatMsg.Location = New System.Drawing.Point(8, 213)
        Me.lblHeartbeatMsg.Name = "lblHeartbeatMsg"
        Me.lblHeartbeatMsg.Size = New System.Drawing.Size(305, 73)
        Me.lblHeartbeatMsg.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 31)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Confirm the feedback regex:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Step 4"
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBack.Enabled = False
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBack.Location = New System.Drawing.Point(81, 12)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(75, 23)
        Me.btnBack.TabIndex = 1
        Me.btnBack.Text = "< &Back"
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Enabled = False
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNext.Location = New System.Drawing.Point(157, 12)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 2
        Me.btnNext.Text = "&Next >"
        '
        'panelBtns
        '
        Me.panelBtns.Controls.Add(Me.btnCancel)
        Me.panelBtns.Controls.Add(Me.btnNext)
        Me.panelBtns.Controls.Add(Me.btnBack)
        Me.panelBtns.Controls.Add(Me.panel3DLight)
        Me.panelBtns.Controls.Add(Me.panel3DDark)
        Me.panelBtns.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelBtns.Location = New System.Drawing.Point(0, 268)
        Me.panelBtns.Name = "panelBtns"
        Me.panelBtns.Size = New System.Drawing.Size(331, 47)
        Me.panelBtns.TabIndex = 6
        '
        'panel3DLight
        '
        Me.panel3DLight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel3DLight.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.panel3DLight.Location = New System.Drawing.Point(0, 2)
        Me.panel3DLight.Name = "panel3DLight"
        Me.panel3DLight.Size = New System.Drawing.Size(331, 1)
        Me.panel3DLight.TabIndex = 0
        '
        'panel3DDark
        '
        Me.panel3DDark.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel3DDark.BackColor = System.Drawing.SystemColors.ControlDark
        Me.panel3DDark.Location = New System.Drawing.Point(0, 1)
        Me.panel3DDark.Name = "panel3DDark"
        Me.panel3DDark.Size = New System.Drawing.Size(331, 1)
        Me.panel3DDark.TabIndex = 2
        '
        'frmFeedbackWizard
        '
        Me.AcceptButton = Me.btnNext
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(331, 315)
        Me.Controls.Add(Me.tabPages)
        Me.Controls.Add(Me.panelBtns)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFeedbackWizard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Feedback Wizard"
        Me.page2.ResumeLayout(False)
        Me.page2.PerformLayout()
        Me.page1.ResumeLayout(False)
        Me.page1.PerformLayout()
        Me.tabPages.ResumeLayout(False)
        Me.page3.ResumeLayout(False)
        Me.page3.PerformLayout()
        Me.page4.ResumeLayout(False)
        Me.page4.PerformLayout()
        Me.panelBtns.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDataOffVal As System.Windows.Forms.Label
    Friend WithEvents lblDataUnits As System.Windows.Forms.Label
    Friend WithEvents lblDataMaxVal As System.Windows.Forms.Label
    Friend WithEvents lblDataMaxValue As System.Windows.Forms.Label
    Friend WithEvents lblDataMinVal As System.Windows.Forms.Label
    Friend WithEvents lblDataMinValue As System.Windows.Forms.Label
    Friend WithEvents page2 As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblStep2 As System.Windows.Forms.Label
    Friend WithEvents lblDataTypeVal As System.Windows.Forms.Label
    Friend WithEvents lblDataType As System.Windows.Forms.Label
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblDataNameVal As System.Windows.Forms.Label
    Friend WithEvents cboSystems As System.Windows.Forms.ComboBox
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents page1 As System.Windows.Forms.TabPage
    Friend WithEvents treeSystems As System.Windows.Forms.TreeView
    Friend WithEvents btnSkip As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tabPages As System.Windows.Forms.TabControl
    Friend WithEvents page3 As System.Windows.Forms.TabPage
    Friend WithEvents lblDataName As System.Windows.Forms.Label
    Friend WithEvents lblStepData As System.Windows.Forms.Label
    Friend WithEvents page4 As System.Windows.Forms.TabPage
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents lblHeartbeatMsg As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Protected Friend WithEvents btnBack As System.Windows.Forms.Button
    Protected Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents panelBtns As System.Windows.Forms.Panel
    Friend WithEvents panel3DLight As System.Windows.Forms.Panel
    Friend WithEvents panel3DDark As System.Windows.Forms.Panel
    Friend WithEvents lblDataOnVal As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblJoin As System.Windows.Forms.Label
    Friend WithEvents txtJoin As System.Windows.Forms.TextBox

End Class
