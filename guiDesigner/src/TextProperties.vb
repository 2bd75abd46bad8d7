Public Class TextProperties

    Private m_Initialized As Boolean = False
    Private m_TextObject As GUIText

    Public Property TextObject() As GUIText
        Get
            Return m_TextObject
        End Get
        Set(ByVal value As GUIText)
            ' The dialog edits a clone, so Cancel leaves the caller's object unchanged and the
            ' caller reads TextObject back after OK. Passing Nothing throws on the Clone call.
            m_TextObject = value.Clone
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub TextProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadTheme()
    End Sub

    Private Sub LoadTheme()
        ' Filling the controls raises their change events. Every handler returns while this is
        ' False, so loading never writes back into TextObject.
        m_Initialized = False

        cboTheme.Items.Clear()
        For Each themeItem As Theme In CommonCode.currentProject.ThemeList
            ' Only text themes are listed; if the object has no theme or its theme is not listed,
            ' nothing is selected.
            If themeItem.Type = "text" Then
                cboTheme.Items.Add(themeItem.Name)
                If TextObject.Theme IsNot Nothing AndAlso themeItem.Name = TextObject.Theme.Name Then
                    cboTheme.SelectedItem = themeItem.Name
                End If
            End If
        Next

        txtText.Text = TextObject.Text
        txtJoin.Text = TextObject.Join.ToString()
        chkWrap.Checked = TextObject.Wrap

        m_Initialized = True
    End Sub

    Private Sub Obj_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtText.TextChanged, txtJoin.TextChanged
        If m_Initialized = False Then Return
        Select Case sender.name
            Case "txtText"
                TextObject.Text = txtText.Text
            Case "txtJoin"
                ' An emptied join box becomes a selected "0", so the next digit typed replaces it.
                ' Setting Text re-raises this event, and that nested call stores the 0.
                If txtJoin.Text = "" Then
                    txtJoin.Text = "0"
                    txtJoin.SelectionStart = 0
                    txtJoin.SelectionLength = 1
                    Return
                End If
                ' Text that is not a whole number in Integer range, e.g. pasted letters, is not
                ' stored; the join keeps its last valid value.
                Dim join As Integer
                If Integer.TryParse(txtJoin.Text, Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, join) Then
                    TextObject.Join = join
                End If
        End Select
    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJoin.KeyPress
        ' Only digits are typed in; control characters (backspace, Ctrl+C/V/X/A) are let through.
        If (e.KeyChar < "0"c OrElse e.KeyChar > "9"c) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub cboTheme_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTheme.SelectedIndexChanged
        If m_Initialized = False Then Return
        If cboTheme.SelectedIndex < 0 Then Return
        TextObject.Theme = CommonCode.currentProject.GetTheme(cboTheme.SelectedItem)
    End Sub

    Private Sub chkWrap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWrap.CheckedChanged
        If m_Initialized = False Then Return
        TextObject.Wrap = chkWrap.Checked
    End Sub
End Class
