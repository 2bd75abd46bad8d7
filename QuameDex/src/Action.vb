''' <summary>
''' A group of button actions: the actions run when the button is pressed and those run when it is
''' released.
''' </summary>
<Serializable()> _
Public Class Action
    Private m_PressActions As New List(Of ActionPress)
    Private m_ReleaseActions As New List(Of ActionRelease)

    Public Property PressActions() As List(Of ActionPress)
        Get
            Return m_PressActions
        End Get
        Set(ByVal value As List(Of ActionPress))
            m_PressActions = value
        End Set
    End Property

    Public Property ReleaseActions() As List(Of ActionRelease)
        Get
            Return m_ReleaseActions
        End Get
        Set(ByVal value As List(Of ActionRelease))
            m_ReleaseActions = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return "Action group (" & m_PressActions.Count & " on press, " & m_ReleaseActions.Count & " on release)"
    End Function
End Class

''' <summary>An action run when a button is released.</summary>
<Serializable()> _
Public Class ActionRelease
    Private m_Command As SystemCommand
    Private m_Macro As SystemMacro
    Private m_Script As String
    ''' <summary>Milliseconds before the action runs.</summary>
    Private m_Delay As Integer

    Public Property Command() As SystemCommand
        Get
            Return m_Command
        End Get
        Set(ByVal value As SystemCommand)
            m_Command = value
        End Set
    End Property

    Public Property Macro() As SystemMacro
        Get
            Return m_Macro
        End Get
        Set(ByVal value As SystemMacro)
            m_Macro = value
        End Set
    End Property

    Public Property Script() As String
        Get
            Return m_Script
        End Get
        Set(ByVal value As String)
            m_Script = value
        End Set
    End Property

    Public Property Delay() As Integer
        Get
            Return m_Delay
        End Get
        Set(ByVal value As Integer)
            m_Delay = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return Describe("On release")
    End Function

    ''' <summary>Friendly text such as "On press: Send Command: Power On, Run script (delay 500 ms)".</summary>
    Protected Function Describe(ByVal trigger As String) As String
        Dim result As String = ""
        If m_Command IsNot Nothing Then result = "Send Command: " & m_Command.Name
        If m_Macro IsNot Nothing Then
            If Not result = "" Then result &= ", "
            result &= "Send Macro: " & m_Macro.Name
        End If
        If Not m_Script = "" Then
            If Not result = "" Then result &= ", "
            result &= "Run script"
        End If
        If result = "" Then result = "No action"
        If m_Delay <> 0 Then result &= " (delay " & m_Delay & " ms)"
        Return trigger & ": " & result
    End Function
End Class

''' <summary>
''' An action run when a button is pressed. It adds a hold delay and a repeat delay to what a release
''' action has, so code that edits either kind can treat it as an ActionRelease.
''' </summary>
<Serializable()> _
Public Class ActionPress
    Inherits ActionRelease

    ''' <summary>Milliseconds between repeats while the button is held; 0 runs it once.</summary>
    Private m_Repeat As Integer
    ''' <summary>Milliseconds the button must be held before the action runs.</summary>
    Private m_HoldDelay As Integer

    Public Property Repeat() As Integer
        Get
            Return m_Repeat
        End Get
        Set(ByVal value As Integer)
            m_Repeat = value
        End Set
    End Property

    Public Property HoldDelay() As Integer
        Get
            Return m_HoldDelay
        End Get
        Set(ByVal value As Integer)
            m_HoldDelay = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Dim result As String = Describe("On press")
        If m_HoldDelay <> 0 Then result &= ", hold " & m_HoldDelay & " ms"
        If m_Repeat <> 0 Then result &= ", repeat every " & m_Repeat & " ms"
        Return result
    End Function
End Class
