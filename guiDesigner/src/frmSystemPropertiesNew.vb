Imports System.Windows.Forms
Imports System.ComponentModel
Imports QuameDex
Imports PropertyGridEx

Public Class frmSystemPropertiesNew
    Public theOriginalSystem As JSONSystem = New JSONSystem
    ''' <summary>
    ''' This object is replaced on every protocol change, so callers must read theSystem after the
    ''' dialog closes rather than keep an earlier reference.
    ''' </summary>
    Public theSystem As JSONSystem = New JSONSystem

    ' Lists of commands and macros available for the protocol
    Private cmdList As List(Of String)
    Private macroList As List(Of String)

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Check for another system that is already connected to this source
        If currentProject.CheckSystemConnectionDetails(theOriginalSystem, theSystem) Then
            ' Only Ignore goes on to save. Abort and Retry both leave the dialog open for editing.
            Dim result As DialogResult = MsgBox("WARNING: There is another system in the System Manager using these same connection details already. You should only create one system for each connection.", vbAbortRetryIgnore)
            If result <> vbIgnore Then
                Return
            End If

        End If

        ' Unhide all the settings we have already set to hidden
        Dim selectedProtocol As JSONSystem = cboProtocol.SelectedItem
        ' Hidden settings are reset to the prototype's defaults, overwriting anything carried over
        ' from the previous protocol. Sub-settings are reset before their parent.
        If selectedProtocol IsNot Nothing Then
            For Each theSetting As JSONSetting In selectedProtocol.Settings
                If theSetting.Settings IsNot Nothing Then
                    For Each subSetting As JSONSetting In theSetting.Settings
                        If subSetting.Hidden Then
                            theSystem.GetSetting(subSetting.ID).Value = subSetting.DefaultValue
                        End If
                    Next
                End If
                If theSetting.Hidden Then theSystem.GetSetting(theSetting.ID).Value = theSetting.DefaultValue
            Next
        End If


        DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtName_TextChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged
        theSystem.Name = txtName.Text
        ' The name is stored even when the check fails; only the OK button is blocked.
        If currentProject.CheckSystemManagerName(txtName.Text, GetType(JSONSystem), theOriginalSystem) Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If
    End Sub

    ' Change Protocol
    Private Sub cboProtocol_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboProtocol.SelectedIndexChanged
        ' Set the default system
        Dim thePrototype As JSONSystem = cboProtocol.SelectedItem
        ' ChangeSystemType replaces theSystem with a clone of the prototype and copies old values
        ' across by ID, including "protocol", so the prototype's protocol is reapplied afterwards.
        ChangeSystemType(thePrototype)

        ' set the protocol after change
        theSystem.GetSetting("protocol").Value = thePrototype.GetSetting("protocol").DefaultValue

        lblDesc.Text = thePrototype.Description
        ' This is cleared first so the previous protocol's icon does not remain when no icon file
        ' is found.
        picIcon.ImageLocation = ""
        If theSystem.Icons IsNot Nothing AndAlso theSystem.Icons("32") <> "" AndAlso IO.File.Exists(SystemsPath & IO.Path.DirectorySeparatorChar & theSystem.Icons("32")) Then
            picIcon.ImageLocation = SystemsPath & IO.Path.DirectorySeparatorChar & theSystem.Icons("32")
        Else
            ' This is the fallback icon file, e.g. ID "tcp-server" gives "icon-tcp-server-32.png".
            Dim iconPath = SystemsPath & IO.Path.DirectorySeparatorChar & "icon-" & theSystem.ID & "-32.png"
            If IO.File.Exists(iconPath) Then
                picIcon.ImageLocation = iconPath
            End If
        End If

        With propSystem
            .Item.Clear()

            ' The grid sorts categories alphabetically, so each group name gets a prefix of
            ' leading tabs, one fewer per group, to keep groups in settings order. With 20 tabs,
            ' the first group gets 20 and the twentieth gets 1.
            Dim lastGroup As String = StrDup(20, vbTab)
            For Each theSetting As JSONSetting In theSystem.Settings

                If theSetting.Group IsNot Nothing Then
                    For Each subSetting As JSONSetting In theSetting.Settings
                        AddProperty(subSetting, lastGroup & theSetting.Group)

                    Next
                    lastGroup = lastGroup.Substring(1)
                Else
                    AddProperty(theSetting, "")
                End If
            Next

            ' PropertyValueChanged writes back only while Tag holds a JSONSystem.
            .Tag = theSystem
            If theSystem IsNot Nothing Then
                ' Setting the text raises TextChanged, which writes the name back and re-checks
                ' it, so the OK button state is refreshed after every protocol change.
                txtName.Text = theSystem.Name
                For Each subItem As CustomProperty In propSystem.Item
                    Dim prototypeProperty As JSONSetting = subItem.Tag
                    If prototypeProperty IsNot Nothing Then
                        ' Check the item has a tag - only the actual parameters will (not group headings)
                        ' If the property uses allowed options, set the corresponding item in the combo
                        If prototypeProperty.Options IsNot Nothing Then
                            ' The grid shows option keys while the system stores option values, so
                            ' the stored value is matched back to its key. With no match, the item
                            ' keeps the default from AddProperty.
                            For Each pair In prototypeProperty.Options
                                If pair.Value = theSystem.GetSetting(prototypeProperty.ID).Value Then
                                    subItem.Value = pair.Key
                                    Exit For
                                End If
                            Next
                        Else
                            ' Otherwise just use the default value
                            subItem.Value = theSystem.GetSetting(prototypeProperty.ID).Value
                        End If
                    End If
                Next
                .Refresh()
            End If
        End With
    End Sub

    Private Sub AddProperty(theSetting As JSONSetting, Optional groupName As String = "")
        With propSystem
            .Item.Add(theSetting.Name, IIf(theSetting.DefaultValue <> Nothing, theSetting.DefaultValue, ""), False, groupName, theSetting.Description, Not theSetting.Hidden)
            If theSetting.Options IsNot Nothing Then
                .Item(.Item.Count - 1).DefaultValue = theSetting.DefaultValue
                .Item(.Item.Count - 1).ValueMember = "Value"
                .Item(.Item.Count - 1).DisplayMember = "Key"
                .Item(.Item.Count - 1).Datasource = New BindingSource(theSetting.Options, Nothing)
            ElseIf theSetting.DataType = "command" Then
                ' cmdList and macroList must already be built by Initialize, which is why
                ' Initialize fills them before selecting a protocol.
                .Item(.Item.Count - 1).Choices = New CustomChoices(cmdList.ToArray, False)
                .Item(.Item.Count - 1).DefaultValue = "None"
                .Item(.Item.Count - 1).Value = "None"
            ElseIf theSetting.DataType = "macro" Then
                .Item(.Item.Count - 1).Choices = New CustomChoices(macroList.ToArray, False)
                .Item(.Item.Count - 1).DefaultValue = "None"
                .Item(.Item.Count - 1).Value = "None"
            ElseIf theSetting.DataType = "boolean" Then
                .Item(.Item.Count - 1).DefaultType = GetType(Boolean)
                .Item(.Item.Count - 1).DefaultValue = CBool(theSetting.DefaultValue)
                .Item(.Item.Count - 1).Value = CBool(theSetting.DefaultValue)
            ElseIf theSetting.DataType = "number" Then
                .Item(.Item.Count - 1).DefaultType = GetType(Integer)
                ' Number settings need a default that parses as an integer, and boolean settings
                ' one that converts with CBool, or adding the property throws.
                .Item(.Item.Count - 1).DefaultValue = Integer.Parse(theSetting.DefaultValue)
                .Item(.Item.Count - 1).Value = Integer.Parse(theSetting.DefaultValue)
                .Item(.Item.Count - 1).CustomTypeConverter = New IntegerTypeConverter
            End If
            ' The Tag links each grid item back to its setting, and both the value matching and
            ' the change handler rely on it.
            .Item(.Item.Count - 1).Tag = theSetting
        End With
    End Sub

    Sub Initialize()
        cboProtocol.Items.Clear()

        ' List of alias IP systems
        For Each prototype As JSONSystem In Systems
            ' Only instantiable prototypes can be chosen as a protocol.
            If prototype.Instantiable Then cboProtocol.Items.Add(prototype)
        Next

        ' Build a list of commands from all systems
        cmdList = New List(Of String)
        cmdList.Add("None")
        ' GetRange makes a copy, so sorting does not reorder the project's own list.
        Dim systemsByName As List(Of JSONSystem) = currentProject.SystemList.GetRange(0, currentProject.SystemList.Count)
        systemsByName.Sort()
        For Each sys As JSONSystem In systemsByName
            Dim commandsByName As List(Of SystemCommand) = sys.Commands.GetRange(0, sys.Commands.Count)
            commandsByName.Sort()
            For Each theCommand As SystemCommand In commandsByName
                ' Entries read "System: Command", e.g. "Projector: Power On".
                cmdList.Add(sys.Name & ": " & theCommand.Name)
            Next
        Next

        ' Build a list of all macros
        macroList = New List(Of String)
        macroList.Add("None")
        Dim macrosByName As List(Of SystemMacro) = currentProject.MacroList.GetRange(0, currentProject.MacroList.Count)
        macrosByName.Sort()
        For Each theMacro In macrosByName
            macroList.Add(theMacro.Name)
        Next

        ' Setting SelectedItem raises SelectedIndexChanged, which rebuilds the grid. An
        ' unrecognised protocol leaves nothing selected.
        If theSystem IsNot Nothing Then
            Dim theProtocol As String = theSystem.GetSetting("protocol").Value
            If theProtocol = "tcp" Then
                ' TCP
                If theSystem.GetSetting("datatype").Value <> "" Then
                    ' It's a type of TCP client
                    cboProtocol.SelectedItem = GetSystemByID(theSystem.GetSetting("datatype").Value)
                ElseIf theSystem.GetSetting("accept").Value = True Then
                    ' It's a server
                    cboProtocol.SelectedItem = GetSystemByID("tcp-server")
                Else
                    ' End of the chain - unknown TCP type
                    cboProtocol.SelectedItem = GetSystemByID("tcp-client")
                End If
            ElseIf theProtocol = "udp" Then
                ' UDP
                cboProtocol.SelectedItem = GetSystemByID("udp-socket")
            ElseIf theProtocol = "http" Or theProtocol = "https" Then
                ' HTTP
                cboProtocol.SelectedItem = GetSystemByID("http-client")
            ElseIf theProtocol = "sip" Then
                ' SIP
                cboProtocol.SelectedItem = GetSystemByID("sip-client")
            End If
        End If

    End Sub

    Private Sub ChangeSystemType(ByVal newSystemType As JSONSystem)
        ' Create a temporary system of the new system type
        Dim oldSystem As JSONSystem = theSystem.Clone

        ' Sets the properties to the new system type
        theSystem = newSystemType.Clone

        ' Copy across the name
        theSystem.Name = oldSystem.Name

        ' Update the properties with the ones from the original system
        For Each setting As JSONSetting In theSystem.Settings
            Dim originalSetting As JSONSetting = oldSystem.GetSetting(setting.ID)

            ' expand all groups
            If setting.Group IsNot Nothing Then
                For Each subSetting As JSONSetting In setting.Settings
                    ' The ID check below skips settings that the old system does not have.
                    Dim originalSubsetting As JSONSetting = oldSystem.GetSetting(subSetting.ID)

                    ' Keep the same value - it might not be the same name so lookup using ID not name
                    If originalSubsetting.ID <> "" Then subSetting.Value = originalSubsetting.Value
                Next
            End If

            ' Keep the same value - it might not be the same name so lookup using ID not name
            If originalSetting.ID <> "" Then setting.Value = originalSetting.Value
        Next

        ' Special cases if necessary. Example below is from when the protocol was included in these options.
        If newSystemType.ID = "tcp-server" Then
            'Make sure the serial origin matches the port
            Dim theSetting As JSONSetting = theSystem.GetSetting("origin")
            If theSetting.ID <> "" Then
                ' If the serial origin hasn't been set yet then use the port number as a start
                If theSetting.Value = 0 Then
                    theSetting.Value = theSystem.GetSetting("port").Value
                End If
            End If

        End If

    End Sub

    Private Sub propSystem_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs) Handles propSystem.PropertyValueChanged
        If TypeOf (propSystem.Tag) Is JSONSystem Then
            ' The Tag holds the setting object inside the current theSystem, so writing its Value
            ' edits theSystem directly.
            Dim theSetting As JSONSetting = CType(e.ChangedItem.PropertyDescriptor, CustomProperty.CustomPropertyDescriptor).CustomProperty.Tag

            ' Items bound to an options list report the stored value in SelectedValue and the
            ' display key in Value, so SelectedValue is preferred when present.
            Dim anyValue = CType(e.ChangedItem.PropertyDescriptor, CustomProperty.CustomPropertyDescriptor).CustomProperty.SelectedValue
            If anyValue Is Nothing Then
                theSetting.Value = CType(e.ChangedItem.PropertyDescriptor, CustomProperty.CustomPropertyDescriptor).CustomProperty.Value
            Else
                theSetting.Value = CType(e.ChangedItem.PropertyDescriptor, CustomProperty.CustomPropertyDescriptor).CustomProperty.SelectedValue
            End If

        End If
    End Sub

    Private Sub linkHelp_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkHelp.LinkClicked
        System.Diagnostics.Process.Start(WikiPrefix & "software/gui-designer/system-manager")
    End Sub
End Class
