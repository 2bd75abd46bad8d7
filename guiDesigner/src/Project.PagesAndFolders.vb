' Manages a project's pages, subpages, folders, gestures and themes, and writes gestures out as
' XML. Each page exists as a portrait and a landscape Page with the same name. Page and subpage
' names share one namespace, checked without regard to case. Most methods that change the project
' call SaveSnapshot afterwards so the change becomes one undo step. Objects point to themes and
' flip targets by name, so renaming a page or replacing a theme walks every page's objects to
' update those references.
Imports System.Text.RegularExpressions
Imports System.Xml
Imports QuameDex

Partial Public Class Project
    Implements IComparable

#Region "Variables"
#End Region

#Region "Functions"

    ''' <summary>
    ''' Gestures come from guiObj if it is given, otherwise from pageObj; with neither, nothing is
    ''' written. A gesture with an empty ActionList gets no element at all, so only gestures that do
    ''' something are written.
    ''' </summary>
    Public Sub SaveGestures(ByVal xmlDoc As XmlDocument, ByVal parentNode As XmlElement, Optional guiObj As GUIObject = Nothing, Optional pageObj As Page = Nothing)
        Dim gestureList As New List(Of Gesture)
        If guiObj IsNot Nothing Then
            gestureList.AddRange(guiObj.Gestures)
        ElseIf pageObj IsNot Nothing Then
            gestureList.AddRange(pageObj.Gestures)
        End If
        For Each gt As Gesture In gestureList
			Dim gestureNode As XmlElement
            If gt.ActionList.Count <> 0 Then
                gestureNode = xmlDoc.CreateElement("gesture")
                gestureNode.SetAttribute("name", gt.Name)
                ' Only Swipe gestures get a direction attribute; Pinch is written as "pinch" and
                ' never gets one.
                If gt.GestureType = Gesture.GestureTypeEnum.Pinch Then
                    gestureNode.SetAttribute("type", "pinch")
                Else
                    gestureNode.SetAttribute("type", gt.GestureType.ToString.ToLower)
                    If gt.GestureType = Gesture.GestureTypeEnum.Swipe Then
                        gestureNode.SetAttribute("direction", gt.GestureDirection.ToString.ToLower)
                    End If
                End If

                ' Pinch and Rotate write neither taps nor touches, Swipe writes only touches, and
                ' other types write both; for example, a double tap with one finger gives taps="2"
                ' touches="1".
                If Not gt.GestureType = Gesture.GestureTypeEnum.Pinch And Not gt.GestureType = Gesture.GestureTypeEnum.Rotate Then
                    If Not gt.GestureType = Gesture.GestureTypeEnum.Swipe Then gestureNode.SetAttribute("taps", gt.Taps)
                    gestureNode.SetAttribute("touches", gt.Touches)
                End If

                For Each ga As GestureAction In gt.ActionList
                    Dim actionNode As XmlElement = xmlDoc.CreateElement("action")
                    actionNode.SetAttribute("phase", ga.Phase.ToString.ToLower)
                    ' Optional attributes are written only when they hold a value, so a zero
                    ' delay, empty flip, missing command or macro, or empty script leaves that
                    ' attribute out.
                    If ga.Delay <> 0 Then actionNode.SetAttribute("delay", ga.Delay)
                    If Not ga.PageFlip = "" Then actionNode.SetAttribute("flip", ga.PageFlip)
                    If ga.Command IsNot Nothing Then actionNode.SetAttribute("command", ga.Command.Name)
                    If ga.Macro IsNot Nothing Then actionNode.SetAttribute("macro", ga.Macro.Name)
                    If ga.Script <> Nothing Then actionNode.SetAttribute("js", ga.Script)
                    If ga.Join > 0 Then
                        ' The join is stored as the character GetDataTypeChar returns for
                        ' JoinType, followed by the join number; join 12 becomes that character
                        ' then "12".
                        actionNode.SetAttribute("j", GestureAction.GetDataTypeChar(ga.JoinType) & ga.Join)
                    End If
                    If Not ga.Token = "" Then
                        actionNode.SetAttribute("token", ga.Token)
                        actionNode.SetAttribute("target", GestureAction.GetTargetTypeChar(ga.TokenTarget) & ga.TokenTargetJoin)
                    End If
                    ' A value is written whenever the action sets a join or a token, because
                    ' either one needs something to send.
                    If ga.Join > 0 Or Not ga.Token = "" Then actionNode.SetAttribute("value", ga.Value)
                    ' Transition details are written only for a real transition; an empty string
                    ' or "None" leaves out transition, subtype, time and ease together.
                    If Not ga.Transition = "" And Not ga.Transition = "None" Then
                        actionNode.SetAttribute("transition", ga.Transition)
                        ' A subtype of "None" is never written as its name.
                        If Not ga.TransitionSubtype = "None" Then
                            actionNode.SetAttribute("subtype", ga.TransitionSubtype)
                        Else
                            actionNode.SetAttribute("subtype", Nothing)
                        End If
                        ' The invariant culture keeps the decimal point a period on every locale,
                        ' so a time of half a second is always written as "0.5".
                        actionNode.SetAttribute("time", ga.TransitionTime.ToString(Globalization.CultureInfo.InvariantCulture))
                        ' Both flags give "easeInEaseOut", only EaseIn gives "easeIn", only
                        ' EaseOut gives "easeOut", and neither still writes an empty ease
                        ' attribute.
                        Dim ease As String = ""
                        If ga.TransitionEaseIn Then
                            ease = "easeIn"
                        End If
                        If ga.TransitionEaseOut Then
                            If Not ease = "" Then
                                ease = ease & "EaseOut"
                            Else
                                ease = "easeOut"
                            End If
                        End If
                        actionNode.SetAttribute("ease", ease)
                    End If
                    gestureNode.AppendChild(actionNode)
                Next
                parentNode.AppendChild(gestureNode)
            End If
        Next

    End Sub

	''' <summary>
	''' The name is trimmed and must not be blank. It is refused only when a different project
	''' already has it, so renaming a project to its own name succeeds.
	''' </summary>
	Public Function Rename(ByVal newName As String) As Boolean
		newName = newName.Trim
		If newName = "" Then Return False
		If frmMain.GetProject(newName) IsNot Nothing AndAlso frmMain.GetProject(newName) IsNot Me Then Return False
		m_Name = newName
		Me.SaveSnapshot("Rename Project")
		Return True
	End Function

	''' <summary>
	''' An asterisk after the file name shows that the project has unsaved changes.
	''' </summary>
	Public Function GetAppTitle() As String
		If Not Me.Saved Then
			Return CommonCode.AppName & " - " & Me.FileName & "*"
		Else
			Return CommonCode.AppName & " - " & Me.FileName
		End If
	End Function

    ''' <summary>
    ''' The name is made alphanumeric and then made unique, first against portrait pages and then
    ''' against subpages. If "Home" exists it becomes "Home_copy", then "Home_copy1", "Home_copy2",
    ''' and so on. One counter is shared by both loops. The result holds the portrait page at index
    ''' 0 and the landscape page at index 1, both sized from the project's size for that
    ''' orientation.
    ''' </summary>
    Public Function AddPage(ByVal pageName As String, Optional ByVal startPage As Boolean = False, Optional doSave As Boolean = True) As Page()
        Dim i As Integer = 1
        pageName = CommonCode.MakeAlphaNumeric(pageName)
        While GetPage(pageName, "portrait") IsNot Nothing
            If pageName.Contains("_copy") Then
                pageName = pageName.Substring(0, pageName.LastIndexOf("_copy")) & "_copy" & i
                i += 1
            Else
                pageName &= "_copy"
            End If
        End While
        While GetSubpage(pageName) IsNot Nothing
            If pageName.Contains("_copy") Then
                pageName = pageName.Substring(0, pageName.LastIndexOf("_copy")) & "_copy" & i
                i += 1
            Else
                pageName &= "_copy"
            End If
        End While

        Dim thePages(1) As Page

        thePages(0) = New Page(pageName, "portrait", Me)
        thePages(0).StartUp = startPage
        thePages(0).Width = Me.Width("portrait")
        thePages(0).Height = Me.Height("portrait")
        Me.PageList.Add(thePages(0))

        thePages(1) = New Page(pageName, "landscape", Me)
        thePages(1).StartUp = startPage
        thePages(1).Width = Me.Width("landscape")
        thePages(1).Height = Me.Height("landscape")
        Me.PageList.Add(thePages(1))

		If doSave Then Me.SaveSnapshot("Add Page")
        Return thePages
    End Function
    ''' <summary>
    ''' Uses the same renaming as AddPage, so a subpage never takes the name of a page or of another
    ''' subpage. Unlike a page, a subpage has one orientation and takes its size from the caller.
    ''' </summary>
    Public Function AddSubpage(ByVal pageName As String, ByVal theWidth As Integer, ByVal theHeight As Integer, Optional doSave As Boolean = True, Optional ThemeLibrary As Boolean = False) As Subpage
        Dim i As Integer = 1
        pageName = CommonCode.MakeAlphaNumeric(pageName)
        While GetPage(pageName, "portrait") IsNot Nothing
            If pageName.Contains("_copy") Then
                pageName = pageName.Substring(0, pageName.LastIndexOf("_copy")) & "_copy" & i
                i += 1
            Else
                pageName &= "_copy"
            End If
        End While
        While GetSubpage(pageName) IsNot Nothing
            If pageName.Contains("_copy") Then
                pageName = pageName.Substring(0, pageName.LastIndexOf("_copy")) & "_copy" & i
                i += 1
            Else
                pageName &= "_copy"
            End If
        End While


        Dim thePage As Subpage

		thePage = New Subpage(pageName, Me, theWidth, theHeight)

        SubpageList.Add(thePage)
        ' New subpages start out not interactive.
        thePage.Interactive = False

        Return thePage

    End Function
    ''' <summary>
    ''' The name is trimmed, and a blank name gives Nothing. With IgnoreDuplicates, an existing name
    ''' also gives Nothing instead of a numbered copy.
    ''' </summary>
    Public Function AddFolder(Optional newName As String = "New Folder", Optional IgnoreDuplicates As Boolean = False) As Folder
        newName = newName.Trim
        If newName = "" Then Return Nothing
        If IgnoreDuplicates AndAlso currentProject.GetFolder(newName) IsNot Nothing Then Return Nothing

        Dim addOnInt As Integer = 1
        Dim tempFolderName As String = newName

        ' Captures any trailing digits so that a taken name keeps counting up from its own number
        ' instead of gaining a second number.
        Dim addOnReg As New Regex("^(.*?)(\d+)$")

        ' "New Folder" becomes "New Folder 1" and then "New Folder 2". For "Folder5" the first
        ' pass reads 5 and sets the counter to 6, giving "Folder6" and then "Folder7".
        While currentProject.GetFolder(tempFolderName) IsNot Nothing
            If addOnReg.Matches(tempFolderName).Count <> 0 Then
                ' The captured digit string plus 1 is converted to a number by late binding, so
                ' "5" gives 6.
                If addOnInt = 1 Then addOnInt = addOnReg.Matches(tempFolderName)(0).Groups(2).Value + 1
                tempFolderName = addOnReg.Matches(tempFolderName)(0).Groups(1).Value & addOnInt
            Else
                tempFolderName = newName & " " & addOnInt
            End If
            addOnInt += 1
        End While

        Dim newFolder As Folder = New Folder(tempFolderName)
        FolderList.Add(newFolder)

        Return newFolder

    End Function
    ''' <summary>
    ''' Blank names, "None" and "Return" are refused, as is any name already used by a page or a
    ''' subpage. With checking set, the method only validates the name and returns True without
    ''' changing anything.
    ''' </summary>
    Public Function RenamePage(ByVal oldName As String, ByVal newName As String, Optional checking As Boolean = False) As Boolean

        newName = newName.Trim
        If newName = "" Or newName = "None" Or newName = "Return" Then Return False

        If GetPage(newName, "portrait") IsNot Nothing Or GetSubpage(newName) IsNot Nothing Then
            Return False
        End If

        If checking Then Return True
		For Each thePage As Page In Me.PageList
			' Among page objects, only a button's Flip and the gesture actions of images are moved
			' to the new name. Gestures on the page itself are handled below.
			For Each o As Object In thePage.Order
				If TypeOf o Is GUIButton Then
					Dim button As GUIButton = CType(o, GUIButton)
					If button.Flip = oldName Then button.Flip = newName
				ElseIf TypeOf o Is GUIImage Then
					' The object is declared as Object, so Gestures is reached by late binding.
					For Each gt As Gesture In o.Gestures
						For Each ga As GestureAction In gt.ActionList
							If ga.PageFlip = oldName Then ga.PageFlip = newName
						Next
					Next
				End If
			Next
			For Each gt As Gesture In thePage.Gestures
				For Each ga As GestureAction In gt.ActionList
					If ga.PageFlip = oldName Then ga.PageFlip = newName
				Next
			Next
		Next

		' Both orientations of oldName must exist, because the result of each GetPage call is used
		' without a null check.
		Dim p As Page = GetPage(oldName, "portrait")
        p.Name = newName
		If p.Form IsNot Nothing Then p.ChangeTitle(newName)

        p = GetPage(oldName, "landscape")
        p.Name = newName
		If p.Form IsNot Nothing Then p.ChangeTitle(newName)


        Me.SaveSnapshot("Rename Page")
        Return True

    End Function

    ''' <summary>
    ''' Refuses blank names and names already used by a subpage or page. If oldName matches no
    ''' subpage, nothing is renamed, but a snapshot is still taken and True is returned.
    ''' </summary>
    Public Function RenameSubpage(ByVal oldName As String, ByVal newName As String) As Boolean
        newName = newName.Trim
        If newName = "" Then Return False

        If GetSubpage(newName) IsNot Nothing Or GetPage(newName, "portrait") IsNot Nothing Then
            Return False
        End If

        Dim p As Subpage = GetSubpage(oldName)
        If p IsNot Nothing Then
            p.Name = newName
			If p.Form IsNot Nothing Then p.ChangeTitle(newName)
        End If
        Me.SaveSnapshot("Rename Subpage")
        Return True

    End Function

	''' <summary>
	''' Rename a Folder
	''' </summary>
	''' <param name="oldName">String - The original Folder name</param>
	''' <param name="newName">String - The new Folder name</param>
	''' <param name="checking">Boolean - True if just checking if the Folder exists</param>
	''' <returns>Boolean - The result is True if the Folder was renamed, False otherwise</returns>
	Public Function RenameFolder(ByVal oldName As String, ByVal newName As String, Optional checking As Boolean = False) As Boolean

		' Pages and subpages refer to a folder by its name string, so each one is moved by an
		' exact, case-sensitive match against oldName, unlike the case-insensitive GetFolder
		' check.
		newName = newName.Trim
		If newName = "" Then Return False

		If GetFolder(newName) IsNot Nothing Then Return False

		If checking Then Return True

		For Each thePage As Page In Me.PageList
			If thePage.Folder = oldName Then
				thePage.Folder = newName
			End If
		Next
		For Each theSubpage As Subpage In Me.SubpageList
			If theSubpage.Folder = oldName Then
				theSubpage.Folder = newName
			End If
		Next

		Me.SaveSnapshot("Rename Folder")
		Return True

	End Function

    'Removes the flag "StartUp" from all pages except for the page that is provided
    Public Sub SetStartPage(ByVal thePage As Page)

        ' Both orientations are in PageList, so each start page's tree node is found and reset to
        ' icon index 2 once for each orientation. Passing Nothing leaves the project with no start
        ' page.
        For Each p As Page In Me.PageList
            If p.StartUp Then
                frmMain.FindNode(p.Name, Nothing).OpenImgIndex = 2
                frmMain.FindNode(p.Name, Nothing).ClosedImgIndex = 2
                frmMain.FindNode(p.Name, Nothing).NoChildrenImgIndex = 2
                p.StartUp = False
            End If
        Next

        ' Both orientations are flagged so that the start page is the same whichever way the
        ' device is turned.
        If thePage IsNot Nothing Then
            GetPage(thePage.Name, "portrait").StartUp = True
            GetPage(thePage.Name, "landscape").StartUp = True
            frmMain.FindNode(thePage.Name, Nothing).OpenImgIndex = 7
            frmMain.FindNode(thePage.Name, Nothing).ClosedImgIndex = 7
            frmMain.FindNode(thePage.Name, Nothing).NoChildrenImgIndex = 7
        End If
    End Sub

    ''' <summary>
    ''' Uses the page passed in, or looks it up by name and orientation. Because thePage is ByRef,
    ''' the caller's variable receives the page that was looked up. The form size comes from the
    ''' project's size for that orientation.
    ''' </summary>
    Public Function CreatePageForm(ByVal pageName As String, Optional ByVal Orientation As String = "portrait", Optional ByRef thePage As Page = Nothing) As PageForm
        If thePage Is Nothing Then thePage = GetPage(pageName, Orientation)
        Return thePage.CreateForm(Me.Width(Orientation), Me.Height(Orientation))
    End Function

    Public Function CreateSubpageForm(ByVal pageName As String, Optional ByRef thePage As Subpage = Nothing) As PageForm
        If thePage Is Nothing Then thePage = GetSubpage(pageName)
        ' Subpages use their own width and height instead of the project's.
        Dim theform As PageForm = thePage.CreateForm(thePage.Width, thePage.Height)
        ' An empty Size sets the minimum to 0 by 0, so small subpages are not kept at a larger
        ' minimum size.
        thePage.Form.MinimumSize = New Drawing.Size
        Return theform
    End Function

    Public Sub ClosePages()
        For Each p As Page In Me.PageList
            p.ForceClose()
        Next

        For Each p As Subpage In Me.SubpageList
            p.ForceClose()
        Next
    End Sub

    'Get a page from our project based on title.
    Public Function GetPage(ByVal pageName As String, Optional ByVal Orientation As String = "portrait") As Page
        ' Names and orientations are compared in lower case, and the first match is returned.
        For Each p As Page In Me.PageList
            If p.Name.ToLower = pageName.ToLower And p.Orientation.ToLower = Orientation.ToLower Then
                Return p
            End If
        Next
        Return Nothing
    End Function
    Public Function GetSubpage(ByVal pageName As String) As Subpage
        For Each p As Subpage In Me.SubpageList
            If p.Name.ToLower = pageName.ToLower Then
                Return p
            End If
        Next
        Return Nothing
    End Function
    Public Function GetFolder(ByVal folderName As String) As Folder
        For Each p As Folder In Me.FolderList
            If p.Name.ToLower = folderName.ToLower Then
                Return p
            End If
        Next
        Return Nothing
    End Function

    Public Sub DeletePage(ByVal pageName As String)

        ' Both orientations must exist. Each one has its form closed before it is removed from
        ' m_Pages.
        Dim thePage As Page = GetPage(pageName, "portrait")
        thePage.ForceClose()
        m_Pages.Remove(thePage)
        thePage = GetPage(pageName, "landscape")
        thePage.ForceClose()
        m_Pages.Remove(thePage)
        Me.SaveSnapshot("Delete Page")
    End Sub
    Public Sub DeleteSubpage(ByVal pageName As String)

        ' Besides removing the subpage, every page drops its embedded copy of it and every list
        ' slot that points to it, so nothing is left holding a deleted subpage.
        Dim thePage As Subpage = GetSubpage(pageName)
        If thePage IsNot Nothing Then
            thePage.ForceClose()
            m_Subpages.Remove(thePage)

            For Each p As Page In Me.PageList
                Dim sp As GUISubpage = p.GetSubpage(pageName)

                If sp IsNot Nothing Then
                    ' The embedded object is deselected before it is removed from the page's Order
                    ' and SubpageList.
                    sp.ObjSelected = False
                    p.Order.Remove(sp)
                    p.SubpageList.Remove(sp)
                End If
                For Each l As GUIList In p.GetLists(pageName)
                    If l.HeaderSubpage Is thePage Then
                        l.HeaderSubpage = Nothing
                    End If
                    If l.TitleSubpage Is thePage Then
                        l.TitleSubpage = Nothing
                    End If
                    If l.ContentSubpage Is thePage Then
                        l.ContentSubpage = Nothing
                    End If
                    If l.FooterSubpage Is thePage Then
                        l.FooterSubpage = Nothing
                    End If
                    l.UpdateUI()
                Next
            Next

            ' Every tree node with the subpage's name is removed, not just the first one found.
            For Each n As Syncfusion.Windows.Forms.Tools.TreeNodeAdv In frmMain.FindNodesByName(thePage.Name, Nothing)
                n.Remove()
            Next

        End If
        ' The snapshot is taken even when no subpage had the given name.
        Me.SaveSnapshot("Delete Subpage")
    End Sub

    Public Function AddTheme(p As Project, themeName As String, themeType As String, themeData As String, Optional ByVal themeState As Boolean = False, Optional SaveUndo As Boolean = True) As Theme
        ' Appends without checking for a theme of the same name, so duplicates are possible
        ' through this overload.
        Dim newTheme As New Theme(p, themeName, themeType, themeData, themeState)
        m_Themes.Add(newTheme)
        If SaveUndo Then Me.SaveSnapshot("Add Theme")
        Return newTheme
    End Function

    ''' <summary>
    ''' The first theme with the same (case-sensitive) name decides the result. With Overwrite it is
    ''' replaced in place at the index counted so far; without Overwrite the method returns False
    ''' and the list is unchanged. If no name matches, the theme is appended.
    ''' </summary>
    Public Function AddTheme(ByVal theTheme As Theme, Optional ByVal Overwrite As Boolean = False) As Boolean
        Dim index As Integer = 0
        Dim exists As Boolean = False
		For Each t As Theme In Me.ThemeList
			If t.Name = theTheme.Name And Overwrite Then
				exists = True
				Exit For
			End If
			If t.Name = theTheme.Name Then
				Return False
			End If
			index += 1
		Next
		If exists Then
			Me.ThemeList(index) = theTheme
		Else
			Me.ThemeList.Add(theTheme)
		End If
		Return True
    End Function

    'Update a theme that already exists in the theme list.
    Public Sub SetTheme(ByVal themeName As String, ByVal theTheme As Theme)

        ' Subpages are visited before pages, and each one is treated as a Page. Object members are
        ' reached by late binding.
        Dim notifyList As New ArrayList
        notifyList.AddRange(SubpageList)
        notifyList.AddRange(PageList)

        For Each p As Page In notifyList
            For Each o As Object In p.Order
                ' Images, web pages, video windows and lists are skipped here, so their Theme
                ' reference is not swapped.
                If TypeOf o Is GUIImage Or TypeOf o Is GUIWebpage Or TypeOf o Is GUIVideoWindow Then
                ElseIf TypeOf o Is GUIList Then
                ElseIf TypeOf o Is GUISubpage Then
                    ' An embedded subpage on an open page is marked for redrawing so that it picks
                    ' up the new theme.
                    If p.IsOpen Then
                        CType(o.Subpage, Subpage).PageNeedsRedrawing = True
                        o.UpdateUI()
                    End If
                ElseIf TypeOf o Is GUISlider Then
                    ' A slider can reference three themes: an indicator theme for each of the two
                    ' states (False and True) and its main theme. Each one is swapped separately.
                    If o.IndicatorTheme(False) IsNot Nothing AndAlso o.IndicatorTheme(False).Name = themeName Then o.IndicatorTheme(False) = theTheme
                    If o.IndicatorTheme(True) IsNot Nothing AndAlso o.IndicatorTheme(True).Name = themeName Then o.IndicatorTheme(True) = theTheme
                    If o.Theme IsNot Nothing AndAlso o.Theme.Name = themeName Then o.Theme = theTheme
                ElseIf Not o.Theme Is Nothing AndAlso o.Theme.Name = themeName Then
                    o.Theme = theTheme
                End If
            Next

            'redraw the parent form
            If TypeOf p Is Subpage Then RedrawPageForms(p.Name)
            ' The page's own theme is replaced as well, and a page is redrawn only when it has a
            ' form and is open.
            If p.Theme IsNot Nothing AndAlso p.Theme.Name = themeName Then p.Theme = theTheme
            If p.Form IsNot Nothing AndAlso p.IsOpen Then p.UpdateUI()
        Next


        'Update in the theme list

        Dim i As Integer = 0
        ' Only the first theme with this name is replaced. If none matches, the list is left as it
        ' is and the theme is not added.
        Dim replaceIndex As Integer = -1
		For Each t As Theme In Me.ThemeList
			If t.Name = themeName Then
				replaceIndex = i
				Exit For
			End If
			i += 1
		Next
		If replaceIndex >= 0 Then
			Me.ThemeList(replaceIndex) = theTheme
        End If

    End Sub

    'Return a theme by name
    Public Function GetTheme(ByVal themeName As String) As Theme
		' Names are matched case-sensitively, unlike page, subpage and folder lookups.
		For Each t As Theme In Me.ThemeList
			If t.Name = themeName Then
				Return t
			End If
		Next
        Return Nothing
    End Function

    'Find a default theme by type (slider, button, list, etc.)
    Public Function DefaultTheme(ByVal themeType As String) As Theme
		' Returns the first theme whose type matches and whose DefaultTheme flag is set, or
		' Nothing if there is none.
		For Each t As Theme In Me.ThemeList
			If t.Type = themeType And t.DefaultTheme Then
				Return t
			End If
		Next

        Return Nothing
    End Function

#End Region

End Class
