' Stand-in for the Bass.Net sound library (namespace Un4seen.Bass). Written from the program's callers
' alone: SoundManager.vb and frmMain.Startup.vb.
' There is no sound device here: no sound is produced. A stream opens its file and plays silently,
' its position in bytes advancing with the time it plays until it reaches the length.
' A WAV file's length is the size of its "data" chunk, played at the byte rate of its "fmt " chunk.
' An MP3 file's length runs from its first frame (after an ID3v2 tag) to the end of the file, played
' at the bit rate of that first frame's header. Any other file is refused, as a file the library
' can't decode.
Imports System.IO

Namespace Un4seen.Bass

    Public Enum BASSInit
        BASS_DEVICE_DEFAULT = 0
    End Enum

    Public Enum BASSFlag
        BASS_DEFAULT = 0
    End Enum

    ''' <summary>
    ''' What a length or position is counted in; the callers pass 0, bytes.
    ''' </summary>
    Public Enum BASSMode
        BASS_POS_BYTES = 0
    End Enum

    Public Class BassNet
        Private Shared m_Email As String
        Private Shared m_Key As String

        ''' <summary>
        ''' Keeps the registration details given; nothing checks them.
        ''' </summary>
        Public Shared Sub Registration(email As String, registrationKey As String)
            m_Email = email
            m_Key = registrationKey
        End Sub
    End Class

    Public Class Bass

        Private Class Channel
            Public Length As Long
            Public BytesPerSecond As Long
            Public Played As New Stopwatch
        End Class

        Private Shared m_Initialized As Boolean = False
        Private Shared m_Channels As New Dictionary(Of Integer, Channel)
        Private Shared m_LastHandle As Integer = 0

        ''' <summary>
        ''' Readies the library for streams; with no device to open it always succeeds.
        ''' </summary>
        Public Shared Function BASS_Init(device As Integer, freq As Integer, flags As BASSInit, win As IntPtr) As Boolean
            m_Initialized = True
            Return True
        End Function

        ''' <summary>
        ''' Opens the file and returns the new stream's handle, or 0 when the library is not
        ''' initialised or the file can't be read. A length above 0 limits the stream.
        ''' </summary>
        Public Shared Function BASS_StreamCreateFile(file As String, offset As Long, length As Long, flags As BASSFlag) As Integer
            If Not m_Initialized Then Return 0
            Dim theChannel As New Channel
            Try
                Using reader As New BinaryReader(IO.File.OpenRead(file))
                    reader.BaseStream.Position = offset
                    theChannel.Length = Math.Max(0, reader.BaseStream.Length - offset)
                    If Not ReadWave(reader, theChannel) Then
                        reader.BaseStream.Position = offset
                        ReadMp3(reader, theChannel)
                    End If
                End Using
            Catch ex As Exception
                Return 0
            End Try
            If theChannel.BytesPerSecond <= 0 Then Return 0
            If length > 0 Then theChannel.Length = Math.Min(theChannel.Length, length)
            SyncLock m_Channels
                m_LastHandle += 1
                m_Channels(m_LastHandle) = theChannel
                Return m_LastHandle
            End SyncLock
        End Function

        ' A RIFF WAVE file gives its byte rate in the "fmt " chunk and its sound in the "data" chunk.
        Private Shared Function ReadWave(reader As BinaryReader, theChannel As Channel) As Boolean
            Dim theStream As Stream = reader.BaseStream
            If theStream.Length - theStream.Position < 12 Then Return False
            If ReadId(reader) <> "RIFF" Then Return False
            reader.ReadInt32()
            If ReadId(reader) <> "WAVE" Then Return False
            While theStream.Length - theStream.Position >= 8
                Dim id As String = ReadId(reader)
                Dim size As Long = reader.ReadUInt32()
                Dim start As Long = theStream.Position
                If id = "fmt " Then
                    reader.ReadInt32() ' format tag and channels
                    reader.ReadInt32() ' sample rate
                    theChannel.BytesPerSecond = reader.ReadInt32()
                ElseIf id = "data" Then
                    theChannel.Length = Math.Min(size, theStream.Length - start)
                    Return True
                End If
                theStream.Position = start + size + (size And 1)
            End While
            Return True
        End Function

        ' MPEG audio bit rates in kbit/s by bit rate index: MPEG-1 layers I, II, III, then
        ' MPEG-2/2.5 layer I, then MPEG-2/2.5 layers II and III.
        Private Shared ReadOnly m_BitRates()() As Integer = {
            New Integer() {0, 32, 64, 96, 128, 160, 192, 224, 256, 288, 320, 352, 384, 416, 448},
            New Integer() {0, 32, 48, 56, 64, 80, 96, 112, 128, 160, 192, 224, 256, 320, 384},
            New Integer() {0, 32, 40, 48, 56, 64, 80, 96, 112, 128, 160, 192, 224, 256, 320},
            New Integer() {0, 32, 48, 56, 64, 80, 96, 112, 128, 144, 160, 176, 192, 224, 256},
            New Integer() {0, 8, 16, 24, 32, 40, 48, 56, 64, 80, 96, 112, 128, 144, 160}}

        ' An MP3 file may start with an ID3v2 tag (its size in four 7-bit bytes, plus a 10-byte
        ' footer when flagged); the first frame header then gives the bit rate. Sample rate index 3,
        ' bit rate index 15 and free-format bit rates are no playable frame.
        Private Shared Sub ReadMp3(reader As BinaryReader, theChannel As Channel)
            Dim theStream As Stream = reader.BaseStream
            If theStream.Length - theStream.Position < 10 Then Exit Sub
            Dim tag() As Byte = reader.ReadBytes(10)
            If tag(0) = AscW("I"c) AndAlso tag(1) = AscW("D"c) AndAlso tag(2) = AscW("3"c) Then
                Dim size As Long = (CLng(tag(6)) << 21) Or (CLng(tag(7)) << 14) Or (CLng(tag(8)) << 7) Or tag(9)
                theStream.Position += size + If((tag(5) And &H10) <> 0, 10, 0)
            Else
                theStream.Position -= 10
            End If
            If theStream.Length - theStream.Position < 4 Then Exit Sub
            Dim header() As Byte = reader.ReadBytes(4)
            If header(0) <> &HFF OrElse (header(1) And &HE0) <> &HE0 Then Exit Sub
            Dim version As Integer = (header(1) >> 3) And 3 ' 3: MPEG-1, 2: MPEG-2, 0: MPEG-2.5
            Dim layer As Integer = (header(1) >> 1) And 3 ' 3: layer I, 2: layer II, 1: layer III
            Dim bitRateIndex As Integer = header(2) >> 4
                        If version = 1 OrElse layer = 0 OrElse bitRateIndex = 0 OrElse bitRateIndex = 15 OrElse (header(2) And &HC) = &HC Then Exit Sub
            Dim table As Integer = If(version = 3, 3 - layer, If(layer = 3, 3, 4))
            theChannel.BytesPerSecond = m_BitRates(table)(bitRateIndex) * 1000 \ 8
            theChannel.Length = theStream.Length - (theStream.Position - 4)
        End Sub

        Private Shared Function ReadId(reader As BinaryReader) As String
            Return Text.Encoding.ASCII.GetString(reader.ReadBytes(4))
        End Function

        Private Shared Function Find(handle As Integer) As Channel
            SyncLock m_Channels
                Dim theChannel As Channel = Nothing
                m_Channels.TryGetValue(handle, theChannel)
                Return theChannel
            End SyncLock
        End Function

        ''' <summary>
        ''' Starts or resumes the play clock; restart begins again from the start.
        ''' </summary>
        Public Shared Function BASS_ChannelPlay(handle As Integer, restart As Boolean) As Boolean
            Dim theChannel As Channel = Find(handle)
            If theChannel Is Nothing Then Return False
            If restart Then theChannel.Played.Reset()
            theChannel.Played.Start()
            Return True
        End Function

        Public Shared Function BASS_ChannelStop(handle As Integer) As Boolean
            Dim theChannel As Channel = Find(handle)
            If theChannel Is Nothing Then Return False
            theChannel.Played.Stop()
            Return True
        End Function

        ''' <summary>
        ''' The stream's length in bytes, or -1 for an unknown handle.
        ''' </summary>
        Public Shared Function BASS_ChannelGetLength(handle As Integer, mode As BASSMode) As Long
            Dim theChannel As Channel = Find(handle)
            If theChannel Is Nothing Then Return -1
            Return theChannel.Length
        End Function

        ''' <summary>
        ''' The bytes played so far, reaching the length exactly at the end; -1 for an unknown handle.
        ''' </summary>
        Public Shared Function BASS_ChannelGetPosition(handle As Integer, mode As BASSMode) As Long
            Dim theChannel As Channel = Find(handle)
            If theChannel Is Nothing Then Return -1
            Return Math.Min(theChannel.Length, theChannel.Played.ElapsedMilliseconds * theChannel.BytesPerSecond \ 1000)
        End Function

        Public Shared Function BASS_StreamFree(handle As Integer) As Boolean
            SyncLock m_Channels
                Return m_Channels.Remove(handle)
            End SyncLock
        End Function
    End Class

End Namespace
