Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Documents
Imports System.Windows.Media
Imports System.Windows.Media.Imaging

''' <summary>
''' Base of every object placed on a page's DrawingCanvas, which arranges it by X, Y, Width and
''' Height. Subclasses add their visuals to LayoutRoot and dock TagIndicator into their join panel.
''' </summary>
<Serializable>
Partial Public Class GUIObject
    Implements ISerializable, ICloneable

    Friend TagIndicator As Image

    Private m_X As Double
    Private m_Y As Double
    Private m_ID As String = ""
    Private m_OwnerPage As Page
    Private m_Selected As Boolean
    Private m_Locked As Boolean
    Private m_Tags As String = ""
    Private m_Gestures As New List(Of QuameDex.Gesture)
    Private m_Interactive As Boolean
    Private m_DrawBorder As Boolean
    Private m_DrawBoundingBox As Boolean
    Private m_DrawJoins As Boolean = True
    Private m_OverrideFontAlignmentH As HorizontalAlignment?
    Private m_OverrideFontAlignmentV As VerticalAlignment?
    Private m_OverrideFontColor As System.Drawing.Color?
    Private m_OverrideFontSize As Double

    Private m_AdornerLayer As AdornerLayer
    Private m_Resizer As ResizingAdorner
    Private m_BoundingBox As BoundingBoxAdorner

