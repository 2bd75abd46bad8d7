' Holds application-wide state and helpers shared across the designer. Single form instances, the
' open project, cursors, device fonts and plugin lists are module fields, created when the module
' is first used. The helpers cover text-box key filtering, file and path handling that copies
' assets into the current project's image folder, network lookups, logging beside the executable,
' AES encryption of strings and files, image drop shadows and colour parsing. The tree-icon
' routines find page nodes through frmMain and add or remove right-side icon indices; two of them
' run as handlers for events raised by the gesture and tag forms through WithEvents fields. The
' helpers that use the project need currentProject to be set first.
Imports System.IO
Imports System.Reflection
Imports System.Security.Principal
Imports Syncfusion.Windows.Forms.Tools
Imports QuameDex
Imports QuameDex.CFPipeMessaging
Imports System.Runtime.InteropServices
Imports Ionic.Zip
Imports System.Drawing.Bitmap
Imports System.Net
Imports System.Net.Sockets
Imports System.Math
Imports System.Reflection.Assembly
Imports System.Text.RegularExpressions
Imports System.Text
Imports System.Security.Cryptography
Imports System.Threading
Imports System.Xml

Module CommonCode
#Region "Generic Variables"
    Public ClickAssignText As Boolean
    Public ClickAssignJoin As Boolean
    ''' <summary>
    ''' DropShadow uses this value to pick which flip is applied to the canvas and where the source
    ''' image is placed; its default is BOTTOM_RIGHT.
    ''' </summary>
    Public Enum ShadowDirections
        TOP_RIGHT = 1
        BOTTOM_RIGHT = 2
        BOTTOM_LEFT = 3
        TOP_LEFT = 4
    End Enum
    Public Enum ScreenPosition
        AUTOSCALE = 0
        TOP_LEFT = 1
        TOP_CENTER = 2
        TOP_RIGHT = 3
        CENTER = 4
        BOTTOM_LEFT = 5
        BOTTOM_CENTER = 6
        BOTTOM_RIGHT = 7
    End Enum
    ''' <summary>
    ''' Declaring the hook WithEvents at module level lets m_clsMouseHook_MouseDown below attach
    ''' through Handles. The hook object is created together with the module's other fields.
    ''' </summary>
    Public WithEvents m_clsMouseHook As New MouseHook
    ''' <summary>
    ''' Stays an empty document until LoadFontList loads a font list into it.
    ''' </summary>
    Public DeviceFonts As New XmlDocument

    Public ArrowCursor As Cursor
    Public ZoomInCursor As Cursor
    Public ZoomOutCursor As Cursor
    Public PanCursor As Cursor

    Public ClickAssignTheme As Theme
    Public overlayButtonClone As GUIButton
    Public overlayButtonClickAssignMsg As Boolean

    ''' <summary>
    ''' Each form here is constructed once and shared by every caller that refers to the field, so
    ''' no caller creates its own copy.
    ''' </summary>
    Public FormRegexTester As New frmRegexTester
    Public FormSystemManager As New frmSystemManager
    Public FormSystemLibrary As New frmSystemLibrary
    Public FormSystemProperties As New frmSystemPropertiesNew
    Public FormCommandProperties As New frmCommandProperties
    Public FormFeedbackProperties As New frmFeedbackProperties
    Public FormWOLGenerator As New frmWOLGenerator
    Public FormJoinManager As New frmJoinManager
    Public FormSoundManager As New SoundManager

    Public PluginList As New List(Of CFPlugin)
    Public myResources As New System.Windows.ResourceDictionary
    Public PreviewWPF As New DrawingCanvas
    Public PreviewWPFLibrary As New DrawingCanvas

    Public FormOpenProject As New frmOpenProject
    Public FormCleanupThemes As New frmCleanupThemes
    Public FormThemeLibrary As New frmThemeLibrary
    ''' <summary>
    ''' WithEvents lets the form's UpdatePageNode event reach UpdateGesturesIcon through its Handles
    ''' clause.
    ''' </summary>
    Public WithEvents FormGestureManager As New frmGestureProperties
    Public FormTokenManager As New frmTokenManager
    Public FormFontChooser As New frmFontChooser
    ''' <summary>
    ''' WithEvents lets the form's UpdatePageNode event reach UpdateTagIcon through its Handles
    ''' clause.
    ''' </summary>
    Public WithEvents FormTags As New frmTags
    Public FormSearchReplace As New frmSearchReplace

    ''' <summary>
    ''' Stays Nothing until a project is assigned; MakePathLocal and the tree-icon routines
    ''' dereference it without checking.
    ''' </summary>
    Public currentProject As Project
    Public CopiedSystemObjects As New List(Of Object)
#End Region

#Region "Encryption"
    Public AESIV As String = "AES_IV_PLACEHOLDER"
    ''' <summary>
    ''' Stores the colours as one comma-separated setting, which GetCustomColors splits back apart.
    ''' </summary>
    Public Sub SaveCustomColors(theColors As Integer())
        Dim colorString As String = ""
        For Each Color As Integer In theColors
            colorString &= "," & Color
        Next
        ' Substring(1) removes the leading comma from the joined text, so {255, 65280} becomes
        ' ",255,65280" and then "255,65280". theColors must hold at least one value, because
        ' Substring(1) on an empty string throws.
        My.Settings.CustomColors = colorString.Substring(1)
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Returns Nothing when no colours were saved. Any entry that CInt cannot convert makes the
    ''' whole call throw.
    ''' </summary>
    Public Function GetCustomColors() As Integer()
        If My.Settings.CustomColors <> "" Then
            Dim theColors() As Integer
            Dim Stringcolors() As String = My.Settings.CustomColors.Split(",")
            ReDim theColors(Stringcolors.Length - 1)
            For i = 0 To Stringcolors.Length - 1
                theColors(i) = CInt(Stringcolors(i))
            Next
            Return theColors
        End If
        Return Nothing
    End Function
