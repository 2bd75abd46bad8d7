' Holds a theme's background color, read from a semicolon-separated style string such as
' background-color:rgba(255,255,255,0.5). The constructor converts each background-color entry
' through ConvertGUIColor, so a later entry overrides an earlier one. If conversion throws, it
' falls back to white, logs the error and shows the exception in a message box.
Option Explicit On


<Serializable()> Public Class ThemeList

    Public Property BGColor As Color
        Get
            Return m_BGColor
        End Get
        Set(value As Color)
            m_BGColor = value
        End Set
    End Property

    Private m_BGColor As Color
    Public Sub New(Optional themeData As String = "")
        If themeData <> "" Then
            'first split into properties list
            Dim aProps() As String = themeData.Split(";")

            'now for each one
            For Each propItem As String In aProps
                propItem = propItem.Replace(";", "").Trim()
                If propItem.StartsWith("background-color") Then
                    Try
                        'background-color:rgba(255,255,255,0.5)
                        Dim textColor As String = propItem.Substring(17).Trim
                        Me.BGColor = ConvertGUIColor(textColor)
                    Catch ex As Exception
                        BGColor = Color.White
                        WriteToLog("ERROR: 'background-color' in background theme style incorrectly formatted.", True)
                        MsgBox(ex.ToString)
                    End Try
                End If
            Next
        Else
            ' An empty string leaves BGColor at the default, empty Color value rather than white.
            Me.BGColor = Nothing
        End If

    End Sub
End Class
