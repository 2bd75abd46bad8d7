' Declares the designer-generated half of the main form: its menu items, tool strips, Syncfusion
' command bars and project-tree panel controls. It also holds state that lives between user
' actions: copied themes, pages, subpages and projects waiting to be pasted, undo and update-check
' flags, and drag-over tracking for the project tree. The Win32 declarations let the form read or
' change the system's full-window-drag setting and send window messages directly.
Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.Web.HttpUtility
Imports System.Runtime.InteropServices
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Tools

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the partial class attach to these controls through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNewProject As System.Windows.Forms.MenuItem
    Friend WithEvents toolWindows As ToolStrip
    Friend WithEvents barClickAssign As Syncfusion.Windows.Forms.Tools.CommandBar
    Friend WithEvents toolClickAssign As ToolStrip
    Friend WithEvents barDesign As Syncfusion.Windows.Forms.Tools.CommandBar
    Friend WithEvents toolDesign As ToolStrip
    Friend WithEvents btnTags As ToolStripButton
    Friend WithEvents mnuTagEditor As MenuItem
    Friend WithEvents mnuExportProjectFolderArchive As System.Windows.Forms.MenuItem
    Friend WithEvents panelProjects As System.Windows.Forms.Panel
    Friend WithEvents toolsProjects As System.Windows.Forms.ToolStrip
    Friend WithEvents btnProjectsNewPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnProjectsNewSubpage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnProjectsNewFolder As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnProjectsSort As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmnuFolderNode As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuProjectFolderRename As System.Windows.Forms.MenuItem
    Friend WithEvents mnuProjectFolderDelete As System.Windows.Forms.MenuItem
    Friend WithEvents btnProjectsExpand As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnProjectsCollapse As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFolderPaste As System.Windows.Forms.MenuItem
    Friend WithEvents btnLaunchPad As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuExportLaunchPad As System.Windows.Forms.MenuItem

    Public newProject As Project        'instance of newly created project

    ''' <summary>
    ''' The copy fields are read back by paste operations, so each one keeps its value until the
    ''' next copy of that kind overwrites it.
    ''' </summary>
    Private m_CopiedThemeList As List(Of GUIObject)  'container for currently copied theme
    Private m_CopiedTheme As Theme
    Private m_CopiedPagePortrait As Page
    Private m_CopiedPageLandscape As Page
    Private m_CopiedSubPage As Subpage
    Private m_CopiedSubPageRef As GUISubpage
    Private m_CopiedProjectName As String
    Private m_CopiedProject As Project

    Public bUndoProject As Boolean      'indicates if undo has been selected

    Public m_ManualUpdateCheck As Boolean   'indicates if update check is manually triggered (true) or on application startup (false)
    Public m_NoUpdateFound As Boolean       'used to determine if the latest version of the designer is running or not

    'check DragOver location for highligning TreeView nodes
    Private currentNodeBounds As Rectangle
    ''' <summary>
    ''' Works with currentNodeBounds to remember which node and rectangle were under the pointer at
    ''' the previous drag-over event.
    ''' </summary>
    Private dragNodeOld As Syncfusion.Windows.Forms.Tools.TreeNodeAdv

    ''' <summary>
    ''' Action codes for SystemParametersInfo: 37 sets and 38 reads whether windows are drawn in
    ''' full while being dragged.
    ''' </summary>
    Private Const SPI_SETDRAGFULLWINDOWS As Integer = 37
    Private Const SPI_GETDRAGFULLWINDOWS As Integer = 38
    ''' <summary>
    ''' Flags that can be combined in fuWinIni: 1 saves the change to the user profile and 2
    ''' broadcasts the setting change to other windows.
    ''' </summary>
    Private Const SPIF_UPDATEINIFILE As Integer = 1
    Private Const SPIF_SENDWININICHANGE As Integer = 2
    Private Const ls As Integer = 0

    ''' <summary>
    ''' lpvParam is passed ByRef so that the read action can write the current setting back into the
    ''' caller's Integer.
    ''' </summary>
    Private Declare Function SystemParametersInfo Lib "user32" Alias _
"SystemParametersInfoA" (ByVal uAction As Integer, ByVal uParam As Integer, ByRef _
lpvParam As Integer, ByVal fuWinIni As Integer) As Integer

    ''' <summary>
    ''' SendMessage does not return until the target window has processed the message, and it
    ''' returns that window's result.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

End Class
