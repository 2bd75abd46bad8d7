Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Imaging
Imports Syncfusion.Windows.Forms.Tools

''' <summary>
''' A page (one orientation) or, through Subpage, a subpage of a project. The objects live in the
''' WPF canvas; Order is its GraphicsList. The editor window (PageForm) is made by CreateForm.
''' </summary>
<Serializable()> _
Public Class Page
    Implements IComparable

    Public Enum autoPosition
        TopLeft = 1
        TopCentre = 2
        TopRight = 3
        Center = 4
        BottomLeft = 5
        BottomCenter = 6
        BottomRight = 7
    End Enum

    Private m_Name As String
    Private m_Orientation As String
    Private m_Project As Project
    Private m_Folder As String = ""
    Private m_Join As Integer
    Private m_StartUp As Boolean
    Private m_Theme As Theme
    Private m_Tags As String = ""
    Private m_Timers As New List(Of PageTimer)
    Private m_Gestures As New List(Of QuameDex.Gesture)
    Private m_Transition As String = "None"
    Private m_TransitionSubtype As String = "None"
    Private m_TransitionTime As Double
    Private m_TransitionEaseIn As Boolean
    Private m_TransitionEaseOut As Boolean
    Private m_Width As Integer
    Private m_Height As Integer
    Private m_Clip As Boolean
    Private m_Interactive As Boolean
    Private m_PageType As Boolean = True
    Private m_ObjectChanged As Boolean
    Private m_PageNeedsRedrawing As Boolean
    Private m_SubpageList As New List(Of GUISubpage)
    Private m_IsOpen As Boolean
    Private m_ForcingClose As Boolean
    Private m_ZoomLevel As Double = 1

    <NonSerialized()> Private m_WPF As DrawingCanvas
    <NonSerialized()> Private m_Form As PageForm
    <NonSerialized()> Private m_UndoList As New List(Of CommandBase)
    <NonSerialized()> Private m_UndoNames As New List(Of String)
    ' Number of commands in m_UndoList that are currently applied.
    <NonSerialized()> Private m_UndoPosition As Integer

    Public Sub New(ByVal pageName As String, ByVal pageOrientation As String, ByVal proj As Project)
        m_Name = pageName
        m_Orientation = pageOrientation
        m_Project = proj
        m_WPF = New DrawingCanvas()
    End Sub

