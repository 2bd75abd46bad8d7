Option Explicit On

''' <summary>
''' Page background theme: the "background-color", "background-image" and "background-repeat"
''' entries of a theme string.
''' </summary>
<Serializable()> Public Class ThemeBackground

    Private m_BGColor As Color
    Private m_Filename As String = ""
    Private m_Tile As Boolean

    ''' <summary>
    ''' Nothing (Color.Empty) means no colour.
    ''' </summary>
    Public Property BGColor As Color
        Get
            Return m_BGColor
        End Get
        Set(value As Color)
            m_BGColor = value
        End Set
    End Property

    ''' <summary>
    ''' Image path relative to the project's ImagePath; "" for none.
    ''' </summary>
    Public Property Filename As String
        Get
            Return m_Filename
        End Get
        Set(value As String)
            m_Filename = value
        End Set
    End Property

    Public Property Tile As Boolean
        Get
            Return m_Tile
        End Get
        Set(value As Boolean)
            m_Tile = value
        End Set
    End Property

    Public Sub New(Optional themeData As String = "")
        If themeData = "" Then Exit Sub
        For Each propItem As String In themeData.Split(";")
            propItem = propItem.Trim()
            Try
                If propItem.StartsWith("background-color") Then
                    BGColor = ConvertGUIColor(propItem.Substring(propItem.IndexOf(":") + 1).Trim())
                ElseIf propItem.StartsWith("background-image") Then
                    ' background-image: url(img/bg.png)
                    Filename = propItem.Substring(propItem.IndexOf("(") + 1, propItem.IndexOf(")") - propItem.IndexOf("(") - 1)
                ElseIf propItem.StartsWith("background-repeat") Then
                    Tile = (propItem.Substring(propItem.IndexOf(":") + 1).Trim() = "repeat")
                End If
            Catch ex As Exception
                WriteToLog("ERROR: Background '" & propItem & "' theme style incorrectly formatted.", True)
            End Try
        Next
    End Sub

End Class
