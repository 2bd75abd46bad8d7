' Copies the images a copied GUI object uses into the current project, keeping their paths
' relative to the image folder. It also handles two menu actions: switching a list object's test
' mode, and editing page timers in a dialog. Timer edits are applied only when the dialog returns
' OK, by rebuilding OwnerPage.Timers from the grid rows and marking the project unsaved.
Imports System.IO

Partial Public Class PageForm
	Inherits Form

#Region "Procedures and Functions"
	Public Sub CopyImages(copiedObject As GUIObject, fromProject As Project)
		For Each img As FileInfo In copiedObject.GetImageList(fromProject)
			Try
				' Removes the source image root from the file path and adds the result to the
				' current project's image root, so a file at fromRoot\btn\x.png lands at
				' currentRoot\btn\x.png.
				Dim imgTarget As String = CommonCode.currentProject.ImagePath.FullName & img.FullName.Replace(fromProject.ImagePath.FullName, "")
				Dim imgDir As String = Path.GetDirectoryName(imgTarget)

				'Check to make sure the directory exists, if not, create it
				If Not (Directory.Exists(imgDir)) Then
					Directory.CreateDirectory(imgDir)
				End If
				'Copy the image to the new folder
				Try
					' An IOException is ignored only when the target already exists, so that file
					' is left as it is; other failures reach the outer handler and are logged.
					File.Copy(img.FullName, imgTarget)
				Catch ex As IOException When File.Exists(imgTarget)

				End Try

				'Now check if there's a @2x version of the file in the old location
				Try
					Dim hid2xImageFileName As String = Path.GetFileNameWithoutExtension(img.FullName) & "@2x" & Path.GetExtension(img.FullName)
					' Any failure here is ignored, including a missing @2x file.
					File.Copy(Path.GetDirectoryName(img.FullName) & Path.DirectorySeparatorChar & hid2xImageFileName, imgDir & Path.DirectorySeparatorChar & hid2xImageFileName)
				Catch ex As Exception

				End Try
			Catch ex As Exception
				WriteToLog("ERROR COPYING IMAGES: " & ex.ToString(), True)
			End Try
		Next
	End Sub
	Private Sub mnuListTester_Click(sender As Object, e As EventArgs) Handles mnuListTester.Click
		Dim listObj As GUIList = ObjectLastClicked
		listObj.TestMode = Not listObj.TestMode
		listObj.ObjSelected = False
		listObj.ObjSelected = True
	End Sub
	Private Sub mnuPageTimers_Click(sender As Object, e As EventArgs) Handles mnuPageTimers.Click
		'Phase 1: Editing the timers
		Dim PT As New frmTimerProperties
		' An empty orientation is treated as a subpage.
		If OwnerPage.Orientation = "" Then
			PT.lblPageName.Text = "Subpage Name: " & OwnerPage.Name
			PT.lblPageOrientation.Text = ""
		Else
			PT.lblPageName.Text = "Page Name: " & OwnerPage.Name
			PT.lblPageOrientation.Text = "Page Orientation: " & StrConv(OwnerPage.Orientation, vbProperCase)
		End If
		PT.Timers = OwnerPage.Timers
		PT.UpdateGrid()
		If PT.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
			'Phase 2: committing changes
			OwnerPage.Timers.Clear()
			For Each row As DataGridViewRow In PT.gridTimers.Rows
				Try
					' Rows whose first cell does not parse as an integer, such as an empty row,
					' are skipped.
					Int32.Parse(row.Cells(0).Value)
				Catch ex As Exception
					Continue For
				End Try

				' Only rows with a positive join and an action other than "None" become timers.
				If Int32.Parse(row.Cells(0).Value) > 0 AndAlso Not row.Cells(3).Value.ToString() = "None" Then
					Dim pTmr As New PageTimer
					pTmr.Join = row.Cells(0).Value
					pTmr.Interval = row.Cells(1).Value
					pTmr.RepeatCount = row.Cells(2).Value
					If row.Cells(3).Value.ToString().StartsWith("Macro:") Then
						' "Macro:" is six characters, so Substring(7) also drops the character
						' after the colon.
						pTmr.Macro = CommonCode.currentProject.GetMacro(row.Cells(3).Value.ToString().Substring(7))
					Else
						pTmr.Command = CommonCode.currentProject.GetCommand(row.Cells(3).Value.ToString().Substring(row.Cells(3).Value.ToString().IndexOf(":") + 2))
					End If
					OwnerPage.Timers.Add(pTmr)
				End If
			Next
			UpdateTimersIcon(OwnerPage)
			currentProject.Saved = False
		End If
	End Sub
#End Region
End Class
