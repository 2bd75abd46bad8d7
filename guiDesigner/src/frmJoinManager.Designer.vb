<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJoinManager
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gridJoins = New System.Windows.Forms.DataGridView()
        Me.col1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.radDigital = New System.Windows.Forms.RadioButton()
        Me.radAnalog = New System.Windows.Forms.RadioButton()
        Me.radSerial = New System.Windows.Forms.RadioButton()
        Me.cMnuJoinManager = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPages = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClearJoins = New System.Windows.Forms.ToolStripMenuItem()
        Me.radList = New System.Windows.Forms.RadioButton()
        CType(Me.gridJoins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cMnuJoinManager.SuspendLayout()
        Me.SuspendLayout()
        '
        'gridJoins
        '
        Me.gridJoins.AllowUserToAddRows = False
        Me.gridJoins.AllowUserToDeleteRows = False
        Me.gridJoins.AllowUserToResizeColumns = False
        Me.gridJoins.AllowUserToResizeRows = False
        Me.gridJoins.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridJoins.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.gridJoins.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gridJoins.ColumnHeadersVisible = False
        Me.gridJoins.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col1, Me.col2, Me.col3, Me.col4, Me.col5})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridJoins.DefaultCellStyle = DataGridViewCellStyle5
        Me.gridJoins.Location = New System.Drawing.Point(12, 35)
        Me.gridJoins.MultiSelect = False
        Me.gridJoins.Name = "gridJoins"
        Me.gridJoins.ReadOnly = True
        Me.gridJoins.RowHeadersVisible = False
        Me.gridJoins.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.gridJoins.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.gridJoins.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.gridJoins.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.gridJoins.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.gridJoins.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.gridJoins.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.gridJoins.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gridJoins.Size = New System.Drawing.Size(229, 150)
        Me.gridJoins.TabIndex = 3
        '
        'col1
        '
        Me.col1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.col1.HeaderText = ""
        Me.col1.Name = "col1"
        Me.col1.ReadOnly = True
        Me.col1.Width = 40
        '
        'col2
        '
        Me.col2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.col2.HeaderText = ""
        Me.col2.Name = "col2"
        Me.col2.ReadOnly = True
        Me.col2.Width = 40
        '
        'col3
        '
        Me.col3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.col3.HeaderText = ""
        Me.col3.Name = "col3"
        Me.col3.ReadOnly = True
        Me.col3.Width = 40
        '
        'col4
        '
        Me.col4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.col4.HeaderText = ""
        Me.col4.Name = "col4"
        Me.col4.ReadOnly = True
        Me.col4.Width = 40
        '
        'col5
        '
        Me.col5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.col5.HeaderText = ""
        Me.col5.Name = "col5"
        Me.col5.ReadOnly = True
        Me.col5.Width = 40
        '
        'radDigital
        '
        Me.radDigital.AutoSize = True
        Me.radDigital.Checked = True
        Me.radDigital.Location = New System.Drawing.Point(12, 12)
        Me.radDigital.Name = "radDigital"
        Me.radDigital.Size = New System.Drawing.Size(54, 17)
        Me.radDigital.TabIndex = 0
        Me.radDigital.TabStop = True
        Me.radDigital.Text = "Digital"
        Me.radDigital.UseVisualStyleBackColor = True
        '
        'radAnalog
        '
        Me.radAnalog.AutoSize = True
        Me.radAnalog.Location = New System.Drawing.Point(72, 12)
        Me.radAnalog.Name = "radAnalog"
        Me.radAnalog.Size = New System.Drawing.Size(58, 17)
        Me.radAnalog.TabIndex = 1
        Me.radAnalog.Text = "Analog"
        Me.radAnalog.UseVisualStyleBackColor = True
        '
        'radSerial
        '
        Me.radSerial.AutoSize = True
        Me.radSerial.Location = New System.Drawing.Point(136, 12)
        Me.radSerial.Name = "radSerial"
        Me.radSerial.Size = New System.Drawing.Size(51, 17)
        Me.radSerial.TabIndex = 2
        Me.radSerial.Text = "Serial"
        Me.radSerial.UseVisualStyleBackColor = True
        '
        'cMnuJoinManager
        '
        Me.cMnuJoinManager.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPages, Me.mnuClearJoins})
        Me.cMnuJoinManager.Name = "cMnuJoinManager"
        Me.cMnuJoinManager.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.cMnuJoinManager.Size = New System.Drawing.Size(204, 48)
        '
        'mnuPages
        '
        Me.mnuPages.Name = "mnuPages"
        Me.mnuPages.Size = New System.Drawing.Size(203, 22)
        Me.mnuPages.Text = "Used on pages"
        '
        'mnuClearJoins
        '
        Me.mnuClearJoins.Name = "mnuClearJoins"
        Me.mnuClearJoins.Size = New System.Drawing.Size(203, 22)
        Me.mnuClearJoins.Text = "Clear join from objects..."
        '
        'radList
        '
        Me.radList.AutoSize = True
        Me.radList.Location = New System.Drawing.Point(193, 12)
        Me.radList.Name = "radList"
        Me.radList.Size = New System.Drawing.Size(41, 17)
        Me.radList.TabIndex = 4
        Me.radList.Text = "List"
        Me.radList.UseVisualStyleBackColor = True
        '
        'frmJoinManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(253, 199)
        Me.Controls.Add(Me.radList)
        Me.Controls.Add(Me.radSerial)
        Me.Controls.Add(Me.radAnalog)
        Me.Controls.Add(Me.radDigital)
        Me.Controls.Add(Me.gridJoins)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmJoinManager"
        Me.Text = "Join Manager"
        CType(Me.gridJoins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cMnuJoinManager.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents gridJoins As DataGridView
    Friend WithEvents radDigital As RadioButton
    Friend WithEvents radAnalog As RadioButton
    Friend WithEvents radSerial As RadioButton
    Friend WithEvents col1 As DataGridViewTextBoxColumn
    Friend WithEvents col2 As DataGridViewTextBoxColumn
    Friend WithEvents col3 As DataGridViewTextBoxColumn
    Friend WithEvents col4 As DataGridViewTextBoxColumn
    Friend WithEvents col5 As DataGridViewTextBoxColumn
    Friend WithEvents cMnuJoinManager As ContextMenuStrip
    Friend WithEvents mnuPages As ToolStripMenuItem
    Friend WithEvents mnuClearJoins As ToolStripMenuItem
    Friend WithEvents radList As RadioButton
End Class
