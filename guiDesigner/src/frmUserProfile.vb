''' <summary>
''' Checks the user's email and token against the remote API and saves them to application settings
''' only if the server answers 200 OK. The form closes with an OK result on success and stays open
''' for another try on failure. A separate button opens the vendor's account profile page in the
''' browser.
''' </summary>
Public Class frmUserProfile

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click

        ' If either field is empty, the user is shown a prompt and focus moves to the email box,
        ' so no request is sent and no settings change.
        If txtEmail.Text = "" Or txtToken.Text = "" Then
            MsgBox("Please enter your login details first.")
            txtEmail.Focus()
            txtEmail.SelectAll()
            Exit Sub
        End If
        ' The button is relabelled and disabled for the call; both exits below put it back.
        OK_Button.Text = "Authenticating..."
        OK_Button.Enabled = False
        Dim response = API.Methods.Authenticate(txtEmail.Text, txtToken.Text)
        If response.StatusCode = Net.HttpStatusCode.OK Then
            ' Settings are written only on success, so a failed attempt keeps the previously
            ' stored credentials.
            My.Settings.UserEmail = txtEmail.Text
            My.Settings.UserToken = txtToken.Text
            ' The greeting uses the first name, then the company name, then a plain thank-you.
            If Not response.Data.first_name = "" Then
                MsgBox("Thank you, " & response.Data.first_name & "! You have been authenticated.")
            ElseIf Not response.Data.company_name = "" Then
                MsgBox("Thank you, " & response.Data.company_name & "! You have been authenticated.")
            Else
                MsgBox("Thank you! You have been authenticated.")
            End If
        Else
            MsgBox("User credentials were invalid. Please check your details and try again.")
            OK_Button.Text = "Save Details"
            OK_Button.Enabled = True
            ' The status code and raw response body go to the log; the early exit keeps the dialog
            ' open.
            WriteToLog("User Auth Failed: " & response.StatusCode & " - " & response.Content, True)
            Exit Sub
        End If
        OK_Button.Text = "Save Details"
        OK_Button.Enabled = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Process.Start("http://www.vendor.example/myaccount/profile")
    End Sub

End Class
