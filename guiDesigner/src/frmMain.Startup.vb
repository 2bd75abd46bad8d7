Imports System.Xml
Imports System.IO
Imports System.ComponentModel
Imports System.Security.Principal
Imports System.Runtime.InteropServices
Imports Un4seen.Bass
Imports Syncfusion.Windows.Forms.Tools
Imports Syncfusion.Windows.Shared

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Wraps the handle of the MdiClient found during load; it stays Nothing if no MdiClient is
    ''' among the form's controls. WithEvents lets this class handle its events.
    ''' </summary>
    Private WithEvents mdiControl As MDIController
#Enable Warning IDE1006 ' Naming Styles

    ''' <summary>
    ''' Nearly every step sits inside one outer Try, so an unexpected exception logs "ERROR ONLOAD"
    ''' and skips all later steps. The inner Try blocks keep sound, registry, dragging, settings and
    ''' per-file failures from stopping the rest of the load.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Text = AppName
        Icon = AppIcon

        ' Both image slots get the same icon, so nodes look the same whichever index they use.
        imgTree.Images(0) = TreeIcon
        imgTree.Images(1) = TreeIcon

        ' The designer's button images are kept unless a replacement image was supplied.
        If imgNewButton IsNot Nothing Then btnNewProject.Image = imgNewButton
        If imgOpenButton IsNot Nothing Then btnOpenProject.Image = imgOpenButton

        ' Check and see if we have administrator access, we'll need it to register
        ' our custom protocol and handle updates
        Dim winPrin As New WindowsPrincipal(WindowsIdentity.GetCurrent)
        ' This is only a warning and loading continues. Without elevation, the ClassesRoot writes
        ' below are expected to fail, and they are logged.
        If Not winPrin.IsInRole(WindowsBuiltInRole.Administrator) Then
            MsgBox("Warning: You do not have administrator privileges. We recommend you run " + My.Application.Info.ProductName + " with administrator privileges.")
        End If

        Try
            'Add unhandled exception handler to run if the program crashes unexpectedly.
            Dim currentDomain As AppDomain = AppDomain.CurrentDomain
            ' UnhandledException covers exceptions that escape any thread.
            ' Application.ThreadException covers exceptions on the Windows Forms UI thread. Both
            ' are registered early so that failures in the remaining load steps reach them.
            AddHandler currentDomain.UnhandledException, AddressOf MYExceptionHandler
            AddHandler Application.ThreadException, AddressOf MYThreadHandler

            'Write to log to let user know the application is starting up
            WriteToLog("-------------------", False)
            WriteToLog("Started Application", True)
            WriteToLog("-------------------", True)

            'Load resources when the program initializes
            myResources.Source = New Uri("Dictionary1.xaml", UriKind.RelativeOrAbsolute)

            ' If required, check for updates - auto update checks are done without notifying
            ' the user unless an update is found...boolean used to let the user know no update was found
            If My.Settings.CheckUpdates = True Then
                ' The flag is set before the worker starts, so an automatic check sees it as
                ' non-manual from its first run.
                m_ManualUpdateCheck = False
                mnuUpdateLaunch.Checked = True
                OnlineUpdater.RunWorkerAsync()
            End If

            'Init bass sound library
            Try
                BassNet.Registration("user@mail.example", "BASS_REGISTRATION_KEY")
                ' -1 selects the default output device at 44100 Hz, and the form handle is passed
                ' as the window. A False return is only logged, so the designer keeps running
                ' without sound.
                If Bass.BASS_Init(-1, 44100, BASSInit.BASS_DEVICE_DEFAULT, Handle) = False Then WriteToLog("Sound Init Error", True)

            Catch ex As Exception
                WriteToLog("Sound Init Error: " + ex.ToString, True)
            End Try

            ' Both are called with False before any project is opened from the command line at the
            ' end of load.
            ProjectSelected(False)
            PageSelected(False)
            ' Every open project is saved to its .asv file on each tick.
            timerAutoSave.Start()

            'Associate project files with designer
            Try
                ' Both extensions point to a ProgID equal to the product name. The open command is
                ' registered under the lowercased name, which still matches because registry key
                ' names are case-insensitive.
                Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.ClassesRoot.CreateSubKey(".gui")
                    regKey.SetValue("", My.Application.Info.ProductName, Microsoft.Win32.RegistryValueKind.String)
                End Using
                Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.ClassesRoot.CreateSubKey(".enc")
                    regKey.SetValue("", My.Application.Info.ProductName, Microsoft.Win32.RegistryValueKind.String)
                End Using
                Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.ClassesRoot.CreateSubKey(My.Application.Info.ProductName.ToLower & "\shell\open\command")
                    ' The shell replaces %l with the file's long path, giving for example the exe
                    ' path followed by "C:\work\panel.gui". That path then arrives in
                    ' CommandLineArgs and is opened by the loop at the end of load.
                    regKey.SetValue("", Application.ExecutablePath & " ""%l"" ", Microsoft.Win32.RegistryValueKind.String)
                End Using
            Catch ex As Exception
                WriteToLog("Error associating .gui files with " & My.Application.Info.ProductName & ".", True)
                WriteToLog(ex.ToString, True)
            End Try

            'Associate cf:// URLs to designer
            Try
                ' The empty "URL Protocol" value is what makes the shell treat cf as a URL scheme
                ' that this key handles.
                Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.ClassesRoot.CreateSubKey("cf")
                    regKey.SetValue("", "URL:QuameDex Protocol", Microsoft.Win32.RegistryValueKind.String)
                    regKey.SetValue("EditFlags", 2, Microsoft.Win32.RegistryValueKind.DWord)
                    regKey.SetValue("URL Protocol", "", Microsoft.Win32.RegistryValueKind.String)
                End Using
                Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.ClassesRoot.CreateSubKey("cf\Shell\Open\Command")
                    ' "-url %l" is quoted as a single argument. The command-line loop below
                    ' therefore sees one argument that starts with "-url" and skips it rather than
                    ' opening it as a file.
                    regKey.SetValue("", Application.ExecutablePath & " ""-url %l"" ", Microsoft.Win32.RegistryValueKind.String)
                End Using
            Catch ex As Exception
                WriteToLog("Error associating cf:// URLs with " & My.Application.Info.ProductName & ".", True)
                WriteToLog(ex.ToString, True)
            End Try

            ' Setup window dragging properties
            Try
                ' Runs only when this is the sole process with this name, so a second instance
                ' does not overwrite the drag state saved by the first.
                If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length = 1 Then
                    Dim iCanDrag As Integer
                    If My.Settings.HideContentsDragging = True Then
                        ' The current full-window-drag flag (1 when on) is stored in
                        ' DrawWindowsLoadState so it can be restored later.
                        SystemParametersInfo(SPI_GETDRAGFULLWINDOWS, 0, iCanDrag, 0)
                        My.Settings.DrawWindowsLoadState = iCanDrag
                    End If

                    ' SPIF_SENDWININICHANGE broadcasts the change to other windows. Dragging is
                    ' only turned off when it was on at load.
                    If My.Settings.HideContentsDragging = True And My.Settings.DrawWindowsLoadState = 1 Then SystemParametersInfo(SPI_SETDRAGFULLWINDOWS, 0, Nothing, SPIF_SENDWININICHANGE)
                End If
            Catch ex As Exception
                WriteToLog("Error ocurred trying to setup window dragging contents", True)
            End Try

            'get settings
            Try
                ' WindowPos holds percentages of the screen size. On a 1920x1080 screen with X=25
                ' and Y=10, the window goes to (480, 108). Any failure in this block leaves the
                ' remaining settings at their designer defaults.
                Me.Location = New Point(CInt(My.Computer.Screen.Bounds.Width / 100 * My.Settings.WindowPos.X), CInt(My.Computer.Screen.Bounds.Height / 100 * My.Settings.WindowPos.Y))

                ' Compared with Nothing, a Size means the empty 0x0 value, so a size that was
                ' never saved falls back to 766x465.
                If My.Settings.WindowSize = Nothing Then
                    Me.Size = New Size(766, 465)
                Else
                    Me.Size = My.Settings.WindowSize
                End If

                mnuDisplayJoins.Checked = My.Settings.DisplayJoins
                mnuDisplayCommands.Checked = My.Settings.DisplayCommands
                mnuWebImages.Checked = My.Settings.WebImages
                mnuDisplayBoundingBox.Checked = My.Settings.DisplayBoundingBox
                ' A saved Minimized state is ignored so the window does not start hidden.
                If My.Settings.WindowState <> FormWindowState.Minimized Then Me.WindowState = My.Settings.WindowState
                mnuHideContents.Checked = My.Settings.HideContentsDragging

                mnuAbout.Text = "About " & AppName & "..."

            Catch
            End Try

            'Load systems
            LoadSystems()

            'Look for MDI client
            For Each ctl As Control In Controls
                ' If more than one MdiClient were present, the last one found would be the one
                ' wrapped.
                If TypeOf (ctl) Is MdiClient Then
                    mdiControl = New MDIController(ctl.Handle)
                End If
            Next

            ' Dock window properties
            dockMan.SetCloseButtonVisibility(panelProjects, False)
            ' These labels are the captions the dock manager shows for each tool window.
            dockMan.SetDockLabel(FormSystemManager, "System Manager")
            dockMan.SetDockLabel(FormSoundManager, "Sound Manager")
            dockMan.SetDockLabel(FormRegexTester, "Regex Tester")
            dockMan.SetDockLabel(FormWOLGenerator, "WOL Generator")
            dockMan.SetDockLabel(FormJoinManager, "Join Manager")
            dockMan.SetDockLabel(FormGestureManager, "Gesture Manager")
            dockMan.SetDockLabel(FormTokenManager, "Token Manager")
            dockMan.SetDockLabel(FormThemeLibrary, "Theme Library")
            dockMan.SetDockLabel(FormTags, "Tag Editor")

            ' 0 and 1 are indices into the dock manager's icon images.
            dockMan.SetDockIcon(FormGestureManager, 0)
            dockMan.SetDockIcon(FormTags, 1)

            dockMan.SetEnableDocking(FormSystemManager, True)
            dockMan.SetEnableDocking(FormSoundManager, True)
            dockMan.SetEnableDocking(FormRegexTester, True)
            dockMan.SetEnableDocking(FormWOLGenerator, True)
            dockMan.SetEnableDocking(FormJoinManager, True)
            dockMan.SetEnableDocking(FormGestureManager, True)
            dockMan.SetEnableDocking(FormTokenManager, True)
            dockMan.SetEnableDocking(FormThemeLibrary, True)
            dockMan.SetEnableDocking(FormTags, True)

            ' The two panels and three forms use fixed minimums. The remaining tool forms reuse
            ' their own MinimumSize.
            dockMan.SetControlMinimumSize(panelProjects, New Size(80, 80))
            dockMan.SetControlMinimumSize(panelRight, New Size(80, 80))
            dockMan.SetControlMinimumSize(FormRegexTester, New Size(238, 155))
            dockMan.SetControlMinimumSize(FormWOLGenerator, New Size(252, 239))
            dockMan.SetControlMinimumSize(FormJoinManager, New Size(253, 199))
            dockMan.SetControlMinimumSize(FormGestureManager, FormGestureManager.MinimumSize)
            dockMan.SetControlMinimumSize(FormTokenManager, FormTokenManager.MinimumSize)
            dockMan.SetControlMinimumSize(FormSoundManager, FormSoundManager.MinimumSize)
            dockMan.SetControlMinimumSize(FormTags, FormTags.MinimumSize)

            ' Load plugins
            LoadPlugins()

            'Load dock layout from last time program was used
            If My.Settings.SaveDockState = True Then
                dockMan.PersistState = True
                'If the proper layout file is not already saved, then perfom the needed window hide/show events to display the data properly, otherwise the process Is
                'completely pointless. The double reset does Not work properly with just one reset code.
                If dockMan.LoadDockState = False Then
                    ' The reset goes through the menu item's click handler, so the same layout
                    ' code runs here and when the user picks the menu.
                    Me.mnuLayoutReset.PerformClick()
                    Me.mnuLayoutReset.PerformClick()
                End If

                mnuLayoutRemember.Checked = True
            Else
                dockMan.PersistState = False
                mnuLayoutRemember.Checked = False
                ' When layouts are not remembered, the default layout is rebuilt on every start.
                Me.mnuLayoutReset.PerformClick()
                Me.mnuLayoutReset.PerformClick()
            End If

            'Default sort for projects pane
            treeProjects.Root.SortType = TreeNodeAdvSortType.Text
            ' Project nodes are kept sorted by their text in ascending order.
            treeProjects.Root.SortOrder = SortOrder.Ascending

            ' Setup and sort Themes Tree based on last session settings
            If My.Settings.ThemeSort = True Then
                ' With NodeSorter the theme tree is sorted. Otherwise it keeps insertion order,
                ' which the menu presents as the date sort.
                treeThemes.TreeViewNodeSorter = New NodeSorter
                treeThemes.Sorted = True
                ' Update the sort menu checks
                mnuThemeSort.Checked = True
                mnuThemeSortDate.Checked = False
            Else
                treeThemes.TreeViewNodeSorter = Nothing
                treeThemes.Sorted = False
                mnuThemeSort.Checked = False
                mnuThemeSortDate.Checked = True
            End If

            ' Restore the undo setting
            If My.Settings.DisableUndo = True Then
                ' Only a True setting changes the check, so a False setting keeps the designer
                ' default.
                mnuDisableUndo.Checked = True
            End If

            'Load fontfamilylist
            LoadFontList("fontlist.xml")

            'Get cursors
            Dim bmp As Bitmap

            bmp = My.Resources.ArrowTool
            ' The cursor is built from an icon handle taken from the bitmap, which is why the
            ' bitmap can be disposed right afterwards. The same pattern repeats for each tool
            ' cursor.
            ArrowCursor = New Cursor(bmp.GetHicon())
            bmp.Dispose()

            bmp = My.Resources.ZoomInTool
            ZoomInCursor = New Cursor(bmp.GetHicon())
            bmp.Dispose()

            bmp = My.Resources.ZoomOutTool
            ZoomOutCursor = New Cursor(bmp.GetHicon())
            bmp.Dispose()

            bmp = My.Resources.PanTool
            PanCursor = New Cursor(bmp.GetHicon())
            bmp.Dispose()

            'Setup file lists
            If My.Settings.RecentProjects Is Nothing Then My.Settings.RecentProjects = New Specialized.StringCollection
            ' The recent-projects collection is guaranteed to exist before the list is built from
            ' it.
            UpdateRecentList()

            'Get boxes from last time
            If My.Settings.RecentFinds Is Nothing Then My.Settings.RecentFinds = New Specialized.StringCollection
            ' Creating empty collections keeps later find/replace code from meeting Nothing.
            If My.Settings.RecentReplaces Is Nothing Then My.Settings.RecentReplaces = New Specialized.StringCollection

            'Load projects from command line
            For Each arg As String In My.Application.CommandLineArgs

                Try
                    If arg.StartsWith("-url") Then
                        Continue For
                    End If
                    ' A failure affects only this argument. The user is told, the exception is
                    ' logged, and the loop moves on to the next argument.
                    OpenProject(arg, False)
                Catch ex As Exception
                    MsgBox("The file was not a valid GUI file.")
                    WriteToLog(ex.ToString, True)
                End Try
            Next

        Catch ex As Exception
            ' Reaching this handler means every step after the one that failed was skipped.
            WriteToLog("ERROR ONLOAD: " + ex.ToString, True)
        End Try

    End Sub

End Class
