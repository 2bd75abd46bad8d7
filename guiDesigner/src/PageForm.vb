Partial Public Class PageForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cmnuPage = New System.Windows.Forms.ContextMenu
        Me.mnuPageProperties = New System.Windows.Forms.MenuItem
        Me.mnuPageTimers = New System.Windows.Forms.MenuItem
        Me.mnuPageTheme = New System.Windows.Forms.MenuItem
        Me.mnuPaste = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuPageObjectsNum = New System.Windows.Forms.MenuItem
        Me.cmnuButton = New System.Windows.Forms.ContextMenu
        Me.mnuButtonProperties = New System.Windows.Forms.MenuItem
        Me.mnuButtonThemeStyle = New System.Windows.Forms.MenuItem
        Me.mnuButtonLock = New System.Windows.Forms.MenuItem
        Me.mnuButtonSim = New System.Windows.Forms.MenuItem
        Me.mnuToggleState = New System.Windows.Forms.MenuItem
        Me.mnuMatchSize = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuButtonCopy = New System.Windows.Forms.MenuItem
        Me.mnuButtonDelete = New System.Windows.Forms.MenuItem
        Me.cmnuMultipleObjects = New System.Windows.Forms.ContextMenu
        Me.mnuObjectsLock = New System.Windows.Forms.MenuItem
        Me.mnuObjectsUnlock = New System.Windows.Forms.MenuItem
        Me.mnuMultipleButtonSim = New System.Windows.Forms.MenuItem
        Me.mnuMultipleMomentaryMode = New System.Windows.Forms.MenuItem
        Me.mnuMultipleToggleMode = New System.Windows.Forms.MenuItem
        Me.mnuMatchTheme = New System.Windows.Forms.MenuItem
        Me.mnuObjectsToggle = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.mnuObjectsCopy = New System.Windows.Forms.MenuItem
        Me.mnuObjectsDelete = New System.Windows.Forms.MenuItem
        Me.cmnuGauge = New System.Windows.Forms.ContextMenu
        Me.mnuGaugeProperties = New System.Windows.Forms.MenuItem
        Me.mnuGaugeThemeStyle = New System.Windows.Forms.MenuItem
        Me.mnuGaugeLock = New System.Windows.Forms.MenuItem
        Me.mnuMatchSizeGauge = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.mnuGaugeCopy = New System.Windows.Forms.MenuItem
        Me.mnuGaugeDelete = New System.Windows.Forms.MenuItem
        Me.cmnuImage = New System.Windows.Forms.ContextMenu
        Me.mnuImageProperties = New System.Windows.Forms.MenuItem
        Me.mnuImageLock = New System.Windows.Forms.MenuItem
        Me.mnuMatchSizeImage = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuImageCopy = New System.Windows.Forms.MenuItem
        Me.mnuImageDelete = New System.Windows.Forms.MenuItem
        Me.cmnuText = New System.Windows.Forms.ContextMenu
        Me.mnuTextProperties = New System.Windows.Forms.MenuItem
        Me.mnuTextLock = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuTextCopy = New System.Windows.Forms.MenuItem
        Me.mnuTextDelete = New System.Windows.Forms.MenuItem
        Me.cmnuSubpage = New System.Windows.Forms.ContextMenu
        Me.mnuSubpageProperties = New System.Windows.Forms.MenuItem
        Me.mnuSubpageVisible = New System.Windows.Forms.MenuItem
        Me.mnuSubpageLock = New System.Windows.Forms.MenuItem
        Me.mnuSubpageCopy = New System.Windows.Forms.MenuItem
        Me.mnuSubpageDelete = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuSubpageObjectsNum = New System.Windows.Forms.MenuItem
        Me.cmnuInput = New System.Windows.Forms.ContextMenu
        Me.mnuInputProperties = New System.Windows.Forms.MenuItem
        Me.mnuInputLock = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.mnuInputCopy = New System.Windows.Forms.MenuItem
        Me.mnuInputDelete = New System.Windows.Forms.MenuItem
        Me.cmnuSlider = New System.Windows.Forms.ContextMenu
        Me.mnuSliderProperties = New System.Windows.Forms.MenuItem
        Me.mnuSliderThemeStyle = New System.Windows.Forms.MenuItem
        Me.mnuSliderSim = New System.Windows.Forms.MenuItem
        Me.mnuSliderLock = New System.Windows.Forms.MenuItem
        Me.mnuMatchSizeSlider = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.mnuSliderCopy = New System.Windows.Forms.MenuItem
        Me.mnuSliderDelete = New System.Windows.Forms.MenuItem
        Me.cmnuList = New System.Windows.Forms.ContextMenu
        Me.mnuListProperties = New System.Windows.Forms.MenuItem
        Me.mnuListTester = New System.Windows.Forms.MenuItem
        Me.mnuListLock = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.mnuListCopy = New System.Windows.Forms.MenuItem
        Me.mnuListDelete = New System.Windows.Forms.MenuItem
        Me.ElementHost1 = New System.Windows.Forms.Integration.ElementHost
        Me.savestateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.picShadow = New System.Windows.Forms.PictureBox
        Me.cmnuWebpage = New System.Windows.Forms.ContextMenu
        Me.mnuWebpageProperties = New System.Windows.Forms.MenuItem
        Me.mnuWebpageLock = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.mnuWebpageCopy = New System.Windows.Forms.MenuItem
        Me.mnuWebpageDelete = New System.Windows.Forms.MenuItem
        Me.cmnuVideoWindow = New System.Windows.Forms.ContextMenu
        Me.mnuVideoProperties = New System.Windows.Forms.MenuItem
        Me.mnuVideoLock = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.mnuVideoCopy = New System.Windows.Forms.MenuItem
        Me.mnuVideoDelete = New System.Windows.Forms.MenuItem
        Me.mnuMomentaryMode = New System.Windows.Forms.MenuItem
        Me.mnuToggleMode = New System.Windows.Forms.MenuItem
        CType(Me.picShadow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmnuPage
        '
        Me.cmnuPage.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPageProperties, Me.mnuPageTimers, Me.mnuPageTheme, Me.mnuPaste, Me.MenuItem2, Me.mnuPageObjectsNum})
        '
        'mnuPageProperties
        '
        Me.mnuPageProperties.DefaultItem = True
        Me.mnuPageProperties.Index = 0
        Me.mnuPageProperties.Text = "Page Properties..."
        '
        'mnuPageTimers
        '
        Me.mnuPageTimers.Index = 1
        Me.mnuPageTimers.Text = "Setup Page Timers..."
        '
        'mnuPageTheme
        '
        Me.mnuPageTheme.Index = 2
        Me.mnuPageTheme.Text = "Set Theme Style..."
        '
        'mnuPaste
        '
        Me.mnuPaste.Index = 3
        Me.mnuPaste.Text = "Paste"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 4
        Me.MenuItem2.Text = "-"
        '
        'mnuPageObjectsNum
        '
        Me.mnuPageObjectsNum.Enabled = False
        Me.mnuPageObjectsNum.Index = 5
        Me.mnuPageObjectsNum.Text = "Objects on this page: 0"
        '
        'cmnuButton
        '
        Me.cmnuButton.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuButtonProperties, Me.mnuButtonThemeStyle, Me.mnuButtonLock, Me.mnuButtonSim, Me.mnuToggleState, Me.mnuMatchSize, Me.MenuItem1, Me.mnuButtonCopy, Me.mnuButtonDelete})
        '
        'mnuButtonProperties
        '
        Me.mnuButtonProperties.DefaultItem = True
        Me.mnuButtonProperties.Index = 0
        Me.mnuButtonProperties.Text = "Button Properties..."
        '
        'mnuButtonThemeStyle
        '
        Me.mnuButtonThemeStyle.Index = 1
        Me.mnuButtonThemeStyle.Text = "Set Theme Style..."
        '
        'mnuButtonLock
        '
        Me.mnuButtonLock.Index = 2
        Me.mnuButtonLock.Text = "Lock Position and Size"
        '
        'mnuButtonSim
        '
        Me.mnuButtonSim.Index = 3
        Me.mnuButtonSim.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMomentaryMode, Me.mnuToggleMode})
        Me.mnuButtonSim.Text = "Simulate Feedback"
        '
        'mnuToggleState
        '
        Me.mnuToggleState.Index = 4
        Me.mnuToggleState.Text = "Toggle State"
        '
        'mnuMatchSize
        '
        Me.mnuMatchSize.Index = 5
        Me.mnuMatchSize.Text = "Match Theme Image Size"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 6
        Me.MenuItem1.Text = "-"
        '
        'mnuButtonCopy
        '
        Me.mnuButtonCopy.Index = 7
        Me.mnuButtonCopy.Text = "Copy"
        '
        'mnuButtonDelete
        '
        Me.mnuButtonDelete.Index = 8
        Me.mnuButtonDelete.Text = "Delete"
        '
        'cmnuMultipleObjects
        '
        Me.cmnuMultipleObjects.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuObjectsLock, Me.mnuObjectsUnlock, Me.mnuMultipleButtonSim, Me.mnuMatchTheme, Me.mnuObjectsToggle, Me.MenuItem6, Me.mnuObjectsCopy, Me.mnuObjectsDelete})
        '
        'mnuObjectsLock
        '
        Me.mnuObjectsLock.Index = 0
        Me.mnuObjectsLock.Text = "Lock Selected Objects"
        '
        'mnuObjectsUnlock
        '
        Me.mnuObjectsUnlock.Index = 1
        Me.mnuObjectsUnlock.Text = "Unlock Selected Objects"
        '
        'mnuMultipleButtonSim
        '
        Me.mnuMultipleButtonSim.Index = 2
        Me.mnuMultipleButtonSim.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMultipleMomentaryMode, Me.mnuMultipleToggleMode})
        Me.mnuMultipleButtonSim.Text = "Simulate Feedback"
        '
        'mnuMultipleMomentaryMode
        '
        Me.mnuMultipleMomentaryMode.Index = 0
        Me.mnuMultipleMomentaryMode.Text = "Momentary Mode"
        '
        'mnuMultipleToggleMode
        '
        Me.mnuMultipleToggleMode.Index = 1
        Me.mnuMultipleToggleMode.Text = "Toggle Mode"
        '
        'mnuMatchTheme
        '
        Me.mnuMatchTheme.Index = 3
        Me.mnuMatchTheme.Text = "Match Theme Image Sizes"
        '
        'mnuObjectsToggle
        '
        Me.mnuObjectsToggle.Index = 4
        Me.mnuObjectsToggle.Text = "Toggle Button States"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "-"
        '
        'mnuObjectsCopy
        '
        Me.mnuObjectsCopy.Index = 6
        Me.mnuObjectsCopy.Text = "Copy"
        '
        'mnuObjectsDelete
        '
        Me.mnuObjectsDelete.Index = 7
        Me.mnuObjectsDelete.Text = "Delete"
        '
        'cmnuGauge
        '
        Me.cmnuGauge.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuGaugeProperties, Me.mnuGaugeThemeStyle, Me.mnuGaugeLock, Me.mnuMatchSizeGauge, Me.MenuItem5, Me.mnuGaugeCopy, Me.mnuGaugeDelete})
        '
        'mnuGaugeProperties
        '
        Me.mnuGaugeProperties.DefaultItem = True
        Me.mnuGaugeProperties.Index = 0
        Me.mnuGaugeProperties.Text = "Gauge Properties..."
        '
        'mnuGaugeThemeStyle
        '
        Me.mnuGaugeThemeStyle.Index = 1
        Me.mnuGaugeThemeStyle.Text = "Set Theme Style..."
        '
        'mnuGaugeLock
        '
        Me.mnuGaugeLock.Index = 2
        Me.mnuGaugeLock.Text = "Lock Position and Size"
        '
        'mnuMatchSizeGauge
        '
        Me.mnuMatchSizeGauge.Index = 3
        Me.mnuMatchSizeGauge.Text = "Match Theme Image Size"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "-"
        '
        'mnuGaugeCopy
        '
        Me.mnuGaugeCopy.Index = 5
        Me.mnuGaugeCopy.Text = "Copy"
        '
        'mnuGaugeDelete
        '
        Me.mnuGaugeDelete.Index = 6
        Me.mnuGaugeDelete.Text = "Delete"
        '
        'cmnuImage
        '
        Me.cmnuImage.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuImageProperties, Me.mnuImageLock, Me.mnuMatchSizeImage, Me.MenuItem4, Me.mnuImageCopy, Me.mnuImageDelete})
        '
        'mnuImageProperties
        '
        Me.mnuImageProperties.DefaultItem = True
        Me.mnuImageProperties.Index = 0
        Me.mnuImageProperties.Text = "Image Properties..."
        '
        'mnuImageLock
        '
        Me.mnuImageLock.Index = 1
        Me.mnuImageLock.Text = "Lock Position and Size"
        '
        'mnuMatchSizeImage
        '
        Me.mnuMatchSizeImage.Index = 2
        Me.mnuMatchSizeImage.Text = "Match Assigned Image Size"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "-"
        '
        'mnuImageCopy
        '
        Me.mnuImageCopy.Index = 4
        Me.mnuImageCopy.Text = "Copy"
        '
        'mnuImageDelete
        '
        Me.mnuImageDelete.Index = 5
        Me.mnuImageDelete.Text = "Delete"
        '
        'cmnuText
        '
        Me.cmnuText.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTextProperties, Me.mnuTextLock, Me.MenuItem7, Me.mnuTextCopy, Me.mnuTextDelete})
        '
        'mnuTextProperties
        '
        Me.mnuTextProperties.DefaultItem = True
        Me.mnuTextProperties.Index = 0
        Me.mnuTextProperties.Text = "Text Properties..."
        '
        'mnuTextLock
        '
        Me.mnuTextLock.Index = 1
        Me.mnuTextLock.Text = "Lock Position and Size"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 2
        Me.MenuItem7.Text = "-"
        '
        'mnuTextCopy
        '
        Me.mnuTextCopy.Index = 3
        Me.mnuTextCopy.Text = "Copy"
        '
        'mnuTextDelete
        '
        Me.mnuTextDelete.Index = 4
        Me.mnuTextDelete.Text = "Delete"
        '
        'cmnuSubpage
        '
        Me.cmnuSubpage.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSubpageProperties, Me.mnuSubpageVisible, Me.mnuSubpageLock, Me.mnuSubpageCopy, Me.mnuSubpageDelete, Me.MenuItem3, Me.mnuSubpageObjectsNum})
        '
        'mnuSubpageProperties
        '
        Me.mnuSubpageProperties.DefaultItem = True
        Me.mnuSubpageProperties.Index = 0
        Me.mnuSubpageProperties.Text = "Subpage Properties..."
        '
        'mnuSubpageVisible
        '
        Me.mnuSubpageVisible.Checked = True
        Me.mnuSubpageVisible.Index = 1
        Me.mnuSubpageVisible.Text = "Visible"
        '
        'mnuSubpageLock
        '
        Me.mnuSubpageLock.Index = 2
        Me.mnuSubpageLock.Text = "Lock Position"
        '
        'mnuSubpageCopy
        '
        Me.mnuSubpageCopy.Index = 3
        Me.mnuSubpageCopy.Text = "Copy"
        '
        'mnuSubpageDelete
        '
        Me.mnuSubpageDelete.Index = 4
        Me.mnuSubpageDelete.Text = "Delete"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 5
        Me.MenuItem3.Text = "-"
        '
        'mnuSubpageObjectsNum
        '
        Me.mnuSubpageObjectsNum.Enabled = False
        Me.mnuSubpageObjectsNum.Index = 6
        Me.mnuSubpageObjectsNum.Text = "Objects on this subpage: 0"
        '
        'cmnuInput
        '
        Me.cmnuInput.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuInputProperties, Me.mnuInputLock, Me.MenuItem8, Me.mnuInputCopy, Me.mnuInputDelete})
        '
        'mnuInputProperties
        '
        Me.mnuInputProperties.DefaultItem = True
        Me.mnuInputProperties.Index = 0
        Me.mnuInputProperties.Text = "Input Properties..."
        '
        'mnuInputLock
        '
        Me.mnuInputLock.Index = 1
        Me.mnuInputLock.Text = "Lock Position and Size"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 2
        Me.MenuItem8.Text = "-"
        '
        'mnuInputCopy
        '
        Me.mnuInputCopy.Index = 3
        Me.mnuInputCopy.Text = "Copy"
        '
        'mnuInputDelete
        '
        Me.mnuInputDelete.Index = 4
        Me.mnuInputDelete.Text = "Delete"
        '
        'cmnuSlider
        '
        Me.cmnuSlider.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSliderProperties, Me.mnuSliderThemeStyle, Me.mnuSliderSim, Me.mnuSliderLock, Me.mnuMatchSizeSlider, Me.MenuItem9, Me.mnuSliderCopy, Me.mnuSliderDelete})
        '
        'mnuSliderProperties
        '
        Me.mnuSliderProperties.DefaultItem = True
        Me.mnuSliderProperties.Index = 0
        Me.mnuSliderProperties.Text = "Slider Properties..."
        '
        'mnuSliderThemeStyle
        '
        Me.mnuSliderThemeStyle.Index = 1
        Me.mnuSliderThemeStyle.Text = "Set Theme Style..."
        '
        'mnuSliderSim
        '
        Me.mnuSliderSim.Index = 2
        Me.mnuSliderSim.Text = "Simulate Feedback"
        '
        'mnuSliderLock
        '
        Me.mnuSliderLock.Index = 3
        Me.mnuSliderLock.Text = "Lock Position and Size"
        '
        'mnuMatchSizeSlider
        '
        Me.mnuMatchSizeSlider.Index = 4
        Me.mnuMatchSizeSlider.Text = "Match Theme Image Size"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 5
        Me.MenuItem9.Text = "-"
        '
        'mnuSliderCopy
        '
        Me.mnuSliderCopy.Index = 6
        Me.mnuSliderCopy.Text = "Copy"
        '
        'mnuSliderDelete
        '
        Me.mnuSliderDelete.Index = 7
        Me.mnuSliderDelete.Text = "Delete"
        '
        'cmnuList
        '
        Me.cmnuList.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuListProperties, Me.mnuListTester, Me.mnuListLock, Me.MenuItem12, Me.mnuListCopy, Me.mnuListDelete})
        '
        'mnuListProperties
        '
        Me.mnuListProperties.DefaultItem = True
        Me.mnuListProperties.Index = 0
        Me.mnuListProperties.Text = "List Properties..."
        '
        'mnuListTester
        '
        Me.mnuListTester.Index = 1
        Me.mnuListTester.Text = "Start/Stop List Testing"
        '
        'mnuListLock
        '
        Me.mnuListLock.Index = 2
        Me.mnuListLock.Text = "Lock Position and Size"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 3
        Me.MenuItem12.Text = "-"
        '
        'mnuListCopy
        '
        Me.mnuListCopy.Index = 4
        Me.mnuListCopy.Text = "Copy"
        '
        'mnuListDelete
        '
        Me.mnuListDelete.Index = 5
        Me.mnuListDelete.Text = "Delete"
        '
        'ElementHost1
        '
        Me.ElementHost1.AllowDrop = True
        Me.ElementHost1.BackColor = System.Drawing.Color.Black
        Me.ElementHost1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ElementHost1.CausesValidation = False
        Me.ElementHost1.Location = New System.Drawing.Point(0, 0)
        Me.ElementHost1.Margin = New System.Windows.Forms.Padding(0)
        Me.ElementHost1.Name = "ElementHost1"
        Me.ElementHost1.Size = New System.Drawing.Size(292, 266)
        Me.ElementHost1.TabIndex = 0
        Me.ElementHost1.TabStop = False
        Me.ElementHost1.Child = Nothing
        '
        'savestateTimer
        '
        Me.savestateTimer.Interval = 1000
        '
        'picShadow
        '
        Me.picShadow.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picShadow.Location = New System.Drawing.Point(43, 113)
        Me.picShadow.Name = "picShadow"
        Me.picShadow.Size = New System.Drawing.Size(100, 50)
        Me.picShadow.TabIndex = 1
        Me.picShadow.TabStop = False
        '
        'cmnuWebpage
        '
        Me.cmnuWebpage.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuWebpageProperties, Me.mnuWebpageLock, Me.MenuItem14, Me.mnuWebpageCopy, Me.mnuWebpageDelete})
        '
        'mnuWebpageProperties
        '
        Me.mnuWebpageProperties.DefaultItem = True
        Me.mnuWebpageProperties.Index = 0
        Me.mnuWebpageProperties.Text = "Webpage Properties..."
        '
        'mnuWebpageLock
        '
        Me.mnuWebpageLock.Index = 1
        Me.mnuWebpageLock.Text = "Lock Position and Size"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 2
        Me.MenuItem14.Text = "-"
        '
        'mnuWebpageCopy
        '
        Me.mnuWebpageCopy.Index = 3
        Me.mnuWebpageCopy.Text = "Copy"
        '
        'mnuWebpageDelete
        '
        Me.mnuWebpageDelete.Index = 4
        Me.mnuWebpageDelete.Text = "Delete"
        '
        'cmnuVideoWindow
        '
        Me.cmnuVideoWindow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuVideoProperties, Me.mnuVideoLock, Me.MenuItem13, Me.mnuVideoCopy, Me.mnuVideoDelete})
        '
        'mnuVideoProperties
        '
        Me.mnuVideoProperties.DefaultItem = True
        Me.mnuVideoProperties.Index = 0
        Me.mnuVideoProperties.Text = "Video Properties..."
        '
        'mnuVideoLock
        '
        Me.mnuVideoLock.Index = 1
        Me.mnuVideoLock.Text = "Lock Position and Size"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 2
        Me.MenuItem13.Text = "-"
        '
        'mnuVideoCopy
        '
        Me.mnuVideoCopy.Index = 3
        Me.mnuVideoCopy.Text = "Copy"
        '
        'mnuVideoDelete
        '
        Me.mnuVideoDelete.Index = 4
        Me.mnuVideoDelete.Text = "Delete"
        '
        'mnuMomentaryMode
        '
        Me.mnuMomentaryMode.Index = 0
        Me.mnuMomentaryMode.Text = "Momentary Mode"
        '
        'mnuToggleMode
        '
        Me.mnuToggleMode.Index = 1
        Me.mnuToggleMode.Text = "Toggle Mode"
        '
        'PageForm
        '
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.ElementHost1)
        Me.Controls.Add(Me.picShadow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PageForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PageForm"
        Me.TopMost = True
        CType(Me.picShadow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' Assigned in InitializeComponent; WithEvents lets Handles clauses bind, and assigning a new
    ''' item moves those handlers to it.
    ''' </summary>
    Friend WithEvents cmnuPage As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' DefaultItem at Index 0; each single-object menu puts its Properties item first this way.
    ''' </summary>
    Friend WithEvents mnuPageProperties As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPageTheme As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Separator ("-") at Index 4; adding page menu items means renumbering the Index values after
    ''' it.
    ''' </summary>
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Disabled, so it only displays the count; its text starts at 0.
    ''' </summary>
    Friend WithEvents mnuPageObjectsNum As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Holds nine items, including a Simulate Feedback submenu of momentary and toggle modes whose
    ''' Index values restart at 0.
    ''' </summary>
    Friend WithEvents cmnuButton As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuButtonProperties As System.Windows.Forms.MenuItem
    Friend WithEvents mnuButtonThemeStyle As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Button lock covers position and size, while the subpage menu locks position only.
    ''' </summary>
    Friend WithEvents mnuButtonLock As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Unlike the single-object menus, it sets no DefaultItem and offers lock and unlock as
    ''' separate items.
    ''' </summary>
    Friend WithEvents cmnuMultipleObjects As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuObjectsLock As System.Windows.Forms.MenuItem
    Friend WithEvents mnuObjectsUnlock As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Same as the button menu without Simulate Feedback and Toggle State, so its Index values run
    ''' 0 to 6.
    ''' </summary>
    Friend WithEvents cmnuGauge As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuGaugeProperties As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGaugeThemeStyle As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGaugeLock As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Index 8 matches its place in the AddRange array, after separator MenuItem1 and Copy.
    ''' </summary>
    Friend WithEvents mnuButtonDelete As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGaugeDelete As System.Windows.Forms.MenuItem

End Class
