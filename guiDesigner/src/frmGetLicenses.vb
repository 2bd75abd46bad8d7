''' <summary>
''' Dialog that lists the user's licensed devices in a grid, with each row checked at first. On load
''' it calls API.Methods.Authenticate, and if the result is not OK it prompts for credentials
''' through frmUserProfile, prefilled from saved settings. Column 0 holds each row's check state,
''' which chkAll and btnToggle change.
''' </summary>
Public Class frmGetLicenses
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmGetLicenses_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Authentication
        Dim responseAuth = API.Methods.Authenticate(Nothing, Nothing)
        ' Any status other than OK triggers the credential prompt.
        If responseAuth.StatusCode <> Net.HttpStatusCode.OK Then
            MsgBox("Before you can get a list of your licensed devices, you must enter your login credentials")
            'Authentication Form
            Dim frm As New frmUserProfile
            frm.txtEmail.Text = My.Settings.UserEmail
            frm.txtToken.Text = My.Settings.UserToken
            ' Only Cancel stops here; any other result goes on to fetch devices without checking
            ' authentication again.
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                Me.Close()
                Return
            End If
        End If

        'Get Licensed Device List
        Dim response = API.Methods.DevicesLicensed(Nothing, Nothing)
        ' Clearing first leaves only this fetch's rows in the grid.
        dgvDevices.Rows.Clear()
        For Each dvc As API.DeviceLicensed In response.Data
            dgvDevices.Rows.Add(True, dvc.device_name, dvc.uuid, dvc.reg_code)
        Next
    End Sub

    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        For Each row As DataGridViewRow In dgvDevices.Rows
            row.Cells(0).Value = chkAll.Checked
        Next
    End Sub

    Private Sub btnToggle_Click(sender As Object, e As EventArgs) Handles btnToggle.Click
        For Each row As DataGridViewRow In dgvDevices.SelectedRows
            ' This flips only the selected rows and leaves chkAll as it was.
            row.Cells(0).Value = Not row.Cells(0).Value
        Next
    End Sub
End Class
