' Dialog that edits the current project's sound list and previews sounds with the BASS audio
' library. UpdateList rebuilds the list view from the project, and selecting a row looks up the
' sound by its name column, so names act as keys and GetSoundItem returns the first match. Name,
' join and flag edits reach currentSound only when Save is pressed, while Browse assigns the
' chosen file at once. Playback runs on a background thread that shares the stream handle strm
' with the Play handler.
Imports Un4seen.Bass
Imports System.IO
Imports System.Threading

Public Class SoundManager

    Private currentSound As Sound
    Private strm As Integer = 0
    Private RetVal As Integer = 0
    Private intLength As Integer = 0
    Private t As Thread

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs)

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SoundManager_Load(sender As Object, e As EventArgs) Handles Me.Load
        UpdateList()
    End Sub
    Public Sub UpdateList()
        Dim dataItem As ListViewItem
        If currentProject IsNot Nothing Then
            lstSounds.Items.Clear()
            For Each soundItem In currentProject.SoundList
                ' Column order is join, name, relative file; selection and delete read back the
                ' name column at index 1.
                dataItem = New ListViewItem(soundItem.Join)

                dataItem.SubItems.Add(soundItem.Name)
                If soundItem.FileInfo IsNot Nothing AndAlso File.Exists(soundItem.FileName) Then
                    ' The trailing backslash makes the result start below the folder, e.g. folder
                    ' C:\p\img and file C:\p\img\a.wav give a.wav.
                    dataItem.SubItems.Add(soundItem.FileNameRelative(currentProject.ImagePath.FullName & "\"))
                Else
                    dataItem.SubItems.Add("file doesn't exist")
                End If
                lstSounds.Items.Add(dataItem)
            Next
        End If
    End Sub

    Private Sub UpdateDetails(aSound As Sound)
        txtFilename.Text = aSound.FileName
        txtJoin.Text = aSound.Join
        txtName.Text = aSound.Name
        chkLoop.Checked = aSound.Loop
        chkStop.Checked = aSound.StopRelease
    End Sub

    Private Sub lstSounds_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstSounds.SelectedIndexChanged
        If lstSounds.SelectedItems.Count > 0 Then
            ' If no sound has this name, the settings group keeps its previous state, but Delete
            ' is still enabled.
            currentSound = GetSoundItem(lstSounds.SelectedItems(0).SubItems(1).Text)
            If currentSound IsNot Nothing Then
                grpSoundSettings.Enabled = True
                UpdateDetails(currentSound)
            End If
            btnDelete.Enabled = True
        Else
            grpSoundSettings.Enabled = False
            btnDelete.Enabled = False
            ClearDetails()
        End If
    End Sub

    Private Sub ClearDetails()
        txtFilename.Text = ""
        txtJoin.Text = ""
        txtName.Text = ""
        chkLoop.Checked = False
        chkStop.Checked = False

        grpSoundSettings.Enabled = False
        btnDelete.Enabled = False
    End Sub

    Private Function GetSoundItem(soundName As String) As Sound
        For Each soundItem As Sound In currentProject.SoundList
            If soundItem.Name = soundName Then
                Return soundItem
            End If
        Next
        Return Nothing
    End Function

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If lstSounds.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        Dim currentItem As Sound
        For Each item As ListViewItem In lstSounds.SelectedItems
            currentItem = GetSoundItem(item.SubItems(1).Text)
            currentProject.SoundList.Remove(currentItem)
        Next
        UpdateList()
        ClearDetails()
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Dim strName = "new_sound"
        Dim count = 1
        ' Tries new_sound, then new_sound1, new_sound2 and so on; with new_sound and new_sound1
        ' taken, the loop ends on new_sound2.
        While GetSoundItem(strName) IsNot Nothing
            strName = "new_sound" & count
            count += 1
        End While

        ' The empty filename leaves FileInfo as Nothing, so the row shows as missing. Selecting
        ' the last row depends on Add appending the new sound at the end.
        currentProject.SoundList.Add(New Sound(strName, "", 0))
        UpdateList()
        lstSounds.Items(lstSounds.Items.Count - 1).Selected = True
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If currentSound IsNot Nothing Then
            currentSound.Name = txtName.Text
            ' Join is an Integer, so the text goes through Visual Basic's implicit
            ' string-to-number conversion.
            currentSound.Join = txtJoin.Text
            currentSound.Loop = chkLoop.Checked
            currentSound.StopRelease = chkStop.Checked
        End If
        UpdateList()
        ClearDetails()
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        dlgFile.InitialDirectory = currentProject.ImagePath.FullName

        If dlgFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim selectedFile As FileInfo = New FileInfo(dlgFile.FileName)
            ' A file outside the image folder is copied into it, with a prompt before a same-named
            ' file is overwritten. selectedFile is then repointed into the folder, so the sound
            ' refers to the folder's file even if the user declines.
            If Not IsInFolder(selectedFile.DirectoryName, currentProject.ImagePath.FullName) Then
                If Not Directory.Exists(currentProject.ImagePath.FullName) Then
                    Directory.CreateDirectory(currentProject.ImagePath.FullName)
                End If
                If Not File.Exists(currentProject.ImagePath.FullName & "\" & selectedFile.Name) Then
                    'Just copy it there
                    File.Copy(selectedFile.FullName, currentProject.ImagePath.FullName & "\" & selectedFile.Name, False)
                Else
                    If MsgBox("A file named '" & selectedFile.Name & "' already exists in the current project's asset folder." & Environment.NewLine & "Would you like to replace it?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        File.Copy(selectedFile.FullName, currentProject.ImagePath.FullName & "\" & selectedFile.Name, True)
                    End If
                End If
                selectedFile = New FileInfo(currentProject.ImagePath.FullName + "\" + selectedFile.Name)
            End If
            Dim RelativeName As String = ""

            If Not currentProject.ImagePath.FullName = selectedFile.DirectoryName Then
                ' For a file in a subfolder, the folder prefix is cut here and the leading
                ' separator is dropped below; e.g. C:\p\img\sfx gives sfx, and the text becomes
                ' sfx\a.wav.
                RelativeName = selectedFile.DirectoryName.Remove(0, currentProject.ImagePath.FullName.Length)
            End If

            If RelativeName = "" Then
                txtFilename.Text = selectedFile.Name
            Else
                RelativeName = RelativeName.Substring(1)
                txtFilename.Text = RelativeName + "\" + selectedFile.Name
            End If

            ' Assigned immediately, unlike the other fields, which wait for Save.
            currentSound.FileInfo = selectedFile
        End If
    End Sub

    Private Sub btnPlay_Click(sender As Object, e As EventArgs) Handles btnPlay.Click
        Try
            ' Any stream from an earlier play is stopped and freed before a new one opens. The
            ' abort is wrapped because t is Nothing before the first play.
            RetVal = Bass.BASS_ChannelStop(strm)

            Bass.BASS_StreamFree(strm)
            Try
                t.Abort()
            Catch ex As Exception
                'ignore
            End Try


            If File.Exists(currentSound.FileName) Then
                ' A zero handle means BASS could not open the file.
                strm = Bass.BASS_StreamCreateFile(currentSound.FileName, 0, 0, BASSFlag.BASS_DEFAULT)
                If strm = 0 Then
                    MsgBox("Unable to play sounds.")
                    Exit Sub
                End If
                t = New Thread(AddressOf Playback)
                t.Name = "PlaybackThread"
                t.IsBackground = True
                t.Start()
            End If

        Catch ex As Exception
            WriteToLog("ERROR: Cannot play sound files. - " & ex.ToString, True)
        End Try
    End Sub

    Private Sub Playback()
        ' Polls every 100 ms until the byte position equals the total length, then stops and frees
        ' the stream.
        intLength = Bass.BASS_ChannelGetLength(strm, BASSMode.BASS_POS_BYTES)
        Bass.BASS_ChannelPlay(strm, False)
        While Bass.BASS_ChannelGetPosition(strm, BASSMode.BASS_POS_BYTES) <> intLength
            Thread.Sleep(100)
        End While
        RetVal = Bass.BASS_ChannelStop(strm)

        Bass.BASS_StreamFree(strm)
    End Sub

End Class
