''' <summary>
''' A modal dialog that edits one Page's name, join value, start-up flag, transition settings and
''' portrait/landscape background themes. Reload copies the assigned Page into the controls and
''' records the name it started with. Key filters limit what can be typed. The name's TextChanged
''' handler asks the project whether the rename would work, and enables or disables OK from the
''' answer. OK and Cancel only set DialogResult and close the form, so the caller reads the controls
''' back.
''' </summary>
Public Class PageProperties

    Private m_Page As Page
    ''' <summary>
    ''' Name captured by Reload; the rename check compares new text against it.
    ''' </summary>
    Private m_OriginalName As String

    Public Property Page() As Page
        Get
            Return m_Page
        End Get
        Set(ByVal value As Page)
            m_Page = value
        End Set
    End Property


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Page names are made as AddPage and the loader make them; a pasted name may hold more.
        txtPageName.Text = MakeAlphaNumeric(txtPageName.Text)
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPageJoin.KeyPress, txtTime.KeyPress

        ' Accepts digits, ".", and Backspace; anything else is swallowed.
        If Not (e.KeyChar >= "0" AndAlso e.KeyChar <= "9") And e.KeyChar <> "."c AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "DEL" Then

            ' Keep the event from being handled by the TextBox and  
            ' prevent the key from being added to the TextBox  
            e.Handled = True
        End If

        ' If a number and it is the second decimal point then don't allow it  
        If e.KeyChar = "."c And sender.Text.contains(".") Then e.Handled = True

    End Sub

    Private Sub TextBox_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPageName.TextChanged, txtTime.TextChanged, txtPageJoin.TextChanged

        Select Case sender.name
            Case "txtPageJoin", "txtTime"
                ' Replaces an emptied numeric box with "0" and selects it, so the next digit typed
                ' overwrites it.
                If (sender.Text = "") Then
                    sender.Text = "0"
                    sender.SelectionStart = 0
                    sender.SelectionLength = 1
                End If
            Case "txtPageName"
                ' Or does not short-circuit, so RenamePage is called on every edit even when the
                ' name is unchanged.
                If Page.GetProject().RenamePage(m_OriginalName, sender.Text, True) Or m_OriginalName = sender.Text Then
                    OK_Button.Enabled = True
                ElseIf Page.GetProject().GetPage(sender.Text, Page.Orientation) IsNot Page Then
                    OK_Button.Enabled = False
                End If
        End Select
    End Sub

    Private Sub PageName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPageName.KeyPress
        ' A key that MakeAlphaNumeric reduces to an empty string is dropped; Backspace still
        ' passes.
        If MakeAlphaNumeric(e.KeyChar) = "" AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "DEL" Then
            ' Keep the event from being handled by the TextBox and  
            ' prevent the key from being added to the TextBox  
            e.Handled = True
        End If
    End Sub

    Private Sub cboTransitions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTransitions.SelectedIndexChanged
        ' A fade has no subtype, so the subtype combo is locked to "None".
        If cboTransitions.SelectedItem = "fade" Then
            cboSubType.Enabled = False
            cboSubType.SelectedItem = "None"
        Else
            cboSubType.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Page must be set before this is called, because every line reads from it.
    ''' </summary>
    Public Sub Reload()
        txtPageName.Text = Page.Name
        ' Set after the text, so the TextChanged raised by the line above still sees the previous
        ' original name.
        m_OriginalName = Page.Name
        txtPageJoin.Text = Page.Join
        chkStartPage.Checked = Page.StartUp

        cboTransitions.SelectedItem = Page.Transition
        cboSubType.SelectedItem = Page.TransitionSubtype
        ' The invariant culture writes the decimal separator as ".", which is the only separator
        ' the key filter lets the user type.
        txtTime.Text = Convert.ToString(Page.TransitionTime, Globalization.CultureInfo.InvariantCulture)
        chkEaseIn.Checked = Page.TransitionEaseIn
        chkEaseOut.Checked = Page.TransitionEaseOut

        ' A stored value that is not in the list leaves SelectedItem as Nothing, so it falls back
        ' to "None".
        If cboTransitions.SelectedItem Is Nothing Then
            cboTransitions.SelectedItem = "None"
        End If

        If cboSubType.SelectedItem Is Nothing Then
            cboSubType.SelectedItem = "None"
        End If

        Try
            cboPortraitTheme.Items.Clear()
            cboLandscapeTheme.Items.Clear()
            cboPortraitTheme.Items.Add("None")
            cboPortraitTheme.SelectedIndex = 0
            cboLandscapeTheme.Items.Add("None")
            cboLandscapeTheme.SelectedIndex = 0

            Dim currentTheme As Theme
            ' Only "background" themes are listed. The page's portrait and landscape versions are
            ' looked up by name, and their themes are selected; otherwise index 0, "None", stays
            ' selected.
            For Each currentTheme In Page.GetProject.ThemeList
                If currentTheme.Type = "background" Then
                    cboPortraitTheme.Items.Add(currentTheme.Name)
                    cboLandscapeTheme.Items.Add(currentTheme.Name)
                    If Page.GetProject.GetPage(Page.Name, "portrait").Theme IsNot Nothing AndAlso currentTheme.Name = Page.GetProject().GetPage(Page.Name, "portrait").Theme.Name Then
                        cboPortraitTheme.SelectedItem = currentTheme.Name
                    End If
                    If Page.GetProject.GetPage(Page.Name, "landscape").Theme IsNot Nothing AndAlso currentTheme.Name = Page.GetProject().GetPage(Page.Name, "landscape").Theme.Name Then
                        cboLandscapeTheme.SelectedItem = currentTheme.Name
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any failure while filling the theme lists is logged and reported, and the dialog
            ' stays usable.
            WriteToLog("Error setting page themes: " & ex.ToString, True)
            MsgBox("An error has occured setting page themes for properties box. Please see log.txt")
        End Try
    End Sub
End Class
