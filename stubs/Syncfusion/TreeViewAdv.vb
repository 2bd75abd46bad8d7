' Stand-in for the tree view of Syncfusion's Windows Forms tools (TreeViewAdv and its nodes), written
' from the program's callers alone: frmMain, frmThemeLibrary, frmAdvancedActions, frmFeedbackProperties,
' frmGestureProperties, CommandAdd, CommonCode, PageForm and Project, and their designer files.
' It is a Windows Forms TreeView. The tree's Root is a node that is not shown: its Nodes are the top
' nodes, which have Level 1. A node shows one image on its left: from StateImageList its open, closed
' or no-children image when the tree has a StateImageList, else the first of its LeftImageIndices from
' LeftImageList. Its RightImageIndices are drawn from RightImageList after its text.
Imports System.ComponentModel

Namespace Syncfusion.Windows.Forms.Tools

    Public Enum TreeNodeAdvSortType
        Text
    End Enum

    Public Class TreeNodeAdvStyleInfo
        Public Property EnsureDefaultOptionedChild As Boolean
    End Class

    Public Class StyleNamePair
        Public Sub New(name As String, style As TreeNodeAdvStyleInfo)
            Me.Name = name
            Me.Style = style
        End Sub

        Public Property Name As String
        Public Property Style As TreeNodeAdvStyleInfo
    End Class

    ''' <summary>
    ''' The label a tree shows over a node: its help text, or its whole text when the tree cuts it off.
    ''' With IgnoreMouseMessages the mouse goes through it to the tree beneath.
    ''' </summary>
    Public Class ToolTipLabel
        Inherits Label

        Private Const WM_NCHITTEST As Integer = &H84
        Private Const HTTRANSPARENT As Integer = -1

        Public Property IgnoreMouseMessages As Boolean

        Protected Overrides Sub WndProc(ByRef m As Message)
            If IgnoreMouseMessages AndAlso m.Msg = WM_NCHITTEST Then
                m.Result = New IntPtr(HTTRANSPARENT)
                Return
            End If
            MyBase.WndProc(m)
        End Sub
    End Class

    <Serializable()>
    Public Class TreeNodeAdv
        Inherits TreeNode

        Private ReadOnly m_Tree As TreeViewAdv      ' set only on a tree's Root
        Private m_Nodes As TreeNodeAdvCollection
        Private m_LeftImageIndices As Integer() = {}
        Private m_RightImageIndices As Integer() = {}
        Private m_OpenImgIndex As Integer = -1
        Private m_ClosedImgIndex As Integer = -1
        Private m_NoChildrenImgIndex As Integer = -1
        Private m_HelpText As String = ""
        Private m_SortOrder As SortOrder = Global.System.Windows.Forms.SortOrder.Ascending
        Private m_SortType As TreeNodeAdvSortType = TreeNodeAdvSortType.Text

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            MyBase.New(text)
        End Sub

        Friend Sub New(tree As TreeViewAdv)
            m_Tree = tree
        End Sub

        ' A node dragged from the tree onto a page's WPF canvas crosses as serialized data.
        Protected Sub New(info As Runtime.Serialization.SerializationInfo, context As Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

        ''' <summary>The tree the node is in (for the Root, its own tree), or Nothing.</summary>
        Friend ReadOnly Property Tree As TreeViewAdv
            Get
                If m_Tree IsNot Nothing Then Return m_Tree
                Return TryCast(TreeView, TreeViewAdv)
            End Get
        End Property

        Public Shadows ReadOnly Property Nodes As TreeNodeAdvCollection
            Get
                If m_Nodes Is Nothing Then
                    m_Nodes = New TreeNodeAdvCollection(Me, If(m_Tree IsNot Nothing, m_Tree.BaseNodes, MyBase.Nodes))
                End If
                Return m_Nodes
            End Get
        End Property

        ''' <summary>A top node's parent is its tree's Root; the Root has none.</summary>
        Public Shadows ReadOnly Property Parent As TreeNodeAdv
            Get
                If m_Tree IsNot Nothing Then Return Nothing
                If MyBase.Parent IsNot Nothing Then Return TryCast(MyBase.Parent, TreeNodeAdv)
                Dim tv = Tree
                Return If(tv Is Nothing, Nothing, tv.Root)
            End Get
        End Property

        Public Shadows ReadOnly Property Level As Integer
            Get
                If m_Tree IsNot Nothing Then Return 0
                Return MyBase.Level + 1
            End Get
        End Property

        Public Shadows Sub Remove()
            Dim oldParent = TryCast(MyBase.Parent, TreeNodeAdv)
            MyBase.Remove()
            If oldParent IsNot Nothing Then oldParent.UpdateImage()
        End Sub

        Public Property LeftImageIndices As Integer()
            Get
                Return m_LeftImageIndices
            End Get
            Set(value As Integer())
                m_LeftImageIndices = If(value, New Integer() {})
                UpdateImage()
            End Set
        End Property

        Public Property RightImageIndices As Integer()
            Get
                Return m_RightImageIndices
            End Get
            Set(value As Integer())
                m_RightImageIndices = If(value, New Integer() {})
                If TreeView IsNot Nothing Then TreeView.Invalidate()
            End Set
        End Property

        Public Property OpenImgIndex As Integer
            Get
                Return m_OpenImgIndex
            End Get
            Set(value As Integer)
                m_OpenImgIndex = value
                UpdateImage()
            End Set
        End Property

        Public Property ClosedImgIndex As Integer
            Get
                Return m_ClosedImgIndex
            End Get
            Set(value As Integer)
                m_ClosedImgIndex = value
                UpdateImage()
            End Set
        End Property

        Public Property NoChildrenImgIndex As Integer
            Get
                Return m_NoChildrenImgIndex
            End Get
            Set(value As Integer)
                m_NoChildrenImgIndex = value
                UpdateImage()
            End Set
        End Property

        ''' <summary>Shown below the node while the mouse is over it.</summary>
        Public Property HelpText As String
            Get
                Return m_HelpText
            End Get
            Set(value As String)
                m_HelpText = If(value, "")
            End Set
        End Property

        ''' <summary>Setting the order or type sorts the node's children (in a tree) at once.</summary>
        Public Property SortOrder As SortOrder
            Get
                Return m_SortOrder
            End Get
            Set(value As SortOrder)
                m_SortOrder = value
                If Tree IsNot Nothing Then Sort()
            End Set
        End Property

        Public Property SortType As TreeNodeAdvSortType
            Get
                Return m_SortType
            End Get
            Set(value As TreeNodeAdvSortType)
                m_SortType = value
                If Tree IsNot Nothing Then Sort()
            End Set
        End Property

        ''' <summary>
        ''' Sorts the children by text in SortOrder; in a tree whose SortWithChildNodes is set, each
        ''' child then sorts its own children.
        ''' </summary>
        Public Sub Sort()
            Dim tv = Tree
            If tv IsNot Nothing Then tv.BeginUpdate()
            SortChildren(tv IsNot Nothing AndAlso tv.SortWithChildNodes)
            If tv IsNot Nothing Then tv.EndUpdate()
        End Sub

        Private Sub SortChildren(withChildren As Boolean)
            Dim children As New List(Of TreeNodeAdv)
            For Each n As TreeNodeAdv In Nodes
                children.Add(n)
            Next
            If m_SortOrder <> Global.System.Windows.Forms.SortOrder.None Then
                Dim sorted As List(Of TreeNodeAdv)
                If m_SortOrder = Global.System.Windows.Forms.SortOrder.Ascending Then
                    sorted = children.OrderBy(Function(n) n.Text, StringComparer.CurrentCulture).ToList()
                Else
                    sorted = children.OrderByDescending(Function(n) n.Text, StringComparer.CurrentCulture).ToList()
                End If
                If Not sorted.SequenceEqual(children) Then
                    ' Taking the nodes out loses their expansion and the tree's selection: both are put back.
                    ' The selection moving meanwhile raises no select events.
                    Dim tv = Tree
                    Dim selected = If(tv Is Nothing, Nothing, tv.SelectedNode)
                    Dim expanded As New List(Of TreeNode)
                    CollectExpanded(Nodes.Inner, expanded)
                    If tv IsNot Nothing Then tv.Sorting = True
                    Nodes.Inner.Clear()
                    For Each n In sorted
                        Nodes.Inner.Add(n)
                    Next
                    For Each n In expanded
                        n.Expand()
                    Next
                    If selected IsNot Nothing AndAlso selected.TreeView Is tv Then tv.SelectedNode = selected
                    If tv IsNot Nothing Then tv.Sorting = False
                End If
            End If
            If withChildren Then
                For Each n In children
                    n.SortChildren(True)
                Next
            End If
        End Sub

        Private Shared Sub CollectExpanded(nodes As TreeNodeCollection, expanded As List(Of TreeNode))
            For Each n As TreeNode In nodes
                If n.IsExpanded Then expanded.Add(n)
                CollectExpanded(n.Nodes, expanded)
            Next
        End Sub

        ''' <summary>Copies the node with its text, tag, images, help text, sort settings and children.</summary>
        Public Overrides Function Clone() As Object
            Dim copy As New TreeNodeAdv(Text)
            copy.Tag = Tag
            copy.m_LeftImageIndices = CType(m_LeftImageIndices.Clone(), Integer())
            copy.m_RightImageIndices = CType(m_RightImageIndices.Clone(), Integer())
            copy.m_OpenImgIndex = m_OpenImgIndex
            copy.m_ClosedImgIndex = m_ClosedImgIndex
            copy.m_NoChildrenImgIndex = m_NoChildrenImgIndex
            copy.m_HelpText = m_HelpText
            copy.m_SortOrder = m_SortOrder
            copy.m_SortType = m_SortType
            For Each child As TreeNodeAdv In Nodes
                copy.Nodes.Add(CType(child.Clone(), TreeNodeAdv))
            Next
            Return copy
        End Function

        Friend Sub UpdateImage()
            Dim tv = TryCast(TreeView, TreeViewAdv)
            If tv Is Nothing OrElse m_Tree IsNot Nothing Then Return
            Dim index = tv.ImageIndexOf(Me)
            If MyBase.ImageIndex <> index Then
                MyBase.ImageIndex = index
                MyBase.SelectedImageIndex = index
            End If
        End Sub

        Friend Sub UpdateImageTree()
            UpdateImage()
            For Each child As TreeNode In MyBase.Nodes
                Dim n = TryCast(child, TreeNodeAdv)
                If n IsNot Nothing Then n.UpdateImageTree()
            Next
        End Sub
    End Class

    Public Class TreeNodeAdvCollection
        Implements IEnumerable

        Private ReadOnly m_Owner As TreeNodeAdv
        Friend ReadOnly Inner As TreeNodeCollection

        Friend Sub New(owner As TreeNodeAdv, inner As TreeNodeCollection)
            m_Owner = owner
            Me.Inner = inner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Inner.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As TreeNodeAdv
            Get
                Return CType(Inner(index), TreeNodeAdv)
            End Get
        End Property

        Public Function Add(node As TreeNodeAdv) As Integer
            Dim index = Inner.Add(node)
            Changed(node)
            Return index
        End Function

        Public Sub Insert(index As Integer, node As TreeNodeAdv)
            Inner.Insert(index, node)
            Changed(node)
        End Sub

        Public Sub Remove(node As TreeNodeAdv)
            Inner.Remove(node)
            Changed(Nothing)
        End Sub

        Public Sub RemoveAt(index As Integer)
            Inner.RemoveAt(index)
            Changed(Nothing)
        End Sub

        Public Sub Clear()
            Inner.Clear()
            Changed(Nothing)
        End Sub

        Public Sub Sort()
            m_Owner.Sort()
        End Sub

        Private Sub Changed(added As TreeNodeAdv)
            If added IsNot Nothing Then added.UpdateImageTree()
            m_Owner.UpdateImage()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Inner.GetEnumerator()
        End Function
    End Class

    Public Class TreeViewAdv
        Inherits TreeView
        Implements ISupportInitialize

        ' Image index given to a node that shows no image: past the end of any image list.
        Private Const NoImage As Integer = Short.MaxValue

        Private ReadOnly m_Root As TreeNodeAdv
        Private ReadOnly m_BaseStylePairs As New List(Of StyleNamePair)
        Private ReadOnly m_HelpTextControl As New ToolTipLabel
        Private ReadOnly m_ToolTipControl As New ToolTipLabel
        Private m_LeftImageList As ImageList
        Private m_RightImageList As ImageList
        Private m_StateImageList As ImageList
        Private m_OpenImgIndex As Integer = -1
        Private m_ClosedImgIndex As Integer = -1
        Private m_Border3DStyle As Border3DStyle = Global.System.Windows.Forms.Border3DStyle.Sunken
        Private m_DragOnText As Boolean = True
        Private m_SortWithChildNodes As Boolean
        Private m_HoverNode As TreeNodeAdv
        Private m_MouseDownAt As Point

        Public Sub New()
            m_Root = New TreeNodeAdv(Me)
            For Each tip In {m_HelpTextControl, m_ToolTipControl}
                tip.Visible = False
                Controls.Add(tip)
            Next
        End Sub

        Public ReadOnly Property Root As TreeNodeAdv
            Get
                Return m_Root
            End Get
        End Property

        Public Shadows ReadOnly Property Nodes As TreeNodeAdvCollection
            Get
                Return m_Root.Nodes
            End Get
        End Property

        Friend ReadOnly Property BaseNodes As TreeNodeCollection
            Get
                Return MyBase.Nodes
            End Get
        End Property

        ''' <summary>With EnsureVisibleSelectedNode set, a node that is selected is scrolled into view.</summary>
        Public Shadows Property SelectedNode As TreeNodeAdv
            Get
                Return TryCast(MyBase.SelectedNode, TreeNodeAdv)
            End Get
            Set(value As TreeNodeAdv)
                MyBase.SelectedNode = value
                If EnsureVisibleSelectedNode AndAlso value IsNot Nothing Then value.EnsureVisible()
            End Set
        End Property

        Public ReadOnly Property SelectedNodes As TreeNodeAdv()
            Get
                Dim node = SelectedNode
                Return If(node Is Nothing, New TreeNodeAdv() {}, New TreeNodeAdv() {node})
            End Get
        End Property

        Public Property EnsureVisibleSelectedNode As Boolean

        Public Sub EnsureVisible(node As TreeNodeAdv)
            node.EnsureVisible()
        End Sub

        Public Function GetNodeAtPoint(pt As Point) As TreeNodeAdv
            Return TryCast(GetNodeAt(pt), TreeNodeAdv)
        End Function

        ''' <summary>Starts editing the selected node's text (LabelEdit must be set).</summary>
        Public Sub BeginEdit()
            If SelectedNode IsNot Nothing Then SelectedNode.BeginEdit()
        End Sub

        ''' <summary>Setting it sorts the whole tree at once, each node's children in its own order.</summary>
        Public Property SortWithChildNodes As Boolean
            Get
                Return m_SortWithChildNodes
            End Get
            Set(value As Boolean)
                m_SortWithChildNodes = value
                If value Then m_Root.Sort()
            End Set
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property BaseStylePairs As List(Of StyleNamePair)
            Get
                Return m_BaseStylePairs
            End Get
        End Property

        Public Property Border3DStyle As Border3DStyle
            Get
                Return m_Border3DStyle
            End Get
            Set(value As Border3DStyle)
                m_Border3DStyle = value
                BorderStyle = If(value = Global.System.Windows.Forms.Border3DStyle.Flat, Global.System.Windows.Forms.BorderStyle.FixedSingle, Global.System.Windows.Forms.BorderStyle.Fixed3D)
            End Set
        End Property

        ''' <summary>When set, a node is dragged only when the mouse went down on its text.</summary>
        Public Property DragOnText As Boolean
            Get
                Return m_DragOnText
            End Get
            Set(value As Boolean)
                m_DragOnText = value
            End Set
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property HelpTextControl As ToolTipLabel
            Get
                Return m_HelpTextControl
            End Get
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property ToolTipControl As ToolTipLabel
            Get
                Return m_ToolTipControl
            End Get
        End Property

        Public Property LeftImageList As ImageList
            Get
                Return m_LeftImageList
            End Get
            Set(value As ImageList)
                m_LeftImageList = value
                UpdateImages()
            End Set
        End Property

        Public Property RightImageList As ImageList
            Get
                Return m_RightImageList
            End Get
            Set(value As ImageList)
                m_RightImageList = value
                DrawMode = If(value Is Nothing, TreeViewDrawMode.Normal, TreeViewDrawMode.OwnerDrawText)
                Invalidate()
            End Set
        End Property

        ''' <summary>The list that OpenImgIndex, ClosedImgIndex and NoChildrenImgIndex point into.</summary>
        Public Shadows Property StateImageList As ImageList
            Get
                Return m_StateImageList
            End Get
            Set(value As ImageList)
                m_StateImageList = value
                UpdateImages()
            End Set
        End Property

        ''' <summary>The open image of the nodes that set none of their own.</summary>
        Public Property OpenImgIndex As Integer
            Get
                Return m_OpenImgIndex
            End Get
            Set(value As Integer)
                m_OpenImgIndex = value
                UpdateImages()
            End Set
        End Property

        Public Property ClosedImgIndex As Integer
            Get
                Return m_ClosedImgIndex
            End Get
            Set(value As Integer)
                m_ClosedImgIndex = value
                UpdateImages()
            End Set
        End Property

        Private Sub UpdateImages()
            ImageList = If(m_StateImageList, m_LeftImageList)
            For Each n As TreeNodeAdv In Nodes
                n.UpdateImageTree()
            Next
        End Sub

        Friend Function ImageIndexOf(node As TreeNodeAdv) As Integer
            Dim index As Integer = -1
            If m_StateImageList IsNot Nothing Then
                If node.Nodes.Count = 0 AndAlso node.NoChildrenImgIndex >= 0 Then
                    index = node.NoChildrenImgIndex
                ElseIf node.IsExpanded Then
                    index = If(node.OpenImgIndex >= 0, node.OpenImgIndex, m_OpenImgIndex)
                Else
                    index = If(node.ClosedImgIndex >= 0, node.ClosedImgIndex, m_ClosedImgIndex)
                End If
            ElseIf node.LeftImageIndices.Length > 0 Then
                index = node.LeftImageIndices(0)
            End If
            Return If(index < 0, NoImage, index)
        End Function

        Friend Sorting As Boolean

        Protected Overrides Sub OnBeforeSelect(e As TreeViewCancelEventArgs)
            If Not Sorting Then MyBase.OnBeforeSelect(e)
        End Sub

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            If Not Sorting Then MyBase.OnAfterSelect(e)
        End Sub

        Protected Overrides Sub OnAfterExpand(e As TreeViewEventArgs)
            Dim node = TryCast(e.Node, TreeNodeAdv)
            If node IsNot Nothing Then node.UpdateImage()
            MyBase.OnAfterExpand(e)
        End Sub

        Protected Overrides Sub OnAfterCollapse(e As TreeViewEventArgs)
            Dim node = TryCast(e.Node, TreeNodeAdv)
            If node IsNot Nothing Then node.UpdateImage()
            MyBase.OnAfterCollapse(e)
        End Sub

        Protected Overrides Sub OnDrawNode(e As DrawTreeNodeEventArgs)
            e.DrawDefault = True
            MyBase.OnDrawNode(e)
            Dim node = TryCast(e.Node, TreeNodeAdv)
            If node Is Nothing OrElse m_RightImageList Is Nothing OrElse e.Bounds.IsEmpty Then Return
            Dim size = m_RightImageList.ImageSize
            Dim x = e.Bounds.Right + 2
            For Each index In node.RightImageIndices
                If index >= 0 AndAlso index < m_RightImageList.Images.Count Then
                    m_RightImageList.Draw(e.Graphics, x, e.Bounds.Top + (e.Bounds.Height - size.Height) \ 2, index)
                    x += size.Width + 1
                End If
            Next
        End Sub

        ''' <summary>The item dragged is an array of the nodes dragged.</summary>
        Protected Overrides Sub OnItemDrag(e As ItemDragEventArgs)
            Dim node = TryCast(e.Item, TreeNodeAdv)
            If node Is Nothing Then Return
            If m_DragOnText AndAlso Not node.Bounds.Contains(m_MouseDownAt) Then Return
            MyBase.OnItemDrag(New ItemDragEventArgs(e.Button, New TreeNodeAdv() {node}))
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            m_MouseDownAt = e.Location
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim node = TryCast(GetNodeAt(e.Location), TreeNodeAdv)
            If node Is m_HoverNode Then Return
            m_HoverNode = node
            If node Is Nothing Then
                ShowTip(m_ToolTipControl, "", Point.Empty)
                ShowTip(m_HelpTextControl, "", Point.Empty)
            Else
                ShowTip(m_ToolTipControl, If(node.Bounds.Right > ClientSize.Width, node.Text, ""), node.Bounds.Location)
                ShowTip(m_HelpTextControl, node.HelpText, New Point(node.Bounds.Left, node.Bounds.Bottom + 1))
            End If
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            ' Moving onto one of the labels leaves the tree too, but the tips stay while over the tree.
            If ClientRectangle.Contains(PointToClient(MousePosition)) Then Return
            m_HoverNode = Nothing
            ShowTip(m_ToolTipControl, "", Point.Empty)
            ShowTip(m_HelpTextControl, "", Point.Empty)
        End Sub

        Private Shared Sub ShowTip(tip As ToolTipLabel, text As String, location As Point)
            tip.Visible = text <> ""
            If text = "" Then Return
            tip.AutoSize = True
            tip.Text = text
            tip.Location = location
            tip.BringToFront()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            BeginUpdate()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub
    End Class

End Namespace
