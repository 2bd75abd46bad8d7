' Dialog form that edits a copy of a GUIList. The list's fields covered are its header, title,
' content and footer subpages, position and size, join value, orientation, swipe delete, preview
' value and data, background color, and the command or macro run on scroll and at the end.
' LoadTheme rebuilds the controls from List and from the project's subpage, system and macro
' lists. The change handlers write each edit back into List, and several then call LoadTheme to
' refresh. m_Initialized is false while LoadTheme runs, so the change events it raises do not
' write half-loaded values back.
Imports QuameDex

Public Class ListProperties

    Private m_List As GUIList

    Property List() As GUIList
        Get
            Return m_List
        End Get
        Set(value As GUIList)
            m_List = value.Clone
        End Set
    End Property

    ''' <summary>
    ''' Guard for the guarded handlers. LoadTheme clears it first and sets it last, because filling
    ''' combo boxes and text boxes raises SelectedIndexChanged and TextChanged, and those handlers
    ''' would otherwise write partial values into List and call LoadTheme again.
    ''' </summary>
    Private m_Initialized As Boolean = False

    Public OwnerForm As PageForm

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Sets the form's DialogResult before closing so the code that showed the dialog can tell
        ' OK from Cancel.
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ListProperties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadTheme()
    End Sub

    ''' <summary>
    ''' Rebuilds every combo box and field from List. It can run many times while the dialog is
    ''' open, so each combo box is cleared and refilled rather than appended to.
    ''' </summary>
    Private Sub LoadTheme()
        m_Initialized = False
        cboHeaderSubpage.Items.Clear()
        cboTitleSubpage.Items.Clear()
        cboContentSubpage.Items.Clear()
        cboFooterSubpage.Items.Clear()
        ' Each subpage combo box starts with "None" selected, and that selection stays unless a
        ' subpage name below matches the one stored in List.
        cboHeaderSubpage.Items.Add("None")
        cboTitleSubpage.Items.Add("None")
        cboContentSubpage.Items.Add("None")
        cboFooterSubpage.Items.Add("None")
        cboHeaderSubpage.SelectedItem = "None"
        cboTitleSubpage.SelectedItem = "None"
        cboContentSubpage.SelectedItem = "None"
        cboFooterSubpage.SelectedItem = "None"
        For Each sp As Subpage In currentProject.SubpageList
            cboHeaderSubpage.Items.Add(sp.Name)
            cboTitleSubpage.Items.Add(sp.Name)
            cboContentSubpage.Items.Add(sp.Name)
            cboFooterSubpage.Items.Add(sp.Name)
            If List.HeaderSubpage IsNot Nothing Then
                If sp.Name = List.HeaderSubpage.Name Then cboHeaderSubpage.SelectedItem = sp.Name
            End If
            If List.TitleSubpage IsNot Nothing Then
                If sp.Name = List.TitleSubpage.Name Then cboTitleSubpage.SelectedItem = sp.Name
            End If
            If List.ContentSubpage IsNot Nothing Then
                If sp.Name = List.ContentSubpage.Name Then cboContentSubpage.SelectedItem = sp.Name
            End If
            If List.FooterSubpage IsNot Nothing Then
                If sp.Name = List.FooterSubpage.Name Then cboFooterSubpage.SelectedItem = sp.Name
            End If
        Next
        ' Sorting is switched on only after filling, so "None" is sorted in with the subpage names
        ' rather than kept first.
        cboHeaderSubpage.Sorted = True
        cboTitleSubpage.Sorted = True
        cboContentSubpage.Sorted = True
        cboFooterSubpage.Sorted = True

        txtJoin.Text = List.Join
        txtX.Text = List.X
        txtY.Text = List.Y
        txtW.Text = List.Width
        txtH.Text = List.Height
        ' Any orientation other than "horizontal" shows as vertical. The radio CheckedChanged
        ' handler is not guarded, but it writes back the same orientation that was just loaded.
        If List.Orientation = "horizontal" Then
            radVertical.Checked = False
            radHorizontal.Checked = True
        Else
            radVertical.Checked = True
            radHorizontal.Checked = False
        End If
        chkSwipeDelete.Checked = List.SwipeDelete

        valPreview.Value = List.PreviewValue

        txtPreviewData.Text = List.PreviewData

        ' When BGColor equals its default Nothing value, the swatch shows the form's own back
        ' color so it looks empty.
        If List.BGColor <> Nothing Then
            picBGColor.BackColor = List.BGColor
        Else
            picBGColor.BackColor = Me.BackColor
        End If

        cboEndCmd.Items.Clear()
        ' Index 0 is "None" and index 1 is a separator line. Sorted stays False so these two keep
        ' their indexes, because the selection handlers treat index 0 or 1 as "no command".
        cboEndCmd.Items.Insert(0, "None")
        cboEndCmd.Items.Insert(1, "----------------")
        cboEndCmd.SelectedIndex = 0
        cboEndCmd.Sorted = False

        cboScrollCmd.Items.Clear()
        cboScrollCmd.Items.Insert(0, "None")
        cboScrollCmd.Items.Insert(1, "----------------")
        cboScrollCmd.SelectedIndex = 0
        cboScrollCmd.Sorted = False

        cboEndMacro.Items.Clear()
        cboEndMacro.Items.Insert(0, "None")
        cboEndMacro.Items.Insert(1, "----------------")
        cboEndMacro.SelectedIndex = 0
        cboEndMacro.Sorted = False

        cboScrollMacro.Items.Clear()
        cboScrollMacro.Items.Insert(0, "None")
        cboScrollMacro.Items.Insert(1, "----------------")
        cboScrollMacro.SelectedIndex = 0
        cboScrollMacro.Sorted = False

        ' GetRange copies the project list, so sorting it here does not reorder the project's own
        ' SystemList.
        Dim slist As List(Of JSONSystem) = currentProject.SystemList.GetRange(0, currentProject.SystemList.Count)
        slist.Sort()
        For Each sys As JSONSystem In slist
            Dim clist As List(Of SystemCommand) = sys.Commands.GetRange(0, sys.Commands.Count)
            clist.Sort()
            For Each c As SystemCommand In clist
                ' Entries are built as "System: Command". The selection handler later recovers the
                ' command name by cutting off everything up to and including ": ".
                cboScrollCmd.Items.Add(sys.Name & ": " & c.Name)
                cboEndCmd.Items.Add(sys.Name & ": " & c.Name)
                ' Matching uses the command name only. If two systems share a command name, the
                ' one reached later in sorted order ends up selected.
                If List.ScrollCommand IsNot Nothing Then
                    If c.Name = List.ScrollCommand.Name Then cboScrollCmd.SelectedItem = sys.Name & ": " & c.Name
                End If
                If List.EndCommand IsNot Nothing Then
                    If c.Name = List.EndCommand.Name Then cboEndCmd.SelectedItem = sys.Name & ": " & c.Name
                End If
            Next
        Next

        ' If no entry matched, the selection is still "None", and the stored command is cleared so
        ' List holds nothing that the dialog cannot show.
        If cboScrollCmd.SelectedIndex = 0 Then List.ScrollCommand = Nothing
        If cboEndCmd.SelectedIndex = 0 Then List.EndCommand = Nothing

        ' Same copy-then-sort as the systems, so the project's MacroList order is untouched.
        Dim mlist As List(Of SystemMacro) = currentProject.MacroList.GetRange(0, currentProject.MacroList.Count)
        mlist.Sort()
        For Each mac As SystemMacro In mlist
            cboScrollMacro.Items.Add(mac.Name)
            cboEndMacro.Items.Add(mac.Name)
            If List.ScrollMacro IsNot Nothing Then
                If mac.Name = List.ScrollMacro.Name Then cboScrollMacro.SelectedItem = mac.Name
            End If
            If List.EndMacro IsNot Nothing Then
                If mac.Name = List.EndMacro.Name Then cboEndMacro.SelectedItem = mac.Name
            End If
        Next

        If cboScrollMacro.SelectedIndex = 0 Then List.ScrollMacro = Nothing
        If cboEndMacro.SelectedIndex = 0 Then List.EndMacro = Nothing

        txtScrollInterval.Text = List.ScrollInterval
        txtEndOffset.Text = List.EndOffset

        ' The scroll interval only matters when something runs on scroll, so its box is enabled
        ' only when List has a scroll command or a scroll macro. The end offset box below follows
        ' the same rule for the end command and end macro.
        If (List.ScrollCommand Is Nothing And List.ScrollMacro Is Nothing) Then
            txtScrollInterval.Enabled = False
        Else
            txtScrollInterval.Enabled = True
        End If

        If (List.EndMacro Is Nothing And List.EndCommand Is Nothing) Then
            txtEndOffset.Enabled = False
        Else
            txtEndOffset.Enabled = True
        End If

        m_Initialized = True
    End Sub

    ''' <summary>
    ''' Shared TextChanged handler. sender is late-bound and dispatched on its control name.
    ''' </summary>
    Private Sub Obj_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtX.TextChanged, txtY.TextChanged, txtH.TextChanged, txtW.TextChanged, txtPreviewData.TextChanged, txtJoin.TextChanged, txtScrollInterval.TextChanged, txtEndOffset.TextChanged

        If Not m_Initialized Then Exit Sub
        Select Case sender.name
            Case "txtX", "txtY", "txtW", "txtH", "txtJoin", "txtScrollbarX", "txtScrollbarY", "txtScrollbarW", "txtScrollbarH", "txtEndOffset", "txtScrollInterval"
                ' An emptied numeric box becomes "0" with that digit selected, so the next
                ' keystroke replaces it. Setting Text re-raises TextChanged, and that second call
                ' runs with "0".
                If sender.Text = "" Then
                    sender.Text = "0"
                    sender.SelectionStart = 0
                    sender.SelectionLength = 1
                End If
                ' A lone "-" is the start of a negative number, so nothing is written until a
                ' digit follows.
                If sender.Text = "-" Then
                    Exit Sub
                End If
        End Select

        Select Case sender.name
            Case "txtX"
                List.X = sender.Text
            Case "txtY"
                List.Y = sender.Text
            Case "txtW"
                List.Width = sender.Text
            Case "txtH"
                List.Height = sender.Text
            Case "txtJoin"
                List.Join = sender.Text

            Case "txtScrollbarX"
                List.Scrollbar.X = sender.Text
            Case "txtScrollbarY"
                List.Scrollbar.Y = sender.Text
            Case "txtScrollbarW"
                List.Scrollbar.Width = sender.Text
            Case "txtScrollbarH"
                List.Scrollbar.Height = sender.Text
            Case "txtSlice1"
                List.Scrollbar.SliceLeftTop = sender.Text
            Case "txtSlice2"
                List.Scrollbar.SliceRightBottom = sender.Text

            Case "txtPreviewData"
                List.PreviewData = sender.Text

            Case "txtScrollInterval"
                List.ScrollInterval = sender.Text

            Case "txtEndOffset"
                List.EndOffset = sender.Text

        End Select

        'Postion/size has changed - reload
        LoadTheme()
    End Sub

    Private Sub cboHeader_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHeaderSubpage.SelectedIndexChanged
        If Not m_Initialized Then Exit Sub
        ' The selected name, which may be "None", is looked up in the project. The result replaces
        ' the stored subpage.
        List.HeaderSubpage = currentProject.GetSubpage(cboHeaderSubpage.SelectedItem)
    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitleSubpage.SelectedIndexChanged
        If Not m_Initialized Then Exit Sub
        List.TitleSubpage = currentProject.GetSubpage(cboTitleSubpage.SelectedItem)
    End Sub

    Private Sub cboContent_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboContentSubpage.SelectedIndexChanged
        If Not m_Initialized Then Exit Sub
        List.ContentSubpage = currentProject.GetSubpage(cboContentSubpage.SelectedItem)
    End Sub

    Private Sub cboFooter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFooterSubpage.SelectedIndexChanged
        If Not m_Initialized Then Exit Sub
        List.FooterSubpage = currentProject.GetSubpage(cboFooterSubpage.SelectedItem)
    End Sub

    Private Sub valPreview_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles valPreview.Scroll
        ' This handler and the swipe and orientation handlers are not guarded by m_Initialized.
        ' During LoadTheme they only write back the value just loaded.
        List.PreviewValue = valPreview.Value
    End Sub

    Private Sub NumericTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtH.KeyPress, txtW.KeyPress, txtJoin.KeyPress, txtScrollInterval.KeyPress, txtEndOffset.KeyPress
        ' Allows digits, plus backspace, and blocks every other key by marking it handled.
        If e.KeyChar < "0" OrElse e.KeyChar > "9" Then
            'These are the only allowed keys - backspace and delete
            If e.KeyChar <> ChrW(Keys.Back) AndAlso e.KeyChar <> "DEL" Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub NegativeNumericTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtX.KeyPress, txtY.KeyPress
        If e.KeyChar < "0" OrElse e.KeyChar > "9" Then
            'Minus sign can be the first character
            If e.KeyChar <> ChrW(Keys.Back) AndAlso e.KeyChar <> "-" AndAlso e.KeyChar <> "DEL" Then
                e.Handled = True
            End If
            ' A minus is accepted only with the caret at position 0. For example, "12" with the
            ' caret at the start becomes "-12", while typing "-" after "1" is blocked.
            If CStr(e.KeyChar) = "-" And sender.SelectionStart <> 0 Then
                e.Handled = True
            End If
            ' Blocks a second leading minus. When text is selected, the minus replaces the
            ' selection, so it is allowed.
            If e.KeyChar = "-" AndAlso sender.SelectionLength = 0 AndAlso sender.Text.StartsWith("-") Then e.Handled = True
        End If
    End Sub

    Private Sub chkSwipeDelete_CheckedChanged(sender As Object, e As EventArgs) Handles chkSwipeDelete.CheckedChanged
        List.SwipeDelete = chkSwipeDelete.Checked
    End Sub

    Private Sub radVertical_CheckedChanged(sender As Object, e As EventArgs) Handles radVertical.CheckedChanged, radHorizontal.CheckedChanged
        If radVertical.Checked Then
            List.Orientation = "vertical"
        Else
            List.Orientation = "horizontal"
        End If
    End Sub

    Private Sub btnClearColor_Click(sender As Object, e As EventArgs) Handles btnClearColor.Click
        ' Clearing the color and reloading makes the swatch fall back to the form's back color.
        List.BGColor = Nothing
        LoadTheme()
    End Sub

    Private Sub picBGColor_Click(sender As Object, e As EventArgs) Handles picBGColor.Click
        ' The picker opens on the current swatch color with the saved custom colors loaded. Any
        ' custom colors edited in the picker are saved again after OK.
        dlgColor.Color = picBGColor.BackColor
        dlgColor.CustomColors = GetCustomColors()
        If dlgColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Rebuilding the color from R, G and B alone gives an opaque color whatever alpha the
            ' picker returned.
            picBGColor.BackColor = System.Drawing.Color.FromArgb(dlgColor.Color.R, dlgColor.Color.G, dlgColor.Color.B)
            List.BGColor = picBGColor.BackColor
            SaveCustomColors(dlgColor.CustomColors)
            LoadTheme()
        End If

    End Sub

    Private Sub cboScrollCmd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboScrollCmd.SelectedIndexChanged
        If Not m_Initialized Then Exit Sub
        If cboScrollCmd.SelectedIndex = 0 Or cboScrollCmd.SelectedIndex = 1 Then
            List.ScrollCommand = Nothing
        Else
            ' The text after ": " is the command name. For "Lights: On", IndexOf(":") is 6, so
            ' Substring(8) gives "On".
            List.ScrollCommand = currentProject.GetCommand(cboScrollCmd.SelectedItem.ToString.Substring(cboScrollCmd.SelectedItem.ToString.IndexOf(":") + 2))
        End If
        LoadTheme()
    End Sub

    Private Sub cboEndCmd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEndCmd.SelectedIndexChanged
        If Not m_Initialized Then Exit Sub
        If cboEndCmd.SelectedIndex = 0 Or cboEndCmd.SelectedIndex = 1 Then
            List.EndCommand = Nothing
        Else
            List.EndCommand = currentProject.GetCommand(cboEndCmd.SelectedItem.ToString.Substring(cboEndCmd.SelectedItem.ToString.IndexOf(":") + 2))
        End If
        LoadTheme()
    End Sub

    Private Sub cboScrollMacro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboScrollMacro.SelectedIndexChanged
        If Not m_Initialized Then Exit Sub
        If cboScrollMacro.SelectedIndex = 0 Or cboScrollMacro.SelectedIndex = 1 Then
            List.ScrollMacro = Nothing
        Else
            ' Macro entries are plain macro names, so the selected text is passed to GetMacro
            ' unchanged.
            List.ScrollMacro = currentProject.GetMacro(cboScrollMacro.SelectedItem.ToString)
        End If
        LoadTheme()
    End Sub

    Private Sub cboEndMacro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEndMacro.SelectedIndexChanged
        If Not m_Initialized Then Exit Sub
        If cboEndMacro.SelectedIndex = 0 Or cboEndMacro.SelectedIndex = 1 Then
            List.EndMacro = Nothing
        Else
            List.EndMacro = currentProject.GetMacro(cboEndMacro.SelectedItem.ToString)
        End If
        LoadTheme()
    End Sub
End Class
