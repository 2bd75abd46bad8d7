''' <summary>
''' Dialog that edits a subpage reference held in SubpageObject, whose setter stores value.Clone
''' rather than the object passed in. On Load, LoadFields copies that object's values into the
''' controls. From then on, each control's change handler writes its value straight back into
''' SubpageObject. m_Initialized only silences the text-box handlers while loading. The check box
''' and combo handlers still run during LoadFields and write the loaded values back.
''' </summary>
Public Class SubpageReferenceProperties
    
    #Region "Fields"
    
    ''' <summary>
    ''' Every handler reads and writes this one object, so SubpageObject must be set before the form
    ''' loads.
    ''' </summary>
    Private m_SubpageObject As GUISubpage
    Private currentProj As Project
    ''' <summary>
    ''' False while LoadFields fills the controls; Obj_TextChanged returns early until it becomes
    ''' True.
    ''' </summary>
    Private m_Initialized As Boolean = False
    
    #End Region

    ' Public Properties
    Public Property SubpageObject() As GUISubpage
        Get
            Return m_SubpageObject
        End Get
        Set(ByVal value As GUISubpage)
            ' A Nothing value throws here, because Clone is called on it.
            m_SubpageObject = value.Clone
        End Set
    End Property

#Region "DialogueButtons"

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
        
    End Sub

    ''' <summary>
    ''' Load runs LoadFields, so SubpageObject has to be assigned before the dialog is shown.
    ''' </summary>
    Private Sub SubpageReferenceProperties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        currentProj = CommonCode.currentProject

        LoadFields()
        
    End Sub

#End Region

#Region "Methods"

    Private Sub LoadFields()

        m_Initialized = False

        txtSubpageJoin.Text = Me.SubpageObject.Join
        txtSubpageName.Text = Me.SubpageObject.Subpage.Name
        txtX.Text = Me.SubpageObject.X
        txtY.Text = Me.SubpageObject.Y
        ' Height and Width come from the referenced Subpage; no handler here writes txtH or txtW
        ' back.
        txtH.Text = Me.SubpageObject.Subpage.Height
        txtW.Text = Me.SubpageObject.Subpage.Width
        chkVisible.Checked = Me.SubpageObject.Visible
        chkClickThrough.Checked = Me.SubpageObject.ClickThrough
        chkTopMost.Checked = Me.SubpageObject.TopMost

        ' Setting SelectedItem raises cboTransitions_SelectedIndexChanged at once. If the
        ' transition is "fade", that handler selects "None" in cboSubType, which writes "None"
        ' into TransitionSubtype before the next line reads it back.
        cboTransitions.SelectedItem = Me.SubpageObject.Transition
        cboSubType.SelectedItem = Me.SubpageObject.TransitionSubtype
        ' Invariant culture keeps "." as the decimal point, matching the parse in Obj_TextChanged
        ' and the "." allowed in NumericTextBox_KeyPress.
        txtTime.Text = Convert.ToString(Me.SubpageObject.TransitionTime, Globalization.CultureInfo.InvariantCulture)
        chkEaseIn.Checked = Me.SubpageObject.TransitionEaseIn
        chkEaseOut.Checked = Me.SubpageObject.TransitionEaseOut

        ' A stored value that is not in the list leaves SelectedItem Nothing. Selecting "None"
        ' here also writes "None" into the object through the handler.
        If cboTransitions.SelectedItem Is Nothing Then cboTransitions.SelectedItem = "None"
        If cboSubType.SelectedItem Is Nothing Then cboSubType.SelectedItem = "None"

        cboTransitionsOut.SelectedItem = Me.SubpageObject.TransitionOut
        cboSubTypeOut.SelectedItem = Me.SubpageObject.TransitionOutSubtype
        txtTimeOut.Text = Convert.ToString(Me.SubpageObject.TransitionOutTime, Globalization.CultureInfo.InvariantCulture)
        chkEaseIn2.Checked = Me.SubpageObject.TransitionOutEaseIn
        chkEaseOut2.Checked = Me.SubpageObject.TransitionOutEaseOut

        If cboTransitionsOut.SelectedItem Is Nothing Then cboTransitionsOut.SelectedItem = "None"
        If cboSubTypeOut.SelectedItem Is Nothing Then cboSubTypeOut.SelectedItem = "None"

        m_Initialized = True
        
    End Sub

