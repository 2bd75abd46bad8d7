Imports CFPlugin
Imports guiDesigner.ApplicationFunctions
Imports guiDesigner.CommonCode
Imports Newtonsoft.Json
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Web.Script.Serialization
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Xml.Serialization
Imports QRCoder
Imports RestSharp
Imports Syncfusion.Windows.Forms.Tools
Imports Bass.Net
Imports Newtonsoft.Json.Linq

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Private variables
    Private latestPage As Integer = 1
    Public projectArray As New List(Of Project)
    Public CurrentTool As String = "arrow"
    Private bPageSelected As Boolean = False
    Public CopiedObjects As New List(Of GUIObject)
    Public ClickAssignType As String = "increment"
    Public ClickAssignValue As Integer = 0
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Try
            InitializeComponent()
        Catch ex As Exception
            ' The exception is swallowed, so construction still finishes and the form can open
            ' with controls missing; the error is shown first, then logged.
            MsgBox(ex.ToString())
            WriteToLog(ex.ToString(), True)
        End Try

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing when the designer created no container-held components, so
            ' it is checked before disposing.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whether or not disposing is True, so the base form always cleans up its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Dim EditingTreeNode As Boolean = False
    Dim renamedNode As String = ""
    Dim bDoubleClick As Boolean = False
End Class
