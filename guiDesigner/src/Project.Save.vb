' Serializes the in-memory project into a GUI XML document and writes it to disk, either to the
' current project file or to a new location. Save works on a copy of the loaded document, so
' elements it does not rebuild are carried over from the last load. It clears and rebuilds the
' properties, sounds, macros, systems, themes, tokens, scripts, folders, pages and subpages in a
' fixed order. Page content is delegated to BuildXML and SaveGestures, and BuildXML appends asset
' paths to the same imageFiles list that the sound, theme and script sections fill. That list
' drives the asset copy when saving to a different folder. The finished document is then written
' as AES-encrypted bytes, as an autosave beside the project file, as a plain UTF-8 save, or as a
' "save as" copy together with its assets.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization
Imports guiDesigner.My.Resources
Imports DvdProf.ProgressWindow
Imports QuameDex

Partial Public Class Project
    Implements IComparable


#Region "Methods"
    ''' <summary>
    ''' fileName left empty means "write to the current m_Filename", and any other value is treated
    ''' as Save As. AutoSave only matters for the plain, unencrypted current-file path. Encrypt
    ''' forces the encrypted output there even when the project is not flagged Encrypted. Returns
    ''' False when building the properties throws or when the user declines an unencrypted Save As.
    ''' The other paths that reach the end return True, and the plain save reports write failures
    ''' through Saved instead.
    ''' </summary>
    Public Function Save(Optional ByVal fileName As String = "", Optional ByVal AutoSave As Boolean = False, Optional ByVal Encrypt As Boolean = False) As Boolean
        ' The document is rebuilt in a fresh copy made from m_XML.OuterXml. A save that aborts
        ' part way therefore never leaves m_XML half-edited. When nothing was loaded, the build
        ' starts from an empty document.
        Dim xmlProj As New MyXmlDocument
        If m_XML IsNot Nothing Then
            xmlProj.LoadXml(m_XML.OuterXml)
        End If
        ' Collects asset paths relative to the project folder (sounds, theme images, local
        ' scripts, plus whatever BuildXML adds). The Save As branches copy these files into the
        ' new folder.
        Dim imageFiles As New List(Of String)

        ' ensure at least "gui" and "gui/properties" exists
        If xmlProj.SelectSingleNode("gui") Is Nothing Then
            xmlProj.AppendChild(xmlProj.CreateElement("gui"))
        End If
        If xmlProj.SelectSingleNode("gui/properties") Is Nothing Then
            xmlProj.SelectSingleNode("//gui").AppendChild(xmlProj.CreateElement("properties"))
        End If

        ' clear existing nodes under gui and its children (except for properties)
        If xmlProj.SelectSingleNode("//themes") IsNot Nothing Then
            xmlProj.SelectSingleNode("//themes").RemoveAll()
        End If
        If xmlProj.SelectSingleNode("//sounds") IsNot Nothing Then
            xmlProj.SelectSingleNode("//sounds").RemoveAll()
        End If
        If xmlProj.SelectSingleNode("//systems") IsNot Nothing Then
            xmlProj.SelectSingleNode("//systems").RemoveAll()
        End If
        If xmlProj.SelectSingleNode("//macros") IsNot Nothing Then
            xmlProj.SelectSingleNode("//macros").RemoveAll()
        End If

        ' remove all pages and subpages from the GUI (they will be re-added)
        For Each removeXMLPage As XmlElement In xmlProj.SelectNodes("//page")
            xmlProj.SelectSingleNode("//gui").RemoveChild(removeXMLPage)
        Next
        For Each removeXMLSubpage As XmlElement In xmlProj.SelectNodes("//gui/subpage")
            xmlProj.SelectSingleNode("//gui").RemoveChild(removeXMLSubpage)
        Next

        ' add/change properties
        Try
            ' program properties
            If xmlProj.SelectSingleNode("//project") Is Nothing Then
                xmlProj.SelectSingleNode("//properties").AppendChild(xmlProj.CreateElement("project"))
            End If
            ' Project name and designer are overwritten on every save, creating their elements
            ' under properties on first use.
            xmlProj.SelectSingleNode("//project").InnerText = Me.Name

            If xmlProj.SelectSingleNode("//designer") Is Nothing Then
                xmlProj.SelectSingleNode("//properties").AppendChild(xmlProj.CreateElement("designer"))
            End If
            xmlProj.SelectSingleNode("//designer").InnerText = Me.Designer

            'Add new size nodes
            If xmlProj.SelectSingleNode("//size") Is Nothing Then
                xmlProj.SelectSingleNode("//properties").AppendChild(xmlProj.CreateElement("size"))
                xmlProj.SelectSingleNode("//size").AppendChild(xmlProj.CreateElement("portrait"))
                xmlProj.SelectSingleNode("//size").AppendChild(xmlProj.CreateElement("landscape"))
            End If
            'Add new autoposition nodes
            If xmlProj.SelectSingleNode("//autoposition") Is Nothing Then
                xmlProj.SelectSingleNode("//properties").AppendChild(xmlProj.CreateElement("autoposition"))
            End If
            ' The controlsystem block is written when either a hostname or a positive port is set.
            ' For example, Hostname "" with Port 0 removes any existing controlsystem element,
            ' while Hostname "" with Port 8080 keeps it with an empty hostname.
            If Not Me.Hostname = "" Or Me.Port > 0 Then
                If xmlProj.SelectSingleNode("//controlsystem") Is Nothing Then
                    xmlProj.SelectSingleNode("//properties").AppendChild(xmlProj.CreateElement("controlsystem"))
                End If
                If xmlProj.SelectSingleNode("//controlsystem/hostname") Is Nothing Then
                    xmlProj.SelectSingleNode("//properties/controlsystem").AppendChild(xmlProj.CreateElement("hostname"))
                End If
                If xmlProj.SelectSingleNode("//controlsystem/commandPort") Is Nothing Then
                    xmlProj.SelectSingleNode("//properties/controlsystem").AppendChild(xmlProj.CreateElement("commandPort"))
                End If
                ' Connection and disconnection joins and the offline-queue flag are stored as
                ' attributes of controlsystem. The flag goes through BooleanToInt so the file
                ' holds a number rather than "True" or "False".
                Dim csNode As XmlElement = xmlProj.SelectSingleNode("//properties/controlsystem")
                csNode.SetAttribute("connectionStatus", ConnectionJoin)
                csNode.SetAttribute("disconnectionStatus", DisconnectionJoin)
                csNode.SetAttribute("offlinequeue", CommonCode.BooleanToInt(Queue))

                xmlProj.SelectSingleNode("//controlsystem/hostname").InnerText = Me.Hostname
                xmlProj.SelectSingleNode("//controlsystem/commandPort").InnerText = Me.Port
            Else
                'if they now have "", remove node.
                If xmlProj.SelectSingleNode("//controlsystem") Is Nothing = False Then
                    xmlProj.SelectSingleNode("//properties").RemoveChild(xmlProj.SelectSingleNode("//properties/controlsystem"))
                End If
            End If
            If xmlProj.SelectSingleNode("//imagefolder") Is Nothing Then
                xmlProj.SelectSingleNode("//properties").AppendChild(xmlProj.CreateElement("imagefolder"))
            End If
            ' Width and Height are indexed by orientation name. Each size child gets its own pixel
            ' dimensions, for example portrait width 768 and height 1024.
            CType(xmlProj.SelectSingleNode("//size/portrait"), XmlElement).SetAttribute("width", Me.Width("portrait"))
            CType(xmlProj.SelectSingleNode("//size/portrait"), XmlElement).SetAttribute("height", Me.Height("portrait"))
            CType(xmlProj.SelectSingleNode("//size/landscape"), XmlElement).SetAttribute("width", Me.Width("landscape"))
            CType(xmlProj.SelectSingleNode("//size/landscape"), XmlElement).SetAttribute("height", Me.Height("landscape"))
            Dim autopos As String
            ' Maps the screen-positioning enum to the attribute text the GUI file uses. Any value
            ' not listed here, including the default, is written as "scale". The result is stored
            ' as an attribute of the size element.
            Select Case m_ScreenPositioning
                Case Page.autoPosition.TopLeft
                    autopos = "top-left"
                Case Page.autoPosition.TopCentre
                    autopos = "top-center"
                Case Page.autoPosition.TopRight
                    autopos = "top-right"
                Case Page.autoPosition.Center
                    autopos = "center"
                Case Page.autoPosition.BottomLeft
                    autopos = "bottom-left"
                Case Page.autoPosition.BottomCenter
                    autopos = "bottom-center"
                Case Page.autoPosition.BottomRight
                    autopos = "bottom-right"
                Case Else
                    autopos = "scale"
            End Select
            CType(xmlProj.SelectSingleNode("//size"), XmlElement).SetAttribute("autoposition", autopos)

            'Debug properties
            If xmlProj.SelectSingleNode("//debug") Is Nothing Then
                Dim debugNode As XmlElement
                debugNode = xmlProj.CreateElement("debug")
                debugNode.SetAttribute("loaderrors", 0)
                debugNode.SetAttribute("connectionerrors", 0)
                xmlProj.SelectSingleNode("//properties").AppendChild(debugNode)
            End If
            ' Both debug attributes receive the same value, taken as the absolute value of
            ' DebugMode.
            xmlProj.SelectSingleNode("//debug").Attributes.Item("loaderrors").Value = Math.Abs(DebugMode)
            xmlProj.SelectSingleNode("//debug").Attributes.Item("connectionerrors").Value = Math.Abs(DebugMode)

            'Image path properties
            Dim saveImagePath As String = ""
            ' The image folder is stored relative to the project file only when it lies inside the
            ' project's folder. Example: project in C:\p and images in C:\p\images gives "\images"
            ' after Remove and "images" after dropping the separator. If the image folder is the
            ' project folder itself, or lies outside it, an empty string is written.
            If CommonCode.IsInFolder(ImagePath.FullName, FileInfo.DirectoryName) Then
                saveImagePath = ImagePath.FullName.Remove(0, FileInfo.DirectoryName.Length)
                If saveImagePath <> "" Then
                    saveImagePath = saveImagePath.Substring(1)
                End If
            End If
            If saveImagePath <> "" Then
                xmlProj.SelectSingleNode("//imagefolder").InnerText = saveImagePath

            Else
                xmlProj.SelectSingleNode("//imagefolder").InnerText = ""
            End If

            ' Any devices element is removed and rebuilt. DeviceList and RegList are paired by
            ' index, so RegList needs at least as many entries as DeviceList. A zero count
            ' converts to False and writes no devices element.
            For Each removeNode As XmlElement In xmlProj.SelectNodes("//devices")
                removeNode.ParentNode.RemoveChild(removeNode)
            Next
            If DeviceList.Count Then
                Dim devicesNode As XmlElement = xmlProj.CreateElement("devices")
                For f As Integer = 0 To DeviceList.Count - 1
                    Dim devNode As XmlElement = xmlProj.CreateElement("device")
                    devNode.SetAttribute("name", DeviceList.Item(f))
                    devNode.InnerText = RegList.Item(f)
                    devicesNode.AppendChild(devNode)
                Next
                xmlProj.SelectSingleNode("//properties").AppendChild(devicesNode)
            End If

        Catch ex As Exception
            MsgBox("Unable to save project. The properties for the project are incorrectly formatted.")
            WriteToLog(ex.ToString, True)
            GoTo ExitFalse
        End Try

        ' add sounds
        If SoundList.Count Then
            If xmlProj.SelectSingleNode("//sounds") Is Nothing Then
                ' A new sounds element goes directly after properties. The macros and systems
                ' sections below do the same, so in a freshly built document the order after
                ' properties is systems, macros, then sounds.
                xmlProj.SelectSingleNode("/gui").InsertAfter(xmlProj.CreateElement("sounds"), xmlProj.SelectSingleNode("/gui/properties"))
            End If
            For Each soundObject As Sound In SoundList
                If File.Exists(soundObject.FileName) Then
                    Dim soundNode As XmlElement = xmlProj.CreateElement("sound")
                    soundNode.SetAttribute("name", soundObject.Name)
                    soundNode.SetAttribute("j", soundObject.Join)
                    soundNode.SetAttribute("loop", CommonCode.BooleanToInt(soundObject.Loop))
                    soundNode.SetAttribute("releasestop", CommonCode.BooleanToInt(soundObject.StopRelease))
                    soundNode.InnerText = soundObject.FileNameRelative(ImagePath.FullName & "\")
                    xmlProj.SelectSingleNode("//sounds").AppendChild(soundNode)
                    imageFiles.Add(soundObject.FileNameRelative(ImagePath.FullName & "\"))
                End If
            Next
        End If

        ' add macros
        If SystemList.Count Then
            If MacroList.Count Then
                If xmlProj.SelectSingleNode("//macros") Is Nothing Then
                    xmlProj.SelectSingleNode("/gui").InsertAfter(xmlProj.CreateElement("macros"), xmlProj.SelectSingleNode("/gui/properties"))
                End If
                For Each macroItem As SystemMacro In MacroList
                    Dim macroNode As XmlElement = xmlProj.CreateElement("macro")
                    macroNode.SetAttribute("name", macroItem.Name)
                    Dim macroCommandCount As Integer = 0
                    ' Nothing entries in Commands are skipped. macroCommandCount only advances for
                    ' written commands, so Delays is read at the index equal to the number of
                    ' commands written so far in this macro.
                    For Each macroCommand As SystemCommand In macroItem.Commands
                        If macroCommand Is Nothing Then
                            ' catch blank macro commands
                            Continue For
                        End If
                        Dim commandNode As XmlElement = xmlProj.CreateElement("command")
                        If macroItem.Delays.Item(macroCommandCount) <> 0 Then
                            commandNode.SetAttribute("delay", macroItem.Delays.Item(macroCommandCount))
                        Else
                            commandNode.SetAttribute("delay", 0)
                        End If
                        ' The command is stored by name only, so renaming a system command changes
                        ' which command a macro resolves to when the file is read back.
                        commandNode.InnerText = macroCommand.Name
                        macroNode.AppendChild(commandNode)
                        macroCommandCount += 1
                    Next
                    xmlProj.SelectSingleNode("//macros").AppendChild(macroNode)
                Next
            End If

            ' Add Systems
            If xmlProj.SelectSingleNode("//systems") Is Nothing Then
                xmlProj.SelectSingleNode("/gui").InsertAfter(xmlProj.CreateElement("systems"), xmlProj.SelectSingleNode("/gui/properties"))
            End If
            ' Each system becomes one system element. Every setting becomes an attribute named by
            ' its ID, and the settings inside a group are flattened onto the same element, so a
            ' grouped and an ungrouped setting with the same ID overwrite each other.
            For Each systemObject As JSONSystem In SystemList
                Dim systemNode As XmlElement = xmlProj.CreateElement("system")
                systemNode.SetAttribute("name", systemObject.Name)
                For Each setting As JSONSetting In systemObject.Settings
                    If setting.Group IsNot Nothing Then
                        ' it's a group
                        For Each grpSetting As JSONSetting In setting.Settings
                            systemNode.SetAttribute(grpSetting.ID, grpSetting.ValueForPrint)
                        Next
                    Else
                        systemNode.SetAttribute(setting.ID, setting.ValueForPrint)
                    End If
                Next
                ' Overrides the protocol attribute written by the settings loop, so a system set
                ' to http with ssl enabled is stored as "https".
                If systemObject.GetSetting("protocol").Value = "http" AndAlso
                   systemObject.GetSetting("ssl").Value = True Then
                    systemNode.SetAttribute("protocol", "https")
                End If

                ' Add Commands
                For Each commandObject As SystemCommand In systemObject.Commands
                    Dim commandNode As XmlElement = xmlProj.CreateElement("cmd")
                    commandNode.SetAttribute("name", commandObject.Name)
                    If Not (commandObject.Value = "") Then
                        commandNode.InnerText = commandObject.Value
                    End If
                    If Not (commandObject.Script = "") Then
                        commandNode.SetAttribute("js", commandObject.Script)
                        commandNode.SetAttribute("jsSendsCommand", CStr(commandObject.ScriptExecutesCommand))
                    End If
                    If Not commandObject.Target = "" Then
                        commandNode.SetAttribute("target", commandObject.Target)
                        commandNode.SetAttribute("value", commandObject.TargetValue)
                    End If
                    If commandObject.StopMacro Then
                        commandNode.SetAttribute("stopMacro", commandObject.StopMacroName)
                    End If
                    If Not commandObject.FolderName Is Nothing Then
                        commandNode.SetAttribute("folder", commandObject.FolderName)
                    End If
                    If commandObject.Hidden Then
                        commandNode.SetAttribute("readonly", 1)
                    End If
                    systemNode.AppendChild(commandNode)
                Next

                'Add Feedback
                For Each feedbackObject As SystemFeedback In systemObject.Feedback
                    Dim feedbackNode As XmlElement = xmlProj.CreateElement("fb")
                    feedbackNode.SetAttribute("name", feedbackObject.Name)
                    feedbackNode.SetAttribute("regex", feedbackObject.Value)
                    If Not feedbackObject.List = SystemFeedback.ListType.Disabled Then
                        feedbackNode.SetAttribute("list", CInt(feedbackObject.List))
                    End If
                    If Not feedbackObject.FolderName Is Nothing Then
                        feedbackNode.SetAttribute("folder", feedbackObject.FolderName)
                    End If
                    If feedbackObject.Hidden Then
                        feedbackNode.SetAttribute("readonly", 1)
                    End If
                    ' DataElements holds both capture-group elements and match elements. Items of
                    ' any other type are skipped.
                    For Each Item As Object In feedbackObject.DataElements
                        If TypeOf Item Is SystemFeedbackElement Then
                            Dim element As SystemFeedbackElement = CType(Item, SystemFeedbackElement)
                            Dim groupNode As XmlElement = xmlProj.CreateElement("group")
                            groupNode.SetAttribute("index", element.CaptureIndex)
                            groupNode.SetAttribute("name", element.Name)
                            groupNode.SetAttribute("datatype", element.DataType.ToString)
                            ' Works out the capture target. "e" becomes "e0", and a TargetType
                            ' equal to Nothing skips the element entirely, since Continue For
                            ' bypasses the append. Otherwise the prefix is joined to Join, with
                            ' "#" meaning no prefix. Example: "d" with Join 12 gives "d12", and
                            ' "#" with Join 5 gives "5".
                            If element.TargetType = "e" Then
                                groupNode.SetAttribute("target", "e0")
                            ElseIf element.TargetType = Nothing Then
                                Continue For
                            Else
                                groupNode.SetAttribute("target", IIf(Not element.TargetType.ToString = "#", element.TargetType.ToString, "") & element.Join)
                            End If
                            ' Optional capture attributes are written only when they differ from
                            ' their empty or zero defaults. The unit attribute uses the hex-mode
                            ' text from GetHexModeString.
                            If Not element.TokenType = 0 Then groupNode.SetAttribute("settoken", CInt(element.TokenType))
                            If Not element.Transform = "" Then groupNode.SetAttribute("transform", element.Transform)
                            If Not element.MinValue Is Nothing Then groupNode.SetAttribute("min", element.MinValue)
                            If Not element.MaxValue Is Nothing Then groupNode.SetAttribute("max", element.MaxValue)
                            If Not element.OffValue = "" Then groupNode.SetAttribute("offVal", element.OffValue)
                            If Not element.OnValue = "" Then groupNode.SetAttribute("onVal", element.OnValue)
                            If element.Hex > 0 Then groupNode.SetAttribute("unit", SystemFeedbackElement.GetHexModeString(element.Hex))
                            If Not element.ListIndex = "" Then groupNode.SetAttribute("listindex", element.ListIndex)
                            feedbackNode.AppendChild(groupNode)
                        ElseIf TypeOf Item Is SystemFeedbackMatchElement Then
                            Dim element As SystemFeedbackMatchElement = CType(Item, SystemFeedbackMatchElement)
                            ' An onmatch element is produced only when the match has at least a
                            ' value, a command or a macro to carry.
                            If Not element.Value = "" Or Not element.Command Is Nothing Or Not element.Macro = "" Then
                                Dim matchNode As XmlElement = xmlProj.CreateElement("onmatch")

                                ' TARGET
                                If element.TargetType = "e" Then
                                    matchNode.SetAttribute("target", "e0")
                                Else
                                    ' Skips a match whose join is missing or numerically below 1
                                    ' when it has no command or macro either. Such a match only
                                    ' has a value and no target to receive it.
                                    If (element.Join = Nothing Or (IsNumeric(element.Join) AndAlso Integer.Parse(element.Join) < 1)) And (element.Command Is Nothing And element.Macro = "") Then
                                        ' this element has no target, do not save!
                                        Continue For
                                    Else
                                        ' "#" writes Join as the target unchanged. Other prefixes
                                        ' get a target only when Join is a positive number, such
                                        ' as "a" with "3" giving "a3"; otherwise target stays
                                        ' unset for the command and macro steps below.
                                        Select Case element.TargetType.ToString
                                            Case "#"
                                                matchNode.SetAttribute("target", element.Join)
                                            Case Else
                                                If element.Join IsNot Nothing AndAlso IsNumeric(element.Join) AndAlso Integer.Parse(element.Join) > 0 Then
                                                    matchNode.SetAttribute("target", element.TargetType & element.Join)
                                                End If
                                        End Select
                                    End If
                                End If

                                'TOKENS
                                If element.Token And Not element.TokenName = "" Then
                                    matchNode.SetAttribute("token", element.TokenName)
                                End If
                                'VALUE
                                If Not element.Value = "" Then
                                    matchNode.SetAttribute("value", element.Value)
                                End If

                                'COMMANDS
                                If Not element.Command Is Nothing And matchNode.HasAttribute("target") Then
                                    matchNode.SetAttribute("cmd", element.Command.Name)
                                ElseIf Not element.Command Is Nothing Then
                                    matchNode.SetAttribute("target", "e0")
                                    matchNode.SetAttribute("cmd", element.Command.Name)
                                End If

                                'MACROS
                                If Not element.Macro = "" And matchNode.HasAttribute("target") Then
                                    matchNode.SetAttribute("macro", element.Macro)
                                ElseIf Not element.Macro = "" Then
                                    matchNode.SetAttribute("target", "e0")
                                    matchNode.SetAttribute("macro", element.Macro)
                                End If

                                feedbackNode.AppendChild(matchNode)

                            End If
                        End If
                    Next
                    systemNode.AppendChild(feedbackNode)
                Next

                ' save the system
                xmlProj.SelectSingleNode("//systems").AppendChild(systemNode)
            Next
        End If

        ' add themes
        If xmlProj.SelectSingleNode("//themes") Is Nothing Then
            xmlProj.SelectSingleNode("/gui").AppendChild(xmlProj.CreateElement("themes"))
        End If
        For Each themeItem As Theme In Me.ThemeList
            Select Case themeItem.Type
                Case "background"
                    Dim themeNode As XmlElement
                    themeNode = xmlProj.CreateElement("theme")
                    themeNode.SetAttribute("type", "background")
                    themeNode.SetAttribute("name", "." & themeItem.Name)
                    If themeItem.DefaultTheme Then themeNode.SetAttribute("default", "1")
                    Dim themeData As XmlCDataSection = xmlProj.CreateCDataSection("")
                    ' Comparing a Color with Nothing tests for the empty default. Rebuilding the
                    ' colour through FromArgb(ToArgb()) drops any named-colour identity, so
                    ' ColorTranslator.ToHtml writes a "#RRGGBB" value rather than a colour name.
                    If Not themeItem.Background.BGColor = Nothing Then themeData.InnerText &= "background-color: " & ColorTranslator.ToHtml(Color.FromArgb(themeItem.Background.BGColor.ToArgb())) & ";"
                    If Not themeItem.Background.Filename = "" Then
                        themeData.InnerText &= " background-image: url(" & themeItem.Background.Filename & ");"
                        imageFiles.Add(themeItem.Background.Filename)
                        If themeItem.Background.Tile Then
                            themeData.InnerText &= " background-repeat: repeat;"
                        Else
                            themeData.InnerText &= " background-repeat: no-repeat;"
                        End If
                    End If
                    themeNode.AppendChild(themeData)
                    xmlProj.SelectSingleNode("//themes").AppendChild(themeNode)
                Case "button"
                    Dim themeNode As XmlElement
                    themeNode = xmlProj.CreateElement("theme")
                    themeNode.SetAttribute("type", "button")
                    ' Button themes produce two entries: "[state='0']" built from ButtonInactive,
                    ' and "[state='1']" built from ButtonActive further down.
                    themeNode.SetAttribute("name", "." & themeItem.Name & "[state='0']")
                    If themeItem.DefaultTheme Then themeNode.SetAttribute("default", "1")
                    ' Padding lists the border widths in CSS top, right, bottom, left order.
                    ' Widths 4, 6, 4, 6 give "padding: 4px 6px 4px 6px;".
                    Dim themeData As XmlCDataSection = xmlProj.CreateCDataSection("padding: " & themeItem.ButtonInactive.BorderWidthTop & "px " & themeItem.ButtonInactive.BorderWidthRight & "px " & themeItem.ButtonInactive.BorderWidthBottom & "px " & themeItem.ButtonInactive.BorderWidthLeft & "px;")
                    If Not themeItem.ButtonInactive.BGImagePath = "" Then
                        ' With border graphics, the image is sliced by the same four widths,
                        ' written without units as the border-image slice values.
                        If themeItem.ButtonInactive.BorderImage Then ' using border graphics
                            themeData.InnerText &= " -webkit-border-image: url(" & themeItem.ButtonInactive.BGImagePath & ") " & themeItem.ButtonInactive.BorderWidthTop & " " & themeItem.ButtonInactive.BorderWidthRight & " " & themeItem.ButtonInactive.BorderWidthBottom & " " & themeItem.ButtonInactive.BorderWidthLeft & ";"
                        Else
                            themeData.InnerText &= " background-image: url(" & themeItem.ButtonInactive.BGImagePath & ");"
                        End If
                        imageFiles.Add(themeItem.ButtonInactive.BGImagePath)
                    End If
                    ' Opacity from 1 to 100 is emitted three ways as a fraction, formatted with
                    ' the invariant culture so the decimal separator is always ".". Example: 50
                    ' gives "0.5". The background colour is written only inside this condition, so
                    ' an opacity of 0 also drops the colour.
                    If (themeItem.ButtonInactive.BGOpacity > 0 And themeItem.ButtonInactive.BGOpacity <= 100 And Not themeItem.ButtonInactive.BGColor = Nothing) Then
                        themeData.InnerText &= "  filter: Alpha(Opacity=" & themeItem.ButtonInactive.BGOpacity & "); -moz-opacity:" & ((themeItem.ButtonInactive.BGOpacity) / 100).ToString(CultureInfo.InvariantCulture) & "; opacity: " & ((themeItem.ButtonInactive.BGOpacity) / 100).ToString(CultureInfo.InvariantCulture) & ";"
                        themeData.InnerText &= " background-color: " & ColorTranslator.ToHtml(Color.FromArgb(themeItem.ButtonInactive.BGColor.ToArgb())) & ";"
                    End If
                    ' The shadow alpha is scaled from 0–255 to a two-decimal fraction. A = 128
                    ' gives 128/255 ≈ 0.502, which rounds to 0.5 and is written as
                    ' "rgba(r,g,b,0.5)" followed by the offsets and blur in px.
                    If themeItem.ButtonInactive.TextShadow And themeItem.ButtonInactive.TextShadowColor.A > 0 Then themeData.InnerText &= " text-shadow: rgba(" & themeItem.ButtonInactive.TextShadowColor.R & "," & themeItem.ButtonInactive.TextShadowColor.G & "," & themeItem.ButtonInactive.TextShadowColor.B & "," & Math.Round(themeItem.ButtonInactive.TextShadowColor.A / 255, 2).ToString(CultureInfo.InvariantCulture) & ") " & themeItem.ButtonInactive.TextShadowOffsetH & "px " & themeItem.ButtonInactive.TextShadowOffsetV & "px " & themeItem.ButtonInactive.TextShadowBlur & "px;"
                    themeData.InnerText &= " color: " & ColorTranslator.ToHtml(Color.FromArgb(themeItem.ButtonInactive.FontColor.ToArgb())) & ";"
                    themeData.InnerText &= " font-size: " & themeItem.ButtonInactive.FontSize & "px;"
                    If Not themeItem.ButtonInactive.FontName = "" Then themeData.InnerText &= " font-name: '" & themeItem.ButtonInactive.FontName & "';"
                    themeData.InnerText &= " font-family: '" & themeItem.ButtonInactive.FontFamily & "';"
                    ' Bold is set either by the FontStyle flag or by a style name containing
                    ' "Bold", for example "Semibold Bold". Italic below follows the same rule;
                    ' underline uses only the flag.
                    If (themeItem.ButtonInactive.FontStyle And FontStyle.Bold) = FontStyle.Bold _
                        Or themeItem.ButtonInactive.FontStyleName.Contains("Bold") Then
                        themeData.InnerText &= " font-weight: bold;"
                    Else
                        themeData.InnerText &= " font-weight: normal;"
                    End If
                    If (themeItem.ButtonInactive.FontStyle And FontStyle.Italic) = FontStyle.Italic _
                        Or themeItem.ButtonInactive.FontStyleName.Contains("Italic") Then
                        themeData.InnerText &= " font-style: italics;"
                    Else
                        themeData.InnerText &= " font-style: none;"
                    End If
                    If (themeItem.ButtonInactive.FontStyle And FontStyle.Underline) = FontStyle.Underline Then
                        themeData.InnerText &= " text-decoration: underline;"
                    Else
                        themeData.InnerText &= " text-decoration: none;"
                    End If
                    Dim hAlignString As String = ""
                    ' Left and Right map directly; every other horizontal alignment, including
                    ' Center and Stretch, is written as "center". The vertical mapping below
                    ' likewise sends everything except Top and Bottom to "middle".
                    Select Case themeItem.ButtonInactive.TextAlignH
                        Case System.Windows.HorizontalAlignment.Left
                            hAlignString = "left"
                        Case System.Windows.HorizontalAlignment.Right
                            hAlignString = "right"
                        Case Else
                            hAlignString = "center"
                    End Select
                    themeData.InnerText &= " text-align: " & hAlignString & ";"
                    Dim vAlignString As String = ""
                    Select Case themeItem.ButtonInactive.TextAlignV
                        Case System.Windows.VerticalAlignment.Bottom
                            vAlignString = "bottom"
                        Case System.Windows.VerticalAlignment.Top
                            vAlignString = "top"
                        Case Else
                            vAlignString = "middle"
                    End Select
                    themeData.InnerText &= " vertical-align: " & vAlignString & ";"
                    themeData.InnerText &= " display: table-cell; box-sizing: border-box; -webkit-box-sizing: border-box; -webkit-tap-highlight-color:rgba(0,0,0,0);"
                    themeNode.AppendChild(themeData)
                    xmlProj.SelectSingleNode("//themes").AppendChild(themeNode)
                    ' The active state reuses themeNode and themeData for a second theme element,
                    ' with the same steps applied to ButtonActive.
                    themeNode = xmlProj.CreateElement("theme")
                    themeNode.SetAttribute("type", "button")
                    themeNode.SetAttribute("name", "." & themeItem.Name & "[state='1']")
                    If themeItem.DefaultTheme Then themeNode.SetAttribute("default", "1")
                    themeData = xmlProj.CreateCDataSection("padding: " & themeItem.ButtonActive.BorderWidthTop & "px " & themeItem.ButtonActive.BorderWidthRight & "px " & themeItem.ButtonActive.BorderWidthBottom & "px " & themeItem.ButtonActive.BorderWidthLeft & "px;")
                    If Not themeItem.ButtonActive.BGImagePath = "" Then
                        If themeItem.ButtonActive.BorderImage And Not themeItem.ButtonActive.BGImagePath = "" Then 'using border graphics
                            themeData.InnerText &= " -webkit-border-image: url(" & themeItem.ButtonActive.BGImagePath & ") " & themeItem.ButtonActive.BorderWidthTop & " " & themeItem.ButtonActive.BorderWidthRight & " " & themeItem.ButtonActive.BorderWidthBottom & " " & themeItem.ButtonActive.BorderWidthLeft & ";"
                        ElseIf Not themeItem.ButtonActive.BGImagePath = "" Then 'no border
                            themeData.InnerText &= " background-image: url(" & themeItem.ButtonActive.BGImagePath & ");"
                        End If
                        imageFiles.Add(themeItem.ButtonActive.BGImagePath)
                    End If
                    If (themeItem.ButtonActive.BGOpacity > 0 And themeItem.ButtonActive.BGOpacity <= 100 And Not themeItem.ButtonActive.BGColor = Nothing) Then
                        themeData.InnerText &= "  filter: Alpha(Opacity=" & themeItem.ButtonActive.BGOpacity & "); -moz-opacity:" & ((themeItem.ButtonActive.BGOpacity) / 100).ToString(CultureInfo.InvariantCulture) & "; opacity: " & ((themeItem.ButtonActive.BGOpacity) / 100).ToString(CultureInfo.InvariantCulture) & ";"
                        themeData.InnerText &= " background-color: " & ColorTranslator.ToHtml(Color.FromArgb(themeItem.ButtonActive.BGColor.ToArgb())) & ";"
                    End If
                    If themeItem.ButtonActive.TextShadow And themeItem.ButtonActive.TextShadowColor.A > 0 Then themeData.InnerText &= " text-shadow: rgba(" & themeItem.ButtonActive.TextShadowColor.R & "," & themeItem.ButtonActive.TextShadowColor.G & "," & themeItem.ButtonActive.TextShadowColor.B & "," & Math.Round(themeItem.ButtonActive.TextShadowColor.A / 255, 2).ToString(CultureInfo.InvariantCulture) & ") " & themeItem.ButtonActive.TextShadowOffsetH & "px " & themeItem.ButtonActive.TextShadowOffsetV & "px " & themeItem.ButtonActive.TextShadowBlur & "px;"
                    themeData.InnerText &= " color: " & ColorTranslator.ToHtml(Color.FromArgb(themeItem.ButtonActive.FontColor.ToArgb())) & ";"
                    themeData.InnerText &= " font-size: " & themeItem.ButtonActive.FontSize & "px;"
                    If Not themeItem.ButtonActive.FontName = "" Then themeData.InnerText &= " font-name: '" & themeItem.ButtonActive.FontName & "';"
                    themeData.InnerText &= " font-family: '" & themeItem.ButtonActive.FontFamily & "';"
                    If (themeItem.ButtonActive.FontStyle And FontStyle.Bold) = FontStyle.Bold _
                        Or themeItem.ButtonActive.FontStyleName.Contains("Bold") Then
                        themeData.InnerText &= " font-weight: bold;"
                    Else
                        themeData.InnerText &= " font-weight: normal;"
                    End If
                    If (themeItem.ButtonActive.FontStyle And FontStyle.Italic) = FontStyle.Italic _
                        Or themeItem.ButtonActive.FontStyleName.Contains("Italic") Then
                        themeData.InnerText &= " font-style: italics;"
                    Else
                        themeData.InnerText &= " font-style: none;"
                    End If
                    If (themeItem.ButtonActive.FontStyle And FontStyle.Underline) = FontStyle.Underline Then
                        themeData.InnerText &= " text-decoration: underline;"
                    Else
                        themeData.InnerText &= " text-decoration: none;"
                    End If
                    hAlignString = ""
                    Select Case themeItem.ButtonActive.TextAlignH
                        Case System.Windows.HorizontalAlignment.Left
                            hAlignString = "left"
                        Case System.Windows.HorizontalAlignment.Right
                            hAlignString = "right"
                        Case Else
                            hAlignString = "center"
                    End Select
                    themeData.InnerText &= " text-align: " & hAlignString & ";"
                    vAlignString = ""
                    Select Case themeItem.ButtonActive.TextAlignV
                        Case System.Windows.VerticalAlignment.Bottom
                            vAlignString = "bottom"
                        Case System.Windows.VerticalAlignment.Top
                            vAlignString = "top"
                        Case Else
                            vAlignString = "middle"
                    End Select
                    themeData.InnerText &= " vertical-align: " & vAlignString & ";"
                    themeData.InnerText &= " display: table-cell; box-sizing: border-box; -webkit-box-sizing: border-box; -webkit-tap-highlight-color:rgba(0,0,0,0);"
                    themeNode.AppendChild(themeData)
                    xmlProj.SelectSingleNode("//themes").AppendChild(themeNode)
                ' Gauge(False) supplies the inactive state-0 image and Gauge(True) the active
                ' state-1 image. A state without an image still gets a theme element, with empty
                ' CSS.
                Case "gauge"
                    Dim themeNode As XmlElement
                    themeNode = xmlProj.CreateElement("theme")
                    themeNode.SetAttribute("type", "gauge")
                    themeNode.SetAttribute("name", "." & themeItem.Name & "[state='0']")
                    If themeItem.DefaultTheme Then themeNode.SetAttribute("default", "1")
                    Dim themeData As XmlCDataSection = xmlProj.CreateCDataSection("")
                    If Not themeItem.Gauge(False) = "" Then
                        themeData.InnerText &= " background-image: url(" & themeItem.Gauge(False) & ");"
                        imageFiles.Add(themeItem.Gauge(False))
                    End If
                    themeNode.AppendChild(themeData)
                    xmlProj.SelectSingleNode("//themes").AppendChild(themeNode)
                    themeNode = xmlProj.CreateElement("theme")
                    themeNode.SetAttribute("type", "gauge")
                    themeNode.SetAttribute("name", "." & themeItem.Name & "[state='1']")
                    If themeItem.DefaultTheme Then themeNode.SetAttribute("default", "1")
                    themeData = xmlProj.CreateCDataSection("")
                    If Not themeItem.Gauge(True) = "" Then
                        themeData.InnerText &= " background-image: url(" & themeItem.Gauge(True) & ");"
                        imageFiles.Add(themeItem.Gauge(True))
                    End If
                    themeNode.AppendChild(themeData)
                    xmlProj.SelectSingleNode("//themes").AppendChild(themeNode)
                ' Text themes carry only font, colour, shadow and alignment, with no background or
                ' padding.
                Case "text"
                    Dim themeNode As XmlElement
                    themeNode = xmlProj.CreateElement("theme")
                    themeNode.SetAttribute("type", "text")
                    themeNode.SetAttribute("name", "." & themeItem.Name)
                    If themeItem.DefaultTheme Then themeNode.SetAttribute("default", "1")
                    Dim themeData As XmlCDataSection = xmlProj.CreateCDataSection("")
                    If themeItem.Text.TextShadow And themeItem.Text.TextShadowColor.A > 0 Then
                        themeData.InnerText &= " text-shadow: rgba(" & themeItem.Text.TextShadowColor.R & "," & themeItem.Text.TextShadowColor.G & "," & themeItem.Text.TextShadowColor.B & "," & Math.Round(themeItem.Text.TextShadowColor.A / 255, 2).ToString(CultureInfo.InvariantCulture) & ") " & themeItem.Text.TextShadowOffsetH & "px " & themeItem.Text.TextShadowOffsetV & "px " & themeItem.Text.TextShadowBlur & "px;"
                    End If
                    themeData.InnerText &= " color: " & ColorTranslator.ToHtml(Color.FromArgb(themeItem.Text.FontColor.ToArgb())) & ";"
                    themeData.InnerText &= " font-size: " & themeItem.Text.FontSize & "px;"
                    If Not themeItem.Text.FontName = "" Then themeData.InnerText &= " font-name: '" & themeItem.Text.FontName & "';"
                    themeData.InnerText &= " font-family: '" & themeItem.Text.FontFamily & "';"
                    Dim hAlignString As String = ""
                    Select Case themeItem.Text.TextAlignH
                        Case System.Windows.HorizontalAlignment.Left
                            hAlignString = "left"
                        Case System.Windows.HorizontalAlignment.Right
                            hAlignString = "right"
                        Case Else
                            hAlignString = "center"
                    End Select
                    themeData.InnerText &= " text-align: " & hAlignString & ";"
                    Dim vAlignString As String = ""
                    Select Case themeItem.Text.TextAlignV
                        Case System.Windows.VerticalAlignment.Bottom
                            vAlignString = "bottom"
                        Case System.Windows.VerticalAlignment.Top
                            vAlignString = "top"
                        Case Else
                            vAlignString = "middle"
                    End Select
                    themeData.InnerText &= " vertical-align: " & vAlignString & ";"
                    If (themeItem.Text.FontStyle And FontStyle.Bold) = FontStyle.Bold _
                        Or themeItem.Text.FontStyleName.Contains("Bold") Then
                        themeData.InnerText &= " font-weight: bold;"
                    Else
                        themeData.InnerText &= " font-weight: normal;"
                    End If
                    If (themeItem.Text.FontStyle And FontStyle.Italic) = FontStyle.Italic _
                        Or themeItem.Text.FontStyleName.Contains("Italic") Then
                        themeData.InnerText &= " font-style: italics;"
                    Else
                        themeData.InnerText &= " font-style: none;"
                    End If
                    If (themeItem.Text.FontStyle And FontStyle.Underline) = FontStyle.Underline Then
                        themeData.InnerText &= " text-decoration: underline;"
                    Else
                        themeData.InnerText &= " text-decoration: none;"
                    End If
                    themeData.InnerText &= " display: table-cell;"
                    themeNode.AppendChild(themeData)
                    xmlProj.SelectSingleNode("//themes").AppendChild(themeNode)
                Case "input"
                    Dim themeNode As XmlElement
                    themeNode = xmlProj.CreateElement("theme")
                    themeNode.SetAttribute("type", "input")
                    themeNode.SetAttribute("name", "." & themeItem.Name)
                    If themeItem.DefaultTheme Then themeNode.SetAttribute("default", "1")
                    Dim themeData As XmlCDataSection = xmlProj.CreateCDataSection("")
                    ' Background colour is skipped when the input is marked transparent or has no
                    ' colour set. The border width is always written, even when it is 0.
                    If Not (themeItem.Input.BGTransparent Or themeItem.Input.BGColor = Nothing) Then themeData.InnerText &= " background-color: " & ColorTranslator.ToHtml(Color.FromArgb(themeItem.Input.BGColor.ToArgb())) & ";"
                    themeData.InnerText &= " border-width: " & themeItem.Input.BorderSize & "px;"
                    If Not (themeItem.Input.BorderColor = Nothing) Then themeData.InnerText &= " border-color: " & ColorTranslator.ToHtml(Color.FromArgb(themeItem.Input.BorderColor.ToArgb())) & ";"
                    themeData.InnerText &= " color: " & ColorTranslator.ToHtml(themeItem.Input.FontColor) & ";"
                    themeData.InnerText &= " font-size: " & themeItem.Input.FontSize & "px;"
                    If Not themeItem.Input.FontName = "" Then themeData.InnerText &= " font-name: '" & themeItem.Input.FontName & "';"
                    themeData.InnerText &= " font-family: '" & themeItem.Input.FontFamily.ToString & "';"
                    ' The alignment enum name is lowercased directly, so Left gives "left" and
                    ' Right gives "right".
                    themeData.InnerText &= " text-align: " & themeItem.Input.TextAlignH.ToString.ToLower & ";"
                    ' Center is renamed to "middle", the valid CSS keyword. Other vertical
                    ' alignments are written as their lowercased enum names, such as "top" or
                    ' "bottom".
                    If themeItem.Input.TextAlignV = System.Windows.VerticalAlignment.Center Then
                        themeData.InnerText &= " vertical-align: middle;"
                    Else
                        themeData.InnerText &= " vertical-align: " & themeItem.Input.TextAlignV.ToString.ToLower & ";"
                    End If
                    If (themeItem.Input.FontStyle And FontStyle.Bold) = FontStyle.Bold Then
                        themeData.InnerText &= " font-weight: bold;"
                    Else
                        themeData.InnerText &= " font-weight: normal;"
                    End If
                    If (themeItem.Input.FontStyle And FontStyle.Italic) = FontStyle.Italic Then
                        themeData.InnerText &= " font-style: italics;"
                    Else
                        themeData.InnerText &= " font-style: none;"
                    End If
                    If (themeItem.Input.FontStyle And FontStyle.Underline) = FontStyle.Underline Then
                        themeData.InnerText &= " text-decoration: underline;"
                    Else
                        themeData.InnerText &= " text-decoration: none;"
                    End If
                    themeData.InnerText &= " display: table-cell;"
                    themeNode.AppendChild(themeData)
                    xmlProj.SelectSingleNode("//themes").AppendChild(themeNode)
            End Select
        Next

        ' add tokens
        If Tokens.Count Then
            If xmlProj.SelectSingleNode("//tokens") Is Nothing Then
                xmlProj.SelectSingleNode("/gui").AppendChild(xmlProj.CreateElement("tokens"))
            End If
            For Each Token As Token In Tokens
                Dim tokenNode As XmlElement
                tokenNode = xmlProj.CreateElement("token")
                tokenNode.SetAttribute("name", Token.Name)
                tokenNode.SetAttribute("value", Token.Value)
                If Token.Persist Then tokenNode.SetAttribute("persist", "1")
                xmlProj.SelectSingleNode("//tokens").AppendChild(tokenNode)
            Next
        End If

        ' add scripts
        If Scripts.Count Then
            If xmlProj.SelectSingleNode("//scripts") Is Nothing Then
                xmlProj.SelectSingleNode("/gui").AppendChild(xmlProj.CreateElement("scripts"))
            End If
            For Each scriptName As String In Scripts
                Dim jsNode As XmlElement
                jsNode = xmlProj.CreateElement("script")
                jsNode.SetAttribute("name", scriptName.Replace("\", "/"))
                xmlProj.SelectSingleNode("//scripts").AppendChild(jsNode)
                If Not scriptName.StartsWith("http://") Then
                    If File.Exists(CommonCode.currentProject.ImagePath.FullName & "\" & scriptName) Then
                        'Included only if script is not a URI
                        imageFiles.Add(scriptName)
                    End If
                End If
            Next
        End If

        ' add folders, so that empty ones are kept too
        If FolderList.Count Then
            If xmlProj.SelectSingleNode("//folders") Is Nothing Then
                xmlProj.SelectSingleNode("/gui").AppendChild(xmlProj.CreateElement("folders"))
            End If
            For Each folderItem As Folder In FolderList
                Dim folderNode As XmlElement = xmlProj.CreateElement("folder")
                folderNode.InnerText = folderItem.Name
                xmlProj.SelectSingleNode("//folders").AppendChild(folderNode)
            Next
        End If

        ' add each page
        For Each pageObject As Page In PageList
            Dim pageNode As XmlElement = Nothing
            pageNode = xmlProj.SelectSingleNode("//page[@name='" & pageObject.Name & "']")
            If pageNode Is Nothing Then
                pageNode = xmlProj.CreateElement("page")
                pageNode.SetAttribute("name", pageObject.Name)
                pageNode.SetAttribute("folder", pageObject.Folder)
                pageNode.SetAttribute("j", pageObject.Join)
                pageNode.SetAttribute("tags", pageObject.Tags)
                pageNode.SetAttribute("transition", pageObject.Transition)
                pageNode.SetAttribute("subtype", pageObject.TransitionSubtype)
                pageNode.SetAttribute("time", pageObject.TransitionTime.ToString(CultureInfo.InvariantCulture))

                'Set ease attribute
                Dim easeString As String = ""
                If pageObject.TransitionEaseIn Then easeString = "easeIn"
                If pageObject.TransitionEaseOut Then
                    If easeString <> "" Then
                        easeString &= "EaseOut"
                    Else
                        easeString = "easeOut"
                    End If
                End If
                pageNode.SetAttribute("ease", easeString)

                If pageObject.StartUp Then pageNode.SetAttribute("start", "1")
                xmlProj.SelectSingleNode("//gui").AppendChild(pageNode)
            End If

            'Create page child node, either portrait or landscape
            Dim ParentNode As XmlElement = xmlProj.CreateElement(pageObject.Orientation)
            If Not pageObject.Theme Is Nothing Then ParentNode.SetAttribute("t", pageObject.Theme.Name)
            SaveGestures(xmlProj, ParentNode, Nothing, pageObject)

            ' add page timers
            For Each T As PageTimer In pageObject.Timers
                Dim timerNode As XmlElement = xmlProj.CreateElement("timer")
                timerNode.SetAttribute("j", T.Join)
                timerNode.SetAttribute("tags", T.Tags)
                timerNode.SetAttribute("interval", T.Interval)
                If T.RepeatCount > 0 Then timerNode.SetAttribute("repeatCount", T.RepeatCount)
                If Not T.Command Is Nothing Then
                    Dim commandNode As XmlElement = xmlProj.CreateElement("command")
                    commandNode.InnerText = T.Command.Name
                    timerNode.AppendChild(commandNode)
                ElseIf Not T.Macro Is Nothing Then
                    Dim macroNode As XmlElement = xmlProj.CreateElement("macro")
                    macroNode.InnerText = T.Macro.Name
                    timerNode.AppendChild(macroNode)
                End If
                ParentNode.AppendChild(timerNode)
            Next

            ' create the page content
            BuildXML(xmlProj, ParentNode, pageObject.Order, imageFiles)

            pageNode.AppendChild(ParentNode)
        Next

        ' add each subpage
        For Each subpageObject As Subpage In SubpageList
            Dim subpageNode As XmlElement = xmlProj.CreateElement("subpage")
            subpageNode.SetAttribute("name", subpageObject.Name)
            subpageNode.SetAttribute("folder", subpageObject.Folder)
            subpageNode.SetAttribute("w", subpageObject.Width)
            subpageNode.SetAttribute("h", subpageObject.Height)
            subpageNode.SetAttribute("clip", CommonCode.BooleanToInt(subpageObject.Clip))
            subpageNode.SetAttribute("tags", subpageObject.Tags)
            If Not subpageObject.Theme Is Nothing Then subpageNode.SetAttribute("t", subpageObject.Theme.Name)
            xmlProj.SelectSingleNode("//gui").AppendChild(subpageNode)

            If Not subpageObject.Theme Is Nothing Then subpageNode.SetAttribute("t", subpageObject.Theme.Name)
            SaveGestures(xmlProj, subpageNode, Nothing, subpageObject)

            ' add page timers
            For Each T As PageTimer In subpageObject.Timers
                Dim timerNode As XmlElement = xmlProj.CreateElement("timer")
                timerNode.SetAttribute("j", T.Join)
                timerNode.SetAttribute("tags", T.Tags)
                timerNode.SetAttribute("interval", T.Interval)
                If T.RepeatCount > 0 Then timerNode.SetAttribute("repeatCount", T.RepeatCount)
                If Not T.Command Is Nothing Then
                    Dim commandNode As XmlElement = xmlProj.CreateElement("command")
                    commandNode.InnerText = T.Command.Name
                    timerNode.AppendChild(commandNode)
                ElseIf Not T.Macro Is Nothing Then
                    Dim macroNode As XmlElement = xmlProj.CreateElement("macro")
                    macroNode.InnerText = T.Macro.Name
                    timerNode.AppendChild(macroNode)
                End If
                subpageNode.AppendChild(timerNode)
            Next

            ' create the page content
            BuildXML(xmlProj, subpageNode, subpageObject.Order, imageFiles)
        Next

        ' An empty fileName writes back to the current project file; any other name goes to the
        ' Save As branch below.
        If fileName = "" Then
            If Encrypted Or Encrypt Then
                ' The encrypted output adds ".enc" unless the path already ends with it. Example:
                ' "proj.gui" becomes "proj.gui.enc". The whole XML text is encrypted with the
                ' shared key and IV and written as raw bytes.
                Dim encFile As New FileStream(IIf(m_Filename.FullName.EndsWith(".enc"), m_Filename.FullName, m_Filename.FullName & ".enc"), FileMode.Create)
                Dim encData() As Byte = encryptStringAES(xmlProj.OuterXml, CommonCode.AESKey, CommonCode.AESIV)
                encFile.Write(encData, 0, encData.Length)
                encFile.Close()
                Saved = True
            Else
                If AutoSave Then
                    Try
                        ' The autosave path replaces the last three characters of the file name
                        ' with "asv". Example: "proj.gui" becomes "proj.asv". Errors are only
                        ' logged, and Saved is left unchanged.
                        xmlProj.Save(m_Filename.FullName.Substring(0, m_Filename.FullName.Length - 3) & "asv")
                    Catch ex As Exception
                        WriteToLog("ERROR AUTO SAVING: " & ex.ToString, True)
                    End Try
                Else
                    ' Only this plain save adopts the built document as m_XML before writing it as
                    ' UTF-8. The file is overwritten, not appended to. A failure shows a message
                    ' and sets Saved to False, but execution still reaches the Return True below.
                    m_XML = xmlProj
                    Try
                        Using objWriter As New StreamWriter(m_Filename.FullName, False, Encoding.UTF8)
                            m_XML.Save(objWriter)
                        End Using
                        Saved = True
                    Catch ex As Exception
                        MsgBox("An unexpected network error occurred when trying to save the project. Please try again." & Environment.NewLine & "If the problem persists, please try saving the project to a local folder on your PC.")
                        Saved = False
                    End Try
                End If
            End If
        Else
            ' An encrypted project is saved under the given name exactly, with no ".enc" added,
            ' and only after the user confirms.
            If Encrypted Then
                If MsgBox("Warning: 'Saving As' copies the encrypted GUI file and all associated assets (images, sounds, etc) to the new location. Any existing files will be overwritten." & Environment.NewLine & "Are you sure you want to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Dim encFile As New FileStream(fileName, FileMode.Create)
                    Dim encData() As Byte = encryptStringAES(xmlProj.OuterXml, CommonCode.AESKey, CommonCode.AESIV)
                    encFile.Write(encData, 0, encData.Length)
                    encFile.Close()

                    Dim fiSave As New FileInfo(fileName)
                    ' Assets are copied only when the new file sits in a different folder. Each
                    ' asset goes to the same relative path under the new folder, with directories
                    ' created as needed. Missing sources are logged and skipped.
                    If Not fiSave.DirectoryName = FileInfo.DirectoryName Then
                        For Each imageFile As String In imageFiles
                            ' copy images, etc
                            If File.Exists(FileInfo.DirectoryName & "\" & imageFile) Then
                                Dim fi As New FileInfo(fileName)
                                Dim imageOutput As String = fi.DirectoryName & "\" & imageFile
                                ' No @2x files are copied in this branch.
                                Directory.CreateDirectory(Path.GetDirectoryName(imageOutput))
                                File.Copy(FileInfo.DirectoryName & "\" & imageFile, imageOutput, True)
                            Else
                                WriteToLog("Not Found: " & FileInfo.DirectoryName & "\" & imageFile, True)
                            End If
                        Next
                    End If
                End If
            Else
                ' After confirmation, the plain Save As writes the XML to fileName and then copies
                ' assets the same way as the encrypted branch, plus any matching "@2x" variants.
                If MsgBox("Warning: 'Saving As' copies the GUI file and all associated assets (images, sounds, etc) to the new location. Any existing files will be overwritten." & Environment.NewLine & "Are you sure you want to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    xmlProj.Save(fileName)

                    Dim fiSave As New FileInfo(fileName)
                    If Not fiSave.DirectoryName = FileInfo.DirectoryName Then
                        'Add @2x images
                        For Each imageFile As String In imageFiles
                            ' copy images, etc
                            Dim fit As FileInfo
                            If File.Exists(FileInfo.DirectoryName & "\" & imageFile) Then
                                Dim fi As New FileInfo(fileName)
                                Dim imageOutput As String = fi.DirectoryName & "\" & imageFile
                                fit = New FileInfo(imageOutput)
                                If Not Directory.Exists(fit.DirectoryName) Then Directory.CreateDirectory(fit.DirectoryName)
                                File.Copy(FileInfo.DirectoryName & "\" & imageFile, fit.FullName, True)
                            Else
                                WriteToLog("Not Found: " & FileInfo.DirectoryName & "\" & imageFile, True)
                            End If
                            Dim hdFileName As String = FileInfo.DirectoryName & "\" & imageFile
                            Dim hdFile As String = Path.GetDirectoryName(hdFileName) & "\" & Path.GetFileNameWithoutExtension(hdFileName) & "@2x" & Path.GetExtension(hdFileName)
                            Dim fiAt As New FileInfo(fileName) ' project file path/filename
                            Dim hdFileOutput As String = fiAt.DirectoryName & "\" & hdFile.Substring(hdFile.IndexOf(currentProject.ImagePath.FullName) + (currentProject.ImagePath.FullName.Length + 1)) ' write as imagepath
                            If File.Exists(hdFile) Then
                                fit = New FileInfo(hdFileOutput)
                                If Not Directory.Exists(fit.DirectoryName) Then Directory.CreateDirectory(fit.DirectoryName)
                                File.Copy(hdFile, fit.FullName, True)
                            End If
                        Next
                    End If
                Else
                    ' Declining the plain Save As discards both the built copy and m_XML and
                    ' returns False without writing anything.
                    xmlProj = Nothing
                    m_XML = Nothing
                    Return False
                End If
            End If
        End If
        ' m_XML is cleared on every path that reaches here. A later Save therefore starts from an
        ' empty document unless the project is loaded again.
        xmlProj = Nothing
        m_XML = Nothing
        Return True
' Reached only through the GoTo in the properties Catch; nothing has been written to disk at that
' point.
ExitFalse:
        Return False
    End Function

#End Region
End Class