#Region "Properties"

    Private Sub Obj_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtX.TextChanged, _
                                    txtY.TextChanged, txtSubpageJoin.TextChanged, _
                                    txtTime.TextChanged, txtTimeOut.TextChanged

        ' LoadFields fills the text boxes, which raises TextChanged; this guard keeps those loads
        ' from being written back. The check box and combo handlers have no such guard and do run
        ' during LoadFields.
        If Not m_Initialized Then Exit Sub

        ' sender is Object, so Name, Text and the selection members are looked up at run time.
        Select Case sender.name
            Case "txtX", "txtY", "txtSubpageJoin", "txtTime", "txtTimeOut"
                ' Clearing a box puts "0" in it and selects it, so the next keystroke replaces it.
                ' Setting Text raises TextChanged again, and that nested call stores 0.
                If sender.Text = "" Then
                    sender.Text = "0"
                    sender.SelectionStart = 0
                    sender.SelectionLength = 1
                End If

                ' A lone "-" is the start of a negative number and is not numeric yet, so nothing
                ' is stored.
                If sender.Text = "-" Then
                    Exit Sub
                End If
        End Select

        Select Case sender.name
            Case "txtX"
                ' Text that is not numeric leaves the previous X or Y in place.
                If IsNumeric(sender.Text) Then SubpageObject.X = sender.Text
            Case "txtY"
                If IsNumeric(sender.Text) Then SubpageObject.Y = sender.Text
            Case "txtSubpageJoin"
                SubpageObject.Join = sender.Text
            Case "txtTime"
                ' VB copies a ByRef property argument back after the call, and a failed TryParse
                ' yields 0. For example, "1.2.3" sets TransitionTime to 0.
                Double.TryParse(sender.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, SubpageObject.TransitionTime)
            Case "txtTimeOut"
                Double.TryParse(sender.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, SubpageObject.TransitionOutTime)
        End Select

    End Sub

    Private Sub chkVisible_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVisible.CheckedChanged
        SubpageObject.Visible = chkVisible.Checked
    End Sub

    ''' <summary>
    ''' Lets through digits and Backspace, plus "." in the two time boxes only. Several dots can
    ''' still be typed, and the parse then gives 0.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTime.KeyPress, txtTimeOut.KeyPress, txtSubpageJoin.KeyPress
        'enforce numeric only input in this textbox
        If (e.KeyChar < "0" OrElse e.KeyChar > "9") Then

            If (e.KeyChar <> ChrW(Windows.Forms.Keys.Back)) AndAlso (e.KeyChar <> "DEL") Then
                If sender.Name = "txtTime" Or sender.Name = "txtTimeOut" Then
                    If e.KeyChar <> "." Then
                        e.Handled = True
                    End If
                Else
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' X and Y also accept "-", but only with the caret at position 0. With "12" and the caret at
    ''' the end, "-" is dropped; with the caret at 0, the box becomes "-12".
    ''' </summary>
    Private Sub NegativeNumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtX.KeyPress, txtY.KeyPress
        If (e.KeyChar < "0" OrElse e.KeyChar > "9") Then

            If (e.KeyChar <> ChrW(Windows.Forms.Keys.Back)) AndAlso e.KeyChar <> "-" AndAlso e.KeyChar <> "DEL" Then
                e.Handled = True
            End If

            If e.KeyChar = "-" And sender.SelectionStart <> 0 Then
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Like the other check box handlers, this one has no m_Initialized guard. It also fires when
    ''' LoadFields sets the box.
    ''' </summary>
    Private Sub chkEaseIn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEaseIn.CheckedChanged
        SubpageObject.TransitionEaseIn = chkEaseIn.Checked
    End Sub

    Private Sub chkEaseOut_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEaseOut.CheckedChanged
        SubpageObject.TransitionEaseOut = chkEaseOut.Checked
    End Sub

    Private Sub chkEaseIn2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEaseIn2.CheckedChanged
        SubpageObject.TransitionOutEaseIn = chkEaseIn2.Checked
    End Sub

    Private Sub chkEaseOut2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEaseOut2.CheckedChanged
        SubpageObject.TransitionOutEaseOut = chkEaseOut2.Checked
    End Sub

    Private Sub cboTransitions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTransitions.SelectedIndexChanged
        SubpageObject.Transition = cboTransitions.SelectedItem

        ' "fade" has no subtype, so the subtype box is locked and set to "None". Any other choice
        ' unlocks it but keeps the current subtype.
        If cboTransitions.SelectedItem = "fade" Then
            cboSubType.Enabled = False
            cboSubType.SelectedItem = "None"
        Else
            cboSubType.Enabled = True
        End If
    End Sub

    Private Sub cboSubType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubType.SelectedIndexChanged
        SubpageObject.TransitionSubtype = cboSubType.SelectedItem
    End Sub

    Private Sub cboTransitionsOut_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTransitionsOut.SelectedIndexChanged
        SubpageObject.TransitionOut = cboTransitionsOut.SelectedItem

        ' The same rule as cboTransitions, applied to the outgoing transition.
        If cboTransitionsOut.SelectedItem = "fade" Then
            cboSubTypeOut.Enabled = False
            cboSubTypeOut.SelectedItem = "None"
        Else
            cboSubTypeOut.Enabled = True
        End If
    End Sub

    Private Sub cboSubTypeOut_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubTypeOut.SelectedIndexChanged
        SubpageObject.TransitionOutSubtype = cboSubTypeOut.SelectedItem
    End Sub

    Private Sub chkClickThrough_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkClickThrough.CheckedChanged
        SubpageObject.ClickThrough = chkClickThrough.Checked
    End Sub

    Private Sub chkTopMost_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkTopMost.CheckedChanged
        ' Written immediately, like every other setting; only the DialogResult tells the caller
        ' whether to keep the edits.
        SubpageObject.TopMost = chkTopMost.Checked
    End Sub

#End Region

#End Region

End Class
