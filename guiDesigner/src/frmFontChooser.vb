''' <summary>
''' Fills three linked combo boxes (platform, then font family, then style) from the `DeviceFonts`
''' XML, so each choice narrows the next list. `LoadFonts` adds the platforms and selects the first
''' one. That selection fires the platform handler, which fills the families and selects the first;
''' that in turn fills the styles and selects the first. Choosing a style shows its phone and tablet
''' attributes and copies the style element's inner text into `SelectedFont`. The OK and Cancel
''' buttons only set `DialogResult` and close the form.
''' </summary>
Public Class frmFontChooser

    ''' <summary>
    ''' Stays empty until a matching style node is found, so callers should check it after OK.
    ''' </summary>
    Public SelectedFont As String = ""

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub LoadFonts()

        ' Runs only while the platform list is empty, so later calls keep the earlier lists and
        ' selections.
        If Me.cboPlatform.Items.Count = 0 Then
            Me.cboPlatform.Items.Clear()
            Me.cboFamily.Enabled = False
            Me.cboStyle.Enabled = False
            For Each p As Xml.XmlElement In DeviceFonts.SelectNodes("//platform")
                Me.cboPlatform.Items.Add(p.Attributes("name").Value)
            Next
            ' Starts the platform, family and style cascade, and needs at least one platform node
            ' to be present.
            Me.cboPlatform.SelectedIndex = 0
        End If

    End Sub

    Private Sub frmFontChooser_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Only warns the user; the form still opens, and the handlers below dereference
        ' `DeviceFonts`.
        If DeviceFonts Is Nothing Then
            MsgBox("The Fonts List could not be loaded.")
            Exit Sub
        End If

    End Sub

    ' Quotes a value as an XPath string literal, also when it contains quote characters.
    Private Shared Function XPathLiteral(ByVal value As Object) As String
        Dim s As String = CStr(value)
        If Not s.Contains("'") Then
            Return "'" & s & "'"
        End If
        If Not s.Contains("""") Then
            Return """" & s & """"
        End If
        ' For `It's "x"`, this gives `concat('It',"'",'s "x"')`.
        Return "concat('" & s.Replace("'", "',""'"",'") & "')"
    End Function

    Private Sub cboPlatform_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPlatform.SelectedIndexChanged

        Me.cboFamily.Items.Clear()
        Me.cboStyle.Items.Clear()

        For Each f As Xml.XmlElement In DeviceFonts.SelectNodes("//platform[@name=" & XPathLiteral(Me.cboPlatform.SelectedItem) & "]/font")
            Me.cboFamily.Items.Add(f.Attributes("name").Value)
        Next
        Me.cboFamily.SelectedIndex = 0
        Me.cboFamily.Enabled = True

    End Sub

    Private Sub cboFamily_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFamily.SelectedIndexChanged

        Me.cboStyle.Items.Clear()

        For Each f As Xml.XmlElement In DeviceFonts.SelectNodes("//platform[@name=" & XPathLiteral(Me.cboPlatform.SelectedItem) & "]/font[@name=" & XPathLiteral(Me.cboFamily.SelectedItem) & "]/style")
            Me.cboStyle.Items.Add(f.Attributes("name").Value)
        Next
        Me.cboStyle.SelectedIndex = 0
        Me.cboStyle.Enabled = True

    End Sub

    Private Sub cboStyle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboStyle.SelectedIndexChanged

        Try

            Dim sstRO As Xml.XmlElement = DeviceFonts.SelectSingleNode("//platform[@name=" & XPathLiteral(Me.cboPlatform.SelectedItem) & "]/font[@name=" & XPathLiteral(Me.cboFamily.SelectedItem) & "]/style[@name=" & XPathLiteral(Me.cboStyle.SelectedItem) & "]")

            If Not sstRO Is Nothing Then
                lblVersionsInfo.Text = "Phone: " & sstRO.Attributes("phone").Value & ", Tablet: " & sstRO.Attributes("tablet").Value
                Me.SelectedFont = sstRO.InnerText
            End If
        Catch ex As Exception
            WriteToLog("FONT CHOOSER ERROR: " & ex.ToString, True)
        End Try
    End Sub

End Class
