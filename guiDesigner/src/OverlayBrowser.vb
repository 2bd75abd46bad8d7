''' <summary>
''' Modal picker for an overlay image. On load it lists the overlay sets found under the overlays
''' folder beside the executable, and choosing a set loads that folder into imageView. OK, or a
''' double-click on an item, copies imageView's selected item into SelectedImage, and OK closes the
''' form with DialogResult.OK. The last chosen set is remembered by its index in
''' My.Settings.OverlaySet. The background swatch recolours imageView and keeps the colour dialog's
''' custom colours through CommonCode.
''' </summary>
Public Class OverlayBrowser

    Public Property SelectedImage() As String
        Get
            Return m_SelectedImage
        End Get
        Set(ByVal value As String)
            m_SelectedImage = value
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        SelectedImage = imageView.SelectedItem
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OverlayBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If (System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\overlays")) Then
            For Each directory As String In System.IO.Directory.GetDirectories(My.Application.Info.DirectoryPath & "\overlays")
                Dim dirInfo As New System.IO.DirectoryInfo(directory)
                ' A folder that holds files is a set by itself. A folder without files acts as a
                ' group, and each of its subfolders becomes a set named by its relative path, so
                ' overlays\icons\small appears as "icons\small". Only one level of nesting is
                ' scanned.
                If System.IO.Directory.GetFiles(directory).Length > 0 Then
                    cboOverlaySet.Items.Add(dirInfo.Name)
                Else
                    For Each subdir As String In System.IO.Directory.GetDirectories(directory)
                        Dim subInfo As New System.IO.DirectoryInfo(subdir)
                        cboOverlaySet.Items.Add(dirInfo.Name & "\" & subInfo.Name)
                    Next
                End If
            Next
            ' Setting SelectedIndex raises SelectedIndexChanged, which loads the set. The bound
            ' check skips a saved index that is out of range, such as when fewer sets are found.
            If My.Settings.OverlaySet < cboOverlaySet.Items.Count Then
                cboOverlaySet.SelectedIndex = My.Settings.OverlaySet
            End If
        End If
    End Sub

    Private Sub cboOverlaySet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOverlaySet.SelectedIndexChanged
        If (cboOverlaySet.SelectedItem <> "") Then
            If (System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\overlays\" & cboOverlaySet.SelectedItem)) Then
                imageView.LoadDir(My.Application.Info.DirectoryPath & "\overlays\" & cboOverlaySet.SelectedItem)
                ' The position is saved rather than the name, so on the next load it selects
                ' whatever set lands at that index.
                My.Settings.OverlaySet = cboOverlaySet.SelectedIndex
            End If
        End If
    End Sub
    Private Sub picBG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBG.Click
        dlgColor.Color = picBG.BackColor
        dlgColor.CustomColors = CommonCode.GetCustomColors()
        If (dlgColor.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            picBG.BackColor = dlgColor.Color
            imageView.BackColor = dlgColor.Color

            CommonCode.SaveCustomColors(dlgColor.CustomColors)
        End If
    End Sub

    Private m_SelectedImage As String

    Private Sub imageView_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imageView.MouseDoubleClick
        SelectedImage = imageView.SelectedItem
        ' An empty selection is ignored; otherwise the form's accept button is clicked.
        If SelectedImage <> "" Then
            Me.AcceptButton.PerformClick()
        End If
    End Sub
End Class
