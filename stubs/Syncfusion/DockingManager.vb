' Stand-in for the docking manager of Syncfusion's Windows Forms tools and the context menu it shows,
' written from the program's callers alone: frmMain (its designer files, Startup, AlignAndSelect,
' MenuHandlers, UpdateExportPlugins, PluginEventsFolders), frmGestureProperties and ButtonProperties.
' Each control given to the manager sits in a host panel under a caption with its label and icon. The
' host is docked to a side of the host form, or of another control's host, with a splitter beside it
' to resize it, or it floats in a tool window of its own. Right-clicking the caption, or its menu
' button, shows the dock context menu: float, dock to a side, hide. The layout is kept in a file in the
' user's application data folder when PersistState is set.
Imports System.ComponentModel
Imports System.IO
Imports System.Xml
Imports Syncfusion.Windows.Forms.Tools.XPMenus

Namespace Syncfusion.Windows.Forms

    ''' <summary>Colours of the dock captions; a value outside these leaves the system colours.</summary>
    Public Enum Office2007Theme
        Blue
        Silver
        Black
    End Enum

End Namespace

Namespace Syncfusion.Windows.Forms.Tools.XPMenus

    Public Class BarItem
        Public Sub New(text As String)
            Me.Text = text
        End Sub

        Public Property Text As String

        Public Event Click As EventHandler

        Public Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ParentBarItem
        Inherits BarItem

        Public Sub New(text As String)
            MyBase.New(text)
        End Sub

        Public ReadOnly Property Items As New List(Of BarItem)
    End Class

    Public Class PopupMenu
        Public Property ParentBarItem As ParentBarItem

        ''' <summary>Shows the items of ParentBarItem as a context menu at a point of the control.</summary>
        Public Sub Show(ctrl As Control, location As Point)
            Dim strip As New ContextMenuStrip
            For Each item In ParentBarItem.Items
                Dim barItem = item
                strip.Items.Add(barItem.Text, Nothing, Sub(sender, e) barItem.PerformClick())
            Next
            AddHandler strip.Closed, Sub(sender, e) ctrl.BeginInvoke(New MethodInvoker(AddressOf strip.Dispose))
            strip.Show(ctrl, location)
        End Sub
    End Class

End Namespace

Namespace Syncfusion.Windows.Forms.Tools

    Public Enum DockingStyle
        Left
        Top
        Right
        Bottom
    End Enum

    Public Enum CaptionButtonType
        Close
        CloseButton
        Maximize
        Menu
        Pin
        Restore
    End Enum

    Public Enum AutoHideSelectionStyle
        Border
    End Enum

    Public Class CaptionButton
        Public Sub New(type As CaptionButtonType, name As String)
            Me.Type = type
            Me.Name = name
        End Sub

        Public Property Type As CaptionButtonType
        Public Property Name As String
    End Class

    Public Class CaptionButtonsCollection
        Inherits ObjectModel.Collection(Of CaptionButton)

        ''' <summary>Adds the buttons of a type this one lacks; with replace, a button of a type it has replaces its own.</summary>
        Public Sub MergeWith(buttons As CaptionButtonsCollection, replace As Boolean)
            For Each button In buttons
                Dim index = IndexOfType(button.Type)
                If index < 0 Then
                    Add(button)
                ElseIf replace Then
                    Me(index) = button
                End If
            Next
        End Sub

        Friend Function IndexOfType(type As CaptionButtonType) As Integer
            For i = 0 To Count - 1
                If Me(i).Type = type Then Return i
            Next
            Return -1
        End Function
    End Class

    Public Class DockContextMenuEventArgs
        Inherits EventArgs

        Public Sub New(menu As PopupMenu)
            ContextMenu = menu
        End Sub

        Public ReadOnly Property ContextMenu As PopupMenu
    End Class

    Public Class DockActivationChangedEventArgs
        Inherits EventArgs

        Public Sub New(ctrl As Control)
            Control = ctrl
        End Sub

        Public ReadOnly Property Control As Control
    End Class

    Public Class DockingManager
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly m_Hosts As New Dictionary(Of Control, DockHost)
        Private ReadOnly m_Pending As New List(Of DockHost)
        Private ReadOnly m_CaptionButtons As New CaptionButtonsCollection
        Private m_HostControl As Control
        Private m_Initializing As Boolean
        Private m_DesignLayout As MemoryStream
        Private m_Active As DockHost
        Private m_ActiveCaptionFont As Font = Control.DefaultFont
        Private m_InActiveCaptionFont As Font = Control.DefaultFont
        Private m_CloseEnabled As Boolean = True
        Private m_MenuButtonEnabled As Boolean = True
        Private m_Office2007Theme As Office2007Theme = CType(-1, Office2007Theme)

        Public Event DockContextMenu(sender As Object, arg As DockContextMenuEventArgs)
        Public Event DockControlActivated(sender As Object, arg As DockActivationChangedEventArgs)
        Public Event DockControlDeactivated(sender As Object, arg As DockActivationChangedEventArgs)

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

#Region "Properties"

        ''' <summary>The form (or control) the managed controls dock in; its closing saves the layout.</summary>
        Public Property HostControl As Control
            Get
                Return m_HostControl
            End Get
            Set(value As Control)
                m_HostControl = value
                Dim form = TryCast(value, Form)
                If form IsNot Nothing Then
                    AddHandler form.FormClosing, AddressOf HostForm_FormClosing
                    AddHandler form.VisibleChanged, AddressOf HostForm_VisibleChanged
                End If
            End Set
        End Property

        Public Property ImageList As ImageList

        Public ReadOnly Property CaptionButtons As CaptionButtonsCollection
            Get
                Return m_CaptionButtons
            End Get
        End Property

        Public Property ActiveCaptionFont As Font
            Get
                Return m_ActiveCaptionFont
            End Get
            Set(value As Font)
                m_ActiveCaptionFont = value
                RefreshCaptions()
            End Set
        End Property

        Public Property InActiveCaptionFont As Font
            Get
                Return m_InActiveCaptionFont
            End Get
            Set(value As Font)
                m_InActiveCaptionFont = value
                RefreshCaptions()
            End Set
        End Property

        Public Property Office2007Theme As Office2007Theme
            Get
                Return m_Office2007Theme
            End Get
            Set(value As Office2007Theme)
                m_Office2007Theme = value
                RefreshCaptions()
            End Set
        End Property

        ''' <summary>When cleared no caption has a close button and the menu has no Hide.</summary>
        Public Property CloseEnabled As Boolean
            Get
                Return m_CloseEnabled
            End Get
            Set(value As Boolean)
                m_CloseEnabled = value
                RefreshCaptions()
            End Set
        End Property

        Public Property MenuButtonEnabled As Boolean
            Get
                Return m_MenuButtonEnabled
            End Get
            Set(value As Boolean)
                m_MenuButtonEnabled = value
                RefreshCaptions()
            End Set
        End Property

        ''' <summary>When set, the menu offers no Float for any control.</summary>
        Public Property DisallowFloating As Boolean

        ''' <summary>When set, the first control docked to the host fills the space the others leave.</summary>
        Public Property DockToFill As Boolean

        ''' <summary>When set, the layout is saved as the host form closes, for LoadDockState.</summary>
        Public Property PersistState As Boolean

        ' Kept for the designer: this manager has no auto-hide tabs and no tabbed docking.
        Public Property AutoHideEnabled As Boolean = True
        Public Property AutoHideSelectionStyle As AutoHideSelectionStyle
        Public Property AutoHideTabFont As Font
        Public Property DockTabFont As Font

        ''' <summary>The layout as a stream; setting it lays the controls out so.</summary>
        Public Property DockLayoutStream As MemoryStream
            Get
                Dim stream As New MemoryStream
                WriteLayout(stream)
                stream.Position = 0
                Return stream
            End Get
            Set(value As MemoryStream)
                If value Is Nothing Then Return
                If m_Initializing Then
                    m_DesignLayout = value
                Else
                    value.Position = 0
                    ApplyLayout(value)
                End If
            End Set
        End Property

#End Region

#Region "Per-control settings"

        Private Function GetHost(ctrl As Control) As DockHost
            Dim host As DockHost = Nothing
            If Not m_Hosts.TryGetValue(ctrl, host) Then
                host = New DockHost(Me, ctrl)
                m_Hosts.Add(ctrl, host)
            End If
            Return host
        End Function

        Private Function FindHost(name As String) As DockHost
            Return m_Hosts.Values.FirstOrDefault(Function(h) h.Managed.Name = name)
        End Function

        ''' <summary>Enabling places a control that has no place yet at the top of the host.</summary>
        Public Sub SetEnableDocking(ctrl As Control, value As Boolean)
            If value Then
                Dim host = GetHost(ctrl)
                If host.Placed Then Return
                If m_Initializing Then
                    m_Pending.Add(host)
                ElseIf m_HostControl IsNot Nothing Then
                    DockDefault(host)
                End If
            ElseIf m_Hosts.ContainsKey(ctrl) Then
                Dim host = m_Hosts(ctrl)
                Detach(host)
                host.Inner.Controls.Remove(ctrl)
                m_Hosts.Remove(ctrl)
            End If
        End Sub

        Public Sub SetDockLabel(ctrl As Control, label As String)
            Dim host = GetHost(ctrl)
            host.Label = label
            If host.FloatForm IsNot Nothing Then host.FloatForm.Text = label
            host.UpdateCaption()
        End Sub

        Public Sub SetDockIcon(ctrl As Control, index As Integer)
            Dim host = GetHost(ctrl)
            host.IconIndex = index
            host.UpdateCaption()
        End Sub

        Public Sub SetCloseButtonVisibility(ctrl As Control, value As Boolean)
            Dim host = GetHost(ctrl)
            host.CloseVisible = value
            host.UpdateCaption()
        End Sub

        Public Sub SetCustomCaptionButtons(ctrl As Control, buttons As CaptionButtonsCollection)
            Dim host = GetHost(ctrl)
            host.Buttons = buttons
            host.UpdateCaption()
        End Sub

        Public Sub SetAllowFloating(ctrl As Control, value As Boolean)
            GetHost(ctrl).AllowFloating = value
        End Sub

        ''' <summary>The sides (as "Left, Top, Right, Bottom") the menu offers to dock the control to.</summary>
        Public Sub SetOuterDockAbility(ctrl As Control, sides As String)
            Dim host = GetHost(ctrl)
            host.OuterDock.Clear()
            For Each side In sides.Split(","c)
                If side.Trim() <> "" Then host.OuterDock.Add(CType([Enum].Parse(GetType(DockingStyle), side.Trim(), True), DockingStyle))
            Next
        End Sub

        Public Sub SetControlMinimumSize(ctrl As Control, size As Size)
            Dim host = GetHost(ctrl)
            host.MinSize = size
            ApplyMinSize(host)
        End Sub

        Private Sub ApplyMinSize(host As DockHost)
            Dim horizontal = host.Side = DockingStyle.Left OrElse host.Side = DockingStyle.Right
            host.Splitter.MinSize = Math.Max(1, If(horizontal, host.MinSize.Width, host.MinSize.Height + host.Caption.Height))
            If host.FloatForm IsNot Nothing Then
                host.FloatForm.MinimumSize = host.MinSize + (host.FloatForm.Size - host.FloatForm.ClientSize) + New Size(0, host.Caption.Height)
            End If
        End Sub

#End Region

#Region "Docking"

        ''' <summary>
        ''' Docks a control to a side of the host or of another control. With insideTarget the control
        ''' shares the other control's place (its host is split); without it, it docks beside the other
        ''' control's host in the same container. A control docked to the host always goes inside it.
        ''' </summary>
        Public Sub DockControl(ctrl As Control, target As Control, style As DockingStyle, size As Integer, Optional insideTarget As Boolean = False)
            Dim host = GetHost(ctrl)
            Dim container As Control = m_HostControl
            Dim anchor As DockHost = Nothing
            If target IsNot Nothing AndAlso target IsNot m_HostControl AndAlso target IsNot ctrl Then
                Dim targetHost = GetHost(target)
                If targetHost.Placed Then
                    If insideTarget OrElse targetHost.Floating Then
                        container = targetHost
                    Else
                        container = targetHost.Parent
                        anchor = targetHost
                    End If
                End If
            End If
            Detach(host)
            host.Attach()
            host.Side = style
            host.Dock = ToDockStyle(style)
            host.Splitter.Dock = host.Dock
            If style = DockingStyle.Left OrElse style = DockingStyle.Right Then host.Width = size Else host.Height = size
            If DockToFill AndAlso container Is m_HostControl AndAlso Not container.Controls.OfType(Of DockHost)().Any(Function(h) h.Dock = DockStyle.Fill) Then
                host.Dock = DockStyle.Fill
            End If
            container.Controls.Add(host.Splitter)
            container.Controls.Add(host)
            Arrange(container, host, anchor)
            host.Placed = True
            ApplyMinSize(host)
            UpdateVisibility(host)
        End Sub

        Private Sub DockDefault(host As DockHost)
            host.Attach()
            DockControl(host.Managed, m_HostControl, DockingStyle.Top, host.Height)
        End Sub

        ''' <summary>Floats a control in a tool window of its own at the given screen bounds.</summary>
        Public Sub FloatControl(ctrl As Control, bounds As Rectangle)
            Dim host = GetHost(ctrl)
            Detach(host)
            host.Attach()
            If host.FloatForm Is Nothing Then
                Dim form As New Form With {.FormBorderStyle = FormBorderStyle.SizableToolWindow, .ShowInTaskbar = False, .StartPosition = FormStartPosition.Manual}
                If m_HostControl IsNot Nothing Then form.Owner = TryCast(m_HostControl.TopLevelControl, Form)
                AddHandler form.FormClosing, Sub(sender, e)
                                                 ' Closing the window hides the control; the window stays for the next show.
                                                 If e.CloseReason = CloseReason.UserClosing Then
                                                     e.Cancel = True
                                                     SetDockVisibility(ctrl, False)
                                                 End If
                                             End Sub
                AddHandler form.Activated, Sub(sender, e) Activate(host)
                AddHandler form.Deactivate, Sub(sender, e) Deactivate(host)
                host.FloatForm = form
            End If
            host.FloatForm.Text = host.Label
            host.FloatForm.Bounds = bounds
            host.Dock = DockStyle.Fill
            host.FloatForm.Controls.Add(host)
            host.Floating = True
            host.Placed = True
            ApplyMinSize(host)
            UpdateVisibility(host)
        End Sub

        Public Sub SetDockVisibility(ctrl As Control, value As Boolean)
            Dim host = GetHost(ctrl)
            host.Shown = value
            If host.Placed Then
                UpdateVisibility(host)
            ElseIf value AndAlso m_HostControl IsNot Nothing Then
                DockDefault(host)
            End If
        End Sub

        Public Function GetDockVisibility(ctrl As Control) As Boolean
            Dim host As DockHost = Nothing
            Return m_Hosts.TryGetValue(ctrl, host) AndAlso host.Placed AndAlso host.Shown
        End Function

        Private Shared Function ToDockStyle(style As DockingStyle) As DockStyle
            Select Case style
                Case DockingStyle.Left : Return DockStyle.Left
                Case DockingStyle.Right : Return DockStyle.Right
                Case DockingStyle.Bottom : Return DockStyle.Bottom
                Case Else : Return DockStyle.Top
            End Select
        End Function

        Private Sub Detach(host As DockHost)
            Dim oldParent = host.Parent
            If host.FloatForm IsNot Nothing Then host.FloatForm.Hide()
            If oldParent IsNot Nothing Then oldParent.Controls.Remove(host)
            If host.Splitter.Parent IsNot Nothing Then host.Splitter.Parent.Controls.Remove(host.Splitter)
            host.Floating = False
            If TypeOf oldParent Is DockHost Then UpdateVisibility(CType(oldParent, DockHost))
        End Sub

        ''' <summary>
        ''' Orders the container's children for docking (the last child is laid out first, at the edge):
        ''' the new host and its splitter go after the anchor's splitter, or after every docked child,
        ''' and the children that fill go last.
        ''' </summary>
        Private Shared Sub Arrange(container As Control, host As DockHost, anchor As DockHost)
            Dim order As New List(Of Control)
            For i = container.Controls.Count - 1 To 0 Step -1
                order.Add(container.Controls(i))
            Next
            order.Remove(host)
            order.Remove(host.Splitter)
            Dim at = If(anchor Is Nothing, order.Count, order.IndexOf(anchor.Splitter) + 1)
            order.Insert(at, host)
            order.Insert(at + 1, host.Splitter)
            Dim fills = order.Where(Function(c) c.Dock = DockStyle.Fill).ToList()
            order.RemoveAll(Function(c) fills.Contains(c))
            order.AddRange(fills)
            For k = 0 To order.Count - 1
                container.Controls.SetChildIndex(order(k), order.Count - 1 - k)
            Next
        End Sub

        ''' <summary>A hidden control's host stays shown while a control docked inside it is shown.</summary>
        Private Sub UpdateVisibility(host As DockHost)
            If host.Floating Then
                host.Visible = True
                host.Inner.Visible = True
                If Not host.Shown Then
                    host.FloatForm.Hide()
                ElseIf HostFormShown() Then
                    host.FloatForm.Show()
                End If
                Return
            End If
            host.Inner.Visible = host.Shown
            host.Visible = IsShownDeep(host)
            host.Splitter.Visible = host.Visible AndAlso host.Dock <> DockStyle.Fill
            If TypeOf host.Parent Is DockHost Then UpdateVisibility(CType(host.Parent, DockHost))
        End Sub

        Private Shared Function IsShownDeep(host As DockHost) As Boolean
            Return host.Shown OrElse host.Controls.OfType(Of DockHost)().Any(Function(h) IsShownDeep(h))
        End Function

        Private Function HostFormShown() As Boolean
            Dim form = If(m_HostControl Is Nothing, Nothing, m_HostControl.FindForm())
            Return form IsNot Nothing AndAlso form.Visible
        End Function

        Private Sub HostForm_VisibleChanged(sender As Object, e As EventArgs)
            If Not HostFormShown() Then Return
            For Each host In m_Hosts.Values
                If host.Floating AndAlso host.Shown Then host.FloatForm.Show()
            Next
        End Sub

#End Region

#Region "Caption, menu and activation"

        Friend Function CaptionButtonShown(host As DockHost, type As CaptionButtonType) As Boolean
            Dim buttons = If(host.Buttons, m_CaptionButtons)
            Select Case type
                Case CaptionButtonType.Close
                    Return m_CloseEnabled AndAlso host.CloseVisible AndAlso (buttons.IndexOfType(CaptionButtonType.Close) >= 0 OrElse buttons.IndexOfType(CaptionButtonType.CloseButton) >= 0)
                Case CaptionButtonType.Menu
                    Return m_MenuButtonEnabled AndAlso buttons.IndexOfType(CaptionButtonType.Menu) >= 0
            End Select
            Return False
        End Function

        Friend Function CaptionBackColor(active As Boolean) As Color
            Select Case m_Office2007Theme
                Case Office2007Theme.Blue : Return If(active, Color.FromArgb(255, 213, 140), Color.FromArgb(191, 219, 255))
                Case Office2007Theme.Silver : Return If(active, Color.FromArgb(255, 213, 140), Color.FromArgb(208, 212, 221))
                Case Office2007Theme.Black : Return If(active, Color.FromArgb(255, 213, 140), Color.FromArgb(83, 83, 83))
            End Select
            Return If(active, SystemColors.ActiveCaption, SystemColors.InactiveCaption)
        End Function

        Friend Function CaptionForeColor(active As Boolean) As Color
            If m_Office2007Theme = Office2007Theme.Black AndAlso Not active Then Return Color.White
            If [Enum].IsDefined(GetType(Office2007Theme), m_Office2007Theme) Then Return Color.Black
            Return If(active, SystemColors.ActiveCaptionText, SystemColors.InactiveCaptionText)
        End Function

        Private Sub RefreshCaptions()
            For Each host In m_Hosts.Values
                host.UpdateCaption()
            Next
        End Sub

        ''' <summary>
        ''' Builds the menu for a control's caption, lets the DockContextMenu handlers change it, and
        ''' shows it.
        ''' </summary>
        Friend Sub ShowMenu(host As DockHost, location As Point)
            Dim ctrl = host.Managed
            Dim parent As New ParentBarItem(host.Label)
            If Not host.Floating AndAlso Not DisallowFloating AndAlso host.AllowFloating Then
                Dim floatItem As New BarItem("Float")
                AddHandler floatItem.Click, Sub(sender, e) FloatControl(ctrl, New Rectangle(host.PointToScreen(Point.Empty), host.Size))
                parent.Items.Add(floatItem)
            End If
            For Each side In host.OuterDock
                Dim dockSide = side
                Dim dockItem As New BarItem("Dock " & dockSide.ToString())
                Dim size = If(dockSide = DockingStyle.Left OrElse dockSide = DockingStyle.Right, host.Width, host.Height)
                AddHandler dockItem.Click, Sub(sender, e) DockControl(ctrl, m_HostControl, dockSide, size)
                parent.Items.Add(dockItem)
            Next
            If CaptionButtonShown(host, CaptionButtonType.Close) Then
                Dim hideItem As New BarItem("Hide")
                AddHandler hideItem.Click, Sub(sender, e) SetDockVisibility(ctrl, False)
                parent.Items.Add(hideItem)
            End If
            Dim menu As New PopupMenu With {.ParentBarItem = parent}
            RaiseEvent DockContextMenu(Me, New DockContextMenuEventArgs(menu))
            If parent.Items.Count > 0 Then menu.Show(host.Caption, location)
        End Sub

        Friend Sub Activate(host As DockHost)
            If m_Active Is host Then Return
            If m_Active IsNot Nothing Then Deactivate(m_Active)
            m_Active = host
            host.Active = True
            host.UpdateCaption()
            RaiseEvent DockControlActivated(Me, New DockActivationChangedEventArgs(host.Managed))
        End Sub

        Friend Sub Deactivate(host As DockHost)
            If m_Active IsNot host Then Return
            m_Active = Nothing
            host.Active = False
            host.UpdateCaption()
            RaiseEvent DockControlDeactivated(Me, New DockActivationChangedEventArgs(host.Managed))
        End Sub

#End Region

#Region "Layout state"

        Private Function StateFile() As String
            Return Path.Combine(Application.LocalUserAppDataPath, m_HostControl.Name & ".DockState.xml")
        End Function

        ''' <summary>Lays the controls out as saved when the host last closed; False when nothing was saved.</summary>
        Public Function LoadDockState() As Boolean
            If m_HostControl Is Nothing OrElse Not File.Exists(StateFile()) Then Return False
            Using stream As New FileStream(StateFile(), FileMode.Open, FileAccess.Read)
                Return ApplyLayout(stream)
            End Using
        End Function

        Private Sub HostForm_FormClosing(sender As Object, e As FormClosingEventArgs)
            If Not PersistState OrElse e.Cancel Then Return
            Using stream As New FileStream(StateFile(), FileMode.Create)
                WriteLayout(stream)
            End Using
        End Sub

        ''' <summary>
        ''' One element per placed control, each container before what is docked in it, in docking
        ''' order, so that applying them in turn rebuilds the layout.
        ''' </summary>
        Private Sub WriteLayout(stream As Stream)
            Dim doc As New XmlDocument
            doc.AppendChild(doc.CreateElement("DockState"))
            If m_HostControl IsNot Nothing Then WriteHosts(doc.DocumentElement, m_HostControl, "")
            For Each host In m_Hosts.Values
                If host.Floating Then WriteHost(doc.DocumentElement, host, "")
            Next
            doc.Save(stream)
        End Sub

        Private Sub WriteHosts(parent As XmlElement, container As Control, containerName As String)
            Dim hosts As New List(Of DockHost)
            For i = container.Controls.Count - 1 To 0 Step -1
                If TypeOf container.Controls(i) Is DockHost Then hosts.Add(CType(container.Controls(i), DockHost))
            Next
            ' The host that fills was docked first (DockToFill), so it is written first.
            For Each host In hosts.OrderBy(Function(h) If(h.Dock = DockStyle.Fill, 0, 1))
                WriteHost(parent, host, containerName)
            Next
        End Sub

        Private Sub WriteHost(parent As XmlElement, host As DockHost, containerName As String)
            Dim el = parent.OwnerDocument.CreateElement("Control")
            el.SetAttribute("Name", host.Managed.Name)
            el.SetAttribute("Container", containerName)
            el.SetAttribute("Side", host.Side.ToString())
            el.SetAttribute("Size", CStr(If(host.Side = DockingStyle.Left OrElse host.Side = DockingStyle.Right, host.Width, host.Height)))
            el.SetAttribute("Visible", CStr(host.Shown))
            If host.Floating Then
                Dim b = host.FloatForm.Bounds
                el.SetAttribute("Bounds", String.Join(",", b.X, b.Y, b.Width, b.Height))
            End If
            parent.AppendChild(el)
            WriteHosts(parent, host, host.Managed.Name)
        End Sub

        Private Function ApplyLayout(stream As Stream) As Boolean
            Dim doc As New XmlDocument
            Try
                doc.Load(stream)
            Catch ex As XmlException
                Return False
            End Try
            If doc.DocumentElement.Name <> "DockState" Then Return False
            For Each el As XmlElement In doc.DocumentElement.ChildNodes
                Dim host = FindHost(el.GetAttribute("Name"))
                If host Is Nothing Then Continue For
                Dim side = CType([Enum].Parse(GetType(DockingStyle), el.GetAttribute("Side")), DockingStyle)
                If el.HasAttribute("Bounds") Then
                    Dim b = el.GetAttribute("Bounds").Split(","c)
                    FloatControl(host.Managed, New Rectangle(CInt(b(0)), CInt(b(1)), CInt(b(2)), CInt(b(3))))
                    host.Side = side
                Else
                    Dim container = FindHost(el.GetAttribute("Container"))
                    DockControl(host.Managed, If(container Is Nothing, m_HostControl, container.Managed), side, CInt(el.GetAttribute("Size")), True)
                End If
                SetDockVisibility(host.Managed, CBool(el.GetAttribute("Visible")))
            Next
            Return True
        End Function

#End Region

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Initializing = True
        End Sub

        ''' <summary>Places the controls enabled during initialisation, then applies the designed layout.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Initializing = False
            For Each host In m_Pending
                If Not host.Placed AndAlso m_HostControl IsNot Nothing Then DockDefault(host)
            Next
            m_Pending.Clear()
            If m_DesignLayout IsNot Nothing Then
                m_DesignLayout.Position = 0
                ApplyLayout(m_DesignLayout)
                m_DesignLayout = Nothing
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                For Each host In m_Hosts.Values
                    If host.FloatForm IsNot Nothing Then host.FloatForm.Dispose()
                Next
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>The panel a managed control sits in: its caption and the control, and the hosts docked inside it.</summary>
    Friend Class DockHost
        Inherits Panel

        Friend ReadOnly Manager As DockingManager
        Friend ReadOnly Managed As Control
        Friend ReadOnly Inner As New Panel
        Friend ReadOnly Caption As New Panel
        Friend ReadOnly Splitter As New Splitter
        Private ReadOnly m_CloseButton As New Label
        Private ReadOnly m_MenuButton As New Label
        Friend Label As String
        Friend IconIndex As Integer = -1
        Friend AllowFloating As Boolean = True
        Friend CloseVisible As Boolean = True
        Friend Buttons As CaptionButtonsCollection
        Friend ReadOnly OuterDock As New List(Of DockingStyle) From {DockingStyle.Left, DockingStyle.Top, DockingStyle.Right, DockingStyle.Bottom}
        Friend MinSize As Size
        Friend Shown As Boolean = True
        Friend Placed As Boolean
        Friend Floating As Boolean
        Friend Active As Boolean
        Friend Side As DockingStyle = DockingStyle.Top
        Friend FloatForm As Form

        Friend Sub New(manager As DockingManager, ctrl As Control)
            Me.Manager = manager
            Managed = ctrl
            Label = ctrl.Text
            Caption.Dock = DockStyle.Top
            m_CloseButton.Text = ChrW(&HD7)
            m_MenuButton.Text = ChrW(&H25BC)
            For Each button In {m_CloseButton, m_MenuButton}
                button.Dock = DockStyle.Right
                button.Width = 18
                button.TextAlign = ContentAlignment.MiddleCenter
                Caption.Controls.Add(button)
            Next
            Inner.Dock = DockStyle.Fill
            Inner.Controls.Add(Caption)
            Controls.Add(Inner)
            AddHandler Caption.Paint, AddressOf Caption_Paint
            AddHandler Caption.MouseUp, Sub(sender, e) If e.Button = MouseButtons.Right Then Manager.ShowMenu(Me, e.Location)
            AddHandler m_CloseButton.Click, Sub(sender, e) Manager.SetDockVisibility(Managed, False)
            AddHandler m_MenuButton.Click, Sub(sender, e) Manager.ShowMenu(Me, New Point(m_MenuButton.Left, Caption.Height))
            AddHandler Inner.Enter, Sub(sender, e) Manager.Activate(Me)
            AddHandler Inner.Leave, Sub(sender, e) Manager.Deactivate(Me)
            UpdateCaption()
        End Sub

        ''' <summary>Takes the control in, the host sized to hold it as it is (done when first placed).</summary>
        Friend Sub Attach()
            If Managed.Parent Is Inner Then Return
            Size = New Size(Managed.Width, Managed.Height + Caption.Height)
            Dim form = TryCast(Managed, Form)
            If form IsNot Nothing Then
                form.TopLevel = False
                form.FormBorderStyle = FormBorderStyle.None
            End If
            Managed.Dock = DockStyle.Fill
            Inner.Controls.Add(Managed)
            Managed.BringToFront()
            Managed.Visible = True
        End Sub

        Friend Sub UpdateCaption()
            Dim font = If(Active, Manager.ActiveCaptionFont, Manager.InActiveCaptionFont)
            Caption.Height = font.Height + 6
            Caption.BackColor = Manager.CaptionBackColor(Active)
            Caption.ForeColor = Manager.CaptionForeColor(Active)
            m_CloseButton.Visible = Manager.CaptionButtonShown(Me, CaptionButtonType.Close)
            m_MenuButton.Visible = Manager.CaptionButtonShown(Me, CaptionButtonType.Menu)
            Caption.Invalidate()
        End Sub

        Private Sub Caption_Paint(sender As Object, e As PaintEventArgs)
            Dim x = 3
            Dim images = Manager.ImageList
            If images IsNot Nothing AndAlso IconIndex >= 0 AndAlso IconIndex < images.Images.Count Then
                images.Draw(e.Graphics, x, (Caption.Height - images.ImageSize.Height) \ 2, IconIndex)
                x += images.ImageSize.Width + 3
            End If
            Dim right = Caption.Width
            For Each button In {m_CloseButton, m_MenuButton}
                If button.Visible Then right -= button.Width
            Next
            TextRenderer.DrawText(e.Graphics, Label, If(Active, Manager.ActiveCaptionFont, Manager.InActiveCaptionFont),
                                  New Rectangle(x, 0, Math.Max(0, right - x), Caption.Height), Caption.ForeColor,
                                  TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis)
        End Sub
    End Class

End Namespace
