' Handles drops onto a page's canvas or onto one of its GUI objects, choosing a branch by the
' first data format found in the order: project tree node, system command, system macro, theme,
' file list, then theme library group (Subpage). Each branch resolves the dragged item against
' CommonCode.currentProject, so pages refer to the project's own subpages, commands, macros and
' themes rather than to the dragged copy. Most branches record undo history by building a Command
' object before changing an object and calling NewState on it afterwards. Drops that change
' something and leave the owner page, which is a Subpage, flagged for redrawing also refresh the
' UI at the end.
Partial Public Class PageForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sender is the DrawingCanvas when the drop lands on empty page space, or the GUI object under
    ''' the pointer; several branches act differently depending on which one it is.
    ''' </summary>
    Public Sub PageForm_DragDrop(ByVal sender As Object, ByVal e As System.Windows.DragEventArgs)
        ' A tree node dropped onto a GUI object fails this test and falls through to the later
        ' format checks; when none of them match, the final Else exits.
        If e.Data.GetDataPresent(GetType(Syncfusion.Windows.Forms.Tools.TreeNodeAdv)) AndAlso TypeOf (sender) Is DrawingCanvas Then 'Validate that an object is being dragged
            'Moving a subpage from within a project onto a page
            Dim tn As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = CType(e.Data.GetData(GetType(Syncfusion.Windows.Forms.Tools.TreeNodeAdv)), Syncfusion.Windows.Forms.Tools.TreeNodeAdv) 'Get the dragged object
            ' Only project tree nodes tagged "subpage" can be placed; any other node leaves the
            ' page untouched.
            If Not Equals(tn.Tag, "subpage") Then Exit Sub
            ' Clearing the selection first leaves the new subpage as the only selected object once
            ' ObjSelected is set below.
            CType(OwnerPage, Page).SelectAll(False)

            'Move the subpage over
            Dim sp As GUISubpage = CType(OwnerPage, Page).AddSubpage(CommonCode.currentProject.GetSubpage(tn.Text), CInt(e.GetPosition(OwnerPage.WPF).X), CInt(e.GetPosition(OwnerPage.WPF).Y), False)
            sp.Visible = True
            sp.Subpage.PageNeedsRedrawing = True
            sp.RedrawSubPage()

            'Add the subpage into the treeview
            Dim n As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = frmMain.FindNode(OwnerPage.Orientation, frmMain.FindNode(OwnerPage.Name, frmMain.FindNodeByName(CommonCode.currentProject.FullName, Nothing)))
            ' The label shows the placement, for example "menu (join:12, left:40, top:80)", while
            ' the Tag keeps only the plain subpage name.
            Dim newNode As New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(tn.Text & " (join:" & sp.Join & ", left:" & sp.X & ", top:" & sp.Y & ")")
            newNode.Tag = tn.Text
            newNode.OpenImgIndex = 5
            newNode.ClosedImgIndex = 5
            newNode.NoChildrenImgIndex = 5
            n.Nodes.Add(newNode)
            ' Selecting the new node with EnsureVisibleSelectedNode set scrolls the project tree
            ' so the placed subpage shows.
            frmMain.treeProjects.EnsureVisibleSelectedNode = True
            frmMain.treeProjects.SelectedNode = newNode

            'Upodate stuff
            sp.Subpage.UpdateUI()
            CType(OwnerPage, Page).WPF.InvalidateArrange()
            sp.UpdateAdornerLayerManually()
            sp.ObjSelected = True
            ' History is recorded only after the subpage is fully placed and selected.
            CType(OwnerPage, Page).AddCommandToHistory(New CommandAdd(sp), "Add Subpage To Page")
        ElseIf e.Data.GetDataPresent(GetType(QuameDex.SystemCommand)) Then
            Dim sysCom As QuameDex.SystemCommand = CType(e.Data.GetData(GetType(QuameDex.SystemCommand)), QuameDex.SystemCommand)
            ' The dragged command is replaced by the project's command of the same name, so the
            ' button or slider holds the project's instance.
            sysCom = CommonCode.currentProject.GetCommand(sysCom.Name)
            If TypeOf (sender) Is GUIButton Then
                'Applying a command to a button
                Dim c As GUIButton = sender
                ' CommandDrop must be built before any property changes, because it takes the
                ' before state; NewState after the redraw takes the after state for undo.
                Dim cd As New CommandDrop(c)
                c.DrawBorder = False
                ' Only the press command is set; the button's other command and macro properties
                ' stay as they were.
                c.CommandPress = sysCom
                OwnerPage.ObjectChanged = True
                c.RedrawButton()
                cd.NewState(c)
                CType(OwnerPage, Page).AddCommandToHistory(cd, "Apply button command")
            ElseIf TypeOf (sender) Is GUISlider Then
                'Applying a command to a slider
                Dim c As GUISlider = sender
                Dim cd As New CommandDrop(c)
                c.DrawBorder = False
                ' A slider holds either macros or commands: applying a drag command clears all
                ' three macros.
                c.MacroDrag = Nothing
                c.MacroPress = Nothing
                c.MacroRelease = Nothing
                c.CommandDrag = sysCom
                OwnerPage.ObjectChanged = True
                c.RedrawSlider()
                cd.NewState(c)
                CType(OwnerPage, Page).AddCommandToHistory(cd, "Apply slider drag command")
            End If
        ElseIf e.Data.GetDataPresent(GetType(QuameDex.SystemMacro)) Then
            Dim sysMac As QuameDex.SystemMacro = CType(e.Data.GetData(GetType(QuameDex.SystemMacro)), QuameDex.SystemMacro)
            ' As with commands, the macro is swapped for the project's own macro of that name.
            sysMac = CommonCode.currentProject.GetMacro(sysMac.Name)
            If TypeOf (sender) Is GUIButton Then
                'Applying a macro to a button
                Dim c As GUIButton = sender
                Dim cd As New CommandDrop(c)
                c.DrawBorder = False
                ' Unlike sliders, a button keeps its commands when a press macro is applied.
                c.MacroPress = sysMac
                OwnerPage.ObjectChanged = True
                c.RedrawButton()
                cd.NewState(c)
                CType(OwnerPage, Page).AddCommandToHistory(cd, "Apply button macro")
            ElseIf TypeOf (sender) Is GUISlider Then
                'Applying a macro to a slider
                Dim c As GUISlider = sender
                Dim cd As New CommandDrop(c)
                c.DrawBorder = False
                ' The reverse of the command case: a drag macro clears the slider's press, release
                ' and drag commands.
                c.MacroDrag = sysMac
                c.CommandPress = Nothing
                c.CommandRelease = Nothing
                c.CommandDrag = Nothing
                OwnerPage.ObjectChanged = True
                c.RedrawSlider()
                cd.NewState(c)
                CType(OwnerPage, Page).AddCommandToHistory(cd, "Apply slider drag macro")
            End If
        ElseIf e.Data.GetDataPresent(GetType(Theme)) Then 'Position a theme on a page
            Dim t As Theme = CType(e.Data.GetData(GetType(Theme)), Theme)

            'Get this theme's properties from the current project
            Dim oTheme As Theme = CommonCode.currentProject.GetTheme(t.Name)
            If Not oTheme Is Nothing Then
                t = oTheme
            Else
                t = CommonCode.currentProject.PasteTheme(t, True, False)
                frmMain.SelectThemeNode(t)
                Me.Focus()
            End If

            t.LibraryProject = Nothing

            ' Branches run in order: the first five apply the theme to a matching target, and the
            ' four after them create a new object at the drop point. For example, a gauge theme
            ' dropped on a GUIText skips the gauge/slider branch and makes a new gauge. A
            ' background theme dropped on an object matches no branch and changes nothing.
            If t.Type = "background" AndAlso TypeOf (sender) Is DrawingCanvas Then
                Dim cTheme As New CommandChangePageTheme(CType(OwnerPage, Page))
                CType(OwnerPage, Page).Theme = t
                CType(OwnerPage, Page).UpdateUI()
                cTheme.NewState(CType(OwnerPage, Page))
                CType(OwnerPage, Page).AddCommandToHistory(cTheme, "Change page theme")
                e.Handled = True
            ElseIf t.Type = "button" AndAlso TypeOf (sender) Is GUIButton Then
                Dim cTheme As New CommandApplyTheme(sender)
                CType(sender, GUIButton).Theme = t
                ' sender is typed Object, so DrawBorder is set through late binding.
                sender.DrawBorder = False
                CType(sender, GUIButton).UpdateUI()
                cTheme.NewState(CType(sender, GUIObject))
                CType(OwnerPage, Page).AddCommandToHistory(cTheme, "Apply button theme")
                e.Handled = True
            ElseIf t.Type = "gauge" AndAlso (TypeOf (sender) Is GUIGauge Or TypeOf (sender) Is GUISlider) Then
                Dim cTheme As New CommandApplyTheme(sender)
                CType(sender, GUIGauge).Theme = t
                sender.DrawBorder = False
                CType(sender, GUIGauge).UpdateUI()
                cTheme.NewState(CType(sender, GUIObject))
                CType(OwnerPage, Page).AddCommandToHistory(cTheme, "Apply gauge/slider theme")
                e.Handled = True
            ElseIf t.Type = "input" AndAlso TypeOf (sender) Is GUIInput Then
                Dim cTheme As New CommandApplyTheme(sender)
                CType(sender, GUIInput).Theme = t
                sender.DrawBorder = False
                CType(sender, GUIInput).UpdateUI()
                cTheme.NewState(CType(sender, GUIObject))
                CType(OwnerPage, Page).AddCommandToHistory(cTheme, "Apply input field theme")
                e.Handled = True
            ElseIf t.Type = "text" AndAlso TypeOf (sender) Is GUIText Then
                Dim cTheme As New CommandApplyTheme(sender)
                CType(sender, GUIText).Theme = t
                sender.DrawBorder = False
                CType(sender, GUIText).UpdateUI()
                cTheme.NewState(CType(sender, GUIObject))
                CType(OwnerPage, Page).AddCommandToHistory(cTheme, "Apply text theme")
                e.Handled = True
            ElseIf t.Type = "button" Then
                CType(OwnerPage, Page).SelectAll(False)

                ' Both position arguments are the drop point; the size then comes from the theme's
                ' ThemeWidth and ThemeHeight.
                Dim b As New GUIButton(e.GetPosition(OwnerPage.WPF), e.GetPosition(OwnerPage.WPF), 0, t)
                b.Width = t.ThemeWidth
                b.Height = t.ThemeHeight
                b.SyncStates = True
                CType(OwnerPage, Page).AddButton(b, True)
                CType(OwnerPage, Page).ContainObject(b)
                b.UpdateUI()
                b.UpdateAdornerLayerManually()
                b.ObjSelected = True
                OwnerPage.WPF.InvalidateArrange()

                e.Handled = True
            ElseIf t.Type = "gauge" Then
                CType(OwnerPage, Page).SelectAll(False)

                Dim g As New GUIGauge(e.GetPosition(OwnerPage.WPF), e.GetPosition(OwnerPage.WPF), 0, t)
                g.Width = t.ThemeWidth
                g.Height = t.ThemeHeight
                OwnerPage.AddGauge(g, True)
                CType(OwnerPage, Page).ContainObject(g)
                g.UpdateUI()
                g.UpdateAdornerLayerManually()
                g.ObjSelected = True
                OwnerPage.WPF.InvalidateArrange()

                e.Handled = True
            ElseIf t.Type = "input" Then
                CType(OwnerPage, Page).SelectAll(False)

                Dim i As New GUIInput(e.GetPosition(OwnerPage.WPF), e.GetPosition(OwnerPage.WPF), "", 0, 0, t)
                ' Input fields and text objects (below) get fixed default sizes, 100x23 and
                ' 100x100, rather than a size from the theme.
                i.Width = 100
                i.Height = 23
                OwnerPage.AddInput(i, True)
                CType(OwnerPage, Page).ContainObject(i)
                i.UpdateUI()
                i.UpdateAdornerLayerManually()
                i.ObjSelected = True
                OwnerPage.WPF.InvalidateArrange()

                e.Handled = True
            ElseIf t.Type = "text" Then
                CType(OwnerPage, Page).SelectAll(False)

                Dim tt As New GUIText(e.GetPosition(OwnerPage.WPF), e.GetPosition(OwnerPage.WPF), "New Text Object", 0, t)
                tt.Width = 100
                tt.Height = 100
                CType(OwnerPage, Page).AddTextObject(tt, True)
                CType(OwnerPage, Page).ContainObject(tt)
                tt.UpdateUI()
                tt.UpdateAdornerLayerManually()
                tt.ObjSelected = True
                OwnerPage.WPF.InvalidateArrange()

                e.Handled = True
            End If

            ' These focus steps run for every theme drop, whether or not a branch matched, so
            ' keyboard input goes to this page form after a drag from another window.
            frmMain.ActiveControl = Nothing
            Me.Activate()
            Me.Focus()
            Me.BringToFront()
        ElseIf e.Data.GetDataPresent(System.Windows.DataFormats.FileDrop) Then
            ' With autoConvert True, the FileDrop data arrives as an array of full paths.
            Dim imageList() As String = CType(e.Data.GetData(System.Windows.DataFormats.FileDrop, True), String())
            ' The extension is lowercased before the lookup, so ".PNG" is accepted, but ".jpeg"
            ' and other types are skipped.
            Dim imageTypes() As String = {".png", ".jpg"} ' File extensions to accept
            For Each Path As String In imageList
                ' File.Exists is False for directories, so dropped folders are ignored.
                If System.IO.File.Exists(Path) Then
                    Dim fInfo As New System.IO.FileInfo(Path)
                    If Array.IndexOf(imageTypes, fInfo.Extension.ToLowerInvariant()) < 0 Then Continue For

                    Dim imgFile As System.IO.FileInfo = New System.IO.FileInfo(Path)
                    Dim tmpImageBitmap As New System.Windows.Media.Imaging.BitmapImage()
                    With tmpImageBitmap
                        .BeginInit()
                        ' OnLoad reads the whole image at EndInit and does not keep the file open,
                        ' so the copy below can read it. Width and Height are in WPF
                        ' device-independent units, which depend on the file's DPI.
                        .CacheOption = Windows.Media.Imaging.BitmapCacheOption.OnLoad
                        .UriSource = New System.Uri(Path)
                        .EndInit()
                    End With
                    ' Images outside the project's image folder are copied into its root, and
                    ' imgFile then points at the copy.
                    If CommonCode.IsInFolder(imgFile.DirectoryName, CommonCode.currentProject.ImagePath.FullName) = False Then
                        'The image is not in the current project's asset/image path. Copy it in.
                        If Not System.IO.Directory.Exists(CommonCode.currentProject.ImagePath.FullName) Then
                            System.IO.Directory.CreateDirectory(CommonCode.currentProject.ImagePath.FullName)
                        End If
                        If Not System.IO.File.Exists(CommonCode.currentProject.ImagePath.FullName & "\" & imgFile.Name) Then
                            System.IO.File.Copy(imgFile.FullName, CommonCode.currentProject.ImagePath.FullName & "\" & imgFile.Name, False)
                            imgFile = New System.IO.FileInfo(CommonCode.currentProject.ImagePath.FullName & "\" & imgFile.Name)
                        Else
                            ' Exit Sub abandons the rest of the dropped list. Images added earlier
                            ' in the loop stay on the page, but InvalidateArrange and e.Handled
                            ' after the loop are skipped.
                            MsgBox("A file named '" & imgFile.Name & "' already exists in the current project's asset folder.")
                            Exit Sub
                        End If
                    End If
                    ' The tag is the path relative to the image folder. For example,
                    ' <ImagePath>\icons\a.png leaves "\icons" after the Remove, giving
                    ' "icons\a.png", and a file in the root leaves "", giving "a.png".
                    Dim fileTag As String = imgFile.DirectoryName.Remove(0, CommonCode.currentProject.ImagePath.FullName.Length)
                    If fileTag = "" Then
                        fileTag = imgFile.Name
                    Else
                        fileTag = fileTag.Substring(1) & "\" & imgFile.Name
                    End If

                    'Create the image object and add it to the page
                    Dim img As New GUIImage(e.GetPosition(OwnerPage.WPF), e.GetPosition(OwnerPage.WPF), fileTag, CommonCode.currentProject, 0)
                    ' A tag containing "@2x." is shown at half its pixel size; for example,
                    ' 200x100 becomes 100x50.
                    If fileTag.Contains("@2x.") Then
                        img.Width = tmpImageBitmap.Width / 2
                        img.Height = tmpImageBitmap.Height / 2
                    Else
                        img.Width = tmpImageBitmap.Width
                        img.Height = tmpImageBitmap.Height
                    End If
                    OwnerPage.AddImage(img, False)
                    CType(OwnerPage, Page).ContainObject(img)
                    img.UpdateUI()
                    img.UpdateAdornerLayerManually()
                    img.ObjSelected = True
                End If
            Next
            ' One arrange pass runs after all the images are added.
            OwnerPage.WPF.InvalidateArrange()
            e.Handled = True
        ElseIf e.Data.GetDataPresent(GetType(Subpage)) Then 'Insert theme library group
            Try
                Dim cp As Project = CommonCode.currentProject
                ' The dropped Subpage data itself is not read. The group comes from the theme
                ' library tree's selected node, whose Tag is the library Project. A node named
                ' "Blue" loads "group_Blue".
                Dim libraryProject As Project = CommonCode.FormThemeLibrary.treeLocalThemes.SelectedNode.Tag
                Dim sp As Subpage = libraryProject.GetSubpage("group_" & CommonCode.FormThemeLibrary.treeLocalThemes.SelectedNode.Text)
                CType(OwnerPage, Page).SelectAll(False)

                'Add all of the group's objects to the page
                For Each go As Object In sp.Order
                    If TypeOf (go) Is GUIObject Then
                        Try
                            ' A failed image copy is logged, and the object is still placed.
                            CopyImages(CType(go, GUIObject), libraryProject)
                        Catch ex As Exception
                            CommonCode.WriteToLog("ERROR PLACING OBJECTS FROM THEME LIBRARY: " & ex.ToString, True)
                        End Try
                        Try
                            'Try to insert the theme used by the object
                            If CommonCode.currentProject.GetTheme(go.Theme.Name) Is Nothing Then
                                go.Theme = CommonCode.currentProject.PasteTheme(go.Theme, False, False)
                            Else
                                go.Theme = cp.GetTheme(go.Theme.Name)
                            End If
                        Catch ex As Exception
                            'assume that the theme does not exist yet
                        End Try
                        frmMain.UpdateThemeTree()
                        ' The clone goes on the page, so the library group's own objects are never
                        ' changed.
                        Dim o = go.Clone
                        ' The undo commands find objects by ID, so a group dropped twice must not
                        ' share them.
                        o.ID = Guid.NewGuid.ToString
                        o.OwnerPage = OwnerPage
                        CType(OwnerPage, Page).Order.Add(o)
                        CType(OwnerPage, Page).JoinObject(o)
                        ' The ZIndex is set to the new Order count minus one, so each clone lands
                        ' on top and the group's stacking order is kept.
                        System.Windows.Controls.Panel.SetZIndex(o, CType(OwnerPage, Page).Order.Count - 1)
                        o.UpdateAdornerLayerManually()
                        o.ObjSelected = True
                    End If
                Next

                ' Because the page was deselected first, the selected objects are exactly this
                ' group's clones, and they are moved using the drop point.
                CType(OwnerPage, Page).MoveAllSelected(CInt(e.GetPosition(OwnerPage.WPF).X), CInt(e.GetPosition(OwnerPage.WPF).Y))
                OwnerPage.Form.BringToFront()
                OwnerPage.Form.Focus()
                e.Handled = True
                CType(OwnerPage, Page).AddCommandToHistory(New CommandAddMultiple(CType(OwnerPage, Page)), "Add Theme Library Group")
            Catch ex As Exception
                ' The outer Catch logs any failure; clones already added stay on the page and no
                ' history entry is recorded.
                CommonCode.WriteToLog("ERROR: Dropping theme library group onto page." & Environment.NewLine & ex.ToString, True)
            End Try
        Else
            ' Unrecognised formats leave without the redraw step below.
            Exit Sub
        End If

        ' Only an owner page that is a Subpage and is flagged PageNeedsRedrawing triggers the UI
        ' update and UpdateAll.
        If CType(OwnerPage, Page).PageNeedsRedrawing AndAlso TypeOf (OwnerPage) Is Subpage Then
            CType(OwnerPage, Page).UpdateUI()
            UpdateAll("")
        End If
    End Sub

End Class
