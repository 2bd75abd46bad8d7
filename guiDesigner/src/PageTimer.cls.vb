' Holds a page timer's serializable settings and a free-text tag string, which TagList splits into
' words so ContainsTag can test membership.
Imports System.Windows
Imports System.ComponentModel.Design
Imports System.Windows.Controls


<Serializable()>
Public Class PageTimer
    Public Join As Integer
    Public Interval As Integer
    Public RepeatCount As Integer

    Public Command As QuameDex.SystemCommand
    Public Macro As QuameDex.SystemMacro
    Private m_Tags As String
    Public Property Tags() As String
        Get
            Return m_Tags
        End Get
        Set(ByVal value As String)
            m_Tags = value
        End Set
    End Property

    Public Function TagList() As List(Of String)
        Dim resultList As New List(Of String)
        ' Splits on every non-word character, so "a, b" gives "a", "", "b"; a null tag string
        ' makes Regex.Split throw.
        resultList.AddRange(System.Text.RegularExpressions.Regex.Split(Me.m_Tags, "[^\w]"))

        Return resultList
    End Function
    Public Function ContainsTag(ByVal aTag As String) As Boolean
        ' The match is exact and case-sensitive.
        Return TagList().Contains(aTag)
    End Function
End Class
