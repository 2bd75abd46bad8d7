Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim CaptionButtons1 As Syncfusion.Windows.Forms.Tools.CaptionButtonsCollection = New Syncfusion.Windows.Forms.Tools.CaptionButtonsCollection()
        Dim CaptionButtons2 As Syncfusion.Windows.Forms.Tools.CaptionButtonsCollection = New Syncfusion.Windows.Forms.Tools.CaptionButtonsCollection()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Backgrounds")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Buttons")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Gauges & Sliders")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Input Fields")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Text")
        Dim TreeNodeAdvStyleInfo1 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo()
        Me.dockMan = New Syncfusion.Windows.Forms.Tools.DockingManager(Me.components)
        Me.imgDockIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.panelRight = New System.Windows.Forms.Panel()
        Me.treeThemes = New System.Windows.Forms.TreeView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.toolStrip = New System.Windows.Forms.ToolStrip()
        Me.btnNewTheme = New System.Windows.Forms.ToolStripButton()
        Me.btnCopy = New System.Windows.Forms.ToolStripButton()
        Me.btnPaste = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnImportThemes = New System.Windows.Forms.ToolStripButton()
        Me.btnClearThemes = New System.Windows.Forms.ToolStripButton()
        Me.btnAutoButtonThemes = New System.Windows.Forms.ToolStripButton()
        Me.btnThemeLibrary = New System.Windows.Forms.ToolStripButton()
        Me.panelProjects = New System.Windows.Forms.Panel()
        Me.treeProjects = New Syncfusion.Windows.Forms.Tools.TreeViewAdv()
        Me.imgTreeRight = New System.Windows.Forms.ImageList(Me.components)
        Me.imgTree = New System.Windows.Forms.ImageList(Me.components)
        Me.toolsProjects = New System.Windows.Forms.ToolStrip()
        Me.btnProjectsNewPage = New System.Windows.Forms.ToolStripButton()
        Me.btnProjectsNewSubpage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnProjectsNewFolder = New System.Windows.Forms.ToolStripButton()
        Me.btnProjectsSort = New System.Windows.Forms.ToolStripButton()
        Me.btnProjectsExpand = New System.Windows.Forms.ToolStripButton()
        Me.btnProjectsCollapse = New System.Windows.Forms.ToolStripButton()
        Me.toolsMain = New System.Windows.Forms.ToolStrip()
        Me.btnNewProject = New System.Windows.Forms.ToolStripButton()
        Me.btnOpenProject = New System.Windows.Forms.ToolStripButton()
        Me.btnSaveProject = New System.Windows.Forms.ToolStripButton()
        Me.btnSaveProjectAs = New System.Windows.Forms.ToolStripButton()
        Me.btnLaunchPad = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSelectTool = New System.Windows.Forms.ToolStripButton()
        Me.btnArrowTool = New System.Windows.Forms.ToolStripButton()
        Me.btnZoomTool = New System.Windows.Forms.ToolStripButton()
        Me.btnButtonTool = New System.Windows.Forms.ToolStripButton()
        Me.btnButtonToolThemes = New System.Windows.Forms.ToolStripSplitButton()
        Me.btnGaugeTool = New System.Windows.Forms.ToolStripButton()
        Me.btnGaugeToolThemes = New System.Windows.Forms.ToolStripSplitButton()
        Me.btnSliderTool = New System.Windows.Forms.ToolStripButton()
        Me.btnSliderToolThemes = New System.Windows.Forms.ToolStripSplitButton()
        Me.btnImageTool = New System.Windows.Forms.ToolStripButton()
        Me.btnTextTool = New System.Windows.Forms.ToolStripButton()
        Me.btnTextToolThemes = New System.Windows.Forms.ToolStripSplitButton()
        Me.btnInputTool = New System.Windows.Forms.ToolStripButton()
        Me.btnInputToolThemes = New System.Windows.Forms.ToolStripSplitButton()
        Me.btnListTool = New System.Windows.Forms.ToolStripButton()
        Me.btnWebpageTool = New System.Windows.Forms.ToolStripButton()
        Me.btnVideoTool = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAssignDigital = New System.Windows.Forms.ToolStripButton()
        Me.btnAssignAnalog = New System.Windows.Forms.ToolStripButton()
        Me.btnAssignSerial = New System.Windows.Forms.ToolStripButton()
        Me.btnAssignText = New System.Windows.Forms.ToolStripButton()
        Me.btnAssignTheme = New System.Windows.Forms.ToolStripButton()
        Me.btnAssignOverlayImage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnThemeManager = New System.Windows.Forms.ToolStripButton()
        Me.btnCommandManager = New System.Windows.Forms.ToolStripButton()
        Me.btnGestureManager = New System.Windows.Forms.ToolStripButton()
        Me.btnSoundManager = New System.Windows.Forms.ToolStripButton()
        Me.btnScriptManager = New System.Windows.Forms.ToolStripButton()
        Me.btnJoinManager = New System.Windows.Forms.ToolStripButton()
        Me.btnRegexTester = New System.Windows.Forms.ToolStripButton()
        Me.btnWOL = New System.Windows.Forms.ToolStripButton()
        Me.btnAlignTop = New System.Windows.Forms.ToolStripButton()
        Me.btnAlignMiddleV = New System.Windows.Forms.ToolStripButton()
        Me.btnAlignBottom = New System.Windows.Forms.ToolStripButton()
        Me.btnAlignLeft = New System.Windows.Forms.ToolStripButton()
        Me.btnAlignMiddleH = New System.Windows.Forms.ToolStripButton()
        Me.btnAlignRight = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPageAlignMiddleV = New System.Windows.Forms.ToolStripButton()
        Me.btnPageAlignMiddleH = New System.Windows.Forms.ToolStripButton()
        Me.btnDistributeV = New System.Windows.Forms.ToolStripButton()
        Me.btnDistributeH = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnDepth = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuDepthFront = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDepthForward = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDepthBackward = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDepthBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnNewSubpage = New System.Windows.Forms.ToolStripButton()
        Me.mnuMain = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem()
        Me.mnuNewProject = New System.Windows.Forms.MenuItem()
        Me.mnuOpenProject = New System.Windows.Forms.MenuItem()
        Me.mnuRecentProjects = New System.Windows.Forms.MenuItem()
        Me.mnuClearSeparator = New System.Windows.Forms.MenuItem()
        Me.mnuClearRecentList = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuSaveProject = New System.Windows.Forms.MenuItem()
        Me.mnuSaveProjectAs = New System.Windows.Forms.MenuItem()
        Me.mnuExport = New System.Windows.Forms.MenuItem()
        Me.mnuExportScreenshots = New System.Windows.Forms.MenuItem()
        Me.mnuExportProjectArchive = New System.Windows.Forms.MenuItem()
        Me.mnuExportEncrypted = New System.Windows.Forms.MenuItem()
        Me.mnuExportEncryptedArchive = New System.Windows.Forms.MenuItem()
        Me.mnuFileCloseProject = New System.Windows.Forms.MenuItem()
        Me.mnuUploadService = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuUserProfile = New System.Windows.Forms.MenuItem()
        Me.mnuManageDevices = New System.Windows.Forms.MenuItem()
        Me.MenuItem16 = New System.Windows.Forms.MenuItem()
        Me.mnuExit = New System.Windows.Forms.MenuItem()
        Me.mnuEdit = New System.Windows.Forms.MenuItem()
        Me.mnuEditUndo = New System.Windows.Forms.MenuItem()
        Me.mnuEditRedo = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.mnuClearUndo = New System.Windows.Forms.MenuItem()
        Me.mnuDisableUndo = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.mnuProperties = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.mnuMoveToFront = New System.Windows.Forms.MenuItem()
        Me.mnuMoveForward = New System.Windows.Forms.MenuItem()
        Me.mnuMoveBackward = New System.Windows.Forms.MenuItem()
        Me.mnuMoveToBack = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.mnuSelectAll = New System.Windows.Forms.MenuItem()
        Me.mnuDeselectAll = New System.Windows.Forms.MenuItem()
        Me.mnuClearJoins = New System.Windows.Forms.MenuItem()
        Me.mnuClearDigitalJoins = New System.Windows.Forms.MenuItem()
        Me.mnuClearAnalogJoins = New System.Windows.Forms.MenuItem()
        Me.mnuClearSerialJoins = New System.Windows.Forms.MenuItem()
        Me.mnuClearListJoins = New System.Windows.Forms.MenuItem()
        Me.mnuClearCommands = New System.Windows.Forms.MenuItem()
        Me.mnuClearMacros = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.mnuClearAllJoins = New System.Windows.Forms.MenuItem()
        Me.mnuClearAllCommands = New System.Windows.Forms.MenuItem()
        Me.MenuItem21 = New System.Windows.Forms.MenuItem()
        Me.mnuPrefs = New System.Windows.Forms.MenuItem()
        Me.mnuView = New System.Windows.Forms.MenuItem()
        Me.mnuDisplayJoins = New System.Windows.Forms.MenuItem()
        Me.mnuDisplayCommands = New System.Windows.Forms.MenuItem()
        Me.mnuDisplayBoundingBox = New System.Windows.Forms.MenuItem()
        Me.mnuWebImages = New System.Windows.Forms.MenuItem()
        Me.MenuItem14 = New System.Windows.Forms.MenuItem()
        Me.mnuJoinManager = New System.Windows.Forms.MenuItem()
        Me.mnuRegexTester = New System.Windows.Forms.MenuItem()
        Me.mnuWOLGenerator = New System.Windows.Forms.MenuItem()
        Me.mnuScriptManager = New System.Windows.Forms.MenuItem()
        Me.mnuTagEditor = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuZoom = New System.Windows.Forms.MenuItem()
        Me.mnuZoomIn = New System.Windows.Forms.MenuItem()
        Me.mnuZoomOut = New System.Windows.Forms.MenuItem()
        Me.mnuZoom100 = New System.Windows.Forms.MenuItem()
        Me.mnuThemes = New System.Windows.Forms.MenuItem()
        Me.mnuThemeLibrary = New System.Windows.Forms.MenuItem()
        Me.mnuNewTheme = New System.Windows.Forms.MenuItem()
        Me.mnuNewThemeBackground = New System.Windows.Forms.MenuItem()
        Me.mnuNewThemeButton = New System.Windows.Forms.MenuItem()
        Me.mnuNewThemeGauge = New System.Windows.Forms.MenuItem()
        Me.mnuNewThemeInputField = New System.Windows.Forms.MenuItem()
        Me.mnuNewThemeText = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.mnuThemeManager = New System.Windows.Forms.MenuItem()
        Me.mnuImportThemes = New System.Windows.Forms.MenuItem()
        Me.mnuClearThemes = New System.Windows.Forms.MenuItem()
        Me.mnuWindow = New System.Windows.Forms.MenuItem()
        Me.mnuLayoutReset = New System.Windows.Forms.MenuItem()
        Me.mnuLayoutRemember = New System.Windows.Forms.MenuItem()
        Me.mnuHideContents = New System.Windows.Forms.MenuItem()
        Me.mnuHelp = New System.Windows.Forms.MenuItem()
        Me.mnuCheckUpdate = New System.Windows.Forms.MenuItem()
        Me.mnuUpdateLaunch = New System.Windows.Forms.MenuItem()
        Me.MenuItem13 = New System.Windows.Forms.MenuItem()
        Me.mnuAbout = New System.Windows.Forms.MenuItem()
        Me.mnuExportProjectFolderArchive = New System.Windows.Forms.MenuItem()
        Me.dlgSaveProject = New System.Windows.Forms.SaveFileDialog()
        Me.cmnuProjectNode = New System.Windows.Forms.ContextMenu()
        Me.mnuProjectProperties = New System.Windows.Forms.MenuItem()
        Me.mnuGlobalToken = New System.Windows.Forms.MenuItem()
        Me.cmnuScriptManager = New System.Windows.Forms.MenuItem()
        Me.mnuRenameProject = New System.Windows.Forms.MenuItem()
        Me.mnuPaste = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.mnuProjectClosePages = New System.Windows.Forms.MenuItem()
        Me.mnuProjectExpand = New System.Windows.Forms.MenuItem()
        Me.mnuProjectCollapse = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.mnuOpenProjectFolder = New System.Windows.Forms.MenuItem()
        Me.mnuCloseProject = New System.Windows.Forms.MenuItem()
        Me.dlgOpenProject = New System.Windows.Forms.OpenFileDialog()
        Me.cmnuPageNode = New System.Windows.Forms.ContextMenu()
        Me.mnuPageProperties = New System.Windows.Forms.MenuItem()
        Me.mnuStartPage = New System.Windows.Forms.MenuItem()
        Me.mnuRenamePage = New System.Windows.Forms.MenuItem()
        Me.mnuDeletePage = New System.Windows.Forms.MenuItem()
        Me.mnuCopyPage = New System.Windows.Forms.MenuItem()
        Me.statusStrip = New System.Windows.Forms.StatusStrip()
        Me.btnRefresh = New Syncfusion.Windows.Forms.Tools.StatusStripButton()
        Me.statusInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statusDraw = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dlgColorChooser = New System.Windows.Forms.ColorDialog()
        Me.mnuThemeProperties = New System.Windows.Forms.MenuItem()
        Me.mnuDeleteTheme = New System.Windows.Forms.MenuItem()
        Me.cmnuTheme = New System.Windows.Forms.ContextMenu()
        Me.mnuRenameTheme = New System.Windows.Forms.MenuItem()
        Me.mnuCopyTheme = New System.Windows.Forms.MenuItem()
        Me.mnuPasteTheme = New System.Windows.Forms.MenuItem()
        Me.MenuItem19 = New System.Windows.Forms.MenuItem()
        Me.mnuThemeGenerateLibrary = New System.Windows.Forms.MenuItem()
        Me.cmnuSubpageNode = New System.Windows.Forms.ContextMenu()
        Me.mnuSubpageProperties = New System.Windows.Forms.MenuItem()
        Me.mnuSubpageTimers = New System.Windows.Forms.MenuItem()
        Me.mnuRenameSubpage = New System.Windows.Forms.MenuItem()
        Me.mnuDeleteSubpage = New System.Windows.Forms.MenuItem()
        Me.mnuCopySubpage = New System.Windows.Forms.MenuItem()
        Me.timerNodeSort = New System.Windows.Forms.Timer(Me.components)
        Me.cmnuSubpageReferenceNode = New System.Windows.Forms.ContextMenu()
        Me.mnuSubpageReferenceProperties = New System.Windows.Forms.MenuItem()
        Me.mnuSubpageVisible = New System.Windows.Forms.MenuItem()
        Me.mnuDeleteSubpageReference = New System.Windows.Forms.MenuItem()
        Me.mnuCopySubpageRef = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.mnuSubpageOpen = New System.Windows.Forms.MenuItem()
        Me.timerNodeExpand = New System.Windows.Forms.Timer(Me.components)
        Me.cmnuThemeType = New System.Windows.Forms.ContextMenu()
        Me.mnuCreateNewTheme = New System.Windows.Forms.MenuItem()
        Me.mnuThemeSort = New System.Windows.Forms.MenuItem()
        Me.mnuThemeSortDate = New System.Windows.Forms.MenuItem()
        Me.cmnuPageOrientation = New System.Windows.Forms.ContextMenu()
        Me.mnuPageOrientationProperties = New System.Windows.Forms.MenuItem()
        Me.mnuPageTimers = New System.Windows.Forms.MenuItem()
        Me.mnuPasteSubpageRef = New System.Windows.Forms.MenuItem()
        Me.timerAutoSave = New System.Windows.Forms.Timer(Me.components)
        Me.OnlineUpdater = New System.ComponentModel.BackgroundWorker()
        Me.dlgExport = New System.Windows.Forms.FolderBrowserDialog()
        Me.dlgFolderOpen = New System.Windows.Forms.FolderBrowserDialog()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem15 = New System.Windows.Forms.MenuItem()
        Me.MenuItem17 = New System.Windows.Forms.MenuItem()
        Me.MenuItem18 = New System.Windows.Forms.MenuItem()
        Me.CommandBarController1 = New Syncfusion.Windows.Forms.Tools.CommandBarController(Me.components)
        Me.barProject = New Syncfusion.Windows.Forms.Tools.CommandBar()
        Me.barPage = New Syncfusion.Windows.Forms.Tools.CommandBar()
        Me.toolPage = New System.Windows.Forms.ToolStrip()
        Me.btnNewPage = New System.Windows.Forms.ToolStripButton()
        Me.barDesign = New Syncfusion.Windows.Forms.Tools.CommandBar()
        Me.toolDesign = New System.Windows.Forms.ToolStrip()
        Me.barAlignment = New Syncfusion.Windows.Forms.Tools.CommandBar()
        Me.toolAlignment = New System.Windows.Forms.ToolStrip()
        Me.barWindows = New Syncfusion.Windows.Forms.Tools.CommandBar()
        Me.toolWindows = New System.Windows.Forms.ToolStrip()
        Me.btnTags = New System.Windows.Forms.ToolStripButton()
        Me.barClickAssign = New Syncfusion.Windows.Forms.Tools.CommandBar()
        Me.toolClickAssign = New System.Windows.Forms.ToolStrip()
        Me.cmnuFolderNode = New System.Windows.Forms.ContextMenu()
        Me.mnuProjectFolderRename = New System.Windows.Forms.MenuItem()
        Me.mnuProjectFolderDelete = New System.Windows.Forms.MenuItem()
        Me.mnuFolderPaste = New System.Windows.Forms.MenuItem()
        Me.mnuExportLaunchPad = New System.Windows.Forms.MenuItem()
        CType(Me.dockMan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelRight.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.toolStrip.SuspendLayout()
        Me.panelProjects.SuspendLayout()
        CType(Me.treeProjects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.toolsProjects.SuspendLayout()
        Me.toolsMain.SuspendLayout()
        Me.statusStrip.SuspendLayout()
        CType(Me.CommandBarController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.barProject.SuspendLayout()
        Me.barPage.SuspendLayout()
        Me.toolPage.SuspendLayout()
        Me.barDesign.SuspendLayout()
        Me.toolDesign.SuspendLayout()
        Me.barAlignment.SuspendLayout()
        Me.toolAlignment.SuspendLayout()
        Me.barWindows.SuspendLayout()
        Me.toolWindows.SuspendLayout()
        Me.barClickAssign.SuspendLayout()
        Me.toolClickAssign.SuspendLayout()
        Me.SuspendLayout()
        '
        'dockMan
        '
        Me.dockMan.ActiveCaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.dockMan.AutoHideSelectionStyle = Syncfusion.Windows.Forms.Tools.AutoHideSelectionStyle.Border
        Me.dockMan.AutoHideTabFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.dockMan.DockLayoutStream = CType(resources.GetObject("dockMan.DockLayoutStream"), System.IO.MemoryStream)
        Me.dockMan.DockTabFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.dockMan.HostControl = Me
        Me.dockMan.ImageList = Me.imgDockIcons
        Me.dockMan.InActiveCaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.dockMan.CaptionButtons.Add(New Syncfusion.Windows.Forms.Tools.CaptionButton(Syncfusion.Windows.Forms.Tools.CaptionButtonType.CloseButton, "CloseButton"))
        Me.dockMan.CaptionButtons.Add(New Syncfusion.Windows.Forms.Tools.CaptionButton(Syncfusion.Windows.Forms.Tools.CaptionButtonType.Pin, "PinButton"))
        Me.dockMan.CaptionButtons.Add(New Syncfusion.Windows.Forms.Tools.CaptionButton(Syncfusion.Windows.Forms.Tools.CaptionButtonType.Menu, "MenuButton"))
        Me.dockMan.CaptionButtons.Add(New Syncfusion.Windows.Forms.Tools.CaptionButton(Syncfusion.Windows.Forms.Tools.CaptionButtonType.Maximize, "MaximizeButton"))
        Me.dockMan.CaptionButtons.Add(New Syncfusion.Windows.Forms.Tools.CaptionButton(Syncfusion.Windows.Forms.Tools.CaptionButtonType.Restore, "RestoreButton"))
        Me.dockMan.SetDockLabel(Me.panelRight, "Theme Manager")
        CaptionButtons1.MergeWith(Me.dockMan.CaptionButtons, False)
        Me.dockMan.SetCustomCaptionButtons(Me.panelRight, CaptionButtons1)
        Me.dockMan.SetDockLabel(Me.panelProjects, "Projects")
        CaptionButtons2.MergeWith(Me.dockMan.CaptionButtons, False)
        Me.dockMan.SetCustomCaptionButtons(Me.panelProjects, CaptionButtons2)
        '
        'imgDockIcons
        '
        Me.imgDockIcons.ImageStream = CType(resources.GetObject("imgDockIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgDockIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imgDockIcons.Images.SetKeyName(0, "16x16_gesturehand.png")
        Me.imgDockIcons.Images.SetKeyName(1, "16x16_tag_edit.png")
        '
        'panelRight
        '
        Me.panelRight.Controls.Add(Me.treeThemes)
        Me.panelRight.Controls.Add(Me.Panel2)
        Me.dockMan.SetEnableDocking(Me.panelRight, True)
        Me.panelRight.Location = New System.Drawing.Point(1, 19)
        Me.panelRight.Name = "panelRight"
        Me.panelRight.Size = New System.Drawing.Size(267, 470)
        Me.panelRight.TabIndex = 21
        '
        'treeThemes
        '
        Me.treeThemes.AllowDrop = True
        Me.treeThemes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeThemes.LabelEdit = True
        Me.treeThemes.Location = New System.Drawing.Point(0, 23)
        Me.treeThemes.Name = "treeThemes"
        TreeNode1.Name = "nodeBackgrounds"
        TreeNode1.Text = "Backgrounds"
        TreeNode2.Name = "nodeButtons"
        TreeNode2.Text = "Buttons"
        TreeNode3.Name = "nodeGauges"
        TreeNode3.Text = "Gauges & Sliders"
        TreeNode4.Name = "nodeInputs"
        TreeNode4.Text = "Input Fields"
        TreeNode5.Name = "nodeText"
        TreeNode5.Text = "Text"
        Me.treeThemes.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5})
        Me.treeThemes.Size = New System.Drawing.Size(267, 447)
        Me.treeThemes.TabIndex = 14
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.toolStrip)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(267, 23)
        Me.Panel2.TabIndex = 1
        '
        'toolStrip
        '
        Me.toolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNewTheme, Me.btnCopy, Me.btnPaste, Me.btnDelete, Me.ToolStripSeparator5, Me.btnImportThemes, Me.btnClearThemes, Me.btnAutoButtonThemes, Me.btnThemeLibrary})
        Me.toolStrip.Location = New System.Drawing.Point(0, 0)
        Me.toolStrip.Name = "toolStrip"
        Me.toolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolStrip.Size = New System.Drawing.Size(267, 25)
        Me.toolStrip.TabIndex = 14
        '
        'btnNewTheme
        '
        Me.btnNewTheme.BackColor = System.Drawing.Color.Transparent
        Me.btnNewTheme.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNewTheme.Enabled = False
        Me.btnNewTheme.ForeColor = System.Drawing.Color.Transparent
        Me.btnNewTheme.Image = CType(resources.GetObject("btnNewTheme.Image"), System.Drawing.Image)
        Me.btnNewTheme.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnNewTheme.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNewTheme.Name = "btnNewTheme"
        Me.btnNewTheme.Size = New System.Drawing.Size(26, 22)
        Me.btnNewTheme.Text = "New Theme"
        Me.btnNewTheme.ToolTipText = "Create New Theme"
        '
        'btnCopy
        '
        Me.btnCopy.BackColor = System.Drawing.Color.Transparent
        Me.btnCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCopy.Enabled = False
        Me.btnCopy.ForeColor = System.Drawing.Color.Transparent
        Me.btnCopy.Image = CType(resources.GetObject("btnCopy.Image"), System.Drawing.Image)
        Me.btnCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(26, 22)
        Me.btnCopy.Text = "Copy Project Theme"
        '
        'btnPaste
        '
        Me.btnPaste.BackColor = System.Drawing.Color.Transparent
        Me.btnPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPaste.Enabled = False
        Me.btnPaste.ForeColor = System.Drawing.Color.Transparent
        Me.btnPaste.Image = CType(resources.GetObject("btnPaste.Image"), System.Drawing.Image)
        Me.btnPaste.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(26, 22)
        Me.btnPaste.Text = "Paste Project Theme"
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelete.Enabled = False
        Me.btnDelete.ForeColor = System.Drawing.Color.Transparent
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(26, 22)
        Me.btnDelete.Text = "Delete Project Theme"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'btnImportThemes
        '
        Me.btnImportThemes.BackColor = System.Drawing.Color.Transparent
        Me.btnImportThemes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnImportThemes.Enabled = False
        Me.btnImportThemes.ForeColor = System.Drawing.Color.Transparent
        Me.btnImportThemes.Image = CType(resources.GetObject("btnImportThemes.Image"), System.Drawing.Image)
        Me.btnImportThemes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnImportThemes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImportThemes.Name = "btnImportThemes"
        Me.btnImportThemes.Size = New System.Drawing.Size(26, 22)
        Me.btnImportThemes.Text = "Import Themes from Project"
        '
        'btnClearThemes
        '
        Me.btnClearThemes.BackColor = System.Drawing.Color.Transparent
        Me.btnClearThemes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnClearThemes.Enabled = False
        Me.btnClearThemes.ForeColor = System.Drawing.Color.Transparent
        Me.btnClearThemes.Image = CType(resources.GetObject("btnClearThemes.Image"), System.Drawing.Image)
        Me.btnClearThemes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnClearThemes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnClearThemes.Name = "btnClearThemes"
        Me.btnClearThemes.Size = New System.Drawing.Size(26, 22)
        Me.btnClearThemes.Text = "Cleanup Project Themes..."
        '
        'btnAutoButtonThemes
        '
        Me.btnAutoButtonThemes.BackColor = System.Drawing.Color.Transparent
        Me.btnAutoButtonThemes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAutoButtonThemes.Enabled = False
        Me.btnAutoButtonThemes.ForeColor = System.Drawing.Color.Transparent
        Me.btnAutoButtonThemes.Image = CType(resources.GetObject("btnAutoButtonThemes.Image"), System.Drawing.Image)
        Me.btnAutoButtonThemes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAutoButtonThemes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAutoButtonThemes.Name = "btnAutoButtonThemes"
        Me.btnAutoButtonThemes.Size = New System.Drawing.Size(26, 22)
        Me.btnAutoButtonThemes.Text = "Automatically create button themes"
        '
        'btnThemeLibrary
        '
        Me.btnThemeLibrary.AutoSize = False
        Me.btnThemeLibrary.BackColor = System.Drawing.Color.Transparent
        Me.btnThemeLibrary.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnThemeLibrary.Image = CType(resources.GetObject("btnThemeLibrary.Image"), System.Drawing.Image)
        Me.btnThemeLibrary.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnThemeLibrary.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnThemeLibrary.Name = "btnThemeLibrary"
        Me.btnThemeLibrary.Size = New System.Drawing.Size(26, 22)
        Me.btnThemeLibrary.Text = "Theme Library"
        Me.btnThemeLibrary.ToolTipText = "Theme Library"
        '
        'panelProjects
        '
        Me.panelProjects.Controls.Add(Me.treeProjects)
        Me.panelProjects.Controls.Add(Me.toolsProjects)
        Me.dockMan.SetEnableDocking(Me.panelProjects, True)
        Me.panelProjects.Location = New System.Drawing.Point(1, 19)
        Me.panelProjects.Name = "panelProjects"
        Me.panelProjects.Size = New System.Drawing.Size(215, 439)
        Me.panelProjects.TabIndex = 20
        '
        'treeProjects
        '
        Me.treeProjects.AllowDrop = True
        TreeNodeAdvStyleInfo1.EnsureDefaultOptionedChild = True
        Me.treeProjects.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo1)})
        Me.treeProjects.ClosedImgIndex = 0
        Me.treeProjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeProjects.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.treeProjects.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.treeProjects.HelpTextControl.Name = "helpText"
        Me.treeProjects.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.treeProjects.HelpTextControl.TabIndex = 0
        Me.treeProjects.HelpTextControl.Text = "help text"
        '
        'treeProjects
        '
        Me.treeProjects.LabelEdit = True
        Me.treeProjects.Location = New System.Drawing.Point(0, 25)
        Me.treeProjects.Name = "treeProjects"
        Me.treeProjects.OpenImgIndex = 0
        Me.treeProjects.RightImageList = Me.imgTreeRight
        Me.treeProjects.Size = New System.Drawing.Size(215, 414)
        Me.treeProjects.SortWithChildNodes = True
        Me.treeProjects.StateImageList = Me.imgTree
        Me.treeProjects.TabIndex = 19
        Me.treeProjects.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.treeProjects.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.treeProjects.ToolTipControl.IgnoreMouseMessages = True
        Me.treeProjects.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.treeProjects.ToolTipControl.Name = "toolTip"
        Me.treeProjects.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.treeProjects.ToolTipControl.TabIndex = 1
        Me.treeProjects.ToolTipControl.Text = "toolTip"
        '
        'imgTreeRight
        '
        Me.imgTreeRight.ImageStream = CType(resources.GetObject("imgTreeRight.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgTreeRight.TransparentColor = System.Drawing.Color.Transparent
        Me.imgTreeRight.Images.SetKeyName(0, "timer")
        Me.imgTreeRight.Images.SetKeyName(1, "16x16_gesturehand.png")
        Me.imgTreeRight.Images.SetKeyName(2, "16x16_tag_blue.png")
        '
        'imgTree
        '
        Me.imgTree.ImageStream = CType(resources.GetObject("imgTree.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgTree.TransparentColor = System.Drawing.Color.Transparent
        Me.imgTree.Images.SetKeyName(0, "16x16_cf_icon.png")
        Me.imgTree.Images.SetKeyName(1, "16x16_cf_icon.png")
        Me.imgTree.Images.SetKeyName(2, "16x16_page_icon.png")
        Me.imgTree.Images.SetKeyName(3, "16x16_portrait.png")
        Me.imgTree.Images.SetKeyName(4, "16x16_landscape.png")
        Me.imgTree.Images.SetKeyName(5, "16x16_subpage_icon.png")
        Me.imgTree.Images.SetKeyName(6, "16x16_subpage_hidden_icon.png")
        Me.imgTree.Images.SetKeyName(7, "16x16_page_first_icon.png")
        Me.imgTree.Images.SetKeyName(8, "16x16_folder2.png")
        Me.imgTree.Images.SetKeyName(9, "16x16_folder2_open.png")
        '
        'toolsProjects
        '
        Me.toolsProjects.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolsProjects.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnProjectsNewPage, Me.btnProjectsNewSubpage, Me.ToolStripSeparator1, Me.btnProjectsNewFolder, Me.btnProjectsSort, Me.btnProjectsExpand, Me.btnProjectsCollapse})
        Me.toolsProjects.Location = New System.Drawing.Point(0, 0)
        Me.toolsProjects.Name = "toolsProjects"
        Me.toolsProjects.Size = New System.Drawing.Size(215, 25)
        Me.toolsProjects.TabIndex = 20
        '
        'btnProjectsNewPage
        '
        Me.btnProjectsNewPage.BackColor = System.Drawing.Color.Transparent
        Me.btnProjectsNewPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnProjectsNewPage.Enabled = False
        Me.btnProjectsNewPage.ForeColor = System.Drawing.Color.Transparent
        Me.btnProjectsNewPage.Image = CType(resources.GetObject("btnProjectsNewPage.Image"), System.Drawing.Image)
        Me.btnProjectsNewPage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnProjectsNewPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnProjectsNewPage.Name = "btnProjectsNewPage"
        Me.btnProjectsNewPage.Size = New System.Drawing.Size(26, 22)
        Me.btnProjectsNewPage.Text = "Create New Page"
        '
        'btnProjectsNewSubpage
        '
        Me.btnProjectsNewSubpage.BackColor = System.Drawing.Color.Transparent
        Me.btnProjectsNewSubpage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnProjectsNewSubpage.Enabled = False
        Me.btnProjectsNewSubpage.ForeColor = System.Drawing.Color.Transparent
        Me.btnProjectsNewSubpage.Image = CType(resources.GetObject("btnProjectsNewSubpage.Image"), System.Drawing.Image)
        Me.btnProjectsNewSubpage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnProjectsNewSubpage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnProjectsNewSubpage.Name = "btnProjectsNewSubpage"
        Me.btnProjectsNewSubpage.Size = New System.Drawing.Size(26, 22)
        Me.btnProjectsNewSubpage.Text = "Create New Subpage"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnProjectsNewFolder
        '
        Me.btnProjectsNewFolder.BackColor = System.Drawing.Color.Transparent
        Me.btnProjectsNewFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnProjectsNewFolder.Enabled = False
        Me.btnProjectsNewFolder.ForeColor = System.Drawing.Color.Transparent
        Me.btnProjectsNewFolder.Image = CType(resources.GetObject("btnProjectsNewFolder.Image"), System.Drawing.Image)
        Me.btnProjectsNewFolder.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnProjectsNewFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnProjectsNewFolder.Name = "btnProjectsNewFolder"
        Me.btnProjectsNewFolder.Size = New System.Drawing.Size(26, 22)
        Me.btnProjectsNewFolder.Text = "Create New Folder"
        '
        'btnProjectsSort
        '
        Me.btnProjectsSort.BackColor = System.Drawing.Color.Transparent
        Me.btnProjectsSort.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnProjectsSort.Enabled = False
        Me.btnProjectsSort.ForeColor = System.Drawing.Color.Transparent
        Me.btnProjectsSort.Image = CType(resources.GetObject("btnProjectsSort.Image"), System.Drawing.Image)
        Me.btnProjectsSort.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnProjectsSort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnProjectsSort.Name = "btnProjectsSort"
        Me.btnProjectsSort.Size = New System.Drawing.Size(26, 22)
        Me.btnProjectsSort.Text = "Sort Alphabetically"
        '
        'btnProjectsExpand
        '
        Me.btnProjectsExpand.BackColor = System.Drawing.Color.Transparent
        Me.btnProjectsExpand.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnProjectsExpand.Enabled = False
        Me.btnProjectsExpand.ForeColor = System.Drawing.Color.Transparent
        Me.btnProjectsExpand.Image = CType(resources.GetObject("btnProjectsExpand.Image"), System.Drawing.Image)
        Me.btnProjectsExpand.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnProjectsExpand.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnProjectsExpand.Name = "btnProjectsExpand"
        Me.btnProjectsExpand.Size = New System.Drawing.Size(26, 22)
        Me.btnProjectsExpand.Text = "Expand All"
        '
        'btnProjectsCollapse
        '
        Me.btnProjectsCollapse.BackColor = System.Drawing.Color.Transparent
        Me.btnProjectsCollapse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnProjectsCollapse.Enabled = False
        Me.btnProjectsCollapse.ForeColor = System.Drawing.Color.Transparent
        Me.btnProjectsCollapse.Image = CType(resources.GetObject("btnProjectsCollapse.Image"), System.Drawing.Image)
        Me.btnProjectsCollapse.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnProjectsCollapse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnProjectsCollapse.Name = "btnProjectsCollapse"
        Me.btnProjectsCollapse.Size = New System.Drawing.Size(26, 22)
        Me.btnProjectsCollapse.Text = "Contract All"
        Me.btnProjectsCollapse.ToolTipText = "Collapse All"
        '
        'toolsMain
        '
        Me.toolsMain.CanOverflow = False
        Me.toolsMain.Dock = System.Windows.Forms.DockStyle.None
        Me.toolsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNewProject, Me.btnOpenProject, Me.btnSaveProject, Me.btnSaveProjectAs, Me.btnLaunchPad})
        Me.toolsMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.toolsMain.Location = New System.Drawing.Point(10, 1)
        Me.toolsMain.Name = "toolsMain"
        Me.toolsMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolsMain.Size = New System.Drawing.Size(131, 25)
        Me.toolsMain.TabIndex = 9
        '
        'btnNewProject
        '
        Me.btnNewProject.BackColor = System.Drawing.Color.Transparent
        Me.btnNewProject.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNewProject.ForeColor = System.Drawing.Color.Transparent
        Me.btnNewProject.Image = CType(resources.GetObject("btnNewProject.Image"), System.Drawing.Image)
        Me.btnNewProject.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnNewProject.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNewProject.Name = "btnNewProject"
        Me.btnNewProject.Size = New System.Drawing.Size(26, 22)
        Me.btnNewProject.Text = "Create New Project..."
        '
        'btnOpenProject
        '
        Me.btnOpenProject.BackColor = System.Drawing.Color.Transparent
        Me.btnOpenProject.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpenProject.ForeColor = System.Drawing.Color.Transparent
        Me.btnOpenProject.Image = CType(resources.GetObject("btnOpenProject.Image"), System.Drawing.Image)
        Me.btnOpenProject.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnOpenProject.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpenProject.Name = "btnOpenProject"
        Me.btnOpenProject.Size = New System.Drawing.Size(26, 22)
        Me.btnOpenProject.Text = "Open Project..."
        '
        'btnSaveProject
        '
        Me.btnSaveProject.BackColor = System.Drawing.Color.Transparent
        Me.btnSaveProject.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSaveProject.Enabled = False
        Me.btnSaveProject.ForeColor = System.Drawing.Color.Transparent
        Me.btnSaveProject.Image = CType(resources.GetObject("btnSaveProject.Image"), System.Drawing.Image)
        Me.btnSaveProject.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSaveProject.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaveProject.Name = "btnSaveProject"
        Me.btnSaveProject.Size = New System.Drawing.Size(26, 22)
        Me.btnSaveProject.Text = "Save Project"
        '
        'btnSaveProjectAs
        '
        Me.btnSaveProjectAs.BackColor = System.Drawing.Color.Transparent
        Me.btnSaveProjectAs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSaveProjectAs.Enabled = False
        Me.btnSaveProjectAs.ForeColor = System.Drawing.Color.Transparent
        Me.btnSaveProjectAs.Image = CType(resources.GetObject("btnSaveProjectAs.Image"), System.Drawing.Image)
        Me.btnSaveProjectAs.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSaveProjectAs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaveProjectAs.Name = "btnSaveProjectAs"
        Me.btnSaveProjectAs.Size = New System.Drawing.Size(26, 22)
        Me.btnSaveProjectAs.Text = "Save Project As..."
        '
        'btnLaunchPad
        '
        Me.btnLaunchPad.BackColor = System.Drawing.Color.Transparent
        Me.btnLaunchPad.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnLaunchPad.Enabled = False
        Me.btnLaunchPad.ForeColor = System.Drawing.Color.Transparent
        Me.btnLaunchPad.Image = CType(resources.GetObject("btnLaunchPad.Image"), System.Drawing.Image)
        Me.btnLaunchPad.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnLaunchPad.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLaunchPad.Name = "btnLaunchPad"
        Me.btnLaunchPad.Size = New System.Drawing.Size(26, 22)
        Me.btnLaunchPad.Text = "Upload to LaunchPad..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 23)
        '
        'btnSelectTool
        '
        Me.btnSelectTool.BackColor = System.Drawing.Color.Transparent
        Me.btnSelectTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSelectTool.Enabled = False
        Me.btnSelectTool.ForeColor = System.Drawing.Color.Transparent
        Me.btnSelectTool.Image = CType(resources.GetObject("btnSelectTool.Image"), System.Drawing.Image)
        Me.btnSelectTool.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSelectTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSelectTool.Name = "btnSelectTool"
        Me.btnSelectTool.Size = New System.Drawing.Size(26, 22)
        Me.btnSelectTool.Text = "Selection Tool"
        Me.btnSelectTool.ToolTipText = "Rectangular Marquee Tool (M)"
        '
        'btnArrowTool
        '
        Me.btnArrowTool.BackColor = System.Drawing.Color.Transparent
        Me.btnArrowTool.Checked = True
        Me.btnArrowTool.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnArrowTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnArrowTool.Enabled = False
        Me.btnArrowTool.ForeColor = System.Drawing.Color.Transparent
        Me.btnArrowTool.Image = CType(resources.GetObject("btnArrowTool.Image"), System.Drawing.Image)
        Me.btnArrowTool.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnArrowTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnArrowTool.Name = "btnArrowTool"
        Me.btnArrowTool.Size = New System.Drawing.Size(26, 22)
        Me.btnArrowTool.Text = "Arrow Tool"
        Me.btnArrowTool.ToolTipText = "Arrow Tool (A)"
        '
        'btnZoomTool
        '
        Me.btnZoomTool.BackColor = System.Drawing.Color.Transparent
        Me.btnZoomTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnZoomTool.Enabled = False
        Me.btnZoomTool.ForeColor = System.Drawing.Color.Transparent
        Me.btnZoomTool.Image = CType(resources.GetObject("btnZoomTool.Image"), System.Drawing.Image)
        Me.btnZoomTool.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnZoomTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnZoomTool.Name = "btnZoomTool"
        Me.btnZoomTool.Size = New System.Drawing.Size(26, 22)
        Me.btnZoomTool.Text = "Zoom Tool"
        Me.btnZoomTool.ToolTipText = "Zoom Tool (Z)"
        '
        'btnButtonTool
        '
        Me.btnButtonTool.BackColor = System.Drawing.Color.Transparent
        Me.btnButtonTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnButtonTool.Enabled = False
        Me.btnButtonTool.ForeColor = System.Drawing.Color.Transparent
        Me.btnButtonTool.Image = CType(resources.GetObject("btnButtonTool.Image"), System.Drawing.Image)
        Me.btnButtonTool.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnButtonTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnButtonTool.Name = "btnButtonTool"
        Me.btnButtonTool.Size = New System.Drawing.Size(26, 22)
        Me.btnButtonTool.Text = "Button Tool"
        Me.btnButtonTool.ToolTipText = "Button Tool (B)"
        '
        'btnButtonToolThemes
        '
        Me.btnButtonToolThemes.AutoSize = False
        Me.btnButtonToolThemes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.btnButtonToolThemes.Enabled = False
        Me.btnButtonToolThemes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnButtonToolThemes.Name = "btnButtonToolThemes"
        Me.btnButtonToolThemes.Size = New System.Drawing.Size(11, 22)
        Me.btnButtonToolThemes.Text = "Button Themes"
        '
        'btnGaugeTool
        '
        Me.btnGaugeTool.BackColor = System.Drawing.Color.Transparent
        Me.btnGaugeTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnGaugeTool.Enabled = False
        Me.btnGaugeTool.ForeColor = System.Drawing.Color.Transparent
        Me.btnGaugeTool.Image = CType(resources.GetObject("btnGaugeTool.Image"), System.Drawing.Image)
        Me.btnGaugeTool.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnGaugeTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGaugeTool.Name = "btnGaugeTool"
        Me.btnGaugeTool.Size = New System.Drawing.Size(26, 22)
        Me.btnGaugeTool.Text = "Gauge Tool"
        Me.btnGaugeTool.ToolTipText = "Gauge Tool (G)"
        '
        'btnGaugeToolThemes
        '
        Me.btnGaugeToolThemes.AutoSize = False
        Me.btnGaugeToolThemes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.btnGaugeToolThemes.Enabled = False
        Me.btnGaugeToolThemes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGaugeToolThemes.Name = "btnGaugeToolThemes"
        Me.btnGaugeToolThemes.Size = New System.Drawing.Size(11, 22)
        Me.btnGaugeToolThemes.Text = "Gauge Themes"
        '
        'btnSliderTool
        '
        Me.btnSliderTool.BackColor = System.Drawing.Color.Transparent
        Me.btnSliderTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSliderTool.Enabled = False
        Me.btnSliderTool.ForeColor = System.Drawing.Color.Transparent
        Me.btnSliderTool.Image = CType(resources.GetObject("btnSliderTool.Image"), System.Drawing.Image)
        Me.btnSliderTool.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSliderTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSliderTool.Name = "btnSliderTool"
        Me.btnSliderTool.Size = New System.Drawing.Size(26, 22)
        Me.btnSliderTool.Text = "Slider Tool"
        Me.btnSliderTool.ToolTipText = "Slider Tool (S)"
        '
        'btnSliderToolThemes
        '
        Me.btnSliderToolThemes.AutoSize = False
        Me.btnSliderToolThemes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.btnSliderToolThemes.Enabled = False
        Me.btnSliderToolThemes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSliderToolThemes.Name = "btnSliderToolThemes"
        Me.btnSliderToolThemes.Size = New System.Drawing.Size(11, 22)
        Me.btnSliderToolThemes.Text = "Slider Themes"
        '
        'btnImageTool
        '
        Me.btnImageTool.BackColor = System.Drawing.Color.Transparent
        Me.btnImageTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnImageTool.Enabled = False
        Me.btnImageTool.ForeColor = System.Drawing.Color.Transparent
        Me.btnImageTool.Image = CType(resources.GetObject("btnImageTool.Image"), System.Drawing.Image)
        Me.btnImageTool.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnImageTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImageTool.Name = "btnImageTool"
        Me.btnImageTool.Size = New System.Drawing.Size(26, 22)
        Me.btnImageTool.Text = "Image Tool"
        Me.btnImageTool.ToolTipText = "Image Tool (I)"
        '
        'btnTextTool
        '
        Me.btnTextTool.BackColor = System.Drawing.Color.Transparent
        Me.btnTextTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTextTool.Enabled = False
        Me.btnTextTool.ForeColor = System.Drawing.Color.Transparent
        Me.btnTextTool.Image = CType(resources.GetObject("btnTextTool.Image"), System.Drawing.Image)
        Me.btnTextTool.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnTextTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextTool.Name = "btnTextTool"
        Me.btnTextTool.Size = New System.Drawing.Size(26, 22)
        Me.btnTextTool.Text = "Text Tool"
        Me.btnTextTool.ToolTipText = "Text Tool (T)"
        '
        'btnTextToolThemes
        '
        Me.btnTextToolThemes.AutoSize = False
        Me.btnTextToolThemes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.btnTextToolThemes.Enabled = False
        Me.btnTextToolThemes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextToolThemes.Name = "btnTextToolThemes"
        Me.btnTextToolThemes.Size = New System.Drawing.Size(11, 22)
        Me.btnTextToolThemes.Text = "Text Themes"
        '
        'btnInputTool
        '
        Me.btnInputTool.BackColor = System.Drawing.Color.Transparent
        Me.btnInputTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnInputTool.Enabled = False
        Me.btnInputTool.ForeColor = System.Drawing.Color.Transparent
        Me.btnInputTool.Image = CType(resources.GetObject("btnInputTool.Image"), System.Drawing.Image)
        Me.btnInputTool.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnInputTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnInputTool.Name = "btnInputTool"
        Me.btnInputTool.Size = New System.Drawing.Size(26, 22)
        Me.btnInputTool.Text = "Input Tool"
        Me.btnInputTool.ToolTipText = "Input Tool (N)"
        '
        'btnInputToolThemes
        '
        Me.btnInputToolThemes.AutoSize = False
        Me.btnInputToolThemes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.btnInputToolThemes.Enabled = False
        Me.btnInputToolThemes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnInputToolThemes.Name = "btnInputToolThemes"
        Me.btnInputToolThemes.Size = New System.Drawing.Size(11, 22)
        Me.btnInputToolThemes.Text = "Input Themes"
        '
        'btnListTool
        '
        Me.btnListTool.BackColor = System.Drawing.Color.Transparent
        Me.btnListTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnListTool.Enabled = False
        Me.btnListTool.ForeColor = System.Drawing.Color.Transparent
        Me.btnListTool.Image = CType(resources.GetObject("btnListTool.Image"), System.Drawing.Image)
        Me.btnListTool.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnListTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnListTool.Name = "btnListTool"
        Me.btnListTool.Size = New System.Drawing.Size(26, 22)
        Me.btnListTool.Text = "List Tool"
        Me.btnListTool.ToolTipText = "List Tool (L)"
        '
        'btnWebpageTool
        '
        Me.btnWebpageTool.BackColor = System.Drawing.Color.Transparent
        Me.btnWebpageTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnWebpageTool.Enabled = False
        Me.btnWebpageTool.ForeColor = System.Drawing.Color.Transparent
        Me.btnWebpageTool.Image = CType(resources.GetObject("btnWebpageTool.Image"), System.Drawing.Image)
        Me.btnWebpageTool.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnWebpageTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnWebpageTool.Name = "btnWebpageTool"
        Me.btnWebpageTool.Size = New System.Drawing.Size(26, 22)
        Me.btnWebpageTool.Text = "Webpage Tool"
        Me.btnWebpageTool.ToolTipText = "Webpage Tool (W)"
        '
        'btnVideoTool
        '
        Me.btnVideoTool.BackColor = System.Drawing.Color.Transparent
        Me.btnVideoTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnVideoTool.Enabled = False
        Me.btnVideoTool.ForeColor = System.Drawing.Color.Transparent
        Me.btnVideoTool.Image = CType(resources.GetObject("btnVideoTool.Image"), System.Drawing.Image)
        Me.btnVideoTool.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnVideoTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnVideoTool.Name = "btnVideoTool"
        Me.btnVideoTool.Size = New System.Drawing.Size(26, 22)
        Me.btnVideoTool.Text = "Video Tool"
        Me.btnVideoTool.ToolTipText = "Video Tool (V)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 23)
        '
        'btnAssignDigital
        '
        Me.btnAssignDigital.BackColor = System.Drawing.Color.Transparent
        Me.btnAssignDigital.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAssignDigital.Enabled = False
        Me.btnAssignDigital.ForeColor = System.Drawing.Color.Transparent
        Me.btnAssignDigital.Image = CType(resources.GetObject("btnAssignDigital.Image"), System.Drawing.Image)
        Me.btnAssignDigital.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAssignDigital.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAssignDigital.Name = "btnAssignDigital"
        Me.btnAssignDigital.Size = New System.Drawing.Size(26, 22)
        Me.btnAssignDigital.Text = "Digital Join Click Assign Tool"
        '
        'btnAssignAnalog
        '
        Me.btnAssignAnalog.BackColor = System.Drawing.Color.Transparent
        Me.btnAssignAnalog.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAssignAnalog.Enabled = False
        Me.btnAssignAnalog.ForeColor = System.Drawing.Color.Transparent
        Me.btnAssignAnalog.Image = CType(resources.GetObject("btnAssignAnalog.Image"), System.Drawing.Image)
        Me.btnAssignAnalog.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAssignAnalog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAssignAnalog.Name = "btnAssignAnalog"
        Me.btnAssignAnalog.Size = New System.Drawing.Size(26, 22)
        Me.btnAssignAnalog.Text = "Analog Join Click Assign Tool"
        '
        'btnAssignSerial
        '
        Me.btnAssignSerial.BackColor = System.Drawing.Color.Transparent
        Me.btnAssignSerial.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAssignSerial.Enabled = False
        Me.btnAssignSerial.ForeColor = System.Drawing.Color.Transparent
        Me.btnAssignSerial.Image = CType(resources.GetObject("btnAssignSerial.Image"), System.Drawing.Image)
        Me.btnAssignSerial.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAssignSerial.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAssignSerial.Name = "btnAssignSerial"
        Me.btnAssignSerial.Size = New System.Drawing.Size(26, 22)
        Me.btnAssignSerial.Text = "Serial Join Click Assign Tool"
        '
        'btnAssignText
        '
        Me.btnAssignText.BackColor = System.Drawing.Color.Transparent
        Me.btnAssignText.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAssignText.Enabled = False
        Me.btnAssignText.ForeColor = System.Drawing.Color.Transparent
        Me.btnAssignText.Image = CType(resources.GetObject("btnAssignText.Image"), System.Drawing.Image)
        Me.btnAssignText.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAssignText.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAssignText.Name = "btnAssignText"
        Me.btnAssignText.Size = New System.Drawing.Size(26, 22)
        Me.btnAssignText.Text = "Text Click Assign Tool"
        '
        'btnAssignTheme
        '
        Me.btnAssignTheme.BackColor = System.Drawing.Color.Transparent
        Me.btnAssignTheme.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAssignTheme.Enabled = False
        Me.btnAssignTheme.ForeColor = System.Drawing.Color.Transparent
        Me.btnAssignTheme.Image = CType(resources.GetObject("btnAssignTheme.Image"), System.Drawing.Image)
        Me.btnAssignTheme.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAssignTheme.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAssignTheme.Name = "btnAssignTheme"
        Me.btnAssignTheme.Size = New System.Drawing.Size(26, 22)
        Me.btnAssignTheme.Text = "Theme Click Assign Tool"
        '
        'btnAssignOverlayImage
        '
        Me.btnAssignOverlayImage.BackColor = System.Drawing.Color.Transparent
        Me.btnAssignOverlayImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAssignOverlayImage.Enabled = False
        Me.btnAssignOverlayImage.ForeColor = System.Drawing.Color.Transparent
        Me.btnAssignOverlayImage.Image = CType(resources.GetObject("btnAssignOverlayImage.Image"), System.Drawing.Image)
        Me.btnAssignOverlayImage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAssignOverlayImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAssignOverlayImage.Name = "btnAssignOverlayImage"
        Me.btnAssignOverlayImage.Size = New System.Drawing.Size(26, 22)
        Me.btnAssignOverlayImage.Text = "Overlay Image Click Assign Tool"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 23)
        '
        'btnThemeManager
        '
        Me.btnThemeManager.BackColor = System.Drawing.Color.Transparent
        Me.btnThemeManager.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnThemeManager.ForeColor = System.Drawing.Color.Transparent
        Me.btnThemeManager.Image = CType(resources.GetObject("btnThemeManager.Image"), System.Drawing.Image)
        Me.btnThemeManager.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnThemeManager.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnThemeManager.Name = "btnThemeManager"
        Me.btnThemeManager.Size = New System.Drawing.Size(26, 22)
        Me.btnThemeManager.Text = "Show/Hide Theme Manager"
        '
        'btnCommandManager
        '
        Me.btnCommandManager.BackColor = System.Drawing.Color.Transparent
        Me.btnCommandManager.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCommandManager.ForeColor = System.Drawing.Color.Transparent
        Me.btnCommandManager.Image = CType(resources.GetObject("btnCommandManager.Image"), System.Drawing.Image)
        Me.btnCommandManager.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCommandManager.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCommandManager.Name = "btnCommandManager"
        Me.btnCommandManager.Size = New System.Drawing.Size(26, 22)
        Me.btnCommandManager.Text = "Show/Hide System Manager"
        '
        'btnGestureManager
        '
        Me.btnGestureManager.BackColor = System.Drawing.Color.Transparent
        Me.btnGestureManager.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnGestureManager.ForeColor = System.Drawing.Color.Transparent
        Me.btnGestureManager.Image = CType(resources.GetObject("btnGestureManager.Image"), System.Drawing.Image)
        Me.btnGestureManager.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnGestureManager.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGestureManager.Name = "btnGestureManager"
        Me.btnGestureManager.Size = New System.Drawing.Size(23, 20)
        Me.btnGestureManager.Text = "Show/Hide Gesture Manager"
        '
        'btnSoundManager
        '
        Me.btnSoundManager.BackColor = System.Drawing.Color.Transparent
        Me.btnSoundManager.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSoundManager.Enabled = False
        Me.btnSoundManager.ForeColor = System.Drawing.Color.Transparent
        Me.btnSoundManager.Image = CType(resources.GetObject("btnSoundManager.Image"), System.Drawing.Image)
        Me.btnSoundManager.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSoundManager.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSoundManager.Name = "btnSoundManager"
        Me.btnSoundManager.Size = New System.Drawing.Size(26, 22)
        Me.btnSoundManager.Text = "Show/Hide Sound Manager"
        '
        'btnScriptManager
        '
        Me.btnScriptManager.BackColor = System.Drawing.Color.Transparent
        Me.btnScriptManager.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnScriptManager.ForeColor = System.Drawing.Color.Transparent
        Me.btnScriptManager.Image = CType(resources.GetObject("btnScriptManager.Image"), System.Drawing.Image)
        Me.btnScriptManager.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnScriptManager.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnScriptManager.Name = "btnScriptManager"
        Me.btnScriptManager.Size = New System.Drawing.Size(26, 22)
        Me.btnScriptManager.Text = "Show Script Manager"
        '
        'btnJoinManager
        '
        Me.btnJoinManager.BackColor = System.Drawing.Color.Transparent
        Me.btnJoinManager.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnJoinManager.ForeColor = System.Drawing.Color.Transparent
        Me.btnJoinManager.Image = CType(resources.GetObject("btnJoinManager.Image"), System.Drawing.Image)
        Me.btnJoinManager.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnJoinManager.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnJoinManager.Name = "btnJoinManager"
        Me.btnJoinManager.Size = New System.Drawing.Size(26, 22)
        Me.btnJoinManager.Text = "Show/Hide Join Manager"
        '
        'btnRegexTester
        '
        Me.btnRegexTester.BackColor = System.Drawing.Color.Transparent
        Me.btnRegexTester.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRegexTester.ForeColor = System.Drawing.Color.Transparent
        Me.btnRegexTester.Image = CType(resources.GetObject("btnRegexTester.Image"), System.Drawing.Image)
        Me.btnRegexTester.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnRegexTester.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRegexTester.Name = "btnRegexTester"
        Me.btnRegexTester.Size = New System.Drawing.Size(26, 22)
        Me.btnRegexTester.Text = "Show/Hide Regex Tester"
        '
        'btnWOL
        '
        Me.btnWOL.BackColor = System.Drawing.Color.Transparent
        Me.btnWOL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnWOL.ForeColor = System.Drawing.Color.Transparent
        Me.btnWOL.Image = CType(resources.GetObject("btnWOL.Image"), System.Drawing.Image)
        Me.btnWOL.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnWOL.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnWOL.Name = "btnWOL"
        Me.btnWOL.Size = New System.Drawing.Size(26, 22)
        Me.btnWOL.Text = "Show/Hide WOL Generator"
        '
        'btnAlignTop
        '
        Me.btnAlignTop.BackColor = System.Drawing.Color.Transparent
        Me.btnAlignTop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAlignTop.Enabled = False
        Me.btnAlignTop.ForeColor = System.Drawing.Color.Transparent
        Me.btnAlignTop.Image = CType(resources.GetObject("btnAlignTop.Image"), System.Drawing.Image)
        Me.btnAlignTop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAlignTop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAlignTop.Name = "btnAlignTop"
        Me.btnAlignTop.Size = New System.Drawing.Size(26, 22)
        Me.btnAlignTop.Text = "Align Top"
        '
        'btnAlignMiddleV
        '
        Me.btnAlignMiddleV.BackColor = System.Drawing.Color.Transparent
        Me.btnAlignMiddleV.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAlignMiddleV.Enabled = False
        Me.btnAlignMiddleV.ForeColor = System.Drawing.Color.Transparent
        Me.btnAlignMiddleV.Image = CType(resources.GetObject("btnAlignMiddleV.Image"), System.Drawing.Image)
        Me.btnAlignMiddleV.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAlignMiddleV.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAlignMiddleV.Name = "btnAlignMiddleV"
        Me.btnAlignMiddleV.Size = New System.Drawing.Size(26, 22)
        Me.btnAlignMiddleV.Text = "Align Vertical Centers"
        '
        'btnAlignBottom
        '
        Me.btnAlignBottom.BackColor = System.Drawing.Color.Transparent
        Me.btnAlignBottom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAlignBottom.Enabled = False
        Me.btnAlignBottom.ForeColor = System.Drawing.Color.Transparent
        Me.btnAlignBottom.Image = CType(resources.GetObject("btnAlignBottom.Image"), System.Drawing.Image)
        Me.btnAlignBottom.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAlignBottom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAlignBottom.Name = "btnAlignBottom"
        Me.btnAlignBottom.Size = New System.Drawing.Size(26, 22)
        Me.btnAlignBottom.Text = "Align Bottom"
        '
        'btnAlignLeft
        '
        Me.btnAlignLeft.BackColor = System.Drawing.Color.Transparent
        Me.btnAlignLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAlignLeft.Enabled = False
        Me.btnAlignLeft.ForeColor = System.Drawing.Color.Transparent
        Me.btnAlignLeft.Image = CType(resources.GetObject("btnAlignLeft.Image"), System.Drawing.Image)
        Me.btnAlignLeft.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAlignLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAlignLeft.Name = "btnAlignLeft"
        Me.btnAlignLeft.Size = New System.Drawing.Size(26, 22)
        Me.btnAlignLeft.Text = "Align Left"
        '
        'btnAlignMiddleH
        '
        Me.btnAlignMiddleH.BackColor = System.Drawing.Color.Transparent
        Me.btnAlignMiddleH.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAlignMiddleH.Enabled = False
        Me.btnAlignMiddleH.ForeColor = System.Drawing.Color.Transparent
        Me.btnAlignMiddleH.Image = CType(resources.GetObject("btnAlignMiddleH.Image"), System.Drawing.Image)
        Me.btnAlignMiddleH.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAlignMiddleH.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAlignMiddleH.Name = "btnAlignMiddleH"
        Me.btnAlignMiddleH.Size = New System.Drawing.Size(26, 22)
        Me.btnAlignMiddleH.Text = "Align Horizontal Centers"
        '
        'btnAlignRight
        '
        Me.btnAlignRight.BackColor = System.Drawing.Color.Transparent
        Me.btnAlignRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAlignRight.Enabled = False
        Me.btnAlignRight.ForeColor = System.Drawing.Color.Transparent
        Me.btnAlignRight.Image = CType(resources.GetObject("btnAlignRight.Image"), System.Drawing.Image)
        Me.btnAlignRight.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAlignRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAlignRight.Name = "btnAlignRight"
        Me.btnAlignRight.Size = New System.Drawing.Size(26, 22)
        Me.btnAlignRight.Text = "Align Right"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'btnPageAlignMiddleV
        '
        Me.btnPageAlignMiddleV.BackColor = System.Drawing.Color.Transparent
        Me.btnPageAlignMiddleV.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPageAlignMiddleV.Enabled = False
        Me.btnPageAlignMiddleV.ForeColor = System.Drawing.Color.Transparent
        Me.btnPageAlignMiddleV.Image = CType(resources.GetObject("btnPageAlignMiddleV.Image"), System.Drawing.Image)
        Me.btnPageAlignMiddleV.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnPageAlignMiddleV.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPageAlignMiddleV.Name = "btnPageAlignMiddleV"
        Me.btnPageAlignMiddleV.Size = New System.Drawing.Size(26, 22)
        Me.btnPageAlignMiddleV.Text = "Align Vertical Center of Page"
        '
        'btnPageAlignMiddleH
        '
        Me.btnPageAlignMiddleH.BackColor = System.Drawing.Color.Transparent
        Me.btnPageAlignMiddleH.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPageAlignMiddleH.Enabled = False
        Me.btnPageAlignMiddleH.ForeColor = System.Drawing.Color.Transparent
        Me.btnPageAlignMiddleH.Image = CType(resources.GetObject("btnPageAlignMiddleH.Image"), System.Drawing.Image)
        Me.btnPageAlignMiddleH.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnPageAlignMiddleH.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPageAlignMiddleH.Name = "btnPageAlignMiddleH"
        Me.btnPageAlignMiddleH.Size = New System.Drawing.Size(26, 22)
        Me.btnPageAlignMiddleH.Text = "Align Horizontal Center of Page"
        '
        'btnDistributeV
        '
        Me.btnDistributeV.BackColor = System.Drawing.Color.Transparent
        Me.btnDistributeV.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDistributeV.Enabled = False
        Me.btnDistributeV.ForeColor = System.Drawing.Color.Transparent
        Me.btnDistributeV.Image = CType(resources.GetObject("btnDistributeV.Image"), System.Drawing.Image)
        Me.btnDistributeV.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnDistributeV.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDistributeV.Name = "btnDistributeV"
        Me.btnDistributeV.Size = New System.Drawing.Size(26, 22)
        Me.btnDistributeV.Text = "Distribute Evenly Vertically"
        '
        'btnDistributeH
        '
        Me.btnDistributeH.BackColor = System.Drawing.Color.Transparent
        Me.btnDistributeH.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDistributeH.Enabled = False
        Me.btnDistributeH.ForeColor = System.Drawing.Color.Transparent
        Me.btnDistributeH.Image = CType(resources.GetObject("btnDistributeH.Image"), System.Drawing.Image)
        Me.btnDistributeH.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnDistributeH.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDistributeH.Name = "btnDistributeH"
        Me.btnDistributeH.Size = New System.Drawing.Size(26, 22)
        Me.btnDistributeH.Text = "Distribute Evenly Horizontally"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'btnDepth
        '
        Me.btnDepth.BackColor = System.Drawing.Color.Transparent
        Me.btnDepth.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDepth.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDepthFront, Me.mnuDepthForward, Me.mnuDepthBackward, Me.mnuDepthBack})
        Me.btnDepth.Enabled = False
        Me.btnDepth.ForeColor = System.Drawing.Color.Transparent
        Me.btnDepth.Image = CType(resources.GetObject("btnDepth.Image"), System.Drawing.Image)
        Me.btnDepth.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnDepth.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDepth.Name = "btnDepth"
        Me.btnDepth.Size = New System.Drawing.Size(35, 22)
        Me.btnDepth.Text = "Adjust Depth"
        '
        'mnuDepthFront
        '
        Me.mnuDepthFront.Image = CType(resources.GetObject("mnuDepthFront.Image"), System.Drawing.Image)
        Me.mnuDepthFront.Name = "mnuDepthFront"
        Me.mnuDepthFront.Size = New System.Drawing.Size(158, 22)
        Me.mnuDepthFront.Text = "Move To Front"
        '
        'mnuDepthForward
        '
        Me.mnuDepthForward.Image = CType(resources.GetObject("mnuDepthForward.Image"), System.Drawing.Image)
        Me.mnuDepthForward.Name = "mnuDepthForward"
        Me.mnuDepthForward.Size = New System.Drawing.Size(158, 22)
        Me.mnuDepthForward.Text = "Move Forward"
        '
        'mnuDepthBackward
        '
        Me.mnuDepthBackward.Image = CType(resources.GetObject("mnuDepthBackward.Image"), System.Drawing.Image)
        Me.mnuDepthBackward.Name = "mnuDepthBackward"
        Me.mnuDepthBackward.Size = New System.Drawing.Size(158, 22)
        Me.mnuDepthBackward.Text = "Move Backward"
        '
        'mnuDepthBack
        '
        Me.mnuDepthBack.Image = CType(resources.GetObject("mnuDepthBack.Image"), System.Drawing.Image)
        Me.mnuDepthBack.Name = "mnuDepthBack"
        Me.mnuDepthBack.Size = New System.Drawing.Size(158, 22)
        Me.mnuDepthBack.Text = "Move To Back"
        '
        'btnNewSubpage
        '
        Me.btnNewSubpage.BackColor = System.Drawing.Color.Transparent
        Me.btnNewSubpage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNewSubpage.Enabled = False
        Me.btnNewSubpage.ForeColor = System.Drawing.Color.Transparent
        Me.btnNewSubpage.Image = CType(resources.GetObject("btnNewSubpage.Image"), System.Drawing.Image)
        Me.btnNewSubpage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnNewSubpage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNewSubpage.Name = "btnNewSubpage"
        Me.btnNewSubpage.Size = New System.Drawing.Size(26, 22)
        Me.btnNewSubpage.Text = "Create New Subpage"
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuThemes, Me.mnuWindow, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNewProject, Me.mnuOpenProject, Me.mnuRecentProjects, Me.MenuItem1, Me.mnuSaveProject, Me.mnuSaveProjectAs, Me.mnuExport, Me.mnuFileCloseProject, Me.mnuUploadService, Me.MenuItem2, Me.mnuUserProfile, Me.mnuManageDevices, Me.MenuItem16, Me.mnuExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuNewProject
        '
        Me.mnuNewProject.Index = 0
        Me.mnuNewProject.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnuNewProject.Text = "New Project..."
        '
        'mnuOpenProject
        '
        Me.mnuOpenProject.Index = 1
        Me.mnuOpenProject.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.mnuOpenProject.Text = "Open Project..."
        '
        'mnuRecentProjects
        '
        Me.mnuRecentProjects.Index = 2
        Me.mnuRecentProjects.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuClearSeparator, Me.mnuClearRecentList})
        Me.mnuRecentProjects.Text = "Recent Projects"
        '
        'mnuClearSeparator
        '
        Me.mnuClearSeparator.Index = 0
        Me.mnuClearSeparator.Text = "-"
        '
        'mnuClearRecentList
        '
        Me.mnuClearRecentList.Index = 1
        Me.mnuClearRecentList.Text = "Clear List"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 3
        Me.MenuItem1.Text = "-"
        '
        'mnuSaveProject
        '
        Me.mnuSaveProject.Index = 4
        Me.mnuSaveProject.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnuSaveProject.Text = "Save Project"
        '
        'mnuSaveProjectAs
        '
        Me.mnuSaveProjectAs.Index = 5
        Me.mnuSaveProjectAs.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftS
        Me.mnuSaveProjectAs.Text = "Save Project As..."
        '
        'mnuExport
        '
        Me.mnuExport.Index = 6
        Me.mnuExport.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuExportScreenshots, Me.mnuExportProjectArchive, Me.mnuExportEncrypted, Me.mnuExportEncryptedArchive, Me.mnuExportLaunchPad})
        Me.mnuExport.Text = "Export"
        '
        'mnuExportScreenshots
        '
        Me.mnuExportScreenshots.Index = 0
        Me.mnuExportScreenshots.Text = "Screenshots..."
        '
        'mnuExportProjectArchive
        '
        Me.mnuExportProjectArchive.Index = 1
        Me.mnuExportProjectArchive.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.mnuExportProjectArchive.Text = "Project archive..."
        '
        'mnuExportEncrypted
        '
        Me.mnuExportEncrypted.Index = 2
        Me.mnuExportEncrypted.Text = "Encrypted Project..."
        '
        'mnuExportEncryptedArchive
        '
        Me.mnuExportEncryptedArchive.Index = 3
        Me.mnuExportEncryptedArchive.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftE
        Me.mnuExportEncryptedArchive.Text = "Encrypted Project Archive..."
        '
        'mnuFileCloseProject
        '
        Me.mnuFileCloseProject.Index = 7
        Me.mnuFileCloseProject.Text = "Close Project"
        '
        'mnuUploadService
        '
        Me.mnuUploadService.Index = 8
        Me.mnuUploadService.Shortcut = System.Windows.Forms.Shortcut.F12
        Me.mnuUploadService.Text = "Upload Service..."
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 9
        Me.MenuItem2.Text = "-"
        '
        'mnuUserProfile
        '
        Me.mnuUserProfile.Index = 10
        Me.mnuUserProfile.Text = "User Profile..."
        '
        'mnuManageDevices
        '
        Me.mnuManageDevices.Index = 11
        Me.mnuManageDevices.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        Me.mnuManageDevices.Text = "Manage Devices..."
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 12
        Me.MenuItem16.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 13
        Me.mnuExit.Text = "Exit"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditUndo, Me.mnuEditRedo, Me.MenuItem4, Me.mnuClearUndo, Me.mnuDisableUndo, Me.MenuItem9, Me.mnuProperties, Me.MenuItem12, Me.mnuMoveToFront, Me.mnuMoveForward, Me.mnuMoveBackward, Me.mnuMoveToBack, Me.MenuItem5, Me.mnuSelectAll, Me.mnuDeselectAll, Me.mnuClearJoins, Me.MenuItem21, Me.mnuPrefs})
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuEditUndo
        '
        Me.mnuEditUndo.Enabled = False
        Me.mnuEditUndo.Index = 0
        Me.mnuEditUndo.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
        Me.mnuEditUndo.Text = "Undo"
        '
        'mnuEditRedo
        '
        Me.mnuEditRedo.Enabled = False
        Me.mnuEditRedo.Index = 1
        Me.mnuEditRedo.Shortcut = System.Windows.Forms.Shortcut.CtrlY
        Me.mnuEditRedo.Text = "Redo"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.Text = "-"
        '
        'mnuClearUndo
        '
        Me.mnuClearUndo.Enabled = False
        Me.mnuClearUndo.Index = 3
        Me.mnuClearUndo.Text = "Clear Undo Memory"
        '
        'mnuDisableUndo
        '
        Me.mnuDisableUndo.Enabled = False
        Me.mnuDisableUndo.Index = 4
        Me.mnuDisableUndo.Text = "Disable Undo"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 5
        Me.MenuItem9.Text = "-"
        '
        'mnuProperties
        '
        Me.mnuProperties.Index = 6
        Me.mnuProperties.Text = "Project Properties..."
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 7
        Me.MenuItem12.Text = "-"
        '
        'mnuMoveToFront
        '
        Me.mnuMoveToFront.Enabled = False
        Me.mnuMoveToFront.Index = 8
        Me.mnuMoveToFront.Text = "Move To Front"
        '
        'mnuMoveForward
        '
        Me.mnuMoveForward.Enabled = False
        Me.mnuMoveForward.Index = 9
        Me.mnuMoveForward.Text = "Move Forward"
        '
        'mnuMoveBackward
        '
        Me.mnuMoveBackward.Enabled = False
        Me.mnuMoveBackward.Index = 10
        Me.mnuMoveBackward.Text = "Move Backward"
        '
        'mnuMoveToBack
        '
        Me.mnuMoveToBack.Enabled = False
        Me.mnuMoveToBack.Index = 11
        Me.mnuMoveToBack.Text = "Move To Back"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 12
        Me.MenuItem5.Text = "-"
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Index = 13
        Me.mnuSelectAll.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.mnuSelectAll.Text = "Select All"
        '
        'mnuDeselectAll
        '
        Me.mnuDeselectAll.Index = 14
        Me.mnuDeselectAll.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        Me.mnuDeselectAll.Text = "Deselect All"
        '
        'mnuClearJoins
        '
        Me.mnuClearJoins.Index = 15
        Me.mnuClearJoins.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuClearDigitalJoins, Me.mnuClearAnalogJoins, Me.mnuClearSerialJoins, Me.mnuClearListJoins, Me.mnuClearCommands, Me.mnuClearMacros, Me.MenuItem10, Me.mnuClearAllJoins, Me.mnuClearAllCommands})
        Me.mnuClearJoins.Text = "Clear Assigned Joins/Commands"
        '
        'mnuClearDigitalJoins
        '
        Me.mnuClearDigitalJoins.Index = 0
        Me.mnuClearDigitalJoins.Text = "Clear Digital Joins"
        '
        'mnuClearAnalogJoins
        '
        Me.mnuClearAnalogJoins.Index = 1
        Me.mnuClearAnalogJoins.Text = "Clear Analog Joins"
        '
        'mnuClearSerialJoins
        '
        Me.mnuClearSerialJoins.Index = 2
        Me.mnuClearSerialJoins.Text = "Clear Serial Joins"
        '
        'mnuClearListJoins
        '
        Me.mnuClearListJoins.Index = 3
        Me.mnuClearListJoins.Text = "Clear List Joins"
        '
        'mnuClearCommands
        '
        Me.mnuClearCommands.Index = 4
        Me.mnuClearCommands.Text = "Clear Commands"
        '
        'mnuClearMacros
        '
        Me.mnuClearMacros.Index = 5
        Me.mnuClearMacros.Text = "Clear Macros"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 6
        Me.MenuItem10.Text = "-"
        '
        'mnuClearAllJoins
        '
        Me.mnuClearAllJoins.Index = 7
        Me.mnuClearAllJoins.Text = "Clear All Assigned Joins"
        '
        'mnuClearAllCommands
        '
        Me.mnuClearAllCommands.Index = 8
        Me.mnuClearAllCommands.Text = "Clear All Assigned Commands && Macros"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 16
        Me.MenuItem21.Text = "-"
        '
        'mnuPrefs
        '
        Me.mnuPrefs.Index = 17
        Me.mnuPrefs.Text = "Preferences..."
        '
        'mnuView
        '
        Me.mnuView.Index = 2
        Me.mnuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDisplayJoins, Me.mnuDisplayCommands, Me.mnuDisplayBoundingBox, Me.mnuWebImages, Me.MenuItem14, Me.mnuJoinManager, Me.mnuRegexTester, Me.mnuWOLGenerator, Me.mnuScriptManager, Me.mnuTagEditor, Me.MenuItem3, Me.mnuZoom})
        Me.mnuView.Text = "&View"
        '
        'mnuDisplayJoins
        '
        Me.mnuDisplayJoins.Index = 0
        Me.mnuDisplayJoins.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftJ
        Me.mnuDisplayJoins.Text = "Display Object Join Numbers"
        '
        'mnuDisplayCommands
        '
        Me.mnuDisplayCommands.Index = 1
        Me.mnuDisplayCommands.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftC
        Me.mnuDisplayCommands.Text = "Display Command && Macro Names"
        '
        'mnuDisplayBoundingBox
        '
        Me.mnuDisplayBoundingBox.Index = 2
        Me.mnuDisplayBoundingBox.Text = "Display Object Bounding Boxes"
        '
        'mnuWebImages
        '
        Me.mnuWebImages.Index = 3
        Me.mnuWebImages.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftW
        Me.mnuWebImages.Text = "Load Web Images"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 4
        Me.MenuItem14.Text = "-"
        '
        'mnuJoinManager
        '
        Me.mnuJoinManager.Index = 5
        Me.mnuJoinManager.Text = "Join Manager"
        '
        'mnuRegexTester
        '
        Me.mnuRegexTester.Index = 6
        Me.mnuRegexTester.Text = "Regex Tester"
        '
        'mnuWOLGenerator
        '
        Me.mnuWOLGenerator.Index = 7
        Me.mnuWOLGenerator.Text = "WOL Generator"
        '
        'mnuScriptManager
        '
        Me.mnuScriptManager.Index = 8
        Me.mnuScriptManager.Text = "Script Manager"
        '
        'mnuTagEditor
        '
        Me.mnuTagEditor.Index = 9
        Me.mnuTagEditor.Text = "Tag Editor"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 10
        Me.MenuItem3.Text = "-"
        '
        'mnuZoom
        '
        Me.mnuZoom.Enabled = False
        Me.mnuZoom.Index = 11
        Me.mnuZoom.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuZoomIn, Me.mnuZoomOut, Me.mnuZoom100})
        Me.mnuZoom.Text = "Zoom"
        '
        'mnuZoomIn
        '
        Me.mnuZoomIn.Index = 0
        Me.mnuZoomIn.Text = "Zoom In"
        '
        'mnuZoomOut
        '
        Me.mnuZoomOut.Index = 1
        Me.mnuZoomOut.Text = "Zoom Out"
        '
        'mnuZoom100
        '
        Me.mnuZoom100.Index = 2
        Me.mnuZoom100.Shortcut = System.Windows.Forms.Shortcut.Ctrl1
        Me.mnuZoom100.Text = "Zoom 100%"
        '
        'mnuThemes
        '
        Me.mnuThemes.Index = 3
        Me.mnuThemes.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuThemeLibrary, Me.mnuNewTheme, Me.MenuItem6, Me.mnuThemeManager, Me.mnuImportThemes, Me.mnuClearThemes})
        Me.mnuThemes.Text = "&Themes"
        '
        'mnuThemeLibrary
        '
        Me.mnuThemeLibrary.Index = 0
        Me.mnuThemeLibrary.Text = "Theme Library"
        '
        'mnuNewTheme
        '
        Me.mnuNewTheme.Index = 1
        Me.mnuNewTheme.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNewThemeBackground, Me.mnuNewThemeButton, Me.mnuNewThemeGauge, Me.mnuNewThemeInputField, Me.mnuNewThemeText})
        Me.mnuNewTheme.Text = "Create New Theme"
        '
        'mnuNewThemeBackground
        '
        Me.mnuNewThemeBackground.Index = 0
        Me.mnuNewThemeBackground.Text = "Background"
        '
        'mnuNewThemeButton
        '
        Me.mnuNewThemeButton.Index = 1
        Me.mnuNewThemeButton.Text = "Button"
        '
        'mnuNewThemeGauge
        '
        Me.mnuNewThemeGauge.Index = 2
        Me.mnuNewThemeGauge.Text = "Gauge / Slider"
        '
        'mnuNewThemeInputField
        '
        Me.mnuNewThemeInputField.Index = 3
        Me.mnuNewThemeInputField.Text = "Input Field"
        '
        'mnuNewThemeText
        '
        Me.mnuNewThemeText.Index = 4
        Me.mnuNewThemeText.Text = "Text"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        Me.MenuItem6.Text = "-"
        '
        'mnuThemeManager
        '
        Me.mnuThemeManager.Index = 3
        Me.mnuThemeManager.Text = "Toggle Theme Manager"
        '
        'mnuImportThemes
        '
        Me.mnuImportThemes.Index = 4
        Me.mnuImportThemes.Text = "Import Themes..."
        '
        'mnuClearThemes
        '
        Me.mnuClearThemes.Index = 5
        Me.mnuClearThemes.Text = "Clear Project Themes"
        '
        'mnuWindow
        '
        Me.mnuWindow.Index = 4
        Me.mnuWindow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuLayoutReset, Me.mnuLayoutRemember, Me.mnuHideContents})
        Me.mnuWindow.Text = "&Window"
        '
        'mnuLayoutReset
        '
        Me.mnuLayoutReset.Index = 0
        Me.mnuLayoutReset.Text = "Reset Layout"
        '
        'mnuLayoutRemember
        '
        Me.mnuLayoutRemember.Index = 1
        Me.mnuLayoutRemember.Text = "Remember Layout On Launch"
        '
        'mnuHideContents
        '
        Me.mnuHideContents.Index = 2
        Me.mnuHideContents.Text = "Hide Contents While Dragging"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 5
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCheckUpdate, Me.mnuUpdateLaunch, Me.MenuItem13, Me.mnuAbout})
        Me.mnuHelp.Text = "&Help"
        '
        'mnuCheckUpdate
        '
        Me.mnuCheckUpdate.Index = 0
        Me.mnuCheckUpdate.Text = "Check for update..."
        '
        'mnuUpdateLaunch
        '
        Me.mnuUpdateLaunch.Index = 1
        Me.mnuUpdateLaunch.Text = "Check for update on launch"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 2
        Me.MenuItem13.Text = "-"
        '
        'mnuAbout
        '
        Me.mnuAbout.Index = 3
        Me.mnuAbout.Text = "About"
        '
        'mnuExportProjectFolderArchive
        '
        Me.mnuExportProjectFolderArchive.Index = -1
        Me.mnuExportProjectFolderArchive.Text = "Project Folder Archive..."
        '
        'dlgSaveProject
        '
        Me.dlgSaveProject.DefaultExt = "gui"
        Me.dlgSaveProject.Filter = "GUI Files|*.gui"
        Me.dlgSaveProject.Title = "Save Project As"
        '
        'cmnuProjectNode
        '
        Me.cmnuProjectNode.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuProjectProperties, Me.mnuGlobalToken, Me.cmnuScriptManager, Me.mnuRenameProject, Me.mnuPaste, Me.MenuItem7, Me.mnuProjectClosePages, Me.mnuProjectExpand, Me.mnuProjectCollapse, Me.MenuItem8, Me.mnuOpenProjectFolder, Me.mnuCloseProject})
        '
        'mnuProjectProperties
        '
        Me.mnuProjectProperties.Index = 0
        Me.mnuProjectProperties.Text = "Project Properties..."
        '
        'mnuGlobalToken
        '
        Me.mnuGlobalToken.Index = 1
        Me.mnuGlobalToken.Text = "Global Token Manager..."
        '
        'cmnuScriptManager
        '
        Me.cmnuScriptManager.Index = 2
        Me.cmnuScriptManager.Text = "Script Manager..."
        '
        'mnuRenameProject
        '
        Me.mnuRenameProject.Index = 3
        Me.mnuRenameProject.Text = "Rename"
        '
        'mnuPaste
        '
        Me.mnuPaste.Enabled = False
        Me.mnuPaste.Index = 4
        Me.mnuPaste.Text = "Paste"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 5
        Me.MenuItem7.Text = "-"
        '
        'mnuProjectClosePages
        '
        Me.mnuProjectClosePages.Index = 6
        Me.mnuProjectClosePages.Text = "Close All Open Pages"
        '
        'mnuProjectExpand
        '
        Me.mnuProjectExpand.Index = 7
        Me.mnuProjectExpand.Text = "Expand All"
        '
        'mnuProjectCollapse
        '
        Me.mnuProjectCollapse.Index = 8
        Me.mnuProjectCollapse.Text = "Collapse All"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 9
        Me.MenuItem8.Text = "-"
        '
        'mnuOpenProjectFolder
        '
        Me.mnuOpenProjectFolder.Index = 10
        Me.mnuOpenProjectFolder.Text = "Open Project Folder"
        '
        'mnuCloseProject
        '
        Me.mnuCloseProject.Index = 11
        Me.mnuCloseProject.Text = "Close Project"
        '
        'dlgOpenProject
        '
        Me.dlgOpenProject.DefaultExt = "gui"
        Me.dlgOpenProject.Filter = "GUI Files|*.gui|Encrypted GUI Files|*.enc"
        Me.dlgOpenProject.Title = "Open Project"
        '
        'cmnuPageNode
        '
        Me.cmnuPageNode.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPageProperties, Me.mnuStartPage, Me.mnuRenamePage, Me.mnuDeletePage, Me.mnuCopyPage})
        '
        'mnuPageProperties
        '
        Me.mnuPageProperties.Index = 0
        Me.mnuPageProperties.Text = "Page Properties..."
        '
        'mnuStartPage
        '
        Me.mnuStartPage.Index = 1
        Me.mnuStartPage.Text = "Set As Start Page"
        '
        'mnuRenamePage
        '
        Me.mnuRenamePage.Index = 2
        Me.mnuRenamePage.Text = "Rename"
        '
        'mnuDeletePage
        '
        Me.mnuDeletePage.Index = 3
        Me.mnuDeletePage.Text = "Delete"
        '
        'mnuCopyPage
        '
        Me.mnuCopyPage.Index = 4
        Me.mnuCopyPage.Text = "Copy"
        '
        'statusStrip
        '
        Me.statusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.statusInfo, Me.statusDraw})
        Me.statusStrip.Location = New System.Drawing.Point(0, 532)
        Me.statusStrip.Name = "statusStrip"
        Me.statusStrip.Size = New System.Drawing.Size(1163, 26)
        Me.statusStrip.TabIndex = 13
        '
        'btnRefresh
        '
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Margin = New System.Windows.Forms.Padding(0, 4, 0, 2)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 20)
        Me.btnRefresh.Text = "StatusStripButton1"
        '
        'statusInfo
        '
        Me.statusInfo.Name = "statusInfo"
        Me.statusInfo.Size = New System.Drawing.Size(562, 21)
        Me.statusInfo.Spring = True
        Me.statusInfo.Text = "Create or Open a Project..."
        Me.statusInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'statusDraw
        '
        Me.statusDraw.Name = "statusDraw"
        Me.statusDraw.Size = New System.Drawing.Size(562, 21)
        Me.statusDraw.Spring = True
        Me.statusDraw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dlgColorChooser
        '
        Me.dlgColorChooser.AnyColor = True
        Me.dlgColorChooser.FullOpen = True
        '
        'mnuThemeProperties
        '
        Me.mnuThemeProperties.DefaultItem = True
        Me.mnuThemeProperties.Index = 4
        Me.mnuThemeProperties.Text = "Properties"
        '
        'mnuDeleteTheme
        '
        Me.mnuDeleteTheme.Index = 3
        Me.mnuDeleteTheme.Text = "Delete"
        '
        'cmnuTheme
        '
        Me.cmnuTheme.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuRenameTheme, Me.mnuCopyTheme, Me.mnuPasteTheme, Me.mnuDeleteTheme, Me.mnuThemeProperties, Me.MenuItem19, Me.mnuThemeGenerateLibrary})
        '
        'mnuRenameTheme
        '
        Me.mnuRenameTheme.Index = 0
        Me.mnuRenameTheme.Text = "Rename"
        '
        'mnuCopyTheme
        '
        Me.mnuCopyTheme.Index = 1
        Me.mnuCopyTheme.Text = "Copy"
        '
        'mnuPasteTheme
        '
        Me.mnuPasteTheme.Enabled = False
        Me.mnuPasteTheme.Index = 2
        Me.mnuPasteTheme.Text = "Paste"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 5
        Me.MenuItem19.Text = "-"
        '
        'mnuThemeGenerateLibrary
        '
        Me.mnuThemeGenerateLibrary.Index = 6
        Me.mnuThemeGenerateLibrary.Text = "Generate Library Entry"
        '
        'cmnuSubpageNode
        '
        Me.cmnuSubpageNode.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSubpageProperties, Me.mnuSubpageTimers, Me.mnuRenameSubpage, Me.mnuDeleteSubpage, Me.mnuCopySubpage})
        '
        'mnuSubpageProperties
        '
        Me.mnuSubpageProperties.Index = 0
        Me.mnuSubpageProperties.Text = "Subpage Properties..."
        '
        'mnuSubpageTimers
        '
        Me.mnuSubpageTimers.Index = 1
        Me.mnuSubpageTimers.Text = "Setup Subpage Timers..."
        '
        'mnuRenameSubpage
        '
        Me.mnuRenameSubpage.Index = 2
        Me.mnuRenameSubpage.Text = "Rename"
        '
        'mnuDeleteSubpage
        '
        Me.mnuDeleteSubpage.Index = 3
        Me.mnuDeleteSubpage.Text = "Delete"
        '
        'mnuCopySubpage
        '
        Me.mnuCopySubpage.Index = 4
        Me.mnuCopySubpage.Text = "Copy"
        '
        'timerNodeSort
        '
        Me.timerNodeSort.Interval = 1
        '
        'cmnuSubpageReferenceNode
        '
        Me.cmnuSubpageReferenceNode.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSubpageReferenceProperties, Me.mnuSubpageVisible, Me.mnuDeleteSubpageReference, Me.mnuCopySubpageRef, Me.MenuItem11, Me.mnuSubpageOpen})
        '
        'mnuSubpageReferenceProperties
        '
        Me.mnuSubpageReferenceProperties.DefaultItem = True
        Me.mnuSubpageReferenceProperties.Index = 0
        Me.mnuSubpageReferenceProperties.Text = "Subpage Reference Properties..."
        '
        'mnuSubpageVisible
        '
        Me.mnuSubpageVisible.Index = 1
        Me.mnuSubpageVisible.Text = "Visible"
        '
        'mnuDeleteSubpageReference
        '
        Me.mnuDeleteSubpageReference.Index = 2
        Me.mnuDeleteSubpageReference.Text = "Delete"
        '
        'mnuCopySubpageRef
        '
        Me.mnuCopySubpageRef.Index = 3
        Me.mnuCopySubpageRef.Text = "Copy"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 4
        Me.MenuItem11.Text = "-"
        '
        'mnuSubpageOpen
        '
        Me.mnuSubpageOpen.Index = 5
        Me.mnuSubpageOpen.Text = "Open Referenced Subpage"
        '
        'timerNodeExpand
        '
        Me.timerNodeExpand.Interval = 1000
        '
        'cmnuThemeType
        '
        Me.cmnuThemeType.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCreateNewTheme, Me.mnuThemeSort, Me.mnuThemeSortDate})
        '
        'mnuCreateNewTheme
        '
        Me.mnuCreateNewTheme.Index = 0
        Me.mnuCreateNewTheme.Text = "Create New Theme..."
        '
        'mnuThemeSort
        '
        Me.mnuThemeSort.Index = 1
        Me.mnuThemeSort.Text = "Sort Alphabetically"
        '
        'mnuThemeSortDate
        '
        Me.mnuThemeSortDate.Index = 2
        Me.mnuThemeSortDate.Text = "Sort By Date Created"
        '
        'cmnuPageOrientation
        '
        Me.cmnuPageOrientation.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPageOrientationProperties, Me.mnuPageTimers, Me.mnuPasteSubpageRef})
        '
        'mnuPageOrientationProperties
        '
        Me.mnuPageOrientationProperties.DefaultItem = True
        Me.mnuPageOrientationProperties.Index = 0
        Me.mnuPageOrientationProperties.Text = "Page Properties..."
        '
        'mnuPageTimers
        '
        Me.mnuPageTimers.Index = 1
        Me.mnuPageTimers.Text = "Setup Page Timers..."
        '
        'mnuPasteSubpageRef
        '
        Me.mnuPasteSubpageRef.Enabled = False
        Me.mnuPasteSubpageRef.Index = 2
        Me.mnuPasteSubpageRef.Text = "Paste"
        '
        'timerAutoSave
        '
        Me.timerAutoSave.Interval = 600000
        '
        'dlgExport
        '
        Me.dlgExport.Description = "Export to..."
        '
        'dlgFolderOpen
        '
        Me.dlgFolderOpen.ShowNewFolderButton = False
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem15, Me.MenuItem17, Me.MenuItem18})
        '
        'MenuItem15
        '
        Me.MenuItem15.DefaultItem = True
        Me.MenuItem15.Index = 0
        Me.MenuItem15.Text = "Page Properties..."
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 1
        Me.MenuItem17.Text = "Setup Page Timers..."
        '
        'MenuItem18
        '
        Me.MenuItem18.Enabled = False
        Me.MenuItem18.Index = 2
        Me.MenuItem18.Text = "Paste"
        '
        'CommandBarController1
        '
        Me.CommandBarController1.CommandBars.Add(Me.barProject)
        Me.CommandBarController1.CommandBars.Add(Me.barPage)
        Me.CommandBarController1.CommandBars.Add(Me.barDesign)
        Me.CommandBarController1.CommandBars.Add(Me.barAlignment)
        Me.CommandBarController1.CommandBars.Add(Me.barWindows)
        Me.CommandBarController1.CommandBars.Add(Me.barClickAssign)
        Me.CommandBarController1.HostForm = Me
        Me.CommandBarController1.InternalDocking = True
        Me.CommandBarController1.PersistState = True
        '
        'barProject
        '
        Me.barProject.ChevronColor = System.Drawing.SystemColors.ControlText
        Me.barProject.Controls.Add(Me.toolsMain)
        Me.barProject.DisableFloating = True
        Me.barProject.DockModeWrapping = True
        Me.barProject.DockState = Syncfusion.Windows.Forms.Tools.CommandBarDockState.Docked
        Me.barProject.FloatModeWrapping = True
        Me.barProject.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.barProject.HideChevron = True
        Me.barProject.HideCloseButton = True
        Me.barProject.HideDropDownButton = True
        Me.barProject.MaxLength = 145
        Me.barProject.MinHeight = 26
        Me.barProject.MinLength = 145
        Me.barProject.Name = "barProject"
        Me.barProject.RowIndex = 0
        Me.barProject.RowOffset = 0
        Me.barProject.ShowDockModeText = False
        Me.barProject.TabIndex = 0
        Me.barProject.TabStop = False
        Me.barProject.Text = "Project Tools"
        '
        'barPage
        '
        Me.barPage.ChevronColor = System.Drawing.SystemColors.ControlText
        Me.barPage.Controls.Add(Me.toolPage)
        Me.barPage.DisableFloating = True
        Me.barPage.DockModeWrapping = True
        Me.barPage.DockState = Syncfusion.Windows.Forms.Tools.CommandBarDockState.Docked
        Me.barPage.FloatModeWrapping = True
        Me.barPage.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.barPage.HideChevron = True
        Me.barPage.HideCloseButton = True
        Me.barPage.HideDropDownButton = True
        Me.barPage.MaxLength = 65
        Me.barPage.MinHeight = 26
        Me.barPage.MinLength = 65
        Me.barPage.Name = "barPage"
        Me.barPage.RowIndex = 0
        Me.barPage.RowOffset = 147
        Me.barPage.ShowDockModeText = False
        Me.barPage.TabIndex = 1
        Me.barPage.TabStop = False
        Me.barPage.Text = "Page Tools"
        '
        'toolPage
        '
        Me.toolPage.Dock = System.Windows.Forms.DockStyle.None
        Me.toolPage.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolPage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNewPage, Me.btnNewSubpage})
        Me.toolPage.Location = New System.Drawing.Point(10, 1)
        Me.toolPage.Name = "toolPage"
        Me.toolPage.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolPage.Size = New System.Drawing.Size(55, 25)
        Me.toolPage.TabIndex = 0
        Me.toolPage.Text = "toolPage"
        '
        'btnNewPage
        '
        Me.btnNewPage.BackColor = System.Drawing.Color.Transparent
        Me.btnNewPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNewPage.Enabled = False
        Me.btnNewPage.ForeColor = System.Drawing.Color.Transparent
        Me.btnNewPage.Image = CType(resources.GetObject("btnNewPage.Image"), System.Drawing.Image)
        Me.btnNewPage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnNewPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNewPage.Name = "btnNewPage"
        Me.btnNewPage.Size = New System.Drawing.Size(26, 22)
        Me.btnNewPage.Text = "Create New Page"
        '
        'barDesign
        '
        Me.barDesign.ChevronColor = System.Drawing.SystemColors.ControlText
        Me.barDesign.Controls.Add(Me.toolDesign)
        Me.barDesign.DockModeWrapping = True
        Me.barDesign.DockState = Syncfusion.Windows.Forms.Tools.CommandBarDockState.Docked
        Me.barDesign.FloatModeWrapping = True
        Me.barDesign.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.barDesign.HideChevron = True
        Me.barDesign.HideCloseButton = True
        Me.barDesign.HideDropDownButton = True
        Me.barDesign.MaxLength = 385
        Me.barDesign.MinHeight = 26
        Me.barDesign.MinLength = 380
        Me.barDesign.Name = "barDesign"
        Me.barDesign.RowIndex = 1
        Me.barDesign.RowOffset = 0
        Me.barDesign.ShowDockModeText = False
        Me.barDesign.TabIndex = 5
        Me.barDesign.TabStop = False
        Me.barDesign.Text = "Design Tools"
        '
        'toolDesign
        '
        Me.toolDesign.Dock = System.Windows.Forms.DockStyle.None
        Me.toolDesign.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolDesign.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSelectTool, Me.btnArrowTool, Me.btnZoomTool, Me.btnButtonTool, Me.btnButtonToolThemes, Me.btnGaugeTool, Me.btnGaugeToolThemes, Me.btnSliderTool, Me.btnSliderToolThemes, Me.btnImageTool, Me.btnTextTool, Me.btnTextToolThemes, Me.btnInputTool, Me.btnInputToolThemes, Me.btnListTool, Me.btnWebpageTool, Me.btnVideoTool})
        Me.toolDesign.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.toolDesign.Location = New System.Drawing.Point(10, 1)
        Me.toolDesign.Name = "toolDesign"
        Me.toolDesign.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolDesign.Size = New System.Drawing.Size(368, 25)
        Me.toolDesign.TabIndex = 0
        '
        'barAlignment
        '
        Me.barAlignment.ChevronColor = System.Drawing.SystemColors.ControlText
        Me.barAlignment.Controls.Add(Me.toolAlignment)
        Me.barAlignment.DisableFloating = True
        Me.barAlignment.DockModeWrapping = True
        Me.barAlignment.DockState = Syncfusion.Windows.Forms.Tools.CommandBarDockState.Docked
        Me.barAlignment.FloatModeWrapping = True
        Me.barAlignment.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.barAlignment.HideChevron = True
        Me.barAlignment.HideCloseButton = True
        Me.barAlignment.HideDropDownButton = True
        Me.barAlignment.MaxLength = 320
        Me.barAlignment.MinHeight = 26
        Me.barAlignment.MinLength = 320
        Me.barAlignment.Name = "barAlignment"
        Me.barAlignment.RowIndex = 0
        Me.barAlignment.RowOffset = 214
        Me.barAlignment.ShowDockModeText = False
        Me.barAlignment.TabIndex = 2
        Me.barAlignment.TabStop = False
        Me.barAlignment.Text = "Alignment Tools"
        '
        'toolAlignment
        '
        Me.toolAlignment.Dock = System.Windows.Forms.DockStyle.None
        Me.toolAlignment.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolAlignment.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAlignTop, Me.btnAlignMiddleV, Me.btnAlignBottom, Me.btnAlignLeft, Me.btnAlignMiddleH, Me.btnAlignRight, Me.ToolStripSeparator7, Me.btnPageAlignMiddleV, Me.btnPageAlignMiddleH, Me.btnDistributeV, Me.btnDistributeH, Me.ToolStripSeparator8, Me.btnDepth})
        Me.toolAlignment.Location = New System.Drawing.Point(10, 1)
        Me.toolAlignment.Name = "toolAlignment"
        Me.toolAlignment.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolAlignment.Size = New System.Drawing.Size(310, 25)
        Me.toolAlignment.TabIndex = 1
        Me.toolAlignment.Text = "ToolStrip1"
        '
        'barWindows
        '
        Me.barWindows.ChevronColor = System.Drawing.SystemColors.ControlText
        Me.barWindows.Controls.Add(Me.toolWindows)
        Me.barWindows.DisableFloating = True
        Me.barWindows.DockModeWrapping = True
        Me.barWindows.DockState = Syncfusion.Windows.Forms.Tools.CommandBarDockState.Docked
        Me.barWindows.FloatModeWrapping = True
        Me.barWindows.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.barWindows.HideChevron = True
        Me.barWindows.HideCloseButton = True
        Me.barWindows.HideDropDownButton = True
        Me.barWindows.MaxLength = 220
        Me.barWindows.MinHeight = 26
        Me.barWindows.MinLength = 220
        Me.barWindows.Name = "barWindows"
        Me.barWindows.RowIndex = 0
        Me.barWindows.RowOffset = 708
        Me.barWindows.ShowDockModeText = False
        Me.barWindows.TabIndex = 3
        Me.barWindows.TabStop = False
        Me.barWindows.Text = "Window Tools"
        '
        'toolWindows
        '
        Me.toolWindows.Dock = System.Windows.Forms.DockStyle.None
        Me.toolWindows.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolWindows.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnThemeManager, Me.btnCommandManager, Me.btnTags, Me.btnGestureManager, Me.btnScriptManager, Me.btnSoundManager, Me.btnJoinManager, Me.btnRegexTester, Me.btnWOL})
        Me.toolWindows.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.toolWindows.Location = New System.Drawing.Point(10, 1)
        Me.toolWindows.Name = "toolWindows"
        Me.toolWindows.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolWindows.Size = New System.Drawing.Size(232, 25)
        Me.toolWindows.TabIndex = 0
        '
        'btnTags
        '
        Me.btnTags.BackColor = System.Drawing.Color.Transparent
        Me.btnTags.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTags.ForeColor = System.Drawing.Color.Transparent
        Me.btnTags.Image = CType(resources.GetObject("btnTags.Image"), System.Drawing.Image)
        Me.btnTags.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnTags.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTags.Name = "btnTags"
        Me.btnTags.Size = New System.Drawing.Size(26, 22)
        Me.btnTags.Text = "Show/Hide Tag Editor"
        '
        'barClickAssign
        '
        Me.barClickAssign.ChevronColor = System.Drawing.SystemColors.ControlText
        Me.barClickAssign.Controls.Add(Me.toolClickAssign)
        Me.barClickAssign.DisableFloating = True
        Me.barClickAssign.DockModeWrapping = True
        Me.barClickAssign.DockState = Syncfusion.Windows.Forms.Tools.CommandBarDockState.Docked
        Me.barClickAssign.FloatModeWrapping = True
        Me.barClickAssign.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.barClickAssign.HideChevron = True
        Me.barClickAssign.HideCloseButton = True
        Me.barClickAssign.HideDropDownButton = True
        Me.barClickAssign.MaxLength = 170
        Me.barClickAssign.MinHeight = 26
        Me.barClickAssign.MinLength = 170
        Me.barClickAssign.Name = "barClickAssign"
        Me.barClickAssign.RowIndex = 0
        Me.barClickAssign.RowOffset = 214
        Me.barClickAssign.ShowDockModeText = False
        Me.barClickAssign.TabIndex = 4
        Me.barClickAssign.TabStop = False
        Me.barClickAssign.Text = "Click Assign Tools"
        '
        'toolClickAssign
        '
        Me.toolClickAssign.Dock = System.Windows.Forms.DockStyle.None
        Me.toolClickAssign.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolClickAssign.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAssignDigital, Me.btnAssignAnalog, Me.btnAssignSerial, Me.btnAssignText, Me.btnAssignTheme, Me.btnAssignOverlayImage})
        Me.toolClickAssign.Location = New System.Drawing.Point(10, 1)
        Me.toolClickAssign.Name = "toolClickAssign"
        Me.toolClickAssign.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolClickAssign.Size = New System.Drawing.Size(159, 25)
        Me.toolClickAssign.TabIndex = 0
        Me.toolClickAssign.Text = "toolClickAssign"
        '
        'cmnuFolderNode
        '
        Me.cmnuFolderNode.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuProjectFolderRename, Me.mnuProjectFolderDelete, Me.mnuFolderPaste})
        '
        'mnuProjectFolderRename
        '
        Me.mnuProjectFolderRename.Index = 0
        Me.mnuProjectFolderRename.Text = "Rename"
        '
        'mnuProjectFolderDelete
        '
        Me.mnuProjectFolderDelete.Index = 1
        Me.mnuProjectFolderDelete.Text = "Delete"
        '
        'mnuFolderPaste
        '
        Me.mnuFolderPaste.Index = 2
        Me.mnuFolderPaste.Text = "Paste"
        '
        'mnuExportLaunchPad
        '
        Me.mnuExportLaunchPad.Index = 4
        Me.mnuExportLaunchPad.Text = "Upload to LaunchPad..."
        '
        'frmMain
        '
        Me.AllowDrop = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1163, 558)
        Me.Controls.Add(Me.statusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Menu = Me.mnuMain
        Me.MinimumSize = New System.Drawing.Size(417, 260)
        Me.Name = "frmMain"
        CType(Me.dockMan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelRight.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.toolStrip.ResumeLayout(False)
        Me.toolStrip.PerformLayout()
        Me.panelProjects.ResumeLayout(False)
        Me.panelProjects.PerformLayout()
        CType(Me.treeProjects, System.ComponentModel.ISupportInitialize).EndInit()
        Me.toolsProjects.ResumeLayout(False)
        Me.toolsProjects.PerformLayout()
        Me.toolsMain.ResumeLayout(False)
        Me.toolsMain.PerformLayout()
        Me.statusStrip.ResumeLayout(False)
        Me.statusStrip.PerformLayout()
        CType(Me.CommandBarController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.barProject.ResumeLayout(False)
        Me.barProject.PerformLayout()
        Me.barPage.ResumeLayout(False)
        Me.barPage.PerformLayout()
        Me.toolPage.ResumeLayout(False)
        Me.toolPage.PerformLayout()
        Me.barDesign.ResumeLayout(False)
        Me.barDesign.PerformLayout()
        Me.toolDesign.ResumeLayout(False)
        Me.toolDesign.PerformLayout()
        Me.barAlignment.ResumeLayout(False)
        Me.barAlignment.PerformLayout()
        Me.toolAlignment.ResumeLayout(False)
        Me.toolAlignment.PerformLayout()
        Me.barWindows.ResumeLayout(False)
        Me.barWindows.PerformLayout()
        Me.toolWindows.ResumeLayout(False)
        Me.toolWindows.PerformLayout()
        Me.barClickAssign.ResumeLayout(False)
        Me.barClickAssign.PerformLayout()
        Me.toolClickAssign.ResumeLayout(False)
        Me.toolClickAssign.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