#Region "Properties"
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property

    Public Property Orientation() As String
        Get
            Return m_Orientation
        End Get
        Set(ByVal value As String)
            m_Orientation = value
        End Set
    End Property

    Public Property Folder() As String
        Get
            Return m_Folder
        End Get
        Set(ByVal value As String)
            m_Folder = value
        End Set
    End Property

    Public Property Join() As Integer
        Get
            Return m_Join
        End Get
        Set(ByVal value As Integer)
            m_Join = value
        End Set
    End Property

    Public Property StartUp() As Boolean
        Get
            Return m_StartUp
        End Get
        Set(ByVal value As Boolean)
            m_StartUp = value
        End Set
    End Property

    Public Property Theme() As Theme
        Get
            Return m_Theme
        End Get
        Set(ByVal value As Theme)
            m_Theme = value
        End Set
    End Property

    Public Property Tags() As String
        Get
            Return m_Tags
        End Get
        Set(ByVal value As String)
            m_Tags = value
        End Set
    End Property

    Public ReadOnly Property Timers() As List(Of PageTimer)
        Get
            Return m_Timers
        End Get
    End Property

    Public Property Gestures() As List(Of QuameDex.Gesture)
        Get
            Return m_Gestures
        End Get
        Set(ByVal value As List(Of QuameDex.Gesture))
            m_Gestures = value
        End Set
    End Property

    Public Property Transition() As String
        Get
            Return m_Transition
        End Get
        Set(ByVal value As String)
            m_Transition = value
        End Set
    End Property

    Public Property TransitionSubtype() As String
        Get
            Return m_TransitionSubtype
        End Get
        Set(ByVal value As String)
            m_TransitionSubtype = value
        End Set
    End Property

    Public Property TransitionTime() As Double
        Get
            Return m_TransitionTime
        End Get
        Set(ByVal value As Double)
            m_TransitionTime = value
        End Set
    End Property

    Public Property TransitionEaseIn() As Boolean
        Get
            Return m_TransitionEaseIn
        End Get
        Set(ByVal value As Boolean)
            m_TransitionEaseIn = value
        End Set
    End Property

    Public Property TransitionEaseOut() As Boolean
        Get
            Return m_TransitionEaseOut
        End Get
        Set(ByVal value As Boolean)
            m_TransitionEaseOut = value
        End Set
    End Property

    Public Property Width() As Integer
        Get
            Return m_Width
        End Get
        Set(ByVal value As Integer)
            m_Width = value
        End Set
    End Property

    Public Property Height() As Integer
        Get
            Return m_Height
        End Get
        Set(ByVal value As Integer)
            m_Height = value
        End Set
    End Property

    Public Property Clip() As Boolean
        Get
            Return m_Clip
        End Get
        Set(ByVal value As Boolean)
            m_Clip = value
        End Set
    End Property

    ''' <summary>
    ''' An interactive page (theme library preview) takes no designer editing.
    ''' </summary>
    Public Property Interactive() As Boolean
        Get
            Return m_Interactive
        End Get
        Set(ByVal value As Boolean)
            m_Interactive = value
        End Set
    End Property

    ''' <summary>
    ''' True for a page, False for a subpage.
    ''' </summary>
    Public Property PageType() As Boolean
        Get
            Return m_PageType
        End Get
        Set(ByVal value As Boolean)
            m_PageType = value
        End Set
    End Property

    Public Property ObjectChanged() As Boolean
        Get
            Return m_ObjectChanged
        End Get
        Set(ByVal value As Boolean)
            m_ObjectChanged = value
        End Set
    End Property

    Public Property PageNeedsRedrawing() As Boolean
        Get
            Return m_PageNeedsRedrawing
        End Get
        Set(ByVal value As Boolean)
            m_PageNeedsRedrawing = value
        End Set
    End Property

    Public ReadOnly Property SubpageList() As List(Of GUISubpage)
        Get
            Return m_SubpageList
        End Get
    End Property

    Public ReadOnly Property WPF() As DrawingCanvas
        Get
            Return m_WPF
        End Get
    End Property

    ''' <summary>
    ''' The canvas's VisualCollection. Declared Object because callers reach the objects' members
    ''' late-bound.
    ''' </summary>
    Public ReadOnly Property Order() As Object
        Get
            Return m_WPF.GraphicsList
        End Get
    End Property

    Public ReadOnly Property Form() As PageForm
        Get
            Return m_Form
        End Get
    End Property

    Public Property IsOpen() As Boolean
        Get
            Return m_IsOpen
        End Get
        Set(ByVal value As Boolean)
            m_IsOpen = value
        End Set
    End Property

    Public ReadOnly Property ForcingClose() As Boolean
        Get
            Return m_ForcingClose
        End Get
    End Property

    Public ReadOnly Property ZoomLevel() As Double
        Get
            Return m_ZoomLevel
        End Get
    End Property

    Public Function GetProject() As Project
        Return m_Project
    End Function
#End Region

