' Builds a Project from a GUI XML document in one long constructor that reads the document in a
' fixed order: size and debug settings, project name, an old-format control system rewritten as a
' systems entry, then devices, sounds, tokens, folders, scripts, systems with their commands and
' feedback, macros, themes, and finally pages and subpages with every object on them. The order
' matters because later steps look up what earlier ones built, such as macros finding commands and
' page objects finding themes, subpages, commands and macros. The shared currentProject points at
' this instance while loading, and a theme-library mode skips the progress form and undo setup and
' restores the previous project afterwards.
Imports System.IO
Imports System.Xml
Imports QuameDex

Partial Public Class Project
    Implements IComparable


#Region "Variables"
    Dim m_Queue As Boolean = False
    ''' <summary>
    ''' Set True as soon as a file is opened, because the in-memory project then matches the file it
    ''' was read from.
    ''' </summary>
    Dim m_Saved As Boolean
    Dim m_Filename As FileInfo				'Stores the GUI filename
    ''' <summary>
    ''' Filled from the text of the properties/project element, or "untitled project" when that
    ''' element is absent.
    ''' </summary>
    Dim m_Name As String					'Stores the project name from the GUI file
    ''' <summary>
    ''' Filled from the text of the properties/designer element, or an empty string when that
    ''' element is absent.
    ''' </summary>
    Dim m_Designer As String            'Stores the designed name from the GUI file
    Dim m_Pages As New List(Of Page)	'Collection of pages that belong to this GUI

    Dim m_Subpages As New List(Of Subpage)	'Collection of pages that belong to this GUI
    Dim m_Folders As New List(Of Folder)
    ''' <summary>
    ''' Working copy of the loaded document, parsed from the caller's XML so that later edits, such
    ''' as appending a converted system element, do not touch the caller's document. A normal load
    ''' sets it to Nothing once finished; a theme-library load keeps it.
    ''' </summary>
    Dim m_XML As Xml.XmlDocument
    Dim m_Themes As New List(Of Theme)
    Dim m_Fonts As New ArrayList    'Stores only the font names
    ''' <summary>
    ''' Kept in step with RegList: the device loop appends a device name here and that device's
    ''' element text to RegList in the same step, and only when neither is present yet, so equal
    ''' indexes in the two lists describe the same device.
    ''' </summary>
    Dim m_DeviceList As New List(Of String) 'Stores a list of all the devices set up in the system, since all system devices must have an alias
    Dim m_RegList As New List(Of String)
    ''' <summary>
    ''' Receives one cloned system definition per system element whose type could be resolved;
    ''' elements with no matching type are left out after a message.
    ''' </summary>
    Friend m_SystemList As New List(Of JSONSystem)
    ''' <summary>
    ''' Filled in file order from macros/macro elements; each macro element adds one entry, even one
    ''' whose commands could not all be resolved.
    ''' </summary>
    Dim m_MacroList As New List(Of SystemMacro)
    Dim m_SoundList As New List(Of Sound)
    Dim m_Encrypted As Boolean = False

    ''' <summary>
    ''' Holds a Page.autoPosition value taken from the autoposition attribute of properties/size;
    ''' stays 0 when the element or attribute is missing or its text matches none of the seven known
    ''' values.
    ''' </summary>
    Dim m_ScreenPositioning As Integer   'Stores the screen positioning value loaded from the viewer XML

    ''' <summary>
    ''' Every list created while loading pages is queued here, so its header, title, content and
    ''' footer subpages can be looked up again by name once all pages and subpages exist.
    ''' </summary>
    Dim m_ResetSubpages As New List(Of GUIList)      'Used when loading projects so that subpage names can be resolved

    'System settings
    Public Hostname As String
    ''' <summary>
    ''' Hostname, Port and the two join fields are filled only while converting an old-format
    ''' control system definition, and are reset to empty and 0 right after the replacement system
    ''' element is written.
    ''' </summary>
    Public Port As Integer
    Public ConnectionJoin As Integer
    Public DisconnectionJoin As Integer
    ''' <summary>
    ''' Filled from tokens/token elements; each token needs both name and value attributes, with
    ''' persist defaulting to False.
    ''' </summary>
    Friend m_Tokens As New List(Of Token)
    'Scripts
    Friend m_Scripts As New List(Of String)

    'Custom Tags (Groups)
    Friend m_Tags As New List(Of String)

#End Region

