Option Explicit On

''' <summary>
''' Input field theme. The font and alignment entries are read by ThemeText; this adds the
''' background colour and the border entries that Project.Save writes for input themes.
''' </summary>
<Serializable()> Public Class ThemeInput
    Inherits ThemeText

    Private m_BGColor As Color
    Private m_BGTransparent As Boolean
    Private m_BorderColor As Color
    Private m_BorderSize As Integer

    Public Property BGColor As Color
        Get
            Return m_BGColor
        End Get
        Set(value As Color)
            m_BGColor = value
        End Set
    End Property

    ''' <summary>
    ''' When set, no background colour is written and the field is drawn without one.
    ''' </summary>
    Public Property BGTransparent As Boolean
        Get
            Return m_BGTransparent
        End Get
        Set(value As Boolean)
            m_BGTransparent = value
        End Set
    End Property

    Public Property BorderColor As Color
        Get
            Return m_BorderColor
        End Get
        Set(value As Color)
            m_BorderColor = value
        End Set
    End Property

    Public Property BorderSize As Integer
        Get
            Return m_BorderSize
        End Get
        Set(value As Integer)
            m_BorderSize = value
        End Set
    End Property

    Public Sub New(Optional themeData As String = "")
        MyBase.New(themeData)
        If themeData <> "" Then
            For Each propItem As String In themeData.Split(";")
                propItem = propItem.Trim()
                Try
                    If propItem.StartsWith("background-color") Then
                        BGColor = ConvertGUIColor(propItem.Substring(propItem.IndexOf(":") + 1).Trim())
                    ElseIf propItem.StartsWith("border-width") Then
                        BorderSize = CInt(propItem.Substring(propItem.IndexOf(":") + 1).Replace("px", "").Trim())
                    ElseIf propItem.StartsWith("border-color") Then
                        BorderColor = ConvertGUIColor(propItem.Substring(propItem.IndexOf(":") + 1).Trim())
                    End If
                Catch ex As Exception
                    WriteToLog("ERROR: Input '" & propItem & "' theme style incorrectly formatted.", True)
                End Try
            Next
        End If
        ' Save leaves the background colour out for a transparent field, so a missing (or fully
        ' transparent) colour reads back as transparent.
        BGTransparent = (BGColor.A = 0)
    End Sub

End Class