#Region "Public Properties"
    Public Property X As Double
        Get
            Return m_X
        End Get
        Set(value As Double)
            m_X = value
            ' The canvas places objects by X and Y only in its arrange pass.
            Dim parent = TryCast(VisualTreeHelper.GetParent(Me), UIElement)
            If parent IsNot Nothing Then parent.InvalidateArrange()
        End Set
    End Property
    Public Property Y As Double
        Get
            Return m_Y
        End Get
        Set(value As Double)
            m_Y = value
            Dim parent = TryCast(VisualTreeHelper.GetParent(Me), UIElement)
            If parent IsNot Nothing Then parent.InvalidateArrange()
        End Set
    End Property
    Public Property ID As String
        Get
            Return m_ID
        End Get
        Set(value As String)
            m_ID = value
        End Set
    End Property
    Public Property OwnerPage As Page
        Get
            Return m_OwnerPage
        End Get
        Set(value As Page)
            m_OwnerPage = value
        End Set
    End Property

    ''' <summary>
    ''' A selected object carries a ResizingAdorner on the page's adorner layer. Setting the value
    ''' always rebuilds the adorner, so False then True refreshes it.
    ''' </summary>
    Public Property ObjSelected As Boolean
        Get
            Return m_Selected
        End Get
        Set(value As Boolean)
            m_Selected = value
            If m_Resizer IsNot Nothing Then
                RemoveHandler m_Resizer.ResizerChanged, AddressOf Resizer_Changed
                RemoveAdorner(m_Resizer)
                m_Resizer = Nothing
            End If
            If value Then
                If m_AdornerLayer Is Nothing Then UpdateAdornerLayerManually()
                If m_AdornerLayer Is Nothing Then Exit Property
                m_Resizer = New ResizingAdorner(Me)
                AddHandler m_Resizer.ResizerChanged, AddressOf Resizer_Changed
                m_Resizer.RefreshAdorner()
                m_AdornerLayer.Add(m_Resizer)
            End If
        End Set
    End Property
    Public Property Locked As Boolean
        Get
            Return m_Locked
        End Get
        Set(value As Boolean)
            m_Locked = value
            If m_Resizer IsNot Nothing Then m_Resizer.RefreshAdorner()
        End Set
    End Property
    Public Property Tags As String
        Get
            Return m_Tags
        End Get
        Set(value As String)
            m_Tags = value
            ShowTagIndicator()
        End Set
    End Property
    Public Property Gestures As List(Of QuameDex.Gesture)
        Get
            Return m_Gestures
        End Get
        Set(value As List(Of QuameDex.Gesture))
            m_Gestures = value
        End Set
    End Property
    ''' <summary>
    ''' An interactive object answers the mouse like the panel would (buttons press, gauges and
    ''' sliders follow the pointer) instead of being edited.
    ''' </summary>
    Public Property Interactive As Boolean
        Get
            Return m_Interactive
        End Get
        Set(value As Boolean)
            m_Interactive = value
        End Set
    End Property
    ''' <summary>
    ''' Red frame marking a drop target or the object whose tags are being edited.
    ''' </summary>
    Public Property DrawBorder As Boolean
        Get
            Return m_DrawBorder
        End Get
        Set(value As Boolean)
            m_DrawBorder = value
            If value Then
                BorderBrush = Brushes.Red
                BorderThickness = New Thickness(2)
            Else
                BorderThickness = New Thickness(0)
            End If
        End Set
    End Property
    Public Property DrawBoundingBox As Boolean
        Get
            Return m_DrawBoundingBox
        End Get
        Set(value As Boolean)
            m_DrawBoundingBox = value
            ShowBoundingBox()
        End Set
    End Property
    Public Property DrawJoins As Boolean
        Get
            Return m_DrawJoins
        End Get
        Set(value As Boolean)
            m_DrawJoins = value
        End Set
    End Property
    Public Property OverrideFontAlignmentH As HorizontalAlignment?
        Get
            Return m_OverrideFontAlignmentH
        End Get
        Set(value As HorizontalAlignment?)
            m_OverrideFontAlignmentH = value
        End Set
    End Property
    Public Property OverrideFontAlignmentV As VerticalAlignment?
        Get
            Return m_OverrideFontAlignmentV
        End Get
        Set(value As VerticalAlignment?)
            m_OverrideFontAlignmentV = value
        End Set
    End Property
    Public Property OverrideFontColor As System.Drawing.Color?
        Get
            Return m_OverrideFontColor
        End Get
        Set(value As System.Drawing.Color?)
            m_OverrideFontColor = value
        End Set
    End Property
    ''' <summary>
    ''' With a theme this is added to the theme's font size; 0 leaves the size unchanged.
    ''' </summary>
    Public Property OverrideFontSize As Double
        Get
            Return m_OverrideFontSize
        End Get
        Set(value As Double)
            m_OverrideFontSize = value
        End Set
    End Property
    Public ReadOnly Property OverrideFontAlignmentHAsTextAlign As TextAlignment
        Get
            Return ToTextAlignment(If(m_OverrideFontAlignmentH, HorizontalAlignment.Left))
        End Get
    End Property
    Public ReadOnly Property Rectangle As System.Drawing.Rectangle
        Get
            Return New System.Drawing.Rectangle(CInt(X), CInt(Y), CInt(Width), CInt(Height))
        End Get
    End Property
#End Region

    Public Sub New()
        InitializeComponent()
        TagIndicator = CType(Resources("TagIndicator"), Image)
        ' New objects follow the view setting; the box shows once the object is on a page.
        m_DrawBoundingBox = My.Settings.DisplayBoundingBox
    End Sub

    ''' <summary>
    ''' Each key read here is written under the same name by GetObjectData.
    ''' </summary>
    Public Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        InitializeComponent()
        TagIndicator = CType(Resources("TagIndicator"), Image)

        m_X = info.GetDouble("X")
        m_Y = info.GetDouble("Y")
        Width = info.GetDouble("Width")
        Height = info.GetDouble("Height")
        m_ID = info.GetString("ID")
        m_Locked = info.GetBoolean("Locked")
        m_Tags = info.GetString("Tags")
        m_Gestures = info.GetValue("Gestures", GetType(List(Of QuameDex.Gesture)))
        m_Interactive = info.GetBoolean("Interactive")
        m_DrawBoundingBox = info.GetBoolean("DrawBoundingBox")
        m_DrawJoins = info.GetBoolean("DrawJoins")
        m_OverrideFontSize = info.GetDouble("OverrideFontSize")
        ' The optional values are stored boxed, or as Nothing when unset.
        Dim o As Object = info.GetValue("OverrideFontAlignmentH", GetType(Object))
        If o IsNot Nothing Then m_OverrideFontAlignmentH = CType(o, HorizontalAlignment)
        o = info.GetValue("OverrideFontAlignmentV", GetType(Object))
        If o IsNot Nothing Then m_OverrideFontAlignmentV = CType(o, VerticalAlignment)
        o = info.GetValue("OverrideFontColor", GetType(Object))
        If o IsNot Nothing Then m_OverrideFontColor = CType(o, System.Drawing.Color)
        ShowTagIndicator()
    End Sub

    ''' <summary>
    ''' OwnerPage, selection and adorners are not written; Clone sets the owner on the copy.
    ''' </summary>
    Public Overridable Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext) Implements ISerializable.GetObjectData
        info.AddValue("X", m_X)
        info.AddValue("Y", m_Y)
        info.AddValue("Width", Width)
        info.AddValue("Height", Height)
        info.AddValue("ID", m_ID)
        info.AddValue("Locked", m_Locked)
        info.AddValue("Tags", m_Tags)
        info.AddValue("Gestures", m_Gestures)
        info.AddValue("Interactive", m_Interactive)
        info.AddValue("DrawBoundingBox", m_DrawBoundingBox)
        info.AddValue("DrawJoins", m_DrawJoins)
        info.AddValue("OverrideFontSize", m_OverrideFontSize)
        info.AddValue("OverrideFontAlignmentH", If(m_OverrideFontAlignmentH.HasValue, CObj(m_OverrideFontAlignmentH.Value), Nothing))
        info.AddValue("OverrideFontAlignmentV", If(m_OverrideFontAlignmentV.HasValue, CObj(m_OverrideFontAlignmentV.Value), Nothing))
        info.AddValue("OverrideFontColor", If(m_OverrideFontColor.HasValue, CObj(m_OverrideFontColor.Value), Nothing))
    End Sub

    ''' <summary>
    ''' Stands in the formatter for the project's commands and macros, so that a copy refers to the
    ''' project's own objects (as SystemMacro.Clone keeps its commands) and not to copies of them.
    ''' </summary>
    Private Class KeepProjectItems
        Implements ISerializationSurrogate
        Private m_Kept As New List(Of Object)

        Public Sub GetObjectData(obj As Object, info As SerializationInfo, context As StreamingContext) Implements ISerializationSurrogate.GetObjectData
            info.AddValue("Index", m_Kept.Count)
            m_Kept.Add(obj)
        End Sub

        Public Function SetObjectData(obj As Object, info As SerializationInfo, context As StreamingContext, selector As ISurrogateSelector) As Object Implements ISerializationSurrogate.SetObjectData
            Return m_Kept(info.GetInt32("Index"))
        End Function
    End Class

    ''' <summary>
    ''' Copies the object through the binary formatter. The copy gets the same OwnerPage and keeps
    ''' the project's commands and macros, its own and its gestures'.
    ''' </summary>
    Public Overridable Function Clone() As Object Implements ICloneable.Clone
        Dim bf As New BinaryFormatter
        Dim keep As New KeepProjectItems
        Dim selector As New SurrogateSelector
        selector.AddSurrogate(GetType(QuameDex.SystemCommand), bf.Context, keep)
        selector.AddSurrogate(GetType(QuameDex.SystemMacro), bf.Context, keep)
        bf.SurrogateSelector = selector
        Dim ms As New MemoryStream()
        bf.Serialize(ms, Me)
        ms.Position = 0
        Dim cloned As GUIObject = DirectCast(bf.Deserialize(ms), GUIObject)
        ms.Close()
        ms.Dispose()
        cloned.OwnerPage = m_OwnerPage
        Return cloned
    End Function

    ''' <summary>
    ''' Redraws the parts every object has. Subclasses redraw their own visuals, then call this.
    ''' </summary>
    Public Overridable Sub UpdateUI()
        ShowTagIndicator()
        ShowBoundingBox()
        If m_Resizer IsNot Nothing Then m_Resizer.RefreshAdorner()
    End Sub

    ''' <summary>
    ''' Finds the adorner layer again, for instance after the object was put into a page.
    ''' </summary>
    Public Sub UpdateAdornerLayerManually()
        m_AdornerLayer = AdornerLayer.GetAdornerLayer(Me)
        If m_AdornerLayer Is Nothing AndAlso m_OwnerPage IsNot Nothing AndAlso m_OwnerPage.WPF IsNot Nothing Then
            m_AdornerLayer = m_OwnerPage.WPF.adornerLayer
        End If
        ShowBoundingBox()
    End Sub

    Public Sub ToggleSelection()
        ObjSelected = Not ObjSelected
    End Sub

    Public Sub ToggleLocked()
        Locked = Not Locked
    End Sub

    ''' <summary>
    ''' The image files this object uses, in fromProject's image folder. Theme images are not
    ''' included; they travel with the theme.
    ''' </summary>
    Public Overridable Function GetImageList(ByVal fromProject As Project) As List(Of FileInfo)
        Return New List(Of FileInfo)
    End Function

    Private Sub Resizer_Changed(ByVal Command As CommandChangeState, ByVal UndoName As String)
        If m_OwnerPage IsNot Nothing Then m_OwnerPage.AddCommandToHistory(Command, UndoName)
    End Sub

    Private Sub GUIObject_SizeChanged(sender As Object, e As SizeChangedEventArgs) Handles Me.SizeChanged
        ' Visuals are sized from Width and Height when drawn, so a resize draws them again.
        UpdateUI()
    End Sub

    Private Sub ShowTagIndicator()
        If TagIndicator Is Nothing Then Exit Sub
        TagIndicator.Visibility = If(String.IsNullOrEmpty(m_Tags), Visibility.Collapsed, Visibility.Visible)
    End Sub

    Private Sub ShowBoundingBox()
        If m_BoundingBox IsNot Nothing AndAlso Not m_DrawBoundingBox Then
            RemoveAdorner(m_BoundingBox)
            m_BoundingBox = Nothing
        ElseIf m_BoundingBox Is Nothing AndAlso m_DrawBoundingBox Then
            If m_AdornerLayer Is Nothing Then m_AdornerLayer = AdornerLayer.GetAdornerLayer(Me)
            If m_AdornerLayer Is Nothing Then Exit Sub
            m_BoundingBox = New BoundingBoxAdorner(Me)
            m_AdornerLayer.Add(m_BoundingBox)
        End If
    End Sub

    Private Shared Sub RemoveAdorner(ByVal a As Adorner)
        ' The adorner's visual parent is the layer it was added to.
        Dim layer = TryCast(VisualTreeHelper.GetParent(a), AdornerLayer)
        If layer IsNot Nothing Then layer.Remove(a)
    End Sub