#Region "Loading stuff"

    ''' <summary>
    ''' Loads the project from xml, with filename as the file it came from. With ThemeLibrary True
    ''' the load runs without the progress form or undo setup, links newly created themes to this
    ''' library project, swaps currentProject only for the duration of the load and keeps m_XML
    ''' afterwards. Errors show a message and end the constructor early, leaving whatever was loaded
    ''' so far in place.
    ''' </summary>
    Sub New(ByVal xml As Xml.XmlDocument, ByVal filename As System.IO.FileInfo, Optional ThemeLibrary As Boolean = False)

        ' The progress form is created only in normal mode; every later UpdateProgress and Close
        ' call is guarded by the same ThemeLibrary test, so a theme-library load never touches the
        ' form.
        If ThemeLibrary = False Then
            FormOpenProject = New frmOpenProject
            FormOpenProject.Show()
            FormOpenProject.Refresh()
        End If

        ' Re-parsing OuterXml into a new document gives this project its own copy, so appending
        ' the converted systems element below changes only m_XML. Setting the xml parameter to
        ' Nothing afterwards affects only this local ByVal reference, not the caller's variable.
        m_XML = New MyXmlDocument
        m_XML.LoadXml(xml.OuterXml)
        xml = Nothing

        'Open the GUI file
        m_Saved = True
        m_Filename = filename

        ' Assigned only in theme-library mode, where the Finally block of the main loading Try
        ' uses it to put currentProject back.
        Dim previousProject As Project
        If Not ThemeLibrary Then
            ' Undo is prepared before loading starts and again after a complete load near the end
            ' of the constructor.
            Me.SetupUndo()
            ' Must point at this instance before anything is loaded, because button actions below
            ' resolve commands and macros through currentProject rather than through Me.
            currentProject = Me
            FormOpenProject.UpdateProgress(0, "Loading settings...")
        Else
            ' The project that was current before the library load is kept so it can be put back;
            ' the Finally runs on errors and on every Exit Sub inside the main Try as well.
            previousProject = currentProject
            currentProject = Me
        End If

        'Load and define active GUI settings
        Try
            ' Reset first so a missing size element or an unrecognised autoposition value leaves
            ' 0. For example autoposition="bottom-right" stores Page.autoPosition.BottomRight,
            ' while "middle" matches no case and keeps 0.
            m_ScreenPositioning = 0
            Dim e As Xml.XmlElement = m_XML.SelectSingleNode("//properties/size")
            If Not e Is Nothing Then
                If e.HasAttribute("autoposition") Then
                    Select Case e.Attributes("autoposition").Value
                        Case "top-left"
                            m_ScreenPositioning = Page.autoPosition.TopLeft
                        Case "top-center"
                            m_ScreenPositioning = Page.autoPosition.TopCentre
                        Case "top-right"
                            m_ScreenPositioning = Page.autoPosition.TopRight
                        Case "center"
                            m_ScreenPositioning = Page.autoPosition.Center
                        Case "bottom-left"
                            m_ScreenPositioning = Page.autoPosition.BottomLeft
                        Case "bottom-center"
                            m_ScreenPositioning = Page.autoPosition.BottomCenter
                        Case "bottom-right"
                            m_ScreenPositioning = Page.autoPosition.BottomRight
                    End Select
                End If
                ' An XPath that starts with // is searched from the document root even when called
                ' on e, so these four reads take the first portrait and landscape elements in the
                ' whole document. A missing element or attribute throws, which the Catch below
                ' logs without stopping the load.
                Me.Width("portrait") = e.SelectSingleNode("//portrait").Attributes("width").Value
                Me.Height("portrait") = e.SelectSingleNode("//portrait").Attributes("height").Value
                Me.Width("landscape") = e.SelectSingleNode("//landscape").Attributes("width").Value
                Me.Height("landscape") = e.SelectSingleNode("//landscape").Attributes("height").Value
            End If

        Catch ex As Exception
            ' Size problems are only logged; loading carries on with whatever positioning and
            ' dimensions were set before the exception.
            WriteToLog("Page Size Error: " & ex.ToString, True)
        End Try

        ' Everything from here to the end of page loading runs in one Try: an exception no inner
        ' handler catches shows a message and the stack trace, logs it, closes the progress form
        ' and ends the constructor, while the Finally restores currentProject in theme-library
        ' mode.
        Try
            'Find out if debug mode was on when saved so it can be re-enabled
            If Not m_XML.SelectSingleNode("//properties/debug") Is Nothing Then
                If CType(m_XML.SelectSingleNode("//properties/debug"), Xml.XmlElement).HasAttribute("loaderrors") Then
                    ' The attribute text is converted to Boolean, so "1" or "True" turns debug
                    ' mode on. When both loaderrors and connectionerrors exist, connectionerrors
                    ' is assigned second and its value is the one kept; a debug element with
                    ' neither attribute leaves DebugMode unchanged.
                    DebugMode = m_XML.SelectSingleNode("//properties/debug").Attributes("loaderrors").Value
                End If
                If CType(m_XML.SelectSingleNode("//properties/debug"), Xml.XmlElement).HasAttribute("connectionerrors") Then
                    DebugMode = m_XML.SelectSingleNode("//properties/debug").Attributes("connectionerrors").Value
                End If
            Else
                DebugMode = False
            End If


            'Load other GUI properties
            If Not m_XML.SelectSingleNode("//properties/project") Is Nothing Then
                m_Name = m_XML.SelectSingleNode("//properties/project").InnerText
            Else
                m_Name = "untitled project"
            End If

            If Not m_XML.SelectSingleNode("//properties/designer") Is Nothing Then
                m_Designer = m_XML.SelectSingleNode("//properties/designer").InnerText
            Else
                m_Designer = ""
            End If

            'Handle projects using old systems format - convert to equivalent system manager version
            If Not m_XML.SelectSingleNode("//properties/controlsystem") Is Nothing Then

                ' The old single control system is detected by a properties/controlsystem element.
                ' The user is warned with a modal box that offers only an OK button, and the
                ' conversion below then runs in every case.
                MsgBox("A control system definition was found in this GUI project using the old format. It will automatically be converted to the new System Manager format, but this will only work in the latest iViewer 4 releases." & _
                       Environment.NewLine & Environment.NewLine & _
                       "If you wish to use this GUI project in older iViewer 4 versions, then you must close this guiDesigner window (DO NOT SAVE YOUR PROJECT!) and edit it in an older guiDesigner version (available from our website).", MsgBoxStyle.Critical, "Old Project Detected")

                ' Each value is read only when its child element or attribute exists, so missing
                ' parts leave the fields at their current values, Nothing or 0 on a fresh project.
                If Not m_XML.SelectSingleNode("//properties/controlsystem/hostname") Is Nothing Then
                    Hostname = m_XML.SelectSingleNode("//properties/controlsystem/hostname").InnerText
                End If
                If Not m_XML.SelectSingleNode("//properties/controlsystem/commandPort") Is Nothing Then
                    Port = m_XML.SelectSingleNode("//properties/controlsystem/commandPort").InnerText
                End If
                If Not m_XML.SelectSingleNode("//properties/controlsystem").Attributes("connectionStatus") Is Nothing Then
                    ConnectionJoin = m_XML.SelectSingleNode("//properties/controlsystem").Attributes("connectionStatus").Value
                End If
                If Not m_XML.SelectSingleNode("//properties/controlsystem").Attributes("disconnectionStatus") Is Nothing Then
                    DisconnectionJoin = m_XML.SelectSingleNode("//properties/controlsystem").Attributes("disconnectionStatus").Value
                End If
                ' A missing offlinequeue attribute gives True; a present one is converted from its
                ' text.
                If CType(m_XML.SelectSingleNode("//properties/controlsystem"), Xml.XmlElement).HasAttribute("offlinequeue") Then
                    Queue = m_XML.SelectSingleNode("//properties/controlsystem").Attributes("offlinequeue").Value
                Else
                    Queue = True
                End If
                ' The systems container is created under the gui element when missing so the
                ' converted system can be appended; a document without a gui element makes this
                ' throw, and the outer Catch ends the load.
                If m_XML.SelectSingleNode("//systems") Is Nothing Then m_XML.SelectSingleNode("//gui").AppendChild(m_XML.CreateElement("systems"))

                Dim systemNode As Xml.XmlNode = m_XML.SelectSingleNode("//systems")

                ' The new element is written with protocol tcp, a non-empty datatype and accept 0,
                ' so the systems loop below treats it like any other entry and picks its template
                ' by datatype. It is appended after the existing entries of that container, so it
                ' is read last among them.
                Dim s As Xml.XmlElement = m_XML.CreateElement("system")
                s.SetAttribute("name", "Control System")
                s.SetAttribute("protocol", "tcp")
                s.SetAttribute("datatype", "iviewer-protocol")
                s.SetAttribute("ip", Hostname)
                s.SetAttribute("port", Port)
                s.SetAttribute("connectionStatus", ConnectionJoin)
                s.SetAttribute("disconnectionStatus", DisconnectionJoin)
                s.SetAttribute("offlinequeue", Queue)
                s.SetAttribute("accept", 0)
                s.SetAttribute("alwayson", 1)

                systemNode.AppendChild(s)

                'Reset control system variables
                Hostname = ""
                Port = 0
                ConnectionJoin = 0
                DisconnectionJoin = 0
                Queue = False
            End If
            'Connection set up
            '-----------------
            If Not m_XML.SelectSingleNode("//properties/imagefolder") Is Nothing Then    'If a custom image path exists, then do this code, otherwise substitute the GUI directory
                ' The image folder is the GUI file's directory joined with the imagefolder text
                ' when that folder exists and the text is not empty, otherwise the GUI directory
                ' itself. For a file in D:\work with imagefolder "img", ImagePath is D:\work\img
                ' if that folder exists, else D:\work.
                If System.IO.Directory.Exists(FileInfo.DirectoryName & "\" & m_XML.SelectSingleNode("//properties/imagefolder").InnerText) Then
                    If Not m_XML.SelectSingleNode("//properties/imagefolder").InnerText = "" Then
                        ImagePath = New DirectoryInfo(FileInfo.DirectoryName & "\" & m_XML.SelectSingleNode("//properties/imagefolder").InnerText)
                    Else
                        ImagePath = New DirectoryInfo(FileInfo.DirectoryName)
                    End If
                Else
                    ImagePath = New DirectoryInfo(FileInfo.DirectoryName)
                End If
            Else
                ImagePath = New DirectoryInfo(FileInfo.DirectoryName)
            End If

            'Load a list of defined devices, incase they're needed on lists etc
            For Each e As Xml.XmlElement In m_XML.SelectNodes("//devices/device")
                ' And evaluates both tests, and a device is added only when neither its name nor
                ' its element text is already listed; a repeated name or a repeated text drops the
                ' whole entry. A device element without a name attribute throws, ending the load
                ' through the outer Catch.
                If Not Me.DeviceList.Contains(e.Attributes("name").Value) And Not Me.RegList.Contains(e.InnerText) Then ' If this device has not already been added then we add it otherwise don't duplicate it.
                    Me.DeviceList.Add(e.Attributes("name").Value)
                    Me.RegList.Add(e.InnerText)
                End If
            Next

            'Load sounds
            For Each e As Xml.XmlElement In m_XML.SelectNodes("//sounds/sound")
                Try
                    ' Sound files are resolved against ImagePath, which is why the image folder is
                    ' settled first. A missing file skips the sound silently, while a missing
                    ' name, j, loop or releasestop attribute is logged and only that sound is
                    ' dropped.
                    If System.IO.File.Exists(ImagePath.FullName & "\" & e.InnerText) Then
                        Dim s As Sound = New Sound(e.Attributes("name").Value, ImagePath.FullName & "\" & e.InnerText, e.Attributes("j").Value)
                        s.Loop = e.Attributes("loop").Value
                        s.StopRelease = e.Attributes("releasestop").Value
                        Me.SoundList.Add(s)
                    End If
                Catch ex As Exception
                    WriteToLog("SOUND ERROR: " & ex.ToString, True)
                End Try

            Next

            If Not ThemeLibrary Then
                FormOpenProject.UpdateProgress(0, "Loading tokens...")
            End If
            'Load tokens
            For Each e As Xml.XmlElement In m_XML.SelectNodes("//tokens/token")
                ' Both name and value must be present or the token is ignored; the two following
                ' lines are mutually exclusive, so each valid element adds exactly one token, with
                ' persist False when the attribute is absent.
                If e.HasAttribute("name") And e.HasAttribute("value") Then
                    If e.HasAttribute("persist") Then Tokens.Add(New Token(e.Attributes("name").Value, e.Attributes("value").Value, e.Attributes("persist").Value))
                    If Not e.HasAttribute("persist") Then Tokens.Add(New Token(e.Attributes("name").Value, e.Attributes("value").Value, False))
                End If
            Next

            If Not ThemeLibrary Then
                FormOpenProject.UpdateProgress(1, "Loading folders...")
            End If
            'Load Folders
            For Each e As Xml.XmlElement In m_XML.SelectNodes("//folders/folder")
                ' Folders with empty text are skipped; pages and subpages later register their own
                ' folder names through AddFolder as well, passing True instead of False.
                If e.InnerText <> "" Then AddFolder(e.InnerText, False)
            Next

            If Not ThemeLibrary Then
                FormOpenProject.UpdateProgress(2, "Loading modules...")
            End If

            If Not ThemeLibrary Then
                FormOpenProject.UpdateProgress(4, "Loading Scripts...")
            End If
            'Load scripts
            For Each e As Xml.XmlElement In m_XML.SelectNodes("//scripts/script")
                If e.HasAttribute("name") Then
                    ' Only script names are kept; an element without a name attribute is ignored.
                    Scripts.Add(e.Attributes("name").Value)
                End If
            Next

            If Not ThemeLibrary Then
                FormOpenProject.UpdateProgress(5, "Loading systems...")
            End If
            'Load systems
            For Each e As Xml.XmlElement In m_XML.SelectNodes("//systems/system")
                ' Define whether system is UDP or TCP
                Dim protocol As String = "tcp"
                ' Defaults used when the attributes are missing are protocol tcp, not a server and
                ' no datatype. The accept text is converted to Boolean, so "1" makes isServer
                ' True.
                Dim isServer As Boolean = False
                Dim dataType As String = ""
                If e.HasAttribute("protocol") Then protocol = e.Attributes("protocol").Value
                If e.HasAttribute("accept") Then isServer = e.Attributes("accept").Value
                If e.HasAttribute("datatype") Then dataType = e.Attributes("datatype").Value

                Dim sysID As String = ""
                ' The template ID comes from the first matching rule, comparing the protocol
                ' case-insensitively: UDP, then HTTP or HTTPS, then TCP with a datatype (the
                ' datatype itself is the ID), then SIP, then accept, else tcp-client. For example
                ' protocol "tcp" with no datatype and accept "1" gives tcp-server, but protocol
                ' "TCP" with datatype "x" gives "x" even when accept is 1. An unknown protocol
                ' such as "ws" falls through to the accept test.
                If protocol.ToUpper = "UDP" Then    ' if this is a UDP port then we can skip looking for a specific system declaration
                    sysID = "udp-socket"
                ElseIf protocol.ToUpper = "HTTP" Or protocol.ToUpper = "HTTPS" Then
                    sysID = "http-client"
                ElseIf protocol.ToUpper = "TCP" AndAlso dataType <> "" Then        'If Datatype is specified we can load a system template that has preset values
                    sysID = dataType
                ElseIf protocol.ToUpper = "SIP" Then
                    sysID = "sip-client"
                ElseIf isServer Then
                    sysID = "tcp-server"
                Else
                    sysID = "tcp-client"
                End If

                ' An ID with no matching template produces a message naming the system and skips
                ' the whole element, so its commands and feedback never reach the project.
                Dim s As QuameDex.JSONSystem = SystemsModule.GetSystemByID(sysID)
                If s Is Nothing Then
                    MsgBox("Unable to load system '" & e.Attributes("name").Value & "' because no matching system type could be found. Check the 'systems' folder for available system types.")
                    Continue For
                End If

                'Now let's create a copy of this JSON System so that we can store UDP addresses in it
                Dim newsys As QuameDex.JSONSystem = s.Clone()

                ' The clone takes its name from the element when present and otherwise keeps the
                ' template's name; commands and feedback below record this name as their system.
                If e.HasAttribute("name") Then newsys.Name = e.Attributes("name").Value

                'Get the attributes from the loaded iViewer definitions
                '######################################################
                For Each st As QuameDex.JSONSetting In newsys.Settings
                    ' A setting with a Group holds child settings, and each child reads the
                    ' attribute named by its own ID; plain settings read their ID directly. A
                    ' missing attribute falls back to DefaultValue, so every setting of the clone
                    ' ends up with a value from this element or its default.
                    If st.Group IsNot Nothing Then
                        For Each cst In st.Settings
                            If e.HasAttribute(cst.ID) Then
                                cst.Value = e.Attributes(cst.ID).Value
                            Else
                                cst.Value = cst.DefaultValue
                            End If
                        Next
                    Else
                        If e.HasAttribute(st.ID) Then
                            st.Value = e.Attributes(st.ID).Value
                        Else
                            st.Value = st.DefaultValue
                        End If
                    End If
                Next

                'Special conversion: If we have a tcp-server system, the PORT changes to the LISTEN PORT
                If newsys.ID = "tcp-server" Then
                    ' An empty ID is treated as the system having no origin setting. When origin
                    ' is 0 it takes the port value: with port 8000 and an origin that defaulted to
                    ' 0, origin becomes 8000.
                    Dim set_port As QuameDex.JSONSetting = newsys.GetSetting("origin")
                    If set_port.ID <> "" Then
                        If set_port.Value = 0 Then  'Specify a value so it can be retrieved in the code below
                            set_port.Value = newsys.GetSetting("port").Value
                        End If
                    End If
                End If


                'Add system to GUI
                '#################
                SystemList.Add(newsys)


                'Load commands from system
                For Each st As Xml.XmlElement In e.SelectNodes("cmd")
                    ' Commands need a name attribute, and the element text is the command value.
                    ' Each command is tagged with its system's name and added to the system's
                    ' Commands list whether or not it also goes into a folder.
                    If st.HasAttribute("name") Then
                        Dim c As New SystemCommand
                        c.Name = st.Attributes("name").Value
                        c.Value = st.InnerText
                        If st.HasAttribute("js") Then c.Script = st.Attributes("js").Value
                        If st.HasAttribute("jsSendsCommand") Then c.ScriptExecutesCommand = st.Attributes("jsSendsCommand").Value
                        ' In a single-line If every colon-separated statement after Then is
                        ' conditional, so Target and TargetValue are set together only when both
                        ' target and value exist; the same holds for StopMacro and its name on the
                        ' next line.
                        If st.HasAttribute("target") AndAlso st.HasAttribute("value") Then c.Target = st.Attributes("target").Value : c.TargetValue = st.Attributes("value").Value
                        If st.HasAttribute("stopMacro") Then c.StopMacro = True : c.StopMacroName = st.Attributes("stopMacro").Value
                        ' The readonly text is converted to Boolean and stored as Hidden.
                        If st.HasAttribute("readonly") Then c.Hidden = st.Attributes("readonly").Value
                        c.System = newsys.Name
                        newsys.Commands.Add(c)

                        ' Folder names are looked up through GetSystemFolder; when nothing is
                        ' found a new folder owned by this system is created and added to its
                        ' Folders, and the command is then placed in that folder and remembers the
                        ' folder name.
                        If st.HasAttribute("folder") Then
                            Dim cmdfolder As SystemFolder = GetSystemFolder(st.Attributes("folder").Value)
                            If cmdfolder Is Nothing Then
                                cmdfolder = New SystemFolder()
                                cmdfolder.Name = st.Attributes("folder").Value
                                cmdfolder.System = newsys.Name
                                newsys.Folders.Add(cmdfolder)
                            End If

                            cmdfolder.Commands.Add(c)
                            c.FolderName = cmdfolder.Name
                        End If

                    End If
                Next

                ' Load feedback items from the system
                For Each st As Xml.XmlElement In e.SelectNodes("fb")
                    If st.HasAttribute("name") Then

                        ' Feedback needs a name and also a regex attribute; a missing regex throws
                        ' and ends the load through the outer Catch. Folder handling matches the
                        ' command case above.
                        Dim c As New SystemFeedback
                        c.Name = st.Attributes("name").Value
                        c.Value = st.Attributes("regex").Value
                        If st.HasAttribute("list") Then c.List = st.Attributes("list").Value
                        If st.HasAttribute("readonly") Then c.Hidden = st.Attributes("readonly").Value

                        If st.HasAttribute("folder") Then
                            Dim cmdfolder As SystemFolder = GetSystemFolder(st.Attributes("folder").Value)
                            If cmdfolder Is Nothing Then
                                cmdfolder = New SystemFolder()
                                cmdfolder.Name = st.Attributes("folder").Value
                                cmdfolder.System = newsys.Name
                                newsys.Folders.Add(cmdfolder)
                            End If

                            cmdfolder.Feedback.Add(c)
                            c.FolderName = cmdfolder.Name
                        End If

                        ' Iterate over groups and feedback match overrides
                        For Each child As Object In st.ChildNodes
                            Dim gp As Xml.XmlElement
                            Try
                                gp = child
                            Catch ex As Exception
                                'Skip nodes that are not elements
                                Continue For
                            End Try

                            ' A group captures part of a match: datatype defaults to "d" and index
                            ' sets the capture index. A target longer than one character splits
                            ' into a type letter and a join: "d12" gives type "d" and join "12",
                            ' while "level" first gives "l" and "evel", which is not numeric, so
                            ' it becomes type "#" with join "level". A one-character target such
                            ' as "x" is stored whole with type "#".
                            If gp.Name = "group" Then
                                Dim g As New SystemFeedbackElement
                                g.Name = gp.Attributes("name").Value
                                If gp.HasAttribute("datatype") Then
                                    g.DataType = gp.Attributes("datatype").Value
                                Else
                                    g.DataType = "d"
                                End If
                                If gp.HasAttribute("index") Then g.CaptureIndex = gp.Attributes("index").Value

                                If gp.HasAttribute("target") AndAlso gp.Attributes("target").Value.Length > 1 Then
                                    g.TargetType = gp.Attributes("target").Value.Substring(0, 1)
                                    g.Join = gp.Attributes("target").Value.Substring(1)
                                    If Not IsNumeric(g.Join) Then
                                        g.TargetType = "#"
                                        g.Join = gp.Attributes("target").Value
                                    End If
                                ElseIf gp.HasAttribute("target") AndAlso gp.Attributes("target").Value.Length = 1 Then
                                    'First, try to stay compatible with iViewer 4 projects
                                    Try
                                        g.TargetType = "#"
                                        g.Join = gp.Attributes("target").Value
                                    Catch ex As Exception
                                        'Skip exception; This group had another format and no valid target
                                        Continue For
                                    End Try
                                End If

                                ' An absent settoken gives a TokenType of Nothing.
                                If gp.HasAttribute("settoken") Then g.TokenType = gp.Attributes("settoken").Value Else g.TokenType = Nothing
                                If gp.HasAttribute("transform") Then g.Transform = gp.Attributes("transform").Value
                                If gp.HasAttribute("listindex") Then g.ListIndex = gp.Attributes("listindex").Value
                                ' A j attribute overrides any join taken from target. Not binds
                                ' tighter than And, so the datatype becomes the target type only
                                ' when there is no target attribute and a datatype exists.
                                If gp.HasAttribute("j") Then
                                    g.Join = gp.Attributes("j").Value
                                    If Not gp.HasAttribute("target") And gp.HasAttribute("datatype") Then g.TargetType = gp.Attributes("datatype").Value
                                End If
                                If gp.HasAttribute("min") Then g.MinValue = gp.Attributes("min").Value
                                If gp.HasAttribute("max") Then g.MaxValue = gp.Attributes("max").Value
                                If gp.HasAttribute("onVal") Then g.OnValue = gp.Attributes("onVal").Value
                                If gp.HasAttribute("offVal") Then g.OffValue = gp.Attributes("offVal").Value
                                ' Hex is cleared first, so only a unit attribute, translated by
                                ' GetHexModeEnum, gives it a value.
                                g.Hex = Nothing
                                If gp.HasAttribute("unit") Then g.Hex = SystemFeedbackElement.GetHexModeEnum(gp.Attributes("unit").Value)

                                c.DataElements.Add(g)

                            ElseIf gp.Name = "onmatch" Then

                                ' An onmatch entry sets both the token name and the token flag in
                                ' one conditional line when token exists, and parses target
                                ' exactly as groups do, so "d5" gives type "d" and join "5".
                                Dim g As New SystemFeedbackMatchElement
                                If gp.HasAttribute("token") Then g.TokenName = gp.Attributes("token").Value : g.Token = True
                                If gp.HasAttribute("target") AndAlso gp.Attributes("target").Value.Length > 1 Then
                                    g.TargetType = gp.Attributes("target").Value.Substring(0, 1)
                                    g.Join = gp.Attributes("target").Value.Substring(1)
                                    If Not IsNumeric(g.Join) Then
                                        g.TargetType = "#"
                                        g.Join = gp.Attributes("target").Value
                                    End If
                                ElseIf gp.HasAttribute("target") AndAlso gp.Attributes("target").Value.Length = 1 Then
                                    'First, try to stay compatible with iViewer 4 projects
                                    Try
                                        g.TargetType = "#"
                                        g.Join = gp.Attributes("target").Value
                                    Catch ex As Exception
                                        'Skip exception; This group had another format and no valid target
                                        Continue For
                                    End Try
                                End If
                                If gp.HasAttribute("value") Then g.Value = gp.Attributes("value").Value
                                ' Only the command name is stored here; the Command object is
                                ' looked up in the pass after all systems are loaded, so a match
                                ' can name a command from a system defined later in the file. The
                                ' macro attribute text is assigned as read, since macros are
                                ' loaded only after this loop.
                                If gp.HasAttribute("cmd") Then g.CommandName = gp.Attributes("cmd").Value
                                If gp.HasAttribute("macro") Then g.Macro = gp.Attributes("macro").Value
                                c.DataElements.Add(g)

                            End If

                        Next

                        ' The feedback is tagged with its system and added after its data elements
                        ' are collected; feedback in a folder sits in both the folder and the
                        ' system's Feedback list.
                        c.System = newsys.Name
                        newsys.Feedback.Add(c)
                    End If
                Next


            Next

            'Load macros
            For Each e As Xml.XmlElement In m_XML.SelectNodes("//macros/macro")
                ' Macros load after all systems so their command names can be resolved. A command
                ' child without a delay attribute is skipped with no message, and an unknown
                ' command is reported and dropped. Commands and Delays grow together, so index i
                ' in one matches index i in the other.
                Dim m As New SystemMacro

                If e.HasAttribute("name") Then m.Name = e.Attributes("name").Value

                For Each cmd As Xml.XmlElement In e.SelectNodes("command")
                    If cmd.HasAttribute("delay") Then
                        If Not GetCommand(cmd.InnerText) Is Nothing Then
                            m.Commands.Add(GetCommand(cmd.InnerText))
                            m.Delays.Add(cmd.Attributes("delay").Value)
                        Else
                            MsgBox("The macro '" & m.Name & "' references a command '" & cmd.InnerText & "' that does not exist. This command has been removed from the macro.")
                        End If
                    End If
                Next
                Me.MacroList.Add(m)
            Next

            '
            ' Add the SystemCommand's as the selected values of commands
            '
            For Each system As QuameDex.JSONSystem In SystemList
                ' Command-typed settings still hold the raw reference read from the file. Now that
                ' every system's commands exist, a reference GetCommand resolves is replaced by
                ' "System: Name"; for a command named Power in a system named Projector the
                ' setting becomes "Projector: Power". References that resolve to nothing keep
                ' their raw text.
                For Each st As QuameDex.JSONSetting In system.Settings
                    If st.Group IsNot Nothing Then
                        For Each cst In st.Settings
                            If cst.DataType = "command" AndAlso cst.Value IsNot Nothing Then
                                Dim valCmd = GetCommand(cst.Value)
                                If valCmd IsNot Nothing Then
                                    cst.Value = valCmd.System & ": " & valCmd.Name
                                End If
                            End If
                        Next
                    Else
                        If st.DataType = "command" AndAlso st.Value IsNot Nothing Then
                            Dim valCmd = GetCommand(st.Value)
                            If valCmd IsNot Nothing Then
                                st.Value = valCmd.System & ": " & valCmd.Name
                            End If
                        End If
                    End If
                Next

                For Each fb As SystemFeedback In system.Feedback
                    For Each el In fb.DataElements
                        ' Match elements with a command name get the resolved command object; an
                        ' empty name sets Command to Nothing.
                        If TypeOf (el) Is SystemFeedbackMatchElement Then
                            Dim mel = CType(el, SystemFeedbackMatchElement)
                            If Not mel.CommandName = "" Then
                                mel.Command = GetCommand(mel.CommandName)
                            Else
                                mel.Command = Nothing
                            End If
                        End If
                    Next
                Next
            Next

            'Load themes here
            If Not ThemeLibrary Then
                FormOpenProject.UpdateProgress(10, "Loading themes...")
            End If
            ' Holds the previous theme element's cleaned name. Consecutive elements with the same
            ' name are treated as one theme: the first creates it and the following ones update
            ' it.
            Dim oldName As String = ""
            Try
                For Each e As Xml.XmlElement In m_XML.SelectNodes("//theme")
                    ' Dots are removed first, so "main.btn" becomes "mainbtn".
                    Dim themeName As String = e.Attributes("name").Value.Replace(".", "")
                    Dim sharedstyle As Boolean = False
                    ' A name with a bracket part carries a shared-state flag: the single character
                    ' after the first apostrophe is converted to Boolean and the name is cut at
                    ' the bracket. For example "red[state='1']" gives the name "red" with
                    ' sharedstyle True.
                    If themeName.Contains("[") Then    'name contains shared state, but it's not actually used any more. We'll strip this out to create a theme that bases on the property values on the state indicated.
                        sharedstyle = themeName.Substring(themeName.IndexOf("'") + 1, 1)
                        themeName = themeName.Substring(0, themeName.IndexOf("["))
                    End If
                    Dim t As Theme = Nothing
                    themeName = MakeAlphaNumeric(themeName) 'Strip non-alphanumeric characters from the theme name
                    ' A new name that already exists as a theme skips the element entirely,
                    ' including its default flag, and oldName is not updated because Continue For
                    ' jumps past the last line of the loop. Otherwise AddTheme builds the theme
                    ' from the element's type and text, and in library mode the theme is linked to
                    ' this project.
                    If Not oldName = themeName Then          'If new theme name then we'll create a new theme
                        If GetTheme(themeName) Is Nothing Then
                            t = AddTheme(Me, themeName, e.Attributes("type").Value, e.InnerText, sharedstyle, False)
                            If ThemeLibrary = True Then t.LibraryProject = Me
                        Else
                            Continue For
                        End If
                    Else
                        ' A repeat of the previous name is treated as a substyle and merged into
                        ' the existing theme through Update; repeats whose type is list are not
                        ' merged.
                        If Not e.Attributes("type").Value = "list" Then 'If no new theme name then it's a substyle. We don't deal with these separately to themes. We apply them like attributes to existing THEMES.
                            t = Me.Theme(themeName)
                            t.Update(e.InnerText, sharedstyle)
                        End If
                    End If

                    ' default is compared numerically with 1, so a value equal to 1 marks the
                    ' theme as the default.
                    If e.HasAttribute("default") Then
                        If e.Attributes("default").Value = 1 Then
                            t.DefaultTheme = True
                        End If
                    End If

                    oldName = themeName
                Next
            Catch ex As Exception
                ' A theme error stops reading the remaining themes but not the whole load; themes
                ' already added stay.
                MsgBox("A theme in the GUI file is incorrectly formatted. Please check all theme attributes")
                WriteToLog(ex.ToString, True)
            End Try

            'Load pages
            If Not ThemeLibrary Then
                FormOpenProject.UpdateProgress(15, "Loading pages...")
            End If
            ' Sort and iterate over pages
            Dim nav As XPath.XPathNavigator = Me.m_XML.CreateNavigator
            Dim expr As XPath.XPathExpression = nav.Compile("//gui/page | //gui/subpage")
            expr.AddSort("name(.)", XPath.XmlSortOrder.Descending, XPath.XmlCaseOrder.None, "", XPath.XmlDataType.Text)
            expr.AddSort("count(./list)", XPath.XmlSortOrder.Ascending, XPath.XmlCaseOrder.None, "", XPath.XmlDataType.Number)

            ' Cleared for this load, filled with every list created below and resolved again after
            ' the page loop.
            Me.m_ResetSubpages.Clear()
            Dim iter As XPath.XPathNodeIterator = nav.Select(expr)
            Dim count As Integer = 0
            While iter.MoveNext()

                ' Setup and get ready to copy nodes
                Dim doc As Xml.XmlDocument = New Xml.XmlDocument
                ' Each node is re-parsed into its own small document so the code below can use
                ' XmlElement members such as HasAttribute and SelectNodes; FirstChild is the
                ' element itself because OuterXml carries no XML declaration.
                doc.LoadXml(iter.Current.OuterXml)
                Dim e As Xml.XmlElement = doc.FirstChild
                count += 1
                If Not ThemeLibrary Then
                    ' Page progress runs from 15 to 90: with 10 nodes the third reports 15 + 75 /
                    ' 10 * 3 = 37.5 and the tenth reports 90.
                    FormOpenProject.UpdateProgress(15 + (75 / iter.Count * count), "Loading pages..." & e.Attributes("name").Value)
                End If

                Dim ThisIsASubpage As Boolean = False

                'If we're loading Pages, Add AND Assign pages without pagetype flags as the last page they called
                'If we're loading items, find item layout then
                Dim p() As Page = Nothing	'Stores a page reference
                ' Pages come back from AddPage as a pair, index 0 used for the portrait layout and
                ' index 1 for landscape by the layout loop below; a start attribute passes its
                ' value, otherwise False. Subpages get a one-element array holding the subpage
                ' created with its w and h, with clip defaulting to True.
                If e.HasAttribute("start") Then	'This is a page
                    ReDim p(1)
                    p = Me.AddPage(e.Attributes("name").Value, e.Attributes("start").Value, False)
                ElseIf e.Name = "page" Then
                    ReDim p(1)
                    p = Me.AddPage(e.Attributes("name").Value, False, False)
                Else
                    ThisIsASubpage = True
                    ReDim p(0)
                    p(0) = Me.AddSubpage(e.Attributes("name").Value, e.Attributes("w").Value, e.Attributes("h").Value, False, ThemeLibrary)
                    If e.HasAttribute("t") Then p(0).Theme = GetTheme(e.Attributes("t").Value)
                    If e.HasAttribute("clip") Then p(0).Clip = e.Attributes("clip").Value Else p(0).Clip = True
                    If e.HasAttribute("tags") Then p(0).Tags = e.Attributes("tags").Value
                End If

                ' A non-empty folder attribute is copied to every layout of the page and
                ' registered with AddFolder.
                If e.HasAttribute("folder") AndAlso e.Attributes("folder").Value <> "" Then
                    Dim ParentFolder As String = e.Attributes("folder").Value
                    p(0).Folder = ParentFolder
                    If p.Length > 1 Then p(1).Folder = ParentFolder
                    Me.AddFolder(ParentFolder, True)
                End If

                If Not ThisIsASubpage Then
                    ' Each single-line If here sets the value on both layouts, since every
                    ' colon-separated statement after Then is conditional. Times are parsed with
                    ' the invariant culture, so "0.5" reads the same under any regional setting.
                    ' ease is tested by substring: "easeInOut" sets both flags, "easeOut" only the
                    ' second.
                    If e.HasAttribute("j") Then p(0).Join = e.Attributes("j").Value : p(1).Join = e.Attributes("j").Value
                    If e.HasAttribute("tags") Then p(0).Tags = e.Attributes("tags").Value : p(1).Tags = e.Attributes("tags").Value
                    If e.HasAttribute("transition") Then p(0).Transition = e.Attributes("transition").Value : p(1).Transition = e.Attributes("transition").Value
                    If e.HasAttribute("subtype") Then p(0).TransitionSubtype = e.Attributes("subtype").Value : p(1).TransitionSubtype = e.Attributes("subtype").Value
                    If e.HasAttribute("time") Then p(0).TransitionTime = Double.Parse(e.Attributes("time").Value, System.Globalization.CultureInfo.InvariantCulture) : p(1).TransitionTime = Double.Parse(e.Attributes("time").Value, System.Globalization.CultureInfo.InvariantCulture)
                    If e.HasAttribute("ease") Then
                        Dim ease As String = e.Attributes("ease").Value
                        If ease.Contains("In") Then p(0).TransitionEaseIn = True : p(1).TransitionEaseIn = True
                        If ease.Contains("Out") Then p(0).TransitionEaseOut = True : p(1).TransitionEaseOut = True
                    End If
                End If

                For i As Integer = 0 To p.Length - 1
                    Dim orientationName As String = "portrait"
                    Dim xpath_prefix As String = "portrait/"
                    If Not ThisIsASubpage Then
                        If i > 0 Then orientationName = "landscape" : xpath_prefix = "landscape/"
                        'Get the theme defined for this page in this layout (landscape, portrait)
                        Dim themeNode As Xml.XmlElement = e.SelectSingleNode("./" & orientationName)
                        If Not themeNode Is Nothing Then
                            If themeNode.HasAttribute("t") Then p(i).Theme = GetTheme(themeNode.Attributes("t").Value)
                        End If
                    Else
                        orientationName = ""
                        xpath_prefix = ""
                        If e.HasAttribute("t") Then p(i).Theme = GetTheme(e.Attributes("t").Value)
                    End If

                    '
                    ' Iterate over the GUI items
                    '
                    Try
                        ' Every child element is examined by name, and names no block below
                        ' recognises are ignored. Each object type has its own Try that reports
                        ' the page, logs, closes the progress form and ends the constructor,
                        ' leaving the project partly loaded without reaching the lines that set
                        ' Opened.
                        For Each o As Xml.XmlElement In e.SelectNodes("./" & xpath_prefix & "*")

                            Dim locked As Boolean = False
                            ' An l value equal to 1 locks the object, and tags default to an empty
                            ' string; most object types below apply both.
                            If o.HasAttribute("l") AndAlso o.Attributes("l").Value = 1 Then locked = True
                            Dim objTags As String = ""
                            If o.HasAttribute("tags") Then objTags = o.Attributes("tags").Value

                            'Buttons
                            If o.Name = "btn" Then
                                Try
                                    Dim btntheme As Theme = Nothing
                                    ' An empty t means no theme; a missing t attribute, or a
                                    ' missing inactive or active child, throws and ends the load
                                    ' through the button Catch.
                                    If Not o.Attributes("t").Value = "" Then btntheme = Theme(o.Attributes("t").Value)
                                    Dim inactive As Xml.XmlElement = o.SelectSingleNode("./inactive")
                                    Dim active As Xml.XmlElement = o.SelectSingleNode("./active")
                                    Dim inactiveImg As Xml.XmlElement = inactive.SelectSingleNode("./img")
                                    Dim activeImg As Xml.XmlElement = active.SelectSingleNode("./img")
                                    Dim btntextInactive As String = ""
                                    Dim btntextActive As String = ""

                                    Dim actions As Xml.XmlElement = o.SelectSingleNode("./actions")
                                    Dim actionslist As New List(Of QuameDex.Action)

                                    ' Each action element holds press and release entries that
                                    ' resolve commands and macros through currentProject, which is
                                    ' this project while loading. A press can carry delay, hold
                                    ' and repeat values; a release carries only a delay.
                                    If Not actions Is Nothing AndAlso actions.ChildNodes.Count > 0 Then
                                        For Each ev As Xml.XmlElement In actions.SelectNodes("./action")
                                            Dim act As New QuameDex.Action

                                            For Each press As Xml.XmlElement In ev.SelectNodes("./press")
                                                Dim po As New QuameDex.ActionPress
                                                If press.HasAttribute("command") Then po.Command = currentProject.GetCommand(press.Attributes("command").Value)
                                                If press.HasAttribute("macro") Then po.Macro = currentProject.GetMacro(press.Attributes("macro").Value)
                                                If press.HasAttribute("js") Then po.Script = press.Attributes("js").Value
                                                If press.HasAttribute("delay") Then po.Delay = press.Attributes("delay").Value
                                                If press.HasAttribute("hold") Then po.HoldDelay = press.Attributes("hold").Value
                                                If press.HasAttribute("repeat") Then po.Repeat = press.Attributes("repeat").Value
                                                act.PressActions.Add(po)
                                            Next

                                            For Each release As Xml.XmlElement In ev.SelectNodes("./release")
                                                Dim ro As New QuameDex.ActionRelease
                                                If release.HasAttribute("delay") Then ro.Delay = release.Attributes("delay").Value
                                                If release.HasAttribute("command") Then ro.Command = currentProject.GetCommand(release.Attributes("command").Value)
                                                If release.HasAttribute("macro") Then ro.Macro = currentProject.GetMacro(release.Attributes("macro").Value)
                                                If release.HasAttribute("js") Then ro.Script = release.Attributes("js").Value
                                                act.ReleaseActions.Add(ro)
                                            Next

                                            actionslist.Add(act)

                                        Next


                                    End If

                                    ' Button text comes from the first child of each state. With
                                    ' two or more children the first is taken as the text; with
                                    ' exactly one child it counts as text only when there is no
                                    ' img under that state. An inactive state holding just an img
                                    ' gets no text, while one holding a text node and an img gets
                                    ' that text.
                                    If inactive.ChildNodes.Count > 1 Then
                                        btntextInactive = inactive.ChildNodes.Item(0).InnerText
                                    ElseIf inactive.ChildNodes.Count <> 0 AndAlso inactiveImg Is Nothing Then 'This is an image based button with a highlight
                                        btntextInactive = inactive.ChildNodes.Item(0).InnerText
                                    End If

                                    If active.ChildNodes.Count > 1 Then
                                        btntextActive = active.ChildNodes.Item(0).InnerText
                                    ElseIf active.ChildNodes.Count <> 0 AndAlso activeImg Is Nothing Then 'This is an image based button with a highlight
                                        btntextActive = active.ChildNodes.Item(0).InnerText
                                    End If


                                    ' flip defaults to "None" and href to an empty string when
                                    ' absent.
                                    Dim flipstring As String = ""
                                    If o.HasAttribute("flip") Then
                                        flipstring = o.Attributes("flip").Value
                                    Else
                                        flipstring = "None"
                                    End If
                                    Dim hrefstring As String = ""
                                    If o.HasAttribute("href") Then hrefstring = o.Attributes("href").Value

                                    ' x, y, w, h and j are required; any missing one throws and
                                    ' ends the load through the Catch below.
                                    Dim btn As New GUIButton(o.Attributes("x").Value, o.Attributes("y").Value, o.Attributes("w").Value, o.Attributes("h").Value, o.Attributes("j").Value, btntextInactive, btntextActive, inactiveImg, activeImg, btntheme, flipstring, hrefstring)
                                    btn.Locked = locked
                                    ' Sim starts as Nothing and only a sim attribute replaces it.
                                    btn.Sim = Nothing
                                    If o.HasAttribute("sim") Then btn.Sim = o.Attributes("sim").Value
                                    btn.Tags = objTags

                                    If o.HasAttribute("adjustFontSize") AndAlso o.Attributes("adjustFontSize").Value <> "" Then
                                        btn.OverrideFontSize = o.Attributes("adjustFontSize").Value
                                    End If
                                    If o.HasAttribute("overrideFontColor") AndAlso o.Attributes("overrideFontColor").Value <> "" Then
                                        ' ColorTranslator.FromHtml accepts forms such as "#FF8800"
                                        ' or a known color name; an unparseable value throws and
                                        ' ends the load.
                                        btn.OverrideFontColor = ColorTranslator.FromHtml(o.Attributes("overrideFontColor").Value)
                                    End If
                                    If o.HasAttribute("overrideFontAlignmentH") AndAlso o.Attributes("overrideFontAlignmentH").Value <> "" Then
                                        ' Only center, left and right are recognised; any other
                                        ' text leaves the horizontal override as it was. The
                                        ' vertical block below does the same with center, top and
                                        ' bottom.
                                        Select Case o.Attributes("overrideFontAlignmentH").Value
                                            Case "center"
                                                btn.OverrideFontAlignmentH = Windows.HorizontalAlignment.Center
                                            Case "left"
                                                btn.OverrideFontAlignmentH = Windows.HorizontalAlignment.Left
                                            Case "right"
                                                btn.OverrideFontAlignmentH = Windows.HorizontalAlignment.Right
                                        End Select
                                    End If
                                    If o.HasAttribute("overrideFontAlignmentV") AndAlso o.Attributes("overrideFontAlignmentV").Value <> "" Then
                                        Select Case o.Attributes("overrideFontAlignmentV").Value
                                            Case "center"
                                                btn.OverrideFontAlignmentV = Windows.VerticalAlignment.Center
                                            Case "top"
                                                btn.OverrideFontAlignmentV = Windows.VerticalAlignment.Top
                                            Case "bottom"
                                                btn.OverrideFontAlignmentV = Windows.VerticalAlignment.Bottom
                                        End Select
                                    End If


                                    ' An actions list takes precedence: when it has entries, the
                                    ' macro, cmd, repeatdelay and js attributes are not read at
                                    ' all. Without actions each of those is read if present and
                                    ' otherwise reset to Nothing, 0 or an empty string.
                                    If actionslist.Count <> 0 Then
                                        btn.Actions = actionslist
                                    Else
                                        If o.HasAttribute("macro") Then
                                            btn.MacroPress = GetMacro(o.Attributes("macro").Value)
                                        Else : btn.MacroPress = Nothing
                                        End If
                                        If o.HasAttribute("cmd") Then
                                            btn.CommandPress = GetCommand(o.Attributes("cmd").Value)
                                        Else : btn.CommandPress = Nothing
                                        End If
                                        If o.HasAttribute("repeatdelay") Then
                                            btn.RepeatDelay = CInt(o.Attributes("repeatdelay").Value)
                                        Else : btn.RepeatDelay = 0
                                        End If
                                        If o.HasAttribute("js") Then btn.Script = o.Attributes("js").Value Else btn.Script = ""
                                    End If


                                    ' Each state's serial join is set to 0 and then replaced by
                                    ' that state's s attribute if present.
                                    btn.SerialJoin(False) = 0 'Initialise serialjoin
                                    If inactive.HasAttribute("s") Then btn.SerialJoin(False) = inactive.Attributes("s").Value
                                    btn.SerialJoin(True) = 0 'Initialise serialjoin
                                    If active.HasAttribute("s") Then btn.SerialJoin(True) = active.Attributes("s").Value
                                    btn.SyncStates = False
                                    If o.HasAttribute("s") Then
                                        ' The s text is converted to Boolean, so "1" turns syncing
                                        ' on.
                                        btn.SyncStates = o.Attributes("s").Value
                                        ' With synced states, the active state takes the inactive
                                        ' state's serial join, text and overlay
                                        ' image settings. This has to run after both states are
                                        ' read, or those reads would overwrite the copy.
                                        If btn.SyncStates = True Then
                                            btn.SerialJoin(True) = btn.SerialJoin(False)
                                            btn.Text(True) = btn.Text(False)
                                            btn.OverlayImagePath(True) = btn.OverlayImagePath(False)
                                            btn.OverlayImageX(True) = btn.OverlayImageX(False)
                                            btn.OverlayImageY(True) = btn.OverlayImageY(False)
                                            btn.OverlayImageWidth(True) = btn.OverlayImageWidth(False)
                                            btn.OverlayImageHeight(True) = btn.OverlayImageHeight(False)
                                        End If
                                    End If

                                    ' The button is added only after every property is set;
                                    ' AddButton and the other Add calls in this loop all receive
                                    ' False as their second argument.
                                    p(i).AddButton(btn, False)

                                Catch ex As Exception
                                    ' Because this Exit Sub sits inside the main Try, the Finally
                                    ' still runs and restores currentProject in theme-library
                                    ' mode.
                                    MsgBox("The GUI file could not be loaded. A 'button' object is incorrectly formatted on the '" & p(i).Name & "' page.")
                                    WriteToLog(ex.ToString, True)
                                    If Not ThemeLibrary Then
                                        FormOpenProject.Close()
                                    End If
                                    Exit Sub
                                End Try
                            End If

                            'Gauges
                            If o.Name = "gauge" Then
                                Try
                                    ' Gauges need t as well as position, size and j; invert is
                                    ' converted with CBool.
                                    Dim gaugeTheme As Theme = Theme(o.Attributes("t").Value)
                                    Dim g As New GUIGauge(o.Attributes("x").Value, o.Attributes("y").Value, o.Attributes("w").Value, o.Attributes("h").Value, o.Attributes("j").Value, gaugeTheme)
                                    g.Locked = locked
                                    g.Tags = objTags
                                    If o.HasAttribute("invert") Then g.Invert = CBool(o.Attributes("invert").Value)
                                    p(i).AddGauge(g, False)
                                Catch ex As Exception
                                    MsgBox("The GUI file could not be loaded. A 'gauge' object is incorrectly formatted on the '" & p(i).Name & "' page.")
                                    WriteToLog(ex.ToString, True)
                                    If Not ThemeLibrary Then
                                        FormOpenProject.Close()
                                    End If
                                    Exit Sub
                                End Try
                            End If

                            'Sliders
                            If o.Name = "slider" Then
                                Try
                                    ' The state 0 and state 1 indicators are both optional. Each
                                    ' indicator text object is built from its geometry and theme
                                    ' with the placeholder text "XX" and 0 in the join position.
                                    Dim pt As Xml.XmlElement = o.SelectSingleNode("./indicator[@state='0']")
                                    Dim th As Theme = Theme(o.Attributes("t").Value)
                                    Dim inactive As Theme = Nothing
                                    Dim inactivetxt As GUIText = Nothing
                                    Dim active As Theme = Nothing
                                    Dim activetxt As GUIText = Nothing
                                    If Not pt Is Nothing Then
                                        inactive = Theme(pt.Attributes("t").Value)
                                        inactivetxt = New GUIText(pt.Attributes("x").Value, pt.Attributes("y").Value, pt.Attributes("w").Value, pt.Attributes("h").Value, "XX", 0, inactive)
                                    End If

                                    Dim ptActive As Xml.XmlElement = o.SelectSingleNode("./indicator[@state='1']")

                                    If Not ptActive Is Nothing Then
                                        ' With a zoom attribute the active indicator text is built
                                        ' from the state 0 indicator's geometry and theme instead
                                        ' of its own; without zoom it uses the state 1 indicator's
                                        ' own values and theme.
                                        If ptActive.HasAttribute("zoom") Then
                                            activetxt = New GUIText(pt.Attributes("x").Value, pt.Attributes("y").Value, pt.Attributes("w").Value, pt.Attributes("h").Value, "XX", 0, inactive)
                                        Else
                                            active = Theme(ptActive.Attributes("t").Value)
                                            activetxt = New GUIText(ptActive.Attributes("x").Value, ptActive.Attributes("y").Value, ptActive.Attributes("w").Value, ptActive.Attributes("h").Value, "XX", 0, active)
                                        End If
                                    End If

                                    Dim s As New GUISlider(o.Attributes("x").Value, o.Attributes("y").Value, o.Attributes("w").Value, o.Attributes("h").Value, o.Attributes("j").Value, o.Attributes("d").Value, th, inactivetxt, activetxt)
                                    s.Locked = locked

                                    ' Zoom is on only when a state 1 indicator has a zoom
                                    ' attribute, whose value becomes the amount; otherwise zoom is
                                    ' off with an amount of 100.
                                    If Not ptActive Is Nothing AndAlso ptActive.HasAttribute("zoom") Then
                                        s.Zoom = True
                                        s.ZoomAmount = ptActive.Attributes("zoom").Value
                                    Else
                                        s.Zoom = False
                                        s.ZoomAmount = 100
                                    End If

                                    ' A present indicator requires offsetX and offsetY, while imgW
                                    ' and imgH default to 0. A missing indicator is recorded as
                                    ' hidden for that state.
                                    If Not pt Is Nothing Then
                                        s.IndicatorImagePath(False) = pt.InnerText
                                        s.OffsetX(False) = pt.Attributes("offsetX").Value
                                        s.OffsetY(False) = pt.Attributes("offsetY").Value
                                        If pt.HasAttribute("imgW") Then
                                            s.IndicatorW(False) = pt.Attributes("imgW").Value
                                        Else
                                            s.IndicatorW(False) = 0
                                        End If
                                        If pt.HasAttribute("imgH") Then
                                            s.IndicatorH(False) = pt.Attributes("imgH").Value
                                        Else
                                            s.IndicatorH(False) = 0
                                        End If
                                        s.Hide(False) = False
                                    Else
                                        s.Hide(False) = True
                                    End If
                                    If Not ptActive Is Nothing Then
                                        ' In zoom mode the state 1 indicator supplies only the
                                        ' zoom offsets and the state 1 image, offsets and sizes
                                        ' are left untouched; otherwise it supplies those values
                                        ' and the zoom offsets are reset to 0.
                                        If s.Zoom Then
                                            s.ZoomOffsetX = ptActive.Attributes("offsetX").Value
                                            s.ZoomOffsetY = ptActive.Attributes("offsetY").Value
                                        Else
                                            s.IndicatorImagePath(True) = ptActive.InnerText
                                            s.OffsetX(True) = ptActive.Attributes("offsetX").Value
                                            s.OffsetY(True) = ptActive.Attributes("offsetY").Value
                                            s.ZoomOffsetX = 0
                                            s.ZoomOffsetY = 0
                                            If ptActive.HasAttribute("imgW") Then
                                                s.IndicatorW(True) = ptActive.Attributes("imgW").Value
                                            Else
                                                s.IndicatorW(True) = 0
                                            End If
                                            If ptActive.HasAttribute("imgH") Then
                                                s.IndicatorH(True) = ptActive.Attributes("imgH").Value
                                            Else
                                                s.IndicatorH(True) = 0
                                            End If

                                        End If
                                        s.Hide(True) = False
                                    Else
                                        s.Hide(True) = True
                                    End If
                                    ' min, max and decimals are required attributes.
                                    s.Min = o.Attributes("min").Value
                                    s.Max = o.Attributes("max").Value
                                    s.Decimals = o.Attributes("decimals").Value
                                    If o.HasAttribute("invert") Then s.Invert = CBool(o.Attributes("invert").Value)
                                    s.Sim = False : If o.HasAttribute("sim") Then s.Sim = CBool(o.Attributes("sim").Value)
                                    s.Tags = objTags
                                    ' In a single-line If...Else, everything after Else up to the
                                    ' end of the line is the Else part, nested If included. So a
                                    ' press macro wins and clears the command; without one, the
                                    ' macro is cleared and the command comes from pressCmd or is
                                    ' Nothing. Drag and release follow the same pattern.
                                    If o.HasAttribute("pressMacro") Then s.MacroPress = GetMacro(o.Attributes("pressMacro").Value) : s.CommandPress = Nothing Else : s.MacroPress = Nothing : If o.HasAttribute("pressCmd") Then s.CommandPress = GetCommand(o.Attributes("pressCmd").Value) Else : s.CommandPress = Nothing
                                    If o.HasAttribute("dragMacro") Then s.MacroDrag = GetMacro(o.Attributes("dragMacro").Value) : s.CommandDrag = Nothing Else : s.MacroDrag = Nothing : If o.HasAttribute("dragCmd") Then s.CommandDrag = GetCommand(o.Attributes("dragCmd").Value) Else : s.CommandDrag = Nothing
                                    If o.HasAttribute("releaseMacro") Then s.MacroRelease = GetMacro(o.Attributes("releaseMacro").Value) : s.CommandRelease = Nothing Else : s.MacroRelease = Nothing : If o.HasAttribute("releaseCmd") Then s.CommandRelease = GetCommand(o.Attributes("releaseCmd").Value) Else : s.CommandRelease = Nothing
                                    ' Units default to "decimal".
                                    If o.HasAttribute("unit") Then s.Units = o.Attributes("unit").Value Else s.Units = "decimal"
                                    p(i).AddSlider(s, False)
                                Catch ex As Exception
                                    MsgBox("The GUI file could not be loaded. A 'slider' object is incorrectly formatted on the '" & p(i).Name & "' page.")
                                    If Not ThemeLibrary Then
                                        FormOpenProject.Close()
                                    End If
                                    WriteToLog(ex.ToString, True)
                                    Exit Sub
                                End Try
                            End If

                            'Lists
                            If o.Name = "list" Then
                                Try
                                    ' The scrollbar is optional; when present it needs position,
                                    ' size, both images and both slice values, and it keeps a
                                    ' reference back to its list.
                                    Dim sb As Xml.XmlElement = o.SelectSingleNode("./scrollbar")

                                    Dim l As New GUIList(o.Attributes("x").Value, o.Attributes("y").Value, o.Attributes("w").Value, o.Attributes("h").Value, o.Attributes("j").Value, Me)
                                    l.Locked = locked
                                    l.Tags = objTags
                                    If Not sb Is Nothing Then
                                        l.Scrollbar = New GUIScrollbar(sb.Attributes("x").Value, sb.Attributes("y").Value, sb.Attributes("w").Value, sb.Attributes("h").Value)
                                        l.Scrollbar.BGImage = sb.Attributes("bgImage").Value
                                        l.Scrollbar.IndicatorImage = sb.Attributes("indicatorImage").Value
                                        l.Scrollbar.SliceLeftTop = sb.Attributes("slice1").Value
                                        l.Scrollbar.SliceRightBottom = sb.Attributes("slice2").Value
                                        l.Scrollbar.ParentList = l
                                    End If
                                    ' The list background comes from the list part of its theme,
                                    ' compared with Nothing, the type's default. A missing t, an
                                    ' unknown theme or a default theme color all leave BGColor as
                                    ' Nothing.
                                    If o.HasAttribute("t") Then
                                        Dim Th As Theme = GetTheme(o.Attributes("t").Value)
                                        If Not Th Is Nothing Then
                                            If Th.List.BGColor <> Nothing Then
                                                l.BGColor = Th.List.BGColor
                                            Else
                                                l.BGColor = Nothing
                                            End If
                                        Else
                                            l.BGColor = Nothing
                                        End If
                                    Else
                                        l.BGColor = Nothing
                                    End If
                                    ' Subpages are looked up now and their names kept, because a
                                    ' subpage may not exist yet; all four attributes are required.
                                    ' The list is queued in m_ResetSubpages so the lookup can be
                                    ' repeated by name after all pages are loaded.
                                    l.HeaderSubpage = GetSubpage(o.Attributes("headerSub").Value)
                                    l.TitleSubpage = GetSubpage(o.Attributes("titleSub").Value)
                                    l.ContentSubpage = GetSubpage(o.Attributes("contentSub").Value)
                                    l.FooterSubpage = GetSubpage(o.Attributes("footerSub").Value)
                                    l.HeaderSubpageName = o.Attributes("headerSub").Value
                                    l.TitleSubpageName = o.Attributes("titleSub").Value
                                    l.ContentSubpageName = o.Attributes("contentSub").Value
                                    l.FooterSubpageName = o.Attributes("footerSub").Value

                                    Me.m_ResetSubpages.Add(l)

                                    ' Only "h" selects horizontal; anything else, or no attribute,
                                    ' gives vertical.
                                    If o.HasAttribute("orientation") AndAlso o.Attributes("orientation").Value = "h" Then
                                        l.Orientation = "horizontal"
                                    Else
                                        l.Orientation = "vertical"
                                    End If

                                    If o.HasAttribute("swipedelete") Then l.SwipeDelete = o.Attributes("swipedelete").Value

                                    ' Scroll and end-of-list commands and macros are reset to
                                    ' Nothing when absent, while ScrollInterval and EndOffset are
                                    ' set only when present.
                                    If o.HasAttribute("scrollCmd") Then l.ScrollCommand = GetCommand(o.Attributes("scrollCmd").Value) Else l.ScrollCommand = Nothing
                                    If o.HasAttribute("scrollMacro") Then l.ScrollMacro = GetMacro(o.Attributes("scrollMacro").Value) Else l.ScrollMacro = Nothing
                                    If o.HasAttribute("scrollInterval") Then l.ScrollInterval = o.Attributes("scrollInterval").Value

                                    If o.HasAttribute("listEndCmd") Then l.EndCommand = GetCommand(o.Attributes("listEndCmd").Value) Else l.EndCommand = Nothing
                                    If o.HasAttribute("listEndMacro") Then l.EndMacro = GetMacro(o.Attributes("listEndMacro").Value) Else l.EndMacro = Nothing
                                    If o.HasAttribute("listEndOffset") Then l.EndOffset = o.Attributes("listEndOffset").Value

                                    p(i).AddList(l, False)
                                Catch ex As Exception
                                    MsgBox("The GUI file could not be loaded. A 'list' object is incorrectly formatted on the '" & p(i).Name & "' page.")
                                    WriteToLog(ex.ToString, True)
                                    If Not ThemeLibrary Then
                                        FormOpenProject.Close()
                                    End If
                                    Exit Sub
                                End Try
                            End If

                            'Images
                            If o.Name = "img" And Not o.ParentNode.Name = "inactive" And Not o.ParentNode.Name = "active" Then
                                Try
                                    ' The image source is the element text; position and size are
                                    ' required.
                                    Dim img As New GUIImage(o.Attributes("x").Value, o.Attributes("y").Value, o.Attributes("w").Value, o.Attributes("h").Value, o.InnerText, Me, 0)
                                    If o.HasAttribute("j") Then img.Join = o.Attributes("j").Value
                                    If o.HasAttribute("clickthrough") Then img.ClickThrough = o.Attributes("clickthrough").Value
                                    If o.HasAttribute("refresh") Then img.RefreshRate = o.Attributes("refresh").Value
                                    ' noCache is inverted arithmetically: "1" gives 1 - 1 = 0, so
                                    ' AllowCaching is False, and "0" gives 1, so caching stays
                                    ' allowed.
                                    If o.HasAttribute("noCache") Then img.AllowCaching = (1 - o.Attributes("noCache").Value) <> 0
                                    If o.HasAttribute("downloadIndicator") Then img.ShowDownloadIndicator = o.Attributes("downloadIndicator").Value
                                    If o.HasAttribute("clearOnURLChange") Then img.ClearOnURLChange = o.Attributes("clearOnURLChange").Value

                                    ' Define gestures
                                    For Each gp As Xml.XmlElement In o.SelectNodes("./gesture")
                                        ' Each gesture child is built by LoadGesture and attached
                                        ' to the image in document order.
                                        img.Gestures.Add(LoadGesture(gp))
                                    Next

                                    img.Locked = locked
                                    img.Tags = objTags

                                    p(i).AddImage(img, False)
                                Catch ex As Exception
                                    MsgBox("The GUI file could not be loaded. An 'img' object is incorrectly formatted on the '" & p(i).Name & "' page.")
                                    WriteToLog(ex.ToString, True)
                                    If Not ThemeLibrary Then
                                        FormOpenProject.Close()
                                    End If
                                    Exit Sub
                                End Try
                            End If

                            'Text objects
                            If o.Name = "txt" Then
                                Try
                                    ' Text objects require j and t besides position and size; wrap
                                    ' and the font overrides are optional and follow the same
                                    ' rules as buttons.
                                    Dim t As New GUIText(o.Attributes("x").Value, o.Attributes("y").Value, o.Attributes("w").Value, o.Attributes("h").Value, o.InnerText, o.Attributes("j").Value, Theme(o.Attributes("t").Value))
                                    If o.HasAttribute("wrap") Then t.Wrap = o.Attributes("wrap").Value

                                    If o.HasAttribute("adjustFontSize") AndAlso o.Attributes("adjustFontSize").Value <> "" Then
                                        t.OverrideFontSize = o.Attributes("adjustFontSize").Value
                                    End If
                                    If o.HasAttribute("overrideFontColor") AndAlso o.Attributes("overrideFontColor").Value <> "" Then
                                        t.OverrideFontColor = ColorTranslator.FromHtml(o.Attributes("overrideFontColor").Value)
                                    End If
                                    If o.HasAttribute("overrideFontAlignmentH") AndAlso o.Attributes("overrideFontAlignmentH").Value <> "" Then
                                        Select Case o.Attributes("overrideFontAlignmentH").Value
                                            Case "center"
                                                t.OverrideFontAlignmentH = Windows.HorizontalAlignment.Center
                                            Case "left"
                                                t.OverrideFontAlignmentH = Windows.HorizontalAlignment.Left
                                            Case "right"
                                                t.OverrideFontAlignmentH = Windows.HorizontalAlignment.Right
                                        End Select
                                    End If
                                    If o.HasAttribute("overrideFontAlignmentV") AndAlso o.Attributes("overrideFontAlignmentV").Value <> "" Then
                                        Select Case o.Attributes("overrideFontAlignmentV").Value
                                            Case "center"
                                                t.OverrideFontAlignmentV = Windows.VerticalAlignment.Center
                                            Case "top"
                                                t.OverrideFontAlignmentV = Windows.VerticalAlignment.Top
                                            Case "bottom"
                                                t.OverrideFontAlignmentV = Windows.VerticalAlignment.Bottom
                                        End Select
                                    End If


                                    t.Locked = locked
                                    t.Tags = objTags

                                    p(i).AddTextObject(t, False)
                                Catch ex As Exception
                                    MsgBox("The GUI file could not be loaded. A 'txt' object is incorrectly formatted on the '" & p(i).Name & "' page.")
                                    WriteToLog(ex.ToString, True)
                                    If Not ThemeLibrary Then
                                        FormOpenProject.Close()
                                    End If
                                    Exit Sub
                                End Try
                            End If

                            'Inputs
                            If o.Name = "input" Then
                                Try
                                    ' Inputs require both j and s as well as t.
                                    Dim t As New GUIInput(o.Attributes("x").Value, o.Attributes("y").Value, o.Attributes("w").Value, o.Attributes("h").Value, o.InnerText, o.Attributes("j").Value, o.Attributes("s").Value, Theme(o.Attributes("t").Value))
                                    t.Locked = locked
                                    If o.HasAttribute("pass") Then t.Password = o.Attributes("pass").Value
                                    If o.HasAttribute("autoFocus") Then t.AutoFocus = o.Attributes("autoFocus").Value
                                    If o.HasAttribute("f") Then
                                        ' Only the codes 0, 2, 3, 4 and 7 map to a format name;
                                        ' any other code leaves Format unchanged.
                                        Select Case o.Attributes("f").Value
                                            Case "0" : t.Format = "Default"
                                            Case "2" : t.Format = "Numbers & Punctuation"
                                            Case "3" : t.Format = "URL"
                                            Case "4" : t.Format = "Number Pad"
                                            Case "7" : t.Format = "Email Address"
                                        End Select
                                    End If
                                    ' Each command and macro reference is reset to Nothing when
                                    ' its attribute is absent.
                                    If o.HasAttribute("command") Then t.Command = GetCommand(o.Attributes("command").Value) Else t.Command = Nothing
                                    If o.HasAttribute("changeCommand") Then t.CommandChange = GetCommand(o.Attributes("changeCommand").Value) Else t.CommandChange = Nothing
                                    If o.HasAttribute("macro") Then t.Macro = GetMacro(o.Attributes("macro").Value) Else t.Macro = Nothing
                                    If o.HasAttribute("changeMacro") Then t.MacroChange = GetMacro(o.Attributes("changeMacro").Value) Else t.MacroChange = Nothing

                                    t.Tags = objTags

                                    p(i).AddInput(t, False)
                                Catch ex As Exception
                                    MsgBox("The GUI file could not be loaded. An 'input' object is incorrectly formatted on the '" & p(i).Name & "' page.")
                                    WriteToLog(ex.ToString, True)
                                    If Not ThemeLibrary Then
                                        FormOpenProject.Close()
                                    End If
                                    Exit Sub
                                End Try
                            End If

                            'Web object
                            If o.Name = "web" Then
                                Try
                                    ' Web objects require url and j plus the back, forward,
                                    ' refresh, stop and title joins; a missing one ends the load.
                                    Dim Webpage As New GUIWebpage(o.Attributes("x").Value, o.Attributes("y").Value, o.Attributes("w").Value, o.Attributes("h").Value, o.Attributes("url").Value, o.Attributes("j").Value)
                                    Webpage.JoinBack = o.Attributes("back").Value
                                    Webpage.JoinForward = o.Attributes("forward").Value
                                    Webpage.JoinRefresh = o.Attributes("refresh").Value
                                    Webpage.JoinStop = o.Attributes("stop").Value
                                    Webpage.JoinTitle = o.Attributes("title").Value

                                    ' bgupdates is inverted: "1" gives StopInBackground False and
                                    ' "0" gives True; the video block below does the same.
                                    If o.HasAttribute("bgupdates") Then Webpage.StopInBackground = Not CBool(o.Attributes("bgupdates").Value)

                                    Webpage.Locked = locked
                                    Webpage.Tags = objTags

                                    p(i).AddWebpage(Webpage, False)

                                Catch ex As Exception
                                    MsgBox("The GUI file could not be loaded. A 'web' object is incorrectly formatted on the '" & p(i).Name & "' page.")
                                    WriteToLog(ex.ToString, True)
                                    If Not ThemeLibrary Then
                                        FormOpenProject.Close()
                                    End If
                                    Exit Sub
                                End Try
                            End If

                            'Video Source
                            If o.Name = "video" Then
                                Try
                                    ' Video windows require url, j, play and stop; every other
                                    ' attribute is optional, with the Boolean ones converted
                                    ' through CBool.
                                    Dim vid As New GUIVideoWindow(o.Attributes("x").Value, o.Attributes("y").Value, o.Attributes("w").Value, o.Attributes("h").Value, o.Attributes("url").Value, o.Attributes("j").Value)
                                    vid.JoinPlayPause = o.Attributes("play").Value
                                    vid.JoinStop = o.Attributes("stop").Value

                                    If o.HasAttribute("bgcolor") Then vid.BackgroundColor = ColorTranslator.FromHtml(o.Attributes("bgcolor").Value)
                                    If o.HasAttribute("bgupdates") Then vid.StopInBackground = Not CBool(o.Attributes("bgupdates").Value)
                                    If o.HasAttribute("showcontrols") Then vid.ShowOverlayControls = CBool(o.Attributes("showcontrols").Value)
                                    If o.HasAttribute("autoplay") Then vid.AutoPlay = CBool(o.Attributes("autoplay").Value)
                                    If o.HasAttribute("cache") Then vid.Cache = CBool(o.Attributes("cache").Value)
                                    If o.HasAttribute("airplay") Then vid.Airplay = CBool(o.Attributes("airplay").Value)
                                    If o.HasAttribute("format") Then vid.VideoFormat = o.Attributes("format").Value
                                    If o.HasAttribute("auth_user") Then vid.AuthUser = o.Attributes("auth_user").Value
                                    If o.HasAttribute("auth_password") Then vid.AuthPassword = o.Attributes("auth_password").Value
                                    If o.HasAttribute("auth_realm") Then vid.AuthRealm = o.Attributes("auth_realm").Value
                                    If o.HasAttribute("auth_host") Then vid.AuthHost = o.Attributes("auth_host").Value
                                    If o.HasAttribute("auth_method") Then vid.AuthMethod = o.Attributes("auth_method").Value
                                    If o.HasAttribute("auth_proxy") Then vid.AuthProxy = o.Attributes("auth_proxy").Value

                                    vid.Locked = locked
                                    vid.Tags = objTags

                                    p(i).AddVideoWindow(vid, False)

                                Catch ex As Exception
                                    MsgBox("The GUI file could not be loaded. A 'video' object is incorrectly formatted on the '" & p(i).Name & "' page.")
                                    WriteToLog(ex.ToString, True)
                                    If Not ThemeLibrary Then
                                        FormOpenProject.Close()
                                    End If
                                    Exit Sub
                                End Try
                            End If

                            'Subpage objects
                            If o.Name = "subpage" And Not ThisIsASubpage Then
                                Try
                                    If Not GetSubpage(o.Attributes("name").Value) Is Nothing Then
                                        ' AddSubpage receives x and y, and the returned placement
                                        ' has them assigned again before its other settings.
                                        Dim s As GUISubpage = p(i).AddSubpage(GetSubpage(o.Attributes("name").Value), o.Attributes("x").Value, o.Attributes("y").Value, False)
                                        s.X = o.Attributes("x").Value
                                        s.Y = o.Attributes("y").Value
                                        If o.HasAttribute("j") Then s.Join = o.Attributes("j").Value
                                        ' Visible is True unless a v attribute says otherwise.
                                        s.Visible = True : If o.HasAttribute("v") Then s.Visible = CBool(o.Attributes("v").Value)
                                        If o.HasAttribute("transition1") Then s.Transition = o.Attributes("transition1").Value
                                        If o.HasAttribute("transition2") Then s.TransitionOut = o.Attributes("transition2").Value
                                        If o.HasAttribute("subtype1") Then s.TransitionSubtype = o.Attributes("subtype1").Value
                                        If o.HasAttribute("subtype2") Then s.TransitionOutSubtype = o.Attributes("subtype2").Value
                                        ' Times are parsed with the invariant culture, so "0.3"
                                        ' reads the same under any regional setting; ease1 and
                                        ' ease2 are tested by substring for In and Out, as for
                                        ' pages.
                                        If o.HasAttribute("time1") Then s.TransitionTime = Double.Parse(o.Attributes("time1").Value, System.Globalization.CultureInfo.InvariantCulture)
                                        If o.HasAttribute("time2") Then s.TransitionOutTime = Double.Parse(o.Attributes("time2").Value, System.Globalization.CultureInfo.InvariantCulture)
                                        If o.HasAttribute("ease1") Then
                                            Dim ease As String = o.Attributes("ease1").Value
                                            If ease.Contains("In") Then s.TransitionEaseIn = True
                                            If ease.Contains("Out") Then s.TransitionEaseOut = True
                                        End If
                                        If o.HasAttribute("ease2") Then
                                            Dim ease As String = o.Attributes("ease2").Value
                                            If ease.Contains("In") Then s.TransitionOutEaseIn = True
                                            If ease.Contains("Out") Then s.TransitionOutEaseOut = True
                                        End If
                                        If o.HasAttribute("clickthrough") Then s.ClickThrough = CBool(o.Attributes("clickthrough").Value)
                                        If o.HasAttribute("topmost") Then s.TopMost = CBool(o.Attributes("topmost").Value)


                                        'Added in guidesigner v2.5.7
                                        s.Locked = locked
                                        s.Tags = objTags
                                    End If

                                Catch ex As Exception
                                    MsgBox("The GUI file could not be loaded. A 'subpage' object is incorrectly formatted on the '" & p(i).Name & "' page.")
                                    WriteToLog(ex.ToString, True)
                                    If Not ThemeLibrary Then
                                        FormOpenProject.Close()
                                    End If
                                    Exit Sub
                                End Try
                            End If

                            'Timer objects
                            If o.Name = "timer" Then
                                Try
                                    ' A command child takes precedence over a macro child, and a
                                    ' timer with neither gets no command or macro assigned. Timers
                                    ' go straight into the page's Timers list rather than through
                                    ' an Add method.
                                    Dim t As New PageTimer
                                    If o.HasAttribute("j") Then t.Join = o.Attributes("j").Value
                                    If o.HasAttribute("interval") Then t.Interval = o.Attributes("interval").Value
                                    If o.HasAttribute("repeatCount") Then t.RepeatCount = o.Attributes("repeatCount").Value
                                    Dim val As Xml.XmlElement = o.SelectSingleNode("./command")
                                    If Not val Is Nothing Then
                                        t.Command = GetCommand(val.InnerText)
                                    Else
                                        val = o.SelectSingleNode("./macro")
                                        If Not val Is Nothing Then t.Macro = GetMacro(val.InnerText)
                                    End If
                                    t.Tags = objTags
                                    p(i).Timers.Add(t)
                                Catch ex As Exception
                                    MsgBox("The GUI file could not be loaded. A 'timer' object is incorrectly formatted on the '" & p(i).Name & "' page.")
                                    WriteToLog(ex.ToString, True)
                                    If Not ThemeLibrary Then
                                        FormOpenProject.Close()
                                    End If
                                    Exit Sub
                                End Try
                            End If

                            ' Gesture objects
                            If o.Name = "gesture" Then
                                Try
                                    ' Page-level gestures use the same LoadGesture routine as
                                    ' image gestures.
                                    p(i).Gestures.Add(LoadGesture(o))
                                Catch ex As Exception
                                    MsgBox("The GUI file could not be loaded. A 'gesture' object is incorrectly formatted on the '" & p(i).Name & "' page.")
                                    WriteToLog(ex.ToString, True)
                                    If Not ThemeLibrary Then
                                        FormOpenProject.Close()
                                    End If
                                    Exit Sub
                                End Try
                            End If

                        Next
                        p(i).SelectAll(False)
                    Catch ex As Exception
                        ' Catches failures in this layout's loop that no per-object handler took,
                        ' including SelectAll, and ends the load the same way.
                        MsgBox("The GUI file could not be loaded. An object is incorrectly formatted on the '" & p(i).Name & "' page.")
                        WriteToLog(ex.ToString, True)
                        If Not ThemeLibrary Then
                            FormOpenProject.Close()
                        End If
                        Exit Sub
                    End Try
                Next

                ' Releases this node's copy before the next one is parsed.
                doc = Nothing
            End While

            ' Reset the subpages for lists
            For Each g As GUIList In m_ResetSubpages
                g.HeaderSubpage = GetSubpage(g.HeaderSubpageName)
                g.TitleSubpage = GetSubpage(g.TitleSubpageName)
                g.ContentSubpage = GetSubpage(g.ContentSubpageName)
                g.FooterSubpage = GetSubpage(g.FooterSubpageName)
            Next

        Catch ex As Exception
            ' Shows a general message, then the full exception text in a second box, logs it and
            ' stops; the Finally below still runs.
            MsgBox("The GUI file could not be loaded. It appears to be incorrectly formatted.")
            MsgBox(ex.ToString)
            WriteToLog(ex.ToString, True)
            If Not ThemeLibrary Then
                FormOpenProject.Close()
            End If
            Exit Sub
        Finally
            ' Runs on success, on errors and on every Exit Sub inside the Try, so a theme-library
            ' load always hands currentProject back to the project that was current before it.
            If ThemeLibrary Then currentProject = previousProject
        End Try

        ' Opened is set and undo is set up again only after a full load. The source XML is then
        ' released, so nothing after loading can read it. In theme-library mode the XML stays, and
        ' the Finally above has already put the previous project back.
        If Not ThemeLibrary Then
            Me.Opened = True
            Me.SetupUndo()

            'Reduce memory usage a bit
            m_XML = Nothing
            ' The progress form is closed here on success; each early exit above closes it in its
            ' own handler.
            FormOpenProject.Close()
        End If

    End Sub

#End Region

End Class
