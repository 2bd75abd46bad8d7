' Edits the current project's device list, where each device name is paired with a license code in
' two parallel lists on currentProject, DeviceList and RegList, matched by index. Pairs arrive by
' manual entry, an XML import or a selection from frmGetLicenses. Each of these paths skips a pair
' whose name or code is already present, then rebuilds the list view through UpdateDeviceList.
' Export writes the pairs to XML, and removal takes entries out of both lists.
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml

Public Class ManageDevices
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both fields must be filled and neither value may already exist; only then is the pair
    ''' appended to both lists at the same index and the project marked unsaved.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If txtDeviceName.Text = "" Then
            MsgBox("Please enter a name for the device to add.")
            txtDeviceName.Focus()
            Exit Sub
        End If

        If txtRegCode.Text = "" Then
            MsgBox("Please enter the license code to add.")
            txtRegCode.Focus()
            Exit Sub
        End If

        If currentProject.DeviceList.Contains(txtDeviceName.Text) = True Then
            MsgBox("A device by this name already exists for this project. Each name must be unique.")
            Exit Sub
        End If

        If currentProject.RegList.Contains(txtRegCode.Text) = True Then
            MsgBox("The license code already exists in this project. Each device license code must be unique.")
            Exit Sub
        End If

        currentProject.DeviceList.Add(txtDeviceName.Text)
        currentProject.RegList.Add(txtRegCode.Text)
        UpdateDeviceList()
        currentProject.Saved = False

    End Sub

    ''' <summary>
    ''' Rebuilds the view from scratch with one row per index, name in column 0 and RegList(i) in
    ''' column 1, so both lists must have the same count and order.
    ''' </summary>
    Private Sub UpdateDeviceList()
        lstDevices.Items.Clear()
        Dim i As Integer
        For i = 0 To currentProject.DeviceList.Count - 1
            Dim lvi As New ListViewItem(currentProject.DeviceList(i))
            lvi.SubItems.Add(currentProject.RegList(i))
            lstDevices.Items.Add(lvi)
        Next
    End Sub

    ''' <summary>
    ''' Hashes the UTF-16 bytes of the text with MD5 and returns the 16-byte digest as Base64, which
    ''' is always 24 characters ending in "==".
    ''' </summary>
    Private Function GenerateHash(ByVal SourceText As String) As String
        Dim Ue As New UnicodeEncoding()
        Dim ByteSourceText() As Byte = Ue.GetBytes(SourceText)
        Dim Md5 As New MD5CryptoServiceProvider()
        Dim ByteHash() As Byte = Md5.ComputeHash(ByteSourceText)
        Return Convert.ToBase64String(ByteHash)
    End Function

    Private Sub ManageDevices_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateDeviceList()
    End Sub

    Private Sub mnuRemove_Click(sender As Object, e As EventArgs) Handles mnuRemove.Click
        For Each lvi As ListViewItem In lstDevices.Items
            If lvi.Selected Then
                ' List.Remove drops the first match by value, so the name and the code are each
                ' removed from their own list by value rather than through a shared index.
                currentProject.DeviceList.Remove(lvi.SubItems(0).Text)
                currentProject.RegList.Remove(lvi.SubItems(1).Text)
                lvi.Remove()
                currentProject.Saved = False
            End If
        Next
    End Sub

    Private Sub cmnuDeviceList_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmnuDeviceList.Opening
        If lstDevices.SelectedItems.Count < 1 Then
            mnuRemove.Enabled = False
        Else
            mnuRemove.Enabled = True
        End If
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        ' A relative path, resolved against the process's current directory.
        If System.IO.Directory.Exists("licenses") Then
            dlgSave.InitialDirectory = "licenses"
        End If
        If dlgSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim doc As New XmlDocument
            ' Produces one root devices element holding a device element per pair, with the name
            ' as an attribute and the license code as element text.
            doc.AppendChild(doc.CreateElement("devices"))
            Dim device As XmlElement
            For i As Integer = 0 To currentProject.DeviceList.Count - 1
                device = doc.CreateElement("device")
                device.SetAttribute("name", currentProject.DeviceList(i))
                device.InnerText = currentProject.RegList(i)
                doc.SelectSingleNode("//devices").AppendChild(device)
            Next
            doc.Save(dlgSave.FileName)
        End If
    End Sub

    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        If System.IO.Directory.Exists("licenses") Then
            dlgOpen.InitialDirectory = "licenses"
        End If
        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                Dim doc As New XmlDocument
                ' With no resolver, loading does not fetch external DTDs or entities that the file
                ' references.
                doc.XmlResolver = Nothing
                doc.Load(dlgOpen.FileName)
                For Each device As XmlElement In doc.SelectNodes("//devices/device")
                    ' A pair is skipped if either its name or its code is already present. A
                    ' device element with no name attribute throws, and any pairs added before it
                    ' stay in the lists.
                    If Not currentProject.DeviceList.Contains(device.Attributes("name").Value) And Not currentProject.RegList.Contains(device.InnerText) Then
                        currentProject.DeviceList.Add(device.Attributes("name").Value)
                        currentProject.RegList.Add(device.InnerText)
                    End If
                Next
                UpdateDeviceList()
            Catch ex As Exception
                MsgBox("The QuameDex license file was incorrectly formatted.")
            End Try
        End If
    End Sub


    Private Sub btnOnline_Click(sender As Object, e As EventArgs) Handles btnOnline.Click
        Dim frmGetLicenses As New frmGetLicenses
        If frmGetLicenses.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            For Each dev As DataGridViewRow In frmGetLicenses.dgvDevices.Rows
                ' Column 0 holds the selection flag, column 1 the device name and column 3 the
                ' license code.
                If dev.Cells(0).Value = True Then
                    If Not currentProject.DeviceList.Contains(dev.Cells(1).Value) And Not currentProject.RegList.Contains(dev.Cells(3).Value) Then
                        currentProject.DeviceList.Add(dev.Cells(1).Value)
                        currentProject.RegList.Add(dev.Cells(3).Value)
                    End If
                End If
            Next
            UpdateDeviceList()
        End If
    End Sub
End Class