#End Region

#Region "Transitions"
    ''' <summary>
    ''' Index 0 of each of these three lists is the "None" choice, so the index of a selection lines
    ''' up with these arrays.
    ''' </summary>
    Public TransitionTypes() As String = New String() {"None", "fade", "moveIn", "push", "reveal"}
    Public TransitionSubtypes() As String = New String() {"None", "fromLeft", "fromRight", "fromTop", "fromBottom"}
    Public TransitionEasing() As String = New String() {"None", "Ease In", "Ease Out", "Ease Both"}
#End Region

#Region "guiDesigner Extras"
    Public WithEvents CFUDPServer As New Pipe("guiDesigner")
    Public AppName As String = "QuameDex guiDesigner"
    Public AppIcon As Icon = My.Resources.icon_iViewer
    Public TreeIcon As Image = My.Resources.tree_iViewer
    Public imgAbout As Bitmap = My.Resources.aboutbox_iViewer
    Public imgNewButton As Bitmap = Nothing
    Public imgOpenButton As Bitmap = Nothing
    Public updateFile As String = "http://www.vendor.example/download/AutoUpdate_guiDesigner.xml"

    Public AESKey As String = "AES_KEY_PLACEHOLDER"
    Public AllowCopySystems As Boolean = True

    Public WikiPrefix As String = "http://www.vendor.example/wiki2/"
    Public RegCodeURL = ("http://www.vendor.example/myaccount/devices")

#End Region

