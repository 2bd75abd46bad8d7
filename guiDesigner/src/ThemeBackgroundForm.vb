''' <summary>
''' A modal dialog edits a theme's background: its name, a solid colour, an image file from the
''' project's image folder, and whether that image tiles. The Theme setter stores value.Clone rather
''' than the object passed in. Every edit handler writes into Theme and then calls LoadTheme, which
''' refreshes the controls and redraws the shared preview held in PreviewHost. Load must attach
''' CommonCode.PreviewWPF and capture the project before the first LoadTheme. FormClosing detaches
''' the preview again.
''' </summary>
Public Class ThemeBackgroundForm
    Dim m_Theme As Theme
    Dim currentProj As Project
    ''' <summary>
    ''' Cleared while LoadTheme runs and set once it finishes.
    ''' </summary>
    Dim m_Initialized As Boolean = False
    Public Property Theme As Theme
        Get
            Return m_Theme
        End Get
        Set(value As Theme)
            m_Theme = value.Clone
        End Set
    End Property

    Private Sub ThemeBackgroundForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' CommonCode.PreviewWPF is shared, and a WPF element can have only one parent. Detaching
        ' it here lets another host take it later.
        PreviewHost.Child = Nothing
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub picBGColor_Click(sender As Object, e As EventArgs) Handles picBGColor.Click
        dlgColor.Color = picBGColor.BackColor
        ' The custom colours are shared through CommonCode and saved back on OK, so they carry
        ' over between colour dialogs.
        dlgColor.CustomColors = CommonCode.GetCustomColors

        If dlgColor.ShowDialog = DialogResult.OK Then
            ' The swatch shows RGB only. Alpha is applied to the theme and to the preview, not to
            ' this WinForms control.
            picBGColor.BackColor = Color.FromArgb(dlgColor.Color.R, dlgColor.Color.G, dlgColor.Color.B)
            ' Only RGB comes from the dialog; the theme's existing alpha is kept, so picking a
            ' color never changes its transparency. With no color yet, the new one is opaque.
            Theme.Background.BGColor = Color.FromArgb(If(Theme.Background.BGColor = Nothing, 255, CInt(Theme.Background.BGColor.A)), picBGColor.BackColor.R, picBGColor.BackColor.G, picBGColor.BackColor.B)
            CommonCode.SaveCustomColors(dlgColor.CustomColors)

            LoadTheme()
        End If
    End Sub

    Private Sub ThemeBackgroundForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Starts the preview transparent. LoadTheme then replaces it with the drawn background.
        CommonCode.PreviewWPF.Background = Windows.Media.Brushes.Transparent
        PreviewHost.Child = CommonCode.PreviewWPF
        currentProj = CommonCode.currentProject
        ' Loading=True makes LoadTheme record the starting name, which the name check exempts.
        LoadTheme(True)
    End Sub
    Dim m_OriginalName As String
    Private Sub LoadTheme(Optional ByVal Loading As Boolean = False)
        m_Initialized = False

        Dim OldImage As Image = picBGColor.Image
        Dim dc As Windows.Media.DrawingContext
        Dim dv As Windows.Media.DrawingVisual

        If Not (Theme Is Nothing) Then
            ' Taken only on the first load, so a rename typed later does not move the exemption.
            If Loading Then m_OriginalName = Me.Theme.Name
            txtName.Text = Me.Theme.Name

            txtBGImage.Text = Theme.Background.Filename

            ' With no colour, the swatch keeps whatever image it had. Otherwise the image is
            ' cleared so BackColor shows through.
            If Theme.Background.BGColor = Nothing Then
                picBGColor.Image = OldImage
            Else
                picBGColor.Image = Nothing
                picBGColor.BackColor = Color.FromArgb(Theme.Background.BGColor.R, Theme.Background.BGColor.G, Theme.Background.BGColor.B)
            End If
            ' Setting Checked raises chkTile_CheckedChanged when the value differs, and that
            ' handler calls LoadTheme again with the same Tile value.
            chkTile.Checked = Me.Theme.Background.Tile
            ' Layers are drawn in order into one visual sized to PreviewHost: the colour rectangle
            ' first, then the image on top.
            dv = New Windows.Media.DrawingVisual()
            dc = dv.RenderOpen()

            If Not (Me.Theme Is Nothing) Then
                If Not (Me.Theme.Background.BGColor = Nothing) Then
                    dc.DrawRectangle(New System.Windows.Media.SolidColorBrush(Windows.Media.Color.FromArgb(Theme.Background.BGColor.A, Theme.Background.BGColor.R, Theme.Background.BGColor.G, Theme.Background.BGColor.B)), Nothing, New System.Windows.Rect(0, 0, PreviewHost.Width, PreviewHost.Height))
                End If
                ' A file missing from the project's image folder is skipped, leaving a colour-only
                ' preview.
                If (Not (Me.Theme.Background Is Nothing)) AndAlso Me.Theme.Background.Filename <> "" AndAlso System.IO.File.Exists(Me.Theme.Project.ImagePath.FullName & "\" & Me.Theme.Background.Filename) Then

                    Dim b As New System.Windows.Media.Imaging.BitmapImage(New Uri(Me.Theme.Project.ImagePath.FullName & "\" & Me.Theme.Background.Filename))
                    Dim newBrush As New System.Windows.Media.ImageBrush(b)
                    If Me.Theme.Background.Tile Then
                        newBrush.TileMode = Windows.Media.TileMode.Tile
                    Else
                        newBrush.TileMode = Windows.Media.TileMode.None
                    End If
                    newBrush.Stretch = Windows.Media.Stretch.Fill
                    newBrush.AlignmentX = Windows.Media.AlignmentX.Left
                    newBrush.AlignmentY = Windows.Media.AlignmentY.Top
                    ' The viewport is sized to the image in absolute pixels. With Tile, a 64x32
                    ' image repeats every 64 across and 32 down. With None, it is drawn once at
                    ' the top-left.
                    newBrush.Viewport = New System.Windows.Rect(0, 0, b.PixelWidth, b.PixelHeight)
                    newBrush.ViewportUnits = Windows.Media.BrushMappingMode.Absolute

                    dc.DrawRectangle(newBrush, Nothing, New System.Windows.Rect(0, 0, PreviewHost.Width, PreviewHost.Height))
                End If
            End If
            dc.Close()
            ' Drops any drawn graphics, so the preview shows only the background brush.
            CommonCode.PreviewWPF.GraphicsList.Clear()
            CommonCode.PreviewWPF.Background = New Windows.Media.VisualBrush(dv)
        End If
        m_Initialized = True
    End Sub
    Private Sub btnBGImage_Click(sender As Object, e As EventArgs) Handles btnBGImage.Click
        Dim curFile As System.IO.FileInfo
        Dim thePath As String
        dlgFile.InitialDirectory = currentProj.ImagePath.FullName
        If dlgFile.ShowDialog = DialogResult.OK Then
            curFile = New System.IO.FileInfo(dlgFile.FileName)
            'If we're not in the project folder...
            If IsInFolder(curFile.DirectoryName, currentProj.ImagePath.FullName) = False Then
                'Make sure we have a place to save the file
                If System.IO.Directory.Exists(currentProj.ImagePath.FullName) = False Then
                    System.IO.Directory.CreateDirectory(currentProj.ImagePath.FullName)
                End If
                If System.IO.File.Exists(currentProj.ImagePath.FullName & "\" & curFile.Name) = False Then
                    System.IO.File.Copy(curFile.FullName, currentProj.ImagePath.FullName & "\" & curFile.Name)
                Else
                    ' Declining keeps the file already in the folder. The theme still points at
                    ' that name below.
                    If MsgBox("A file named '" & curFile.Name & "' already exists in the current project's asset folder." & System.Environment.NewLine & "Would you like to replace it?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                        Try
                            System.IO.File.Copy(curFile.FullName, currentProj.ImagePath.FullName & "\" & curFile.Name, True)
                        Catch ex As Exception
                            MsgBox("File could not be replaced because it is in use.")
                        End Try

                    End If
                End If
                ' From here curFile is the copy inside the image folder, whether or not the copy
                ' above succeeded.
                curFile = New System.IO.FileInfo(currentProj.ImagePath.FullName & "\" & curFile.Name)
            End If
            ' Makes the path relative to the image folder. If the folder ends in \Images and the
            ' file is in \Images\Tiles, the remainder "\Tiles" loses its slash, giving
            ' "Tiles\name.png". A file directly in the folder gives just its name.
            thePath = curFile.DirectoryName.Remove(0, CommonCode.currentProject.ImagePath.FullName.Length)
            If thePath = "" Then
                Theme.Background.Filename = curFile.Name
            Else
                thePath = thePath.Substring(1)
                Theme.Background.Filename = thePath & "\" & curFile.Name
            End If
            LoadTheme()

        End If
    End Sub

    Private Sub chkTile_CheckedChanged(sender As Object, e As EventArgs) Handles chkTile.CheckedChanged
        ' Stores the setting, then redraws so the preview switches between tiled and single.
        Theme.Background.Tile = chkTile.Checked
        LoadTheme()
    End Sub
    Private Sub btnClearBG_Click(sender As Object, e As EventArgs) Handles btnClearBG.Click
        ' The colour is kept, so the preview falls back to colour only.
        Theme.Background.Filename = ""
        txtBGImage.Text = ""
        LoadTheme()
    End Sub

    Private Sub obj_TextChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged
        ' Reassigning Text raises this handler again. The second pass finds nothing to strip and
        ' goes on to store the name.
        If Not (txtName.Text = CommonCode.MakeAlphaNumeric(txtName.Text)) Then
            txtName.Text = CommonCode.MakeAlphaNumeric(txtName.Text)
        End If
        Me.Theme.Name = txtName.Text
        ' A name already used by another theme disables OK; the name held when the form was
        ' loaded is exempt so the theme can keep its own.
        If Not (currentProj.GetTheme(txtName.Text) Is Nothing) And Not (m_OriginalName = txtName.Text) Then
            OK_Button.Enabled = False
        Else
            OK_Button.Enabled = True
        End If
    End Sub

    Private Sub ThemeName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtName.KeyPress
        ' Blocks any character MakeAlphaNumeric would remove, apart from backspace, so typed names
        ' stay alphanumeric.
        If CommonCode.MakeAlphaNumeric(e.KeyChar) = "" AndAlso Not (e.KeyChar = Chr(CType(Keys.Back, Byte))) AndAlso Not (e.KeyChar = "DEL") Then
            e.Handled = True
        End If
    End Sub


    Private Sub btnClearColor_Click(sender As Object, e As EventArgs) Handles btnClearColor.Click
        ' With no colour, LoadTheme draws no colour rectangle, and the next colour picked comes
        ' back fully opaque.
        Theme.Background.BGColor = Nothing
        LoadTheme()
    End Sub

    ''' <summary>
    ''' The preview rectangles take PreviewHost's size, so a resize needs a redraw. Resize can fire
    ''' before Theme is set, hence the guard.
    ''' </summary>
    Private Sub ThemeBackgroundForm_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Not (Me.Theme Is Nothing) Then
            LoadTheme()
        End If
    End Sub
End Class