#Region "Editor window"
    Public Function CreateForm(ByVal w As Integer, ByVal h As Integer) As PageForm
        m_Width = w
        m_Height = h
        m_Form = New PageForm(Me)
        m_Form.MdiParent = frmMain
        ' Room for the page and the shadow around it.
        m_Form.ClientSize = New System.Drawing.Size(w + 8, h + 8)
        ChangeTitle(m_Name)
        JoinElement(m_WPF, True)
        AddHandler m_WPF.Loaded, AddressOf m_Form.WPF_Loaded
        JoinAllObjects()
        ApplyZoom()
        RedrawPageBackground()
        Return m_Form
    End Function

    Public Sub ShowPage()
        If m_Form Is Nothing Then CreateForm(m_Width, m_Height)
        m_IsOpen = True
        UpdateUI()
        m_Form.Show()
        m_Form.BringToFront()
        EnableUndoMenuItems()
    End Sub

    ''' <summary>
    ''' The window is only hidden (PageForm_Closing cancels), so it can be shown again.
    ''' </summary>
    Public Sub Close()
        SelectAll(False)
        m_IsOpen = False
    End Sub

    Public Sub ForceClose()
        If m_Form IsNot Nothing Then
            m_ForcingClose = True
            SelectAll(False)
            ' Unjoin first: the canvas and its objects outlive this window.
            JoinElement(m_WPF, False)
            RemoveHandler m_WPF.Loaded, AddressOf m_Form.WPF_Loaded
            For Each obj As Object In m_WPF.GraphicsList
                If TypeOf obj Is GUIObject Then JoinElement(obj, False)
            Next
            CType(m_Form.ElementHost1.Child, System.Windows.Documents.AdornerDecorator).Child = Nothing
            m_Form.ElementHost1.Child = Nothing
            m_Form.Close()
            m_Form.Dispose()
            m_Form = Nothing
            m_ForcingClose = False
        End If
        m_IsOpen = False
    End Sub

    Public Sub ChangeTitle(ByVal pageName As String)
        If m_Form Is Nothing Then Exit Sub
        If TypeOf Me Is Subpage Then
            m_Form.Text = pageName & " (Subpage)"
        Else
            m_Form.Text = pageName & " (" & m_Orientation & ")"
        End If
    End Sub

    ''' <summary>
    ''' Sets the object's OwnerPage and joins the editor's routed-event handlers to it. Handlers
    ''' are removed before they are added, so joining twice does not double them.
    ''' </summary>
    Friend Sub JoinObject(ByVal obj As GUIObject)
        obj.OwnerPage = Me
        If m_Form IsNot Nothing Then
            JoinElement(obj, False)
            JoinElement(obj, True)
            obj.UpdateAdornerLayerManually()
        End If
    End Sub

    Private Sub JoinElement(ByVal element As System.Windows.UIElement, ByVal join As Boolean)
        If join Then
            AddHandler element.MouseDown, AddressOf m_Form.GUIObject_MouseDown
            ' Moves over an object bubble up to the canvas, so only the canvas takes them, once.
            If element Is m_WPF Then AddHandler element.MouseMove, AddressOf m_Form.GUIObject_MouseMove
            AddHandler element.MouseUp, AddressOf m_Form.GUIObject_MouseUp
            AddHandler element.DragEnter, AddressOf m_Form.PageForm_DragEnter
            AddHandler element.DragOver, AddressOf m_Form.PageForm_DragOver
            AddHandler element.DragLeave, AddressOf m_Form.PageForm_DragLeave
            AddHandler element.Drop, AddressOf m_Form.PageForm_DragDrop
        Else
            RemoveHandler element.MouseDown, AddressOf m_Form.GUIObject_MouseDown
            RemoveHandler element.MouseMove, AddressOf m_Form.GUIObject_MouseMove
            RemoveHandler element.MouseUp, AddressOf m_Form.GUIObject_MouseUp
            RemoveHandler element.DragEnter, AddressOf m_Form.PageForm_DragEnter
            RemoveHandler element.DragOver, AddressOf m_Form.PageForm_DragOver
            RemoveHandler element.DragLeave, AddressOf m_Form.PageForm_DragLeave
            RemoveHandler element.Drop, AddressOf m_Form.PageForm_DragDrop
        End If
    End Sub

    Private Sub JoinAllObjects()
        For Each obj As Object In m_WPF.GraphicsList
            If TypeOf obj Is GUIObject Then JoinObject(obj)
        Next
    End Sub

    ''' <summary>
    ''' Redraws every object and the background, and re-joins objects that undo or redo put back.
    ''' With refreshForm the editor window repaints at once.
    ''' </summary>
    Public Sub UpdateUI(Optional ByVal refreshForm As Boolean = False)
        For Each obj As Object In m_WPF.GraphicsList
            If TypeOf obj Is GUIObject Then
                JoinObject(obj)
                obj.UpdateUI()
            End If
        Next
        ApplyZoom()
        RedrawPageBackground()
        m_PageNeedsRedrawing = False
        m_WPF.InvalidateArrange()
        If refreshForm AndAlso m_Form IsNot Nothing Then m_Form.Refresh()
    End Sub

    ''' <summary>
    ''' Paints the page theme's background colour and image (stretched, or tiled at the image's
    ''' pixel size) onto the canvas; without a background theme the canvas is black.
    ''' </summary>
    Public Sub RedrawPageBackground()
        If m_Theme Is Nothing OrElse m_Theme.Background Is Nothing Then
            m_WPF.Background = New SolidColorBrush(Colors.Black)
            Exit Sub
        End If

        Dim bg As ThemeBackground = m_Theme.Background
        Dim area As New System.Windows.Rect(0, 0, m_Width, m_Height)
        Dim aDV As New DrawingVisual
        Dim aDC As DrawingContext = aDV.RenderOpen
        ' An empty rectangle first, so the brush always covers the whole page.
        aDC.DrawRectangle(Brushes.Transparent, Nothing, area)
        If bg.BGColor <> Nothing Then
            aDC.DrawRectangle(New SolidColorBrush(Color.FromArgb(bg.BGColor.A, bg.BGColor.R, bg.BGColor.G, bg.BGColor.B)), Nothing, area)
        End If
        Dim imgFile As String = m_Project.ImagePath.FullName & "\" & bg.Filename
        If bg.Filename <> "" AndAlso IO.File.Exists(imgFile) Then
            Dim img As New BitmapImage()
            img.BeginInit()
            img.CacheOption = BitmapCacheOption.OnLoad
            img.UriSource = New Uri(imgFile)
            img.EndInit()
            Dim brush As New ImageBrush(img)
            brush.Stretch = Stretch.Fill
            brush.AlignmentX = AlignmentX.Left
            brush.AlignmentY = AlignmentY.Top
            If bg.Tile Then
                brush.TileMode = TileMode.Tile
                brush.Viewport = New System.Windows.Rect(0, 0, img.PixelWidth, img.PixelHeight)
                brush.ViewportUnits = BrushMappingMode.Absolute
            End If
            aDC.DrawRectangle(brush, Nothing, area)
        End If
        aDC.Close()
        m_WPF.Background = New VisualBrush(aDV)
    End Sub

    ''' <summary>
    ''' Renders the page at its own size (zoom 1) into a bitmap, also when no window shows it.
    ''' </summary>
    Public Function GetStaticRenderingPNG() As RenderTargetBitmap
        Dim zoom As Transform = m_WPF.LayoutTransform
        m_WPF.LayoutTransform = Nothing
        m_WPF.Width = m_Width
        m_WPF.Height = m_Height
        RedrawPageBackground()
        m_WPF.Measure(New System.Windows.Size(m_Width, m_Height))
        m_WPF.Arrange(New System.Windows.Rect(0, 0, m_Width, m_Height))
        m_WPF.UpdateLayout()
        Dim rtb As New RenderTargetBitmap(m_Width, m_Height, 96, 96, PixelFormats.Pbgra32)
        rtb.Render(m_WPF)
        m_WPF.LayoutTransform = zoom
        Return rtb
    End Function