#Region "Generic Functions"
    ''' <summary>
    ''' Returns the upper-left, upper-right and lower-left corners of a w by h box at (x, y). This
    ''' is the three-point form Graphics.DrawImage takes for a destination parallelogram.
    ''' </summary>
    Function CreatePointArray(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer) As Point()
        Return New Point(2) {New Point(x, y), New Point((x + w), y), New Point(x, y + h)}
    End Function
    ''' <summary>
    ''' Files are collected pattern by pattern in the order given. A file that matches two patterns
    ''' appears twice, and a missing directory makes Directory.GetFiles throw.
    ''' </summary>
    Function GetPatternedFiles(ByVal path As String, ByVal ParamArray patterns() As String) As List(Of String)
        Dim list As New List(Of String)()
        Dim filesFound() As String
        For Each p As String In patterns
            filesFound = Directory.GetFiles(path, p)
            If filesFound.Length > 0 Then
                list.AddRange(filesFound)
            End If
        Next
        Return list
    End Function
    ''' <summary>
    ''' Keeps only ASCII digits, upper- and lower-case letters and the underscore, in their original
    ''' order; for example "a-b c_1" becomes "abc_1". An empty input returns an empty string.
    ''' </summary>
    Function MakeAlphaNumeric(ByVal aString As String) As String
        Dim intCount As Integer
        Dim aReturnString As String = ""
        If aString <> "" Then
            For intCount = 1 To Len(aString)
                If (Asc(Mid(aString, intCount, 1)) >= 48 And Asc(Mid(aString, intCount, 1)) <= 57) Or _
                (Asc(Mid(aString, intCount, 1)) >= 65 And Asc(Mid(aString, intCount, 1)) <= 90) Or _
                (Asc(Mid(aString, intCount, 1)) >= 97 And Asc(Mid(aString, intCount, 1)) <= 122) _
                Or Mid(aString, intCount, 1) = ("_") Then
                    aReturnString = aReturnString & Chr(Asc(Mid(aString, intCount, 1))).ToString
                End If
            Next
        End If
        Return aReturnString
    End Function
    ''' <summary>
    ''' A True result marks the key as one to block. While Ctrl is held every key gets False, so
    ''' clipboard shortcuts still reach the box; otherwise digits and backspace get False.
    ''' </summary>
    Function CheckNumericKeyPress(ByVal keyChar As Char) As Boolean
        If My.Computer.Keyboard.CtrlKeyDown Then
            Return False
        ElseIf Not Char.IsDigit(keyChar) AndAlso keyChar <> ControlChars.Back Then
            If keyChar <> "DEL" Then
                Return True
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Adds the decimal point to the allowed keys but blocks a second one. For example, typing "."
    ''' into a box that already holds "1.5" returns True.
    ''' </summary>
    Function CheckNumericKeyPress(ByVal keyChar As Char, ByVal AllowDecimal As Boolean, ByVal sender As TextBox) As Boolean
        If My.Computer.Keyboard.CtrlKeyDown Then
            Return False
        ElseIf (Not Char.IsDigit(keyChar) And Not keyChar = ".") AndAlso keyChar <> ControlChars.Back Then
            If keyChar <> "DEL" Then
                Return True
            End If
        ElseIf keyChar = "." And sender.Text.Contains(".") Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' A True result blocks the key. Letters and digits pass, and spaces, underscores and colons
    ''' pass only when their flags allow them. Backspace matches no Return, so the function falls
    ''' through to its default value of False.
    ''' </summary>
    Function CheckKeyPress(ByVal keyChar As Char, ByVal AlphaNumeric As Boolean, ByVal AllowSpacesUnderscores As Boolean, Optional ByVal AllowColons As Boolean = False) As Boolean
        If My.Computer.Keyboard.CtrlKeyDown Then
            Return False
        ElseIf Not Char.IsLetterOrDigit(keyChar) Then
            If (AllowSpacesUnderscores And (keyChar = " " Or keyChar = "_")) Or (AllowColons And keyChar = ":") Then
                Return False
            ElseIf keyChar <> ControlChars.Back Then
                If keyChar <> "DEL" Then
                    Return True
                End If
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The steps run in this order: whitespace runs become one underscore, repeated underscores
    ''' collapse, then every character outside letters, digits, hyphen and underscore is removed.
    ''' For example, "My  File (v2).png" becomes "My_File_v2png".
    ''' </summary>
    Function MakeFilenameFriendly(ByVal aFilename As String) As String
        Dim theFilename As String = aFilename
        theFilename = Regex.Replace(theFilename, "\s+", "_")
        theFilename = Regex.Replace(theFilename, "_{2,}", "_")
        theFilename = Regex.Replace(theFilename, "[^a-zA-Z0-9\-_]", "")
        Return theFilename
    End Function
    Function BooleanToInt(ByVal value As Boolean) As Integer
        If value = True Then
            Return 1
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' The EthernetAdapter setting counts back from the end of the host's address list: 0 picks the
    ''' last address and 1 the one before it. A setting at or beyond the list length throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Function GetIPAddress() As IPAddress
        Dim hostName As String = Dns.GetHostName()
        Dim hostEntry As IPHostEntry = Dns.GetHostEntry(hostName)
        Dim addresses() As IPAddress = hostEntry.AddressList
        Return addresses(addresses.Length - 1 - My.Settings.EthernetAdapter)
    End Function
    ''' <summary>
    ''' Builds a list of URLs, one per usable local address, joined by a line that reads "or". The
    ''' ":port" suffix is left out for port 80.
    ''' </summary>
    Public Function ListIPAddresses(ByVal port As Integer) As String
        Dim ipList As String = ""
        Dim separator As String = Environment.NewLine & " or " & Environment.NewLine
        Try
            Dim hostName As String = Dns.GetHostName()
            Dim hostEntry As IPHostEntry = Dns.GetHostEntry(hostName)
            For Each ip As IPAddress In hostEntry.AddressList
                ' Keeps only addresses whose text fits in 15 characters, the length of the longest
                ' dotted IPv4 form such as 255.255.255.255. Most IPv6 text is longer, but a short
                ' form such as ::1 still passes.
                If ip.ToString.Length <= 15 Then
                    ipList &= "http://" & ip.ToString
                    If port <> 80 Then
                        ipList &= ":" & port
                    End If
                    ipList &= separator
                End If
            Next
            ' Cuts off the separator left after the last entry. If no address passed the filter,
            ' the length here is negative and Substring throws, so the Catch returns the
            ' placeholder text instead.
            ipList = ipList.Substring(0, ipList.Length - separator.Length)
            Return ipList
        Catch ex As Exception
            Return "http://<your computers IP address>:" & port
        End Try
    End Function
    ''' <summary>
    ''' Opens a TCP connection to port 80 and closes it straight away. The call blocks until the
    ''' connection succeeds or fails, and any exception is reported as False.
    ''' </summary>
    Public Function CheckInternetConnection() As Boolean
        Try
            Dim client As New TcpClient("www.vendor.example", 80)
            client.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Writes a timestamped line to log.txt in the folder of the running assembly.
    ''' </summary>
    Public Sub WriteToLog(ByVal msg As String, Optional ByVal Append As Boolean = True)

        Dim principal = New WindowsPrincipal(WindowsIdentity.GetCurrent())

        ' Only processes in the Administrator role write anything; for any other user the call has
        ' no effect.
        If principal.IsInRole(WindowsBuiltInRole.Administrator) Then

            Dim LogFile As New FileInfo(System.IO.Path.GetDirectoryName(GetExecutingAssembly().Location) & "\log.txt")
            ' Append = False only asks for a fresh file. The file is really replaced only once it
            ' reaches 3072 * 1024 = 3,145,728 bytes; below that size the message is appended
            ' anyway.
            If LogFile.Exists And Append = False Then
                If LogFile.Length < 3072 * 1024 Then
                    Append = True
                Else
                    ' Copies the large log to a name built from day, month, year, hour and minute
                    ' without zero padding, so 9:05 yields "95". This copy is outside the Try, so
                    ' an error here reaches the caller.
                    IO.File.Copy(System.IO.Path.GetDirectoryName(GetExecutingAssembly().Location) & "\log.txt", System.IO.Path.GetDirectoryName(GetExecutingAssembly().Location) & "\log_" & Now.Day & "-" & Now.Month & "-" & Now.Year & "_" & Now.TimeOfDay.Hours & Now.TimeOfDay.Minutes & ".txt", True)
                End If
            End If

            ' Errors while opening or writing the log are caught and ignored, so logging never
            ' raises from this point.
            Try
                Dim writeLog As StreamWriter = New StreamWriter(System.IO.Path.GetDirectoryName(GetExecutingAssembly().Location) & "\log.txt", Append)
                writeLog.WriteLine("[" & Now & "] " & msg)
                writeLog.Close()
            Catch ex As Exception

            End Try

        End If

    End Sub
    ''' <summary>
    ''' Encrypts the text with AES-128 in CBC mode. The key and IV come from Key and Salt, so
    ''' decryptStringAES given the same Key and Salt reverses the result.
    ''' </summary>
    Public Function encryptStringAES(ByVal plainText As String, ByVal Key As String, ByVal Salt As String) As Byte()
        If plainText Is Nothing OrElse plainText.Length <= 0 Then
            Throw New ArgumentNullException("plainText")
        End If
        If Key Is Nothing OrElse Key.Length <= 0 Then
            Throw New ArgumentNullException("Key")
        End If
        If Salt Is Nothing OrElse Salt.Length <= 0 Then
            Throw New ArgumentNullException("Salt")
        End If
        Dim aesAlg As RijndaelManaged = Nothing
        Dim msEncrypt As MemoryStream = Nothing
        Try
            aesAlg = New RijndaelManaged()
            ' Rfc2898DeriveBytes uses PBKDF2 with HMAC-SHA1 and 1000 iterations by default. It
            ' throws when the salt is shorter than 8 bytes, so Salt needs at least 8 ASCII
            ' characters.
            Dim rfc As Rfc2898DeriveBytes = New Rfc2898DeriveBytes(Key, System.Text.Encoding.ASCII.GetBytes(Salt))

            ' The key is the first 16 derived bytes and the IV the next 16 from the same stream,
            ' so a given Key and Salt always give the same key and IV. The same plaintext
            ' therefore always gives the same ciphertext.
            aesAlg.Key = rfc.GetBytes(16)
            aesAlg.IV = rfc.GetBytes(16)
            aesAlg.Mode = CipherMode.CBC
            ' Zero padding fills the last block with 0 bytes, so the output length is always a
            ' multiple of 16.
            aesAlg.Padding = PaddingMode.Zeros
            ' Create an encryptor to perform the stream transform.
            Dim encryptor As ICryptoTransform = aesAlg.CreateEncryptor(aesAlg.Key, aesAlg.IV)
            ' Create the streams used for encryption.
            msEncrypt = New MemoryStream()
            ' Closing the CryptoStream at the end of this Using block writes the final padded
            ' block into msEncrypt before ToArray reads it.
            Using csEncrypt As CryptoStream = New CryptoStream(msEncrypt, encryptor, CryptoStreamMode.Write)

                Using swEncrypt As StreamWriter = New StreamWriter(csEncrypt)
                    'Write all data to the stream.
                    swEncrypt.Write(plainText)
                End Using
            End Using
        Finally
            ' Clear the RijndaelManaged object.
            If aesAlg IsNot Nothing Then aesAlg.Clear()
        End Try
        ' Return the encrypted bytes from the memory stream.
        Return msEncrypt.ToArray()
    End Function
    ''' <summary>
    ''' Encrypts the whole file with the same key and IV derivation as encryptStringAES. The entire
    ''' file is read into memory first, so memory use grows with file size.
    ''' </summary>
    Public Function encryptFileAES(ByVal fileName As String, ByVal Key As String, ByVal Salt As String) As Byte()
        If fileName Is Nothing OrElse fileName.Length <= 0 Then
            Throw New ArgumentNullException("fileName")
        End If
        If Not File.Exists(fileName) Then
            Throw New ArgumentNullException("File Doesnt Exist")
        End If
        If Key Is Nothing OrElse Key.Length <= 0 Then
            Throw New ArgumentNullException("Key")
        End If
        If Salt Is Nothing OrElse Salt.Length <= 0 Then
            Throw New ArgumentNullException("Salt")
        End If
        Dim aesAlg As RijndaelManaged = Nothing
        Dim msEncrypt As MemoryStream = Nothing
        Try
            aesAlg = New RijndaelManaged()
            Dim rfc As Rfc2898DeriveBytes = New Rfc2898DeriveBytes(Key, System.Text.Encoding.ASCII.GetBytes(Salt))

            aesAlg.Key = rfc.GetBytes(16)
            aesAlg.IV = rfc.GetBytes(16)
            aesAlg.Mode = CipherMode.CBC
            aesAlg.Padding = PaddingMode.Zeros
            ' Create an encryptor to perform the stream transform.
            Dim encryptor As ICryptoTransform = aesAlg.CreateEncryptor(aesAlg.Key, aesAlg.IV)
            ' Create the streams used for encryption.
            msEncrypt = New MemoryStream()
            Using csEncrypt As CryptoStream = New CryptoStream(msEncrypt, encryptor, CryptoStreamMode.Write)

                ' BinaryWriter.Write with a Byte array writes the raw bytes with no length prefix,
                ' so the ciphertext holds only the file's contents.
                Using swEncrypt As New BinaryWriter(csEncrypt)
                    'Write all data to the stream.
                    Dim fs As New FileStream(fileName, FileMode.Open)
                    Dim byt(fs.Length - 1) As Byte
                    fs.Read(byt, 0, fs.Length)
                    fs.Close()
                    swEncrypt.Write(byt)
                End Using
            End Using
        Finally
            ' Clear the RijndaelManaged object.
            If aesAlg IsNot Nothing Then aesAlg.Clear()
        End Try
        ' Return the encrypted bytes from the memory stream.
        Return msEncrypt.ToArray()
    End Function
    ''' <summary>
    ''' Reverses encryptStringAES with the same key and IV derivation.
    ''' </summary>
    Public Function decryptStringAES(ByVal cipherText As Byte(), ByVal Key As String, ByVal Salt As String) As String
        If cipherText Is Nothing OrElse cipherText.Length <= 0 Then
            Throw New ArgumentNullException("cipherText")
        End If
        If Key Is Nothing OrElse Key.Length <= 0 Then
            Throw New ArgumentNullException("Key")
        End If
        If Salt Is Nothing OrElse Salt.Length <= 0 Then
            Throw New ArgumentNullException("Salt")
        End If
        Dim aesAlg As RijndaelManaged = Nothing
        Dim plaintext As String = Nothing
        Try
            aesAlg = New RijndaelManaged()
            Dim rfc As Rfc2898DeriveBytes = New Rfc2898DeriveBytes(Key, System.Text.Encoding.ASCII.GetBytes(Salt))

            aesAlg.Key = rfc.GetBytes(16)
            aesAlg.IV = rfc.GetBytes(16)
            aesAlg.Mode = CipherMode.CBC
            aesAlg.Padding = PaddingMode.Zeros
            ' Create a decryptor to perform the stream transform.
            Dim decryptor As ICryptoTransform = aesAlg.CreateDecryptor(aesAlg.Key, aesAlg.IV)
            ' Create the streams used for decryption.
            Using msDecrypt As MemoryStream = New MemoryStream(cipherText)

                Using csDecrypt As CryptoStream = New CryptoStream(msDecrypt, decryptor, CryptoStreamMode.Read)

                    ' StreamReader decodes as UTF-8 by default. Because zero padding is not
                    ' removed on decryption, the returned string can end with NUL characters from
                    ' the last block.
                    Using srDecrypt As StreamReader = New StreamReader(csDecrypt)
                        ' Read the decrypted bytes from the decrypting stream and place them in a string.
                        plaintext = srDecrypt.ReadToEnd()
                    End Using
                End Using
            End Using
        Finally
            ' Clear the RijndaelManaged object.
            If aesAlg IsNot Nothing Then aesAlg.Clear()
        End Try
        Return plaintext
    End Function


    ''' <summary>
    ''' Returns degrees counter-clockwise from the positive X axis, with Y growing downward as on
    ''' screen. Point 2 directly right of point 1 gives 0, above gives 90, left gives 180 and below
    ''' gives 270. (0,0) to (-1,-1) gives 135, and (0,0) to (1,1) gives 315. Identical points give
    ''' 0.
    ''' </summary>
    Public Function GetAngle(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double) As Double
        Dim Phi, Dy As Double
        ' determine dy ... distance between the 2 Y points
        Dy = Abs(Y2 - Y1)

        ' if X1 = X2 and Y1 = Y2, return 0
        If X1 = X2 And Y1 = Y2 Then
            Return 0
        End If

        ' if Dy = 0 then answer is either 0 or 180 degrees ... whether or not x2 > x1
        If Dy = 0 And X1 < X2 Then
            Return 0
        ElseIf Dy = 0 And X1 > X2 Then
            Return 180
        End If

        ' otherwise, do the work to get the angle (returned in degrees)
        Phi = Abs(X2 - X1)
        ' Dividing the horizontal distance by the vertical one measures the angle from the
        ' vertical axis. Dy cannot be zero here because the checks above already returned in that
        ' case.
        Phi = Atan(Phi / Dy)

        ' IF X2 is > X1 and Y2 > Y1 then we are in the 4th quadrant (lower right)
        If Y2 > Y1 Then Phi = PI - Phi

        ' if X2 is < X1 and Y2 > Y1 then we are in the 3rd quadrant (lower left)
        If X2 < X1 Then Phi = -Phi

        ' convert Phi to spots on a compass. That is, North is 0 degrees, 
        '   East is  90 degrees, South is 180 degrees and West is 270 degrees 
        Phi = (PI / 2) - Phi

        ' if negative, convert to positive equivalent
        If Phi < 0 Then Phi = (2 * PI) + Phi

        ' return the value converted to degrees
        Return Phi * (180 / PI)
    End Function
    ''' <summary>
    ''' An empty string returns True. Char.IsNumber also accepts Unicode numeric characters beyond
    ''' 0-9, and a Nothing string throws when the loop starts.
    ''' </summary>
    Public Function AreAllValidNumericChars(ByVal str As String) As Boolean
        ' This function returns true if ALL of the
        ' characters in the string are numbers.
        ' Otherwise, it returns False.
        Dim c As Char
        For Each c In str
            If Not Char.IsNumber(c) Then
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Replaces SourceImage with a new bitmap that is ShadowDistance pixels wider and taller,
    ''' showing the image over a soft shadow on a solid background.
    ''' </summary>
    <STAThread>
    Public Sub DropShadow(ByRef SourceImage As System.Drawing.Bitmap, _
            ByVal ShadowColor As Color, _
            ByVal BackgroundColor As Color, _
            Optional ByVal ShadowDirection As ShadowDirections = ShadowDirections.BOTTOM_RIGHT, _
            Optional ByVal ShadowOpacity As Integer = 190, _
            Optional ByVal ShadowSoftness As Integer = 4, _
            Optional ByVal ShadowDistance As Integer = 5, _
            Optional ByVal ShadowRoundedEdges As Boolean = True)

        ' Check if image source have value
        If SourceImage Is Nothing = True Then
            Exit Sub
        End If


        ' Set opacity
        If ShadowOpacity < 0 Then
            ShadowOpacity = 0
        ElseIf ShadowOpacity > 255 Then
            ShadowOpacity = 255
        End If

        ' Set softness
        If ShadowSoftness < 1 Then
            ShadowSoftness = 1
        ElseIf ShadowSoftness > 30 Then
            ShadowSoftness = 30
        End If

        ' Set distance
        If ShadowDistance < 1 Then
            ShadowDistance = 1
        ElseIf ShadowDistance > 50 Then
            ShadowDistance = 50
        End If

        ' Set shadow color
        If ShadowColor = Color.Transparent Then
            ShadowColor = Color.Black
        End If

        ' Set background color
        If BackgroundColor = Color.Transparent Then
            BackgroundColor = Color.White
        End If

        Dim newImageWidth As Integer
        Dim newImageHeight As Integer
        Dim shadowWidth As Integer
        Dim shadowHeight As Integer

        Dim imageGraphicMaster As Graphics = Nothing
        Dim imageShadow As System.Drawing.Bitmap = Nothing
        Dim imageShadowGraphic As Graphics = Nothing
        Dim imageDrawShadow As System.Drawing.Bitmap = Nothing

        Dim fillShadow As Integer

        Try

            ' Make shadow

            ' Set shadow

            shadowWidth = CInt(SourceImage.Width / ShadowSoftness)
            shadowHeight = CInt(SourceImage.Height / ShadowSoftness)

            ' Define new shadow
            imageShadow = New Bitmap(shadowWidth, shadowHeight)
            imageShadowGraphic = Graphics.FromImage(imageShadow)

            ' Set background of shadow color
            imageShadowGraphic.Clear(Color.Transparent)

            ' Set shadow image quality
            imageShadowGraphic.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            imageShadowGraphic.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            ' Set rounded edges for shadow
            fillShadow = 0
            ' Rounded edges move the fill one pixel right and down, leaving a transparent top row
            ' and left column. The bicubic scale-up below blends these into a soft edge.
            If ShadowRoundedEdges = True Then
                fillShadow = 1
            End If
            imageShadowGraphic.FillRectangle(New SolidBrush(Color.FromArgb(ShadowOpacity, ShadowColor)), fillShadow, fillShadow, shadowWidth, shadowHeight)
            imageShadowGraphic.Dispose()


            ' Draw shadow with soft edges

            ' Set new image draw shadow
            newImageWidth = CInt(SourceImage.Width + ShadowDistance)
            newImageHeight = CInt(SourceImage.Height + ShadowDistance)

            imageDrawShadow = New Bitmap(newImageWidth, newImageHeight)
            imageGraphicMaster = Graphics.FromImage(imageDrawShadow)

            ' Set backgorund color
            imageGraphicMaster.Clear(BackgroundColor)

            ' Set image quality
            imageGraphicMaster.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            imageGraphicMaster.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            ' Draw shadow
            imageGraphicMaster.DrawImage(imageShadow, New Rectangle(0, 0, newImageWidth, newImageHeight), 0, 0, imageShadow.Width, imageShadow.Height, GraphicsUnit.Pixel)

            ' BOTTOM_RIGHT draws the source at the origin, so the shadow shows in the
            ' ShadowDistance-wide strip at the right and bottom. The other directions first flip
            ' the canvas, which already holds the shadow, to move that soft margin, then draw the
            ' source offset to the opposite side.
            Select Case ShadowDirection
                Case ShadowDirections.BOTTOM_RIGHT

                    imageGraphicMaster.DrawImage(SourceImage, New Rectangle(0, 0, SourceImage.Width, SourceImage.Height), 0, 0, SourceImage.Width, SourceImage.Height, GraphicsUnit.Pixel)

                Case ShadowDirections.BOTTOM_LEFT

                    ' The Graphics is disposed before RotateFlip and a new one is taken
                    ' afterwards, so the following drawing targets the flipped bitmap.
                    imageGraphicMaster.Dispose()
                    imageDrawShadow.RotateFlip(RotateFlipType.RotateNoneFlipX)
                    imageGraphicMaster = Graphics.FromImage(imageDrawShadow)
                    imageGraphicMaster.DrawImage(SourceImage, New Rectangle(ShadowDistance, 0, SourceImage.Width, SourceImage.Height), 0, 0, SourceImage.Width, SourceImage.Height, GraphicsUnit.Pixel)

                Case ShadowDirections.TOP_LEFT

                    imageGraphicMaster.Dispose()
                    imageDrawShadow.RotateFlip(RotateFlipType.Rotate180FlipNone)
                    imageGraphicMaster = Graphics.FromImage(imageDrawShadow)
                    imageGraphicMaster.DrawImage(SourceImage, New Rectangle(ShadowDistance, ShadowDistance, SourceImage.Width, SourceImage.Height), 0, 0, SourceImage.Width, SourceImage.Height, GraphicsUnit.Pixel)

                Case ShadowDirections.TOP_RIGHT

                    imageGraphicMaster.Dispose()
                    imageDrawShadow.RotateFlip(RotateFlipType.Rotate180FlipX)
                    imageGraphicMaster = Graphics.FromImage(imageDrawShadow)
                    imageGraphicMaster.DrawImage(SourceImage, New Rectangle(0, ShadowDistance, SourceImage.Width, SourceImage.Height), 0, 0, SourceImage.Width, SourceImage.Height, GraphicsUnit.Pixel)

            End Select

            ' Clear all
            imageGraphicMaster.Dispose()
            imageGraphicMaster = Nothing
            imageShadow.Dispose()
            imageShadow = Nothing

            ' Set return image
            SourceImage = New Bitmap(imageDrawShadow)
            imageDrawShadow.Dispose()
            imageDrawShadow = Nothing

        Catch ex As Exception

            ' Clear all

            If Not imageGraphicMaster Is Nothing Then
                imageGraphicMaster.Dispose()
                imageGraphicMaster = Nothing
            End If

            If Not imageShadow Is Nothing Then
                imageShadow.Dispose()
                imageShadow = Nothing
            End If

            If Not imageDrawShadow Is Nothing Then
                imageDrawShadow.Dispose()
                imageDrawShadow = Nothing
            End If

        End Try

    End Sub
    ''' <summary>
    ''' Hashes the ASCII bytes of the input and returns 32 lowercase hex characters. ASCIIEncoding
    ''' turns non-ASCII characters into '?' before hashing.
    ''' </summary>
    Function MD5(ByVal number As String) As String

        Dim encoder As New ASCIIEncoding
        Dim MyString As String = ""
        Dim bytes() As Byte = encoder.GetBytes(number)

        Dim crypt As New MD5CryptoServiceProvider
        Dim hash() As Byte = crypt.ComputeHash(bytes)

        For Each b As Byte In hash
            MyString &= b.ToString("x2")
        Next

        Return MyString

    End Function
    ''' <summary>
    ''' Adds or removes one index in the node's right-side icon list, and reassigns the list only
    ''' when it actually changed. Adding an index that is already present, or removing one that is
    ''' absent, does nothing. Any error, including a Nothing node, is swallowed.
    ''' </summary>
    Public Sub UpdateNodeIcon(ByVal thePageNode As TreeNodeAdv, ByVal imageIndex As Integer, ByVal appendImage As Boolean)
        Try
            Dim iconIDS As New List(Of Integer)
            iconIDS.AddRange(thePageNode.RightImageIndices)
            If appendImage Then
                If Not iconIDS.Contains(imageIndex) Then
                    iconIDS.Add(imageIndex)
                    thePageNode.RightImageIndices = iconIDS.ToArray
                End If
            Else
                If iconIDS.Contains(imageIndex) Then
                    iconIDS.Remove(imageIndex)
                    thePageNode.RightImageIndices = iconIDS.ToArray
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Icon index 0 marks timers. A subpage node sits directly under the project node. A page has
    ''' one child node per orientation, each marked for its own timers, and the page node is marked
    ''' if either orientation has any.
    ''' </summary>
    Public Sub UpdateTimersIcon(ByVal thePage As Page)
        If TypeOf thePage Is Subpage Then
            Dim node As TreeNodeAdv = frmMain.FindNode(thePage.Name, frmMain.FindNodeByName(currentProject.FullName, Nothing))
            Call UpdateNodeIcon(node, 0, thePage.Timers.Count)
        Else
            Dim node As TreeNodeAdv = frmMain.FindNode(thePage.Orientation, frmMain.FindNode(thePage.Name, frmMain.FindNodeByName(currentProject.FullName, Nothing)))
            Call UpdateNodeIcon(node, 0, thePage.Timers.Count)

            Dim pageNode As TreeNodeAdv = frmMain.FindNode(thePage.Name, frmMain.FindNodeByName(currentProject.FullName, Nothing))
            ' The Integer count converts to Boolean, so any nonzero count means True.
            Dim hasTimers As Boolean = thePage.Timers.Count
            If Not hasTimers Then
                ' IIf picks the other orientation, so "portrait" looks up "landscape" and the
                ' reverse. That page must exist, or .Timers on Nothing throws.
                hasTimers = currentProject.GetPage(thePage.Name, IIf(thePage.Orientation = "portrait", "landscape", "portrait")).Timers.Count
            End If
            Call UpdateNodeIcon(pageNode, 0, hasTimers)
        End If
    End Sub
    ''' <summary>
    ''' Same node logic as UpdateTimersIcon but with icon index 1 and gesture counts. It runs when
    ''' the gesture form raises UpdatePageNode.
    ''' </summary>
    Public Sub UpdateGesturesIcon(ByVal thePage As Page) Handles FormGestureManager.UpdatePageNode
        If TypeOf thePage Is Subpage Then
            Dim node As TreeNodeAdv = frmMain.FindNode(thePage.Name, frmMain.FindNodeByName(currentProject.FullName, Nothing))
            Call UpdateNodeIcon(node, 1, thePage.Gestures.Count)
        Else
            Dim node As TreeNodeAdv = frmMain.FindNode(thePage.Orientation, frmMain.FindNode(thePage.Name, frmMain.FindNodeByName(currentProject.FullName, Nothing)))
            Call UpdateNodeIcon(node, 1, thePage.Gestures.Count)

            Dim pageNode As TreeNodeAdv = frmMain.FindNode(thePage.Name, frmMain.FindNodeByName(currentProject.FullName, Nothing))
            Dim hasGestures As Boolean = thePage.Gestures.Count
            If Not hasGestures Then
                ' Checks the page's other orientation, so the page node stays marked while either
                ' orientation still has gestures.
                hasGestures = currentProject.GetPage(thePage.Name, IIf(thePage.Orientation = "portrait", "landscape", "portrait")).Gestures.Count
            End If
            Call UpdateNodeIcon(pageNode, 1, hasGestures)
        End If
    End Sub
    ''' <summary>
    ''' Icon index 2 marks a non-empty Tags string. Only the page's own node is updated, with no
    ''' per-orientation nodes. It runs when the tags form raises UpdatePageNode.
    ''' </summary>
    Private Sub UpdateTagIcon(ByVal thePage As Page) Handles FormTags.UpdatePageNode
        Dim node As TreeNodeAdv = frmMain.FindNode(thePage.Name, frmMain.FindNodeByName(currentProject.FullName, Nothing))
        Call UpdateNodeIcon(node, 2, (thePage.Tags <> ""))
    End Sub
    ''' <summary>
    ''' FontFamily throws ArgumentException for a family that is not installed. In that case the
    ''' call returns Verdana when AllowReplacement is True and Nothing when it is False.
    ''' </summary>
    Public Function GetFont(ByVal fontName As String, Optional ByVal AllowReplacement As Boolean = True) As System.Drawing.FontFamily
        Try
            Return New System.Drawing.FontFamily(fontName)
        Catch ex As System.ArgumentException
            If AllowReplacement Then
                Return New System.Drawing.FontFamily(("Verdana"))
            Else
                Return Nothing
            End If
        End Try
    End Function
    ''' <summary>
    ''' filePath is taken relative to the application folder. The font chooser reloads only after
    ''' DeviceFonts has been filled; a missing file is only logged.
    ''' </summary>
    Public Sub LoadFontList(ByVal filePath As String)
        If File.Exists(My.Application.Info.DirectoryPath & System.IO.Path.DirectorySeparatorChar & filePath) Then
            DeviceFonts.Load(My.Application.Info.DirectoryPath & System.IO.Path.DirectorySeparatorChar & filePath)
            FormFontChooser.LoadFonts()
        Else
            WriteToLog("Font List Not Found: " & My.Application.Info.DirectoryPath & System.IO.Path.DirectorySeparatorChar & filePath)
        End If
    End Sub
    ''' <summary>
    ''' True when folderName is folder or lies under it; a sibling whose name only begins with
    ''' folder's name is not.
    ''' </summary>
    Public Function IsInFolder(ByVal folderName As String, ByVal folder As String) As Boolean
        ' Appending a backslash to both sides stops a prefix from matching a sibling folder. For
        ' example, "C:\A\images" with folder "C:\A\img\" compares "C:\A\images\" against
        ' "C:\A\img\" and gives False.
        Return (folderName & "\").StartsWith(folder.TrimEnd("\"c) & "\", StringComparison.OrdinalIgnoreCase)
    End Function
    ''' <summary>
    ''' Returns the image's path relative to the project's image folder, using forward slashes. A
    ''' file outside that folder is first copied into the folder's root, with a prompt if the name
    ''' is already taken. Declining the overwrite returns Nothing.
    ''' </summary>
    Public Function MakePathLocal(ByVal path As String) As String
        Dim theImage As New FileInfo(path)
        If Not IsInFolder(theImage.DirectoryName, currentProject.ImagePath.FullName) Then 'File is not already in currentProject.ImagePath
            If Not Directory.Exists(currentProject.ImagePath.FullName) Then
                Directory.CreateDirectory(currentProject.ImagePath.FullName)
            End If
            If Not File.Exists(currentProject.ImagePath.FullName & "\" & theImage.Name) Then
                File.Copy(theImage.FullName, currentProject.ImagePath.FullName & "\" & theImage.Name, False)
                theImage = New FileInfo(currentProject.ImagePath.FullName & "\" & theImage.Name)
            Else
                Dim result As MsgBoxResult = MsgBox("A file named '" & theImage.Name & "' already exists in the current project's asset folder. Would you like to overwrite it?", MsgBoxStyle.YesNo, "Overwrite existing file?")
                If result = MsgBoxResult.Yes Then
                    File.Copy(theImage.FullName, currentProject.ImagePath.FullName & "\" & theImage.Name, True)
                    theImage = New FileInfo(currentProject.ImagePath.FullName & "\" & theImage.Name)
                Else
                    Return Nothing
                End If

            End If
        End If
        ' Removes the image-folder prefix from the file's directory. With folder "C:\P\images" and
        ' file "C:\P\images\btn\a.png", the remainder "\btn" becomes "btn\a.png" and then
        ' "btn/a.png". A file in the root gives just "a.png".
        Dim relativePath As String = theImage.Directory.FullName.Remove(0, currentProject.ImagePath.FullName.Length)
        If relativePath = "" Then
            relativePath = theImage.Name
        Else
            relativePath = relativePath.Substring(1) & "\" & theImage.Name
        End If
        Return relativePath.Replace("\", "/") 'make path universal
    End Function
    ''' <summary>
    ''' IPAddress.TryParse also accepts short numeric forms, so "1" counts as valid here and parses
    ''' as 0.0.0.1.
    ''' </summary>
    Public Function IsIPAddressValid(ByVal addrString As String) As Boolean
        Dim Address As IPAddress = Nothing
        Return IPAddress.TryParse(addrString, Address)
    End Function
    ''' <summary>
    ''' colorString has no declared type, so its members are late-bound. Text starting with "rgb"
    ''' goes through the regex; anything else, such as "#FF0000" or a named colour, goes to
    ''' ColorTranslator.FromHtml.
    ''' </summary>
    Public Function ConvertGUIColor(ByVal colorString) As Color
        If colorString.StartsWith("rgb") Then
            Dim rgbRegex As New Regex("rgba?\((\d+),(\d+),(\d+)(?:,([\d\.]+))?\)")
            Dim rgbValues As Match = rgbRegex.Match(colorString)
            ' The regex allows no spaces between values, and alpha runs from 0 to 1, scaled by
            ' 255. "rgba(255,0,0,0.5)" gives alpha 127.5, which rounds to 128 on conversion, and
            ' plain "rgb(...)" gives 255. A string the regex cannot match leaves the groups empty,
            ' and converting those throws.
            Return Color.FromArgb(If(rgbValues.Groups(4).Success, Double.Parse(rgbValues.Groups(4).Value) * 255, 255), rgbValues.Groups(1).Value, rgbValues.Groups(2).Value, rgbValues.Groups(3).Value)
        Else
            Return ColorTranslator.FromHtml(colorString)
        End If
    End Function

    ''' <summary>
    ''' On each hooked mouse-down, every MDI child that is waiting for a text or custom-join
    ''' assignment runs that assignment, unless its AssignTextClicked returns True.
    ''' </summary>
    Private Sub m_clsMouseHook_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles m_clsMouseHook.MouseDown
        For Each childForm As PageForm In frmMain.MdiChildren
            If childForm.AssigningText Then
                If Not childForm.AssignTextClicked() Then childForm.AssignText()
            ElseIf childForm.AssigningCustomJoin Then
                If Not childForm.AssignTextClicked() Then childForm.AssignCustomJoin()
            End If
        Next
    End Sub

    ''' <summary>
    ''' These signatures match AppDomain.UnhandledException and Application.ThreadException. Each
    ''' handler only logs the full exception text, so nothing is written for non-administrators.
    ''' </summary>
    Public Sub MYExceptionHandler(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        Dim ex As Exception = e.ExceptionObject
        WriteToLog("CRITICAL ERROR: " & ex.ToString)
    End Sub
    Public Sub MYThreadHandler(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
        Dim ex As Exception = e.Exception
        WriteToLog("CRITICAL ERROR: " & ex.ToString)
    End Sub

#End Region
End Module
