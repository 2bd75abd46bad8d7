<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegexTester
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblRegex = New System.Windows.Forms.Label()
        Me.cboRegex = New System.Windows.Forms.ComboBox()
        Me.lblFeedback = New System.Windows.Forms.Label()
        Me.txtTestData = New System.Windows.Forms.TextBox()
        Me.gridMatches = New System.Windows.Forms.DataGridView()
        Me.colNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblMatches = New System.Windows.Forms.Label()
        Me.status = New System.Windows.Forms.StatusStrip()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        CType(Me.gridMatches, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.status.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblRegex
        '
        Me.lblRegex.AutoSize = True
        Me.lblRegex.Location = New System.Drawing.Point(28, 10)
        Me.lblRegex.Name = "lblRegex"
        Me.lblRegex.Size = New System.Drawing.Size(41, 13)
        Me.lblRegex.TabIndex = 1
        Me.lblRegex.Text = "Regex:"
        '
        'cboRegex
        '
        Me.cboRegex.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboRegex.FormattingEnabled = True
        Me.cboRegex.Location = New System.Drawing.Point(75, 7)
        Me.cboRegex.Name = "cboRegex"
        Me.cboRegex.Size = New System.Drawing.Size(231, 21)
        Me.cboRegex.TabIndex = 2
        '
        'lblFeedback
        '
        Me.lblFeedback.AutoSize = True
        Me.lblFeedback.Location = New System.Drawing.Point(12, 37)
        Me.lblFeedback.Name = "lblFeedback"
        Me.lblFeedback.Size = New System.Drawing.Size(57, 13)
        Me.lblFeedback.TabIndex = 3
        Me.lblFeedback.Text = "Test Data:"
        '
        'txtTestData
        '
        Me.txtTestData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTestData.Location = New System.Drawing.Point(75, 34)
        Me.txtTestData.Multiline = True
        Me.txtTestData.Name = "txtTestData"
        Me.txtTestData.Size = New System.Drawing.Size(231, 72)
        Me.txtTestData.TabIndex = 4
        '
        'gridMatches
        '
        Me.gridMatches.AllowUserToAddRows = False
        Me.gridMatches.AllowUserToDeleteRows = False
        Me.gridMatches.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridMatches.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridMatches.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridMatches.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridMatches.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNumber, Me.colData})
        Me.gridMatches.Location = New System.Drawing.Point(12, 21)
        Me.gridMatches.MultiSelect = False
        Me.gridMatches.Name = "gridMatches"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.gridMatches.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.gridMatches.RowHeadersVisible = False
        Me.gridMatches.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridMatches.Size = New System.Drawing.Size(294, 149)
        Me.gridMatches.TabIndex = 5
        '
        'colNumber
        '
        Me.colNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colNumber.FillWeight = 52.79188!
        Me.colNumber.HeaderText = "Group No."
        Me.colNumber.MinimumWidth = 20
        Me.colNumber.Name = "colNumber"
        Me.colNumber.Width = 65
        '
        'colData
        '
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colData.DefaultCellStyle = DataGridViewCellStyle2
        Me.colData.FillWeight = 77.20812!
        Me.colData.HeaderText = "Matched Data"
        Me.colData.Name = "colData"
        '
        'lblMatches
        '
        Me.lblMatches.AutoSize = True
        Me.lblMatches.Location = New System.Drawing.Point(9, 5)
        Me.lblMatches.Name = "lblMatches"
        Me.lblMatches.Size = New System.Drawing.Size(90, 13)
        Me.lblMatches.TabIndex = 6
        Me.lblMatches.Text = "Captured Groups:"
        '
        'status
        '
        Me.status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus})
        Me.status.Location = New System.Drawing.Point(0, 291)
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(318, 22)
        Me.status.TabIndex = 7
        Me.status.Text = "StatusStrip1"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(303, 17)
        Me.lblStatus.Spring = True
        Me.lblStatus.Text = "Start by entering both regex and test data..."
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 2)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.cboRegex)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblRegex)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblFeedback)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtTestData)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.gridMatches)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblMatches)
        Me.SplitContainer1.Size = New System.Drawing.Size(318, 286)
        Me.SplitContainer1.SplitterDistance = 109
        Me.SplitContainer1.TabIndex = 8
        '
        'frmRegexTester
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(318, 313)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.status)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(238, 155)
        Me.Name = "frmRegexTester"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Regex Tester"
        CType(Me.gridMatches, System.ComponentModel.ISupportInitialize).EndInit()
        Me.status.ResumeLayout(False)
        Me.status.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblRegex As System.Windows.Forms.Label
    Friend WithEvents cboRegex As System.Windows.Forms.ComboBox
    Friend WithEvents lblFeedback As System.Windows.Forms.Label
    Friend WithEvents txtTestData As System.Windows.Forms.TextBox
    Friend WithEvents gridMatches As System.Windows.Forms.DataGridView
    Friend WithEvents lblMatches As System.Windows.Forms.Label
    Friend WithEvents status As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents colNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
End Class
