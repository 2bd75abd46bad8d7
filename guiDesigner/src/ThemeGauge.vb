''' <summary>
''' Keeps two background-image values for a gauge, one for the inactive state and one for the active
''' state, read from semicolon-separated style text. The constructor passes its two arguments to
''' UpdateInactive and UpdateActive. Each of these looks for "background-image" entries and stores
''' the text between the parentheses through the state-indexed BGImage property.
''' </summary>
<Serializable()>
Public Class ThemeGauge

    Private m_InactiveBGImage As String
    Private m_ActiveBGImage As String

    ''' <summary>
    ''' The state flag picks the field: False, the default, reads or writes the inactive image, and
    ''' True the active one.
    ''' </summary>
    Public Overloads Property BGImage(Optional state As Boolean = False) As String
        Get
            If state = True Then
                Return m_ActiveBGImage
            Else
                Return m_InactiveBGImage
            End If
        End Get
        Set(value As String)
            If state = True Then
                m_ActiveBGImage = value
            Else
                m_InactiveBGImage = value
            End If
        End Set
    End Property

    Public Sub New(Optional inactiveThemeData As String = "", Optional activeThemeData As String = "")
        UpdateInactive(inactiveThemeData)
        UpdateActive(activeThemeData)
    End Sub

    Public Sub UpdateInactive(inactiveThemeData As String)
        If inactiveThemeData <> "" Then
            For Each ss As String In inactiveThemeData.Split(New Char() {";"c})
                ss = ss.Replace(";", "").Trim()
                If ss.StartsWith("background-image") Then
                    Try
                        ' For example, "background-image: url(g.png)" yields "g.png". A missing
                        ' ")" gives a negative length, which throws and is logged. A later
                        ' matching entry overwrites an earlier one.
                        BGImage = ss.Substring(ss.IndexOf("(") + 1, ss.IndexOf(")") - ss.IndexOf("(") - 1)
                    Catch ex As Exception
                        WriteToLog("ERROR: Gauge inactive 'background-image' theme style incorrectly formatted.", True)
                    End Try
                End If
            Next
        End If
    End Sub

    Public Sub UpdateActive(activeThemeData As String)
        If activeThemeData <> "" Then
            For Each ss As String In activeThemeData.Split(New Char() {";"c})
                ss = ss.Replace(";", "").Trim()
                If ss.StartsWith("background-image") Then
                    Try
                        ' This is the same extraction as the inactive path, written through
                        ' BGImage(True).
                        BGImage(True) = ss.Substring(ss.IndexOf("(") + 1, ss.IndexOf(")") - ss.IndexOf("(") - 1)
                    Catch ex As Exception
                        WriteToLog("ERROR: Gauge active 'background-image' theme style incorrectly formatted.", True)
                    End Try
                End If
            Next
        End If
    End Sub

End Class
