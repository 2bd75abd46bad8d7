' Edits the tags of either one GUIObject or one Page, as chosen by ChangeObject, which records the
' starting tags in oldTags and fills the text box through RefreshTags. Keystrokes are limited to
' word characters, whitespace and commas. When the box or form loses focus, or the form hides,
' SaveTags writes the text back and raises UpdatePageNode for pages. It takes a project snapshot
' only when the text differs from oldTags. IntegerTypeConverter wraps Int32 parsing so a bad
' number shows a message instead of throwing.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Public Class IntegerTypeConverter
    Inherits Int32Converter
    ''' <summary>
    ''' True only while the message box is open, so a conversion that runs during that modal call
    ''' does not open a second box.
    ''' </summary>
    Private bMsgboxIsVisible As Boolean = False
    Public Overrides Function ConvertFrom(context As ITypeDescriptorContext,
      culture As Globalization.CultureInfo, value As Object) As Object
        Try
            Return MyBase.ConvertFrom(context, culture, value)
        Catch ex As Exception
            If Not bMsgboxIsVisible Then
                bMsgboxIsVisible = True
                MsgBox("Invalid number value: " & value)
            End If
            bMsgboxIsVisible = False
            ' Falls back to the value read through the context's property descriptor, so the
            ' invalid text is dropped rather than raising an error.
            Return context.PropertyDescriptor.GetValue(Me)
        End Try
    End Function
End Class


Public Class frmTags
    Public theObject As GUIObject
    Public thePage As Page
    Public EditingPage As Boolean = False
    Public ChangesMade As Boolean = False
    Public oldTags As String
    Public Event UpdatePageNode(thePage As Page)
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Change the active GUIObject
    ''' </summary>
    ''' <param name="guiObj">The GUIObject</param>
    ''' <param name="pageObj">The Page</param>
    Public Sub ChangeObject(Optional guiObj As GUIObject = Nothing, Optional pageObj As Page = Nothing)
        ' Cleared first so a selection without tags compares against an empty string when saving.
        oldTags = ""

        'Are we working on a PAGE or an OBJECT?
        If guiObj IsNot Nothing Then
            EditingPage = False
            theObject = guiObj
            thePage = Nothing

            'Get old tags
            oldTags = guiObj.Clone.Tags

            'Update the object's name 

            'Dont use object's .ToString since GUISubpage has pre-determined page name 
            'compared to GUIObjects where we can set the name. 
            If TypeOf guiObj Is GUISubpage Then
                lblTagObject.Text = CType(guiObj, GUISubpage).Subpage.Name & " (Subpage Reference)"
            Else
                ' Drops everything up to the first period plus the three characters after it; with
                ' no period, IndexOf gives -1, so only the first three characters are dropped.
                lblTagObject.Text = guiObj.ToString.Substring(guiObj.ToString.IndexOf(".") + 4)
            End If
            txtTags.Enabled = True

        ElseIf pageObj IsNot Nothing Then
            EditingPage = True
            theObject = Nothing
            thePage = pageObj

            'Get old tags
            If thePage.Tags <> "" Then
                oldTags = pageObj.Clone().Tags
            End If

            'Don't use page.tostring since it doesn't seem to work 
            'for subpages.
            If TypeOf pageObj Is Subpage Then
                lblTagObject.Text = pageObj.Name & " (Subpage)"
            Else
                lblTagObject.Text = pageObj.Name & " (Page)"
            End If
            txtTags.Enabled = True

        Else
            lblTagObject.Text = "No object selected"
            EditingPage = False
            thePage = Nothing
            theObject = Nothing
            'Disable textbox control if no object has been selected
            txtTags.Enabled = False
            ' Leaves before RefreshTags, so the disabled box keeps whatever text it had.
            Exit Sub
        End If

        RefreshTags()
    End Sub

    ''' <summary>
    ''' Change object's tags
    ''' </summary>
    Public Property Tags As String
        Get
            ' Returns Nothing when neither a page nor an object is selected.
            If EditingPage AndAlso thePage IsNot Nothing Then
                Return thePage.Tags
            ElseIf theObject IsNot Nothing Then
                Return theObject.Tags
            End If
            Return Nothing
        End Get
        Set(value As String)
            If EditingPage Then
                thePage.Tags = value
            Else
                theObject.Tags = value
            End If
        End Set
    End Property

    Private Sub frmTags_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshTags()
    End Sub

    Public Sub RefreshTags()
        ' Without a project there is no tag list, so the box is left untouched.
        If currentProject Is Nothing Then Exit Sub
        If EditingPage Then
            txtTags.Text = thePage.Tags
        ElseIf theObject IsNot Nothing Then
            txtTags.Text = theObject.Tags
        End If
        txtTags.Values = currentProject.Tags.ToArray
    End Sub

    Private Sub Tag_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTags.KeyPress
        ' Tests the single typed character: letters, digits, underscore, any whitespace or a comma
        ' pass.
        Dim isAlpha = Regex.IsMatch(e.KeyChar, "[\w\s,]")

        ' And binds tighter than Or, so a key is blocked if it is a non-control character failing
        ' the pattern, or a tab or line break. Those pass the pattern as whitespace, which is why
        ' they are rejected separately.
        If Not Char.IsControl(e.KeyChar) And Not isAlpha Or e.KeyChar = vbTab Or e.KeyChar = ControlChars.CrLf Or e.KeyChar = vbLf Or e.KeyChar = vbCr Or e.KeyChar = vbCrLf Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtTags_Enter(sender As Object, e As EventArgs) Handles txtTags.Click, txtTags.Enter
        FlashObject()
    End Sub
    ''' <summary>
    ''' Saving here means tags are kept whenever focus moves away, not only on closing.
    ''' </summary>
    Private Sub txtTags_Leave(sender As Object, e As EventArgs) Handles txtTags.Leave, Me.Leave, Me.Deactivate
        FlashObject(False)
        SaveTags()
    End Sub
    Private Sub frmTags_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The object's border stays highlighted while the form is shown.
        FlashObject(Me.Visible)

        If Not Visible Then
            SaveTags()
        End If
    End Sub

    Public Sub FlashObject(Optional state As Boolean = True)
        If Not EditingPage AndAlso theObject IsNot Nothing Then
            theObject.DrawBorder = state
        End If
    End Sub
    Public Sub SaveTags()
        If Not EditingPage AndAlso theObject IsNot Nothing Then
            theObject.Tags = txtTags.Text
            theObject.UpdateUI()
        ElseIf EditingPage AndAlso thePage IsNot Nothing Then
            thePage.Tags = txtTags.Text
            If thePage.Orientation <> "" Then
                ' Orientation pages come in pairs: tags set on the "portrait" page are copied to
                ' the same-named "landscape" page, and any other orientation copies to "portrait".
                currentProject.GetPage(thePage.Name, IIf(thePage.Orientation = "portrait", "landscape", "portrait")).Tags = txtTags.Text
            End If
            RaiseEvent UpdatePageNode(thePage)
        End If
        txtTags.ResetListBox()

        ' Only save a snapshot if we have modified the object's tags. 
        If (theObject IsNot Nothing OrElse thePage IsNot Nothing) AndAlso oldTags <> txtTags.Text Then
            currentProject.SaveSnapshot("Edited object tags")
            oldTags = txtTags.Text
        End If
    End Sub
End Class
