' Stand-in for the tab control of Syncfusion's Windows Forms tools, written from the program's callers
' alone: frmSystemLibraryOLD's designer file.
' A Windows Forms TabControl that draws its tabs itself: with the renderer named by TabStyle, the
' selected tab's text in ActiveTabFont. With PersistTabState the selected tab is kept in a file in the
' user's application data folder and selected again when the control is next built.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.IO

Namespace Syncfusion.Windows.Forms.Tools

    ''' <summary>Draws a tab with a light gradient and a thin frame.</summary>
    Public Class TabRendererWhidbey
        Public Overridable Sub DrawTab(g As Graphics, bounds As Rectangle, text As String, font As Font, selected As Boolean)
            If bounds.Width <= 0 OrElse bounds.Height <= 0 Then Return
            Using brush As New LinearGradientBrush(bounds, SystemColors.ControlLightLight, If(selected, SystemColors.Window, SystemColors.Control), LinearGradientMode.Vertical)
                g.FillRectangle(brush, bounds)
            End Using
            g.DrawRectangle(SystemPens.ControlDark, bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)
            TextRenderer.DrawText(g, text, font, bounds, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
        End Sub
    End Class

    Public Class TabPageAdv
        Inherits TabPage

        ''' <summary>With themes the page takes the visual style's background.</summary>
        Public Property ThemesEnabled As Boolean
            Get
                Return UseVisualStyleBackColor
            End Get
            Set(value As Boolean)
                UseVisualStyleBackColor = value
            End Set
        End Property
    End Class

    Public Class TabControlAdv
        Inherits TabControl
        Implements ISupportInitialize

        Private m_ActiveTabFont As Font
        Private m_TabStyle As Type
        Private m_Renderer As TabRendererWhidbey
        Private m_Initializing As Boolean

        Public Sub New()
            DrawMode = TabDrawMode.OwnerDrawFixed
        End Sub

        Public Property ActiveTabFont As Font
            Get
                Return m_ActiveTabFont
            End Get
            Set(value As Font)
                m_ActiveTabFont = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The type of the renderer that draws the tabs.</summary>
        Public Property TabStyle As Type
            Get
                Return m_TabStyle
            End Get
            Set(value As Type)
                m_TabStyle = value
                m_Renderer = If(value Is Nothing, Nothing, CType(Activator.CreateInstance(value), TabRendererWhidbey))
                Invalidate()
            End Set
        End Property

        Public Property PersistTabState As Boolean

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            Dim selected = e.Index = SelectedIndex
            Dim font = If(selected AndAlso m_ActiveTabFont IsNot Nothing, m_ActiveTabFont, Me.Font)
            Dim text = TabPages(e.Index).Text
            If m_Renderer IsNot Nothing Then
                m_Renderer.DrawTab(e.Graphics, e.Bounds, text, font, selected)
            Else
                TextRenderer.DrawText(e.Graphics, text, font, e.Bounds, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
            End If
            MyBase.OnDrawItem(e)
        End Sub

        Private Function StateFile() As String
            Dim form = FindForm()
            Return Path.Combine(Application.LocalUserAppDataPath, If(form Is Nothing, "", form.Name & ".") & Name & ".tab")
        End Function

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If PersistTabState AndAlso Not m_Initializing Then File.WriteAllText(StateFile(), CStr(SelectedIndex))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Initializing = False
            If Not PersistTabState OrElse Not File.Exists(StateFile()) Then Return
            Dim index As Integer
            If Integer.TryParse(File.ReadAllText(StateFile()), index) AndAlso index >= 0 AndAlso index < TabCount Then SelectedIndex = index
        End Sub
    End Class

End Namespace