#End Region

#Region "Objects"
    Private Sub PlaceObject(ByVal obj As GUIObject, ByVal addUndo As Boolean, ByVal undoName As String)
        m_WPF.GraphicsList.Add(obj)
        Panel.SetZIndex(obj, m_WPF.GraphicsList.Count - 1)
        JoinObject(obj)
        If addUndo Then AddCommandToHistory(New CommandAdd(obj), undoName)
    End Sub

    Public Sub AddButton(ByVal obj As GUIButton, ByVal addUndo As Boolean)
        PlaceObject(obj, addUndo, "Add Button")
    End Sub

    Public Sub AddTextObject(ByVal obj As GUIText, ByVal addUndo As Boolean)
        PlaceObject(obj, addUndo, "Add Text")
    End Sub

    Public Sub AddGauge(ByVal obj As GUIGauge, ByVal addUndo As Boolean)
        PlaceObject(obj, addUndo, "Add Gauge")
    End Sub

    Public Sub AddImage(ByVal obj As GUIImage, ByVal addUndo As Boolean)
        PlaceObject(obj, addUndo, "Add Image")
    End Sub

    Public Sub AddInput(ByVal obj As GUIInput, ByVal addUndo As Boolean)
        PlaceObject(obj, addUndo, "Add Input")
    End Sub

    Public Sub AddList(ByVal obj As GUIList, ByVal addUndo As Boolean)
        PlaceObject(obj, addUndo, "Add List")
    End Sub

    Public Sub AddSlider(ByVal obj As GUISlider, ByVal addUndo As Boolean)
        PlaceObject(obj, addUndo, "Add Slider")
    End Sub

    Public Sub AddVideoWindow(ByVal obj As GUIVideoWindow, ByVal addUndo As Boolean)
        PlaceObject(obj, addUndo, "Add Video Window")
    End Sub

    Public Sub AddWebpage(ByVal obj As GUIWebpage, ByVal addUndo As Boolean)
        PlaceObject(obj, addUndo, "Add Webpage")
    End Sub

    ''' <summary>
    ''' Places a reference to the subpage at x, y; the caller sets its other properties.
    ''' </summary>
    Public Function AddSubpage(ByVal sp As Subpage, ByVal x As Integer, ByVal y As Integer, ByVal addUndo As Boolean) As GUISubpage
        Dim obj As New GUISubpage(sp, x, y)
        m_SubpageList.Add(obj)
        PlaceObject(obj, addUndo, "Add Subpage To Page")
        Return obj
    End Function

    Public Function GetSubpage(ByVal subpageName As String) As GUISubpage
        For Each obj As Object In m_WPF.GraphicsList
            If TypeOf obj Is GUISubpage AndAlso obj.Subpage IsNot Nothing AndAlso obj.Subpage.Name.ToLower = subpageName.ToLower Then
                Return obj
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Lists that show the named subpage as header, title, content or footer.
    ''' </summary>
    Public Function GetLists(ByVal subpageName As String) As List(Of GUIList)
        Dim lists As New List(Of GUIList)
        For Each obj As Object In m_WPF.GraphicsList
            If TypeOf obj Is GUIList Then
                Dim l As GUIList = obj
                For Each sp As Subpage In {l.HeaderSubpage, l.TitleSubpage, l.ContentSubpage, l.FooterSubpage}
                    If sp IsNot Nothing AndAlso sp.Name = subpageName Then
                        lists.Add(l)
                        Exit For
                    End If
                Next
            End If
        Next
        Return lists
    End Function

    Public Sub DeleteSubpage(ByVal sp As GUISubpage)
        If sp Is Nothing Then Exit Sub
        sp.ObjSelected = False
        m_WPF.GraphicsList.Remove(sp)
        m_SubpageList.Remove(sp)
        m_Project.SaveSnapshot("Delete Subpage Reference")
    End Sub

    ''' <summary>
    ''' Keeps the project tree and SubpageList in step when a subpage reference comes onto or
    ''' leaves this page. The tree path is project, page name, orientation.
    ''' </summary>
    Friend Sub SubpageReferenceChanged(ByVal subpageRef As GUISubpage, ByVal added As Boolean)
        Dim projNode As TreeNodeAdv = frmMain.FindNodeByName(m_Project.FullName, Nothing)
        If added Then
            If Not m_SubpageList.Contains(subpageRef) Then m_SubpageList.Add(subpageRef)
            Dim pgNode As TreeNodeAdv = frmMain.FindNode(m_Name, projNode)
            If pgNode Is Nothing Then Exit Sub
            Dim tNode As TreeNodeAdv = frmMain.FindNode(m_Orientation, pgNode)
            If tNode Is Nothing Then Exit Sub
            Dim newNode As New TreeNodeAdv
            frmMain.ShowReference(newNode, subpageRef)
            tNode.Nodes.Add(newNode)
        Else
            m_SubpageList.Remove(subpageRef)
            For Each fNode As TreeNodeAdv In frmMain.FindNodesByName(subpageRef.Subpage.Name, projNode)
                If fNode.Parent.Text = m_Orientation AndAlso fNode.Parent.Parent.Text = m_Name Then
                    fNode.Remove()
                End If
            Next
        End If
        frmMain.treeProjects.Refresh()
    End Sub

    ''' <summary>
    ''' Keeps the object inside the page unless the preferences allow objects outside it.
    ''' </summary>
    Public Sub ContainObject(ByVal obj As GUIObject)
        If My.Settings.AllowOutsideBounds Then Exit Sub
        If obj.X + obj.Width > m_Width Then obj.X = m_Width - obj.Width
        If obj.Y + obj.Height > m_Height Then obj.Y = m_Height - obj.Height
        If obj.X < 0 Then obj.X = 0
        If obj.Y < 0 Then obj.Y = 0
    End Sub
#End Region

#Region "Selection"
    Public Sub SelectAll(ByVal selected As Boolean)
        For Each obj As Object In m_WPF.GraphicsList
            If TypeOf obj Is GUIObject Then obj.ObjSelected = selected
        Next
    End Sub

    Public Function GetSelectedArray() As GUIObject()
        Dim selected As New List(Of GUIObject)
        For Each obj As Object In m_WPF.GraphicsList
            If TypeOf obj Is GUIObject AndAlso obj.ObjSelected Then selected.Add(obj)
        Next
        Return selected.ToArray
    End Function

    Public Function GetSelectedCount() As Integer
        Return GetSelectedArray().Length
    End Function

    ''' <summary>
    ''' Copies clones of the selected objects to frmMain.CopiedObjects, which every page pastes from.
    ''' </summary>
    Public Sub CopySelected()
        Dim selected() As GUIObject = GetSelectedArray()
        If selected.Length = 0 Then Exit Sub
        frmMain.CopiedObjects.Clear()
        For Each obj As GUIObject In selected
            frmMain.CopiedObjects.Add(obj.Clone)
        Next
    End Sub

    ''' <summary>
    ''' Adds a fresh clone of each copied object, at its copied position, and selects it. A
    ''' subpage reference is pasted only onto a page that does not yet hold that subpage.
    ''' </summary>
    Public Sub PasteSelected()
        Dim pasted As Boolean = False
        For Each copied As GUIObject In frmMain.CopiedObjects
            Dim obj As GUIObject = copied.Clone
            ' The undo commands find objects by ID, so each pasted object gets its own.
            obj.ID = Guid.NewGuid.ToString
            If TypeOf obj Is GUISubpage Then
                If Not m_PageType OrElse GetSubpage(CType(obj, GUISubpage).Subpage.Name) IsNot Nothing Then Continue For
            End If
            PlaceObject(obj, False, "")
            If TypeOf obj Is GUISubpage Then SubpageReferenceChanged(obj, True)
            ContainObject(obj)
            obj.UpdateUI()
            obj.UpdateAdornerLayerManually()
            obj.ObjSelected = True
            pasted = True
        Next
        If pasted Then
            m_WPF.InvalidateArrange()
            AddCommandToHistory(New CommandAddMultiple(Me), "Paste Object(s)")
        End If
    End Sub

    Public Sub DeleteAllSelected()
        Dim selected() As GUIObject = GetSelectedArray()
        If selected.Length = 0 Then Exit Sub
        Dim cmd As New CommandDelete(Me)
        For Each obj As GUIObject In selected
            obj.ObjSelected = False
            m_WPF.GraphicsList.Remove(obj)
            If TypeOf obj Is GUISubpage Then SubpageReferenceChanged(obj, False)
        Next
        m_WPF.InvalidateArrange()
        AddCommandToHistory(cmd, "Delete Object(s)")
    End Sub

    Public Sub LockSelected(ByVal locked As Boolean)
        If GetSelectedCount() = 0 Then Exit Sub
        Dim cmd As New CommandChangeState(Me)
        For Each obj As GUIObject In GetSelectedArray()
            obj.Locked = locked
        Next
        cmd.NewState(Me)
        AddCommandToHistory(cmd, If(locked, "Lock Objects", "Unlock Objects"))
    End Sub

    ''' <summary>
    ''' Moves the selected, unlocked objects by dx, dy.
    ''' </summary>
    Public Sub MoveAllSelected(ByVal dx As Integer, ByVal dy As Integer)
        For Each obj As GUIObject In GetSelectedArray()
            If Not obj.Locked Then
                obj.X += dx
                obj.Y += dy
                ContainObject(obj)
                m_ObjectChanged = True
            End If
        Next
        m_WPF.InvalidateArrange()
    End Sub

    ''' <summary>
    ''' Moves the edges of the selected, unlocked objects: left X, top Y, right X, bottom Y.
    ''' </summary>
    Public Sub ResizeSelected(ByVal left As Double, ByVal top As Double, Optional ByVal right As Double = 0, Optional ByVal bottom As Double = 0)
        For Each obj As GUIObject In GetSelectedArray()
            If Not obj.Locked Then
                Dim w As Double = obj.Width - left + right
                Dim h As Double = obj.Height - top + bottom
                ' An edge cannot pass the opposite one.
                If w >= 0 Then
                    obj.X += left
                    obj.Width = w
                End If
                If h >= 0 Then
                    obj.Y += top
                    obj.Height = h
                End If
                ' Inside the page, an edge stops at the page's edge.
                If Not My.Settings.AllowOutsideBounds Then
                    If obj.X < 0 Then obj.Width = Math.Max(0, obj.Width + obj.X) : obj.X = 0
                    If obj.Y < 0 Then obj.Height = Math.Max(0, obj.Height + obj.Y) : obj.Y = 0
                    If obj.X + obj.Width > m_Width Then obj.Width = Math.Max(0, m_Width - obj.X)
                    If obj.Y + obj.Height > m_Height Then obj.Height = Math.Max(0, m_Height - obj.Y)
                End If
                obj.UpdateUI()
                m_ObjectChanged = True
            End If
        Next
        m_WPF.InvalidateArrange()
    End Sub
