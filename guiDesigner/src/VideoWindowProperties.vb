''' <summary>
''' A dialog that edits a GUIVideoWindow: the VideoWindow setter stores a clone, Load fills every
''' control from it through LoadFields, and the change handlers write user edits back to that clone.
''' The twelve text boxes share one handler that matches the sender's name, writes the matching
''' property and then reloads all controls. Check boxes and combo boxes write without reloading.
''' Every handler shares the m_Initialized flag, which is False while LoadFields fills controls, so
''' those updates are not taken as user edits. VideoWindow must be set before the form loads, and OK
''' or Cancel closes the form with the matching DialogResult.
''' </summary>
Public Class VideoWindowProperties

    ''' <summary>
    ''' Starts False, so change events raised before Load write nothing; only the last step of
    ''' LoadFields sets it True.
    ''' </summary>
    Private m_Initialized As Boolean = False
    Private m_VideoWindow As GUIVideoWindow
    Public Property VideoWindow() As GUIVideoWindow
        Get
            Return m_VideoWindow
        End Get
        Set(ByVal value As GUIVideoWindow)
            ' Stores the object returned by value.Clone, not value itself, so every edit in this
            ' form goes to that object and the caller reads it back through the getter. Passing
            ' Nothing throws here.
            m_VideoWindow = value.Clone
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult before Close lets the code that showed the form tell OK from Cancel
        ' after ShowDialog returns.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub VideoWindowProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' VideoWindow must already be assigned here, since LoadFields reads its members straight
        ' away.
        LoadFields()
    End Sub

    Private Sub LoadFields()
        ' Filling the controls raises their change events. Every handler returns while this is
        ' False, so loading never writes back into VideoWindow and never re-enters LoadFields from
        ' Obj_TextChanged.
        m_Initialized = False

        txtJoin.Text = VideoWindow.Join
        txtX.Text = VideoWindow.X
        txtY.Text = VideoWindow.Y
        txtW.Text = VideoWindow.Width
        txtH.Text = VideoWindow.Height
        txtURL.Text = VideoWindow.URL
        txtUsername.Text = VideoWindow.AuthUser
        txtPassword.Text = VideoWindow.AuthPassword
        txtRealm.Text = VideoWindow.AuthRealm
        txtAuthHost.Text = VideoWindow.AuthHost

        txtJoinStop.Text = VideoWindow.JoinStop
        txtJoinPlayPause.Text = VideoWindow.JoinPlayPause

        chkAutoPlay.Checked = VideoWindow.AutoPlay
        chkStopInBG.Checked = VideoWindow.StopInBackground
        chkShowControl.Checked = VideoWindow.ShowOverlayControls
        chkCache.Checked = VideoWindow.Cache
        chkAirplay.Checked = VideoWindow.Airplay

        ' Each stored lower-case code maps to its display item; an unmatched code leaves the
        ' combo's selection as it was. Only the mjpeg case changes Enabled; the other cases leave
        ' both check boxes' Enabled state unchanged.
        Select Case VideoWindow.VideoFormat
            Case "mjpeg"
                cboVideoFormat.SelectedItem = "MJPEG"
                chkCache.Enabled = False
                chkAirplay.Enabled = False
            Case "h264"
                cboVideoFormat.SelectedItem = "h.264"
            Case "mpeg4"
                cboVideoFormat.SelectedItem = "MPEG4"
        End Select

        Select Case VideoWindow.AuthMethod
            Case "basic"
                cboAuthMethod.SelectedItem = "HTTP Basic"
            Case "digest"
                cboAuthMethod.SelectedItem = "HTTP Digest"
            Case "negotiate"
                cboAuthMethod.SelectedItem = "Negotiate"
        End Select

        ' An empty AuthProxy string is shown as "None", the reverse of
        ' cboAuthProxy_SelectedIndexChanged.
        Select Case VideoWindow.AuthProxy
            Case ""
                cboAuthProxy.SelectedItem = "None"
            Case "http"
                cboAuthProxy.SelectedItem = "HTTP"
            Case "https"
                cboAuthProxy.SelectedItem = "HTTPS"
            Case "socks"
                cboAuthProxy.SelectedItem = "SOCKS"
        End Select

        ' Nothing here is the default, empty Color, the value btnClearColor_Click stores.
        If VideoWindow.BackgroundColor <> Nothing Then
            picBGColor.BackColor = VideoWindow.BackgroundColor
        Else
            picBGColor.BackColor = Me.BackColor
        End If

        m_Initialized = True
    End Sub

    Private Sub Obj_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtX.TextChanged, txtY.TextChanged, txtW.TextChanged, txtH.TextChanged, txtJoin.TextChanged, txtURL.TextChanged, txtUsername.TextChanged, txtPassword.TextChanged, txtRealm.TextChanged, txtAuthHost.TextChanged, txtJoinPlayPause.TextChanged, txtJoinStop.TextChanged
        If m_Initialized = False Then Return
        ' sender is Object, so Name, Text and the selection members are resolved at run time on
        ' whichever text box raised the event.
        Select Case sender.name
            Case "txtX", "txtY", "txtW", "txtH", "txtJoin", "txtJoinPlayPause", "txtJoinStop"
                ' A cleared numeric field becomes "0" with that digit selected, so the next digit
                ' typed replaces it instead of following it.
                If sender.Text = "" Then
                    sender.Text = "0"
                    sender.SelectionStart = 0
                    sender.SelectionLength = 1
                End If
                ' A lone "-" in X or Y is not yet a number, so nothing is written until a digit
                ' follows it.
                If sender.Text = "-" Then Return
        End Select
        Select Case sender.name
            Case "txtX"
                ' The text is converted to the property's type at assignment; typing "12" in txtW
                ' sets Width from "12", and the reload then shows the stored value.
                VideoWindow.X = sender.Text
            Case "txtY"
                VideoWindow.Y = sender.Text
            Case "txtW"
                VideoWindow.Width = sender.Text
            Case "txtH"
                VideoWindow.Height = sender.Text
            Case "txtJoin"
                VideoWindow.Join = sender.Text
            Case "txtURL"
                VideoWindow.URL = sender.Text
            Case "txtUsername"
                VideoWindow.AuthUser = sender.Text
            Case "txtPassword"
                VideoWindow.AuthPassword = sender.Text
            Case "txtRealm"
                VideoWindow.AuthRealm = sender.Text
            Case "txtAuthHost"
                VideoWindow.AuthHost = sender.Text
            Case "txtJoinPlayPause"
                VideoWindow.JoinPlayPause = sender.Text
            Case "txtJoinStop"
                VideoWindow.JoinStop = sender.Text
        End Select
        ' Reloads every control from VideoWindow. LoadFields clears m_Initialized first, so its own
        ' updates do not loop back here.
        LoadFields()
    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtW.KeyPress, txtJoin.KeyPress, txtH.KeyPress, txtJoinStop.KeyPress, txtJoinPlayPause.KeyPress
        ' Any key other than a digit or Backspace is marked Handled, so the text box never
        ' receives it.
        If e.KeyChar < "0" OrElse e.KeyChar > "9" Then
            If e.KeyChar <> Chr(Keys.Back) AndAlso e.KeyChar <> "DEL" Then e.Handled = True
        End If
    End Sub

    Private Sub NegativeNumericTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtX.KeyPress, txtY.KeyPress
        If e.KeyChar < "0" OrElse e.KeyChar > "9" Then
            If e.KeyChar <> Chr(Keys.Back) AndAlso e.KeyChar <> "-" AndAlso e.KeyChar <> "DEL" Then e.Handled = True
            ' A minus sign is accepted only with the caret at the start of the text.
            If e.KeyChar = "-" And sender.SelectionStart <> 0 Then e.Handled = True
            ' With no selection, a second leading minus is rejected: for "-5" with the caret at 0,
            ' "-" is refused, but with all text selected it replaces the selection.
            If e.KeyChar = "-" AndAlso sender.SelectionLength = 0 AndAlso sender.Text.StartsWith("-") Then e.Handled = True
        End If
    End Sub

    Private Sub chkStopInBG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStopInBG.CheckedChanged
        If m_Initialized = False Then Return
        ' The check box handlers write straight to VideoWindow without calling LoadFields.
        VideoWindow.StopInBackground = chkStopInBG.Checked
    End Sub

    Private Sub chkAutoPlay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoPlay.CheckedChanged
        If m_Initialized = False Then Return
        VideoWindow.AutoPlay = chkAutoPlay.Checked
    End Sub

    Private Sub chkShowControl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowControl.CheckedChanged
        If m_Initialized = False Then Return
        VideoWindow.ShowOverlayControls = chkShowControl.Checked
    End Sub

    Private Sub chkCache_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCache.CheckedChanged
        If m_Initialized = False Then Return
        VideoWindow.Cache = chkCache.Checked
    End Sub

    Private Sub chkAirplay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAirplay.CheckedChanged
        If m_Initialized = False Then Return
        VideoWindow.Airplay = chkAirplay.Checked
    End Sub

    Private Sub cboVideoFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVideoFormat.SelectedIndexChanged
        If m_Initialized = False Then Return

        Select Case cboVideoFormat.SelectedItem
            Case "MJPEG"
                VideoWindow.VideoFormat = "mjpeg"
                ' Unchecking raises chkCache_CheckedChanged while m_Initialized is True, so
                ' VideoWindow.Cache is also set False before the box is disabled.
                chkCache.Checked = False
                chkCache.Enabled = False
                chkAirplay.Enabled = False
            Case "h.264"
                VideoWindow.VideoFormat = "h264"
                chkCache.Enabled = True
                chkAirplay.Enabled = True
            Case "MPEG4"
                VideoWindow.VideoFormat = "mpeg4"
                chkCache.Enabled = True
                chkAirplay.Enabled = True
        End Select
    End Sub

    Private Sub cboAuthMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAuthMethod.SelectedIndexChanged
        If m_Initialized = False Then Return

        ' Display names map back to the codes LoadFields reads; an item matching no case changes
        ' nothing.
        Select Case cboAuthMethod.SelectedItem
            Case "HTTP Basic"
                VideoWindow.AuthMethod = "basic"
            Case "HTTP Digest"
                VideoWindow.AuthMethod = "digest"
            Case "Negotiate"
                VideoWindow.AuthMethod = "negotiate"
        End Select
    End Sub

    Private Sub cboAuthProxy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAuthProxy.SelectedIndexChanged
        If m_Initialized = False Then Return

        ' "None" stores an empty string, which LoadFields maps back to "None".
        Select Case cboAuthProxy.SelectedItem
            Case "None"
                VideoWindow.AuthProxy = ""
            Case "HTTP"
                VideoWindow.AuthProxy = "http"
            Case "HTTPS"
                VideoWindow.AuthProxy = "https"
            Case "SOCKS"
                VideoWindow.AuthProxy = "socks"
        End Select
    End Sub

    Private Sub picBGColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBGColor.Click
        dlgColor.Color = picBGColor.BackColor
        ' The dialog's custom colour slots are loaded from CommonCode and saved back only after
        ' OK, so Cancel leaves them and the stored colour unchanged.
        dlgColor.CustomColors = CommonCode.GetCustomColors
        If dlgColor.ShowDialog = DialogResult.OK Then
            ' Rebuilding from R, G and B drops the dialog colour's alpha, so the swatch is opaque;
            ' the stored colour is built with alpha 255 from the same channels.
            picBGColor.BackColor = Color.FromArgb(dlgColor.Color.R, dlgColor.Color.G, dlgColor.Color.B)
            VideoWindow.BackgroundColor = Color.FromArgb(255, picBGColor.BackColor.R, picBGColor.BackColor.G, picBGColor.BackColor.B)
            CommonCode.SaveCustomColors(dlgColor.CustomColors)
            ' Reloading refreshes every control from VideoWindow, including the swatch just set.
            LoadFields()
        End If
    End Sub

    Private Sub btnClearColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearColor.Click
        If m_Initialized = False Then Return
        ' Clearing stores Nothing, and LoadFields then shows the form background in the swatch.
        VideoWindow.BackgroundColor = Nothing
        LoadFields()
    End Sub
End Class
