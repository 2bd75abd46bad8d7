' Stand-in for the command bars of Syncfusion's Windows Forms tools, written from the program's callers
' alone: frmMain (its designer files and frmMain.MenuHandlers).
' The controller lays its bars out in rows in a strip at the top of the host form: a bar's RowIndex is
' its row, its RowOffset how far from the left it starts, pushed right past the bar before it. Each bar
' holds a tool strip, right of a grip by which the bar can be dragged to another place or row. With
' PersistState the places are saved as the host form closes and restored when it is built.
Imports System.ComponentModel
Imports System.IO
Imports System.Xml

Namespace Syncfusion.Windows.Forms.Tools

    Public Enum CommandBarDockState
        Docked
    End Enum

    Public Class StatusStripButton
        Inherits ToolStripButton
    End Class

    Public Class CommandBar
        Inherits Panel

        Friend Const GripWidth As Integer = 10

        Friend Controller As CommandBarController
        Private m_Dragging As Boolean
        Private m_DragOffset As Integer

        ''' <summary>Width of the bar when the row has room, and the least it is given when not.</summary>
        Public Property MaxLength As Integer = 100
        Public Property MinLength As Integer = 20
        Public Property MinHeight As Integer = 26
        Public Property RowIndex As Integer
        Public Property RowOffset As Integer

        ' Kept for the designer: the bars here always stay docked, with no chevron, close or
        ' drop-down button and no caption text.
        Public Property ChevronColor As Color
        Public Property DisableFloating As Boolean
        Public Property DockModeWrapping As Boolean
        Public Property FloatModeWrapping As Boolean
        Public Property DockState As CommandBarDockState
        Public Property HideChevron As Boolean
        Public Property HideCloseButton As Boolean
        Public Property HideDropDownButton As Boolean
        Public Property ShowDockModeText As Boolean

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For y = 5 To Height - 6 Step 4
                e.Graphics.FillRectangle(SystemBrushes.ControlDark, 3, y, 2, 2)
                e.Graphics.FillRectangle(SystemBrushes.ControlDark, 6, y + 2, 2, 2)
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left AndAlso e.X < GripWidth Then
                m_Dragging = True
                m_DragOffset = e.X
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Cursor = If(m_Dragging OrElse e.X < GripWidth, Cursors.SizeAll, Cursors.Default)
            If Not m_Dragging OrElse Controller Is Nothing OrElse Parent Is Nothing Then Return
            Dim pt = Parent.PointToClient(MousePosition)
            RowOffset = Math.Max(0, pt.X - m_DragOffset)
            RowIndex = Controller.RowAt(pt.Y)
            Controller.LayoutBars()
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            m_Dragging = False
        End Sub
    End Class

    Public Class CommandBarController
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly m_CommandBars As New List(Of CommandBar)
        Private ReadOnly m_Designed As New Dictionary(Of CommandBar, Point)
        Private m_HostForm As Form
        Private m_Area As Panel

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property CommandBars As List(Of CommandBar)
            Get
                Return m_CommandBars
            End Get
        End Property

        Public Property HostForm As Form
            Get
                Return m_HostForm
            End Get
            Set(value As Form)
                m_HostForm = value
                If value IsNot Nothing Then AddHandler value.FormClosing, AddressOf HostForm_FormClosing
            End Set
        End Property

        ''' <summary>Kept for the designer: the bars always dock inside the host form.</summary>
        Public Property InternalDocking As Boolean

        ''' <summary>When set, the bars' places are saved as the host form closes and restored when it is built.</summary>
        Public Property PersistState As Boolean

        ''' <summary>Puts every bar back in the row and place the designer gave it.</summary>
        Public Sub LoadDesignerCommandBarState()
            For Each pair In m_Designed
                pair.Key.RowOffset = pair.Value.X
                pair.Key.RowIndex = pair.Value.Y
            Next
            LayoutBars()
        End Sub

        Friend Sub LayoutBars()
            If m_Area Is Nothing Then Return
            Dim y = 0
            For Each row In m_CommandBars.GroupBy(Function(b) b.RowIndex).OrderBy(Function(g) g.Key)
                Dim x = 0
                Dim height = 0
                For Each bar In row.OrderBy(Function(b) b.RowOffset)
                    x = Math.Max(x, bar.RowOffset)
                    Dim width = Math.Max(bar.MinLength, Math.Min(bar.MaxLength, m_Area.ClientSize.Width - x))
                    bar.SetBounds(x, y, width, bar.MinHeight)
                    x += width + 2
                    height = Math.Max(height, bar.MinHeight)
                Next
                y += height
            Next
            m_Area.Height = y
        End Sub

        ''' <summary>The row at a height in the strip; below the last row, a new row.</summary>
        Friend Function RowAt(y As Integer) As Integer
            Dim top = 0
            Dim lastRow = 0
            For Each row In m_CommandBars.GroupBy(Function(b) b.RowIndex).OrderBy(Function(g) g.Key)
                top += row.Max(Function(b) b.MinHeight)
                lastRow = row.Key
                If y < top Then Return row.Key
            Next
            Return lastRow + 1
        End Function

        Private Function StateFile() As String
            Return Path.Combine(Application.LocalUserAppDataPath, m_HostForm.Name & ".CommandBars.xml")
        End Function

        Private Sub HostForm_FormClosing(sender As Object, e As FormClosingEventArgs)
            If Not PersistState OrElse e.Cancel Then Return
            Dim doc As New XmlDocument
            doc.AppendChild(doc.CreateElement("CommandBars"))
            For Each bar In m_CommandBars
                Dim el = doc.CreateElement("Bar")
                el.SetAttribute("Name", bar.Name)
                el.SetAttribute("RowIndex", CStr(bar.RowIndex))
                el.SetAttribute("RowOffset", CStr(bar.RowOffset))
                doc.DocumentElement.AppendChild(el)
            Next
            doc.Save(StateFile())
        End Sub

        Private Sub LoadState()
            If Not File.Exists(StateFile()) Then Return
            Dim doc As New XmlDocument
            doc.Load(StateFile())
            For Each el As XmlElement In doc.DocumentElement.ChildNodes
                Dim bar = m_CommandBars.FirstOrDefault(Function(b) b.Name = el.GetAttribute("Name"))
                If bar Is Nothing Then Continue For
                bar.RowIndex = CInt(el.GetAttribute("RowIndex"))
                bar.RowOffset = CInt(el.GetAttribute("RowOffset"))
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Designed.Clear()
        End Sub

        ''' <summary>Puts the bars in their strip at the top of the host form, in the places saved or designed.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each bar In m_CommandBars
                bar.Controller = Me
                m_Designed(bar) = New Point(bar.RowOffset, bar.RowIndex)
            Next
            If m_HostForm Is Nothing Then Return
            m_Area = New Panel With {.Dock = DockStyle.Top}
            For Each bar In m_CommandBars
                m_Area.Controls.Add(bar)
            Next
            m_HostForm.Controls.Add(m_Area)
            ' Last child is laid out first: the strip spans the top edge of the form.
            m_Area.SendToBack()
            AddHandler m_Area.Resize, Sub(sender, e) LayoutBars()
            If PersistState Then LoadState()
            LayoutBars()
        End Sub
    End Class

End Namespace
