' Handles preferences, online update checks, screenshot and project-archive export, and the
' loading and event wiring of plugin DLLs for the main form. The update check runs on the
' OnlineUpdater background worker: DoWork reads an XML feed, compares versions and may show a
' dialog, and RunWorkerCompleted uses the m_NoUpdateFound and m_ManualUpdateCheck fields set along
' the way to decide whether to report that no update exists. The archive export first collects
' asset paths from sounds, scripts, themes, pages and subpages into one list, tagging sounds and
' videos with a prefix, then writes the existing files, optionally AES-encrypted, into a zip
' beside the project file. LoadPlugins instantiates types exposing a CFPlugin interface, docks
' their forms, routes their events to the Plugin* handlers and keeps them in
' CommonCode.PluginList, which DisposePlugins later walks.
Imports System.ComponentModel
Imports System.IO
Imports System.Xml

Imports QuameDex
Imports Ionic.Zip

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the first context-menu item whose text contains "MDI" is taken; if no item matches,
    ''' buttonToRemove stays Nothing and the menu is shown unchanged.
    ''' </summary>
    Private Sub dockMan_DockContextMenu(sender As Object, arg As Syncfusion.Windows.Forms.Tools.DockContextMenuEventArgs) Handles dockMan.DockContextMenu
        'Hide MDI L/R buttons as we are not using an MDI form
        Dim buttonToRemove As Syncfusion.Windows.Forms.Tools.XPMenus.BarItem

        For Each button As Syncfusion.Windows.Forms.Tools.XPMenus.BarItem In arg.ContextMenu.ParentBarItem.Items
            If button.Text.Contains("MDI") Then
                buttonToRemove = button
                Exit For
            End If
        Next button

        ' Removal happens after the loop because changing Items while For Each enumerates it would
        ' invalidate the enumerator.
        If buttonToRemove IsNot Nothing Then arg.ContextMenu.ParentBarItem.Items.Remove(buttonToRemove)
    End Sub

    Private Sub mnuPrefs_Click(sender As Object, e As EventArgs) Handles mnuPrefs.Click
        'Display the prefs form
        Dim dlg As New frmPrefs
        dlg.ShowDialog()
    End Sub

    Private Sub mnuUpdateLaunch_Click(sender As Object, e As EventArgs) Handles mnuUpdateLaunch.Click
        ' The tick and My.Settings.CheckUpdates are flipped together, so the stored setting always
        ' equals the menu state after a click.
        mnuUpdateLaunch.Checked = Not mnuUpdateLaunch.Checked
        My.Settings.CheckUpdates = mnuUpdateLaunch.Checked
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. m_NoUpdateFound is cleared only when a newer version is found or
    ''' the check throws; RunWorkerCompleted reads it afterwards. A missing node (SelectSingleNode
    ''' returning Nothing), bad XML, or an unparsable version or date all end in the Catch.
    ''' </summary>
    Private Sub OnlineUpdater_DoWork(sender As Object, e As DoWorkEventArgs) Handles OnlineUpdater.DoWork
        Try
            'Load updates xml from site
            Dim reader As New Xml.XmlDocument
            ' XmlDocument.Load accepts a URL or a file path; a fetch or parse failure throws
            ' before m_NoUpdateFound is reset.
            reader.Load(CommonCode.updateFile)

            'reset no update found boolean
            m_NoUpdateFound = True

            'get latest version number
            If reader.SelectSingleNode("/OnlineUpdate/AppName").InnerText = CommonCode.AppName Then
                Dim reportedVersion As New Version(reader.SelectSingleNode("/OnlineUpdate/CurrentVersion").InnerText)
                If reportedVersion > My.Application.Info.Version Then
                    ' Cleared before the dialog is shown, so the completion handler never adds a
                    ' "latest version" box after an update offer.
                    m_NoUpdateFound = False
                    Dim updater As New frmOnlineUpdate
                    System.Threading.Thread.Sleep(2000) 'Wait two seconds to avoid clashing with the splash screen on start-up

                    ' The version is shown as the feed's text, while ReleaseDate goes through
                    ' Date.Parse with the current culture; a date it cannot parse throws here and
                    ' no dialog appears.
                    updater.lblInfo.Text = "A new version of " & CommonCode.AppName & " is available." & Environment.NewLine &
                        "v" &
                        reader.SelectSingleNode("/OnlineUpdate/CurrentVersion").InnerText &
                        " was released on " &
                        Date.Parse(reader.SelectSingleNode("/OnlineUpdate/ReleaseDate").InnerText).ToShortDateString() & "." & Environment.NewLine &
                        "Your current version is v" &
                        My.Application.Info.Version.ToString & Environment.NewLine &
                        Environment.NewLine &
                        Environment.NewLine &
                        "Would you like to proceed with the update (using your default browser)?"

                    ' A missing ReleaseNotes node throws on InnerText rather than taking the Else
                    ' branch.
                    If reader.SelectSingleNode("/OnlineUpdate/ReleaseNotes").InnerText <> "" Then
                        'If a url is defined for release notes, show button to view them
                        updater.ReleaseNotesURL = reader.SelectSingleNode("/OnlineUpdate/ReleaseNotes").InnerText
                        updater.lblNotes.Visible = True
                    Else
                        'No release notes available
                        updater.lblNotes.Visible = False
                    End If

                    ' Only an OK result leads on to the download link; any other result just ends
                    ' the check.
                    If updater.ShowDialog() = DialogResult.OK Then
                        'Open the download page in the browser
                        Dim downloadUrl As String = reader.SelectSingleNode("/OnlineUpdate/Filename").InnerText
                        Dim downloadUri As Uri = Nothing
                        ' Filename is opened only when it parses as an absolute URI with an http
                        ' or https scheme; relative paths, file URIs and other schemes are ignored
                        ' without a message, so Process.Start only receives a web address from the
                        ' feed.
                        If Uri.TryCreate(downloadUrl, UriKind.Absolute, downloadUri) AndAlso (downloadUri.Scheme = Uri.UriSchemeHttp OrElse downloadUri.Scheme = Uri.UriSchemeHttps) Then
                            System.Diagnostics.Process.Start(downloadUrl)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Set False so the completion handler does not show "latest version" on top of this
            ' failure message; the full exception text goes to the log.
            m_NoUpdateFound = False
            MsgBox("Check for online update failed.")
            CommonCode.WriteToLog(ex.ToString, True)
        End Try

    End Sub

    ''' <summary>
    ''' Clicks during a running check are ignored, since RunWorkerAsync throws on a busy worker. The
    ''' flag is set before starting so that a check finding no update is reported to the user.
    ''' </summary>
    Private Sub mnuCheckUpdate_Click(sender As Object, e As EventArgs) Handles mnuCheckUpdate.Click
        If Not OnlineUpdater.IsBusy Then
            m_ManualUpdateCheck = True
            OnlineUpdater.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Both flags must be True: a check started from the menu that found no newer version and did
    ''' not fail. When m_ManualUpdateCheck is False nothing is shown, whatever the outcome.
    ''' </summary>
    Private Sub OnlineUpdater_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles OnlineUpdater.RunWorkerCompleted
        'Inform the user that they're running the latest version if the updater form isn't visible
        If m_ManualUpdateCheck And m_NoUpdateFound Then
            MsgBox("You have the latest version of " & My.Application.Info.ProductName & ": v" & My.Application.Info.Version.ToString, MsgBoxStyle.Information, "Online Update")
        End If

    End Sub

    ''' <summary>
    ''' The dialog starts in the last export folder, or in the project file's directory when none is
    ''' stored, so a project must be loaded here.
    ''' </summary>
    Private Sub mnuExportScreenshots_Click(sender As Object, e As EventArgs) Handles mnuExportScreenshots.Click
        If My.Settings.LastExportDir <> "" Then
            dlgExport.SelectedPath = My.Settings.LastExportDir
        Else
            dlgExport.SelectedPath = CommonCode.currentProject.FileInfo.Directory.FullName
        End If
        If dlgExport.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim savedImages As Integer = 0
            ' Pages with no objects in Order are skipped and not counted in savedImages.
            For Each p As Page In CommonCode.currentProject.PageList
                'Ignore empty screens
                If p.Order.Count > 0 Then
                    'deselect any selected objects
                    p.SelectAll(False)

                    'Update UI to reflect orientation change
                    p.UpdateUI()

                    'Create screenshot
                    Dim screenshot As System.Windows.Media.Imaging.RenderTargetBitmap
                    ' The render is taken after deselecting and UpdateUI, so selection marks are
                    ' not captured; the returned bitmap becomes the single frame of the PNG below.
                    screenshot = p.GetStaticRenderingPNG

                    'Save screenshot
                    Dim filename As String = p.Name & "_" & p.Orientation & ".png"
                    ' For a page named Home whose Orientation renders as 0, the file is
                    ' Home_0.png, or `Home_0.png when it is the start-up page.
                    If p.StartUp Then filename = "`" & filename
                    ' FileMode.Create replaces an existing file, so two pages sharing name and
                    ' orientation leave only the later one's image.
                    Using ms As FileStream = New FileStream(dlgExport.SelectedPath & "\" & filename, FileMode.Create)
                        Dim enc As New System.Windows.Media.Imaging.PngBitmapEncoder()
                        enc.Frames.Add(System.Windows.Media.Imaging.BitmapFrame.Create(screenshot))
                        enc.Save(ms)
                    End Using

                    'Up savedImages count
                    savedImages += 1
                End If
            Next p

            'Output status message
            MsgBox(savedImages & " screenshot(s) exported to " & dlgExport.SelectedPath)
            ' The folder is opened in the shell and then stored; an exception earlier in the loop
            ' propagates before LastExportDir is updated.
            Process.Start(dlgExport.SelectedPath)
            My.Settings.LastExportDir = dlgExport.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Serves both archive menu items; sender decides whether local files and the project file are
    ''' encrypted and whether the result is .zip or .enc.zip. Paths gathered below are relative to
    ''' ImagePath and may repeat.
    ''' </summary>
    Private Sub mnuExportProjectArchive_Click(sender As Object, e As EventArgs) Handles mnuExportProjectArchive.Click, mnuExportEncryptedArchive.Click
        Dim filesToArchive As New List(Of String)

        'Ask the user to save the project if the project has unsaved changes
        If (Not CommonCode.currentProject.Saved) Then
            ' Answering No exports the last saved project file from disk, since the project file
            ' is later added by its path.
            If MsgBox("Your current project has unsaved changes. Would you like to save the project before exporting?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                CommonCode.currentProject.Save()
            End If
        End If

        'SOUNDS
        For Each s As Sound In CommonCode.currentProject.SoundList
            If s.FileName <> "" Then
                ' The "sound|" prefix tells the zip loop not to encrypt this entry; the path comes
                ' from the Sound's default property given the image folder with a trailing
                ' backslash.
                filesToArchive.Add("sound|" & s(CommonCode.currentProject.ImagePath.FullName & "\"))
            End If
        Next s

        'SCRIPTS
        For Each s As String In CommonCode.currentProject.Scripts
            ' Script entries containing "://" are skipped, and the others only when they exist
            ' under the image folder.
            If Not s.Contains("://") AndAlso IO.File.Exists(CommonCode.currentProject.ImagePath.FullName & "\" & s) Then
                filesToArchive.Add(s)
            End If
        Next s

        'THEMES
        For Each thm As Theme In CommonCode.currentProject.ThemeList
            ' Theme types other than these three contribute nothing; for gauges, False and True
            ' select the non-zoom and zoom indicators.
            Select Case thm.Type
                Case "background"
                    If thm.Background.Filename <> "" Then
                        filesToArchive.Add(thm.Background.Filename)
                    End If
                Case "button"
                    If thm.ButtonInactive.BGImagePath <> "" Then
                        filesToArchive.Add(thm.ButtonInactive.BGImagePath)
                    End If
                    If thm.ButtonActive.BGImagePath <> "" Then
                        filesToArchive.Add(thm.ButtonActive.BGImagePath)
                    End If
                Case "gauge"
                    If thm.Gauge(False) <> "" Then
                        filesToArchive.Add(thm.Gauge(False)) 'Indicator (non-zoom)
                    End If
                    If thm.Gauge(True) <> "" Then
                        filesToArchive.Add(thm.Gauge(True)) 'Indicator (zoom)
                    End If
            End Select
        Next thm

        'PAGES
        For Each p As Page In CommonCode.currentProject.PageList
            ' Only buttons, sliders, images and video windows add files; the other listed types
            ' are skipped with Continue For, and unlisted types fall through with nothing added.
            For Each obj As GUIObject In p.Order
                If TypeOf obj Is GUIButton Then
                    Dim button As GUIButton = obj
                    If button.OverlayImagePath(False) <> "" Then
                        filesToArchive.Add(button.OverlayImagePath(False))
                    End If
                    If button.OverlayImagePath(True) <> "" Then
                        filesToArchive.Add(button.OverlayImagePath(True))
                    End If
                ElseIf TypeOf obj Is GUISlider Then
                    Dim slider As GUISlider = obj
                    ' And and Or do not short-circuit, so IndicatorTextObj(False).Theme is read
                    ' even for a hidden slider. When the text theme is set, the image path is
                    ' added even if empty.
                    If (Not slider.Hide(False)) And (slider.IndicatorImagePath(False) <> "" Or slider.IndicatorTextObj(False).Theme IsNot Nothing) Then
                        filesToArchive.Add(slider.IndicatorImagePath(False))
                    End If
                    ' With Zoom set, the zoom-indicator check is skipped and the loop moves to the
                    ' next object.
                    If slider.Zoom Then
                        Continue For
                    End If
                    If (Not slider.Hide(True)) And (slider.IndicatorImagePath(True) <> "" Or slider.IndicatorTextObj(True).Theme IsNot Nothing) Then
                        filesToArchive.Add(slider.IndicatorImagePath(True))
                    End If
                ElseIf TypeOf obj Is GUIGauge Then
                    Continue For
                ElseIf TypeOf obj Is GUIImage Then
                    Dim image As GUIImage = obj
                    ' Paths containing "://" are treated as remote and left out of the archive.
                    If image.ImageFile <> "" AndAlso Not image.ImageFile.Contains("://") Then
                        filesToArchive.Add(image.ImageFile)
                    End If
                ElseIf TypeOf obj Is GUIText Then
                    Continue For
                ElseIf TypeOf obj Is GUIInput Then
                    Continue For
                ElseIf TypeOf obj Is GUIList Then
                    Continue For
                ElseIf TypeOf obj Is GUISubpage Then
                    Continue For
                ElseIf TypeOf obj Is GUIVideoWindow Then
                    Dim vid As GUIVideoWindow = obj
                    If vid.URL <> "" AndAlso Not vid.URL.Contains("://") Then
                        ' The "video|" prefix keeps this file unencrypted in an encrypted export.
                        filesToArchive.Add("video|" & vid.URL)
                    End If
                End If
            Next obj
        Next p

        'SUBPAGES
        For Each sp As Subpage In CommonCode.currentProject.SubpageList
            ' Subpages are scanned the same way as pages.
            For Each obj As GUIObject In sp.Order
                If TypeOf obj Is GUIButton Then
                    Dim button As GUIButton = obj
                    If button.OverlayImagePath(False) <> "" Then
                        filesToArchive.Add(button.OverlayImagePath(False))
                    End If
                    If button.OverlayImagePath(True) <> "" Then
                        filesToArchive.Add(button.OverlayImagePath(True))
                    End If
                ElseIf TypeOf obj Is GUISlider Then
                    Dim slider As GUISlider = obj
                    If (Not slider.Hide(False)) And (slider.IndicatorImagePath(False) <> "" Or slider.IndicatorTextObj(False).Theme IsNot Nothing) Then
                        filesToArchive.Add(slider.IndicatorImagePath(False))
                    End If
                    If slider.Zoom Then
                        Continue For
                    End If
                    If (Not slider.Hide(True)) And (slider.IndicatorImagePath(True) <> "" Or slider.IndicatorTextObj(True).Theme IsNot Nothing) Then
                        filesToArchive.Add(slider.IndicatorImagePath(True))
                    End If
                ElseIf TypeOf obj Is GUIGauge Then
                    Continue For
                ElseIf TypeOf obj Is GUIImage Then
                    Dim image As GUIImage = obj
                    If image.ImageFile <> "" Then
                        filesToArchive.Add(image.ImageFile)
                    End If
                ElseIf TypeOf obj Is GUIText Then
                    Continue For
                ElseIf TypeOf obj Is GUIInput Then
                    Continue For
                ElseIf TypeOf obj Is GUIList Then
                    Continue For
                ElseIf TypeOf obj Is GUISubpage Then
                    Continue For
                ElseIf TypeOf obj Is GUIVideoWindow Then
                    Dim vid As GUIVideoWindow = obj
                    If vid.URL <> "" AndAlso Not vid.URL.Contains("://") Then
                        filesToArchive.Add("video|" & vid.URL)
                    End If
                End If
            Next obj
        Next sp

        'Add files to zip
        Using zip As New ZipFile
            ' Reset for every entry, so only prefixed sound and video entries are ever marked
            ' non-local.
            Dim imageIsLocal As Boolean
            For Each imageName As String In filesToArchive
                'Determine whether file is sound or video (these must be handled differently)
                imageIsLocal = True
                ' "video|clips/intro.mp4" becomes "clips/intro.mp4" with imageIsLocal False; the
                ' text after the first "|" is kept.
                If imageName.StartsWith("video|") Or imageName.StartsWith("sound|") Then
                    imageIsLocal = False 'may or may not be local, but we won't encrypt it either way
                    imageName = imageName.Substring(imageName.IndexOf("|") + 1)
                End If
                'Check to make sure file exists
                Try
                    ' Each entry resolves under ImagePath; a missing file is logged and skipped,
                    ' and any exception only skips that entry, so one bad file never stops the
                    ' export.
                    If IO.File.Exists(CommonCode.currentProject.ImagePath.FullName & System.IO.Path.DirectorySeparatorChar & imageName) Then
                        'Create relative path
                        Dim relativePath As String = CommonCode.currentProject.ImagePathRelative & System.IO.Path.DirectorySeparatorChar & imageName
                        'Check if file is in a child of the project dir
                        Dim folderPath As String = CommonCode.currentProject.ImagePathRelative
                        ' relativePath was built before this replacement, so it keeps any forward
                        ' slashes while folderPath uses backslashes.
                        imageName = imageName.Replace("/", "\") 'correct slash direction
                        If imageName.Contains("\") Then
                            ' With ImagePathRelative "img" and imageName "icons\a.png", folderPath
                            ' becomes "img\icons", the archive folder the file goes into.
                            folderPath = CommonCode.currentProject.ImagePathRelative & System.IO.Path.DirectorySeparatorChar & imageName.Substring(0, imageName.LastIndexOf(System.IO.Path.DirectorySeparatorChar))
                        End If

                        'Handle high-resolution versions
                        Dim highResName As String = Path.GetDirectoryName(CommonCode.currentProject.ImagePath.FullName & System.IO.Path.DirectorySeparatorChar & imageName) & System.IO.Path.DirectorySeparatorChar & Path.GetFileNameWithoutExtension(CommonCode.currentProject.ImagePath.FullName & System.IO.Path.DirectorySeparatorChar & imageName) & "@2x" & System.IO.Path.GetExtension(CommonCode.currentProject.ImagePath.FullName & System.IO.Path.DirectorySeparatorChar & imageName)
                        Dim highResRelativeName As String = CommonCode.currentProject.ImagePathRelative & System.IO.Path.DirectorySeparatorChar & highResName.Substring(highResName.IndexOf(CommonCode.currentProject.ImagePath.FullName) + CommonCode.currentProject.ImagePath.FullName.Length + 1)

                        'add file
                        If sender Is mnuExportEncryptedArchive And imageIsLocal Then 'If encrypting, only encrypt local files
                            ' The result of encryptFileAES becomes the entry content under
                            ' relativePath; the plain branch reads the file from disk into
                            ' folderPath inside the archive.
                            zip.AddEntry(relativePath, CommonCode.encryptFileAES(CommonCode.currentProject.ImagePath.FullName & System.IO.Path.DirectorySeparatorChar & imageName, CommonCode.AESKey, CommonCode.AESIV))
                        Else
                            zip.AddFile(CommonCode.currentProject.ImagePath.FullName & System.IO.Path.DirectorySeparatorChar & imageName, folderPath)
                        End If

                        'Add high-resolution version if it exists
                        If IO.File.Exists(highResName) Then
                            ' The @2x file follows the same encrypt-or-plain rule as its base
                            ' file.
                            If sender Is mnuExportEncryptedArchive And imageIsLocal Then 'If encrypting, only encrypt local files
                                zip.AddEntry(highResRelativeName, CommonCode.encryptFileAES(highResName, CommonCode.AESKey, CommonCode.AESIV))
                            Else
                                zip.AddFile(highResName, folderPath)
                            End If
                        End If
                    Else
                        CommonCode.WriteToLog("Exporting file failed: " & CommonCode.currentProject.ImagePath.FullName & "\" & imageName, True)
                    End If
                Catch ex As Exception
                    CommonCode.WriteToLog("Exporting file failed: " & imageName & ": " & ex.ToString, True)
                End Try
            Next imageName

            'Add project file
            If sender Is mnuExportEncryptedArchive Then
                ' In an encrypted export the project file is always encrypted, whatever
                ' imageIsLocal holds, and sits at the archive root under its own name.
                zip.AddEntry(CommonCode.currentProject.FileInfo.Name, CommonCode.encryptFileAES(CommonCode.currentProject.FileInfo.FullName, CommonCode.AESKey, CommonCode.AESIV))
            Else
                zip.AddFile(CommonCode.currentProject.FileInfo.FullName, "")
            End If

            'Save zip file (overwriting current one)
            Try
                ' The archive is written beside the project file, replacing an earlier one. On
                ' failure the message is shown and Exit Sub skips opening it; the Using block
                ' still disposes zip.
                If sender Is mnuExportEncryptedArchive Then
                    zip.Save(CommonCode.currentProject.FileInfo.FullName & ".enc.zip")
                Else
                    zip.Save(CommonCode.currentProject.FileInfo.FullName & ".zip")
                End If
            Catch ex As Exception
                MsgBox("The zip file is currently in use. Please close it before attempting to overwrite.")
                CommonCode.WriteToLog(ex.Message, True)
                Exit Sub
            End Try
            zip.Dispose()
        End Using

        ' Opens the saved archive with whatever the shell associates with zip files.
        If sender Is mnuExportEncryptedArchive Then
            Process.Start(CommonCode.currentProject.FileInfo.FullName & ".enc.zip")
        Else
            Process.Start(CommonCode.currentProject.FileInfo.FullName & ".zip")
        End If
    End Sub

    ''' <summary>
    ''' The message assumes the encrypted save wrote to the project path with ".enc" appended; Yes
    ''' opens the folder containing the project.
    ''' </summary>
    Private Sub mnuExportEncrypted_Click(sender As Object, e As EventArgs) Handles mnuExportEncrypted.Click
        'Save project
        CommonCode.currentProject.Save(, , True)

        If MsgBox("Encrypted project saved to:" & Environment.NewLine &
                  CommonCode.currentProject.FileInfo.FullName & ".enc" & Environment.NewLine &
                  "Would you like to open the containing folder?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Process.Start(CommonCode.currentProject.FileInfo.DirectoryName)
        End If
    End Sub

    Private Sub mnuExportProjectFolderArchive_Click(sender As Object, e As EventArgs) Handles mnuExportProjectFolderArchive.Click

    End Sub

    ''' <summary>
    ''' A missing plugins folder next to the executable is created. Errors are caught at three
    ''' levels: per type (logged, next type), per DLL (message box plus loader details), and for the
    ''' whole folder.
    ''' </summary>
    Private Sub LoadPlugins()
        Try
            'Get path to the plugins folder
            Dim pluginPath As String = My.Application.Info.DirectoryPath & System.IO.Path.DirectorySeparatorChar & "plugins"
            If Not Directory.Exists(pluginPath) Then
                Directory.CreateDirectory(pluginPath)
            End If

            'Loop through each plugin in the plugins folder
            For Each pluginFile In Directory.GetFiles(pluginPath, "*.dll")
                Try
                    ' A file that cannot be loaded as an assembly throws here, inside the per-file
                    ' Try, so loading goes on with the remaining files.
                    Dim assembly As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(pluginFile)
                    ' GetTypes throws ReflectionTypeLoadException when some types cannot load; the
                    ' per-file Catch logs each of its LoaderExceptions.
                    For Each plg_type In assembly.GetTypes
                        Dim plg_interface As System.Type
                        Try
                            ' Matching is by the interface's simple name; CreateInstance uses the
                            ' public parameterless constructor, and any failure in it or in the
                            ' setup below skips only this type.
                            plg_interface = plg_type.GetInterface("CFPlugin")
                            If Not plg_interface Is Nothing Then
                                Dim plg As QuameDex.CFPlugin = assembly.CreateInstance(plg_type.FullName)
                                'initialise dock window
                                dockMan.SetDockLabel(plg.Form, plg.Form.Text)
                                ' The plugin's form becomes a dock window labelled with its own
                                ' Text and limited to its own MinimumSize.
                                dockMan.SetEnableDocking(plg.Form, True)
                                dockMan.SetControlMinimumSize(plg.Form, plg.Form.MinimumSize)

                                'attach window toggle event handler
                                AddHandler plg.ToggleWindow, AddressOf TogglePluginWindow
                                ' All handlers are attached before Init is called, so events the
                                ' plugin raises during Init already reach this form.
                                AddHandler plg.WriteToLog, AddressOf PluginWriteToLog
                                AddHandler plg.AddSystem, AddressOf PluginAddSystem
                                AddHandler plg.AppendSystem, AddressOf PluginAppendSystem
                                AddHandler plg.AddCommand, AddressOf PluginAddCommand
                                AddHandler plg.AddFeedback, AddressOf PluginAddFeedback
                                AddHandler plg.AddMacro, AddressOf PluginAddMacro
                                AddHandler plg.AddMacros, AddressOf PluginAddMacros
                                AddHandler plg.RequestSystemList, AddressOf PluginRequestedSystems
                                AddHandler plg.RequestMacroList, AddressOf PluginRequestedMacros
                                AddHandler plg.EditMacro, AddressOf PluginEditMacro
                                AddHandler plg.AddScript, AddressOf PluginAddScript
                                AddHandler plg.RequestProjectFileInfo, AddressOf PluginRequestedProjectFileInfo

                                'init the plugin
                                plg.Init(mnuMain)
                                ' The plugin is told whether a project is loaded now. It joins
                                ' PluginList only after Init and ProjectSelected succeed, so one
                                ' that throws there is never reached by DisposePlugins.
                                plg.ProjectSelected(CommonCode.currentProject IsNot Nothing)
                                CommonCode.PluginList.Add(plg)
                            End If
                        Catch ex As Exception
                            CommonCode.WriteToLog("Error Loading Plugin: " & ex.ToString, True)
                        Finally
                            plg_interface = Nothing
                        End Try
                    Next
                Catch ex As Exception
                    MsgBox("The plugin file '" & pluginFile & "' could not be loaded. See the log for details.")
                    ' ReflectionTypeLoadException carries per-type loader errors, which say more
                    ' than its own message; each is logged on a separate line.
                    Dim refEx = TryCast(ex, System.Reflection.ReflectionTypeLoadException)
                    If refEx IsNot Nothing Then
                        CommonCode.WriteToLog("Error loading plugin: " & pluginFile & ":", True)
                        For Each loaderEx As Exception In refEx.LoaderExceptions
                            CommonCode.WriteToLog(loaderEx.ToString, True)
                        Next
                    Else
                        CommonCode.WriteToLog("Error loading plugin: " & pluginFile & ":" & Environment.NewLine & ex.ToString, True)
                    End If
                End Try
            Next
        Catch ex As Exception
            ' Reached when the plugins folder cannot be created or listed; then no plugin is
            ' loaded.
            MsgBox("An error occured attempting to load a plugin. See log.txt for more details.")
            CommonCode.WriteToLog("ERROR LOADING PLUGIN: " & ex.ToString, True)
        End Try
    End Sub

    Private Sub DisposePlugins()
        ' Plugins are disposed in load order; with no Try here, an exception from one stops the
        ' remaining plugins from being disposed.
        For Each plg As QuameDex.CFPlugin In CommonCode.PluginList
            plg.DisposePlugin()
        Next plg
    End Sub

    Private Sub TogglePluginWindow(sender As QuameDex.CFPlugin)
        ' Each toggle flips the dock visibility of the plugin's form.
        dockMan.SetDockVisibility(sender.Form, Not dockMan.GetDockVisibility(sender.Form))
    End Sub

    Private Sub PluginWriteToLog(sender As QuameDex.CFPlugin, msg As String)
        CommonCode.WriteToLog(msg, True)
    End Sub

    Private Sub PluginAddSystem(sender As QuameDex.CFPlugin, newSystem As QuameDex.JSONSystem)
        ' The plugin's system is passed to the system manager with True, as the command, feedback
        ' and macro handlers below also do.
        CommonCode.FormSystemManager.AddSystem(newSystem, True)
    End Sub

    Private Sub PluginAppendSystem(sender As QuameDex.CFPlugin, newSystem As QuameDex.JSONSystem)
        ' Unlike PluginAddSystem, appending passes no flag.
        CommonCode.FormSystemManager.AppendSystem(newSystem)
    End Sub

    Private Sub PluginAddCommand(sender As QuameDex.CFPlugin, newCmd As QuameDex.SystemCommand)
        CommonCode.FormSystemManager.AddCommand(newCmd, True)
    End Sub

    Private Sub PluginAddFeedback(sender As QuameDex.CFPlugin, newFb As QuameDex.SystemFeedback)
        CommonCode.FormSystemManager.AddFeedback(newFb, True)
    End Sub

    Private Sub PluginAddMacro(sender As QuameDex.CFPlugin, newMacro As QuameDex.SystemMacro)
        CommonCode.FormSystemManager.AddMacro(newMacro, True)
    End Sub

    Private Sub PluginAddMacros(sender As QuameDex.CFPlugin, newMacros As List(Of QuameDex.SystemMacro))
        CommonCode.FormSystemManager.AddMacros(newMacros, True)
    End Sub
End Class
