' Edits one button theme in a dialog, with separate inactive and active states. m_ButtonState
' points at whichever state is being edited, and every editing handler writes into it and then
' calls LoadTheme. LoadTheme copies that state back into the controls and rebuilds a single
' preview button inside the shared CommonCode.PreviewWPF surface. While LoadTheme runs,
' m_Initialized is False, so the change events its own control updates raise do nothing. Load
' attaches the preview surface and picks the inactive state; closing detaches the surface again.
Imports System.Windows.Controls

Public Class ThemeButtonForm

    Private m_Theme As Theme
    Private m_PreviewButton As GUIButton
    Private m_ButtonState As ThemeButton
    Private m_ButtonStateOpposite As ThemeButton
    Private currentProj As Project

    Public Property Theme() As Theme
        Get
            Return m_Theme
        End Get
        Set(value As Theme)
            ' Keeps the result of Clone rather than the passed value, so edits made in this dialog
            ' land on what Clone returned; callers read this property back to get the edited
            ' theme.
            m_Theme = value.Clone
        End Set
    End Property

    Private m_Initialized As Boolean = False
    Private m_OriginalName As String

    Private Sub ThemeButtonForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' CommonCode.PreviewWPF is shared and is placed into a new Viewbox on every Load; a WPF
        ' element can only have one parent, so it is detached here before the form goes away.
        DirectCast(PreviewHost.Child, Viewbox).Child = Nothing
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub picTextShadowColor_Click(sender As Object, e As EventArgs) Handles picTextShadowColor.Click
        'Custom color dialog
        dlgColor.Color = picTextShadowColor.BackColor
        dlgColor.CustomColors = CommonCode.GetCustomColors()

        If dlgColor.ShowDialog() = DialogResult.OK Then
            ' Rebuilding from R, G and B alone gives alpha 255, so picking a shadow colour also
            ' resets the shadow opacity, and LoadTheme then shows 255 in txtOpacity.
            picTextShadowColor.BackColor = Color.FromArgb(dlgColor.Color.R, dlgColor.Color.G, dlgColor.Color.B)
            m_ButtonState.TextShadowColor = picTextShadowColor.BackColor
            CommonCode.SaveCustomColors(dlgColor.CustomColors)
            LoadTheme()
        End If
    End Sub

    Private Sub ThemeButtonForm_Load(sender As Object, e As EventArgs) Handles Me.Load

        currentProj = CommonCode.currentProject
        ' The shared preview surface is sized to the host, and the Viewbox with Fill stretch
        ' scales it to the host's area.
        CommonCode.PreviewWPF.Background = System.Windows.Media.Brushes.Transparent
        CommonCode.PreviewWPF.Width = PreviewHost.Width
        CommonCode.PreviewWPF.Height = PreviewHost.Height
        Dim ThemePreviewWrapper As New Viewbox
        ThemePreviewWrapper.Stretch = System.Windows.Media.Stretch.Fill
        ThemePreviewWrapper.SnapsToDevicePixels = True
        ThemePreviewWrapper.Child = CommonCode.PreviewWPF
        PreviewHost.Child = ThemePreviewWrapper

        ' With no theme supplied, a new one is created and named "new theme"; editing always
        ' starts on the inactive state.
        If Me.Theme Is Nothing Then Me.Theme = New Theme(currentProj, "new theme", "button")
        m_ButtonState = Theme.ButtonInactive
        ' m_OriginalName lets the name check in ThemeTextChanged accept the theme's own current
        ' name while rejecting names used by other themes.
        m_OriginalName = Theme.Name
        LoadTheme(True)

    End Sub

    Private Sub LoadTheme(Optional Loading As Boolean = False)

        ' Setting the controls below raises their change events; with this flag False those
        ' handlers return early instead of writing back into m_ButtonState and calling LoadTheme
        ' again.
        m_Initialized = False

        lblFontName.Text = m_ButtonState.FontFamily & ", " & m_ButtonState.FontStyleName
        If (m_ButtonState.FontStyle And Drawing.FontStyle.Underline) = FontStyle.Underline Then
            chkUnderline.Checked = True
        Else
            chkUnderline.Checked = False
        End If
        txtName.Text = Theme.Name
        txtBGImage.Text = m_ButtonState.BGImagePath
        chkBgBorder.Checked = m_ButtonState.BorderImage
        txtBorderLeft.Text = m_ButtonState.BorderWidthLeft
        txtBorderTop.Text = m_ButtonState.BorderWidthTop
        txtBorderRight.Text = m_ButtonState.BorderWidthRight
        txtBorderBottom.Text = m_ButtonState.BorderWidthBottom
        If m_ButtonState.TextShadow Then
            chkShadow.Checked = True
            picTextShadowColor.BackColor = Color.FromArgb(m_ButtonState.TextShadowColor.R, m_ButtonState.TextShadowColor.G, m_ButtonState.TextShadowColor.B)
            txtOffsetX.Text = m_ButtonState.TextShadowOffsetH
            txtOffsetY.Text = m_ButtonState.TextShadowOffsetV
            txtBlur.Text = m_ButtonState.TextShadowBlur
            txtOpacity.Text = m_ButtonState.TextShadowColor.A
            grpTextShadow.Enabled = True
        Else
            chkShadow.Checked = False
            grpTextShadow.Enabled = False
        End If
        alignTool.SelectedAlignmentH = m_ButtonState.TextAlignH
        alignTool.SelectedAlignmentV = m_ButtonState.TextAlignV
        lblAlignmentVal.Text = alignTool.SelectedAlignment.ToString()
        picTextColor.BackColor = Color.FromArgb(m_ButtonState.FontColor.R, m_ButtonState.FontColor.G, m_ButtonState.FontColor.B)
        txtSize.Text = m_ButtonState.FontSize
        picBGColor.BackColor = Color.FromArgb(m_ButtonState.BGColor.R, m_ButtonState.BGColor.G, m_ButtonState.BGColor.B)
        sliderBGOpacity.Value = m_ButtonState.BGOpacity
        lblBGOpacity.Text = "Opacity: " & m_ButtonState.BGOpacity & "%"

        ' Only on first load or after choosing a new background image is the size taken from the
        ' image file; otherwise the width and height boxes keep whatever the user typed.
        If Loading Then
            'If the file exists, set the width/height of the theme to it
            If IO.File.Exists(currentProj.ImagePath.FullName & "\" & m_ButtonState.BGImagePath) Then
                Dim tmpBitmap As New Bitmap(currentProj.ImagePath.FullName & "\" & m_ButtonState.BGImagePath)
                ' An image whose path contains "@2x." is treated as double resolution, so its size
                ' is halved: a 200 by 80 image gives a width of 100 and a height of 40.
                If m_ButtonState.BGImagePath.Contains("@2x.") Then Theme.IsRetina = True Else Theme.IsRetina = False
                If Theme.IsRetina Then
                    txtWidth.Text = tmpBitmap.Width / 2
                    txtHeight.Text = tmpBitmap.Height / 2
                    Theme.ThemeWidth = tmpBitmap.Width / 2
                    Theme.ThemeHeight = tmpBitmap.Height / 2
                Else
                    txtWidth.Text = tmpBitmap.Width
                    txtHeight.Text = tmpBitmap.Height
                    Theme.ThemeWidth = tmpBitmap.Width
                    Theme.ThemeHeight = tmpBitmap.Height
                End If
                tmpBitmap.Dispose()
            End If
        End If

        ' The preview is centred in the host using the width and height text boxes: with a host
        ' 400 wide and a width of 100, the left edge is 400 / 2 - 100 / 2 = 150.
        m_PreviewButton = New GUIButton(PreviewHost.Width / 2 - txtWidth.Text / 2, PreviewHost.Height / 2 - txtHeight.Text / 2, txtWidth.Text, txtHeight.Text, 0, txtPreviewText.Text, txtPreviewText.Text, Nothing, Nothing, Theme, "", "")
        ' State False draws the inactive state and True the active one, matching whichever state
        ' object is being edited.
        If m_ButtonState Is Theme.ButtonInactive Then m_PreviewButton.State = False Else m_PreviewButton.State = True
        m_PreviewButton.DrawJoins = False
        ' The list is cleared first so the surface only ever holds the one preview button built on
        ' this pass.
        CommonCode.PreviewWPF.GraphicsList.Clear()
        CommonCode.PreviewWPF.GraphicsList.Add(m_PreviewButton)
        m_PreviewButton.buttonThemed = False
        m_PreviewButton.RedrawButton()
        CommonCode.PreviewWPF.InvalidateArrange()

        ' The preview button decides whether the warning label is shown for the state currently
        ' being drawn.
        lblWarning.Visible = m_PreviewButton.ShowWarning(m_PreviewButton.State)

        m_Initialized = True
    End Sub

    Private Sub alignTool_SelectionChanged(hAlign As System.Windows.HorizontalAlignment, vAlign As System.Windows.VerticalAlignment) Handles alignTool.SelectionChanged
        If m_Initialized Then
            m_ButtonState.TextAlignH = hAlign
            m_ButtonState.TextAlignV = vAlign
            ' The label is rebuilt with vertical first, then horizontal, from the values the tool
            ' reported.
            lblAlignmentVal.Text = vAlign.ToString & " " & hAlign.ToString
            LoadTheme()
        End If
    End Sub

    ''' <summary>
    ''' This handler has no m_Initialized guard, so switching the radio always swaps the edited
    ''' state and reloads every control from it.
    ''' </summary>
    Private Sub radActive_CheckedChanged(sender As Object, e As EventArgs) Handles radActive.CheckedChanged
        If radActive.Checked Then
            m_ButtonState = Theme.ButtonActive
            m_ButtonStateOpposite = Theme.ButtonInactive
        Else
            m_ButtonState = Theme.ButtonInactive
            m_ButtonStateOpposite = Theme.ButtonActive
        End If
        LoadTheme()
    End Sub

    Private Sub picTextColor_Click(sender As Object, e As EventArgs) Handles picTextColor.Click
        'Custom color dialog
        dlgColor.Color = picTextColor.BackColor
        dlgColor.CustomColors = CommonCode.GetCustomColors()

        If dlgColor.ShowDialog() = DialogResult.OK Then
            picTextColor.BackColor = dlgColor.Color
            m_ButtonState.FontColor = dlgColor.Color
            CommonCode.SaveCustomColors(dlgColor.CustomColors)
            LoadTheme()
        End If
    End Sub

    Private Sub chkShadow_CheckedChanged(sender As Object, e As EventArgs) Handles chkShadow.CheckedChanged
        If m_Initialized Then
            If chkShadow.Checked Then
                grpTextShadow.Enabled = True
                ' A shadow with alpha 0 would be invisible, so turning the shadow on in that case
                ' gives it full opacity and offsets and blur of 1 as starting values.
                If m_ButtonState.TextShadowColor.A = 0 Then
                    m_ButtonState.TextShadowColor = Color.FromArgb(255, m_ButtonState.TextShadowColor.R, m_ButtonState.TextShadowColor.G, m_ButtonState.TextShadowColor.B)
                    m_ButtonState.TextShadowOffsetH = 1
                    m_ButtonState.TextShadowOffsetV = 1
                    m_ButtonState.TextShadowBlur = 1
                End If
                m_ButtonState.TextShadow = True
            Else
                grpTextShadow.Enabled = False
                m_ButtonState.TextShadow = False
            End If
            LoadTheme()
        End If
    End Sub

    Private Sub btnBGImage_Click(sender As Object, e As EventArgs) Handles btnBGImage.Click
        ' The file dialog opens in the project's image folder; a file picked from elsewhere is
        ' copied into that folder before use.
        dlgFile.InitialDirectory = currentProj.ImagePath.FullName
        If dlgFile.ShowDialog = DialogResult.OK Then
            Dim trimPath As String

            ' get the file we've selected
            Dim thisFile As IO.FileInfo
            thisFile = New IO.FileInfo(dlgFile.FileName)

            ' if it isn't in our project directory, copy it there
            If Not IsInFolder(thisFile.DirectoryName, currentProj.ImagePath.FullName) Then
                If Not IO.Directory.Exists(currentProj.ImagePath.FullName) Then IO.Directory.CreateDirectory(currentProj.ImagePath.FullName)
                ' An existing file with the same name is never overwritten; the user is told, and
                ' the theme is left unchanged.
                If Not IO.File.Exists(currentProj.ImagePath.FullName & "\" & thisFile.Name) Then
                    IO.File.Copy(thisFile.FullName, currentProj.ImagePath.FullName & "\" & thisFile.Name)
                    thisFile = New IO.FileInfo(currentProj.ImagePath.FullName & "\" & thisFile.Name)
                Else
                    MsgBox("A file named '" & thisFile.Name & "' already exists in the current project's asset folder.")
                    Exit Sub
                End If
            End If

            ' trim down the path so it's a relative path to a file from within our project directory
            trimPath = thisFile.DirectoryName.Remove(0, currentProj.ImagePath.FullName.Length)

            ' set the path
            If trimPath = "" Then
                m_ButtonState.BGImagePath = thisFile.Name
            Else
                trimPath = trimPath.Substring(1)
                m_ButtonState.BGImagePath = trimPath & "\" & thisFile.Name
            End If
            ' Passing True makes LoadTheme read the new image's pixel size into the width and
            ' height.
            LoadTheme(True)
        End If
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ' With an empty path, the file check in LoadTheme finds nothing, so the size fields keep
        ' their values.
        m_ButtonState.BGImagePath = ""
        LoadTheme()
    End Sub

    ''' <summary>
    ''' A single handler for every text box and the border checkbox; the sender's Name picks the
    ''' field of m_ButtonState to update.
    ''' </summary>
    Private Sub ThemeTextChanged(sender As Object, e As EventArgs) Handles txtPreviewText.TextChanged, txtHeight.TextChanged, txtWidth.TextChanged, txtName.TextChanged, txtBorderLeft.TextChanged, txtBorderRight.TextChanged, txtBorderTop.TextChanged, txtBorderBottom.TextChanged, txtSize.TextChanged, txtBlur.TextChanged, txtOffsetX.TextChanged, txtOffsetY.TextChanged, txtOpacity.TextChanged, chkBgBorder.CheckedChanged
        If m_Initialized Then
            If (sender.name = "txtBorderLeft" OrElse sender.name = "txtBorderRight" OrElse sender.name = "txtBorderTop" OrElse sender.name = "txtBorderBottom" OrElse sender.name = "txtBlur" _
                OrElse sender.name = "txtOffsetX" OrElse sender.name = "txtOffsetY") Then
                ' Border widths, blur and offsets fall back to "0" when emptied, and the digit is
                ' selected so the next key typed replaces it. Setting Text raises this event again
                ' for the new value.
                If sender.Text = "" Then
                    sender.Text = "0"
                    sender.SelectionStart = 0
                    sender.SelectionLength = 1
                End If
            End If
            ' Opacity, font size, width and height fall back to "1" instead of "0".
            If (sender.name = "txtOpacity" OrElse sender.name = "txtSize" OrElse sender.name = "txtWidth" OrElse sender.name = "txtHeight") AndAlso sender.Text = "" Then
                sender.Text = "1"
                sender.SelectionStart = 0
                sender.SelectionLength = 1
            End If

            If m_ButtonState Is Nothing Then Return ' we're loading, just get out of here
            ' A lone "-" is allowed while typing a negative margin or offset, but it cannot be
            ' converted yet, so it is skipped, as is any margin or offset text that is not yet a
            ' whole number.
            Dim parsedValue As Integer
            ' Text that cannot be stored yet is skipped, as the comment above describes; other
            ' boxes rely on NumericTextBox_KeyPress to keep their text numeric.
            If sender.Text <> "-" AndAlso Not ((sender.name.StartsWith("txtBorder") OrElse sender.name.StartsWith("txtOffset")) AndAlso Not Integer.TryParse(CStr(sender.Text), parsedValue)) Then
                Select Case sender.name

                    Case "txtBorderLeft"
                        m_ButtonState.BorderWidthLeft = sender.Text
                    Case "txtBorderRight"
                        m_ButtonState.BorderWidthRight = sender.Text
                    Case "txtBorderTop"
                        m_ButtonState.BorderWidthTop = sender.Text
                    Case "txtBorderBottom"
                        m_ButtonState.BorderWidthBottom = sender.Text

                    Case "chkBgBorder"
                        m_ButtonState.BorderImage = chkBgBorder.Checked

                    Case "txtBlur"
                        m_ButtonState.TextShadowBlur = sender.text
                    Case "txtOpacity"
                        ' Opacity above 255 is capped, so "300" becomes alpha 255; the alpha is
                        ' kept on the colour swatch and copied into the shadow colour.
                        picTextShadowColor.BackColor = Color.FromArgb(Math.Min(CInt(sender.Text), 255), picTextShadowColor.BackColor.R, picTextShadowColor.BackColor.G, picTextShadowColor.BackColor.B)
                        m_ButtonState.TextShadowColor = Color.FromArgb(picTextShadowColor.BackColor.A, picTextShadowColor.BackColor.R, picTextShadowColor.BackColor.G, picTextShadowColor.BackColor.B)
                    Case "txtOffsetX"
                        m_ButtonState.TextShadowOffsetH = sender.text
                    Case "txtOffsetY"
                        m_ButtonState.TextShadowOffsetV = sender.text

                    Case "txtSize"
                        m_ButtonState.FontSize = sender.text

                End Select
                If sender.name = "txtName" Then
                    ' Pasted or otherwise non-alphanumeric text is replaced by its cleaned form,
                    ' which raises this event again with the cleaned name.
                    If txtName.Text <> CommonCode.MakeAlphaNumeric(txtName.Text) Then txtName.Text = CommonCode.MakeAlphaNumeric(txtName.Text)
                    Theme.Name = txtName.Text
                    ' OK is disabled while the name belongs to another theme in the project;
                    ' keeping the theme's original name is allowed. A name change does not redraw
                    ' the preview.
                    If currentProj.GetTheme(txtName.text) IsNot Nothing And m_OriginalName <> txtName.Text Then OK_Button.Enabled = False Else OK_Button.Enabled = True
                Else
                    LoadTheme()
                End If
            End If
        End If
    End Sub

    Private Sub ThemeName_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        ' Keys that MakeAlphaNumeric would strip are rejected unless they are Backspace.
        If CommonCode.MakeAlphaNumeric(e.KeyChar) = "" Then
            ' Filter out non-alphanumeric characters.
            If e.KeyChar <> ChrW(Keys.Back) AndAlso e.KeyChar <> "DEL" Then e.Handled = True
        End If
    End Sub

    Private Sub picBGColor_Click(sender As Object, e As EventArgs) Handles picBGColor.Click
        'Custom color dialog
        dlgColor.Color = picBGColor.BackColor
        dlgColor.CustomColors = CommonCode.GetCustomColors()

        If dlgColor.ShowDialog() = DialogResult.OK Then
            picBGColor.BackColor = dlgColor.Color
            m_ButtonState.BGColor = dlgColor.Color
            CommonCode.SaveCustomColors(dlgColor.CustomColors)
            LoadTheme()
        End If

    End Sub

    ''' <summary>
    ''' The slider updates the label and the state directly, because LoadTheme's own assignment to
    ''' the slider does not raise Scroll.
    ''' </summary>
    Private Sub sliderBGOpacity_Scroll(sender As Object, e As EventArgs) Handles sliderBGOpacity.Scroll
        lblBGOpacity.Text = "Opacity: " & sliderBGOpacity.Value & "%"
        m_ButtonState.BGOpacity = sliderBGOpacity.Value
        ' A BGColor equal to the default Color value is replaced by the swatch colour, so opacity
        ' applies to a real colour.
        If m_ButtonState.BGColor = Nothing Then m_ButtonState.BGColor = picBGColor.BackColor
        LoadTheme()
    End Sub

    Private Sub NumericTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSize.KeyPress, txtBlur.KeyPress, txtBorderBottom.KeyPress, txtBorderTop.KeyPress, txtBorderLeft.KeyPress, txtBorderRight.KeyPress, txtHeight.KeyPress, txtWidth.KeyPress, txtOpacity.KeyPress, txtOffsetX.KeyPress, txtOffsetY.KeyPress
        ' Digits are always accepted; otherwise only Backspace passes, plus "-" in the border and
        ' offset boxes, since those are the only fields that may be negative.
        If e.KeyChar < "0" OrElse e.KeyChar > "9" Then
            If sender.Name <> "txtBorderLeft" And sender.Name <> "txtBorderRight" And sender.Name <> "txtBorderTop" And sender.Name <> "txtBorderBottom" And sender.Name <> "txtOffsetX" And sender.Name <> "txtOffsetY" Then
                If e.KeyChar <> ChrW(Keys.Back) AndAlso e.KeyChar <> "DEL" Then e.Handled = True
            Else
                If e.KeyChar <> ChrW(Keys.Back) AndAlso e.KeyChar <> "DEL" AndAlso e.KeyChar <> "-" Then e.Handled = True
            End If
        End If
    End Sub

    Private Sub btnCloneState_Click(sender As Object, e As EventArgs) Handles btnCloneState.Click
        ' The state shown by the radio buttons is overwritten with a clone of the other state, and
        ' m_ButtonState is repointed at the new object so later edits reach the theme.
        If radActive.Checked Then
            Theme.ButtonActive = Theme.ButtonInactive.Clone
            m_ButtonState = Theme.ButtonActive
        Else
            Theme.ButtonInactive = Theme.ButtonActive.Clone
            m_ButtonState = Theme.ButtonInactive
        End If
        LoadTheme()
    End Sub

    Private Sub ThemeButtonForm_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        CommonCode.PreviewWPF.Width = PreviewHost.Width
        CommonCode.PreviewWPF.Height = PreviewHost.Height
        If Me.Theme IsNot Nothing Then LoadTheme()
    End Sub

    Private Sub btnFontDevice_Click(sender As Object, e As EventArgs) Handles btnFontDevice.Click
        ' Preselecting the current font in the chooser can fail, for instance when the family is
        ' not in its list; the chooser then opens with its previous selection.
        Try
            CommonCode.FormFontChooser.cboFamily.SelectedItem = m_ButtonState.FontFamily
            ' The stored style name has commas and "Underline" stripped so it matches the
            ' chooser's style entries.
            CommonCode.FormFontChooser.cboStyle.SelectedItem = m_ButtonState.FontStyleName.Replace(",", "").Replace("Underline", "").Trim()
        Catch ex As Exception
        End Try

        If CommonCode.FormFontChooser.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            m_ButtonState.FontFamily = CommonCode.FormFontChooser.cboFamily.SelectedItem
            m_ButtonState.FontStyleName = CommonCode.FormFontChooser.cboStyle.SelectedItem
            'Reset Font Style 
            m_ButtonState.FontStyle = FontStyle.Regular
            m_ButtonState.FontName = CommonCode.FormFontChooser.SelectedFont
            'Set FontStyle
            If m_ButtonState.FontStyleName.Contains("Bold") Then
                m_ButtonState.FontStyle = m_ButtonState.FontStyle Or Drawing.FontStyle.Bold
            End If

            If m_ButtonState.FontStyleName.Contains("Italic") Then
                m_ButtonState.FontStyle = m_ButtonState.FontStyle Or Drawing.FontStyle.Italic
            End If

            If chkUnderline.Checked Then
                m_ButtonState.FontStyle = m_ButtonState.FontStyle Or Drawing.FontStyle.Underline
            End If

            ' Enum ToString lists the flags with commas; removing them stores "Bold Italic
            ' Underline" for the example above.
            m_ButtonState.FontStyleName = m_ButtonState.FontStyle.ToString.Replace(",", "")
            LoadTheme()
        End If
    End Sub

    Private Sub btnFontSystem_Click(sender As Object, e As EventArgs) Handles btnFontSystem.Click
        Try

            Try
                ' If the current font cannot be built, the error is logged and the dialog opens
                ' without a preselected font.
                dlgFont.Font = New Font(m_ButtonState.FontFamily, m_ButtonState.FontSize, m_ButtonState.FontStyle)
            Catch ex As Exception
                CommonCode.WriteToLog("ERROR SYSTEM FONT CHOOSER: " & ex.ToString, True)
            End Try
            If dlgFont.ShowDialog() = DialogResult.OK Then

                m_ButtonState.FontFamily = dlgFont.font.FontFamily.Name
                m_ButtonState.FontSize = dlgFont.Font.SizeInPoints
                m_ButtonState.FontStyle = dlgFont.font.Style
                ' FontName is cleared because the font now comes from the system dialog instead of
                ' the device chooser.
                m_ButtonState.FontName = ""

                Dim f As New FontFamily(m_ButtonState.FontFamily)
                ' Underline is dropped when the chosen family does not offer that style.
                If Not f.IsStyleAvailable(FontStyle.Underline) Then
                    m_ButtonState.FontStyle = m_ButtonState.FontStyle And Not FontStyle.Underline
                End If

                m_ButtonState.FontStyleName = m_ButtonState.FontStyle.ToString.Replace(",", "")

                LoadTheme()
            End If
        Catch ex As Exception
            MsgBox("Only True Type Fonts are supported. This is not a True Type Font. Please choose a different font, or try the 'Device Font Chooser' to select a font from the ones available on your target platform.")
            ' After the message, this handler calls itself so the font dialog opens again for
            ' another choice.
            btnFontSystem_Click(Nothing, Nothing) 'reload the form
        End Try
    End Sub

    Private Sub lblFontName_DoubleClick(sender As Object, e As EventArgs) Handles lblFontName.DoubleClick
        ' Double-clicking the font label opens the same device font chooser as its button.
        btnFontDevice.PerformClick()
    End Sub

    Private Sub chkUnderline_CheckedChanged(sender As Object, e As EventArgs) Handles chkUnderline.CheckedChanged
        ' LoadTheme sets this checkbox from the stored style, so this guard keeps that from
        ' changing the style again.
        If Not m_Initialized Then Return
        If chkUnderline.Checked Then
            m_ButtonState.FontStyle = m_ButtonState.FontStyle Or Drawing.FontStyle.Underline
        Else
            ' Unchecking only happens after the box was checked, and so after Underline was set on
            ' the state; Xor then clears the bit.
            m_ButtonState.FontStyle = m_ButtonState.FontStyle Xor Drawing.FontStyle.Underline
        End If
        m_ButtonState.FontStyleName = m_ButtonState.FontStyle.ToString.Replace(",", "")
        LoadTheme()
    End Sub

End Class
