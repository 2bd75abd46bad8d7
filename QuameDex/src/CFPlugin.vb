Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Contract between the host and a plugin. The host calls the methods; the plugin raises the events
''' and passes itself as sender so the host can tell which plugin asked. Events return no value, so
''' a Request event cannot hand data back directly. Within this contract, the reply comes back
''' through a host call such as UpdateSystemList, UpdateMacroList or GetProjectFileInfo.
''' </summary>
Public Interface CFPlugin

    ''' <summary>
    ''' The name of the plugin
    ''' </summary>
    ReadOnly Property Name As String

    ''' <summary>
    ''' Author of the plugin
    ''' </summary>
    ReadOnly Property Author As String

    ''' <summary>
    ''' The user form to display when activating the plugin. Can be null if the plugin has no user component(s)
    ''' This property will be called once upon load of the plugin and that is all. 
    ''' </summary>
    ReadOnly Property Form As Form

    ''' <summary>
    ''' Initialise the plugin
    ''' </summary>
    ''' <param name="menu">A reference to the main form menu - note that this will likely be changed in the future</param>
    Sub Init(menu As MainMenu)

    ''' <summary>
    ''' Dispose of the plugin - this should handle anything required when closing the application or deselecting the plugin
    ''' </summary>
    Sub DisposePlugin()

    ''' <summary>
    ''' Provides notification to the plugin that a project has been selected/opened
    ''' </summary>
    ''' <param name="selected"></param>
    Sub ProjectSelected(selected As Boolean)

    ''' <summary>
    ''' Provides notification to the plugin that the system list has changed and provides the updated list
    ''' </summary>
    ''' <param name="systemList"></param>
    Sub UpdateSystemList(systemList As List(Of JSONSystem), systemTypes As List(Of JSONSystem))

    ''' <summary>
    ''' Provides notification to the plugin that the macro list has changed and provides the updated list
    ''' </summary>
    ''' <param name="systemList"></param>
    Sub UpdateMacroList(systemList As List(Of SystemMacro))

    ''' <summary>
    ''' Provides information to the plugin about the current project
    ''' </summary>
    ''' <param name="ProjectFile">File info about the project file</param>
    Sub GetProjectFileInfo(ProjectFile As FileInfo)

    ''' <summary>
    ''' Event triggered when a plugin wishes to toggle its window (show if not visible, hide if visible)
    ''' </summary>
    ''' <param name="sender"></param>
    Event ToggleWindow(sender As CFPlugin)

    ''' <summary>
    ''' Event triggered when the plugin wishes to add a line to the log window
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="msg"></param>
    Event WriteToLog(sender As CFPlugin, msg As String)

    ''' <summary>
    ''' Request to add a system to the list (effectively replacing it if the system name exists)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="newSystem"></param>
    Event AddSystem(sender As CFPlugin, newSystem As JSONSystem)
    ''' <summary>
    ''' Takes the same arguments as AddSystem. Nothing in the signature separates the two, so any
    ''' difference in effect is decided only by the host's handler.
    ''' </summary>
    Event AppendSystem(sender As CFPlugin, newSystem As JSONSystem)

    ''' <summary>
    ''' Request to add a command to a system; will replace an existing command if the command name already exists
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="newCommand"></param>
    Event AddCommand(sender As CFPlugin, newCommand As SystemCommand)

    ''' <summary>
    ''' Request to add an individual macro to the list (effectively replacing it if the macro name already exists)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="newMacro"></param>
    Event AddMacro(sender As CFPlugin, newMacro As SystemMacro)

    ''' <summary>
    ''' Request to add a list of macros - intended to be the one-stop place to add macros and may replace 
    ''' the existing list. This will require some thought in the context of uniqueness (is a single macro
    ''' file with macros of the same name permitted?)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="newMacros"></param>
    Event AddMacros(sender As CFPlugin, newMacros As List(Of SystemMacro))

    ''' <summary>
    ''' Request to add a feedback to a system; will replace an existing feedback if the command name already exists
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="newFB"></param>
    Event AddFeedback(sender As CFPlugin, newFB As SystemFeedback)

    ''' <summary>
    ''' Request the system list (JSONSystem objects)
    ''' </summary>
    ''' <param name="sender"></param>
    Event RequestSystemList(sender As CFPlugin)

    ''' <summary>
    ''' Request the macro list
    ''' </summary>
    ''' <param name="sender"></param>
    Event RequestMacroList(sender As CFPlugin)

    ''' <summary>
    ''' Request the project file info
    ''' </summary>
    ''' <param name="sender"></param>
    Event RequestProjectFileInfo(sender As CFPlugin)

    ''' <summary>
    ''' Request to edit a macro - note that the existing macroname argument
    ''' is used to locate the macro then replace it with the new macro
    ''' which may have the same or different name
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="existingMacro"></param>
    ''' <param name="newMacro"></param>
    Event EditMacro(sender As CFPlugin, existingMacro As String, newMacro As SystemMacro)

    ''' <summary>
    ''' Request to add a script - Note that the script must be in the relative path to the project
    ''' thus we generally need to first call RequestProjectFileInfo to retrieve the project directory and
    ''' determine a path.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="ScriptRelativePathToProject"></param>
    Event AddScript(sender As CFPlugin, ScriptRelativePathToProject As String)

End Interface