#End Region

#Region "Z-order"
    Public Sub MoveToFront(ByVal obj As Object, ByVal addUndo As Boolean)
        MoveTo(obj, m_WPF.GraphicsList.Count - 1, addUndo, "Move To Front")
    End Sub

    Public Sub MoveToBack(ByVal obj As Object, ByVal addUndo As Boolean)
        MoveTo(obj, 0, addUndo, "Move To Back")
    End Sub

    ''' <summary>
    ''' Moves the object above the next unselected object, and above the selected run that
    ''' follows it, so that selected objects visited bottom to top keep their order.
    ''' </summary>
    Public Sub MoveForward(ByVal obj As Object, ByVal addUndo As Boolean)
        Dim list As VisualCollection = m_WPF.GraphicsList
        Dim j As Integer = SkipSelected(list.IndexOf(obj) + 1, 1)
        If j >= list.Count Then Exit Sub
        MoveTo(obj, SkipSelected(j + 1, 1) - 1, addUndo, "Move Forward")
    End Sub

    ''' <summary>
    ''' The mirror of MoveForward, for selected objects visited top to bottom.
    ''' </summary>
    Public Sub MoveBack(ByVal obj As Object, ByVal addUndo As Boolean)
        Dim j As Integer = SkipSelected(m_WPF.GraphicsList.IndexOf(obj) - 1, -1)
        If j < 0 Then Exit Sub
        MoveTo(obj, SkipSelected(j - 1, -1) + 1, addUndo, "Move Backward")
    End Sub

    Private Function SkipSelected(ByVal index As Integer, ByVal stepBy As Integer) As Integer
        Dim list As VisualCollection = m_WPF.GraphicsList
        While index >= 0 AndAlso index < list.Count AndAlso TypeOf list(index) Is GUIObject AndAlso CType(list(index), GUIObject).ObjSelected
            index += stepBy
        End While
        Return index
    End Function

    Private Sub MoveTo(ByVal obj As Object, ByVal newIndex As Integer, ByVal addUndo As Boolean, ByVal undoName As String)
        Dim list As VisualCollection = m_WPF.GraphicsList
        Dim index As Integer = list.IndexOf(obj)
        If index < 0 OrElse index = newIndex Then Exit Sub
        Dim cmd As CommandChangeOrder = Nothing
        If addUndo Then cmd = New CommandChangeOrder(Me)
        list.RemoveAt(index)
        list.Insert(newIndex, obj)
        For i As Integer = 0 To list.Count - 1
            Panel.SetZIndex(CType(list(i), System.Windows.UIElement), i)
        Next
        m_WPF.InvalidateArrange()
        If addUndo Then
            cmd.NewState(Me)
            AddCommandToHistory(cmd, undoName)
        End If
    End Sub
#End Region

#Region "Zoom"
    Public Sub ZoomIn()
        If m_ZoomLevel < 4 Then m_ZoomLevel += 0.25
        ApplyZoom()
    End Sub

    Public Sub ZoomOut()
        If m_ZoomLevel > 0.25 Then m_ZoomLevel -= 0.25
        ApplyZoom()
    End Sub

    Public Sub ZoomActual()
        m_ZoomLevel = 1
        ApplyZoom()
    End Sub

    ''' <summary>
    ''' Scrolls the window so the page point p (unzoomed) is in the middle of it.
    ''' </summary>
    Public Sub ZoomCenter(ByVal p As System.Windows.Point)
        If m_Form Is Nothing Then Exit Sub
        m_Form.AutoScrollPosition = New System.Drawing.Point(CInt(p.X * m_ZoomLevel - m_Form.ClientSize.Width / 2), CInt(p.Y * m_ZoomLevel - m_Form.ClientSize.Height / 2))
        m_Form.PageForm_Resize(m_Form, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Sizes the canvas to the page, scales it by the zoom level and fits the host and its
    ''' shadow (4 pixels wider on each side) to the result.
    ''' </summary>
    Private Sub ApplyZoom()
        m_WPF.Width = m_Width
        m_WPF.Height = m_Height
        m_WPF.LayoutTransform = New ScaleTransform(m_ZoomLevel, m_ZoomLevel)
        If m_Form Is Nothing Then Exit Sub
        Dim w As Integer = CInt(m_Width * m_ZoomLevel)
        Dim h As Integer = CInt(m_Height * m_ZoomLevel)
        m_Form.ElementHost1.Size = New System.Drawing.Size(w, h)
        m_Form.picShadow.Size = New System.Drawing.Size(w + 8, h + 8)
        m_Form.GenerateBorder()
        m_Form.PageForm_Resize(m_Form, EventArgs.Empty)
    End Sub
#End Region

#Region "Undo"
    ''' <summary>
    ''' Records a command that has already been carried out. Commands past the current position
    ''' are dropped, and the oldest go once My.Settings.UndoLimit (when above 0) is passed.
    ''' </summary>
    Public Sub AddCommandToHistory(ByVal command As CommandBase, ByVal undoName As String)
        m_Project.Saved = False
        ' With undo disabled the history is dropped, as the Disable Undo menu warns.
        If My.Settings.DisableUndo Then ClearUndo() : Exit Sub
        command.UndoName = undoName
        m_UndoList.RemoveRange(m_UndoPosition, m_UndoList.Count - m_UndoPosition)
        m_UndoNames.RemoveRange(m_UndoPosition, m_UndoNames.Count - m_UndoPosition)
        m_UndoList.Add(command)
        m_UndoNames.Add(undoName)
        If My.Settings.UndoLimit > 0 AndAlso m_UndoList.Count > My.Settings.UndoLimit Then
            m_UndoList.RemoveAt(0)
            m_UndoNames.RemoveAt(0)
        End If
        m_UndoPosition = m_UndoList.Count
        EnableUndoMenuItems()
    End Sub

    Public Sub Undo()
        If m_UndoPosition = 0 Then Exit Sub
        m_UndoPosition -= 1
        m_UndoList(m_UndoPosition).Undo(Me)
        AfterUndoRedo()
    End Sub

    Public Sub Redo()
        If m_UndoPosition >= m_UndoList.Count Then Exit Sub
        m_UndoList(m_UndoPosition).Redo(Me)
        m_UndoPosition += 1
        AfterUndoRedo()
    End Sub

    Private Sub AfterUndoRedo()
        ' Undo and redo put clones in the objects' places, so the subpage list is read again.
        m_SubpageList = m_WPF.GraphicsList.OfType(Of GUISubpage)().ToList()
        JoinAllObjects()
        m_WPF.InvalidateArrange()
        m_Project.Saved = False
        EnableUndoMenuItems()
        If GetSelectedCount() > 1 Then
            frmMain.MultipleObjectsSelected(True)
            frmMain.ObjectSelected(True)
        Else
            frmMain.MultipleObjectsSelected(False)
            frmMain.ObjectSelected(GetSelectedCount() = 1)
        End If
    End Sub

    Public Sub ClearUndo()
        m_UndoList.Clear()
        m_UndoNames.Clear()
        m_UndoPosition = 0
        EnableUndoMenuItems()
    End Sub

    ''' <summary>
    ''' Shows this page's history in the main form's Edit menu and turns off project-level undo.
    ''' </summary>
    Public Sub EnableUndoMenuItems()
        frmMain.bUndoProject = False
        With frmMain
            .mnuEditUndo.Enabled = (m_UndoPosition > 0)
            .mnuEditRedo.Enabled = (m_UndoPosition < m_UndoList.Count)
            If .mnuEditUndo.Enabled Then
                .mnuEditUndo.Text = "Undo " & m_UndoNames(m_UndoPosition - 1)
            Else
                .mnuEditUndo.Text = "Can't Undo"
            End If
            If .mnuEditRedo.Enabled Then
                .mnuEditRedo.Text = "Redo " & m_UndoNames(m_UndoPosition)
            Else
                .mnuEditRedo.Text = "Can't Redo"
            End If
            .mnuClearUndo.Enabled = (m_UndoList.Count <> 0)
        End With
    End Sub
#End Region

#Region "Copies"
    ''' <summary>
    ''' A copy sharing the objects, project and window, with its own copies of the gestures, so
    ''' the gesture manager can keep the gestures as they were before an edit.
    ''' </summary>
    Public Function Clone() As Page
        Dim p As Page = ShallowClone()
        p.m_Gestures = New List(Of QuameDex.Gesture)
        For Each g As QuameDex.Gesture In m_Gestures
            p.m_Gestures.Add(g.Clone)
        Next
        Return p
    End Function

    ''' <summary>
    ''' A field-by-field copy: name, size, clip and theme can be edited on it without touching
    ''' this page.
    ''' </summary>
    Public Function ShallowClone() As Page
        Return CType(Me.MemberwiseClone(), Page)
    End Function
#End Region

    ''' <summary>
    ''' Pages sort by name.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        If Not TypeOf obj Is Page Then
            Throw New Exception("Object is not Page")
        End If
        Return String.Compare(Me.Name, DirectCast(obj, Page).Name)
    End Function

End Class
