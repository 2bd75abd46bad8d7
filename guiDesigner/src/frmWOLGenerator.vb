''' <summary>
''' Builds a Wake-on-LAN magic packet from a MAC address typed as six hyphen-separated hex groups
''' and shows it as hex text that can be copied to the clipboard. The groups are parsed into a byte
''' array, then placed after a six-byte 0xFF header and repeated sixteen times. A checkbox chooses
''' plain hex or a \x prefix on each byte.
''' </summary>
Public Class frmWOLGenerator
    Private Const lenHeader As Integer = 6
    Private Const lenMAC As Integer = 6
    Private Const repMAC As Integer = 16
    ''' <summary>
    ''' The declared upper bound is 6, so there are seven slots (0 to 6); only 0 to 5 are filled.
    ''' The values stay between clicks.
    ''' </summary>
    Dim MACAddress(6) As Byte

    Private Sub btnGenerate_Click(sender As Object, e As EventArgs) Handles btnGenerate.Click
        Try

            'Validation of MAC Address
            Dim Splitter() As Char = {"-"}
            Dim Splitted() As String = txtMac.Text.Split(Splitter)

            ' Exactly six groups are required, so the loop below always writes indexes 0 to 5. For
            ' example, "00-11-22" splits into three parts and is rejected.
            If Splitted.Length <> lenMAC Then
                MsgBox("Please enter the MAC Address in the following format:" + Environment.NewLine + "00-00-00-00-00-00")
                Exit Sub
            End If

            Dim i As Integer = 0

            For Each Item As String In txtMac.Text.Split(Splitter)

                Try
                    ' A group such as "G1" or "100" makes the parse throw and the handler exit.
                    ' Groups before it have already been written.
                    MACAddress(i) = Byte.Parse(Item, Globalization.NumberStyles.HexNumber)
                Catch ex As Exception
                    MsgBox("Please enter the MAC Address in the following format:" + Environment.NewLine + "00-00-00-00-00-00")
                    Exit Sub
                End Try
                i += 1
            Next

            ' Now the MAC address is a byte array with 6 elements.
            ' We can now begin creating the WOL package.
            Dim sbuilder As New System.Text.StringBuilder()
            ' The upper bound is 6 + 6 × 16 − 1 = 101, which gives 102 bytes.
            Dim packet(lenHeader + lenMAC * repMAC - 1) As Byte

            For idx As Integer = 0 To lenHeader - 1
                packet(idx) = Byte.Parse("FF", Globalization.NumberStyles.HexNumber)
            Next

            For x As Integer = 0 To repMAC - 1
                For y As Integer = 0 To lenMAC - 1
                    ' For example, x = 2 and y = 3 write to index 6 + 12 + 3 = 21.
                    packet(lenHeader + x * lenMAC + y) = MACAddress(y)
                Next
            Next

            For Each pkt As Byte In packet

                If chkFormat.Checked Then sbuilder.Append("\x")
                sbuilder.Append(pkt.ToString("X2"))

            Next

            txtMagicPacket.Text = sbuilder.ToString

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        ' Nothing is copied until a packet has been generated.
        If String.IsNullOrEmpty(txtMagicPacket.Text) Then Exit Sub
        My.Computer.Clipboard.SetText(txtMagicPacket.Text)
    End Sub

End Class
