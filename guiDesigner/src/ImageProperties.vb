Public Class ImageProperties

    Private m_Initialized As Boolean = False
    Private m_Image As GUIImage
    Public Property Image() As GUIImage
        Get
            Return m_Image
        End Get
        Set(ByVal value As GUIImage)
            ' Stores a clone so edits touch only the copy and Cancel leaves the caller's image
            ' unchanged; the caller reads Image back after OK. Setting Nothing throws here.
            m_Image = value.Clone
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

    Private Sub ImageProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadFields()
    End Sub

    Private Sub LoadFields()
        ' Filling the controls raises their change events. Every handler returns while this is
        ' False, so loading never writes back into Image.
        m_Initialized = False

        txtImageFile.Text = Image.ImageFile
        txtJoin.Text = Image.Join
        txtRefresh.Text = Image.RefreshRate
        chkClickThrough.Checked = Image.ClickThrough
        chkCache.Checked = Image.AllowCaching
        chkDownloadIndicator.Checked = Image.ShowDownloadIndicator
        chkClearOnURLChange.Checked = Image.ClearOnURLChange

        m_Initialized = True
    End Sub

    Private Sub Obj_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImageFile.TextChanged, txtJoin.TextChanged, txtRefresh.TextChanged
        If m_Initialized = False Then Return
        Dim box As TextBox = DirectCast(sender, TextBox)
        Dim value As Integer
        Select Case box.Name
            Case "txtJoin", "txtRefresh"
                ' An emptied numeric box becomes a selected "0", so the next digit typed replaces
                ' it. Setting Text re-raises this event, and that nested call stores the 0.
                If box.Text = "" Then
                    box.Text = "0"
                    box.SelectionStart = 0
                    box.SelectionLength = 1
                End If
                ' Text that is not a whole number (pasted, or too large for an Integer) is not
                ' stored; the box shows the stored value again.
                If Not Integer.TryParse(box.Text, Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, value) Then
                    LoadFields()
                    Return
                End If
        End Select
        Select Case box.Name
            Case "txtImageFile"
                Image.ImageFile = box.Text
            Case "txtJoin"
                Image.Join = value
            Case "txtRefresh"
                Image.RefreshRate = value
        End Select
    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJoin.KeyPress, txtRefresh.KeyPress
        If e.KeyChar < "0" OrElse e.KeyChar > "9" Then
            ' Control characters (backspace, Ctrl+C/V/X/A) are let through.
            If Not Char.IsControl(e.KeyChar) Then e.Handled = True
        End If
    End Sub

    Private Sub chkClickThrough_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkClickThrough.CheckedChanged
        If m_Initialized = False Then Return
        Image.ClickThrough = chkClickThrough.Checked
    End Sub

    Private Sub chkCache_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCache.CheckedChanged
        If m_Initialized = False Then Return
        Image.AllowCaching = chkCache.Checked
    End Sub

    Private Sub chkDownloadIndicator_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDownloadIndicator.CheckedChanged
        If m_Initialized = False Then Return
        Image.ShowDownloadIndicator = chkDownloadIndicator.Checked
    End Sub

    Private Sub chkClearOnURLChange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkClearOnURLChange.CheckedChanged
        If m_Initialized = False Then Return
        Image.ClearOnURLChange = chkClearOnURLChange.Checked
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        dlgFile.InitialDirectory = CommonCode.currentProject.ImagePath.FullName
        If dlgFile.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return
        ' A file outside the project's image folder is copied into it; the path is kept relative
        ' to the folder. Nothing means the user kept the existing file of that name.
        Dim imagePath As String = CommonCode.MakePathLocal(dlgFile.FileName)
        If imagePath Is Nothing Then Return
        Image.ImageFile = imagePath
        LoadFields()
    End Sub

End Class
