<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThemeLibrary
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThemeLibrary))
		Dim TreeNodeAdvStyleInfo1 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo()
		Me.tabLibrary = New System.Windows.Forms.TabControl()
		Me.tabLocal = New System.Windows.Forms.TabPage()
		Me.splitLocal = New System.Windows.Forms.SplitContainer()
		Me.treeLocalThemes = New Syncfusion.Windows.Forms.Tools.TreeViewAdv()
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
		Me.btnRefreshLocal = New System.Windows.Forms.ToolStripButton()
		Me.btnThemesFolder = New System.Windows.Forms.ToolStripButton()
		Me.PreviewHost = New System.Windows.Forms.Integration.ElementHost()
		Me.panelForm = New System.Windows.Forms.Panel()
		Me.lblPreview = New System.Windows.Forms.Label()
		Me.lblLastModDate = New System.Windows.Forms.Label()
		Me.lblLastMod = New System.Windows.Forms.Label()
		Me.lblAuthorName = New System.Windows.Forms.Label()
		Me.lblAuthor = New System.Windows.Forms.Label()
		Me.lblDesignName = New System.Windows.Forms.Label()
		Me.lblDesign = New System.Windows.Forms.Label()
		Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel()
		Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel()
		Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel()
		Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel()
		Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel()
		Me.tabLibrary.SuspendLayout()
		Me.tabLocal.SuspendLayout()
		CType(Me.splitLocal, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.splitLocal.Panel1.SuspendLayout()
		Me.splitLocal.Panel2.SuspendLayout()
		Me.splitLocal.SuspendLayout()
		CType(Me.treeLocalThemes, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ToolStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'tabLibrary
		'
		Me.tabLibrary.Controls.Add(Me.tabLocal)
		Me.tabLibrary.Dock = System.Windows.Forms.DockStyle.Fill
		Me.tabLibrary.Location = New System.Drawing.Point(0, 0)
		Me.tabLibrary.Name = "tabLibrary"
		Me.tabLibrary.SelectedIndex = 0
		Me.tabLibrary.Size = New System.Drawing.Size(584, 301)
		Me.tabLibrary.TabIndex = 0
		'
		'tabLocal
		'
		Me.tabLocal.Controls.Add(Me.splitLocal)
		Me.tabLocal.Location = New System.Drawing.Point(4, 22)
		Me.tabLocal.Name = "tabLocal"
		Me.tabLocal.Padding = New System.Windows.Forms.Padding(3)
		Me.tabLocal.Size = New System.Drawing.Size(576, 275)
		Me.tabLocal.TabIndex = 0
		Me.tabLocal.Text = "My Library"
		Me.tabLocal.UseVisualStyleBackColor = True
		'
		'splitLocal
		'
		Me.splitLocal.Dock = System.Windows.Forms.DockStyle.Fill
		Me.splitLocal.Location = New System.Drawing.Point(3, 3)
		Me.splitLocal.Name = "splitLocal"
		'
		'splitLocal.Panel1
		'
		Me.splitLocal.Panel1.Controls.Add(Me.treeLocalThemes)
		Me.splitLocal.Panel1.Controls.Add(Me.ToolStrip1)
		'
		'splitLocal.Panel2
		'
		Me.splitLocal.Panel2.Controls.Add(Me.PreviewHost)
		Me.splitLocal.Panel2.Controls.Add(Me.panelForm)
		Me.splitLocal.Panel2.Controls.Add(Me.lblPreview)
		Me.splitLocal.Panel2.Controls.Add(Me.lblLastModDate)
		Me.splitLocal.Panel2.Controls.Add(Me.lblLastMod)
		Me.splitLocal.Panel2.Controls.Add(Me.lblAuthorName)
		Me.splitLocal.Panel2.Controls.Add(Me.lblAuthor)
		Me.splitLocal.Panel2.Controls.Add(Me.lblDesignName)
		Me.splitLocal.Panel2.Controls.Add(Me.lblDesign)
		Me.splitLocal.Size = New System.Drawing.Size(570, 269)
		Me.splitLocal.SplitterDistance = 172
		Me.splitLocal.TabIndex = 0
		'
		'treeLocalThemes
		'
		TreeNodeAdvStyleInfo1.EnsureDefaultOptionedChild = True
		Me.treeLocalThemes.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo1)})
		Me.treeLocalThemes.Border3DStyle = System.Windows.Forms.Border3DStyle.SunkenInner
		Me.treeLocalThemes.Dock = System.Windows.Forms.DockStyle.Fill
		Me.treeLocalThemes.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.treeLocalThemes.HelpTextControl.Location = New System.Drawing.Point(0, 0)
		Me.treeLocalThemes.HelpTextControl.Name = "helpText"
		Me.treeLocalThemes.HelpTextControl.Size = New System.Drawing.Size(49, 15)
		Me.treeLocalThemes.HelpTextControl.TabIndex = 0
		Me.treeLocalThemes.HelpTextControl.Text = "help text"
		Me.treeLocalThemes.Location = New System.Drawing.Point(0, 25)
		Me.treeLocalThemes.Name = "treeLocalThemes"
		Me.treeLocalThemes.Size = New System.Drawing.Size(172, 244)
		Me.treeLocalThemes.TabIndex = 4
		Me.treeLocalThemes.Text = "Themes"
		Me.treeLocalThemes.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
		Me.treeLocalThemes.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.treeLocalThemes.ToolTipControl.Location = New System.Drawing.Point(0, 0)
		Me.treeLocalThemes.ToolTipControl.Name = "toolTip"
		Me.treeLocalThemes.ToolTipControl.Size = New System.Drawing.Size(41, 15)
		Me.treeLocalThemes.ToolTipControl.TabIndex = 1
		Me.treeLocalThemes.ToolTipControl.Text = "toolTip"
		'
		'ToolStrip1
		'
		Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefreshLocal, Me.btnThemesFolder})
		Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.ToolStrip1.Size = New System.Drawing.Size(172, 25)
		Me.ToolStrip1.TabIndex = 5
		Me.ToolStrip1.Text = "ToolStrip1"
		'
		'btnRefreshLocal
		'
		Me.btnRefreshLocal.BackColor = System.Drawing.Color.Transparent
		Me.btnRefreshLocal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.btnRefreshLocal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnRefreshLocal.Image = CType(resources.GetObject("btnRefreshLocal.Image"), System.Drawing.Image)
		Me.btnRefreshLocal.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.btnRefreshLocal.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.btnRefreshLocal.Name = "btnRefreshLocal"
		Me.btnRefreshLocal.Size = New System.Drawing.Size(26, 22)
		Me.btnRefreshLocal.Text = "Refresh Library From Disk"
		'
		'btnThemesFolder
		'
		Me.btnThemesFolder.BackColor = System.Drawing.Color.Transparent
		Me.btnThemesFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.btnThemesFolder.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnThemesFolder.Image = CType(resources.GetObject("btnThemesFolder.Image"), System.Drawing.Image)
		Me.btnThemesFolder.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.btnThemesFolder.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.btnThemesFolder.Name = "btnThemesFolder"
		Me.btnThemesFolder.Size = New System.Drawing.Size(26, 22)
		Me.btnThemesFolder.Text = "Open Theme Library Folder"
		'
		'PreviewHost
		'
		Me.PreviewHost.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.PreviewHost.BackColor = System.Drawing.SystemColors.ControlDark
		Me.PreviewHost.Location = New System.Drawing.Point(87, 63)
		Me.PreviewHost.Name = "PreviewHost"
		Me.PreviewHost.Size = New System.Drawing.Size(300, 200)
		Me.PreviewHost.TabIndex = 47
		Me.PreviewHost.Text = "ElementHost1"
		Me.PreviewHost.Child = Nothing
		'
		'panelForm
		'
		Me.panelForm.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.panelForm.BackColor = System.Drawing.SystemColors.ControlDark
		Me.panelForm.Location = New System.Drawing.Point(87, 63)
		Me.panelForm.Name = "panelForm"
		Me.panelForm.Size = New System.Drawing.Size(300, 200)
		Me.panelForm.TabIndex = 49
		Me.panelForm.Visible = False
		'
		'lblPreview
		'
		Me.lblPreview.AutoSize = True
		Me.lblPreview.Location = New System.Drawing.Point(5, 63)
		Me.lblPreview.Name = "lblPreview"
		Me.lblPreview.Size = New System.Drawing.Size(71, 39)
		Me.lblPreview.TabIndex = 48
		Me.lblPreview.Text = "Live Preview:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(try clicking" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "objects)"
		Me.lblPreview.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblLastModDate
		'
		Me.lblLastModDate.AutoSize = True
		Me.lblLastModDate.Location = New System.Drawing.Point(84, 41)
		Me.lblLastModDate.Name = "lblLastModDate"
		Me.lblLastModDate.Size = New System.Drawing.Size(30, 13)
		Me.lblLastModDate.TabIndex = 10
		Me.lblLastModDate.Text = "Date"
		'
		'lblLastMod
		'
		Me.lblLastMod.AutoSize = True
		Me.lblLastMod.Location = New System.Drawing.Point(5, 41)
		Me.lblLastMod.Name = "lblLastMod"
		Me.lblLastMod.Size = New System.Drawing.Size(73, 13)
		Me.lblLastMod.TabIndex = 9
		Me.lblLastMod.Text = "Last Modified:"
		'
		'lblAuthorName
		'
		Me.lblAuthorName.AutoSize = True
		Me.lblAuthorName.Location = New System.Drawing.Point(84, 23)
		Me.lblAuthorName.Name = "lblAuthorName"
		Me.lblAuthorName.Size = New System.Drawing.Size(82, 13)
		Me.lblAuthorName.TabIndex = 7
		Me.lblAuthorName.Text = "Company Name"
		'
		'lblAuthor
		'
		Me.lblAuthor.AutoSize = True
		Me.lblAuthor.Location = New System.Drawing.Point(37, 23)
		Me.lblAuthor.Name = "lblAuthor"
		Me.lblAuthor.Size = New System.Drawing.Size(41, 13)
		Me.lblAuthor.TabIndex = 6
		Me.lblAuthor.Text = "Author:"
		'
		'lblDesignName
		'
		Me.lblDesignName.AutoSize = True
		Me.lblDesignName.Location = New System.Drawing.Point(84, 5)
		Me.lblDesignName.Name = "lblDesignName"
		Me.lblDesignName.Size = New System.Drawing.Size(40, 13)
		Me.lblDesignName.TabIndex = 5
		Me.lblDesignName.Text = "Design"
		'
		'lblDesign
		'
		Me.lblDesign.AutoSize = True
		Me.lblDesign.Location = New System.Drawing.Point(4, 5)
		Me.lblDesign.Name = "lblDesign"
		Me.lblDesign.Size = New System.Drawing.Size(74, 13)
		Me.lblDesign.TabIndex = 4
		Me.lblDesign.Text = "Design Name:"
		'
		'BottomToolStripPanel
		'
		Me.BottomToolStripPanel.Location = New System.Drawing.Point(0, 0)
		Me.BottomToolStripPanel.Name = "BottomToolStripPanel"
		Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
		Me.BottomToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.BottomToolStripPanel.Size = New System.Drawing.Size(0, 0)
		'
		'TopToolStripPanel
		'
		Me.TopToolStripPanel.Location = New System.Drawing.Point(0, 0)
		Me.TopToolStripPanel.Name = "TopToolStripPanel"
		Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
		Me.TopToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
		Me.TopToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.TopToolStripPanel.Size = New System.Drawing.Size(0, 0)
		'
		'RightToolStripPanel
		'
		Me.RightToolStripPanel.Location = New System.Drawing.Point(0, 0)
		Me.RightToolStripPanel.Name = "RightToolStripPanel"
		Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
		Me.RightToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.RightToolStripPanel.Size = New System.Drawing.Size(0, 0)
		'
		'LeftToolStripPanel
		'
		Me.LeftToolStripPanel.Location = New System.Drawing.Point(0, 0)
		Me.LeftToolStripPanel.Name = "LeftToolStripPanel"
		Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
		Me.LeftToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.LeftToolStripPanel.Size = New System.Drawing.Size(0, 0)
		'
		'ContentPanel
		'
		Me.ContentPanel.Size = New System.Drawing.Size(204, 340)
		'
		'frmThemeLibrary
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(584, 301)
		Me.Controls.Add(Me.tabLibrary)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.Name = "frmThemeLibrary"
		Me.Text = "Theme Library"
		Me.tabLibrary.ResumeLayout(False)
		Me.tabLocal.ResumeLayout(False)
		Me.splitLocal.Panel1.ResumeLayout(False)
		Me.splitLocal.Panel1.PerformLayout()
		Me.splitLocal.Panel2.ResumeLayout(False)
		Me.splitLocal.Panel2.PerformLayout()
		CType(Me.splitLocal, System.ComponentModel.ISupportInitialize).EndInit()
		Me.splitLocal.ResumeLayout(False)
		CType(Me.treeLocalThemes, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ToolStrip1.ResumeLayout(False)
		Me.ToolStrip1.PerformLayout()
		Me.ResumeLayout(False)

    End Sub

	Friend WithEvents tabLibrary As TabControl
	Friend WithEvents tabLocal As TabPage
    Friend WithEvents splitLocal As SplitContainer
	Friend WithEvents lblDesignName As Label
	Friend WithEvents lblDesign As Label
	Friend WithEvents lblAuthorName As Label
	Friend WithEvents lblAuthor As Label
	Friend WithEvents lblLastModDate As Label
	Friend WithEvents lblLastMod As Label
	Friend WithEvents treeLocalThemes As Syncfusion.Windows.Forms.Tools.TreeViewAdv
	Friend WithEvents ToolStrip1 As ToolStrip
	Friend WithEvents btnThemesFolder As ToolStripButton
	Friend WithEvents BottomToolStripPanel As ToolStripPanel
	Friend WithEvents TopToolStripPanel As ToolStripPanel
	Friend WithEvents RightToolStripPanel As ToolStripPanel
	Friend WithEvents LeftToolStripPanel As ToolStripPanel
	Friend WithEvents ContentPanel As ToolStripContentPanel
	Friend WithEvents btnRefreshLocal As ToolStripButton
	Friend WithEvents lblPreview As Label
	Friend WithEvents PreviewHost As System.Windows.Forms.Integration.ElementHost
	Friend WithEvents panelForm As Panel
End Class
