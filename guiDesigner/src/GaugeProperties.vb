''' <summary>
''' Modal dialog that edits a gauge's theme, position, size, join, preview value and invert flag,
''' showing the result in a WPF preview hosted on the form. Each edit writes straight into the Gauge
''' property's object and then calls LoadTheme, which refills every control and rebuilds a centred
''' preview gauge in the shared CommonCode.PreviewWPF. m_Initialized is cleared while LoadTheme
''' fills controls, so the change events this fires are ignored. The caller assigns Gauge before
''' showing the form and reads it back after OK.
''' </summary>
Public Class GaugeProperties

    ''' <summary>
    ''' Set to a new gauge by each LoadTheme call and used only while that call draws it.
    ''' </summary>
    Private m_Gauge As guiDesigner.GUIGauge
    Private m_PreviewGauge As guiDesigner.GUIGauge

    ''' <summary>
    ''' False while LoadTheme fills the controls, and before the first load, so change handlers
    ''' don't write back or call LoadTheme again.
    ''' </summary>
    Private m_Initialized As Boolean = False
    Public Property Gauge() As guiDesigner.GUIGauge
        Get
            Return m_Gauge
        End Get
        Set(ByVal value As guiDesigner.GUIGauge)
            ' The getter returns what Clone gives back, not the object that was assigned, and all
            ' edits go to that object.
            m_Gauge = value.Clone
        End Set
    End Property

    Private Sub GaugeProperties_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Detaches the shared preview from this form's host, because a WPF element can have only
        ' one parent.
        PreviewHost.Child = Nothing
    End Sub

    'Handles OK button being clicked
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    'Handles Cancel button being clicked
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    'Handles form being loaded
    Private Sub GaugeProperties_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Frig WPF transparent background
        CommonCode.PreviewWPF.Background = Windows.Media.Brushes.Transparent
        PreviewHost.Child = CommonCode.PreviewWPF
        LoadTheme()
    End Sub

    'Updates the theme combobox
    Private Sub LoadTheme()
        ' Filling the combo box and text boxes below raises their change events, and this flag
        ' makes those handlers do nothing.
        m_Initialized = False
        cboTheme.Items.Clear()
        'Retrieving themes from project and display in ComboBox
        For Each selectTheme As Theme In CommonCode.currentProject.ThemeList
            If selectTheme.Type = "gauge" Then
                cboTheme.Items.Add(selectTheme.Name)
                ' If the gauge has no theme, nothing is selected in the combo box.
                If Me.Gauge.Theme IsNot Nothing Then
                    If selectTheme.Name = Me.Gauge.Theme.Name Then cboTheme.SelectedItem = selectTheme.Name
                End If
            End If
        Next

        txtJoin.Text = Me.Gauge.Join
        txtX.Text = Me.Gauge.X
        txtY.Text = Me.Gauge.Y
        txtW.Text = Me.Gauge.Width
        txtH.Text = Me.Gauge.Height
        valPreview.Value = Me.Gauge.Value
        chkInvert.Checked = Me.Gauge.Invert

        'Populate preview gauge
        m_PreviewGauge = New guiDesigner.GUIGauge((PreviewHost.Width / 2) - (Me.Gauge.Width / 2), (PreviewHost.Height / 2) - (Me.Gauge.Height / 2), Me.Gauge.Width, Me.Gauge.Height, 0, Me.Gauge.Theme)
        m_PreviewGauge.Value = valPreview.Value
        m_PreviewGauge.Invert = Me.Gauge.Invert
        ' The preview doesn't draw joins.
        m_PreviewGauge.DrawJoins = False

        'Add preview gauge to the WPFPreview object
        CommonCode.PreviewWPF.GraphicsList.Clear()
        CommonCode.PreviewWPF.GraphicsList.Add(m_PreviewGauge)

        'The background colour is empty until the first time the window is resized, so set the background now
        m_PreviewGauge.RedrawGauge()
        CommonCode.PreviewWPF.InvalidateArrange()
        m_PreviewGauge = Nothing
        m_Initialized = True
    End Sub

    Private Sub Obj_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtX.TextChanged, txtY.TextChanged, txtW.TextChanged, txtH.TextChanged, txtJoin.TextChanged, valPreview.Scroll
        If m_Initialized = True Then
            If (sender.name = "txtX" OrElse sender.name = "txtY" OrElse sender.name = "txtW" OrElse sender.name = "txtH" OrElse sender.name = "txtJoin") Then
                ' Empty text becomes "0" with that digit selected, so the next key typed replaces
                ' it.
                If sender.Text = "" Then
                    sender.Text = "0"
                    sender.SelectionStart = 0
                    sender.SelectionLength = 1
                End If
                ' A lone minus sign is not yet a number, so it isn't stored until a digit follows.
                If sender.Text = "-" Then Exit Sub
            End If
            Select Case sender.name
                Case "txtX"
                    Me.Gauge.X = sender.Text
                Case "txtY"
                    Me.Gauge.Y = sender.Text
                Case "txtW"
                    Me.Gauge.Width = sender.Text
                Case "txtH"
                    Me.Gauge.Height = sender.Text
                Case "txtJoin"
                    Me.Gauge.Join = sender.Text
                Case "valPreview"
                    Me.Gauge.Value = valPreview.Value
            End Select
            ' Rebuilds the preview and refills the controls from the updated gauge.
            LoadTheme()
        End If
    End Sub

    'Handles a theme being changed via Combobox
    Private Sub cboTheme_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboTheme.SelectedIndexChanged
        If m_Initialized = True Then
            ' Looks up the theme object by the name selected in the combo box.
            Me.Gauge.Theme = CommonCode.currentProject.GetTheme(cboTheme.SelectedItem)
            LoadTheme()
        End If
    End Sub

    Private Sub GaugeProperties_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        ' Resize can fire before Gauge has been assigned, and LoadTheme reads Gauge, so it is
        ' skipped then.
        If Me.Gauge IsNot Nothing Then LoadTheme()
    End Sub

    Private Sub chkInvert_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkInvert.CheckedChanged
        If m_Initialized = True Then
            Me.Gauge.Invert = chkInvert.Checked
            LoadTheme()
        End If
    End Sub

    Private Sub NumericTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtW.KeyPress, txtH.KeyPress, txtJoin.KeyPress
        ' Only digits and backspace get through. Any other key is marked handled, so it is not
        ' typed.
        If e.KeyChar < "0" OrElse e.KeyChar > "9" Then
            If e.KeyChar <> vbBack AndAlso e.KeyChar <> "DEL" Then e.Handled = True
        End If
    End Sub

    Private Sub NegativeNumericTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtY.KeyPress, txtX.KeyPress
        If e.KeyChar < "0" OrElse e.KeyChar > "9" Then
            If e.KeyChar <> vbBack AndAlso e.KeyChar <> "-" AndAlso e.KeyChar <> "DEL" Then e.Handled = True
            ' A minus sign is accepted only when the caret is at the start of the text.
            If e.KeyChar = "-" And sender.SelectionStart <> 0 Then e.Handled = True
            ' A second leading minus is blocked unless a selection is being replaced, e.g. "-5"
            ' fully selected can be overtyped with "-".
            If e.KeyChar = "-" AndAlso sender.SelectionLength = 0 AndAlso sender.Text.StartsWith("-") Then e.Handled = True
        End If
    End Sub

End Class
