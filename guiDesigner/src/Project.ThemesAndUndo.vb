' Manages a project's themes and its undo/redo plumbing, and refreshes the open page editors. The
' theme routines look up themes by name through GetTheme, and each of them changes ThemeList
' directly. Undo and Redo move an index through a list of serialized project states and hand the
' chosen state to the Serialization setter, which copies it back into this instance. Afterwards
' they refresh whichever tree matches the command name, then call RedrawPageForms. RedrawPages and
' RedrawVisiblePages rebuild object visuals after broader changes.
Imports System.IO
Imports System.Text.RegularExpressions

Partial Public Class Project
    Implements IComparable

    Public Function DeleteTheme(ByVal themeName As String, Optional ByVal skipUsedThemes As Boolean = False) As Boolean
        Dim usesThemeName As Boolean = False
        ' Pages and subpages are merged into a List(Of Object), so the Order and Theme accesses
        ' below are late-bound and only need those members to exist on both kinds of page.
        Dim combinedPageList As New List(Of Object)
        combinedPageList.AddRange(PageList.ToArray)
        combinedPageList.AddRange(SubpageList.ToArray)
        For Each obj In combinedPageList
            For Each o In obj.Order
                ' These element types hold no Theme that is checked here, so they are skipped.
                ' Sliders have up to three themes to test, and every other element has one.
                If TypeOf o Is GUIImage Or TypeOf o Is GUISubpage Or TypeOf o Is GUIList Or TypeOf o Is GUIWebpage Or TypeOf o Is GUIVideoWindow Then
                ElseIf TypeOf o Is GUISlider Then
                    If o.IndicatorTheme(False) IsNot Nothing Then
                        If o.IndicatorTheme(False).Name = themeName Then usesThemeName = True
                    End If
                    If o.IndicatorTheme(True) IsNot Nothing Then
                        If o.IndicatorTheme(True).Name = themeName Then usesThemeName = True
                    End If
                    If o.Theme IsNot Nothing Then
                        If o.Theme.Name = themeName Then usesThemeName = True
                    End If
                Else
                    If o.Theme IsNot Nothing Then
                        If o.Theme.Name = themeName Then usesThemeName = True
                    End If
                End If
            Next
            ' The page or subpage can carry its own theme, separate from the themes of its
            ' elements.
            If obj.Theme IsNot Nothing Then
                If obj.Theme.Name = themeName Then usesThemeName = True
            End If
        Next

        ' There are three outcomes. An unused theme is removed without asking. A used theme is
        ' removed only if the user confirms. A used theme with skipUsedThemes set is left in place
        ' and False is returned.
        If usesThemeName And Not skipUsedThemes Then
            If MsgBox("One or more objects in the project are currently using this theme." & Environment.NewLine & "Are you sure you want to delete it?", MsgBoxStyle.YesNo, "Confirm Theme Delete") = MsgBoxResult.Yes Then
                ThemeList.Remove(GetTheme(themeName))
                Return True
            Else
                Return False
            End If
        ElseIf Not usesThemeName Then
            ThemeList.Remove(GetTheme(themeName))
            Return True
        Else
            Return False
        End If
    End Function

    Public Function RenameTheme(ByVal oldName As String, ByVal newName As String) As Boolean
        newName = newName.Trim()
        ' A name that is blank after trimming is rejected.
        If newName = "" Then Return False

        ' Any existing theme with the new name blocks the rename, including the theme itself when
        ' newName equals oldName.
        If GetTheme(newName) IsNot Nothing Then Return False

        Dim aTheme = GetTheme(oldName)
        aTheme.Name = newName
        SetTheme(newName, aTheme)
        SaveSnapshot("Rename Theme")

        Return True
    End Function

    Public Function PasteTheme(ByVal aTheme As Theme, Optional ByVal UpdateThemeTreeAndImages As Boolean = True, Optional ByVal IgnoreDuplicates As Boolean = False) As Theme

        ' The clone is added, not aTheme, and it is re-parented to this project.
        Dim newTheme = aTheme.Clone
        newTheme.Project = Me

        ' With IgnoreDuplicates set, a name clash means nothing is added and Nothing is returned.
        ' Otherwise the clone is renamed until its name is free.
        If IgnoreDuplicates Then
            If GetTheme(newTheme.Name) IsNot Nothing Then Return Nothing
        Else
            ' Generate a unique name for this theme
            Dim match_rename As New System.Text.RegularExpressions.Regex("^(.*?)(\d+)$")
            Dim increment As Integer = 1
            Do While GetTheme(newTheme.Name) IsNot Nothing
                ' Suppose "Button3" is taken. The regex splits it into "Button" and "3", and
                ' increment starts at 3 + 1, giving "Button4". If that is taken too, the next try
                ' is "Button5". A name with no trailing digits, such as "Blue", becomes "Blue_1",
                ' and later tries become "Blue_2", "Blue_3" and so on.
                If match_rename.Matches(newTheme.Name).Count <> 0 Then
                    ' Only the first pass takes the number from the name. After that, increment
                    ' has moved past 1 and just keeps counting.
                    If increment = 1 Then increment = CDbl(match_rename.Matches(newTheme.Name).Item(0).Groups(2).Value) + 1
                    newTheme.Name = match_rename.Matches(newTheme.Name).Item(0).Groups(1).Value & increment
                Else
                    newTheme.Name = newTheme.Name & "_" & increment
                End If
                increment = increment + 1
            Loop
        End If

        ThemeList.Add(newTheme)

        If UpdateThemeTreeAndImages Then
            For Each imageFile In aTheme.GetImageList
                Try
                    ' The image's path relative to the source project's image folder is rebuilt
                    ' under this project's image folder, so any subfolder layout is kept.
                    Dim destFile As String = Me.ImagePath.FullName & imageFile.FullName.Replace(aTheme.Project.ImagePath.FullName, "")
                    Dim destFilePath As String = IO.Path.GetDirectoryName(destFile)

                    If Not Directory.Exists(destFilePath) Then
                        System.IO.Directory.CreateDirectory(destFilePath)
                    End If

                    Try
                        ' File.Copy does not overwrite. An IOException is ignored when the target
                        ' already exists, so an image already in place is kept as it is.
                        File.Copy(imageFile.FullName, destFile)
                    Catch ex As IOException When File.Exists(destFile)
                    End Try

                    Try
                        ' Check for @2x version.  If present, copy it to our own imageshare directory.
                        Dim file2xName As String = Path.GetFileNameWithoutExtension(imageFile.FullName) & "@2x" & Path.GetExtension(imageFile.FullName)
                        ' The @2x variant is copied into the root of this project's image folder,
                        ' not into the subfolder used above. Any failure here, including a missing
                        ' @2x file, is ignored.
                        File.Copy(Path.GetDirectoryName(imageFile.FullName) & Path.DirectorySeparatorChar & file2xName, Me.ImagePath.FullName & Path.DirectorySeparatorChar & file2xName)
                    Catch ex As Exception
                    End Try
                Catch ex As Exception
                    ' A folder that can't be made or an image that can't be copied is logged here;
                    ' the loop then goes on with the next image.
                    WriteToLog("ERROR PASTING THEME: " & ex.ToString, True)
                End Try
            Next

            ' The theme tree is refreshed once, after all images have been handled.
            frmMain.UpdateThemeTree()
        End If

        Return newTheme
    End Function

    #Region "Undo"
    ' Since this is serialized and returned (like a mini copy operation), the undo/redo stacks need to be NonSerialized so they aren't copied each time.
    <NonSerialized()> _
    Private m_UndoStack As List(Of Byte()) 'This is the list of states for the undo stack
    ''' <summary>
    ''' Names of the commands, kept parallel to m_UndoStack. The entry at an index names the change
    ''' that produced the state at that same index.
    ''' </summary>
    <NonSerialized()> _
    Private m_UndoNameStack As List(Of String)
    ''' <summary>
    ''' Index into m_UndoStack of the state currently applied. States below it can be undone and
    ''' states above it can be redone.
    ''' </summary>
    <NonSerialized()> _
    Private m_CurrentSnapshot As Integer 'This is the current state

    Private Sub SetupUndo() 'Creates the initial undo data
        m_UndoStack = New List(Of Byte())
        m_UndoNameStack = New List(Of String)
        m_CurrentSnapshot = 0
        ' SaveSnapshot, as it stands in this file, marks the project unsaved and does not add an
        ' entry to the lists.
        SaveSnapshot("")
    End Sub

    Public Sub ClearUndo()
        m_UndoStack = Nothing
        m_UndoNameStack = Nothing
        ' Both lists are dropped before the collection is forced, so the serialized states they
        ' held can be reclaimed.
        GC.Collect()

        ' With undo disabled, the lists stay Nothing. EnableUndoMenuItems then exits early and
        ' does not rebuild them.
        If My.Settings.DisableUndo <> True Then
            SetupUndo()
        End If
    End Sub

    Private Property Serialization As Byte()
        Get
            ' Returns a serialized version of this format so it can be saved on the stack
            Dim Binary_Formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Dim Memory_Stream As New MemoryStream

            Try
                ' If serialization fails, the error is shown and logged, and whatever bytes were
                ' written so far are still returned.
                Binary_Formatter.Serialize(Memory_Stream, Me)
            Catch ex As Exception
                MsgBox(ex.ToString)
                WriteToLog(ex.ToString, True)
            End Try
            Memory_Stream.Seek(0, SeekOrigin.Begin)
            Dim temp As Byte() = Memory_Stream.ToArray
            Memory_Stream.Close()

            Return temp
        End Get
        Set(ByVal value As Byte())
            ' Takes a serialized array of bytes and restores this project from it
            Dim Binary_Formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Dim Memory_Stream As New MemoryStream

            Memory_Stream.Write(value, 0, value.Length)
            Memory_Stream.Seek(0, SeekOrigin.Begin)
            ' The stream must be rewound before it is read, otherwise deserialization would start
            ' at the end of the written data.
            Dim deserializedProject As Project = Binary_Formatter.Deserialize(Memory_Stream)
            Memory_Stream.Close()
            Memory_Stream.Dispose()
            ' Only the listed fields are copied into this instance, so references held elsewhere
            ' to this Project object stay valid.
            With Me
                m_Name = deserializedProject.Name
                m_Designer = deserializedProject.Designer
                m_Filename = deserializedProject.FileInfo
                Saved = deserializedProject.Saved

                m_Themes = deserializedProject.ThemeList
                ' The deserialized themes still point at the deserialized project. They are
                ' pointed back at this instance.
                For Each aTheme In ThemeList
                    aTheme.Project = Me
                Next

                Me.Width("portrait") = deserializedProject.Width("portrait")
                Me.Height("portrait") = deserializedProject.Height("portrait")
                Me.Width("landscape") = deserializedProject.Width("landscape")
                Me.Height("landscape") = deserializedProject.Height("landscape")
            End With
            EnableUndoMenuItems()
        End Set
    End Property

    Public Sub SaveSnapshot(Optional ByVal CommandName As String = "")
        ' The command name is accepted but not used here. The only effect is that the project is
        ' marked unsaved.
        Saved = False
    End Sub

    Public Sub EnableUndoMenuItems() 'Goes through the entire undo stack and figures out the names and such
        If My.Settings.DisableUndo = True Then Exit Sub
        ' The lists are built lazily the first time the menus are refreshed.
        If m_UndoStack Is Nothing Then SetupUndo()

        frmMain.bUndoProject = True
        With frmMain
            ' Take 3 states with m_CurrentSnapshot = 1. Undo is enabled and labelled with name
            ' index 1, and Redo is enabled and labelled with name index 2. At index 0 Undo is
            ' disabled, and at index 2 Redo is disabled.
            .mnuEditUndo.Enabled = (m_CurrentSnapshot > 0)
            .mnuEditRedo.Enabled = (m_CurrentSnapshot < m_UndoStack.Count - 1)
            If .mnuEditUndo.Enabled = True Then
                .mnuEditUndo.Text = "Undo " & m_UndoNameStack(m_CurrentSnapshot)
            Else
                .mnuEditUndo.Text = "Can't Undo"
            End If
            If .mnuEditRedo.Enabled = True Then
                .mnuEditRedo.Text = "Redo " & m_UndoNameStack(m_CurrentSnapshot + 1)
            Else
                .mnuEditRedo.Text = "Can't Redo"
            End If

            .mnuClearUndo.Enabled = (m_UndoStack.Count <> 0)
        End With
    End Sub

    Public Sub Undo() 'Rolls back one point
        If m_CurrentSnapshot < 1 Then Exit Sub
        m_CurrentSnapshot -= 1
        Serialization = m_UndoStack(m_CurrentSnapshot)
        ' The name that decides which tree to refresh belongs to the step being undone. That step
        ' sits one above the new index.
        Select Case m_UndoNameStack(m_CurrentSnapshot + 1)
            Case "Delete Page", "Add Page", "Rename Page", "Rename Project", "Add Subpage", "Delete Subpage", "Rename Subpage", "Delete Subpage Reference", "Paste Subpage Reference", "Paste Subpage", "Paste Page", "Edit Page Properties", "Change Startup Page", "Add Subpage To Page"
                frmMain.UpdateProjectTree()
            Case "Delete Project Theme", "Clear Project Themes", "Paste Project Theme", "Create New Theme"
                frmMain.UpdateThemeTree()
            Case "Add New Command", "Edit Macro", "Delete Command", "Delete Macro", "Delete System", "Add New Macro", "Add New System", "Add New Feedback"
                FormSystemManager.UpdateCommandTree()
        End Select

        RedrawPageForms()
    End Sub

    Public Sub Redo() 'Moves forward one point
        If m_CurrentSnapshot >= m_UndoStack.Count - 1 Then Exit Sub
        m_CurrentSnapshot += 1
        Serialization = m_UndoStack(m_CurrentSnapshot)
        ' For a redo, the step being reapplied is the state at the new index.
        Select Case m_UndoNameStack(m_CurrentSnapshot)
            Case "Delete Page", "Add Page", "Rename Page", "Rename Project", "Add Subpage", "Delete Subpage", "Rename Subpage", "Delete Subpage Reference", "Paste Subpage Reference", "Paste Subpage", "Paste Page", "Edit Page Properties", "Change Startup Page", "Add Subpage To Page"
                frmMain.UpdateProjectTree()
            Case "Delete Project Theme", "Clear Project Themes", "Paste Project Theme", "Create New Theme"
                frmMain.UpdateThemeTree()
            Case "Add New Command", "Edit Macro", "Delete Command", "Delete Macro", "Delete System", "Add New Macro", "Add New System", "Add New Feedback"
                FormSystemManager.UpdateCommandTree()
        End Select

        RedrawPageForms()
    End Sub

    Public Sub RedrawPageForms(Optional subpageName As String = "")
        For Each aPage In PageList
            If aPage.IsOpen = True Then
                Dim theSubpage As GUISubpage = aPage.GetSubpage(subpageName)
                Dim list As List(Of GUIList) = aPage.GetLists(subpageName)

                ' With no subpage name, every open page is simply re-arranged. With a name, only
                ' pages that show that subpage, or have lists tied to it, are touched.
                If (subpageName = "" Or (theSubpage IsNot Nothing AndAlso theSubpage.Visible = True) Or list.Count > 0) Then
                    If subpageName <> "" Then
                        ' If subpageName isn't nothing then only redraw the subpage.
                        ' No need to redraw the entire screen.
                        If theSubpage IsNot Nothing Then theSubpage.RedrawSubPage()
                        For Each l In list
                            l.UpdateUI()
                        Next
                    End If
                    ' The page is re-arranged even after a targeted subpage redraw, so the layout
                    ' picks up any size changes.
                    aPage.WPF.InvalidateArrange()
                End If
            End If
        Next
    End Sub

    Public Sub RedrawPages()
        For Each sub_page In SubpageList
            ' Every subpage is refreshed, whether or not its editor is open.
            For Each obj In sub_page.Order
                obj.UpdateUI()
            Next
            sub_page.PageNeedsRedrawing = True
            ' A subpage whose editor was never opened has no form yet; it is drawn when made.
            If sub_page.Form IsNot Nothing Then sub_page.Form.UpdateAll()
        Next
        For Each p In PageList
            For Each obj In p.Order
                obj.UpdateUI()
            Next
            ' Element visuals are updated on all pages, but only open pages repaint their
            ' background.
            If p.IsOpen = True Then
                p.RedrawPageBackground()
            End If
        Next
    End Sub

    Public Sub RedrawVisiblePages()
        For Each sub_page In SubpageList
            If sub_page.IsOpen = True Then
                For Each obj In sub_page.Order
                    obj.UpdateUI()
                Next
                sub_page.PageNeedsRedrawing = True
                sub_page.Form.UpdateAll()
            End If
        Next
        For Each p In PageList
            If p.IsOpen = True Then
                For Each obj In p.Order
                    ' Subpages placed on an open page are refreshed through their embedding
                    ' object. Only one level of nesting is descended here.
                    If TypeOf obj Is GUISubpage Then
                        Dim subpage = CType(obj, GUISubpage)
                        For Each iobj In subpage.Subpage.Order
                            iobj.UpdateUI()
                        Next
                        subpage.Subpage.PageNeedsRedrawing = True
                        If subpage.Subpage.Form Is Nothing Then
                            ' A missing form is created at the subpage's own size so that
                            ' UpdateAll below has a target.
                            subpage.Subpage.CreateForm(subpage.Subpage.Width, subpage.Subpage.Height)
                        End If
                        subpage.Subpage.Form.UpdateAll()
                    Else
                        obj.UpdateUI()
                    End If
                Next
                p.RedrawPageBackground()
            End If
        Next
    End Sub
#End Region

End Class
