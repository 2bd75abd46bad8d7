Imports System.Globalization
Imports System.IO
Imports System.Xml
Imports QuameDex

<Serializable()> _
Partial Public Class Project
    Implements IComparable

#Region "Variables"
    Dim m_DebugMode As Integer
    Dim m_ImagePath As DirectoryInfo            'Folder that image, sound and script paths are relative to
    Dim m_Opened As Boolean
    Dim m_iPod As Boolean
    Dim m_PortraitWidth As Integer
    Dim m_PortraitHeight As Integer
    Dim m_LandscapeWidth As Integer
    Dim m_LandscapeHeight As Integer
#End Region

#Region "Properties"
    Public ReadOnly Property Name As String
        Get
            Return m_Name
        End Get
    End Property

    Public Property Designer As String
        Get
            Return m_Designer
        End Get
        Set(value As String)
            m_Designer = value
        End Set
    End Property

    ''' <summary>
    ''' The project file.
    ''' </summary>
    Public ReadOnly Property FileInfo As FileInfo
        Get
            Return m_Filename
        End Get
    End Property

    ''' <summary>
    ''' The project file's name without its folder.
    ''' </summary>
    Public ReadOnly Property FileName As String
        Get
            Return m_Filename.Name
        End Get
    End Property

    ''' <summary>
    ''' The project file's full path; it also names the project's node in the project tree.
    ''' </summary>
    Public ReadOnly Property FullName As String
        Get
            Return m_Filename.FullName
        End Get
    End Property

    Public Property Saved As Boolean
        Get
            Return m_Saved
        End Get
        Set(value As Boolean)
            m_Saved = value
        End Set
    End Property

    Public Property Encrypted As Boolean
        Get
            Return m_Encrypted
        End Get
        Set(value As Boolean)
            m_Encrypted = value
        End Set
    End Property

    ''' <summary>
    ''' Whether commands are queued while the control system is offline.
    ''' </summary>
    Public Property Queue As Boolean
        Get
            Return m_Queue
        End Get
        Set(value As Boolean)
            m_Queue = value
        End Set
    End Property

    ''' <summary>
    ''' Non-zero when the viewer reports load and connection errors.
    ''' </summary>
    Public Property DebugMode As Integer
        Get
            Return m_DebugMode
        End Get
        Set(value As Integer)
            m_DebugMode = value
        End Set
    End Property

    ''' <summary>
    ''' How the viewer places the pages on its screen: 0 scales to fit, 1-7 anchor as autoPosition.
    ''' </summary>
    Public Property ScreenPositioning As Integer
        Get
            Return m_ScreenPositioning
        End Get
        Set(value As Integer)
            m_ScreenPositioning = value
        End Set
    End Property

    Public Property ImagePath As DirectoryInfo
        Get
            Return m_ImagePath
        End Get
        Set(value As DirectoryInfo)
            m_ImagePath = value
        End Set
    End Property

    ''' <summary>
    ''' True once the project has been loaded completely.
    ''' </summary>
    Public Property Opened As Boolean
        Get
            Return m_Opened
        End Get
        Set(value As Boolean)
            m_Opened = value
        End Set
    End Property

    Public Property iPod As Boolean
        Get
            Return m_iPod
        End Get
        Set(value As Boolean)
            m_iPod = value
        End Set
    End Property

    ''' <summary>
    ''' Page width for "portrait" or "landscape"; Me("portrait") is the portrait width.
    ''' </summary>
    Default Public Property Width(ByVal orientation As String) As Integer
        Get
            If orientation = "landscape" Then Return m_LandscapeWidth
            Return m_PortraitWidth
        End Get
        Set(value As Integer)
            If orientation = "landscape" Then m_LandscapeWidth = value Else m_PortraitWidth = value
        End Set
    End Property

    Public Property Height(ByVal orientation As String) As Integer
        Get
            If orientation = "landscape" Then Return m_LandscapeHeight
            Return m_PortraitHeight
        End Get
        Set(value As Integer)
            If orientation = "landscape" Then m_LandscapeHeight = value Else m_PortraitHeight = value
        End Set
    End Property

    ''' <summary>
    ''' Both orientations of every page, portrait first.
    ''' </summary>
    Public ReadOnly Property PageList As List(Of Page)
        Get
            Return m_Pages
        End Get
    End Property

    Public ReadOnly Property SubpageList As List(Of Subpage)
        Get
            Return m_Subpages
        End Get
    End Property

    Public ReadOnly Property FolderList As List(Of Folder)
        Get
            Return m_Folders
        End Get
    End Property

    Public ReadOnly Property ThemeList As List(Of Theme)
        Get
            Return m_Themes
        End Get
    End Property

    ''' <summary>
    ''' The project's theme of that name, or Nothing.
    ''' </summary>
    Public ReadOnly Property Theme(ByVal themeName As String) As Theme
        Get
            Return GetTheme(themeName)
        End Get
    End Property

    Public ReadOnly Property SystemList As List(Of JSONSystem)
        Get
            Return m_SystemList
        End Get
    End Property

    Public ReadOnly Property MacroList As List(Of SystemMacro)
        Get
            Return m_MacroList
        End Get
    End Property

    Public ReadOnly Property SoundList As List(Of Sound)
        Get
            Return m_SoundList
        End Get
    End Property

    Public ReadOnly Property Tokens As List(Of Token)
        Get
            Return m_Tokens
        End Get
    End Property

    ''' <summary>
    ''' Script file names relative to ImagePath, or URLs.
    ''' </summary>
    Public ReadOnly Property Scripts As List(Of String)
        Get
            Return m_Scripts
        End Get
    End Property

    ''' <summary>
    ''' The tags used on the project's pages, subpages and objects, each once and sorted: the tag
    ''' editor suggests them. A tags text is comma-separated.
    ''' </summary>
    Public ReadOnly Property Tags As List(Of String)
        Get
            Dim texts As New List(Of String)
            For Each p As Page In PageList.Concat(SubpageList)
                texts.Add(p.Tags)
                For Each obj As GUIObject In p.Order
                    texts.Add(obj.Tags)
                Next
            Next
            m_Tags.Clear()
            For Each tagText As String In texts
                For Each part As String In If(tagText, "").Split(","c)
                    Dim theTag As String = part.Trim
                    If theTag <> "" AndAlso Not m_Tags.Contains(theTag) Then m_Tags.Add(theTag)
                Next
            Next
            m_Tags.Sort()
            Return m_Tags
        End Get
    End Property

    ''' <summary>
    ''' Device names; RegList holds each device's registration at the same index.
    ''' </summary>
    Public ReadOnly Property DeviceList As List(Of String)
        Get
            Return m_DeviceList
        End Get
    End Property

    Public ReadOnly Property RegList As List(Of String)
        Get
            Return m_RegList
        End Get
    End Property

    ''' <summary>
    ''' The page or subpage of the active page window, or Nothing when none is active.
    ''' </summary>
    Public ReadOnly Property ActivePage As Page
        Get
            If TypeOf frmMain.ActiveMdiChild Is PageForm Then Return CType(frmMain.ActiveMdiChild, PageForm).OwnerPage
            Return Nothing
        End Get
    End Property
#End Region

#Region "Functions"
    ''' <summary>
    ''' Projects sort by name.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        If Not TypeOf obj Is Project Then
            Throw New Exception("Object is not Project")
        End If
        Return String.Compare(Me.Name, DirectCast(obj, Project).Name)
    End Function

    ''' <summary>
    ''' ImagePath relative to the project file's folder, e.g. "images"; "" when it is that folder
    ''' or lies outside it.
    ''' </summary>
    Public Function ImagePathRelative() As String
        Dim relPath As String = ""
        If CommonCode.IsInFolder(ImagePath.FullName, FileInfo.DirectoryName) Then
            relPath = ImagePath.FullName.Remove(0, FileInfo.DirectoryName.Length)
            If relPath <> "" Then relPath = relPath.Substring(1)
        End If
        Return relPath
    End Function

    ''' <summary>
    ''' A command of any system by name; the first match wins.
    ''' </summary>
    Public Function GetCommand(ByVal commandName As String) As SystemCommand
        For Each sys As JSONSystem In SystemList
            For Each cmd As SystemCommand In sys.Commands
                If cmd.Name = commandName Then Return cmd
            Next
        Next
        Return Nothing
    End Function

    Public Function GetMacro(ByVal macroName As String) As SystemMacro
        For Each m As SystemMacro In MacroList
            If m.Name = macroName Then Return m
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' A feedback item of any system by name; the first match wins.
    ''' </summary>
    Public Function GetFeedback(ByVal feedbackName As String) As SystemFeedback
        For Each sys As JSONSystem In SystemList
            For Each fb As SystemFeedback In sys.Feedback
                If fb.Name = feedbackName Then Return fb
            Next
        Next
        Return Nothing
    End Function

    Public Function GetSystem(ByVal systemName As String) As JSONSystem
        For Each sys As JSONSystem In SystemList
            If sys.Name = systemName Then Return sys
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' A system by the text it shows in a list.
    ''' </summary>
    Public Function GetSystemByString(ByVal systemText As String) As JSONSystem
        For Each sys As JSONSystem In SystemList
            If sys.ToString = systemText Then Return sys
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' A command/feedback folder of any system by name; the first match wins.
    ''' </summary>
    Public Function GetSystemFolder(ByVal folderName As String) As SystemFolder
        For Each sys As JSONSystem In SystemList
            For Each f As SystemFolder In sys.Folders
                If f.Name = folderName Then Return f
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' A grid combo cell listing every command as "System: Name".
    ''' </summary>
    Public Function GetCommandsData() As DataGridViewComboBoxCell
        Dim cell As New DataGridViewComboBoxCell
        For Each sys As JSONSystem In SystemList
            For Each cmd As SystemCommand In sys.Commands
                cell.Items.Add(cmd.System & ": " & cmd.Name)
            Next
        Next
        Return cell
    End Function

    ''' <summary>
    ''' True when newName can be used for an item of itemType (JSONSystem, SystemCommand,
    ''' SystemFeedback or SystemMacro): it is not empty and no other item of that type has it.
    ''' theItem is the item being named, which may keep its own name; Nothing for a new item.
    ''' </summary>
    Public Function CheckSystemManagerName(ByVal newName As String, ByVal itemType As Type, ByVal theItem As Object) As Boolean
        If newName Is Nothing OrElse newName.Trim = "" Then Return False
        Dim existing As Object = Nothing
        If itemType Is GetType(JSONSystem) Then
            existing = GetSystem(newName)
        ElseIf itemType Is GetType(SystemCommand) Then
            existing = GetCommand(newName)
        ElseIf itemType Is GetType(SystemFeedback) Then
            existing = GetFeedback(newName)
        ElseIf itemType Is GetType(SystemMacro) Then
            existing = GetMacro(newName)
        End If
        Return existing Is Nothing OrElse existing Is theItem
    End Function

    ''' <summary>
    ''' True when a system other than originalSystem already connects with the same protocol,
    ''' address, port and origin port as theSystem.
    ''' </summary>
    Public Function CheckSystemConnectionDetails(ByVal originalSystem As JSONSystem, ByVal theSystem As JSONSystem) As Boolean
        For Each sys As JSONSystem In SystemList
            If sys Is originalSystem OrElse sys Is theSystem Then Continue For
            Dim same As Boolean = True
            For Each settingID As String In {"protocol", "ip", "port", "origin"}
                If CStr(sys.GetSetting(settingID).Value) <> CStr(theSystem.GetSetting(settingID).Value) Then same = False
            Next
            If same Then Return True
        Next
        Return False
    End Function
#End Region

#Region "Saving objects"
    ''' <summary>
    ''' Writes the objects of one page orientation or subpage into parentNode, in drawing order,
    ''' as the elements and attributes the loader in Project.vb reads back. Local files they use are
    ''' added to imageFiles.
    ''' </summary>
    Public Sub BuildXML(ByVal xmlDoc As XmlDocument, ByVal parentNode As XmlElement, ByVal order As IEnumerable, ByVal imageFiles As List(Of String))
        For Each obj As GUIObject In order
            Dim node As XmlElement = Nothing

            If TypeOf obj Is GUIButton Then
                Dim b As GUIButton = CType(obj, GUIButton)
                node = NewObjectNode(xmlDoc, "btn", b, b.Join)
                node.SetAttribute("t", ThemeName(b.Theme))
                If b.Flip <> "" Then node.SetAttribute("flip", b.Flip)
                If b.URL <> "" Then node.SetAttribute("href", b.URL)
                If b.Sim <> 0 Then node.SetAttribute("sim", b.Sim)
                node.SetAttribute("s", CommonCode.BooleanToInt(b.SyncStates))
                WriteTextOverrides(node, b)
                If b.Actions IsNot Nothing AndAlso b.Actions.Count <> 0 Then
                    Dim actionsNode As XmlElement = xmlDoc.CreateElement("actions")
                    For Each act As QuameDex.Action In b.Actions
                        Dim actNode As XmlElement = xmlDoc.CreateElement("action")
                        For Each po As ActionPress In act.PressActions
                            Dim pressNode As XmlElement = xmlDoc.CreateElement("press")
                            If po.Command IsNot Nothing Then pressNode.SetAttribute("command", po.Command.Name)
                            If po.Macro IsNot Nothing Then pressNode.SetAttribute("macro", po.Macro.Name)
                            If po.Script <> "" Then pressNode.SetAttribute("js", po.Script)
                            If po.Delay <> 0 Then pressNode.SetAttribute("delay", po.Delay)
                            If po.HoldDelay <> 0 Then pressNode.SetAttribute("hold", po.HoldDelay)
                            If po.Repeat <> 0 Then pressNode.SetAttribute("repeat", po.Repeat)
                            actNode.AppendChild(pressNode)
                        Next
                        For Each ro As ActionRelease In act.ReleaseActions
                            Dim releaseNode As XmlElement = xmlDoc.CreateElement("release")
                            If ro.Delay <> 0 Then releaseNode.SetAttribute("delay", ro.Delay)
                            If ro.Command IsNot Nothing Then releaseNode.SetAttribute("command", ro.Command.Name)
                            If ro.Macro IsNot Nothing Then releaseNode.SetAttribute("macro", ro.Macro.Name)
                            If ro.Script <> "" Then releaseNode.SetAttribute("js", ro.Script)
                            actNode.AppendChild(releaseNode)
                        Next
                        actionsNode.AppendChild(actNode)
                    Next
                    node.AppendChild(actionsNode)
                Else
                    If b.MacroPress IsNot Nothing Then node.SetAttribute("macro", b.MacroPress.Name)
                    If b.CommandPress IsNot Nothing Then node.SetAttribute("cmd", b.CommandPress.Name)
                    If b.RepeatDelay <> 0 Then node.SetAttribute("repeatdelay", b.RepeatDelay)
                    If b.Script <> "" Then node.SetAttribute("js", b.Script)
                End If
                ' Each state holds its label first, then its overlay image, if any.
                For Each state As Boolean In {False, True}
                    Dim stateNode As XmlElement = xmlDoc.CreateElement(If(state, "active", "inactive"))
                    stateNode.SetAttribute("s", b.SerialJoin(state))
                    stateNode.AppendChild(xmlDoc.CreateCDataSection(b.Text(state)))
                    If b.OverlayImagePath(state) <> "" Then
                        Dim imgNode As XmlElement = xmlDoc.CreateElement("img")
                        imgNode.SetAttribute("x", b.OverlayImageX(state))
                        imgNode.SetAttribute("y", b.OverlayImageY(state))
                        imgNode.SetAttribute("w", b.OverlayImageWidth(state))
                        imgNode.SetAttribute("h", b.OverlayImageHeight(state))
                        imgNode.InnerText = b.OverlayImagePath(state)
                        stateNode.AppendChild(imgNode)
                        AddLocalFile(imageFiles, b.OverlayImagePath(state))
                    End If
                    node.AppendChild(stateNode)
                Next

            ElseIf TypeOf obj Is GUISlider Then
                Dim s As GUISlider = CType(obj, GUISlider)
                node = NewObjectNode(xmlDoc, "slider", s, s.Join)
                node.SetAttribute("d", s.PressJoin)
                node.SetAttribute("t", ThemeName(s.Theme))
                node.SetAttribute("min", s.Min)
                node.SetAttribute("max", s.Max)
                node.SetAttribute("decimals", s.Decimals)
                node.SetAttribute("invert", CommonCode.BooleanToInt(s.Invert))
                node.SetAttribute("sim", CommonCode.BooleanToInt(s.Sim))
                node.SetAttribute("unit", s.Units)
                If s.MacroPress IsNot Nothing Then node.SetAttribute("pressMacro", s.MacroPress.Name) Else If s.CommandPress IsNot Nothing Then node.SetAttribute("pressCmd", s.CommandPress.Name)
                If s.MacroDrag IsNot Nothing Then node.SetAttribute("dragMacro", s.MacroDrag.Name) Else If s.CommandDrag IsNot Nothing Then node.SetAttribute("dragCmd", s.CommandDrag.Name)
                If s.MacroRelease IsNot Nothing Then node.SetAttribute("releaseMacro", s.MacroRelease.Name) Else If s.CommandRelease IsNot Nothing Then node.SetAttribute("releaseCmd", s.CommandRelease.Name)
                ' Indicator state 0 is the inactive indicator. A zoomed slider's state 1 indicator
                ' holds only the zoom, and the loader gives it the state 0 box and theme.
                If Not s.Hide(False) Then
                    Dim pt As XmlElement = NewIndicatorNode(xmlDoc, s, False)
                    pt.SetAttribute("offsetX", s.OffsetX(False))
                    pt.SetAttribute("offsetY", s.OffsetY(False))
                    node.AppendChild(pt)
                End If
                ' The loader reads a zoom only with both indicators shown.
                Dim zoomed As Boolean = s.Zoom And Not s.Hide(False) And Not s.Hide(True)
                If zoomed Then
                    Dim ptActive As XmlElement = xmlDoc.CreateElement("indicator")
                    ptActive.SetAttribute("state", "1")
                    ptActive.SetAttribute("zoom", s.ZoomAmount.ToString(CultureInfo.InvariantCulture))
                    ptActive.SetAttribute("offsetX", s.ZoomOffsetX)
                    ptActive.SetAttribute("offsetY", s.ZoomOffsetY)
                    node.AppendChild(ptActive)
                ElseIf Not s.Hide(True) Then
                    Dim ptActive As XmlElement = NewIndicatorNode(xmlDoc, s, True)
                    ptActive.SetAttribute("offsetX", s.OffsetX(True))
                    ptActive.SetAttribute("offsetY", s.OffsetY(True))
                    node.AppendChild(ptActive)
                End If
                If Not s.Hide(False) Then AddLocalFile(imageFiles, s.IndicatorImagePath(False))
                If Not s.Hide(True) And Not zoomed Then AddLocalFile(imageFiles, s.IndicatorImagePath(True))

            ElseIf TypeOf obj Is GUIGauge Then
                Dim g As GUIGauge = CType(obj, GUIGauge)
                node = NewObjectNode(xmlDoc, "gauge", g, g.Join)
                node.SetAttribute("t", ThemeName(g.Theme))
                node.SetAttribute("invert", CommonCode.BooleanToInt(g.Invert))

            ElseIf TypeOf obj Is GUIList Then
                Dim l As GUIList = CType(obj, GUIList)
                node = NewObjectNode(xmlDoc, "list", l, l.Join)
                node.SetAttribute("headerSub", If(l.HeaderSubpage IsNot Nothing, l.HeaderSubpage.Name, ""))
                node.SetAttribute("titleSub", If(l.TitleSubpage IsNot Nothing, l.TitleSubpage.Name, ""))
                node.SetAttribute("contentSub", If(l.ContentSubpage IsNot Nothing, l.ContentSubpage.Name, ""))
                node.SetAttribute("footerSub", If(l.FooterSubpage IsNot Nothing, l.FooterSubpage.Name, ""))
                node.SetAttribute("orientation", If(l.Orientation = "horizontal", "h", "v"))
                node.SetAttribute("swipedelete", CommonCode.BooleanToInt(l.SwipeDelete))
                If l.ScrollCommand IsNot Nothing Then node.SetAttribute("scrollCmd", l.ScrollCommand.Name)
                If l.ScrollMacro IsNot Nothing Then node.SetAttribute("scrollMacro", l.ScrollMacro.Name)
                node.SetAttribute("scrollInterval", l.ScrollInterval)
                If l.EndCommand IsNot Nothing Then node.SetAttribute("listEndCmd", l.EndCommand.Name)
                If l.EndMacro IsNot Nothing Then node.SetAttribute("listEndMacro", l.EndMacro.Name)
                node.SetAttribute("listEndOffset", l.EndOffset)
                If l.BGColor <> Nothing Then
                    ' The loader takes a list's background from the "list" theme its t names.
                    Dim listTheme As String = "list" & Hex(l.BGColor.ToArgb())
                    node.SetAttribute("t", listTheme)
                    If xmlDoc.SelectSingleNode("//themes/theme[@name='." & listTheme & "']") Is Nothing Then
                        Dim themeNode As XmlElement = xmlDoc.CreateElement("theme")
                        themeNode.SetAttribute("type", "list")
                        themeNode.SetAttribute("name", "." & listTheme)
                        themeNode.AppendChild(xmlDoc.CreateCDataSection("background-color: " & ColorTranslator.ToHtml(Color.FromArgb(l.BGColor.ToArgb())) & ";"))
                        xmlDoc.SelectSingleNode("//themes").AppendChild(themeNode)
                    End If
                End If
                If l.Scrollbar IsNot Nothing Then
                    Dim sb As XmlElement = xmlDoc.CreateElement("scrollbar")
                    sb.SetAttribute("x", l.Scrollbar.X)
                    sb.SetAttribute("y", l.Scrollbar.Y)
                    sb.SetAttribute("w", l.Scrollbar.Width)
                    sb.SetAttribute("h", l.Scrollbar.Height)
                    sb.SetAttribute("bgImage", l.Scrollbar.BGImage)
                    sb.SetAttribute("indicatorImage", l.Scrollbar.IndicatorImage)
                    sb.SetAttribute("slice1", l.Scrollbar.SliceLeftTop)
                    sb.SetAttribute("slice2", l.Scrollbar.SliceRightBottom)
                    node.AppendChild(sb)
                    AddLocalFile(imageFiles, l.Scrollbar.BGImage)
                    AddLocalFile(imageFiles, l.Scrollbar.IndicatorImage)
                End If

            ElseIf TypeOf obj Is GUIImage Then
                Dim img As GUIImage = CType(obj, GUIImage)
                node = NewObjectNode(xmlDoc, "img", img, img.Join)
                node.SetAttribute("clickthrough", CommonCode.BooleanToInt(img.ClickThrough))
                node.SetAttribute("refresh", img.RefreshRate)
                node.SetAttribute("noCache", CommonCode.BooleanToInt(Not img.AllowCaching))
                node.SetAttribute("downloadIndicator", CommonCode.BooleanToInt(img.ShowDownloadIndicator))
                node.SetAttribute("clearOnURLChange", CommonCode.BooleanToInt(img.ClearOnURLChange))
                node.InnerText = img.ImageFile
                SaveGestures(xmlDoc, node, img)
                AddLocalFile(imageFiles, img.ImageFile)

            ElseIf TypeOf obj Is GUIInput Then
                Dim t As GUIInput = CType(obj, GUIInput)
                node = NewObjectNode(xmlDoc, "input", t, t.Join)
                node.SetAttribute("s", t.SerialJoin)
                node.SetAttribute("t", ThemeName(t.Theme))
                node.SetAttribute("pass", CommonCode.BooleanToInt(t.Password))
                node.SetAttribute("autoFocus", CommonCode.BooleanToInt(t.AutoFocus))
                Select Case t.Format
                    Case "Default" : node.SetAttribute("f", "0")
                    Case "Numbers & Punctuation" : node.SetAttribute("f", "2")
                    Case "URL" : node.SetAttribute("f", "3")
                    Case "Number Pad" : node.SetAttribute("f", "4")
                    Case "Email Address" : node.SetAttribute("f", "7")
                End Select
                If t.Command IsNot Nothing Then node.SetAttribute("command", t.Command.Name)
                If t.CommandChange IsNot Nothing Then node.SetAttribute("changeCommand", t.CommandChange.Name)
                If t.Macro IsNot Nothing Then node.SetAttribute("macro", t.Macro.Name)
                If t.MacroChange IsNot Nothing Then node.SetAttribute("changeMacro", t.MacroChange.Name)
                node.InnerText = t.Text

            ElseIf TypeOf obj Is GUIText Then
                Dim t As GUIText = CType(obj, GUIText)
                node = NewObjectNode(xmlDoc, "txt", t, t.Join)
                node.SetAttribute("t", ThemeName(t.Theme))
                node.SetAttribute("wrap", CommonCode.BooleanToInt(t.Wrap))
                WriteTextOverrides(node, t)
                node.InnerText = t.Text

            ElseIf TypeOf obj Is GUIWebpage Then
                Dim w As GUIWebpage = CType(obj, GUIWebpage)
                node = NewObjectNode(xmlDoc, "web", w, w.Join)
                node.SetAttribute("url", w.URL)
                node.SetAttribute("back", w.JoinBack)
                node.SetAttribute("forward", w.JoinForward)
                node.SetAttribute("refresh", w.JoinRefresh)
                node.SetAttribute("stop", w.JoinStop)
                node.SetAttribute("title", w.JoinTitle)
                node.SetAttribute("bgupdates", CommonCode.BooleanToInt(Not w.StopInBackground))

            ElseIf TypeOf obj Is GUIVideoWindow Then
                Dim v As GUIVideoWindow = CType(obj, GUIVideoWindow)
                node = NewObjectNode(xmlDoc, "video", v, v.Join)
                node.SetAttribute("url", v.URL)
                node.SetAttribute("play", v.JoinPlayPause)
                node.SetAttribute("stop", v.JoinStop)
                If v.BackgroundColor <> Nothing Then node.SetAttribute("bgcolor", ColorTranslator.ToHtml(Color.FromArgb(v.BackgroundColor.ToArgb())))
                node.SetAttribute("bgupdates", CommonCode.BooleanToInt(Not v.StopInBackground))
                node.SetAttribute("showcontrols", CommonCode.BooleanToInt(v.ShowOverlayControls))
                node.SetAttribute("autoplay", CommonCode.BooleanToInt(v.AutoPlay))
                node.SetAttribute("cache", CommonCode.BooleanToInt(v.Cache))
                node.SetAttribute("airplay", CommonCode.BooleanToInt(v.Airplay))
                If v.VideoFormat <> "" Then node.SetAttribute("format", v.VideoFormat)
                If v.AuthUser <> "" Then node.SetAttribute("auth_user", v.AuthUser)
                If v.AuthPassword <> "" Then node.SetAttribute("auth_password", v.AuthPassword)
                If v.AuthRealm <> "" Then node.SetAttribute("auth_realm", v.AuthRealm)
                If v.AuthHost <> "" Then node.SetAttribute("auth_host", v.AuthHost)
                If v.AuthMethod <> "" Then node.SetAttribute("auth_method", v.AuthMethod)
                If v.AuthProxy <> "" Then node.SetAttribute("auth_proxy", v.AuthProxy)
                AddLocalFile(imageFiles, v.URL)

            ElseIf TypeOf obj Is GUISubpage Then
                ' A subpage is placed by name and position only; its size comes from the subpage.
                Dim s As GUISubpage = CType(obj, GUISubpage)
                node = xmlDoc.CreateElement("subpage")
                node.SetAttribute("name", s.Subpage.Name)
                node.SetAttribute("x", CInt(s.X))
                node.SetAttribute("y", CInt(s.Y))
                node.SetAttribute("j", s.Join)
                node.SetAttribute("v", CommonCode.BooleanToInt(s.Visible))
                If s.Transition <> "" Then node.SetAttribute("transition1", s.Transition)
                If s.TransitionOut <> "" Then node.SetAttribute("transition2", s.TransitionOut)
                If s.TransitionSubtype <> "" Then node.SetAttribute("subtype1", s.TransitionSubtype)
                If s.TransitionOutSubtype <> "" Then node.SetAttribute("subtype2", s.TransitionOutSubtype)
                node.SetAttribute("time1", s.TransitionTime.ToString(CultureInfo.InvariantCulture))
                node.SetAttribute("time2", s.TransitionOutTime.ToString(CultureInfo.InvariantCulture))
                node.SetAttribute("ease1", EaseString(s.TransitionEaseIn, s.TransitionEaseOut))
                node.SetAttribute("ease2", EaseString(s.TransitionOutEaseIn, s.TransitionOutEaseOut))
                node.SetAttribute("clickthrough", CommonCode.BooleanToInt(s.ClickThrough))
                node.SetAttribute("topmost", CommonCode.BooleanToInt(s.TopMost))
                If s.Locked Then node.SetAttribute("l", "1")
                If s.Tags <> "" Then node.SetAttribute("tags", s.Tags)
            End If

            If node IsNot Nothing Then parentNode.AppendChild(node)
        Next
    End Sub

    ''' <summary>
    ''' An object element with the attributes all placed objects share: position, size, join, lock
    ''' and tags.
    ''' </summary>
    Private Function NewObjectNode(ByVal xmlDoc As XmlDocument, ByVal elementName As String, ByVal obj As GUIObject, ByVal join As Integer) As XmlElement
        Dim node As XmlElement = xmlDoc.CreateElement(elementName)
        node.SetAttribute("x", CInt(obj.X))
        node.SetAttribute("y", CInt(obj.Y))
        node.SetAttribute("w", CInt(obj.Width))
        node.SetAttribute("h", CInt(obj.Height))
        node.SetAttribute("j", join)
        If obj.Locked Then node.SetAttribute("l", "1")
        If obj.Tags <> "" Then node.SetAttribute("tags", obj.Tags)
        Return node
    End Function

    ''' <summary>
    ''' A slider indicator with the box and theme of its text object and its image as text.
    ''' </summary>
    Private Function NewIndicatorNode(ByVal xmlDoc As XmlDocument, ByVal s As GUISlider, ByVal state As Boolean) As XmlElement
        Dim pt As XmlElement = xmlDoc.CreateElement("indicator")
        Dim txt As GUIText = s.IndicatorTextObj(state)
        pt.SetAttribute("state", CommonCode.BooleanToInt(state))
        pt.SetAttribute("t", ThemeName(s.IndicatorTheme(state)))
        pt.SetAttribute("x", CInt(txt.X))
        pt.SetAttribute("y", CInt(txt.Y))
        pt.SetAttribute("w", CInt(txt.Width))
        pt.SetAttribute("h", CInt(txt.Height))
        pt.SetAttribute("imgW", s.IndicatorW(state))
        pt.SetAttribute("imgH", s.IndicatorH(state))
        pt.InnerText = s.IndicatorImagePath(state)
        Return pt
    End Function

    ''' <summary>
    ''' The font overrides of buttons and text objects; only the ones set are written.
    ''' </summary>
    Private Sub WriteTextOverrides(ByVal node As XmlElement, ByVal obj As GUIObject)
        If obj.OverrideFontSize <> 0 Then node.SetAttribute("adjustFontSize", obj.OverrideFontSize.ToString(CultureInfo.InvariantCulture))
        If obj.OverrideFontColor.HasValue Then node.SetAttribute("overrideFontColor", ColorTranslator.ToHtml(Color.FromArgb(obj.OverrideFontColor.Value.ToArgb())))
        If obj.OverrideFontAlignmentH.HasValue Then
            Select Case obj.OverrideFontAlignmentH.Value
                Case Windows.HorizontalAlignment.Left : node.SetAttribute("overrideFontAlignmentH", "left")
                Case Windows.HorizontalAlignment.Right : node.SetAttribute("overrideFontAlignmentH", "right")
                Case Else : node.SetAttribute("overrideFontAlignmentH", "center")
            End Select
        End If
        If obj.OverrideFontAlignmentV.HasValue Then
            Select Case obj.OverrideFontAlignmentV.Value
                Case Windows.VerticalAlignment.Top : node.SetAttribute("overrideFontAlignmentV", "top")
                Case Windows.VerticalAlignment.Bottom : node.SetAttribute("overrideFontAlignmentV", "bottom")
                Case Else : node.SetAttribute("overrideFontAlignmentV", "center")
            End Select
        End If
    End Sub

    Private Function ThemeName(ByVal t As Theme) As String
        If t Is Nothing Then Return ""
        Return t.Name
    End Function

    ''' <summary>
    ''' "easeIn", "easeOut", "easeInEaseOut" or "", as pages write their ease attribute.
    ''' </summary>
    Private Function EaseString(ByVal easeIn As Boolean, ByVal easeOut As Boolean) As String
        Dim ease As String = ""
        If easeIn Then ease = "easeIn"
        If easeOut Then ease = If(ease <> "", ease & "EaseOut", "easeOut")
        Return ease
    End Function

    ''' <summary>
    ''' Files given as URLs are not copied with the project.
    ''' </summary>
    Private Sub AddLocalFile(ByVal imageFiles As List(Of String), ByVal fileName As String)
        If fileName <> "" AndAlso Not fileName.Contains("://") Then imageFiles.Add(fileName)
    End Sub
#End Region

End Class
