' Serializable record of one project sound: a name, the audio file as a FileInfo, an integer join
' value and loop and stop-on-release flags. The constructor attaches a FileInfo only when the
' given path exists, so for a missing file both FileName and the relative-name indexer return
' Nothing.
Imports System.IO

<Serializable()> Public Class Sound
    Private m_Name As String
    Private m_FileInfo As FileInfo
    Private m_Join As Integer
    Private m_Loop As Boolean
    Private m_StopRelease As Boolean

    Public Property Name As String
        Get
            Return m_Name
        End Get
        Set(value As String)
            m_Name = value
        End Set
    End Property

    Public Property FileInfo As FileInfo
        Get
            Return m_FileInfo
        End Get
        Set(value As FileInfo)
            m_FileInfo = value
        End Set
    End Property

    Public ReadOnly Property FileName As String
        Get
            If m_FileInfo IsNot Nothing Then
                Return m_FileInfo.FullName
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Strips projectPath as a plain string prefix, so the caller must pass it with its trailing
    ''' separator; e.g. file C:\p\snd\a.wav with projectPath C:\p\ gives snd\a.wav. A file outside
    ''' the path is logged and yields Nothing.
    ''' </summary>
    Default Public ReadOnly Property FileNameRelative(projectPath As String) As String
        Get
            If FileName Is Nothing Then Return Nothing
            If FileName.StartsWith(projectPath) Then
                Return m_FileInfo.FullName.Substring(projectPath.Length)
            End If
            CommonCode.WriteToLog("SOUND: " & FileName & " doesnt reside in project path.", True)
            Return Nothing
        End Get
    End Property

    Public Property Join As Integer
        Get
            Return m_Join
        End Get
        Set(value As Integer)
            m_Join = value
        End Set
    End Property

    Public Property [Loop] As Boolean
        Get
            Return m_Loop
        End Get
        Set(value As Boolean)
            m_Loop = value
        End Set
    End Property

    Public Property StopRelease As Boolean
        Get
            Return m_StopRelease
        End Get
        Set(value As Boolean)
            m_StopRelease = value
        End Set
    End Property

    Public Sub New(name As String, filename As String, join As Integer)
        Me.Name = name

        ' An empty or nonexistent path leaves FileInfo as Nothing instead of failing.
        If System.IO.File.Exists(filename) Then
            Me.FileInfo = New FileInfo(filename)
        End If
        Me.Join = join
    End Sub
End Class