#Region "Drawing helpers"
    ''' <summary>
    ''' Folder of the project images: the theme's project for theme images, otherwise the project
    ''' of the owner page, or the current project for objects not on a page.
    ''' </summary>
    Protected Function ImageFolder(Optional ByVal aTheme As Theme = Nothing) As String
        Dim proj As Project = Nothing
        If aTheme IsNot Nothing Then proj = aTheme.Project
        If proj Is Nothing AndAlso m_OwnerPage IsNot Nothing Then proj = m_OwnerPage.GetProject()
        If proj Is Nothing Then proj = CommonCode.currentProject
        If proj Is Nothing OrElse proj.ImagePath Is Nothing Then Return ""
        Return proj.ImagePath.FullName
    End Function

    ''' <summary>
    ''' Loads an image by its path relative to folder, or by URL when it holds "://" and web
    ''' images are switched on. Returns Nothing when there is no such image.
    ''' </summary>
    Protected Shared Function LoadImage(ByVal folder As String, ByVal file As String) As BitmapSource
        If String.IsNullOrEmpty(file) Then Return Nothing
        Try
            Dim img As New BitmapImage()
            If file.Contains("://") Then
                If Not My.Settings.WebImages Then Return Nothing
                img.BeginInit()
                img.UriSource = New Uri(file)
                img.EndInit()
            Else
                Dim fullPath As String = folder & "\" & file
                If Not System.IO.File.Exists(fullPath) Then Return Nothing
                img.BeginInit()
                ' OnLoad reads the file at once, so it is not kept open.
                img.CacheOption = BitmapCacheOption.OnLoad
                img.UriSource = New Uri(fullPath)
                img.EndInit()
            End If
            Return img
        Catch ex As Exception
            CommonCode.WriteToLog("ERROR LOADING IMAGE '" & file & "': " & ex.ToString, True)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Adds fromProject's image file to list, unless the path is empty or a URL.
    ''' </summary>
    Protected Shared Sub AddImageFile(ByVal list As List(Of FileInfo), ByVal fromProject As Project, ByVal file As String)
        If String.IsNullOrEmpty(file) OrElse file.Contains("://") Then Exit Sub
        list.Add(New FileInfo(fromProject.ImagePath.FullName & "\" & file))
    End Sub

    Protected Shared Function ToBrush(ByVal c As System.Drawing.Color, Optional ByVal opacity As Double = 1) As SolidColorBrush
        Dim b As New SolidColorBrush(Color.FromArgb(c.A, c.R, c.G, c.B))
        b.Opacity = opacity
        Return b
    End Function

    Protected Shared Function ToTextAlignment(ByVal h As HorizontalAlignment) As TextAlignment
        Select Case h
            Case HorizontalAlignment.Center : Return TextAlignment.Center
            Case HorizontalAlignment.Right : Return TextAlignment.Right
            Case HorizontalAlignment.Stretch : Return TextAlignment.Justify
            Case Else : Return TextAlignment.Left
        End Select
    End Function

    ''' <summary>
    ''' True when the font family, or the style asked of it, is not installed here.
    ''' </summary>
    Protected Shared Function FontMissing(ByVal family As String, ByVal style As System.Drawing.FontStyle) As Boolean
        Dim f = CommonCode.GetFont(family, False)
        Return f Is Nothing OrElse Not f.IsStyleAvailable(style)
    End Function

    ''' <summary>
    ''' Styles label from a theme's text part and this object's overrides. A font that is missing
    ''' here is drawn in Verdana.
    ''' </summary>
    Protected Sub ApplyTextTheme(ByVal label As TextBlock, ByVal tt As ThemeText)
        Dim f = CommonCode.GetFont(tt.FontFamily, True)
        If Not f.IsStyleAvailable(tt.FontStyle) Then f = New System.Drawing.FontFamily("Verdana")
        label.FontFamily = New FontFamily(f.Name)
        label.FontSize = Math.Max(1, tt.FontSize + m_OverrideFontSize)
        label.Foreground = ToBrush(If(m_OverrideFontColor, tt.FontColor))
        label.FontWeight = If((tt.FontStyle And System.Drawing.FontStyle.Bold) > 0, FontWeights.Bold, FontWeights.Normal)
        label.FontStyle = If((tt.FontStyle And System.Drawing.FontStyle.Italic) > 0, FontStyles.Italic, FontStyles.Normal)
        label.TextDecorations = If((tt.FontStyle And System.Drawing.FontStyle.Underline) > 0, TextDecorations.Underline, Nothing)

        Dim h As HorizontalAlignment = If(m_OverrideFontAlignmentH, tt.TextAlignH)
        Dim v As VerticalAlignment = If(m_OverrideFontAlignmentV, tt.TextAlignV)
        label.HorizontalAlignment = h
        label.VerticalAlignment = v
        label.TextAlignment = ToTextAlignment(h)

        If tt.TextShadow Then
            Dim ds As New Effects.DropShadowEffect()
            ds.BlurRadius = tt.TextShadowBlur
            ds.Opacity = tt.TextShadowColor.A / 255
            ds.Color = Color.FromRgb(tt.TextShadowColor.R, tt.TextShadowColor.G, tt.TextShadowColor.B)
            ds.ShadowDepth = Math.Sqrt(Math.Pow(tt.TextShadowOffsetV, 2) + Math.Pow(tt.TextShadowOffsetH, 2))
            ds.Direction = CommonCode.GetAngle(0, 0, tt.TextShadowOffsetH, tt.TextShadowOffsetV)
            label.Effect = ds
        Else
            label.Effect = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Draws img into a w by h grid as a border image: the corners keep their size, the edges and
    ''' the middle stretch. Slices are in image pixels; scale turns them into page units.
    ''' </summary>
    Protected Shared Function SlicedImage(ByVal img As BitmapSource, ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer, ByVal scale As Double, ByVal w As Double, ByVal h As Double) As Grid
        Dim g As New Grid With {.Width = w, .Height = h}
        Dim sx As Double = img.Width / img.PixelWidth
        Dim sy As Double = img.Height / img.PixelHeight
        Dim cols() As Double = {left, img.PixelWidth - left - right, right}
        Dim rows() As Double = {top, img.PixelHeight - top - bottom, bottom}
        g.ColumnDefinitions.Add(New ColumnDefinition With {.Width = New GridLength(left * scale)})
        g.ColumnDefinitions.Add(New ColumnDefinition With {.Width = New GridLength(1, GridUnitType.Star)})
        g.ColumnDefinitions.Add(New ColumnDefinition With {.Width = New GridLength(right * scale)})
        g.RowDefinitions.Add(New RowDefinition With {.Height = New GridLength(top * scale)})
        g.RowDefinitions.Add(New RowDefinition With {.Height = New GridLength(1, GridUnitType.Star)})
        g.RowDefinitions.Add(New RowDefinition With {.Height = New GridLength(bottom * scale)})
        Dim srcY As Double = 0
        For r As Integer = 0 To 2
            Dim srcX As Double = 0
            For c As Integer = 0 To 2
                If cols(c) > 0 AndAlso rows(r) > 0 Then
                    Dim part As New Shapes.Rectangle()
                    Dim brush As New ImageBrush(img)
                    brush.ViewboxUnits = BrushMappingMode.Absolute
                    brush.Viewbox = New Rect(srcX * sx, srcY * sy, cols(c) * sx, rows(r) * sy)
                    brush.Stretch = Stretch.Fill
                    part.Fill = brush
                    Grid.SetColumn(part, c)
                    Grid.SetRow(part, r)
                    g.Children.Add(part)
                End If
                srcX += cols(c)
            Next
            srcY += rows(r)
        Next
        Return g
    End Function

    ''' <summary>
    ''' A rectangle the size of the subpage, painted with the subpage's own canvas, so its
    ''' objects show wherever the subpage is used.
    ''' </summary>
    Protected Shared Function SubpageView(ByVal sp As Subpage) As Shapes.Rectangle
        Dim w As Double = sp.Width
        Dim h As Double = sp.Height
        ' A canvas that was never shown has no layout yet, and would paint nothing.
        If sp.WPF.ActualWidth = 0 Then
            sp.WPF.Measure(New Size(w, h))
            sp.WPF.Arrange(New Rect(0, 0, w, h))
        End If
        Dim brush As New VisualBrush(sp.WPF)
        brush.ViewboxUnits = BrushMappingMode.Absolute
        brush.Viewbox = New Rect(0, 0, w, h)
        brush.Stretch = Stretch.Fill
        Return New Shapes.Rectangle With {.Width = w, .Height = h, .Fill = brush}
    End Function

    ''' <summary>
    ''' Puts the join badge and the tag badge in the bottom-right corner. Call it after the other
    ''' visuals are added, so the badges are drawn over them.
    ''' </summary>
    Protected Sub AddJoinStack(ByVal sJoin As TextBlock, ByVal joinStack As DockPanel)
        LayoutRoot.Children.Add(joinStack)
        DockPanel.SetDock(sJoin, Dock.Right)
        DockPanel.SetDock(TagIndicator, Dock.Right)
        joinStack.Children.Add(sJoin)
        joinStack.Children.Add(TagIndicator)
        Canvas.SetRight(joinStack, 0)
        Canvas.SetBottom(joinStack, 0)
    End Sub

    ''' <summary>
    ''' Shows join on the badge when joins are displayed and it is not 0.
    ''' </summary>
    Protected Sub DrawJoin(ByVal sJoin As TextBlock, ByVal join As Integer)
        If My.Settings.DisplayJoins And join <> 0 And m_DrawJoins Then
            sJoin.IsHitTestVisible = False
            sJoin.Foreground = Brushes.White
            sJoin.Background = Brushes.Black
            sJoin.Padding = New Thickness(2, 1, 2, 1)
            sJoin.Text = join
            sJoin.Visibility = Visibility.Visible
        Else
            sJoin.Visibility = Visibility.Hidden
        End If
    End Sub
#End Region

End Class
