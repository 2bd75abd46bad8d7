''' <summary>
''' Dialog for editing a copy of a text Theme: its name, font, size, colour, underline, alignment
''' and drop shadow. Each control handler writes its change into Theme.Text and then calls
''' LoadTheme. LoadTheme copies the values back into the controls and rebuilds a GUIText preview on
''' the shared CommonCode.PreviewWPF surface, which is hosted in PreviewHost while the form is open.
''' m_Initialized is cleared while LoadTheme runs, so handlers that test it ignore the change events
''' raised by LoadTheme's own control updates. OK and Cancel only set DialogResult; the caller reads
''' the edited Theme afterwards.
''' </summary>
Public Class ThemeTextForm
    Private m_Theme As Theme
    Private m_PreviewText As GUIText
    Private m_ThemeText As ThemeText
    Private currentProj As Project
    Private m_Initialized As Boolean = False
    Private m_OriginalName As String

    Public Property Theme() As Theme
        Get
            Return m_Theme
        End Get
        Set(ByVal value As Theme)
            ' Stores value.Clone rather than the passed object, so edits in the dialog act on the
            ' stored copy, and a cancelled dialog leaves the caller's object as it was.
            m_Theme = value.Clone
        End Set
    End Property

    Private Sub ThemeTextForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Detaches the shared preview element from this host when the form closes, so the same
        ' element can be hosted again the next time a form loads it.
        PreviewHost.Child = Nothing
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub picTextShadowColor_Click(sender As Object, e As EventArgs) Handles picTextShadowColor.Click
        dlgColor.Color = Me.picTextShadowColor.BackColor
        dlgColor.CustomColors = CommonCode.GetCustomColors()
        If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.picTextShadowColor.BackColor = Color.FromArgb(txtOpacity.Text, Me.dlgColor.Color.R, Me.dlgColor.Color.G, Me.dlgColor.Color.B)
            Me.Theme.Text.TextShadowColor = Me.picTextShadowColor.BackColor
            LoadTheme()
        End If
    End Sub

    Private Sub ThemeTextForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        currentProj = CommonCode.currentProject
        CommonCode.PreviewWPF.Background = Windows.Media.Brushes.Transparent
        ' The preview surface comes from CommonCode, so this dialog shares it with other code;
        ' LoadTheme clears its GraphicsList before adding the preview.
        PreviewHost.Child = CommonCode.PreviewWPF

        ' The caller assigns Theme before showing the form; a theme without text settings is
        ' replaced by a fresh text theme named "new theme".
        If Me.Theme.Text Is Nothing Then
            Me.Theme = New Theme(currentProj, "new theme", "text")
        End If

        ' Kept so txtName_TextChanged can accept the theme's own current name even though the
        ' project already holds a theme by that name.
        m_OriginalName = Me.Theme.Name

        LoadTheme()
    End Sub

    Private Sub LoadTheme()
        ' Stays False until the end, because setting Checked and Text below raises events whose
        ' handlers would otherwise write back to the theme and call LoadTheme again.
        m_Initialized = False

        ' A device font chooser sets FontName; the system font dialog clears it, so the label then
        ' shows family and style, e.g. "Arial, Bold".
        If Me.Theme.Text.FontName <> "" Then
            lblFontName.Text = Me.Theme.Text.FontName
        Else
            lblFontName.Text = Me.Theme.Text.FontFamily & ", " & Me.Theme.Text.FontStyleName
        End If

        If (Me.Theme.Text.FontStyle And FontStyle.Underline) = FontStyle.Underline Then
            chkUnderline.Checked = True
        Else
            chkUnderline.Checked = False
        End If

        alignTool.SelectedAlignmentH = Me.Theme.Text.TextAlignH
        alignTool.SelectedAlignmentV = Me.Theme.Text.TextAlignV

        ' Zero means the stored H/V pair did not map to an alignment; MiddleCenter is shown and
        ' also written to the theme.
        If alignTool.SelectedAlignment = 0 Then
            alignTool.SelectedAlignment = ContentAlignment.MiddleCenter
            Me.Theme.Text.TextAlignH = System.Windows.HorizontalAlignment.Center
            Me.Theme.Text.TextAlignV = System.Windows.VerticalAlignment.Center
        End If

        lblAlignmentVal.Text = alignTool.SelectedAlignment.ToString

        txtName.Text = Me.Theme.Name

        ' A size of 0 is treated as unset and becomes 12, which is also written back into the
        ' theme.
        If Me.Theme.Text.FontSize = 0 Then Me.Theme.Text.FontSize = 12
        txtSize.Text = Me.Theme.Text.FontSize

        If Me.Theme.Text.FontColor = Nothing Then Me.Theme.Text.FontColor = Color.Black
        ' The alpha is dropped so the swatch always shows the colour fully opaque.
        Me.picTextColor.BackColor = Color.FromArgb(Me.Theme.Text.FontColor.R, Me.Theme.Text.FontColor.G, Me.Theme.Text.FontColor.B)

        If Me.Theme.Text.TextShadow = True Then
            chkShadow.Checked = True
            ' The shadow swatch also drops alpha; the alpha is shown as a number in txtOpacity
            ' instead.
            picTextShadowColor.BackColor = Color.FromArgb(Me.Theme.Text.TextShadowColor.R, Me.Theme.Text.TextShadowColor.G, Me.Theme.Text.TextShadowColor.B)
            txtOffsetX.Text = Me.Theme.Text.TextShadowOffsetH
            txtOffsetY.Text = Me.Theme.Text.TextShadowOffsetV
            txtBlur.Text = Me.Theme.Text.TextShadowBlur
            txtOpacity.Text = Me.Theme.Text.TextShadowColor.A
            grpTextShadow.Enabled = True
        Else
            chkShadow.Checked = False
            grpTextShadow.Enabled = False
        End If

        ' Centres the preview box in the host: with a 400 px wide host and txtWidth "200", x = 200
        ' - 100 = 100. txtWidth and txtHeight must hold numbers, which ThemeTextChanged enforces
        ' by turning blanks into "0".
        m_PreviewText = New GUIText((PreviewHost.Width / 2) - (txtWidth.Text / 2), (PreviewHost.Height / 2) - (txtHeight.Text / 2), CInt(txtWidth.Text), CInt(txtHeight.Text), txtPreviewText.Text, 0, Me.Theme)

        ' Wrap belongs only to the preview object, not to the theme, so the checkbox is read again
        ' on each rebuild.
        If chkWrap.Checked = True Then m_PreviewText.Wrap = True

        m_PreviewText.DrawJoins = False
        m_PreviewText.DrawPreview(True)
        ' Clearing first leaves the freshly built preview as the only item drawn.
        CommonCode.PreviewWPF.GraphicsList.Clear()
        CommonCode.PreviewWPF.GraphicsList.Add(m_PreviewText)
        m_PreviewText.RedrawText()
        CommonCode.PreviewWPF.InvalidateArrange()

        ' The label mirrors the ShowWarning flag of the preview that was just built.
        lblWarning.Visible = m_PreviewText.ShowWarning

        m_Initialized = True
    End Sub

    Private Sub alignTool_SelectionChanged(hAlign As System.Windows.HorizontalAlignment, vAlign As System.Windows.VerticalAlignment) Handles alignTool.SelectionChanged
        If m_Initialized = True Then
            Me.Theme.Text.TextAlignH = hAlign
            Me.Theme.Text.TextAlignV = vAlign
            LoadTheme()
        End If
    End Sub

    Private Sub picTextColor_Click(sender As Object, e As EventArgs) Handles picTextColor.Click
        dlgColor.Color = Me.picTextColor.BackColor
        dlgColor.CustomColors = CommonCode.GetCustomColors()
        If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.Theme.Text.FontColor = dlgColor.Color
            CommonCode.SaveCustomColors(dlgColor.CustomColors)
            Me.LoadTheme()
        End If
    End Sub

    Private Sub chkShadow_CheckedChanged(sender As Object, e As EventArgs) Handles chkShadow.CheckedChanged
        If m_Initialized = True Then
            If chkShadow.Checked = True Then
                grpTextShadow.Enabled = True
                Me.Theme.Text.TextShadow = True
            Else
                grpTextShadow.Enabled = False
                Me.Theme.Text.TextShadow = False
            End If

            LoadTheme()
        End If
    End Sub

    Private Sub ThemeTextChanged(sender As Object, e As EventArgs) Handles _
        txtOffsetX.TextChanged, _
        txtOffsetY.TextChanged, _
        txtBlur.TextChanged, _
        txtOpacity.TextChanged, _
        txtSize.TextChanged, _
        txtHeight.TextChanged, _
        txtWidth.TextChanged, _
        txtPreviewText.TextChanged

        If m_Initialized = True Then

            'complete blank textboxes will be set to 0 to avoid crashes
            Select Case sender.name
                ' An emptied box becomes "0" with that character selected, so the next keystroke
                ' replaces it instead of appending.
                Case "txtOffsetX", "txtOffsetY", "txtBlur", "txtWidth", "txtHeight"
                    If sender.Text = "" Then
                        sender.Text = "0"
                        sender.SelectionStart = 0 : sender.SelectionLength = 1
                    End If

            End Select

            'complete blank textboxes will be set to 1 to avoid crashes
            Select Case sender.name
                Case "txtOpacity", "txtSize"
                    ' Opacity and size may not go below 1: a typed "0" becomes "1".
                    If sender.Text = "" OrElse Val(sender.Text) < 1 Then
                        sender.Text = "1"
                        sender.SelectionStart = 0 : sender.SelectionLength = 1
                    End If

            End Select

            'deal with values over color range
            If sender.name = "txtOpacity" AndAlso Val(sender.Text) > 255 Then
                ' Alpha must fit a byte, so e.g. "300" becomes "255"; all three characters are
                ' selected for overtyping.
                sender.Text = "255"
                sender.SelectionStart = 0 : sender.SelectionLength = 3
            End If

            ' A lone "-" is the first keystroke of a negative offset and cannot be converted yet,
            ' so the update waits for a digit.
            If sender.Text <> "-" Then

                Select Case sender.name
                    Case "txtBlur"
                        Me.Theme.Text.TextShadowBlur = sender.text
                    Case "txtOpacity"
                        ' The swatch is made opaque, and the typed opacity becomes the alpha of
                        ' the stored shadow colour, e.g. "128" with swatch RGB (10,20,30) gives
                        ' ARGB (128,10,20,30).
                        picTextShadowColor.BackColor = Color.FromArgb(picTextShadowColor.BackColor.R, picTextShadowColor.BackColor.G, picTextShadowColor.BackColor.B)
                        Me.Theme.Text.TextShadowColor = Color.FromArgb(sender.Text, picTextShadowColor.BackColor.R, picTextShadowColor.BackColor.G, picTextShadowColor.BackColor.B)
                    Case "txtOffsetX"
                        Me.Theme.Text.TextShadowOffsetH = sender.text
                    Case "txtOffsetY"
                        Me.Theme.Text.TextShadowOffsetV = sender.text
                    Case "txtSize"
                        Me.Theme.Text.FontSize = sender.text
                End Select

                ' txtWidth, txtHeight and txtPreviewText have no case above; they only alter the
                ' preview, which LoadTheme rebuilds from those boxes.
                LoadTheme()

            End If

        End If
    End Sub

    Private Sub txtName_TextChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged
        ' Assigning the filtered text raises TextChanged again, but on that pass the text already
        ' equals its filtered form, so this branch does not repeat.
        If txtName.Text <> CommonCode.MakeAlphaNumeric(txtName.Text) Then
            txtName.Text = CommonCode.MakeAlphaNumeric(txtName.Text)
        End If

        Me.Theme.Name = txtName.Text

        ' OK is disabled while another project theme already uses the typed name; returning to the
        ' original name enables it again.
        If currentProj.GetTheme(txtName.Text) IsNot Nothing And m_OriginalName <> txtName.Text Then
            OK_Button.Enabled = False
        Else
            OK_Button.Enabled = True
        End If
    End Sub

    Private Sub ThemeName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtName.KeyPress
        ' Rejects keys that MakeAlphaNumeric would strip, so invalid characters never reach the
        ' box; backspace is let through.
        If CommonCode.MakeAlphaNumeric(e.KeyChar) = "" AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "DEL" Then
            e.Handled = True
        End If
    End Sub

    Private Sub chkUnderline_CheckedChanged(sender As Object, e As EventArgs) Handles chkUnderline.CheckedChanged
        If chkUnderline.Checked Then
            ' Sets or clears only the underline flag, keeping bold and italic as they are.
            Me.Theme.Text.FontStyle = Me.Theme.Text.FontStyle Or FontStyle.Underline
        Else
            Me.Theme.Text.FontStyle = Me.Theme.Text.FontStyle And Not FontStyle.Underline
        End If

        ' Builds the style name from the flags: Bold|Underline gives "Bold, Underline", stored as
        ' "Bold Underline".
        Me.Theme.Text.FontStyleName = Me.Theme.Text.FontStyle.ToString.Replace(",", "")

        LoadTheme()
    End Sub

    Private Sub NumericTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHeight.KeyPress, txtOpacity.KeyPress, txtSize.KeyPress, txtBlur.KeyPress, txtOffsetX.KeyPress, txtOffsetY.KeyPress, txtWidth.KeyPress
        Dim nonNumberEntered As Integer

        ' Digits and "." are accepted in every numeric box; any other key except backspace is
        ' blocked, and "-" is also accepted in the two offset boxes.
        If e.KeyChar >= "0" AndAlso e.KeyChar <= "9" Then
            nonNumberEntered = 0
        Else
            nonNumberEntered = 1
        End If

        If nonNumberEntered <> 0 AndAlso e.KeyChar <> "." Then
            If sender.name <> "txtOffsetX" AndAlso sender.name <> "txtOffsetY" Then
                If e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "DEL" Then
                    e.Handled = True
                End If
            Else
                If e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "DEL" AndAlso e.KeyChar <> "-" Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub chkWrap_CheckedChanged(sender As Object, e As EventArgs) Handles chkWrap.CheckedChanged
        LoadTheme()
    End Sub

    Private Sub btnFontDevice_Click(sender As Object, e As EventArgs) Handles btnFontDevice.Click

        Try
            ' Preselecting the current family and style may fail; the error is ignored so the
            ' chooser still opens.
            CommonCode.FormFontChooser.cboFamily.SelectedItem = Me.Theme.Text.FontFamily
            ' Underline is set by its own checkbox here, so it is removed to match the chooser's
            ' style names, e.g. "Bold Underline" becomes "Bold".
            CommonCode.FormFontChooser.cboStyle.SelectedItem = Me.Theme.Text.FontStyleName.Replace(",", "").Replace("Underline", "").Trim
        Catch ex As Exception
        End Try

        If CommonCode.FormFontChooser.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Theme.Text.FontFamily = CommonCode.FormFontChooser.cboFamily.SelectedItem
            Me.Theme.Text.FontStyleName = CommonCode.FormFontChooser.cboStyle.SelectedItem
            ' The style is rebuilt from scratch: bold and italic come from words in the chosen
            ' style name, and underline from the checkbox.
            Me.Theme.Text.FontStyle = FontStyle.Regular
            Me.Theme.Text.FontName = CommonCode.FormFontChooser.SelectedFont

            If Me.Theme.Text.FontStyleName.Contains("Bold") Then
                Me.Theme.Text.FontStyle = Me.Theme.Text.FontStyle Or FontStyle.Bold
            End If

            If Me.Theme.Text.FontStyleName.Contains("Italic") Then
                Me.Theme.Text.FontStyle = Me.Theme.Text.FontStyle Or FontStyle.Italic
            End If

            If chkUnderline.Checked Then
                Me.Theme.Text.FontStyle = Me.Theme.Text.FontStyle Or FontStyle.Underline
            End If


            Me.Theme.Text.FontStyleName = Me.Theme.Text.FontStyle.ToString.Replace(",", "")
            LoadTheme()
        End If

    End Sub

    Private Sub btnFontSystem_Click(sender As Object, e As EventArgs) Handles btnFontSystem.Click
        Dim objFamily As System.Drawing.FontFamily

        Try

            Try
                ' If the theme's font cannot be created, the error is logged and the dialog opens
                ' with whatever font it already held.
                dlgFont.Font = New Font(Me.Theme.Text.FontFamily, Me.Theme.Text.FontSize, Me.Theme.Text.FontStyle)
            Catch ex As Exception
                'font not available
                CommonCode.WriteToLog("ERROR SYSTEM FONT CHOOSER: " & ex.ToString, True)
            End Try


            If dlgFont.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.Theme.Text.FontFamily = dlgFont.Font.FontFamily.Name
                Me.Theme.Text.FontSize = dlgFont.Font.SizeInPoints
                Me.Theme.Text.FontStyle = dlgFont.Font.Style
                ' Clearing FontName makes LoadTheme show family and style in place of a device
                ' font name.
                Me.Theme.Text.FontName = ""

                objFamily = New FontFamily(Me.Theme.Text.FontFamily)

                ' Underline is removed when the chosen family cannot render it.
                If Not objFamily.IsStyleAvailable(FontStyle.Underline) Then
                    Me.Theme.Text.FontStyle = Me.Theme.Text.FontStyle And Not FontStyle.Underline
                End If


                Me.Theme.Text.FontStyleName = Me.Theme.Text.FontStyle.ToString.Replace(",", "")

                LoadTheme()
            End If

        Catch ex As Exception
            ' Any failure in the block above shows this message and runs the handler again,
            ' reopening the font dialog until a font is accepted or the dialog is cancelled.
            MsgBox("Only True Type Fonts are supported. This is not a True Type Font. Please choose a different font, or try the 'Device Font Chooser' to select a font from the ones available on your target platform.")
            Me.btnFontSystem_Click(Nothing, Nothing)
        End Try
    End Sub

    Private Sub lblFontName_DoubleClick(sender As Object, e As EventArgs) Handles lblFontName.DoubleClick
        ' Double-clicking the font name opens the device font chooser, the same as pressing its
        ' button.
        btnFontDevice.PerformClick()
    End Sub
End Class
