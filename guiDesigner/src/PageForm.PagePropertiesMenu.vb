' Applies the page-properties menu command. Subpages go to their own dialog; ordinary pages open
' the shared properties dialog, loaded with the current page. On OK, the page's state is captured
' before any edit. The new name, join, start-page flag, themes, transition settings and background
' are then written to both the portrait and landscape versions of the page. The tree node is
' updated, and the before/after state is pushed onto the undo history as one command.
Option Strict Off
Option Explicit On

Imports CFParsing

Partial Public Class PageForm
    Inherits System.Windows.Forms.Form
    Private Sub mnuPageProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPageProperties.Click
        ' Subpages are handled entirely by SubpageProperties, so none of the logic below runs for
        ' them.
        If TypeOf Me.OwnerPage Is Subpage Then
            SubpageProperties()
            Exit Sub
        End If
        
        ' The dialog instance is shared, so Page and Reload must come before ShowDialog, or the
        ' controls would still show the previously edited page.
        m_PageProperties.Page = OwnerPage
        m_PageProperties.Reload()

        If m_PageProperties.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ' The snapshot is taken before any change so the command holds the prior state;
            ' NewState at the end adds the edited state.
            m_Command = New CommandChangeState(OwnerPage)
            If OwnerPage.Name <> m_PageProperties.txtPageName.Text Then
                Dim sCurrentName As String = OwnerPage.Name
                ' RenamePage returns False when the name is taken. The dialog is then reopened
                ' through PerformClick so the user can correct it, and this pass applies nothing
                ' else and adds no history entry.
                If Not OwnerPage.GetProject().RenamePage(sCurrentName, m_PageProperties.txtPageName.Text) Then
                    MsgBox("A page with the same name already exists in this project.")
                    mnuPageProperties.PerformClick()
                    Exit Sub
                End If
                ' The tree node is still titled with the old name, so it is found by sCurrentName
                ' rather than the new text.
                frmMain.FindNode(sCurrentName, Nothing).Text = m_PageProperties.txtPageName.Text

                OwnerPage.GetProject.GetPage(OwnerPage.Name, "portrait").Name = m_PageProperties.txtPageName.Text
                OwnerPage.GetProject.GetPage(OwnerPage.Name, "landscape").Name = m_PageProperties.txtPageName.Text

                OwnerPage.GetProject.GetPage(OwnerPage.Name, "portrait").ChangeTitle(m_PageProperties.txtPageName.Text)
                OwnerPage.GetProject.GetPage(OwnerPage.Name, "landscape").ChangeTitle(m_PageProperties.txtPageName.Text)
            End If

            ' Every setting from here on is written to both orientations separately so the two
            ' stay consistent.
            OwnerPage.GetProject.GetPage(OwnerPage.Name, "portrait").Join = m_PageProperties.txtPageJoin.Text
            OwnerPage.GetProject.GetPage(OwnerPage.Name, "landscape").Join = m_PageProperties.txtPageJoin.Text

            ' A join of "0" counts as no join and clears the node's help text; for example, a join
            ' of 12 shows "Join: 12".
            If m_PageProperties.txtPageJoin.Text <> "0" Then
                frmMain.FindNode(m_PageProperties.txtPageName.Text, Nothing).HelpText = "Join: " & m_PageProperties.txtPageJoin.Text
            Else
                frmMain.FindNode(m_PageProperties.txtPageName.Text, Nothing).HelpText = ""
            End If


            ' Unchecking only clears the start page when this page was the start page, so another
            ' page's start flag is left alone.
            If m_PageProperties.chkStartPage.Checked Then
                OwnerPage.GetProject.SetStartPage(OwnerPage)
            ElseIf OwnerPage.Startup = True Then
                OwnerPage.GetProject.SetStartPage(Nothing)
            End If

            OwnerPage.GetProject.GetPage(OwnerPage.Name, "portrait").Theme = OwnerPage.GetProject.GetTheme(m_PageProperties.cboPortraitTheme.SelectedItem)
            OwnerPage.GetProject.GetPage(OwnerPage.Name, "landscape").Theme = OwnerPage.GetProject.GetTheme(m_PageProperties.cboLandscapeTheme.SelectedItem)
            OwnerPage.GetProject.GetPage(OwnerPage.Name, "portrait").Transition = m_PageProperties.cboTransitions.SelectedItem
            OwnerPage.GetProject.GetPage(OwnerPage.Name, "landscape").Transition = m_PageProperties.cboTransitions.SelectedItem
            OwnerPage.GetProject.GetPage(OwnerPage.Name, "portrait").TransitionSubtype = m_PageProperties.cboSubType.SelectedItem
            OwnerPage.GetProject.GetPage(OwnerPage.Name, "landscape").TransitionSubtype = m_PageProperties.cboSubType.SelectedItem

            ' The property is passed ByRef, so VB writes the result back even when parsing fails,
            ' setting the time to 0. With InvariantCulture, "1.5" parses, but "1,5" gives 0.
            Double.TryParse(m_PageProperties.txtTime.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, OwnerPage.GetProject.GetPage(OwnerPage.Name, "portrait").TransitionTime)
            Double.TryParse(m_PageProperties.txtTime.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, OwnerPage.GetProject.GetPage(OwnerPage.Name, "landscape").TransitionTime)
            OwnerPage.GetProject.GetPage(OwnerPage.Name, "portrait").TransitionEaseIn = m_PageProperties.chkEaseIn.Checked
            OwnerPage.GetProject.GetPage(OwnerPage.Name, "landscape").TransitionEaseIn = m_PageProperties.chkEaseIn.Checked
            OwnerPage.GetProject.GetPage(OwnerPage.Name, "portrait").TransitionEaseOut = m_PageProperties.chkEaseOut.Checked
            OwnerPage.GetProject.GetPage(OwnerPage.Name, "landscape").TransitionEaseOut = m_PageProperties.chkEaseOut.Checked

            'See if we need to change the background.
            OwnerPage.GetProject.GetPage(OwnerPage.Name, "portrait").RedrawPageBackground()
            OwnerPage.GetProject.GetPage(OwnerPage.Name, "landscape").RedrawPageBackground()

            ' Recording happens only after every edit, so one undo reverts the whole dialog.
            m_Command.NewState(OwnerPage)
            CType(OwnerPage, Page).AddCommandToHistory(m_Command, "Edit Page Properties")
        End If
    End Sub
End Class
