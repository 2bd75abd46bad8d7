' Edits the input style of a theme and shows a live WPF preview of it. Load takes the current
' project, attaches the shared preview control, makes a new input theme if none was given,
' remembers the name and calls LoadTheme. The editing handlers write into Theme.Input and then
' call LoadTheme, which pushes every value back into the controls and rebuilds the preview. While
' LoadTheme sets controls, m_Initialized is False so that the alignment and text handlers do
' nothing. The caller reads Theme back after DialogResult OK.
Imports System.Math
Imports System.Windows.Controls

Public Class ThemeInputForm
    Private m_Theme As Theme
    Private m_PreviewInput As GUIInput
    Private m_ThemeInput As ThemeInput
    Private currentProj As Project
    Private m_Initialized As Boolean = False

    Property Theme() As Theme
        Get
            Return m_Theme
        End Get
        Set(ByVal value As Theme)
            ' Stores a clone, so edits land on the copy and the caller's theme stays unchanged
            ' until it reads Theme back.
            m_Theme = value.Clone
        End Set
    End Property

    ''' <summary>
    ''' Name at load time, so keeping the theme's own name is not treated as a clash with an
    ''' existing theme.
    ''' </summary>
    Private m_OriginalName As String

    ''' <summary>
    ''' CommonCode.PreviewWPF is one shared control reused by every opening of this form, so it is
    ''' detached from the host here.
    ''' </summary>
    Private Sub ThemeInputForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Prevent crash when reselecting to window.host once the parent window has been closed
        'Rather than building/destroying a new host container everytime this window runs, we'll just remove wpf scene once finished
        Me.PreviewHost.Child = Nothing
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ThemeInputForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Aesthetic Preview
        currentProj = CommonCode.currentProject
        CommonCode.PreviewWPF.Background = System.Windows.Media.Brushes.Transparent
        ' The shared preview control is attached to this form's host each time the form loads.
        Me.PreviewHost.Child = CommonCode.PreviewWPF
        'Load Theme
        If Me.Theme Is Nothing Then
            ' If no Theme has been provided then a new one is created for this form
            Me.Theme = New Theme(currentProj, "new theme", "input")
        End If
        'Remember name for theme name change validation, then load all the fields
        m_OriginalName = Me.Theme.Name
        Me.LoadTheme()
    End Sub

    ''' <summary>
    ''' Used both for the first fill and as the refresh after each edit: it copies Theme.Input into
    ''' the controls, then replaces the preview graphic.
    ''' </summary>
    Private Sub LoadTheme()
        'Initialization may cause problems with recursive loops. Set this flag to False when values have been set
        'and method is being called for other purposes
        m_Initialized = False

        'Initialize form controls to default values
        With Me.Theme.Input
            Me.lblFontName.Text = .FontFamily & ", " & .FontStyleName
            If (.FontStyle And FontStyle.Underline) = FontStyle.Underline Then chkUnderline.Checked = True Else chkUnderline.Checked = False
            Me.alignTool.SelectedAlignmentH = .TextAlignH
            Me.alignTool.SelectedAlignmentV = .TextAlignV
            Me.lblAlignmentVal.Text = alignTool.SelectedAlignment.ToString
            Me.txtName.Text = Me.Theme.Name
            ' A size of 0 is written back into the theme as 12, so the default is kept when the
            ' theme is saved.
            If .FontSize = 0 Then .FontSize = 12
            Me.txtSize.Text = .FontSize
            If .FontColor = Nothing Then .FontColor = Color.Black
            ' The swatches are rebuilt from the alpha and RGB components of each theme colour.
            Me.picTextColor.BackColor = Color.FromArgb(.FontColor.A, .FontColor.R, .FontColor.G, .FontColor.B)
            Me.picBGColor.BackColor = Color.FromArgb(.BGColor.A, .BGColor.R, .BGColor.G, .BGColor.B)
            Me.picBorderColor.BackColor = Color.FromArgb(.BorderColor.A, .BorderColor.R, .BorderColor.G, .BorderColor.B)
            Me.chkTransparent.Checked = .BGTransparent
            Me.txtBorderSize.Text = .BorderSize
        End With

        'Aesthetic Preview
        Me.m_PreviewInput = New GUIInput(CInt(Me.PreviewHost.Width / 2 - CDbl(Me.txtWidth.Text) / 2),
                                        CInt(Me.PreviewHost.Height / 2 - CDbl(Me.txtHeight.Text) / 2),
                                        CInt(Me.txtWidth.Text), CInt(Me.txtHeight.Text),
                                        Me.txtPreviewText.Text, 0, 0, Me.Theme)
        Me.m_PreviewInput.DrawJoins = False
        ' Clearing first leaves this form's input as the only graphic in the shared preview.
        CommonCode.PreviewWPF.GraphicsList.Clear()
        CommonCode.PreviewWPF.GraphicsList.Add(Me.m_PreviewInput)
        Me.m_PreviewInput.RedrawInputField()
        CommonCode.PreviewWPF.InvalidateArrange()
        ' The warning label follows the flag the preview input reports after redrawing.
        Me.lblWarning.Visible = Me.m_PreviewInput.ShowWarning

        'Initialization finished
        m_Initialized = True
    End Sub

    Private Sub alignTool_SelectionChanged(hAlign As System.Windows.HorizontalAlignment, vAlign As System.Windows.VerticalAlignment) Handles alignTool.SelectionChanged
        ' Setting the alignment inside LoadTheme raises this event, so it is ignored until
        ' initialization has finished.
        If m_Initialized Then
            Me.Theme.Input.TextAlignH = hAlign
            Me.Theme.Input.TextAlignV = vAlign
            Me.LoadTheme()
        End If
    End Sub

    Private Sub picTextColor_Click(sender As Object, e As EventArgs) Handles picTextColor.Click
        ' The dialog opens on the current swatch and shares custom colours through GetCustomColors
        ' and SaveCustomColors; Cancel leaves the theme untouched.
        dlgColor.Color = picTextColor.BackColor
        dlgColor.CustomColors = GetCustomColors()
        If dlgColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Theme.Input.FontColor = dlgColor.Color
            SaveCustomColors(dlgColor.CustomColors)
            LoadTheme()
        End If
    End Sub

    ''' <summary>
    ''' Width, height and preview text only shape the preview; only size and border size are written
    ''' into the theme.
    ''' </summary>
    Private Sub ThemeTextChanged(sender As Object, e As EventArgs) Handles txtSize.TextChanged, txtBorderSize.TextChanged, txtWidth.TextChanged, txtHeight.TextChanged, txtPreviewText.TextChanged
        If m_Initialized Then
            'Stop it being blank
            If (sender.name = "txtSize" OrElse sender.name = "txtBorderSize" OrElse sender.name = "txtWidth" OrElse sender.name = "txtHeight") Then
                ' A blank or sub-1 entry becomes "0" with the zero selected, so the next digit
                ' typed replaces it. For example, "0.5" becomes "0"; for txtSize, LoadTheme then
                ' turns FontSize 0 into 12 and shows "12".
                If sender.Text = "" OrElse Val(sender.Text) < 1 Then sender.Text = "0" : sender.SelectionStart = 0 : sender.SelectionLength = 1
            End If
            Select Case sender.name
                ' The text is converted implicitly to the property's type.
                Case "txtSize" : Me.Theme.Input.FontSize = sender.text
                Case "txtBorderSize" : Me.Theme.Input.BorderSize = sender.text
            End Select
            Me.LoadTheme()
        End If
    End Sub

    Private Sub txtName_TextChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged
        ' Characters that MakeAlphaNumeric would drop are stripped; assigning Text raises this
        ' event again with the cleaned text.
        If Not txtName.Text = MakeAlphaNumeric(txtName.Text) Then txtName.Text = MakeAlphaNumeric(txtName.Text)
        Me.Theme.Name = txtName.Text

        'Validate name change for theme name clash
        If (Not currentProj.GetTheme(txtName.Text) Is Nothing) And Not (m_OriginalName = txtName.Text) Then
            OK_Button.Enabled = False
        Else
            OK_Button.Enabled = True
        End If
    End Sub

    Private Sub ThemeName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtName.KeyPress
        ' Keys that MakeAlphaNumeric would drop are swallowed, while Backspace still passes.
        If (MakeAlphaNumeric(e.KeyChar)) = "" And e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "DEL" Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Only digits, the decimal point and Backspace reach the size, border, width and height boxes.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSize.KeyPress, txtHeight.KeyPress, txtBorderSize.KeyPress, txtWidth.KeyPress
        Dim nonNumberEntered As Integer
        If e.KeyChar >= "0" AndAlso e.KeyChar <= "9" Then
            nonNumberEntered = 0
        Else
            nonNumberEntered = 1
        End If
        If nonNumberEntered And e.KeyChar <> "." Then
            If e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "DEL" Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub picBGColor_Click(sender As Object, e As EventArgs) Handles picBGColor.Click
        dlgColor.Color = picBGColor.BackColor
        dlgColor.CustomColors = GetCustomColors()
        If dlgColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Theme.Input.BGColor = dlgColor.Color
            SaveCustomColors(dlgColor.CustomColors)
            LoadTheme()
        End If
    End Sub


    Private Sub picBorderColor_Click(sender As Object, e As EventArgs) Handles picBorderColor.Click
        dlgColor.Color = picBorderColor.BackColor
        dlgColor.CustomColors = GetCustomColors()
        If dlgColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Theme.Input.BorderColor = dlgColor.Color
            SaveCustomColors(dlgColor.CustomColors)
            LoadTheme()
        End If
    End Sub

    Private Sub chkTransparent_CheckedChanged(sender As Object, e As EventArgs) Handles chkTransparent.CheckedChanged
        ' Unlike the text handlers, this one does not check m_Initialized, so it also runs when
        ' LoadTheme sets the checkbox.
        Me.Theme.Input.BGTransparent = chkTransparent.Checked
        LoadTheme()
    End Sub


    ''' <summary>
    ''' The chooser is preselected with the current family and style, with commas and Underline
    ''' removed; a failed preselection is ignored.
    ''' </summary>
    Private Sub btnFontDevice_Click(sender As Object, e As EventArgs) Handles btnFontDevice.Click
        Try
            FormFontChooser.cboFamily.SelectedItem = Me.Theme.Input.FontFamily
            FormFontChooser.cboStyle.SelectedItem = Me.Theme.Input.FontStyleName.Replace(",", "").Replace("Underline", "").Trim
        Catch ex As Exception
        End Try
        If FormFontChooser.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Theme.Input.FontFamily = FormFontChooser.cboFamily.SelectedItem
            Me.Theme.Input.FontStyleName = FormFontChooser.cboStyle.SelectedItem
            ' The style flags are rebuilt from Regular: Bold and Italic come from the chosen style
            ' name and Underline from the checkbox. For example, Bold Or Italic gives "Bold,
            ' Italic", stored as "Bold Italic".
            Me.Theme.Input.FontStyle = FontStyle.Regular
            Me.Theme.Input.FontName = FormFontChooser.SelectedFont
            If Me.Theme.Input.FontStyleName.Contains("Bold") Then Me.Theme.Input.FontStyle = Me.Theme.Input.FontStyle Or FontStyle.Bold
            If Me.Theme.Input.FontStyleName.Contains("Italic") Then Me.Theme.Input.FontStyle = Me.Theme.Input.FontStyle Or FontStyle.Italic
            If chkUnderline.Checked Then Me.Theme.Input.FontStyle = Me.Theme.Input.FontStyle Or FontStyle.Underline
            Me.Theme.Input.FontStyleName = Me.Theme.Input.FontStyle.ToString.Replace(",", "")
            LoadTheme()
        End If
    End Sub

    ''' <summary>
    ''' Any exception in the system font path shows a message and then opens the dialog again by
    ''' calling this handler.
    ''' </summary>
    Private Sub btnFontSystem_Click(sender As Object, e As EventArgs) Handles btnFontSystem.Click
        Try
            Try
                dlgFont.Font = New Font(Me.Theme.Input.FontFamily, Me.Theme.Input.FontSize, Me.Theme.Input.FontStyle)
            Catch ex As Exception
                WriteToLog("ERROR SYSTEM FONT CHOOSER: " & ex.ToString, True)
            End Try
            If dlgFont.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.Theme.Input.FontFamily = dlgFont.Font.FontFamily.Name
                Me.Theme.Input.FontSize = dlgFont.Font.SizeInPoints
                Me.Theme.Input.FontStyle = dlgFont.Font.Style
                ' An empty FontName sets this choice apart from the device font chooser, which
                ' fills FontName.
                Me.Theme.Input.FontName = ""
                Dim fst = New FontFamily(Me.Theme.Input.FontFamily)
                ' Underline is cleared when the chosen family has no underline style.
                If Not fst.IsStyleAvailable(FontStyle.Underline) Then Me.Theme.Input.FontStyle = Me.Theme.Input.FontStyle And Not FontStyle.Underline
                Me.Theme.Input.FontStyleName = Me.Theme.Input.FontStyle.ToString.Replace(",", "")
                LoadTheme()
            End If
        Catch ex As Exception
            MsgBox("Only True Type Fonts are supported. This is not a True Type Font. " &
                   "Please choose a different font, or try the 'Device Font Chooser' to select a font from the ones available on your target platform.")
            btnFontSystem_Click(Nothing, Nothing)
        End Try
    End Sub

    Private Sub lblFontName_DoubleClick(sender As Object, e As EventArgs) Handles lblFontName.DoubleClick
        ' Double-clicking the font name opens the device font chooser.
        btnFontDevice.PerformClick()
    End Sub

    Private Sub chkUnderline_CheckedChanged(sender As Object, e As EventArgs) Handles chkUnderline.CheckedChanged
        ' Only the Underline bit is toggled, so Bold and Italic are kept; the style name is then
        ' rebuilt from the flags.
        If chkUnderline.Checked Then
            Me.Theme.Input.FontStyle = Me.Theme.Input.FontStyle Or FontStyle.Underline
        Else
            Me.Theme.Input.FontStyle = Me.Theme.Input.FontStyle And Not FontStyle.Underline
        End If
        Me.Theme.Input.FontStyleName = Me.Theme.Input.FontStyle.ToString.Replace(",", "")
        LoadTheme()
    End Sub
End Class
