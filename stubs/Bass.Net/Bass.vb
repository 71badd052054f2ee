' Stand-in for the BASS audio library (Un4seen.Bass): a sound card that plays silently.
' Written from cBassPlayer.vb's calls, with only the members it uses plus output-device enumeration.
' Output devices: 0 "No sound", 1 the default output; one recording device with one input.
' A stream's length comes from its file (a RIFF/WAVE header's data size and byte rate, else the
' file's size at 16000 bytes/s, as a 128 kbit/s MP3); it "plays" by the clock until that length
' has passed (a looped stream keeps playing). Every call sets the code BASS_ErrorGetCode returns.
Imports System.IO
Imports System.Collections.Generic

Namespace Un4seen.Bass

    Public Enum BASSActive
        BASS_ACTIVE_STOPPED = 0
        BASS_ACTIVE_PLAYING = 1
        BASS_ACTIVE_STALLED = 2
        BASS_ACTIVE_PAUSED = 3
    End Enum

    Public Enum BASSInit
        BASS_DEVICE_DEFAULT = 0
    End Enum

    Public Enum BASSFlag
        BASS_SAMPLE_LOOP = 4
        BASS_SAMPLE_FLOAT = 256
    End Enum

    Public Enum BASSMode
        BASS_POS_BYTES = 0
    End Enum

    ' Codes as cBassPlayer.ErrorReport numbers them.
    Public Enum BASSError
        BASS_OK = 0
        BASS_ERROR_FILEOPEN = 2
        BASS_ERROR_BUFLOST = 4
        BASS_ERROR_HANDLE = 5
        BASS_ERROR_INIT = 8
        BASS_ERROR_ALREADY = 14
        BASS_ERROR_ILLPARAM = 20
        BASS_ERROR_DEVICE = 23
        BASS_ERROR_FILEFORM = 41
    End Enum

    ' Flags of an input: the on/off state in the low bits, the input's type in the top byte.
    Public Enum BASSInput
        BASS_INPUT_OFF = &H10000
        BASS_INPUT_ON = &H20000
        BASS_INPUT_TYPE_MASK = &HFF000000
        BASS_INPUT_TYPE_DIGITAL = &H1000000
        BASS_INPUT_TYPE_LINE = &H2000000
        BASS_INPUT_TYPE_MIC = &H3000000
        BASS_INPUT_TYPE_SYNTH = &H4000000
        BASS_INPUT_TYPE_CD = &H5000000
        BASS_INPUT_TYPE_PHONE = &H6000000
        BASS_INPUT_TYPE_SPEAKER = &H7000000
        BASS_INPUT_TYPE_WAVE = &H8000000
        BASS_INPUT_TYPE_AUX = &H9000000
        BASS_INPUT_TYPE_ANALOG = &HA000000
    End Enum

    Public NotInheritable Class BassNet
        Private Shared regEmail As String = ""
        Private Shared regKey As String = ""

        ''' <summary>
        ''' Only stores the two values, and nothing in this stub reads them; the real
        ''' BassNet.Registration registers the Bass.Net wrapper so that its splash screen is not
        ''' shown.
        ''' </summary>
        Public Shared Sub Registration(ByVal eMail As String, ByVal registrationKey As String)
            regEmail = eMail
            regKey = registrationKey
        End Sub
    End Class

    Public Class BASS_DEVICEINFO
        Public name As String = ""
        Public driver As String = ""
        Private myEnabled As Boolean
        Private myDefault As Boolean

        Public ReadOnly Property IsEnabled() As Boolean
            Get
                Return myEnabled
            End Get
        End Property

        Public ReadOnly Property IsDefault() As Boolean
            Get
                Return myDefault
            End Get
        End Property

        Friend Sub Fill(ByVal Name_ As String, ByVal Driver_ As String, ByVal Enabled As Boolean, ByVal IsDefault_ As Boolean)
            name = Name_ : driver = Driver_ : myEnabled = Enabled : myDefault = IsDefault_
        End Sub

        Public Overrides Function ToString() As String
            Return name
        End Function
    End Class

    Public NotInheritable Class Bass

        Private Class Channel
            Public Length As Long          ' bytes
            Public BytesPerSecond As Double
            Public IsLoop As Boolean
            Public Playing As Boolean
            Public StartPos As Long         ' position when play (re)started or stop froze it
            Public StartTicks As Long       ' clock at play

            ' The position the clock gives; a non-looping channel stops at its end.
            Public Function Position() As Long
                If Not Playing Then Return StartPos
                Dim pos As Long = StartPos + CLng((Clock.ElapsedTicks - StartTicks) / Stopwatch.Frequency * BytesPerSecond)
                If pos < Length Then Return pos
                If IsLoop AndAlso Length > 0 Then Return pos Mod Length
                Playing = False
                StartPos = Length
                Return Length
            End Function
        End Class

        Private Const RawBytesPerSecond As Double = 16000 ' 128 kbit/s
        Private Shared ReadOnly OutputDevices() As String = {"No sound", "Silent output"}
        Private Shared ReadOnly RecordDevices() As String = {"Silent input"}
        Private Shared ReadOnly Clock As Stopwatch = Stopwatch.StartNew()
        Private Shared ReadOnly Channels As New Dictionary(Of Integer, Channel)
        Private Shared lastError As BASSError = BASSError.BASS_OK
        Private Shared initDevice As Integer = -1
        Private Shared recordInit(RecordDevices.Length - 1) As Boolean
        Private Shared recordDevice As Integer = -1
        Private Shared inputOn As Boolean = True
        Private Shared inputVolume As Single = 1
        Private Shared volume As Single = 1
        Private Shared nextHandle As Integer = &H10000
        Private Shared pluginCount As Integer = 0

        Private Shared Function Result(ByVal Code As BASSError) As Boolean
            lastError = Code
            Return Code = BASSError.BASS_OK
        End Function

        Public Shared Function BASS_ErrorGetCode() As BASSError
            Return lastError
        End Function

        ' Decoding is the stand-in's own; a plugin file is only checked to exist.
        Public Shared Function BASS_PluginLoad(ByVal file As String) As Integer
            If Not Result(If(System.IO.File.Exists(file), BASSError.BASS_OK, BASSError.BASS_ERROR_FILEOPEN)) Then Return 0
            pluginCount += 1
            Return pluginCount
        End Function

        Public Shared Function BASS_GetDeviceCount() As Integer
            Return OutputDevices.Length
        End Function

        Public Shared Function BASS_GetDeviceInfo(ByVal device As Integer, ByVal info As BASS_DEVICEINFO) As Boolean
            If device < 0 OrElse device >= OutputDevices.Length Then Return Result(BASSError.BASS_ERROR_DEVICE)
            info.Fill(OutputDevices(device), If(device = 0, "", "silent"), True, device = 1)
            Return Result(BASSError.BASS_OK)
        End Function

        ' device -1 is the default output (1).
        Public Shared Function BASS_Init(ByVal device As Integer, ByVal freq As Integer, ByVal flags As BASSInit, ByVal win As IntPtr) As Boolean
            ' freq, flags and win are ignored here, and once any device is initialised every later
            ' call fails with BASS_ERROR_ALREADY. Real BASS allows several different devices to be
            ' initialised and reports ALREADY only for the same device.
            If device = -1 Then device = 1
            If device < 0 OrElse device >= OutputDevices.Length Then Return Result(BASSError.BASS_ERROR_DEVICE)
            If initDevice <> -1 Then Return Result(BASSError.BASS_ERROR_ALREADY)
            initDevice = device
            Return Result(BASSError.BASS_OK)
        End Function

        ' Freeing the output frees its streams.
        Public Shared Function BASS_Free() As Boolean
            If initDevice = -1 Then Return Result(BASSError.BASS_ERROR_INIT)
            Channels.Clear()
            initDevice = -1
            Return Result(BASSError.BASS_OK)
        End Function

        Public Shared Function BASS_SetVolume(ByVal volume_ As Single) As Boolean
            If initDevice = -1 Then Return Result(BASSError.BASS_ERROR_INIT)
            If volume_ < 0 OrElse volume_ > 1 Then Return Result(BASSError.BASS_ERROR_ILLPARAM)
            ' The value is only stored and nothing in the stub reads it, whereas real
            ' BASS_SetVolume changes the output device's volume.
            volume = volume_
            Return Result(BASSError.BASS_OK)
        End Function

        Public Shared Function BASS_StreamCreateFile(ByVal file As String, ByVal offset As Long, ByVal length As Long, ByVal flags As BASSFlag) As Integer
            If initDevice = -1 Then Result(BASSError.BASS_ERROR_INIT) : Return 0
            If Not System.IO.File.Exists(file) Then Result(BASSError.BASS_ERROR_FILEOPEN) : Return 0
            ' Flags other than the loop flag, such as BASS_SAMPLE_FLOAT, are ignored, and nothing
            ' is decoded. Real BASS decodes the file, and its channel length is the decoded sample
            ' data, not the file size or a fixed byte rate.
            Dim ch As New Channel With {.IsLoop = (flags And BASSFlag.BASS_SAMPLE_LOOP) <> 0, .BytesPerSecond = RawBytesPerSecond}
            Using br As New BinaryReader(System.IO.File.OpenRead(file))
                Dim size As Long = br.BaseStream.Length - offset
                If length > 0 AndAlso length < size Then size = length
                If size <= 0 Then Result(BASSError.BASS_ERROR_FILEFORM) : Return 0
                ch.Length = size
                ' RIFF/WAVE: walk the chunks for "fmt " (byte rate at +8) and "data" (its size).
                Dim head As String = System.Text.Encoding.ASCII.GetString(br.ReadBytes(12))
                If head.StartsWith("RIFF") AndAlso head.EndsWith("WAVE") AndAlso head.Length = 12 Then
                    Dim rate As Long = 0, data As Long = -1
                    While br.BaseStream.Position + 8 <= br.BaseStream.Length
                        Dim id As String = System.Text.Encoding.ASCII.GetString(br.ReadBytes(4))
                        Dim chunkSize As Long = br.ReadUInt32()
                        Dim nextChunk As Long = br.BaseStream.Position + chunkSize + (chunkSize And 1)
                        If id = "fmt " AndAlso chunkSize >= 12 Then
                            br.ReadInt64() : rate = br.ReadUInt32()
                        ElseIf id = "data" Then
                            data = Math.Min(chunkSize, br.BaseStream.Length - br.BaseStream.Position)
                            Exit While
                        End If
                        br.BaseStream.Position = nextChunk
                    End While
                    If rate <= 0 OrElse data < 0 Then Result(BASSError.BASS_ERROR_FILEFORM) : Return 0
                    ch.Length = data
                    ch.BytesPerSecond = rate
                End If
            End Using
            nextHandle += 1
            Channels(nextHandle) = ch
            Result(BASSError.BASS_OK)
            Return nextHandle
        End Function

        Private Shared Function GetChannel(ByVal handle As Integer) As Channel
            Dim ch As Channel = Nothing
            Result(If(Channels.TryGetValue(handle, ch), BASSError.BASS_OK, BASSError.BASS_ERROR_HANDLE))
            Return ch
        End Function

        Public Shared Function BASS_StreamFree(ByVal handle As Integer) As Boolean
            If GetChannel(handle) Is Nothing Then Return False
            Channels.Remove(handle)
            Return True
        End Function

        ' Without restart a stopped channel goes on from where it stopped (from the start once ended).
        Public Shared Function BASS_ChannelPlay(ByVal handle As Integer, ByVal restart As Boolean) As Boolean
            Dim ch As Channel = GetChannel(handle)
            If ch Is Nothing Then Return False
            Dim pos As Long = ch.Position()
            If restart OrElse pos >= ch.Length Then pos = 0
            If restart OrElse Not ch.Playing Then
                ch.StartPos = pos
                ch.StartTicks = Clock.ElapsedTicks
                ch.Playing = True
            End If
            Return True
        End Function

        Public Shared Function BASS_ChannelStop(ByVal handle As Integer) As Boolean
            Dim ch As Channel = GetChannel(handle)
            If ch Is Nothing Then Return False
            ch.StartPos = ch.Position()
            ch.Playing = False
            Return True
        End Function

        Public Shared Function BASS_ChannelIsActive(ByVal handle As Integer) As BASSActive
            Dim ch As Channel = GetChannel(handle)
            If ch Is Nothing Then Return BASSActive.BASS_ACTIVE_STOPPED
            ch.Position()
            Return If(ch.Playing, BASSActive.BASS_ACTIVE_PLAYING, BASSActive.BASS_ACTIVE_STOPPED)
        End Function

        ' Only byte positions exist (BASSMode.BASS_POS_BYTES).
        Public Shared Function BASS_ChannelGetLength(ByVal handle As Integer, ByVal mode As BASSMode) As Long
            Dim ch As Channel = GetChannel(handle)
            If ch Is Nothing Then Return -1
            Return ch.Length
        End Function

        Public Shared Function BASS_ChannelBytes2Seconds(ByVal handle As Integer, ByVal pos As Long) As Double
            Dim ch As Channel = GetChannel(handle)
            If ch Is Nothing OrElse pos < 0 Then Return -1
            Return pos / ch.BytesPerSecond
        End Function

        Public Shared Function BASS_RecordGetDeviceCount() As Integer
            Return RecordDevices.Length
        End Function

        Public Shared Function BASS_RecordGetDeviceInfo(ByVal device As Integer, ByVal info As BASS_DEVICEINFO) As Boolean
            If device < 0 OrElse device >= RecordDevices.Length Then Return Result(BASSError.BASS_ERROR_DEVICE)
            info.Fill(RecordDevices(device), "silent", True, device = 0)
            Return Result(BASSError.BASS_OK)
        End Function

        ' device -1 is the default recording device (0).
        Public Shared Function BASS_RecordInit(ByVal device As Integer) As Boolean
            If device = -1 Then device = 0
            If device < 0 OrElse device >= RecordDevices.Length Then Return Result(BASSError.BASS_ERROR_DEVICE)
            If recordInit(device) Then Return Result(BASSError.BASS_ERROR_ALREADY)
            recordInit(device) = True
            recordDevice = device
            Return Result(BASSError.BASS_OK)
        End Function

        Public Shared Function BASS_RecordSetDevice(ByVal device As Integer) As Boolean
            If device < 0 OrElse device >= RecordDevices.Length Then Return Result(BASSError.BASS_ERROR_DEVICE)
            If Not recordInit(device) Then Return Result(BASSError.BASS_ERROR_INIT)
            recordDevice = device
            Return Result(BASSError.BASS_OK)
        End Function

        ' The device has one input, a microphone (0); -1 is its master. Returns the flags, -1 on error.
        Public Shared Function BASS_RecordGetInput(ByVal input As Integer, ByRef volume_ As Single) As Integer
            If recordDevice = -1 Then Result(BASSError.BASS_ERROR_INIT) : Return -1
            If input < -1 OrElse input > 0 Then Result(BASSError.BASS_ERROR_ILLPARAM) : Return -1
            volume_ = inputVolume
            Result(BASSError.BASS_OK)
            If inputOn Then Return BASSInput.BASS_INPUT_TYPE_MIC
            Return BASSInput.BASS_INPUT_TYPE_MIC Or BASSInput.BASS_INPUT_OFF
        End Function

        ' A volume below 0 leaves the volume as it is.
        Public Shared Function BASS_RecordSetInput(ByVal input As Integer, ByVal flags As BASSInput, ByVal volume_ As Single) As Boolean
            If recordDevice = -1 Then Return Result(BASSError.BASS_ERROR_INIT)
            If input < -1 OrElse input > 0 OrElse volume_ > 1 Then Return Result(BASSError.BASS_ERROR_ILLPARAM)
            If (flags And BASSInput.BASS_INPUT_OFF) <> 0 Then inputOn = False
            If (flags And BASSInput.BASS_INPUT_ON) <> 0 Then inputOn = True
            If volume_ >= 0 Then inputVolume = volume_
            Return Result(BASSError.BASS_OK)
        End Function

    End Class

End Namespace
