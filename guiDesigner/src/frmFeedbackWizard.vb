' A four-page wizard dialog that turns a feedback template from the system library into a named,
' configured feedback entry. LoadSystemFiles parses every .cfs XML file into SystemLibrary
' objects, shows each as a tree node with one child per feedback, and fills the system combo from
' the current project. Choosing a child node sets SelectedFeedback, then btnNext steps through
' name (page2), one join per data element (page3) and value plus target system (page4). The result
' is left in the public aFeedback field, with OK, Cancel or Retry (skip) as DialogResult. The
' text-changed handlers are called directly after each page change so btnNext always reflects the
' current page's input.
Imports QuameDex

Public Class frmFeedbackWizard
    ''' <summary>
    ''' Backing list for Systems; LoadSystemFiles clears and refills whichever list is assigned here
    ''' at the time it runs.
    ''' </summary>
    Dim theSystems As New List(Of SystemLibrary)
    Public aSystem As JSONSystem
    Public aFeedback As SystemFeedback
    Public SelectedFeedback As SystemFeedback
    ''' <summary>
    ''' Index of the data element shown on page3, shared by LoadDataElement and btnNext_Click; it is
    ''' reset to 0 each time page2 is left.
    ''' </summary>
    Dim elementNum As Integer = 0
    Public Property Systems() As List(Of SystemLibrary)
        Get
            Return theSystems
        End Get
        Set(ByVal value As List(Of SystemLibrary))
            theSystems = value
        End Set
    End Property

    ''' <summary>
    ''' Linear search where the first match wins and Nothing means no match. AfterSelect passes the
    ''' parent node's Name, which LoadSystemFiles set to the model, so two files with the same model
    ''' both resolve to the one loaded first.
    ''' </summary>
    Public Function GetSystem(ByVal SystemModel As String) As SystemLibrary
        For Each thesystem As SystemLibrary In Systems
            If thesystem.Model = SystemModel Then
                Return thesystem
            End If
        Next
        Return Nothing
    End Function

#Region "Control Methods"

    ''' <summary>
    ''' Descriptive fields come from the template in SelectedFeedback, but the join comes from
    ''' aFeedback, which holds the user's edits and is rebuilt from the template whenever page2 is
    ''' left.
    ''' </summary>
    Private Sub LoadDataElement()
        lblDataNameVal.Text = SelectedFeedback.DataElements(elementNum).Name
        ' "d" shows Digital and "a" shows Analog; any other code, including an unset type, shows
        ' Serial.
        Select Case SelectedFeedback.DataElements(elementNum).DataType
            Case "d"
                lblDataTypeVal.Text = "Digital"
            Case "a"
                lblDataTypeVal.Text = "Analog"
            Case Else
                lblDataTypeVal.Text = "Serial"
        End Select
        lblDataMinVal.Text = SelectedFeedback.DataElements(elementNum).MinValue
        lblDataMaxVal.Text = SelectedFeedback.DataElements(elementNum).MaxValue
        lblDataOffVal.Text = SelectedFeedback.DataElements(elementNum).OffValue
        lblDataOnVal.Text = SelectedFeedback.DataElements(elementNum).OnValue
        lblHelp.Text = SelectedFeedback.DataElements(elementNum).Help

        If aFeedback.DataElements(elementNum).Join <> Nothing Then
            txtJoin.Text = aFeedback.DataElements(elementNum).Join
        Else
            txtJoin.Text = ""
        End If

        ' Called directly so btnNext is re-validated even when the new element's join equals the
        ' old text and no TextChanged event fires.
        txtJoin_TextChanged(txtJoin, New System.EventArgs())
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        btnBack.Enabled = True
        ' Moving to page2 pre-fills the template name and keeps Next disabled until the name check
        ' passes.
        If tabPages.SelectedTab Is page1 Then
            tabPages.SelectedIndex += 1
            btnNext.Enabled = False
            txtName.Text = SelectedFeedback.Name
            txtName_TextChanged(txtName, New System.EventArgs)

        ElseIf tabPages.SelectedTab Is page2 Then
            ' The template is cloned again on every forward pass from page2, so edits always start
            ' from the template and the template itself is left untouched.
            aFeedback = SelectedFeedback.Clone

            aFeedback.Name = txtName.Text

            ' A template with no data elements jumps two pages, over page3 straight to page4;
            ' btnBack_Click skips page3 the same way going back.
            If aFeedback.DataElements.Count > 0 Then
                tabPages.SelectedIndex += 1
                elementNum = 0
                LoadDataElement()
            Else
                txtValue.Text = SelectedFeedback.Value
                tabPages.SelectedIndex += 2
                btnNext.Text = "Finished"
                txtValue_TextChanged(txtValue, New System.EventArgs)
            End If

        ElseIf tabPages.SelectedTab Is page3 Then
            ' The join is stored before advancing. With 3 elements, elementNum 0 and 1 advance
            ' because 2 > elementNum, and at elementNum 2 the wizard moves on to page4.
            aFeedback.DataElements(elementNum).Join = txtJoin.Text
            If (aFeedback.DataElements.Count - 1) > elementNum Then
                elementNum += 1
                LoadDataElement()
            Else
                tabPages.SelectedIndex += 1
                btnNext.Text = "Finished"
                txtValue.Text = SelectedFeedback.Value
                txtValue_TextChanged(txtValue, New System.EventArgs)
            End If

        ElseIf tabPages.SelectedTab Is page4 Then
            ' Value and system name are written only on Finished. aSystem comes from the combo,
            ' and txtValue_TextChanged requires a combo selection before Finished is enabled.
            aFeedback.Value = txtValue.Text


            aFeedback.System = aSystem.Name
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Going back restores the Next caption and enables both buttons; the page checks below
        ' then disable Next again where the page's input must be re-validated.
        btnNext.Text = "&Next >"
        btnBack.Enabled = True
        btnNext.Enabled = True
        ' Any exception from moving the index is ignored, and the page checks below still run.
        Try
            tabPages.SelectedIndex -= 1
            ' Templates with no data elements skipped page 3 going forward, so skip it going back.
            If tabPages.SelectedTab Is page3 AndAlso aFeedback IsNot Nothing AndAlso aFeedback.DataElements.Count = 0 Then
                tabPages.SelectedIndex -= 1
            End If
        Catch ex As Exception
        End Try
        ' page1 has nothing before it. page2 re-runs the name check only when a name exists. page3
        ' leaves Next disabled until the join box changes.
        If tabPages.SelectedTab Is page1 Then
            btnBack.Enabled = False
        ElseIf tabPages.SelectedTab Is page2 Then
            btnNext.Enabled = False
            If txtName.Text <> "" Then
                txtName_TextChanged(txtName, New System.EventArgs())
            End If
        ElseIf tabPages.SelectedTab Is page3 Then
            btnNext.Enabled = False

        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each file is parsed on its own. The model and its tree node are added only after the whole
    ''' file parses, so a bad file is reported, logged and left out without affecting the others.
    ''' </summary>
    Public Sub LoadSystemFiles()

        treeSystems.Nodes.Clear()
        theSystems.Clear()

        Dim doc As Xml.XmlDocument
        Dim model As SystemLibrary
        Dim n As TreeNode
        If IO.Directory.Exists(My.Application.appDir & IO.Path.DirectorySeparatorChar & "system library") Then
            For Each sysFile As String In IO.Directory.GetFiles(My.Application.appDir & IO.Path.DirectorySeparatorChar & "system library", "*.cfs")
                doc = New Xml.XmlDocument
                ' With no resolver, loading does not fetch external DTDs or entities the file
                ' refers to.
                doc.XmlResolver = Nothing
                Try

                    ' Add system to system library
                    doc.Load(sysFile)


                    model = New SystemLibrary
                    model.Filename = sysFile
                    ' SelectSingleNode returns Nothing for a missing element, and reading
                    ' InnerText then throws into the Catch, so model, manufacturer, creator and
                    ' description are all required.
                    model.Model = doc.SelectSingleNode("/system/model").InnerText
                    model.Manufacturer = doc.SelectSingleNode("/system/manufacturer").InnerText
                    model.Creator = doc.SelectSingleNode("/system/creator").InnerText
                    model.Description = doc.SelectSingleNode("/system/description").InnerText

                    n = New TreeNode(model.Manufacturer & " - " & model.Model)
                    ' Node names carry the model and the feedback name so treeSystems_AfterSelect
                    ' can look them up again through GetSystem and GetFeedback.
                    n.Name = model.Model
                    ' Listing Available Feedback
                    Dim feedbackSet As Xml.XmlElement
                    Dim feedback As SystemFeedback
                    ' The "//" path matches fb elements under any feedback element in the file.
                    ' The feedback value is the inner text of the first child node.
                    For Each feedbackSet In doc.SelectNodes("//feedback/fb")
                        feedback = New SystemFeedback
                        feedback.Name = feedbackSet.Attributes("name").Value
                        feedback.Value = feedbackSet.ChildNodes(0).InnerText
                        feedback.SystemLibrary = model


                        If Not feedbackSet.SelectSingleNode("notes") Is Nothing Then
                            feedback.Description = feedbackSet.SelectSingleNode("notes").InnerText
                        End If

                        Dim nodeSet As Xml.XmlElement
                        ' Data elements without a name attribute are ignored.
                        For Each nodeSet In feedbackSet.SelectNodes("data")
                            If nodeSet.HasAttribute("name") Then
                                Dim tfbElement As New SystemCommandElement
                                tfbElement.Name = nodeSet.Attributes("name").Value
                                tfbElement.DefaultValue = nodeSet.InnerText
                                If nodeSet.HasAttribute("type") Then
                                    tfbElement.DataType = (nodeSet.Attributes("type").Value)
                                End If
                                If nodeSet.HasAttribute("unit") Then
                                    tfbElement.Units = (nodeSet.Attributes("unit").Value)
                                End If
                                If nodeSet.HasAttribute("min") Then
                                    ' This relies on unit having been read above. With unit "hex",
                                    ' "1F" becomes 31, while text that is not a one-byte hex value
                                    ' throws and rejects the whole file. A bad decimal min falls
                                    ' back to 0, and a bad decimal max falls back to 1.
                                    If tfbElement.Units = "hex" Then
                                        tfbElement.MinValue = Byte.Parse(nodeSet.Attributes("min").Value, Globalization.NumberStyles.HexNumber)
                                    Else
                                        Try
                                            tfbElement.MinValue = CInt(nodeSet.Attributes("min").Value)
                                        Catch ex As Exception
                                            tfbElement.MinValue = 0
                                        End Try
                                    End If
                                End If
                                If nodeSet.HasAttribute("max") Then
                                    If tfbElement.Units = "hex" Then
                                        tfbElement.MaxValue = Byte.Parse(nodeSet.Attributes("max").Value, Globalization.NumberStyles.HexNumber)
                                    Else
                                        Try
                                            tfbElement.MaxValue = CInt(nodeSet.Attributes("max").Value)
                                        Catch ex As Exception
                                            tfbElement.MaxValue = 1
                                        End Try
                                    End If
                                End If
                                If nodeSet.HasAttribute("help") Then
                                    tfbElement.Help = nodeSet.Attributes("help").Value
                                End If
                                If nodeSet.HasAttribute("offVal") Then
                                    tfbElement.OffValue = nodeSet.Attributes("offVal").Value
                                End If
                                If nodeSet.HasAttribute("onVal") Then
                                    tfbElement.OnValue = nodeSet.Attributes("onVal").Value
                                End If
                                feedback.DataElements.Add(tfbElement)
                            End If
                        Next


                        Dim fbNode As New TreeNode(feedback.Name)
                        fbNode.Name = feedback.Name

                        n.Nodes.Add(fbNode)


                        model.Feedback.Add(feedback)
                    Next

                    theSystems.Add(model)
                    treeSystems.Nodes.Add(n)
                Catch ex As Exception
                    MsgBox("The system library file '" & sysFile & "' contains errors. Please see log.txt for details.")
                    WriteToLog(ex.ToString, True)
                End Try

            Next
        End If

        ' Systems are matched by their ToString text, both here and in
        ' cboSystems_SelectedIndexChanged. Preselecting aSystem raises SelectedIndexChanged, which
        ' re-reads aSystem from the project.
        cboSystems.Items.Clear()
        For Each system As JSONSystem In currentProject.SystemList
            cboSystems.Items.Add(system.ToString)
        Next

        If aSystem IsNot Nothing Then
            cboSystems.SelectedItem = aSystem.ToString
        End If
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        ' Next is enabled only when the project accepts the name for a SystemFeedback.
        If currentProject.CheckSystemManagerName(txtName.Text, GetType(QuameDex.SystemFeedback), Nothing) = True Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    Private Sub cboSystems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSystems.SelectedIndexChanged
        If cboSystems.SelectedItem IsNot Nothing Then
            aSystem = currentProject.GetSystemByString(cboSystems.SelectedItem.ToString)
            txtValue_TextChanged(txtValue, New System.EventArgs)
        Else
            btnNext.Enabled = False
        End If

    End Sub

    Private Sub txtValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue.TextChanged
        ' Finished requires both a value and a chosen system.
        If txtValue.Text <> "" And cboSystems.SelectedItem IsNot Nothing Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub
#End Region

    Private Sub treeSystems_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeSystems.AfterSelect
        ' Level 0 nodes are systems, and only their feedback children can be chosen.
        If e.Node.Level = 0 Then
            btnNext.Enabled = False
        Else
            SelectedFeedback = GetSystem(e.Node.Parent.Name).GetFeedback(e.Node.Name)
            btnNext.Enabled = True
        End If
    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJoin.KeyPress
        ' Typed characters other than digits and Backspace are swallowed. Pasted text bypasses
        ' this, so txtJoin_TextChanged does its own numeric check.
        If e.KeyChar < "0" OrElse e.KeyChar > "9" Then
            If e.KeyChar <> Microsoft.VisualBasic.ControlChars.Back AndAlso e.KeyChar <> "DEL" Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtJoin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtJoin.TextChanged
        ' The join must be a number above zero: "0" or an empty box disables Next, and "12"
        ' enables it.
        If txtJoin.Text <> "" AndAlso IsNumeric(txtJoin.Text) AndAlso CDbl(txtJoin.Text) > 0 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    Private Sub btnSkip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSkip.Click
        ' Retry marks a skip, so a caller can tell it apart from Cancel.
        Me.DialogResult = DialogResult.Retry
        Me.Close()

    End Sub
    Private Sub frmFeedbackWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Clipping tabPages to page1's bounds leaves the tab headers out of the drawn area, so
        ' pages change only through the buttons.
        tabPages.Region = New Region(New RectangleF(page1.Left, page1.Top, page1.Width, page1.Height))
    End Sub
    Private Sub frmFeedbackWizard_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The Skip button has focus when the dialog first shows.
        btnSkip.Focus()

    End Sub
End Class
