''' <summary>
''' A dialog for editing a gauge theme's name, inactive and active images and size, with a live
''' preview drawn on the shared CommonCode.PreviewWPF surface. Load fetches the current project,
''' hosts the preview surface and creates a default theme when none was assigned. Load then calls
''' LoadTheme, and each edit handler calls it again, so that LoadTheme rebuilds a fresh preview
''' gauge from the theme and the text boxes. The m_Initialized flag is false while LoadTheme writes
''' to the controls, which stops their change events from starting a nested rebuild.
''' </summary>
Public Class ThemeGaugeForm
    Private m_Theme, m_ThemePreview As Theme
    Private m_PreviewGauge As GUIGauge
    Private currentProj As Project
    Private m_Initialized As Boolean = False
    ''' <summary>
    ''' Preview value shown by the gauge. It starts at &amp;H7FFF and is kept here so that each
    ''' rebuild in LoadTheme restores the scroll position.
    ''' </summary>
    Private m_Value As Integer = &H7FFF
    ''' <summary>
    ''' Name the theme had when the form loaded, so keeping that name is not treated as a clash with
    ''' an existing theme.
    ''' </summary>
    Private m_OriginalName As String

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Property Theme() As Theme
        Get
            Return m_Theme
        End Get
        Set(ByVal Value As Theme)
            ' Stores a clone, so edits made in this form change the copy, not the object that was
            ' assigned.
            m_Theme = Value.Clone
        End Set
    End Property

    Private Sub ThemeGaugeForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Detaches the shared preview control from this form's host before the form goes away.
        PreviewHost.Child = Nothing
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ThemeGaugeForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        currentProj = CommonCode.currentProject
        CommonCode.PreviewWPF.Background = Windows.Media.Brushes.Transparent
        PreviewHost.Child = CommonCode.PreviewWPF
        If Me.Theme Is Nothing Then
            ' Assigning through the property clones this new theme as well.
            Me.Theme = New Theme(currentProj, "new theme", "gauge")
        End If
        m_OriginalName = Me.Theme.Name
        LoadTheme(True)
    End Sub

    Private Sub LoadTheme(Optional Loading As Boolean = False)
        ' While this is false, the TextChanged and Scroll events raised by the assignments below
        ' return without calling LoadTheme again.
        m_Initialized = False
        txtName.Text = Me.Theme.Name
        txtInactive.Text = Me.Theme.Gauge(False)
        txtActive.Text = Me.Theme.Gauge(True)
        valPreview.Value = m_Value
        ' Size is read from the inactive image only on a load. Otherwise the width and height
        ' typed in the boxes are used.
        If Loading AndAlso IO.File.Exists(currentProj.ImagePath.FullName & "\" & Me.Theme.Gauge(False)) Then
            Dim bInactive As New Bitmap(currentProj.ImagePath.FullName & "\" & Me.Theme.Gauge(False))
            If Me.Theme.Gauge(False).Contains("@2x.") Then
                Me.Theme.IsRetina = True
            Else
                Me.Theme.IsRetina = False
            End If
            ' Images named with "@2x." are stored at double size, so a 200x80 bitmap gives a
            ' 100x40 theme.
            If Me.Theme.IsRetina Then
                txtWidth.Text = CInt(bInactive.Width / 2)
                txtHeight.Text = CInt(bInactive.Height / 2)
                Me.Theme.ThemeWidth = (bInactive.Width / 2)
                Me.Theme.ThemeHeight = (bInactive.Height / 2)
            Else
                txtWidth.Text = (bInactive.Width)
                txtHeight.Text = (bInactive.Height)
                Me.Theme.ThemeWidth = bInactive.Width
                Me.Theme.ThemeHeight = bInactive.Height
            End If
            bInactive.Dispose()
        End If
        ' Centres the gauge in the host. For a host 400 wide and a gauge 100 wide, x = 200 - 50 =
        ' 150.
        m_PreviewGauge = New GUIGauge(((PreviewHost.Width / 2) - (txtWidth.Text / 2)), ((PreviewHost.Height / 2) - (txtHeight.Text / 2)), CInt(txtWidth.Text), CInt(txtHeight.Text), 0, Me.Theme)
        m_PreviewGauge.Value = m_Value
        m_PreviewGauge.DrawJoins = False
        ' Clears the list so the preview shows only this gauge.
        CommonCode.PreviewWPF.GraphicsList.Clear()
        CommonCode.PreviewWPF.GraphicsList.Add(m_PreviewGauge)
        m_PreviewGauge.gaugeThemed = False
        m_PreviewGauge.RedrawGauge()
        CommonCode.PreviewWPF.InvalidateArrange()
        m_Initialized = True
    End Sub

    Private Sub chkPreviewMode_CheckedChanged(sender As Object, e As EventArgs)
        LoadTheme()
    End Sub

    Private Sub btnBGImage_Click(sender As Object, e As EventArgs) Handles btnActive.Click, btnInactive.Click

        Dim active As Boolean = False

        ' Both image buttons share this handler, and the sender's name selects the active or
        ' inactive slot.
        If sender.Name = "btnActive" Then active = True

        dlgFile.InitialDirectory = currentProj.ImagePath.FullName
        If dlgFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim rPath As String
            Dim fp As IO.FileInfo = New IO.FileInfo(dlgFile.FileName)
            ' A file from outside the project's image folder is copied in. If a file of the same
            ' name is already there, the handler stops rather than overwrite it.
            If Not IsInFolder(fp.DirectoryName, currentProj.ImagePath.FullName) Then
                If Not IO.Directory.Exists(currentProj.ImagePath.FullName) Then
                    IO.Directory.CreateDirectory(currentProj.ImagePath.FullName)
                End If
                If Not IO.File.Exists(currentProj.ImagePath.FullName & "\" & fp.Name) Then
                    IO.File.Copy(fp.FullName, currentProj.ImagePath.FullName & "\" & fp.Name, False)
                    fp = New IO.FileInfo(currentProj.ImagePath.FullName & "\" & fp.Name)
                Else
                    MsgBox("A file named '" & fp.Name & "' already exists in the current project's asset folder.")
                    Exit Sub
                End If
            End If
            rPath = fp.DirectoryName.Remove(0, currentProj.ImagePath.FullName.Length)
            If rPath = "" Then
                Me.Theme.Gauge(active) = fp.Name
            Else
                rPath = rPath.Substring(1)
                Me.Theme.Gauge(active) = rPath & "\" & fp.Name
            End If
            ' Loading is True so that the size is re-read from the new inactive image.
            LoadTheme(True)
        End If
    End Sub

    Private Sub ThemeTextChanged(sender As Object, e As EventArgs) Handles valPreview.Scroll, txtHeight.TextChanged, txtWidth.TextChanged
        If m_Initialized Then
            Select Case sender.name
                Case "txtWidth", "txtHeight"
                    ' Empty or zero input becomes "1". That text is selected, so the next digit
                    ' typed replaces it.
                    If sender.Text = "" OrElse Integer.Parse(sender.Text) < 1 Then
                        sender.Text = "1"
                        sender.SelectionStart = 0
                        sender.SelectionLength = 1
                    End If
            End Select
            Select Case sender.name
                Case "valPreview"
                    m_Value = valPreview.Value
            End Select
            LoadTheme()
        End If
    End Sub

    Private Sub txtName_TextChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged
        ' Reassigning the text raises this handler again, and the second pass finds the text
        ' already clean.
        If Not txtName.Text = MakeAlphaNumeric(txtName.Text) Then
            txtName.Text = MakeAlphaNumeric(txtName.Text)
        End If
        Me.Theme.Name = txtName.Text
        ' OK stays disabled while another theme in the project has the typed name, unless it is
        ' the name the theme had at load.
        If currentProj.GetTheme(txtName.Text) IsNot Nothing And Not m_OriginalName = txtName.Text Then
            OK_Button.Enabled = False
        Else
            OK_Button.Enabled = True
        End If
    End Sub

    Private Sub ThemeName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtName.KeyPress
        ' Blocks any key that MakeAlphaNumeric would strip, except backspace.
        If MakeAlphaNumeric(e.KeyChar) = "" AndAlso e.KeyChar <> Chr(Keys.Back) AndAlso e.KeyChar <> "DEL" Then e.Handled = True
    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHeight.KeyPress, txtWidth.KeyPress
        If e.KeyChar < "0" OrElse e.KeyChar > "9" Then
            ' Permit the backspace key and delete
            If e.KeyChar <> Chr(Keys.Back) AndAlso e.KeyChar <> "DEL" Then
                ' Decline the character
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub btnInactiveClear_Click(sender As Object, e As EventArgs) Handles btnInactiveClear.Click
        ' Loading is not passed, so the current size is kept after the image slot is cleared.
        Me.Theme.Gauge(False) = Nothing
        LoadTheme()
    End Sub

    Private Sub btnActiveClear_Click(sender As Object, e As EventArgs) Handles btnActiveClear.Click
        Me.Theme.Gauge(True) = Nothing
        LoadTheme()
    End Sub

    Private Sub ThemeGaugeForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resize can fire before a theme exists. A rebuild here re-centres the gauge in the
        ' resized host.
        If Me.Theme IsNot Nothing Then LoadTheme()
    End Sub

End Class
