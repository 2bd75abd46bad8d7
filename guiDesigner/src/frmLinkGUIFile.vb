' Dialog that explains how to link a button to another GUI project file and reports the user's
' choice through DialogResult. OK and Cancel each set the result before closing, so a caller
' showing it modally can tell which was pressed. The load handler fills the info label with
' guidance text built at run time.
Imports System.Windows.Forms

Public Class frmLinkGUIFile

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting the result before Close lets a modal caller see OK instead of the default
        ' Cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmLinkGUIFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The product name is read from assembly info at run time, so the text follows the built
        ' application's name.
        lblInfo.Text =
            "You can link a button to another GUI Project by browsing for the *.gui file below." & Environment.NewLine &
            "When using the " & My.Application.Info.ProductName & " Upload Service, All GUI Files being linked must be stored within the same directory on your PC." & Environment.NewLine &
            "You can alternatively upload via any webserver and set the file path to the URL of the GUI File, replacing http:// with cf://" & Environment.NewLine &
            "The cf:// designates that the button press should load the new GUI File, otherwise the link will simply be opened in a web browser (Safari on iPhone)." & Environment.NewLine &
            ""
    End Sub
End Class
