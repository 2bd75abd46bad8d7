' Guides the user through building a command from the system library: choose a library command,
' name it, fill its data elements, then pick a project system. The form's result tells the caller
' what happened: OK leaves the built command in aCommand, and Retry comes from the skip button.
' LoadSystemFiles reads each .cfs XML file in the "system library" folder into theSystems and into
' a two-level tree of systems and their commands. Selecting a command node sets SelectedCommand.
' btnNext_Click and btnBack_Click then move across four tab pages, copying SelectedCommand into
' aCommand and substituting element values into its text.
Imports QuameDex

Public Class frmCommandWizard
    Private theSystems As New List(Of SystemLibrary)
    Public Property Systems() As List(Of SystemLibrary)
        Get
            Return theSystems
        End Get
        Set(ByVal value As List(Of SystemLibrary))
            theSystems = value
        End Set
    End Property

    ''' <summary>
    ''' Searches by Model in list order, so the first system with that model wins and Nothing is
    ''' returned when none matches. treeSystems_AfterSelect passes the parent node's Name, which
    ''' LoadSystemFiles sets to Model.
    ''' </summary>
    Public Function GetSystem(ByVal SystemModel As String) As SystemLibrary
        For Each newSystem As SystemLibrary In Systems
            If newSystem.Model = SystemModel Then
                Return newSystem
            End If
        Next
        Return Nothing
    End Function

    Public aSystem As QuameDex.JSONSystem
    Public aCommand As SystemCommand
    Public SelectedCommand As SystemCommand
    ''' <summary>
    ''' Index into DataElements of the element shown on page 3. btnNext_Click resets it to 0 when
    ''' leaving page 2 and advances it as elements are filled.
    ''' </summary>
    Dim elementNum As Integer = 0

    ''' <summary>
    ''' Labels come from the library command, but the text box prefers a value already stored in
    ''' aCommand, so Back then Next keeps earlier input. An empty stored value falls back to the
    ''' library default. aCommand must already be set, which happens when page 2 is left.
    ''' </summary>
    Private Sub LoadDataElement()
        lblDataNameVal.Text = SelectedCommand.DataElements(elementNum).Name
        lblDataTypeVal.Text = SelectedCommand.DataElements(elementNum).DataType
        lblDataMinVal.Text = SelectedCommand.DataElements(elementNum).MinValue
        lblDataMaxVal.Text = SelectedCommand.DataElements(elementNum).MaxValue
        lblDataUnitsVal.Text = SelectedCommand.DataElements(elementNum).Units
        lblHelp.Text = SelectedCommand.DataElements(elementNum).Help
        If aCommand.DataElements(elementNum).Value <> "" Then
            txtData.Text = aCommand.DataElements(elementNum).Value
        Else
            txtData.Text = SelectedCommand.DataElements(elementNum).DefaultValue
        End If
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        btnBack.Enabled = True
        If tabPages.SelectedTab Is page1 Then
            tabPages.SelectedIndex += 1
            btnNext.Enabled = False
            txtName.Text = SelectedCommand.Name
            ' Setting Text to its current value raises no TextChanged, so the handler is called
            ' directly to run the name check and set Next's state.
            txtName_TextChanged(txtName, New EventArgs)
        ElseIf tabPages.SelectedTab Is page2 Then
            ' aCommand is rebuilt from SelectedCommand every time page 2 is left, then takes the
            ' name typed on page 2.
            aCommand = SelectedCommand.Clone()
            aCommand.Name = txtName.Text
            If aCommand.DataElements.Count > 0 Then
                tabPages.SelectedIndex += 1
                elementNum = 0
                LoadDataElement()
            Else
                txtValue.Text = SelectedCommand.Value
                ' Commands without data elements skip page 3 and keep the library text unchanged.
                ' btnBack_Click mirrors this jump with -2.
                tabPages.SelectedIndex += 2
                btnNext.Text = "Finished"
                txtValue_TextChanged(txtValue, New EventArgs)
            End If
        ElseIf tabPages.SelectedTab Is page3 Then
            ' The current entry is stored before moving on, so LoadDataElement can show it again
            ' after Back.
            aCommand.DataElements(elementNum).Value = txtData.Text
            ' True while a later element exists. For example, with 3 elements, indices 0 and 1
            ' advance and index 2 builds the final text.
            If aCommand.DataElements.Count - 1 > elementNum Then
                elementNum += 1
                LoadDataElement()
            Else
                ' Starts from the library text again, since Back and Next may repeat this step.
                aCommand.Value = SelectedCommand.Value
                For Each el As SystemCommandElement In aCommand.DataElements
                    ' Each "[name]" placeholder is replaced in list order. For example, "SET
                    ' [vol]" with vol = "12" becomes "SET 12". Placeholders with no matching
                    ' element stay as they are.
                    aCommand.Value = aCommand.Value.Replace("[" & el.Name & "]", el.Value)
                Next
                txtValue.Text = aCommand.Value
                tabPages.SelectedIndex += 1
                btnNext.Text = "Finished"
                txtValue_TextChanged(txtValue, New EventArgs)
            End If
        ElseIf tabPages.SelectedTab Is page4 Then
            ' The page 4 text may have been edited by hand, so it overrides the substituted value.
            aCommand.Value = txtValue.Text
            aCommand.System = aSystem.Name
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        btnNext.Text = "&Next >"
        btnBack.Enabled = True
        btnNext.Enabled = True
        Try
            ' Undoes the two-page jump taken for commands without data elements.
            If tabPages.SelectedTab Is page4 AndAlso aCommand.DataElements.Count = 0 Then
                tabPages.SelectedIndex -= 2
            Else
                tabPages.SelectedIndex -= 1
            End If
        Catch ex As Exception
            ' ignore descending past the first page
        End Try
        ' Button states are rebuilt for the page just reached, because Next and Back leave them
        ' set for the page they left.
        If tabPages.SelectedTab Is page1 Then
            btnBack.Enabled = False
        ElseIf tabPages.SelectedTab Is page2 Then
            btnNext.Enabled = False
            ' With an empty name Next stays disabled. Otherwise the name check decides.
            If txtName.Text <> "" Then
                txtName_TextChanged(txtName, New EventArgs)
            End If
        ElseIf tabPages.SelectedTab Is page3 Then
            ' Page 3 accepts any text, so Next is always available there.
            btnNext.Enabled = True
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears and rebuilds both theSystems and the tree, so repeated calls do not add duplicates.
    ''' </summary>
    Public Sub LoadSystemFiles()
        treeSystems.Nodes.Clear()
        theSystems.Clear()
        If IO.Directory.Exists(My.Application.appDir & IO.Path.DirectorySeparatorChar & "system library") Then
            For Each filename As String In IO.Directory.GetFiles(My.Application.appDir & IO.Path.DirectorySeparatorChar & "system library", "*.cfs")
                Dim theSystemDoc As New Xml.XmlDocument
                ' With no resolver, external references such as DTDs are not fetched while
                ' loading.
                theSystemDoc.XmlResolver = Nothing
                theSystemDoc.Load(filename)
                Dim newSystem As New SystemLibrary
                newSystem.Filename = filename
                ' These four elements must exist. A missing one makes InnerText throw, which stops
                ' the loop and leaves theSystems and the tree holding only the files read before
                ' it.
                newSystem.Model = theSystemDoc.SelectSingleNode("/system/model").InnerText
                newSystem.Manufacturer = theSystemDoc.SelectSingleNode("/system/manufacturer").InnerText
                newSystem.Creator = theSystemDoc.SelectSingleNode("/system/creator").InnerText
                newSystem.Description = theSystemDoc.SelectSingleNode("/system/description").InnerText
                Dim theNode As New TreeNode(newSystem.Manufacturer & " - " & newSystem.Model)
                ' This Name is the key treeSystems_AfterSelect hands to GetSystem.
                theNode.Name = newSystem.Model
                ' "//" matches address elements anywhere in the file. Entries without a name
                ' attribute are called "default".
                For Each itm As Xml.XmlElement In theSystemDoc.SelectNodes("//ipaddresses/ipaddress")
                    Dim newIP As New SystemLibrary.IPAddressItem
                    If itm.HasAttribute("name") Then
                        newIP.Name = itm.Attributes("name").Value
                    Else
                        newIP.Name = "default"
                    End If
                    newIP.IPAddress = itm.InnerText
                    newSystem.IPAddresses.Add(newIP)
                Next
                For Each itm As Xml.XmlElement In theSystemDoc.SelectNodes("//ports/port")
                    Dim newPort As New SystemLibrary.PortItem
                    If itm.HasAttribute("name") Then
                        newPort.Name = itm.Attributes("name").Value
                    Else
                        newPort.Name = "default"
                    End If
                    ' TCP is used unless the protocol attribute is exactly "udp", compared
                    ' case-sensitively.
                    newPort.ProtocolUsed = SystemLibrary.Protocol.Tcp
                    If itm.HasAttribute("protocol") Then
                        If itm.Attributes("protocol").Value = "udp" Then
                            newPort.ProtocolUsed = SystemLibrary.Protocol.Udp
                        End If
                    End If
                    ' The port text must be numeric or CInt throws. The origin port equals the
                    ' destination unless an origin attribute is given.
                    newPort.PortDestination = CInt(itm.InnerText)
                    newPort.PortOrigin = newPort.PortDestination
                    If itm.HasAttribute("origin") Then
                        newPort.PortOrigin = CInt(itm.Attributes("origin").Value)
                    End If
                    newSystem.Ports.Add(newPort)
                Next
                For Each cmd As Xml.XmlElement In theSystemDoc.SelectNodes("//commands/cmd")
                    Dim newCommand As New SystemCommand
                    newCommand.Name = cmd.Attributes("name").Value
                    newCommand.Value = cmd.ChildNodes(0).InnerText ' we have to store the CDATA text in the first child element for some reason.
                    newCommand.SystemLibrary = newSystem
                    If cmd.SelectSingleNode("notes") IsNot Nothing Then
                        newCommand.Description = cmd.SelectSingleNode("notes").InnerText
                    End If
                    ' Data elements without a name are skipped, since substitution and display
                    ' both key on the name.
                    For Each nodeVal As Xml.XmlElement In cmd.SelectNodes("data")
                        If nodeVal.HasAttribute("name") Then
                            Dim CmdElement As New SystemCommandElement
                            CmdElement.Name = nodeVal.Attributes("name").Value
                            CmdElement.DefaultValue = nodeVal.InnerText
                            If nodeVal.HasAttribute("type") Then
                                CmdElement.DataType = nodeVal.Attributes("type").Value
                            End If
                            If nodeVal.HasAttribute("unit") Then
                                CmdElement.Units = nodeVal.Attributes("unit").Value
                            End If
                            If nodeVal.HasAttribute("min") Then
                                ' With "hex" units the bound is read as one hex byte, so "1F"
                                ' gives 31. Text beyond FF or not hex throws here, while failures
                                ' in the decimal branch fall back to 0 for min and 1 for max.
                                If CmdElement.Units = "hex" Then
                                    CmdElement.MinValue = CInt(Byte.Parse(nodeVal.Attributes("min").Value, Globalization.NumberStyles.HexNumber))
                                Else
                                    Try
                                        CmdElement.MinValue = CInt(nodeVal.Attributes("min").Value)
                                    Catch ex As Exception
                                        CmdElement.MinValue = 0
                                    End Try
                                End If
                            End If
                            If nodeVal.HasAttribute("max") Then
                                If CmdElement.Units = "hex" Then
                                    CmdElement.MaxValue = CInt(Byte.Parse(nodeVal.Attributes("max").Value, Globalization.NumberStyles.HexNumber))
                                Else
                                    Try
                                        CmdElement.MaxValue = CInt(nodeVal.Attributes("max").Value)
                                    Catch ex As Exception
                                        CmdElement.MaxValue = 1
                                    End Try
                                End If
                            End If
                            If nodeVal.HasAttribute("help") Then
                                CmdElement.Help = nodeVal.Attributes("help").Value
                            End If
                            newCommand.DataElements.Add(CmdElement)
                        End If
                    Next
                    Dim cmdNode As New TreeNode(newCommand.Name)
                    ' The node Name is the command name that treeSystems_AfterSelect passes to
                    ' GetCommand.
                    cmdNode.Name = newCommand.Name
                    theNode.Nodes.Add(cmdNode)
                    newSystem.Commands.Add(newCommand)
                Next
                theSystems.Add(newSystem)
                treeSystems.Nodes.Add(theNode)
            Next
        End If
        cboSystems.Items.Clear()
        ' Systems are listed by ToString. That same string is matched back in
        ' cboSystems_SelectedIndexChanged and used below to preselect aSystem.
        For Each sys As JSONSystem In currentProject.SystemList
            cboSystems.Items.Add(sys.ToString)
        Next
        If aSystem IsNot Nothing Then
            cboSystems.SelectedItem = aSystem.ToString
        End If
    End Sub

    Private Sub frmCommandWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clipping the tab control to page1's bounds hides the tab headers, so pages change only
        ' through Next and Back.
        tabPages.Region = New Region(New RectangleF(page1.Left, page1.Top, page1.Width, page1.Height))
    End Sub

    Private Sub treeSystems_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeSystems.AfterSelect
        ' Level 0 nodes are systems and level 1 nodes are their commands. Only a command can be
        ' taken forward.
        If e.Node.Level = 0 Then
            btnNext.Enabled = False
        Else
            SelectedCommand = Me.GetSystem(e.Node.Parent.Name).GetCommand(e.Node.Name)
            btnNext.Enabled = True
        End If
    End Sub

    Private Sub btnSkip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSkip.Click
        ' Retry is the result that marks the wizard as skipped rather than cancelled.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        ' Next is enabled only while the project accepts this name for a SystemCommand.
        If currentProject.CheckSystemManagerName(txtName.Text, GetType(SystemCommand), Nothing) Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    Private Sub cboSystems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSystems.SelectedIndexChanged
        If cboSystems.SelectedItem IsNot Nothing Then
            aSystem = currentProject.GetSystemByString(cboSystems.SelectedItem.ToString)
            txtValue_TextChanged(txtValue, New EventArgs)
        Else
            btnNext.Enabled = False
        End If
    End Sub

    Private Sub txtValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue.TextChanged
        If txtValue.Text <> "" And cboSystems.SelectedItem IsNot Nothing Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    Private Sub frmCommandWizard_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        btnSkip.Focus()
    End Sub
End Class
