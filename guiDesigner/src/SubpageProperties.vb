''' <summary>
''' Edits the name, size, clip flag and background theme of the Subpage object stored through
''' SubpageObject, in a dialog that closes with OK or Cancel. Setting SubpageObject stores the
''' result of ShallowClone, so the control handlers change that stored object rather than the value
''' passed in. On Load the starting name is captured and LoadSubpage fills the controls while
''' m_Initialized is False, so change handlers ignore the filling. Afterwards each edit is written
''' straight into the object, and OK is enabled only for a non-blank name that doesn't clash with
''' another subpage or portrait page.
''' </summary>
Public Class SubpageProperties
    Private m_SubpageObject As Subpage
    Private currentProj As Project
    Private m_Initialized As Boolean = False
    ''' <summary>
    ''' Name at load time, kept so that retyping the subpage's own name is not treated as a clash.
    ''' </summary>
    Private m_OriginalName As String

    Public Property SubpageObject As Subpage
        Get
            Return m_SubpageObject
        End Get
        Set(value As Subpage)
            m_SubpageObject = CType(value.ShallowClone(), Subpage)
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SubpageProperties_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Must be set before any name edit, because the clash check in Obj_TextChanged uses
        ' currentProj.
        currentProj = CommonCode.currentProject
        m_OriginalName = SubpageObject.Name
        LoadSubpage()
    End Sub

    Private Sub LoadSubpage()
        ' Setting the controls' Text raises TextChanged, and this flag makes that handler skip
        ' writing back or toggling OK while filling.
        m_Initialized = False
        txtSubpageName.Text = SubpageObject.Name
        txtW.Text = SubpageObject.Width
        txtH.Text = SubpageObject.Height
        chkClip.Checked = SubpageObject.Clip

        Dim obj As Theme
        cboTheme.Items.Clear()

        cboTheme.Items.Add("None")
        ' Stays selected unless a background theme below matches the subpage's current theme.
        cboTheme.SelectedItem = "None"

        For Each obj In SubpageObject.GetProject().ThemeList
            If obj.Type = "background" Then
                cboTheme.Items.Add(obj.Name)

                ' The theme is read from the project's subpage with this name, not from the stored
                ' object.
                If SubpageObject.GetProject().GetSubpage(SubpageObject.Name).Theme IsNot Nothing AndAlso obj.Name = SubpageObject.GetProject().GetSubpage(SubpageObject.Name).Theme.Name Then
                    cboTheme.SelectedItem = obj.Name
                End If
            End If
        Next

        m_Initialized = True
    End Sub

    Private Sub Obj_TextChanged(sender As Object, e As EventArgs) Handles txtSubpageName.TextChanged, txtW.TextChanged, txtH.TextChanged
        If m_Initialized Then
            Select Case sender.name
                Case Is = "txtW", "txtH"
                    ' An emptied size box becomes "0" with the zero selected, so the next digit
                    ' replaces it: clearing "640" then typing 3 gives "3". Setting Text re-enters
                    ' this handler with "0", which is not empty.
                    If sender.Text = "" Then
                        sender.Text = "0"
                        sender.SelectionStart = 0
                        sender.SelectionLength = 1
                    End If
            End Select

            Select Case sender.name
                Case Is = "txtW"
                    ' Relies on Visual Basic's implicit conversion of the text to the Width
                    ' property's type.
                    SubpageObject.Width = sender.Text
                Case "txtH"
                    SubpageObject.Height = sender.Text
                Case Is = "txtSubpageName"
                    'If the new subpage name clashes with any other subpage, portrait, then don't let them
                    'OK the change. 
                    If txtSubpageName.Text.Trim = "" Then
                        OK_Button.Enabled = False
                        ' A blank name keeps OK disabled and leaves the object's name unchanged.
                        Exit Select
                    Else
                        OK_Button.Enabled = True
                    End If

                    ' The object receives the alphanumeric form, but the clash checks below use
                    ' the raw text.
                    SubpageObject.Name = MakeAlphaNumeric(txtSubpageName.Text)
                    ' If the original name was "menu", typing "menu" finds the subpage itself and
                    ' stays allowed, while another existing name disables OK.
                    If currentProj.GetSubpage(txtSubpageName.Text) IsNot Nothing Or currentProj.GetPage(txtSubpageName.Text, "portrait") IsNot Nothing Then
                        'There is a matching page/subpage name. Check if it's the same one we started with
                        If m_OriginalName <> txtSubpageName.Text Then
                            'the new name has picked up a clash with another object. Disable the OK button
                            OK_Button.Enabled = False
                        Else
                            'it's ok
                            OK_Button.Enabled = True
                        End If
                    Else
                        'no other object, it's ok
                        OK_Button.Enabled = True
                    End If
            End Select
        End If
    End Sub

    Private Sub NumericTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtW.KeyPress, txtH.KeyPress
        ' Only digits and Backspace reach the box; any other key is marked handled so it is not
        ' inserted.
        If e.KeyChar < "0" OrElse e.KeyChar > "9" Then
            If e.KeyChar <> Chr(Keys.Back) AndAlso e.KeyChar <> "DEL" Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub btnFit_Click(sender As Object, e As EventArgs) Handles btnFit.Click
        Dim w As Integer
        Dim h As Integer

        ' Takes the furthest right and bottom edges over the contained items; an item without X,
        ' Y, Width or Height throws and is skipped. Items at X 10 Width 100 and X 50 Width 30 give
        ' w = 110.
        For Each obj As Object In SubpageObject.Order
            Try
                If obj.X + obj.Width > w Then w = obj.X + obj.Width
                If obj.Y + obj.Height > h Then h = obj.Y + obj.Height
            Catch ex As Exception
            End Try
        Next

        ' Writing the boxes raises TextChanged, which stores the new size in the object.
        If w > 0 And h > 0 Then
            txtW.Text = w
            txtH.Text = h
        End If
    End Sub

    Private Sub chkClip_CheckedChanged(sender As Object, e As EventArgs) Handles chkClip.CheckedChanged
        If m_Initialized Then
            SubpageObject.Clip = chkClip.Checked
        End If
    End Sub

    Private Sub btnSwap_Click(sender As Object, e As EventArgs) Handles btnSwap.Click
        ' Each assignment raises TextChanged, so the object's width and height are swapped too.
        Dim W As String = txtW.Text

        txtW.Text = txtH.Text
        txtH.Text = W
    End Sub

    Private Sub btnFullscreen_Click(sender As Object, e As EventArgs) Handles btnFullscreen.Click
        ' Uses the project's portrait dimensions.
        txtW.Text = currentProj.Width("portrait")
        txtH.Text = currentProj.Height("portrait")
    End Sub
End Class
