' Tests a regular expression, typed or picked in a combo box, against sample text and lists the
' capture groups of the first match in a grid. UpdateFeedbackList runs on load and fills the combo
' box with the feedback values of each system in currentProject. CompareRegex rebuilds the grid
' and status label whenever the test text changes or the regex is picked or typed. A pattern that
' throws is reported in the status label and not raised further.
Imports System.Text.RegularExpressions

Public Class frmRegexTester

    Private Sub frmRegexTester_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.UpdateFeedbackList()
    End Sub

    Public Sub UpdateFeedbackList()
        If (Not currentProject Is Nothing) Then
            ' A missing selection gives Nothing here, which VB treats as equal to "", so the
            ' restore step below is skipped.
            Dim selectedfeedback As String = cboRegex.SelectedItem

            cboRegex.Items.Clear()
            For Each sys As QuameDex.JSONSystem In currentProject.SystemList
                For Each fb As QuameDex.SystemFeedback In sys.Feedback
                    cboRegex.Items.Add(fb.Value)
                Next
            Next

            ' Retain the selected value if possible
            If (Not selectedfeedback = "") Then
                If cboRegex.Items.Contains(selectedfeedback) Then
                    cboRegex.SelectedItem = selectedfeedback
                Else
                    ' A value no longer in the list is kept as free text in the editable box.
                    cboRegex.Text = selectedfeedback
                End If
            End If
        Else
            cboRegex.Items.Clear()
        End If
    End Sub

    Private Sub txtTestData_TextChanged(sender As Object, e As EventArgs) Handles txtTestData.TextChanged
        CompareRegex()
    End Sub

    Public Sub CompareRegex()
        gridMatches.Rows.Clear()

        If Not (cboRegex.Text = "") AndAlso Not (txtTestData.Text = "") Then
            ' Test and see if regex is valid
            Try
                ' The pattern is evaluated a second time by Match to get the groups of the first
                ' match.
                If Regex.IsMatch(txtTestData.Text, cboRegex.Text) Then ' Returns true if regex OK and matched string
                    Dim mymatch As Match = Regex.Match(txtTestData.Text, cboRegex.Text)

                    ' Start loop with Groups(1) as Groups(0) will always be the full string
                    Dim groupnum As Integer = 0
                    ' groupnum counts Groups(0) too, so "(\d+)-(\d+)" on "12-34" adds rows
                    ' (1,"12") and (2,"34").
                    For Each matchgroup As Group In mymatch.Groups
                        If groupnum > 0 Then
                            gridMatches.Rows.Add(groupnum, matchgroup.Value)
                        End If
                        groupnum += 1
                    Next
                    ' A pattern with no capture groups has only Groups(0), so the full match
                    ' is shown instead.
                    If mymatch.Groups.Count <= 1 Then
                        gridMatches.Rows.Add(0, mymatch.Value)
                        lblStatus.Text = "Match found."
                    Else
                        lblStatus.Text = CStr(mymatch.Groups.Count - 1) & " capture group(s) found."
                    End If
                Else
                    gridMatches.Rows.Add(0, "No matches for regex found in the test data.")
                    lblStatus.Text = "No match found."
                End If
            Catch ex As Exception
                ' Any exception lands here, including an unparsable pattern, and the grid stays
                ' empty.
                lblStatus.Text = "Regex is invalid."
            End Try
        Else
            lblStatus.Text = "Start by entering both regex and test data..."
        End If
    End Sub

    Private Sub cboRegex_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRegex.SelectedIndexChanged
        CompareRegex()
    End Sub

    Private Sub cboRegex_TextUpdate(sender As Object, e As EventArgs) Handles cboRegex.TextUpdate
        ' Typing fires TextUpdate but not SelectedIndexChanged, so both events are handled.
        CompareRegex()
    End Sub

End Class
