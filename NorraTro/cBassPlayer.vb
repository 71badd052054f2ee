' Plays audio files in sequence through the BASS library, and also controls the output device,
' volume and microphone input. Files come in either as a list through prPlayListFiles or
' Play_Playlist, or from a folder scan in prMusicDir, which sorts them and hands them to
' prPlayListFiles. That setter filters them into the dtPlayList table. Play advances
' myAudioFilesIndex, loads that row's file into the one shared stream handle through OpenMediaFile
' and starts it, then enables a 500 ms timer. Each tick calls Play again once the channel reports
' stopped, so moving to the next track is driven by polling. Setting prAudioDeviceIndex to its own
' value frees and reinitializes BASS, and several members use this as a recovery step.
#Region "Imports"

Imports System.Data
Imports system.Data.sqlclient
Imports System.IO
Imports VB = Microsoft.VisualBasic.Strings
Imports VBFunc = Microsoft.VisualBasic.DateAndTime
Imports System.Threading
Imports System.Web
Imports System.Management

Imports Un4seen.Bass
Imports Un4seen.Bass.Misc
#End Region

Public Class cBassPlayer

#Region "Fields"

    Private Const col_Enable As String = "Enable"
    Private Const col_Filename As String = "Filename"
    ''' <summary>
    ''' Holds the result of the most recent BASS call; several members read it right after a call to
    ''' decide whether to report an error.
    ''' </summary>
    Private bErr As Boolean
    Private currentPlaybackRate As Double = 1
    ''' <summary>
    ''' The active playlist: one row per accepted file, with a Filename column and an Enable flag
    ''' that Play checks before opening the file.
    ''' </summary>
    Private dtPlayList As DataTable = New DataTable
    Private FsDrain As IntPtr = IntPtr.Zero
    Private InterfaceLanguage As Byte 'for error messages
    Private isAudioOnly As Boolean = False
    Private isFullScreen As Boolean = False
    Private isLoop As Boolean = False
    Private Media_Duration As Double
    Private Media_Position As Double
    Private mediaPosition As Long
    Private Microphones() As String
    Private myAudioFilesIndex As Integer
    ''' <summary>
    ''' Holds the BASS channel state; the live state is read from prBASS_ACTIVE instead.
    ''' </summary>
    Private myBASS_ACTIVE As Un4seen.Bass.BASSActive = BASSActive.BASS_ACTIVE_STOPPED
    Private myDeviceIndex As Integer = 0
    Private myDeviceName As String = ""
    Private myDeviceStatus As String = ""
    Private myFilename As String = ""
    Private myMicIndex As Byte = 0
    Private myMicOnOff As Boolean = True
    Private myMicVolume As Single = 1
    Private myMusicDir As String = ""
    Private myMusicOrder As Byte '1-ByName 2-ByDate 3-ByRandom
    Private myPlaylistFiles() As String
    Private myVolume As Integer = 100
    Private myWinInt As Integer
    ''' <summary>
    ''' BASS stream handle for the file currently loaded; 0 means none. Only one stream exists at a
    ''' time, so every open or free replaces it.
    ''' </summary>
    Private stream As Integer = 0
    ''' <summary>
    ''' Polls playback state every 500 ms so the next track starts after the current one stops;
    ''' CloseClip and the playlist setters turn it off.
    ''' </summary>
    Private Timer1 As System.Windows.Forms.Timer
    Private UseCtrl As System.Windows.Forms.Control
    Private UseHand As IntPtr
    ''' <summary>
    ''' Public flag with no reads or writes in this class.
    ''' </summary>
    Public AutoStart As Boolean
    ''' <summary>
    ''' Set to False while prPlayListFiles rebuilds the playlist table and back to True afterwards,
    ''' even if the rebuild fails.
    ''' </summary>
    Public IsReady As Boolean = True

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Loads the WMA plugin, opens the default output device at 44100 Hz, and prepares the polling
    ''' timer and the two playlist columns. Any failures are kept only in bErr and are not reported.
    ''' </summary>
    Sub New()

        BassNet.Registration("YOUR_BASS_EMAIL", "YOUR_BASS_REGISTRATION_KEY")
        bErr = Bass.BASS_PluginLoad("basswma.dll")
        bErr = Bass.BASS_Init(-1, 44100, BASSInit.BASS_DEVICE_DEFAULT, IntPtr.Zero)

        Timer1 = New System.Windows.Forms.Timer()
        Timer1.Interval = 500

        AddHandler Timer1.Tick, AddressOf Timer1_Tick

        dtPlayList.Columns.Add(col_Filename, GetType(String))
        dtPlayList.Columns.Add(col_Enable, GetType(Boolean))
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Stops the current stream and the advance timer but keeps the stream handle, so Play or
    ''' OpenMediaFile can free it later. With no stream loaded (handle 0), the timer is left as it
    ''' is.
    ''' </summary>
    Public Sub CloseClip()
        Try
            If Math.Abs(stream) > 0 Then
                bErr = Bass.BASS_ChannelStop(stream)
                Timer1.Enabled = False
            End If
        Catch ex As Exception
            showMsg(myFilename.Replace(MainPath, "") & vbCrLf & ex.Message, pSettings.InterfaceLanguage, "CloseClip")
            Timer1.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Raised each time Play moves the index. At the end of the list it fires twice: once with the
    ''' out-of-range index (for example 3 for a three-row list), then again with 0.
    ''' </summary>
    Public Event AudioFilesIndexChanged(ByVal Index As Integer)

    Public Event ErrMessage(ByVal Str As String)

    Public Event NormalMessage(ByVal Str As String)
    ''' <summary>
    ''' Replaces the playlist and starts from the first accepted file. The index is set to -1 so
    ''' that Play's increment lands on row 0. Because prVolume is applied after CloseClip, the new
    ''' volume takes effect before playback starts.
    ''' </summary>
    Public Sub Play_Playlist(ByVal Files() As String, ByVal Volume As Byte, ByVal isLoop As Boolean)
        CloseClip()
        Me.prIsLoop = isLoop
        Me.prAudioFilesIndex = -1
        Me.prPlayListFiles = Files
        Me.prVolume = Volume
        Me.Play()
    End Sub

    ''' <summary>
    ''' Moves to the next playlist row and starts it. Timer1_Tick calls this again each time the
    ''' channel stops, which is how the list keeps playing.
    ''' </summary>
    Public Sub Play()
        Dim ErrCode As Integer
        Dim Filename As String = ""
        Try
            myAudioFilesIndex += 1
            RaiseEvent AudioFilesIndexChanged(myAudioFilesIndex)

            ' End of the list: with looping on, playback wraps to row 0; otherwise the index
            ' resets to 0 and the timer stops, so playback ends. Empty list example: -1 becomes 0,
            ' and 0 >= 0 takes this branch.
            If (myAudioFilesIndex >= dtPlayList.Rows.Count) Then
                If isLoop Then
                    myAudioFilesIndex = 0
                    RaiseEvent AudioFilesIndexChanged(myAudioFilesIndex)
                Else
                    myAudioFilesIndex = 0
                    Timer1.Enabled = False
                    RaiseEvent AudioFilesIndexChanged(myAudioFilesIndex)
                    Exit Sub
                End If
            End If

            ' Reached only with looping on and an empty list; this prevents Rows(0) from being
            ' read.
            If dtPlayList.Rows.Count = 0 Then
                Exit Sub
            End If

            ' A disabled row is skipped without playing. If the timer is still running, the next
            ' tick sees a stopped channel and calls Play again, which moves past it.
            If dtPlayList.Rows(myAudioFilesIndex)(col_Enable) = False Then
                Exit Sub
            End If

            Filename = dtPlayList.Rows(myAudioFilesIndex)(col_Filename)

            Dim FileInf As FileInfo = New FileInfo(Filename)

            RaiseEvent NormalMessage(FileInf.DirectoryName & vbCrLf & FileInf.Name & vbCrLf & " Index: " & myAudioFilesIndex.ToString)

            ' Open failures stop the timer only the first time a given filename fails in a row, so
            ' a list does not keep retrying a broken file every 500 ms.
            If OpenMediaFile(Filename) = False Then
                Static LastFil As String = ""
                If LastFil <> Filename Then
                    LastFil = Filename
                    Timer1.Enabled = False
                End If
                Exit Sub
            End If

            bErr = Bass.BASS_ChannelPlay(stream, False)

            ' The error code is read straight after ChannelPlay so it reflects that call and not a
            ' later one.
            ErrCode = CInt(Bass.BASS_ErrorGetCode())

            If (Not bErr) Then
                PrintOnLogFile("Sub Play Err: " & ErrCode.ToString & " ")

                Select Case ErrCode
                    ' A lost buffer is recovered by freeing BASS, reinitializing the selected
                    ' output device (BASS device numbers are one higher than myDeviceIndex) and
                    ' reopening and replaying the same file.
                    Case BASSError.BASS_ERROR_BUFLOST
                        Bass.BASS_Free()
                        bErr = Bass.BASS_Init(myDeviceIndex + 1, 44100, 0, prWinInt)
                        If OpenMediaFile(Filename) Then bErr = Bass.BASS_ChannelPlay(stream, False)
                    Case Else
                        ErrorReport("Play", "BASS_ChannelPlay")
                End Select
            End If

            ' The timer is enabled even after a failed play attempt, so the next tick sees the
            ' channel stopped and advances.
            Timer1.Enabled = True

        Catch ex As Exception
            RaiseEvent ErrMessage(cDictionary.SelectValue("יש בעיה בקובץ", InterfaceLanguage) & vbCrLf & ex.Message & vbCrLf & Filename.Replace(MainPath, "") & vbCrLf & "Sub Play")

        End Try
    End Sub

    ''' <summary>
    ''' Returns a file's length in seconds by opening it into the shared stream handle. This frees
    ''' and replaces whatever stream was loaded, so it interrupts the current clip.
    ''' </summary>
    Public Function GetAudioDuration(ByVal FileName As String) As Single
        Dim Cmd As String
        If Me.stream <> False Then bErr = Bass.BASS_StreamFree(Me.stream)

        If (Not bErr) Then ErrorReport("GetAudioDuration", "BASS_StreamFree")

        Me.stream = Bass.BASS_StreamCreateFile(FileName, 0, 0, BASSFlag.BASS_SAMPLE_LOOP)

        Dim FileInf As FileInfo = New FileInfo(FileName)
        Cmd = ""
        ' Only an existing zero-byte file gets the extra localized note added to the error report.
        If FileInf.Exists AndAlso FileInf.Length = 0 Then
            Cmd = cDictionary.SelectValue("הקובץ ריק", InterfaceLanguage)
        End If

        If stream = 0 Then
            ErrorReport("GetAudioDuration ," & Cmd, "FileName=" & FileInf.Name & vbCrLf & "BASS_StreamCreateFile ,Length=" & If(FileInf.Exists, FileInf.Length.ToString, "-"))
        End If

        ' The length in bytes is converted to seconds by BASS using the stream's format. If stream
        ' creation failed, the handle is 0 and the result comes from calling BASS on that handle.
        Dim len As Long = Bass.BASS_ChannelGetLength(stream, 0)
        Dim time As Single = Bass.BASS_ChannelBytes2Seconds(stream, len)

        Return time

    End Function

    Public WriteOnly Property prInterfaceLanguage() As Byte
        Set(ByVal value As Byte)
            InterfaceLanguage = value
        End Set
    End Property

    ''' <summary>
    ''' Turns the last BASS error code into a readable message and shows it. Code 0 returns
    ''' silently. FILEOPEN (2) and INIT (8) first show an extra localized message. Codes with no
    ''' case here still show the text "FuncStr / Err=n / ".
    ''' </summary>
    Private Sub ErrorReport(ByVal SubName As String, ByVal FuncStr As String)
        ' get error code
        Dim errorCode As Integer = CInt(Bass.BASS_ErrorGetCode())
        Dim strErrMsg As String = ""
        strErrMsg &= FuncStr & " / Err=" & errorCode.ToString & " / "
        ' error occured
        Select Case errorCode
            Case 0 ' BASSError.BASS_OK:
                Exit Sub
            Case 1 ' BASSError.BASS_ERROR_MEM:
                strErrMsg += "MEM"
            Case 2 ' BASSError.BASS_ERROR_FILEOPEN:
                strErrMsg += "FILEOPEN"
                showMsg(cDictionary.SelectValue("יש בעיה בפתיחת הקובץ", InterfaceLanguage) & vbCrLf & strErrMsg, 0, SubName)
            Case 3 ' BASSError.BASS_ERROR_DRIVER:
                strErrMsg += "DRIVER"
            Case 4 ' BASSError.BASS_ERROR_BUFLOST:
                strErrMsg += "BUFLOST"
            Case 5 ' BASSError.BASS_ERROR_HANDLE:
                strErrMsg += "HANDLE"
            Case 6 ' BASSError.BASS_ERROR_FORMAT:
                strErrMsg += "FORMAT"
            Case 7 ' BASSError.BASS_ERROR_POSITION:
                strErrMsg += "POSITION"
            Case 8 ' BASSError.BASS_ERROR_INIT:
                strErrMsg += "INIT"
                showMsg(cDictionary.SelectValue("יש בעיה בכרטיס הקול", InterfaceLanguage) & vbCrLf & strErrMsg, 0, SubName)
            Case 9 ' BASSError.BASS_ERROR_START:
                strErrMsg += "START"
            Case 14 ' BASSError.BASS_ERROR_ALREADY:
                strErrMsg += "ALREADY"
            Case 18 ' BASSError.BASS_ERROR_NOCHAN:
                strErrMsg += "NOCHAN"
            Case 19 ' BASSError.BASS_ERROR_ILLTYPE:
                strErrMsg += "ILLTYPE"
            Case 20 ' BASSError.BASS_ERROR_ILLPARAM:
                strErrMsg += "ILLPARAM"
            Case 21 ' BASSError.BASS_ERROR_NO3D:
                strErrMsg += "NO3D"
            Case 22 ' BASSError.BASS_ERROR_NOEAX:
                strErrMsg += "NOEAX"
            Case 23 ' BASSError.BASS_ERROR_DEVICE:
                strErrMsg += "DEVICE"
            Case 24 ' BASSError.BASS_ERROR_NOPLAY:
                strErrMsg += "NOPLAY"
            Case 25 ' BASSError.BASS_ERROR_FREQ:
                strErrMsg += "FREQ"
            Case 27 ' BASSError.BASS_ERROR_NOTFILE:
                strErrMsg += "NOTFILE"
            Case 29 ' BASSError.BASS_ERROR_NOHW:
                strErrMsg += "NOHW"
            Case 31 ' BASSError.BASS_ERROR_EMPTY:
                strErrMsg += "EMPTY"
            Case 32 ' BASSError.BASS_ERROR_NONET:
                strErrMsg += "NONET"
            Case 33 ' BASSError.BASS_ERROR_CREATE:
                strErrMsg += "CREATE"
            Case 34 ' BASSError.BASS_ERROR_NOFX:
                strErrMsg += "NOFX"
            Case 37 ' BASSError.BASS_ERROR_NOTAVAIL:
                strErrMsg += "NOTAVAIL"
            Case 38 ' BASSError.BASS_ERROR_DECODE:
                strErrMsg += "DECODE"
            Case 39 ' BASSError.BASS_ERROR_DX:
                strErrMsg += "DX"
            Case 40 ' BASSError.BASS_ERROR_TIMEOUT:
                strErrMsg += "TIMEOUT"
            Case 41 ' BASSError.BASS_ERROR_FILEFORM:
                strErrMsg += "FILEFORM"
            Case 42 ' BASSError.BASS_ERROR_SPEAKER:
                strErrMsg += "SPEAKER"
            Case 43 ' BASSError.BASS_ERROR_VERSION:
                strErrMsg += "VERSION"
            Case 44 ' BASSError.BASS_ERROR_CODEC:
                strErrMsg += "CODEC"
            Case 45 ' BASSError.BASS_ERROR_ENDED:
                strErrMsg += "ENDED"
            Case 46 ' BASSError.BASS_ERROR_BUSY:
                strErrMsg += "BUSY"
            Case -1 ' BASSError.BASS_ERROR_UNKNOWN:
                strErrMsg += "UNKNOWN"
        End Select
        ' Only positive codes are shown, so UNKNOWN (-1) gets its label but no message.
        If (errorCode > 0) Then
            showMsg(strErrMsg, 0, SubName & " Error Report")
            strErrMsg = strErrMsg
        End If
    End Sub

    ''' <summary>
    ''' Runs a microphone refresh and then returns the Microphones array, which may be Nothing if no
    ''' enumeration has ever filled it.
    ''' </summary>
    Public ReadOnly Property prGetMicrophonesNames() As String()
        Get
            Refresh_Microphones_DeviceList(True)
            Return Microphones
        End Get
    End Property

    Private Sub Refresh_Microphones_DeviceList(ByVal ShowErr As Boolean)
        'Not active
        If False Then
            Dim info As New Un4seen.Bass.BASS_DEVICEINFO()
            Dim record_devices As Short
            Dim d As Integer
            record_devices = Bass.BASS_RecordGetDeviceCount()
            If record_devices = 0 And ShowErr Then
                If Microphones Is Nothing Then RaiseEvent ErrMessage(cDictionary.SelectValue("אין מיקרופונים זמינים", InterfaceLanguage) & vbCrLf & "Refresh_Microphones_DeviceList")
            End If
            ReDim Preserve Microphones(record_devices - 1)
            For d = 0 To record_devices - 1
                Bass.BASS_RecordInit(d)
                If Bass.BASS_RecordGetDeviceInfo(d, info) Then Microphones(d) = info.ToString()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Lists recording devices into Microphones and initializes each one as it goes. With zero
    ''' devices, ReDim to index -1 gives an empty array. The "no microphones" message is raised only
    ''' when the array was still Nothing, so it appears at most once.
    ''' </summary>
    Private Sub Refresh_Microphones_DeviceList_New(ByVal ShowErr As Boolean)
        Dim record_devices As Short
        Dim d As Integer
        Dim info As New Un4seen.Bass.BASS_DEVICEINFO()
        record_devices = Bass.BASS_RecordGetDeviceCount()
        If record_devices = 0 And ShowErr Then
            If Microphones Is Nothing Then RaiseEvent ErrMessage(cDictionary.SelectValue("אין מיקרופונים זמינים", InterfaceLanguage) & vbCrLf & "Refresh_Microphones_DeviceList")
        End If
        ReDim Preserve Microphones(record_devices - 1)
        For d = 0 To record_devices - 1
            Bass.BASS_RecordInit(d)
            If Bass.BASS_RecordGetDeviceInfo(d, info) Then Microphones(d) = info.ToString()
        Next
    End Sub

    ''' <summary>
    ''' Appends a time-stamped line to GeneralData\LogFile.txt under MainPath. The exact text
    ''' "Clear" instead opens the file for output, which truncates it. File number 1 is hard-wired,
    ''' so this must not be called while that number is open elsewhere.
    ''' </summary>
    Public Sub PrintOnLogFile(ByVal Txt As String)
        If Txt = "Clear" Then
            FileOpen(1, MainPath & "GeneralData\LogFile.txt", OpenMode.Output)
            FileClose(1)
            Exit Sub
        End If

        FileOpen(1, MainPath & "GeneralData\LogFile.txt", OpenMode.Append)
        Write(1, Now.ToString & "-" & Txt & vbCrLf)
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Returns the loaded stream's length in seconds. If BASS throws, the output device is
    ''' reinitialized by reassigning prAudioDeviceIndex and the read is tried again; a second
    ''' failure returns 0.
    ''' </summary>
    Public Function getDuration() As Double
        Try
            Dim len As Long = Bass.BASS_ChannelGetLength(stream, 0)
            Dim time As Double = Bass.BASS_ChannelBytes2Seconds(stream, len)
            getDuration = time
        Catch ex As Exception
            Try
                Me.prAudioDeviceIndex = Me.prAudioDeviceIndex
                Dim len As Long = Bass.BASS_ChannelGetLength(stream, 0)
                Dim time As Double = Bass.BASS_ChannelBytes2Seconds(stream, len)
                getDuration = time
            Catch ex2 As Exception
                getDuration = 0
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Only a stopped channel triggers action (starting the next track); playing and paused states
    ''' are left alone, so a pause does not skip ahead.
    ''' </summary>
    Private Sub Timer1_Tick()
        Select Case Me.prBASS_ACTIVE
            Case BASSActive.BASS_ACTIVE_STOPPED
                Me.Play()
            Case BASSActive.BASS_ACTIVE_PLAYING
            Case BASSActive.BASS_ACTIVE_PAUSED
        End Select
    End Sub

    ''' <summary>
    ''' Live BASS state of the current stream as an Integer, which Timer1_Tick compares against the
    ''' BASSActive values.
    ''' </summary>
    Public ReadOnly Property prBASS_ACTIVE() As Integer
        Get
            Return CInt(Bass.BASS_ChannelIsActive(Me.stream))
        End Get
    End Property

    Public Property prDeviceName() As String
        Get
            Return myDeviceName
        End Get
        Set(ByVal Value As String)
            myDeviceName = Value
        End Set
    End Property

    Public Property prDeviceStatus() As String
        Get
            Return myDeviceStatus
        End Get
        Set(ByVal Value As String)
            myDeviceStatus = Value
        End Set
    End Property

    Public Property prAudioFilesIndex() As Integer
        Get
            Return myAudioFilesIndex
        End Get
        Set(ByVal value As Integer)
            myAudioFilesIndex = value
        End Set
    End Property

    Public Property prWinInt() As Integer
        Get
            Return myWinInt
        End Get
        Set(ByVal value As Integer)
            myWinInt = value
        End Set
    End Property

    Public Property prMusicOrder() As Byte
        Get
            Return myMusicOrder
        End Get
        Set(ByVal value As Byte)
            myMusicOrder = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this rebuilds dtPlayList from the given paths. Only files that exist, are larger
    ''' than 100 bytes and have an mp3, snd, wav, wma or wmv extension are kept. The index resets to
    ''' -1 so the next Play starts at row 0, and the timer is stopped.
    ''' </summary>
    Public Property prPlayListFiles() As String()
        Get
            Return myPlaylistFiles
        End Get
        Set(ByVal Value As String())
            IsReady = False
            Try
                myPlaylistFiles = Value
                dtPlayList.Rows.Clear()
                Timer1.Enabled = False
                Dim FileInf As FileInfo
                For indx1 As Short = 0 To myPlaylistFiles.Length - 1
                    FileInf = New FileInfo(myPlaylistFiles(indx1))
                    If FileInf.Exists AndAlso FileInf.Length > 100 Then
                        ' The extension is compared in lower case without its dot, so "Song.MP3"
                        ' gives "mp3" and is accepted.
                        Select Case FileInf.Extension.ToLower.Replace(".", "")
                            Case "mp3", "snd", "wav", "wma", "wmv"
                                Dim dr As DataRow = dtPlayList.NewRow
                                dr(col_Filename) = myPlaylistFiles(indx1)
                                dr(col_Enable) = True
                                dtPlayList.Rows.Add(dr)
                            Case Else

                        End Select
                    End If
                Next
                myAudioFilesIndex = -1
            Catch ex As Exception
                RaiseEvent ErrMessage(ex.Message)
            End Try
            IsReady = True
        End Set
    End Property

    ''' <summary>
    ''' Setting a folder scans it for mp3, snd, wav and wma files, orders them according to
    ''' prMusicOrder, and passes the ordered paths to prPlayListFiles, which filters them again.
    ''' </summary>
    Public Property prMusicDir() As String
        Get
            Return myMusicDir
        End Get
        Set(ByVal Value As String)
            ' Remembers the last missing folder so the "folder does not exist" message is raised
            ' once per distinct value, not on every assignment.
            Static LastValue As String = "?!?!"
            myMusicDir = Value
            Dim dt As DataTable = New DataTable("Table")
            dt.Columns.Add("FileName", GetType(String))
            dt.Columns.Add("Title", GetType(String))
            dt.Columns.Add("Date", GetType(DateTime))
            dt.Columns.Add("ID", GetType(Integer))

            If My.Computer.FileSystem.DirectoryExists(myMusicDir) = False Then
                If LastValue <> myMusicDir Then
                    RaiseEvent ErrMessage(myMusicDir & vbCrLf & cDictionary.SelectValue("התיקייה אינה קיימת", InterfaceLanguage) & vbCrLf & "prMusicDir")
                    LastValue = myMusicDir
                End If
                dtPlayList.Rows.Clear()
                prPlayListFiles = New String() {}
            Else
                Dim oDir As String
                For Each oDir In My.Computer.FileSystem.GetFiles(myMusicDir)
                    Dim FileInf As FileInfo = New FileInfo(oDir)

                    Select Case FileInf.Extension.ToLower
                        Case ".mp3", ".snd", ".wav", ".wma"
                            Dim dr As DataRow = dt.NewRow
                            dr("FileName") = FileInf.FullName
                            dr("Date") = FileInf.LastWriteTime
                            dr("Title") = "None"
                            ' Each file gets a random ID between 0 and 100000 used as the sort key
                            ' for random order. The generator is reseeded from the clock before
                            ' every draw.
                            Randomize(Now.Ticks) : dr("ID") = CInt(Rnd() * 100000)
                            dt.Rows.Add(dr)
                        Case Else
                    End Select
                Next
                dt.AcceptChanges()

                EmptyDir = (dt.Rows.Count = 0)
                If EmptyDir Then RaiseEvent ErrMessage(myMusicDir & vbCrLf & cDictionary.SelectValue("התיקייה ריקה", InterfaceLanguage) & vbCrLf & "prMusicDir")

                Dim dv As DataView = New DataView(dt)
                ' Order 1 sorts by full path, 2 by last-write time, and any other value, including
                ' the default 0, sorts by the random ID.
                Select Case prMusicOrder
                    Case 1 'ByName
                        dv.Sort = "FileName"
                    Case 2 'ByDate
                        dv.Sort = "Date"
                    Case Else 'random
                        dv.Sort = "ID"
                End Select

                Dim FilesArr(dv.Count - 1) As String
                dtPlayList.Rows.Clear()
                Timer1.Enabled = False
                For i As Short = 0 To dv.Count - 1
                    dtPlayList.Rows.Add()
                    FilesArr(i) = CType(dv(i)("FileName"), String)
                Next
                ' Assigning through the property means the setter clears dtPlayList again and
                ' rebuilds it from FilesArr, so the rows added in the loop above are replaced.
                Me.prPlayListFiles = FilesArr
                dt.Dispose()
                dv.Dispose()
            End If
        End Set
    End Property
    ''' <summary>
    ''' True after the last folder scan found no matching audio files.
    ''' </summary>
    Friend EmptyDir As Boolean = False
    Public Property prIsLoop() As Boolean
        Get
            Return isLoop
        End Get
        Set(ByVal value As Boolean)
            isLoop = value
        End Set
    End Property

    Public Property prMicOnOff() As Boolean
        Get
            Return myMicOnOff
        End Get
        Set(ByVal Value As Boolean)
            myMicOnOff = Value
            Me.SetMicVolume()
        End Set
    End Property

    ''' <summary>
    ''' Reads the flags of recording input input_. If that read fails or returns a negative level,
    ''' the master input (-1) is read instead, and a still-negative level becomes 1. The type bits
    ''' are then masked out of the flags and matched to a name.
    ''' </summary>
    Public Sub UpdateInputInfo(ByVal input_ As Integer)
        Bass.BASS_RecordInit(input_)
        Dim flags As Long
        Dim level As Single
        flags = CInt(Bass.BASS_RecordGetInput(input_, level))
        If flags = -1 Or level < 0 Then
            flags = CInt(Bass.BASS_RecordGetInput(-1, level))
            If level < 0 Then level = 1
        End If
        Dim type As Long = flags And CInt(BASSInput.BASS_INPUT_TYPE_MASK)
        Dim sType As String
        Select Case type
            Case CInt(BASSInput.BASS_INPUT_TYPE_DIGITAL)
                sType = "digital"
            Case CInt(BASSInput.BASS_INPUT_TYPE_LINE)
                sType = "line-in"
            Case CInt(BASSInput.BASS_INPUT_TYPE_MIC)
                sType = "microphone"
            Case CInt(BASSInput.BASS_INPUT_TYPE_SYNTH)
                sType = "midi synth"
            Case CInt(BASSInput.BASS_INPUT_TYPE_CD)
                sType = "analog cd"
            Case CInt(BASSInput.BASS_INPUT_TYPE_PHONE)
                sType = "telephone"
            Case CInt(BASSInput.BASS_INPUT_TYPE_SPEAKER)
                sType = "pc speaker"
            Case CInt(BASSInput.BASS_INPUT_TYPE_WAVE)
                sType = "wave/pcm"
            Case CInt(BASSInput.BASS_INPUT_TYPE_AUX)
                sType = "aux"
            Case CInt(BASSInput.BASS_INPUT_TYPE_ANALOG)
                sType = "analog"
            Case Else
                sType = "undefined"
        End Select
    End Sub

    ''' <summary>
    ''' Turns the selected microphone input on or off at myMicVolume. Nothing happens until
    ''' Microphones holds at least one entry.
    ''' </summary>
    Private Sub SetMicVolume()
        If Microphones IsNot Nothing AndAlso (Microphones.Length > 0) Then
            Dim Mute As Boolean = True

            Select Case myMicOnOff
                Case False
                    bErr = Bass.BASS_RecordSetInput(CInt(Me.myMicIndex), BASSInput.BASS_INPUT_OFF, Me.myMicVolume)
                Case True
                    bErr = Bass.BASS_RecordSetInput(CInt(Me.myMicIndex), BASSInput.BASS_INPUT_ON, Me.myMicVolume)
            End Select

            Dim ErrCode = CInt(Bass.BASS_ErrorGetCode())
            Select Case ErrCode
                Case 0 ' BASSError.BASS_OK
                ' INIT error: the recording device was not initialized, so it is initialized and
                ' selected here. Errors are reported only while the microphone is switched on, so
                ' muting never shows a message.
                Case 8 ' BASSError.BASS_ERROR_INIT
                    bErr = Bass.BASS_RecordInit(CInt(Me.myMicIndex))
                    bErr = Bass.BASS_RecordSetDevice(CInt(Me.myMicIndex))
                    If myMicOnOff Then If Not bErr Then ErrorReport("SetMicVolume", "BASS_RecordSetDevice")
                Case 20 'ERROR_ILLPARAM
                    If myMicOnOff Then ErrorReport("SetMicVolume", "This device has a problem." & vbCrLf & "Try another microphone!")

                Case Else
                    If myMicOnOff Then If Not bErr Then ErrorReport("SetMicVolume", "BASS_RecordSetInput")

            End Select
        End If
    End Sub
    Public Property prMicVolume() As Single
        Get
            Return myMicVolume
        End Get
        Set(ByVal Value As Single)
            myMicVolume = Value
            SetMicVolume()
        End Set
    End Property

    ''' <summary>
    ''' Values above 100 are capped, and the rest are mapped to BASS's 0–1 scale, for example 150
    ''' becomes 100 and gives 1.0, and 50 gives 0.5. Negative values are not capped.
    ''' </summary>
    Public Property prVolume() As Integer
        Get
            Return myVolume
        End Get
        Set(ByVal Value As Integer)
            If Value > 100 Then Value = 100
            myVolume = Value
            If AudioDeviceEnableCount = 0 Then
                RaiseEventNoSoundDevice()
            Else
                bErr = Bass.BASS_SetVolume(CSng(myVolume / 100))
                ' An INIT error means the output device is not initialized; reassigning
                ' prAudioDeviceIndex to itself reinitializes it before one retry.
                If (Not bErr) And (Bass.BASS_ErrorGetCode() = BASSError.BASS_ERROR_INIT) Then
                    Try
                        Me.prAudioDeviceIndex = Me.prAudioDeviceIndex
                        bErr = Bass.BASS_SetVolume(CSng(myVolume / 100))
                    Catch ex As Exception
                    End Try
                End If
                If Not bErr Then ErrorReport("prVolume", "BASS_SetVolume")
            End If
        End Set
    End Property

    Private Sub RaiseEventNoSoundDevice()
        RaiseEvent ErrMessage(cDictionary.SelectValue("אין התקני שמע זמינים", InterfaceLanguage) & vbCrLf & "prVolume")
    End Sub

    ''' <summary>
    ''' Stops the clip, picks the device (an out-of-range value falls back to 0) and reinitializes
    ''' BASS on it, setting prDeviceStatus to "OK" or "Err". This runs even when the index does not
    ''' change, which other members rely on for recovery.
    ''' </summary>
    Public Property prAudioDeviceIndex() As Integer
        Get
            Return myDeviceIndex
        End Get
        Set(ByVal Value As Integer)
            CloseClip()
            If AudioDeviceEnableCount > 0 Then
                If Value < AudioDeviceArr.Count Then myDeviceIndex = Value Else myDeviceIndex = 0
            End If

            Bass.BASS_Free()
            If AudioDeviceEnableCount > 0 Then
                Bass.BASS_Free()
                ' Index 0 maps to BASS device 1, because BASS numbers real output devices from 1.
                bErr = Bass.BASS_Init(myDeviceIndex + 1, 44100, 0, prWinInt)
                If Not bErr Then ErrorReport("prAudioDeviceIndex", "BASS_Init")
                If bErr Then Me.prDeviceStatus = "OK" Else Me.prDeviceStatus = "Err"
            Else
                RaiseEvent ErrMessage(cDictionary.SelectValue("אין התקני שמע זמינים", InterfaceLanguage) & vbCrLf & "prAudioDeviceIndex")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Indexes outside the Microphones array, or a Nothing array, become 0. After that the chosen
    ''' recording device is initialized and selected when any microphones are known.
    ''' </summary>
    Public Property prMicIndex() As Byte
        Get
            Return myMicIndex
        End Get
        Set(ByVal Value As Byte)
            If Not Microphones Is Nothing Then
                If Value < Microphones.Length Then myMicIndex = Value Else myMicIndex = 0
            Else
                myMicIndex = 0
            End If

            If Microphones IsNot Nothing AndAlso Microphones.Length > 0 Then
                bErr = Bass.BASS_RecordInit(CInt(Me.myMicIndex))

                Dim errorCode As Integer = CInt(Bass.BASS_ErrorGetCode())
                ' Error 14 (ALREADY) means the device was already initialized, so it is not
                ' reported.
                If Not bErr And errorCode <> 14 Then ErrorReport("prMicIndex", "BASS_RecordInit")
                bErr = Bass.BASS_RecordSetDevice(CInt(myMicIndex))
                If Not bErr Then ErrorReport("prMicIndex", "BASS_RecordSetDevice")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stops and frees the current stream, then opens Filename as a new float-sample stream.
    ''' Returns True when the handle is nonzero.
    ''' </summary>
    Private Function OpenMediaFile(ByVal Filename As String) As Boolean
        Static LastFile As String = ""
        If Math.Abs(stream) > 0 Then bErr = Bass.BASS_ChannelStop(stream)
        bErr = Bass.BASS_StreamFree(stream)

        stream = Bass.BASS_StreamCreateFile(Filename, 0, 0, BASSFlag.BASS_SAMPLE_FLOAT)
        ' An open failure is reported only when the filename differs from the previous call. If
        ' the same file fails again right away, False is returned without a second message.
        If LastFile <> Filename Then
            LastFile = Filename
            If (stream = 0) Then
                ErrorReport("OpenMediaFile", Filename & vbCrLf & "BASS_StreamCreateFile")
                Return False
            End If
        End If
        Return Math.Abs(stream) > 0
    End Function
#End Region

End Class
