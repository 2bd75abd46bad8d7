Public Class WebpageProperties

    Private m_Initialized As Boolean = False
    Private m_Webpage As GUIWebpage
    Public Property Webpage() As GUIWebpage
        Get
            Return m_Webpage
        End Get
        Set(ByVal value As GUIWebpage)
            ' Stores a clone so edits touch only the copy and Cancel leaves the caller's webpage
            ' unchanged; the caller reads Webpage back after OK. Setting Nothing throws here.
            m_Webpage = value.Clone
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub WebpageProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadFields()
    End Sub

    Private Sub LoadFields()
        ' Filling the controls raises their change events. Every handler returns while this is
        ' False, so loading never writes back into Webpage.
        m_Initialized = False

        txtURL.Text = Webpage.URL
        txtJoin.Text = Webpage.Join
        txtJoinTitle.Text = Webpage.JoinTitle
        txtJoinBack.Text = Webpage.JoinBack
        txtJoinForward.Text = Webpage.JoinForward
        txtJoinRefresh.Text = Webpage.JoinRefresh
        txtJoinStop.Text = Webpage.JoinStop
        chkStopInBG.Checked = Webpage.StopInBackground

        m_Initialized = True
    End Sub

    Private Sub Obj_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtURL.TextChanged, txtJoin.TextChanged, txtJoinTitle.TextChanged, txtJoinBack.TextChanged, txtJoinForward.TextChanged, txtJoinRefresh.TextChanged, txtJoinStop.TextChanged
        If m_Initialized = False Then Return
        Dim box As TextBox = DirectCast(sender, TextBox)
        Dim value As Integer
        If box IsNot txtURL Then
            ' An emptied numeric box becomes a selected "0", so the next digit typed replaces it.
            ' Setting Text re-raises this event, and that nested call stores the 0.
            If box.Text = "" Then
                box.Text = "0"
                box.SelectionStart = 0
                box.SelectionLength = 1
            End If
            ' Text that is not a whole number (pasted, or too large for an Integer) is not stored;
            ' the box shows the stored value again.
            If Not Integer.TryParse(box.Text, Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, value) Then
                LoadFields()
                Return
            End If
        End If
        Select Case box.Name
            Case "txtURL"
                Webpage.URL = box.Text
            Case "txtJoin"
                Webpage.Join = value
            Case "txtJoinTitle"
                Webpage.JoinTitle = value
            Case "txtJoinBack"
                Webpage.JoinBack = value
            Case "txtJoinForward"
                Webpage.JoinForward = value
            Case "txtJoinRefresh"
                Webpage.JoinRefresh = value
            Case "txtJoinStop"
                Webpage.JoinStop = value
        End Select
    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJoin.KeyPress, txtJoinTitle.KeyPress, txtJoinBack.KeyPress, txtJoinForward.KeyPress, txtJoinRefresh.KeyPress, txtJoinStop.KeyPress
        If e.KeyChar < "0" OrElse e.KeyChar > "9" Then
            ' Control characters (backspace, Ctrl+C/V/X/A) are let through.
            If Not Char.IsControl(e.KeyChar) Then e.Handled = True
        End If
    End Sub

    Private Sub chkStopInBG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStopInBG.CheckedChanged
        If m_Initialized = False Then Return
        Webpage.StopInBackground = chkStopInBG.Checked
    End Sub

End Class
