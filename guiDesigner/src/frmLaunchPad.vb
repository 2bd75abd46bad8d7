' Packages the open project with the image, sound, video and script files it refers to into a zip
' archive and sends it to a remote service. OK_Button_Click first checks the token and PIN with
' LaunchPadAPI.Methods.Validate and only then calls UploadArchive, which collects the relative
' file names, writes the zip beside the project file and starts Methods.Upload. Upload progress
' and the final result come back through progressHandler_ProgressChanged and a callback. Every
' button change goes through UpdateButtonText, which moves the call to the UI thread when needed.
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports Ionic.Zip
Imports RestSharp
Imports guiDesigner.LaunchPadAPI
Public Class frmLaunchPad

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' All three fields must be filled in; otherwise the user is sent back to the token box and
        ' nothing is contacted.
        If txtToken.Text = "" Or txtPIN.Text = "" Or txtFilename.Text = "" Then
            MsgBox("Please enter your project details first.")
            txtToken.Focus()
            txtToken.SelectAll()
            Return
        End If

        'Validate token and pin code
        UpdateButtonText("Validating...", False)
        OK_Button.Enabled = False
        ' The validation request runs synchronously, so the dialog stays busy until the service
        ' answers.
        Dim response As RestResponse(Of LaunchPadAPI.Response) = LaunchPadAPI.Methods.Validate(txtToken.Text, txtPIN.Text)

        If response.StatusCode = HttpStatusCode.OK Then
            ' Token and PIN go to user settings only after the service has accepted them.
            My.Settings.LaunchPadToken = txtToken.Text
            My.Settings.LaunchPadPincode = txtPIN.Text

            UploadArchive()

        Else
            MsgBox("Project details were invalid. Please check the details and try again. See log for more details.")
            OK_Button.Text = "Upload Project"
            OK_Button.Enabled = True
            ' The status code and response body are logged so the cause of a rejection can be
            ' traced.
            WriteToLog("Project Validation Failed: " & response.StatusCode & " - " & response.Content, True)
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Returning Cancel lets the calling code tell a dismissed dialog apart from a finished
        ' upload.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnLaunchPad_Click(sender As Object, e As EventArgs) Handles btnLaunchPad.Click
        Process.Start("http://launchpad.example/")
    End Sub

    Private Sub UploadArchive()
        'Prompt to save project
        If currentProject.Saved = False Then
            If MsgBox("Your current project has unsaved changes. Would you like to save the project before uploading?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Saving here puts the latest project state on disk before that file is added to
                ' the archive.
                currentProject.Save("", False, False)
            End If
        End If

        UpdateButtonText("Archiving...", False)
        Dim foundFileNames As List(Of String)
        Dim filePath As String = currentProject.FileInfo.DirectoryName & Path.DirectorySeparatorChar & txtFilename.Text
        ' "MyProj" becomes "MyProj.zip" and "MyProj.zip" stays unchanged. The check is
        ' case-sensitive, so "MyProj.ZIP" becomes "MyProj.ZIP.zip".
        If Not filePath.EndsWith(".zip") Then filePath = filePath & ".zip"

        foundFileNames = New List(Of String)

        'Gather all the sound files
        For Each snd As Sound In currentProject.SoundList
            If snd.FileName = "" Then Continue For
            ' The sound's default property is indexed with the image folder path, and the tag
            ' marks the entry as non-image.
            foundFileNames.Add("sound|" & snd(currentProject.ImagePath.FullName))
        Next

        'Gather script files
        For Each script As String In currentProject.Scripts
            ' Scripts given as URLs are skipped, and local scripts are queued only if they exist
            ' in the image folder.
            If (Not script.Contains("://")) Then
                If File.Exists(currentProject.ImagePath.FullName & "\" & script) Then
                    foundFileNames.Add(script)
                End If
            End If
        Next

        'Checks like these may actually be easier as a function in GUIObject... 
        'In VB6, each object type that used images had a function called "checkimages()" (-cimg when condensed)
        'This did it's own thing for each object that required image processing.
        'Theme
        For Each theme In currentProject.ThemeList
            ' The theme type decides which image fields it uses. Gauge themes add both states,
            ' Gauge(False) and Gauge(True).
            Select Case theme.Type
                Case "background"
                    If theme.Background.Filename <> "" Then foundFileNames.Add(theme.Background.Filename)
                Case "button"
                    If theme.ButtonInactive.BGImagePath <> "" Then foundFileNames.Add(theme.ButtonInactive.BGImagePath)
                    If theme.ButtonActive.BGImagePath <> "" Then foundFileNames.Add(theme.ButtonActive.BGImagePath)
                Case "gauge"
                    If theme.Gauge(False) <> "" Then foundFileNames.Add(theme.Gauge(False))
                    If theme.Gauge(True) <> "" Then foundFileNames.Add(theme.Gauge(True))
            End Select
        Next

        'Pages
        For Each pg As Page In currentProject.PageList
            For Each gObj As GUIObject In pg.Order

                ' Each object in the page's Order is matched against the GUI types in turn. Only
                ' buttons, sliders, images and video windows add files.
                If TypeOf gObj Is GUIButton Then
                    Dim tmpObj As GUIButton = gObj
                    If tmpObj.OverlayImagePath(False) <> "" Then foundFileNames.Add(tmpObj.OverlayImagePath(False))
                    If tmpObj.OverlayImagePath(True) <> "" Then foundFileNames.Add(tmpObj.OverlayImagePath(True))
                ElseIf TypeOf (gObj) Is GUISlider Then
                    Dim tmpObj As GUISlider = gObj
                    ' The False-state indicator is queued when that state is not hidden and it has
                    ' either an image path or a themed text object.
                    If tmpObj.Hide(False) = False And (tmpObj.IndicatorImagePath(False) <> "" Or tmpObj.IndicatorTextObj(False).Theme IsNot Nothing) Then foundFileNames.Add(tmpObj.IndicatorImagePath(False))
                    ' A zoomed slider whose True state is hidden adds nothing for that state.
                    If tmpObj.Zoom = True And tmpObj.Hide(True) = True Then
                        'do nothing
                    Else
                        If tmpObj.Hide(True) = False And (tmpObj.IndicatorImagePath(True) <> "" Or tmpObj.IndicatorTextObj(True).Theme IsNot Nothing) Then foundFileNames.Add(tmpObj.IndicatorImagePath(True))
                    End If
                ElseIf TypeOf (gObj) Is GUIGauge Then
                    'find files in Theme()
                ElseIf TypeOf (gObj) Is GUIImage Then
                    Dim tmpObj As GUIImage = gObj
                    ' Images given as URLs are remote, so only local names are queued.
                    If tmpObj.ImageFile <> "" And Not tmpObj.ImageFile.Contains("://") Then foundFileNames.Add(tmpObj.ImageFile)
                ElseIf TypeOf (gObj) Is GUIText Then
                    'nothing to do
                ElseIf TypeOf (gObj) Is GUIInput Then
                    'do nothing
                ElseIf TypeOf (gObj) Is GUIList Then
                    'find files in Theme()
                ElseIf TypeOf (gObj) Is GUISubpage Then
                    'do nothing
                ElseIf TypeOf (gObj) Is GUIVideoWindow Then
                    Dim tmpObj As GUIVideoWindow = gObj
                    If tmpObj.URL <> "" Then
                        If Not tmpObj.URL.Contains("://") Then
                            ' Only local video files are packed, and the prefix keeps them out of
                            ' the hi-res image check.
                            foundFileNames.Add("video|" & tmpObj.URL)
                        End If
                    End If
                End If
            Next
        Next

        'Subpages
        For Each sp As Subpage In currentProject.SubpageList
            ' Subpage objects go through the same type checks as page objects.
            For Each gObj As GUIObject In sp.Order

                If TypeOf gObj Is GUIButton Then
                    Dim tmpObj As GUIButton = gObj
                    If tmpObj.OverlayImagePath(False) <> "" Then foundFileNames.Add(tmpObj.OverlayImagePath(False))
                    If tmpObj.OverlayImagePath(True) <> "" Then foundFileNames.Add(tmpObj.OverlayImagePath(True))
                ElseIf TypeOf (gObj) Is GUISlider Then
                    Dim tmpObj As GUISlider = gObj
                    If tmpObj.Hide(False) = False And (tmpObj.IndicatorImagePath(False) <> "" Or tmpObj.IndicatorTextObj(False).Theme IsNot Nothing) Then foundFileNames.Add(tmpObj.IndicatorImagePath(False))
                    If tmpObj.Zoom = True And tmpObj.Hide(True) = True Then
                        'do nothing
                    Else
                        If tmpObj.Hide(True) = False And (tmpObj.IndicatorImagePath(True) <> "" Or tmpObj.IndicatorTextObj(True).Theme IsNot Nothing) Then foundFileNames.Add(tmpObj.IndicatorImagePath(True))
                    End If
                ElseIf TypeOf (gObj) Is GUIGauge Then
                    'find files in Theme()
                ElseIf TypeOf (gObj) Is GUIImage Then
                    Dim tmpObj As GUIImage = gObj
                    ' Any non-empty image file name is queued here.
                    If tmpObj.ImageFile <> "" Then foundFileNames.Add(tmpObj.ImageFile)
                ElseIf TypeOf (gObj) Is GUIText Then
                    'nothing to do
                ElseIf TypeOf (gObj) Is GUIInput Then
                    'do nothing
                ElseIf TypeOf (gObj) Is GUIList Then
                    'find files in Theme()
                ElseIf TypeOf (gObj) Is GUISubpage Then
                    'do nothing
                ElseIf TypeOf (gObj) Is GUIVideoWindow Then
                    Dim tmpObj As GUIVideoWindow = gObj
                    If tmpObj.URL <> "" Then
                        If Not tmpObj.URL.Contains("://") Then
                            foundFileNames.Add("video|" & tmpObj.URL)
                        End If
                    End If
                End If
            Next
        Next

        'Create the ZIP file...
        Using zip1 As ZipFile = New ZipFile
            'Add all the files needed for the project - Relative path, absolute path
            Dim isImage As Boolean = True
            For Each fileName In foundFileNames
                isImage = True
                ' The prefix is removed so the path can be checked on disk, and isImage turns the
                ' @2x lookup off.
                If fileName.StartsWith("video|") Or fileName.StartsWith("sound|") Then
                    isImage = False
                    fileName = fileName.Substring(fileName.IndexOf("|") + 1)
                End If

                Try
                    ' A failed existence check is logged and the loop goes on, so one missing
                    ' asset does not stop the archive.
                    If File.Exists(currentProject.ImagePath.FullName & Path.DirectorySeparatorChar & fileName) Then

                        Dim fileRelPath As String = currentProject.ImagePathRelative() & Path.DirectorySeparatorChar & fileName
                        Dim filePathRelative As String = currentProject.ImagePathRelative()
                        fileName = fileName.Replace("/", "\")

                        ' Subfolders are kept inside the archive. "icons/a.png" is changed to
                        ' "icons\a.png", so the entry's folder becomes ImagePathRelative() &
                        ' "\icons".
                        If fileName.Contains("\") Then filePathRelative = currentProject.ImagePathRelative() & Path.DirectorySeparatorChar & fileName.Substring(0, fileName.LastIndexOf(Path.DirectorySeparatorChar))

                        Dim filePathAbsolute As String = currentProject.ImagePath.FullName & Path.DirectorySeparatorChar & fileName

                        'Check for hi-res version too if this is an image
                        If isImage Then
                            Dim highResPath As String = Path.GetDirectoryName(filePathAbsolute) & Path.DirectorySeparatorChar & _
                                    Path.GetFileNameWithoutExtension(filePathAbsolute) & "@2x" & _
                                    Path.GetExtension(filePathAbsolute)
                            Dim highResRelPath As String = currentProject.ImagePathRelative() & Path.DirectorySeparatorChar & _
                                    highResPath.Substring((highResPath.IndexOf(currentProject.ImagePath.FullName) + currentProject.ImagePath.FullName.Length) + 1)

                            ' The second argument is the folder inside the archive, so the image
                            ' and its @2x file land in the same folder as in the project.
                            zip1.AddFile(filePathAbsolute, filePathRelative)
                            If File.Exists(highResPath) Then
                                zip1.AddFile(highResPath, filePathRelative)
                            End If
                        Else
                            zip1.AddFile(filePathAbsolute, filePathRelative)
                        End If

                    Else
                        WriteToLog("Exporting file failed: " & currentProject.ImagePath.FullName & "\" & fileName, True)
                    End If
                Catch ex As Exception
                    'Error adding file
                    WriteToLog("Exporting file failed: " & currentProject.ImagePath.FullName & "\" & fileName & " - " & ex.Message, True)
                End Try
            Next

            'Add project file
            zip1.AddFile(currentProject.FileInfo.FullName, "")

            Try
                ' Any save failure is reported as a locked file, the button is restored and
                ' nothing is uploaded.
                zip1.Save(filePath)
            Catch excx As Exception
                MsgBox("The zip file is currently in use. Please close it before attempting to overwrite.")
                UpdateButtonText("Upload Project", True)
                Exit Sub
            End Try
        End Using

        'Upload the archive
        UpdateButtonText("Uploading...", False)
        ' The upload reports its result through this callback, and progress arrives through
        ' progressHandler. Both paths update the button through UpdateButtonText, so they work
        ' from any thread.
        Methods.Upload(New Action(Of RestSharp.IRestResponse)(Sub(response)
                                                                  If response.StatusCode = HttpStatusCode.OK Then
                                                                      MsgBox("Upload Complete!")
                                                                      UpdateButtonText("Upload Project", True)
                                                                  Else
                                                                      MsgBox("Unable to upload project to LaunchPad. See log for more details.")
                                                                      UpdateButtonText("Upload Project", True)
                                                                      WriteToLog("Project Upload Failed: " & response.StatusCode & " - " & response.ErrorMessage, True)
                                                                      ' The raw response body is shown after the log entry
                                                                      ' so the user sees the server's own message.
                                                                      MsgBox(response.Content)
                                                                  End If
                                                              End Sub), filePath, True, progressHandler, txtToken.Text, txtPIN.Text)
    End Sub

    Private Sub progressHandler_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles progressHandler.ProgressChanged
        Console.WriteLine(e.ProgressPercentage & "%")
        ' The button text shows the percentage while the button stays disabled until the callback
        ' turns it back on.
        UpdateButtonText(e.ProgressPercentage & "%", False)
    End Sub

    Private Delegate Sub UpdateButtonTextInvoker(text As String, state As Boolean)
    ''' <summary>
    ''' When called off the UI thread, the method re-invokes itself on the UI thread through the
    ''' delegate. DoEvents lets the new text show while long synchronous steps such as archiving are
    ''' running.
    ''' </summary>
    Private Sub UpdateButtonText(text As String, state As Boolean)
        If Me.InvokeRequired Then
            Invoke(New UpdateButtonTextInvoker(AddressOf UpdateButtonText), text, state)
        Else
            Application.DoEvents()
            OK_Button.Text = text
            OK_Button.Enabled = state
            Console.WriteLine(text)
        End If
    End Sub

    Private Sub frmLaunchPad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtToken.Select()
        txtToken.SelectAll()

        ' The default archive name is the project's file name with its extension replaced by
        ' ".zip".
        txtFilename.Text = Path.GetFileNameWithoutExtension(currentProject.FileName) & ".zip"
    End Sub
End Class
