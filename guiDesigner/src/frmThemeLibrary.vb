''' <summary>
''' Lists the theme projects found in subfolders of the application's themes folder as a tree, shows
''' a project's details, previews a chosen item, and lets items be dragged out. LoadLocal builds one
''' root node per project, with category nodes under it and item nodes under those. The code treats
''' the project nodes as level 1, the categories as level 2 and the items as level 3. AfterSelect
''' and ItemDrag use that level to find the Project in a node's Tag. A selected item is previewed
''' either as an embedded subpage form in panelForm or as a single object on the WPF canvas inside
''' PreviewHost. Load must wrap that canvas in a Viewbox before Resize may touch it, and
''' m_Initialized records that this has happened.
''' </summary>
Public Class frmThemeLibrary
    ''' <summary>
    ''' Filled by LoadLocal with every project it loads, and cleared at the start of each reload.
    ''' </summary>
    Dim LocalLibraries As New Generic.List(Of Project)
    ''' <summary>
    ''' Set only at the very end of Load, so the Resize handler does nothing until the canvas has
    ''' been sized and placed in its Viewbox.
    ''' </summary>
    Dim m_Initialized As Boolean = False

    ''' <summary>
    ''' Rebuilds the whole tree from disk, so the current selection and expanded nodes are lost.
    ''' </summary>
    Private Sub btnRefreshLocal_Click(sender As Object, e As EventArgs) Handles btnRefreshLocal.Click
        LoadLocal()
    End Sub

    Private Sub btnDeleteSelected_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Clears the detail labels and hides the subpage panel before the tree is filled, so nothing
    ''' stale shows until a node is picked.
    ''' </summary>
    Private Sub frmThemeLibrary_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblAuthorName.Text = ""
        lblDesignName.Text = ""
        lblLastModDate.Text = ""
        panelForm.Visible = False

        LoadLocal()

		' Transparent marks the state where no background has been drawn, and Resize checks for it
		' before redrawing one.
		PreviewWPFLibrary.Background = Windows.Media.Brushes.Transparent
		PreviewWPFLibrary.Width = PreviewHost.Width
		PreviewWPFLibrary.Height = PreviewHost.Height

		' The canvas is given the host's size and the Viewbox is set to Fill, so the canvas always
		' covers the whole host area.
		Dim vb As New Windows.Controls.Viewbox
		vb.Stretch = Windows.Media.Stretch.Fill
		vb.SnapsToDevicePixels = True
		vb.Child = PreviewWPFLibrary
		PreviewHost.Child = vb

		m_Initialized = True
	End Sub

    ''' <summary>
    ''' Each subfolder of the themes folder gives at most one project, loaded from the first .gui
    ''' file found in that folder. A missing themes folder leaves the tree empty.
    ''' </summary>
    Public Sub LoadLocal()
        Dim aProject As Project
        Dim aNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim buttonNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim gaugeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim textNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim bgNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim inputNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim groupNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv

        ' The new ImageList is assigned before the old one is disposed, so the tree never refers
        ' to a disposed list.
        treeLocalThemes.Nodes.Clear()
        Dim oldImageList As ImageList = treeLocalThemes.LeftImageList
        treeLocalThemes.LeftImageList = New ImageList
        If oldImageList IsNot Nothing Then oldImageList.Dispose()
        LocalLibraries.Clear()

        If IO.Directory.Exists(My.Application.appDir & IO.Path.DirectorySeparatorChar & "themes") Then
            '// if appdir\themes exists
            '// check out all the directories in it
            For Each aDir In IO.Directory.GetDirectories(My.Application.appDir & System.IO.Path.DirectorySeparatorChar & "themes")
                Dim oFileName As String = ""
                ' Only the first match is used, and GetFiles does not promise any order, so a
                ' folder holding several .gui files may load any one of them.
                For Each aFile As String In IO.Directory.GetFiles(aDir, "*.gui")
                    oFileName = aFile
                    Exit For
                Next
                ' A folder with no .gui file is skipped.
                If oFileName <> "" Then
                    ' Malformed XML makes Load throw, and nothing here catches it, so the
                    ' exception leaves LoadLocal with the tree only partly built.
                    Dim projectXml As New System.Xml.XmlDocument()
                    '// load the gui design XML
                    projectXml.Load(oFileName)
                    '// add this project to the list
                    aProject = New Project(projectXml, New System.IO.FileInfo(oFileName), True)
                    LocalLibraries.Add(aProject)

                    '// and add a node in the treeview for it
                    aNode = New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(aProject.Name)
                    ' AfterSelect and ItemDrag read the Project back from this Tag for level 1
                    ' nodes, and through Parent.Parent for item nodes.
                    aNode.Tag = aProject
                    ' The icon is optional and is stored in the image list under the project's
                    ' name.
                    If IO.File.Exists(System.IO.Path.GetDirectoryName(oFileName) + IO.Path.DirectorySeparatorChar + "icon.png") Then
                        Try
                            ' Copying the bitmap and disposing the one read from the file means
                            ' the icon file is not kept locked.
                            Using iconBitmap As New Bitmap(System.IO.Path.GetDirectoryName(oFileName) + IO.Path.DirectorySeparatorChar + "icon.png")
                                treeLocalThemes.LeftImageList.Images.Add(aProject.Name, New Bitmap(iconBitmap))
                            End Using
                            ' The icon just added is the last one in the list, so the third icon
                            ' gets index 2. If the image cannot be read, the exception is ignored
                            ' and the node simply has no icon.
                            aNode.LeftImageIndices = {treeLocalThemes.LeftImageList.Images.Count - 1}
                        Catch ex As Exception

                        End Try
                    End If

                    buttonNode = New Syncfusion.Windows.Forms.Tools.TreeNodeAdv("Buttons")
                    buttonNode.Tag = aProject
                    gaugeNode = New Syncfusion.Windows.Forms.Tools.TreeNodeAdv("Gauges & Sliders")
                    gaugeNode.Tag = aProject
                    textNode = New Syncfusion.Windows.Forms.Tools.TreeNodeAdv("Text")
                    textNode.Tag = aProject
                    bgNode = New Syncfusion.Windows.Forms.Tools.TreeNodeAdv("Backgrounds")
                    bgNode.Tag = aProject
                    inputNode = New Syncfusion.Windows.Forms.Tools.TreeNodeAdv("Input Fields")
                    inputNode.Tag = aProject
                    groupNode = New Syncfusion.Windows.Forms.Tools.TreeNodeAdv("Groups")
                    ' Each theme goes into a category by its exact Type string. Any Type that
                    ' matches no case, "list" included, gets no node.
                    For Each aTheme In aProject.ThemeList
                        Select Case aTheme.Type
                            Case "button"
                                buttonNode.Nodes.Add(New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(aTheme.Name))
                            Case "gauge"
                                gaugeNode.Nodes.Add(New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(aTheme.Name))
                            Case "background"
                                bgNode.Nodes.Add(New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(aTheme.Name))
                            Case "text"
                                textNode.Nodes.Add(New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(aTheme.Name))
                            Case "input"
                                inputNode.Nodes.Add(New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(aTheme.Name))
                            Case "list"

                        End Select
                    Next
                    '// find groups as well
                    For Each aSubpage In aProject.SubpageList
                        ' A subpage named "group_Header" appears as "Header", because Substring(6)
                        ' removes the six-character prefix. AfterSelect and ItemDrag add the
                        ' prefix back to look the subpage up again.
                        If aSubpage.Name.StartsWith("group_") Then
                            Dim aGroupNode As New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(aSubpage.Name.Substring(6))
                            aGroupNode.Tag = aProject
                            groupNode.Nodes.Add(aGroupNode)
                        End If
                    Next
                    ' Items are sorted by name within each category, while the categories
                    ' themselves are added in the fixed order below.
                    bgNode.Nodes.Sort()
                    buttonNode.Nodes.Sort()
                    gaugeNode.Nodes.Sort()
                    inputNode.Nodes.Sort()
                    textNode.Nodes.Sort()
                    groupNode.Nodes.Sort()
                    aNode.Nodes.Add(bgNode)
                    aNode.Nodes.Add(buttonNode)
                    aNode.Nodes.Add(gaugeNode)
                    aNode.Nodes.Add(inputNode)
                    aNode.Nodes.Add(textNode)
                    aNode.Nodes.Add(groupNode)
                    treeLocalThemes.Nodes.Add(aNode)
                End If
            Next

            treeLocalThemes.SortWithChildNodes = True

        Else
        End If
    End Sub

    ''' <summary>
    ''' Fills the detail labels from the project. The date is the .gui file's last write time, in
    ''' the long date format.
    ''' </summary>
    Private Sub ChangeTheme(ByVal theProj As Project)
        lblAuthorName.Text = theProj.Designer
        lblDesignName.Text = theProj.Name
        lblLastModDate.Text = theProj.FileInfo.LastWriteTime.ToLongDateString
        If IO.File.Exists(theProj.FileInfo.DirectoryName & IO.Path.DirectorySeparatorChar & IO.Path.GetFileNameWithoutExtension(theProj.FullName) & ".jpg") Then
        End If
    End Sub

    ''' <summary>
    ''' Level 1 shows the project's details and hides both previews. Level 3 builds a preview. Other
    ''' levels leave the view as it is, and an empty selection clears the labels.
    ''' </summary>
    Private Sub treeLocalThemes_AfterSelect(sender As Object, e As EventArgs) Handles treeLocalThemes.AfterSelect
        If treeLocalThemes.SelectedNode IsNot Nothing Then
            If treeLocalThemes.SelectedNode.Level = 1 Then
                ChangeTheme(treeLocalThemes.SelectedNode.Tag)
                panelForm.Visible = False
                PreviewHost.Visible = False
            ElseIf treeLocalThemes.SelectedNode.Level = 3 Then
                ' Removes the previous preview everywhere: the canvas objects, any subpage form
                ' held in panelForm, and the canvas background.
                ChangeTheme(treeLocalThemes.SelectedNode.Parent.Parent.Tag)
                PreviewWPFLibrary.GraphicsList.Clear()
                panelForm.Controls.Clear()
                PreviewWPFLibrary.Background = Nothing

                Dim theProj As Project
                theProj = CType(treeLocalThemes.SelectedNode.Parent.Parent.Tag, Project)
                Dim theTheme As Theme
                ' The theme lookup runs for group items as well, but its result matters only if no
                ' group subpage is found.
                theTheme = theProj.GetTheme(treeLocalThemes.SelectedNode.Text)
                Dim theSubpage As Subpage
                theSubpage = Nothing
                ' A subpage is preferred when one exists: "group_<name>" for a group, or
                ' "theme_<name>" for a theme. Only when there is none does the theme get drawn on
                ' the WPF canvas.
                If treeLocalThemes.SelectedNode.Parent.Text = "Groups" Then
                    theSubpage = theProj.GetSubpage("group_" & treeLocalThemes.SelectedNode.Text)
                Else
                    If theTheme IsNot Nothing Then
                        theSubpage = theProj.GetSubpage("theme_" & theTheme.Name)
                    End If
                End If

                If theSubpage IsNot Nothing Then
                    panelForm.Visible = True
                    PreviewHost.Visible = False
                    ' Errors are ignored per object, so one object that fails does not stop the
                    ' others from becoming interactive.
                    For Each aGUIObject In theSubpage.Order
                        Try
                            aGUIObject.Interactive = True
                        Catch ex As Exception

                        End Try
                    Next
                    ' The form is created only when first needed, at the subpage's own width and
                    ' height.
                    If theSubpage.Form Is Nothing Then
                        theSubpage.CreateForm(theSubpage.Width, theSubpage.Height)
                    End If

                    ' The first time, the form is made borderless and non-topmost, filled into the
                    ' panel and laid out. Later selections take the Else branch. The
                    ' Controls.Clear above has taken the form out of panelForm, so that branch
                    ' re-parents it and redraws it.
                    If theSubpage.IsOpen = False Then
                        Dim aForm = theSubpage.Form
                        aForm.Width = panelForm.Width
                        aForm.Height = panelForm.Height
                        aForm.Anchor = AnchorStyles.None
                        aForm.Dock = DockStyle.Fill
                        aForm.picShadow.Visible = False
                        theSubpage.Interactive = True
                        theSubpage.IsOpen = True
                        aForm.BackColor = SystemColors.ControlDark
                        theSubpage.SelectAll(False)
                        theSubpage.UpdateUI()
                        ' The form's resize handler is called directly so the page is laid out for
                        ' the panel's size before the form is shown.
                        theSubpage.Form.PageForm_Resize(theSubpage.Form, New EventArgs)
                        aForm.TopMost = False
                        aForm.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                        aForm.Parent = panelForm
                        aForm.Show()
                        aForm.Focus()
                        aForm.BringToFront()
                    Else
                        theSubpage.Form.Parent = panelForm
                        theSubpage.ShowPage() '// make sure to redraw the page
                    End If
                ElseIf theTheme IsNot Nothing Then
                    PreviewHost.Visible = True
                    panelForm.Visible = False
                    Select Case treeLocalThemes.SelectedNode.Parent.Text
                        Case "Buttons"
                            ' The button is centred in the host: with a host 400 wide and a theme
                            ' 100 wide, X is 400/2 - 100/2 = 150.
                            Dim buttonObject As New GUIButton(PreviewHost.Width / 2 - theTheme.ThemeWidth / 2, PreviewHost.Height / 2 - theTheme.ThemeHeight / 2, theTheme.ThemeWidth, theTheme.ThemeHeight, 0, "Text", "Text", Nothing, Nothing, theTheme, "", "")
                            buttonObject.Interactive = True
                            PreviewWPFLibrary.GraphicsList.Add(buttonObject)
                            buttonObject.buttonThemed = False
                            buttonObject.RedrawButton()

                        Case "Gauges & Sliders"
                            Dim gaugeObject As New GUIGauge(PreviewHost.Width / 2 - theTheme.ThemeWidth / 2, PreviewHost.Height / 2 - theTheme.ThemeHeight / 2, theTheme.ThemeWidth, theTheme.ThemeHeight, 0, theTheme)
                            gaugeObject.Interactive = True
                            PreviewWPFLibrary.GraphicsList.Add(gaugeObject)
                            gaugeObject.gaugeThemed = False
                            gaugeObject.RedrawGauge()

                        Case "Text"
                            ' Text and input previews fill the whole host from 0,0. When Resize
                            ' later centres them, the result is still 0, because their width
                            ' equals the host width.
                            Dim textObject As New GUIText(0, 0, PreviewHost.Width, PreviewHost.Height, "Text", 0, theTheme)
                            textObject.Interactive = True
                            PreviewWPFLibrary.GraphicsList.Add(textObject)
                            textObject.RedrawText()

                        Case "Input Fields"
                            Dim inputObject As New GUIInput(0, 0, PreviewHost.Width, PreviewHost.Height, "Text", 0, 0, theTheme)
                            inputObject.Interactive = True
                            PreviewWPFLibrary.GraphicsList.Add(inputObject)
                            inputObject.RedrawInputField()

                        Case "Backgrounds"
                            ' A background is drawn as the canvas background, not as an object, so
                            ' GraphicsList stays empty for it.
                            DrawBG(theTheme)

                    End Select
                    PreviewWPFLibrary.InvalidateArrange()
                End If
            End If
        Else
            lblAuthorName.Text = ""
            lblDesignName.Text = ""
            lblLastModDate.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Records a host-sized rectangle in the theme's colour, then the image over it, into one
    ''' DrawingVisual and uses that as the canvas background. The sizes are fixed at drawing time,
    ''' so Resize has to call this again.
    ''' </summary>
    Private Sub DrawBG(ByVal theTheme As Theme)
        Dim aDV As New Windows.Media.DrawingVisual
        Dim aDC = aDV.RenderOpen
		If theTheme.Background.BGColor <> Nothing Then
			' The System.Drawing colour is rebuilt as a WPF colour from its alpha, red, green and
			' blue parts.
			aDC.DrawRectangle(New Windows.Media.SolidColorBrush(Windows.Media.Color.FromArgb(theTheme.Background.BGColor.A, theTheme.Background.BGColor.R, theTheme.Background.BGColor.G, theTheme.Background.BGColor.B)), Nothing, New Windows.Rect(0, 0, PreviewHost.Width, PreviewHost.Height))
		End If
		' The image path is the project's image folder joined with the file name. If the file is
		' missing, only the colour is drawn.
		If theTheme.Background IsNot Nothing AndAlso theTheme.Background.Filename <> "" AndAlso IO.File.Exists(theTheme.Project.ImagePath.FullName & "\" & theTheme.Background.Filename) Then
			Dim BitmapImage As Windows.Media.Imaging.BitmapImage = New Windows.Media.Imaging.BitmapImage(New Uri(theTheme.Project.ImagePath.FullName & "\" & theTheme.Background.Filename))
			Dim brush As Windows.Media.ImageBrush = New Windows.Media.ImageBrush(BitmapImage)
			If (theTheme.Background.Tile = True) Then
				brush.TileMode = Windows.Media.TileMode.Tile
			Else
				brush.TileMode = Windows.Media.TileMode.None
			End If
			brush.Stretch = Windows.Media.Stretch.Fill

			brush.AlignmentX = Windows.Media.AlignmentX.Left
			brush.AlignmentY = Windows.Media.AlignmentY.Top
			' The viewport is one image at its own pixel size, starting at the top left. A 64x64
			' image with Tile set repeats 6.25 times across a host 400 wide. Without Tile, the
			' image appears once in the corner and the colour shows around it.
			brush.Viewport = New Windows.Rect(0, 0, BitmapImage.PixelWidth, BitmapImage.PixelHeight)
			brush.ViewportUnits = Windows.Media.BrushMappingMode.Absolute
			aDC.DrawRectangle(brush, Nothing, New Windows.Rect(0, 0, PreviewHost.Width, PreviewHost.Height))
		End If
		' A DrawingContext has to be closed before the visual's content is available to render.
		aDC.Close()

		PreviewWPFLibrary.Background = New Windows.Media.VisualBrush(aDV)
    End Sub


    ''' <summary>
    ''' A WPF element can have only one parent, so the canvas is taken out of its Viewbox to leave
    ''' it free for another host.
    ''' </summary>
    Private Sub frmThemeLibrary_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		CType(PreviewHost.Child, Windows.Controls.Viewbox).Child = Nothing
    End Sub

	''' <summary>
	''' Keeps the preview matching the host's size, and redraws a drawn background, because DrawBG
	''' fixes its size when it runs.
	''' </summary>
	Private Sub frmThemeLibrary_Resize(sender As Object, e As EventArgs) Handles Me.Resize
		If m_Initialized Then
			PreviewWPFLibrary.Width = PreviewHost.Width
			PreviewWPFLibrary.Height = PreviewHost.Height
			If PreviewWPFLibrary.GraphicsList.Count > 0 Then
				Dim aGui As GUIObject = PreviewWPFLibrary.GraphicsList(0)
				' Each preview adds just one object, so the first entry is the preview. A host of
				' 500x300 and an object of 100x40 give X 200 and Y 130.
				aGui.X = (PreviewHost.Width / 2) - (aGui.Width / 2)
				aGui.Y = (PreviewHost.Height / 2) - (aGui.Height / 2)
			End If
			' After a level 3 selection the background is Nothing, unless the item was a
			' background, so only background previews are redrawn here.
			If PreviewWPFLibrary.Background IsNot Nothing AndAlso PreviewWPFLibrary.Background IsNot Windows.Media.Brushes.Transparent Then
				If treeLocalThemes.SelectedNode IsNot Nothing AndAlso treeLocalThemes.SelectedNode.Level = 3 Then
					' Any failure in the lookup or the redraw is ignored, and the old background
					' stays.
					Try
						Dim theProj As Project = CType(treeLocalThemes.SelectedNode.Parent.Parent.Tag, Project)
						DrawBG(theProj.GetTheme(treeLocalThemes.SelectedNode.Text))
					Catch ex As Exception

					End Try
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Moving the splitter changes the host's size without a form Resize, so the same layout code
	''' is run. The arguments go unused, so Nothing is passed.
	''' </summary>
	Private Sub splitLocal_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles splitLocal.SplitterMoved
		frmThemeLibrary_Resize(Nothing, Nothing)
	End Sub

	''' <summary>
	''' What is dragged depends on the level: the Project for a project node, the category node
	''' itself, the Theme for a theme item, or the Subpage for a group item. Copy or Link is
	''' allowed, and the drop target chooses which to use.
	''' </summary>
	Private Sub treeLocalThemes_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles treeLocalThemes.ItemDrag
		Dim aNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = e.Item(0)
		If aNode.Level = 1 Then
			treeLocalThemes.DoDragDrop(CType(aNode.Tag, Project), Windows.Forms.DragDropEffects.Copy Or Windows.Forms.DragDropEffects.Link)
		ElseIf aNode.Level = 2 Then
			treeLocalThemes.DoDragDrop(aNode, Windows.Forms.DragDropEffects.Copy Or Windows.Forms.DragDropEffects.Link)
		ElseIf aNode.Level = 3 And aNode.Parent.Text <> "Groups" Then
			Dim theTheme As Theme = CType(aNode.Parent.Parent.Tag, Project).GetTheme(aNode.Text)
			treeLocalThemes.DoDragDrop(theTheme, Windows.Forms.DragDropEffects.Copy Or Windows.Forms.DragDropEffects.Link)
		ElseIf aNode.Level = 3 And aNode.Parent.Text = "Groups" Then
			Dim theSubpage As Subpage = CType(aNode.Parent.Parent.Tag, Project).GetSubpage("group_" & aNode.Text)
			treeLocalThemes.DoDragDrop(theSubpage, Windows.Forms.DragDropEffects.Copy Or Windows.Forms.DragDropEffects.Link)
		End If
	End Sub

	''' <summary>
	''' Opens the themes folder through the shell, or reports that it does not exist.
	''' </summary>
	Private Sub btnThemesFolder_Click(sender As Object, e As EventArgs) Handles btnThemesFolder.Click
		If IO.Directory.Exists(My.Application.appDir & IO.Path.DirectorySeparatorChar & "themes") Then
			Process.Start(My.Application.appDir & IO.Path.DirectorySeparatorChar & "themes")
		Else
			MsgBox("Themes folder does not exist.")
		End If
	End Sub
End Class
