' Hosts a main screen that embeds a tables list, an events grid, an emergency panel and a monthly
' calendar, and drives the shared player held in bsp. Date changes raised by the calendar pass
' through CivilDate_Changed_Sub, which filters them by state, and then into the conCivilDate
' setter. On a new day that setter picks an events table (Refresh_Suitable_Table, then
' Table_Changed_Sub) and then lets Refresh_PrivateEvents find the first enabled event, which
' RefreshAudio starts or stops. FirstEnableEvent and Last_FileName_Or_DirName carry the current
' event and the current media between calls. The constructor must run before any con* setter,
' because it creates ucMonthlyCal1 and bsp, which those setters use.
Imports System.IO
Imports Un4seen.Bass
Imports System.Threading
Imports Microsoft.VisualBasic.FileIO

Public Class ucMain
    Dim myDeviceIndex As Byte = 0
    Dim myState As Byte = 2   'State: 0=tryout 1=Init_timer 2=Back_timer 3=Realtime

    ''' <summary>
    ''' Row index in dvEvents of the event now in force, or -1 when none. Refresh_PrivateEvents sets
    ''' it, and AudioFilesIndexChanged_Sub writes back into that row.
    ''' </summary>
    Dim FirstEnableEvent As Integer = -1
    Public ucAllTables1 As New ucTables
    Public ucEvents1 As New ucEvents
    ''' <summary>
    ''' Unlike the other child controls this is not created at declaration. The constructor creates
    ''' it, so any setter that touches it before then would fail.
    ''' </summary>
    Public ucMonthlyCal1 As ucMonthlyCal_A

    Public AfterLoad As Boolean = False
    Dim Default_Duration_Using As Boolean
    ''' <summary>
    ''' The file list or directory last handed to the player. An empty string means nothing is
    ''' recorded as playing, so the next real media name always counts as changed in RefreshAudio.
    ''' </summary>
    Dim Last_FileName_Or_DirName As String = ""

    'Declares for Hebrew Calendar
    Private myCivilDate As CSS.Civil_Date
    Private myHebDate As CSS.Hebrew_Date

    Private myPlace As CSS.PlaceProperties
    Private myRcStatus As Boolean = False
    Private myRightToLeft As String
    Private InterfaceLanguage As Byte
    Dim MsgHeb As String = "פג תוקף הגירסא החינמית. אנא רכוש רישיון!"
    Dim msgEng As String = "The trial version has expired. You must purchase a Licence to continue using the program!"
    Dim MsgHeb1 As String = "פג תוקף הרישיון. אנא חדש אותו!"
    Dim msgEng1 As String = "The Licence has expired. Please renew!"
    Dim MyInputsReceived() As Boolean
    Public ucEmergency1 As New ucEmergency
    Private myClientStatus As String = ""
    Private myShowEmergency As Boolean

    ''' <summary>
    ''' The value is persisted in pSettings, and the setter also shows or hides the calendar panel
    ''' and its title together.
    ''' </summary>
    Public Property prShowCalendar() As Boolean
        Get
            Return pSettings.ShowCalendar
        End Get
        Set(ByVal Value As Boolean)
            pSettings.ShowCalendar = Value
            Me.pnlCalendar.Visible = Value
            Me.lblCalendarTitle.Visible = Value
        End Set
    End Property

    ''' <summary>
    ''' The emergency view and the tables view are mutually exclusive. Each toolbar button and each
    ''' panel is set to the opposite of its partner.
    ''' </summary>
    Public Property conShowEmergency() As Boolean
        Get
            Return myShowEmergency
        End Get
        Set(ByVal value As Boolean)
            myShowEmergency = value

            Me.tsbEmergency.Checked = value
            Me.tsbTables.Checked = Not value

            Me.pnlEmergency.Visible = value
            Me.pnlTables.Visible = Not value

        End Set
    End Property

    Public Property conRcStatus() As Boolean
        Get
            Return myRcStatus
        End Get
        Set(ByVal value As Boolean)
            myRcStatus = value
        End Set
    End Property

    ''' <summary>
    ''' The status is passed on to ucEvents1. "Status_Off" turns the status label red and any other
    ''' value restores the default colour; RefreshAudio refuses to play while it is "Status_Off".
    ''' </summary>
    Public Property conClientStatus() As String
        Get
            Return myClientStatus
        End Get
        Set(ByVal value As String)
            myClientStatus = value
            ucEvents1.conClientStatus = value
            Select Case value
                Case "Status_Off"
                    Me.lblStatus.BackColor = Color.Red
                Case Else
                    If frmOfferLicence.Visible Then
                    End If
                    Me.lblStatus.BackColor = SystemColors.Control
            End Select
        End Set
    End Property

    ''' <summary>
    ''' BackColor is set before Text so that lblFileName_TextChanged already sees red and logs the
    ''' entry as an error.
    ''' </summary>
    Private Sub ErrMessage_Sub(ByVal ErrMessage As String)
        Me.lblFileName.BackColor = Color.Red
        Me.lblFileName.Text = ErrMessage

    End Sub

    ''' <summary>
    ''' Lower-cases the message and removes the lower-cased MainPath + "media" prefix. Example: with
    ''' MainPath "C:\App\", "C:\App\Media\song.mp3" becomes "\song.mp3". The colour is reset first
    ''' so the log entry is not marked as an error.
    ''' </summary>
    Private Sub NormalMessage_Sub(ByVal NormalMessage As String)
        Me.lblFileName.BackColor = SystemColors.Control
        Me.lblFileName.Text = NormalMessage.ToLower.Replace(MainPath.ToLower + "media", "")
    End Sub

    Private Sub CalendarType_Changed_Sub(ByVal CalendarType As String)
        Me.conCalendarType = CalendarType
    End Sub

    WriteOnly Property conIsJewish() As Boolean
        Set(ByVal Value As Boolean)
            Me.ucAllTables1.conIsJewish = Value
            frmEditEvent.prIsJewish = Value
        End Set
    End Property

    WriteOnly Property conBackColor() As Color
        Set(ByVal Value As Color)

            Me.BackColor = Value

            Me.ucAllTables1.conAllBackColor = Value
            Me.ucEvents1.conAllBackColor = Value
            Me.ucMonthlyCal1.conAllBackColor = Value

            Me.lblCalendarTitle.BackColor = Value
            Me.pnlAllTables.BackColor = Value

            Me.ucEmergency1.conAllBackColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Language 1 and language 2 switch the control to right-to-left with their own fonts, and 0
    ''' switches it to left-to-right. Any other value leaves the direction and fonts as they were,
    ''' but still sends the value to every child and re-reads the captions.
    ''' </summary>
    WriteOnly Property conInterfaceLanguage() As Byte
        Set(ByVal Value As Byte)
            Me.ucEvents1.conInterfaceLanguage = Value
            Me.ucAllTables1.conInterfaceLanguage = Value
            Me.ucMonthlyCal1.conInterfaceLanguage = Value
            Me.ucEmergency1.prInterfaceLanguage = Value
            Me.InterfaceLanguage = Value
            Dim pntDock As DockStyle
            Select Case Value
                Case 1
                    pntDock = DockStyle.Right
                Case Else
                    pntDock = DockStyle.Left
            End Select

            Select Case Me.InterfaceLanguage
                Case 1
                    Me.RightToLeft = RightToLeft.Yes
                    changeFontName("Arial", 1, Me)
                    changeFontName("Arial", 1, Me.ToolStrip1)
                Case 2
                    Me.RightToLeft = RightToLeft.Yes
                    changeFontName("Sakkal majalla", 1, Me)
                    changeFontName("Sakkal majalla", 1, Me.ToolStrip1)
                Case 0
                    Me.RightToLeft = RightToLeft.No
                    changeFontName("Arial", 1, Me)
                    changeFontName("Arial", 1, Me.ToolStrip1)
            End Select
            ' These labels stay left-to-right whatever the language, because they show status
            ' text, device names and file paths.
            Me.lblStatus.RightToLeft = RightToLeft.No
            Me.lblAudioDevices.RightToLeft = RightToLeft.No
            Me.lblCalendarTitle.Text = cDictionary.SelectValue("תאריך ושעה", Me.InterfaceLanguage)
            Me.tsbEmergency.Text = cDictionary.SelectValue("חירום", Me.InterfaceLanguage)
            Me.tsbTables.Text = cDictionary.SelectValue("טבלאות", Me.InterfaceLanguage)
            setLblTimerTexts()
            Me.lblFileName.RightToLeft = RightToLeft.No
        End Set
    End Property

    ''' <summary>
    ''' Sends the state to the calendar, the events grid and the emergency panel, and locks or
    ''' unlocks editing for each. Only state 0 leaves the events grid and tables editable and
    ''' enables the holidays button on frmMain.
    ''' </summary>
    Property conState() As Byte
        Get
            Return myState
        End Get
        Set(ByVal Value As Byte)
            myState = Value

            Me.ucEvents1.conState = Value
            Me.ucMonthlyCal1.conState = Value
            Me.setLblTimerTexts()

            Select Case myState
                Case 0  'TryOut
                    Me.ucMonthlyCal1.conEnable = False
                    Me.ucMonthlyCal1.chkTimer.Enabled = False
                    Me.ucEvents1.dgEvents.ReadOnly = False
                    Me.ucAllTables1.Enabled = True
                    Me.ucEmergency1.prEditMode = True
                    Me.ucEmergency1.tmrEmergency.Enabled = False
                Case 3  'Show_Time_Init
                    Me.ucMonthlyCal1.conEnable = False
                    Me.ucMonthlyCal1.chkTimer.Enabled = False
                    Me.ucEvents1.dgEvents.ReadOnly = True
                    Me.ucEvents1.UpdateTitle()
                    Me.ucAllTables1.Enabled = False
                    Me.ucEmergency1.prEditMode = False
                Case 2  'Show_Time_Real
                    Me.ucMonthlyCal1.conEnable = False
                    Me.ucMonthlyCal1.chkTimer.Enabled = False
                    ' In this state the calendar timer is forced on but cannot be toggled, so
                    ' RefreshAudio's chkTimer check lets playback run.
                    Me.ucMonthlyCal1.chkTimer.Checked = True
                    Me.ucEvents1.dgEvents.ReadOnly = True
                    Me.ucAllTables1.Enabled = False
                    Refresh_Suitable_Table()
                    Me.ucEmergency1.prEditMode = False
                    Me.ucEmergency1.tmrEmergency.Enabled = False
                Case 1  'Testing_Data
                    Me.ucMonthlyCal1.conEnable = True
                    Me.ucMonthlyCal1.chkTimer.Enabled = True
                    Me.ucEvents1.dgEvents.ReadOnly = True
                    Me.ucAllTables1.Enabled = False
                    Me.ucEmergency1.prEditMode = False
                    Me.ucEmergency1.tmrEmergency.Enabled = False
            End Select
            Me.ucEvents1.UpdateTitle()
            Me.ucAllTables1.UpdateTitle()
            Me.ucEmergency1.prState = Me.myState

            frmMain.tsbHolidays.Enabled = Value = 0
        End Set
    End Property

    Friend Sub Table_Changed_Sub(ByVal SelFileName As String)
        Me.ucEvents1.prFileName = SelFileName
    End Sub

    ''' <summary>
    ''' Applies a calendar date change according to the current state. States 0 and 1 accept it
    ''' directly. State 2 accepts changes raised by a Timer, but a user change needs confirmation
    ''' and switches frmMain to simulation first. Any other state drops the change.
    ''' </summary>
    Sub CivilDate_Changed_Sub(ByVal selCivilDate As CSS.Civil_Date, ByVal ObjType As Type)
        Dim DlgRes As MsgBoxResult
        Select Case conState
            Case 0 'TryOut
                Me.conCivilDate = selCivilDate
            Case 2 'Show_Time_Real
                If Not ObjType Is GetType(System.Windows.Forms.Timer) Then
                    DlgRes = MsgBox(cDictionary.SelectValue("אי אפשר לשנות תאריך במצב זמן אמת", Me.InterfaceLanguage) +
                        vbNewLine + cDictionary.SelectValue("האם ברצונך לעבור למצב סימולציה?", Me.InterfaceLanguage), vbYesNo + vbMsgBoxRight + vbMsgBoxRtlReading)
                    If DlgRes = MsgBoxResult.Yes Then
                        frmMain.conState = State_Simulation
                        Me.conCivilDate = selCivilDate
                    End If
                Else
                    Me.conCivilDate = selCivilDate
                End If

            Case 1
                Me.conCivilDate = selCivilDate
        End Select
    End Sub

    ''' <summary>
    ''' The setter compares the new value with the previous date before overwriting it. A change of
    ''' day triggers a table lookup and a Hebrew date recalculation, while a change of time alone
    ''' only moves the calendar's clock.
    ''' </summary>
    Property conCivilDate() As CSS.Civil_Date
        Get
            Return myCivilDate
        End Get
        Set(ByVal Value As CSS.Civil_Date)

            ' Despite its name, bDifDate stays True only when day, month and year all equal the
            ' previous value. "Not bDifDate" therefore means the day changed.
            Dim bDifDate As Boolean = True
            bDifDate = bDifDate And (myCivilDate.Day = Value.Day)
            bDifDate = bDifDate And (myCivilDate.Month = Value.Month)
            bDifDate = bDifDate And (myCivilDate.Year = Value.Year)

            myCivilDate = Value
            ' Hours between 2 and 2 + 1/60 exclusive form a window just past 2 in which frmMain is
            ' put into real-time state. The window is narrow, so only an assignment that falls
            ' inside it triggers the switch.
            If myCivilDate.Hours > 2 And myCivilDate.Hours < 2.0166666666666666 Then
                frmMain.conState = State_RealTime
            End If

            frmMain.SetMeText(Me.InterfaceLanguage)

            ' In edit state neither the table nor the events are re-evaluated. Otherwise events
            ' are refreshed only while frmMain's audio state is 0; in any other audio state the
            ' grid selection is cleared.
            If Not conState = State_Edit Then
                If Not bDifDate Then
                    Refresh_Suitable_Table()
                End If
                If frmMain.conAudioState = 0 Then
                    Refresh_PrivateEvents()
                Else
                    Me.ucEvents1.dgEvents.ClearSelection()
                End If
            End If

            If Not bDifDate Then
                myHebDate = CivilDateToHebrew_Date(myCivilDate, myPlace.nTimeZone)
                Me.ucMonthlyCal1.conCivilDate = myCivilDate
            Else
                Me.ucMonthlyCal1.SetTime(myCivilDate.Hours)
                myHebDate.Hours = myCivilDate.Hours
            End If
            ' Runs on every assignment, so SecondsSum counts date assignments rather than
            ' measuring time itself.
            Timers_Subs()

        End Set
    End Property

    Private Sub Timers_Subs()
        pSettings.SecondsSum += 1
        ' When the count reaches SecondsForCheck, settings are saved and a clients list is
        ' requested, but only if the file label does not read "nothing".
        ' NormalMessage_Sub("Nothing") produces that text when no event applies, and in that case
        ' the count keeps rising past the limit until the label changes.
        If pSettings.SecondsSum >= SecondsForCheck Then
            If Not lblFileName.Text.ToLower = "nothing" Then
                pSettings.SecondsSum = 0
                pSettings.SaveSettings(MainPath + "Setting.txt")
                ClientStatus1.clients_List_request()
            End If
        End If

        ' A device check runs on each multiple of 10 of the counter, for example at counts 10, 20
        ' and 30.
        If pSettings.SecondsSum Mod 10 = 0 Then
            Selected_Device_Is_Enable_Tick_Sub()
        End If
    End Sub

    ''' <summary>
    ''' Updates the module-level enabled flag and the player's device status text. The audio index
    ''' is looked up by name again only on a transition from disabled to enabled, so a reconnected
    ''' device is bound afresh.
    ''' </summary>
    Friend Sub Selected_Device_Is_Enable_Tick_Sub()
        Selected_Device_Is_Enable = Audio_Device_Exist(pSettings.AudioDeviceName, Device_Is_Enable_Show_Alarm)
        If Selected_Device_Is_Enable Then
            Device_Is_Enable_Show_Alarm = True
            bsp.prDeviceStatus = "OK"
        Else
            Device_Is_Enable_Show_Alarm = False
            bsp.prDeviceStatus = "Err"
        End If

        If Not Last_Selected_Device_Is_Enable = Selected_Device_Is_Enable Then
            Last_Selected_Device_Is_Enable = Selected_Device_Is_Enable
            If Selected_Device_Is_Enable Then
                bsp.prAudioDeviceIndex = GetAudioIndexByName(pSettings.AudioDeviceName)
            End If
        End If

        frmMain.SetMeText(frmMain.ConInterfaceLanguage)
    End Sub

    ''' <summary>
    ''' Looks up the events table for the current Hebrew date. -1 loads the placeholder
    ''' "No_File_Found.Events" and clears the selection. A valid row different from the current
    ''' selection builds MainPath &amp; "EventsTables\" &amp; Name &amp; ".Events", so a row named
    ''' "Weekday" gives MainPath &amp; "EventsTables\Weekday.Events". Selecting the same row again
    ''' does nothing, which keeps the grid from reloading.
    ''' </summary>
    Private Sub Refresh_Suitable_Table()
        Dim myHeb As CSS.Hebrew_Date = CivilDateToHebrew_Date(myCivilDate, frmMain.conLocation.nTimeZone)
        Dim RowInd As Short = Get_Suitable_Table(myHeb)
        Dim Fn As String

        Select Case RowInd
            Case -1 'No file exist
                Me.ucAllTables1.conSelRowIndex = -1
                Table_Changed_Sub("No_File_Found.Events")
            Case Is <= DvEventsTables.Count - 1
                If RowInd = Me.ucAllTables1.conSelRowIndex Then
                Else
                    Me.ucAllTables1.conSelRowIndex = RowInd
                    Fn = DvEventsTables(RowInd)("Name")

                    Fn = MainPath & "EventsTables\" & Fn & ".Events"
                    Table_Changed_Sub(Fn)

                End If

        End Select
    End Sub

    ''' <summary>
    ''' Finds the first enabled event for the current date, place and calendar type. It copies that
    ''' event's loop, volume, order and file index settings into the player, moves the grid cursor
    ''' to it and hands its media to RefreshAudio. With no event it stops playback instead.
    ''' </summary>
    Sub Refresh_PrivateEvents()
        Dim bStartAudio As Boolean = True
        Dim Audio_File_Name As String = "", StrErr As String = ""
        Dim Event_Type As Byte
        Dim FoundMustBe As Boolean 'when found Must Be Event - return 1 else 0
        Dim Default_Duration_Using As Byte
        Dim dvEventCurr As DataRowView

        Try

            ' With no events table loaded there is nothing to evaluate, so the player is left as
            ' it is.
            If dtEvents Is Nothing Then
                Exit Sub
            End If

            '''''''''''''''''''''''''''''''''''''''''''''''''''
            'Find The First Suitable Event
            '''''''''''''''''''''''''''''''''''''''''''''''''''
            FirstEnableEvent = GetFirstEnableEvent(Me.conCivilDate, Me.conPlace, Me.conCalendarType, FoundMustBe)
            Dim NoCurrentEvent As String = cDictionary.SelectValue("יום חופשה", InterfaceLanguage)
            Dim CurrentEvent As String = cDictionary.SelectValue("יום פעילות", InterfaceLanguage)

            If Not FoundMustBe Then
            ElseIf FoundMustBe = bStartAudio Then
            End If

            Event_Type = 0
            Default_Duration_Using = 1
            Dim myvolume As Integer = 0
            If FirstEnableEvent >= 0 Then
                dvEventCurr = dvEvents(FirstEnableEvent)
                bsp.prIsLoop = CBool(dvEventCurr("IsLoop"))
                bsp.prVolume = CInt(dvEventCurr("Alarm_Volume"))
                bsp.prMusicOrder = CByte(Val(dvEventCurr("Music_Order").ToString))
                Event_Type = CByte(dvEventCurr("Event_Type"))
                bsp.prAudioFilesIndex = CInt(dvEventCurr("AudioFilesIndex"))

                ' Event_Type 0 reads a file list column and 1 reads a directory column. Any other
                ' type, like an empty value, ends up as "NoAudio", which RefreshAudio treats as
                ' stop.
                Select Case Event_Type
                    Case 0 ' Play_One_File
                        Audio_File_Name = dvEventCurr("AudioFileName").ToString
                    Case 1 'Play_File_In_Dir
                        Audio_File_Name = dvEventCurr("MusicDirName").ToString
                End Select
                If Audio_File_Name.Trim = "" Then
                    Audio_File_Name = "NoAudio"
                End If
                dvEventCurr = Nothing
                Try
                    Me.ucEvents1.dgEvents.CurrentCell = Me.ucEvents1.dgEvents("EventText", FirstEnableEvent)
                Catch ex As Exception
                    ErrMessage_Sub("Refresh_PrivateEvents 1" + vbNewLine + ex.Message)
                End Try
            Else
                Audio_File_Name = "NoAudio"
                Me.ucEvents1.dgEvents.CurrentCell = Nothing
                If Me.ucEvents1.dgEvents.CurrentCell Is Nothing Then
                    Me.ucEvents1.dgEvents.ClearSelection()
                End If
                NormalMessage_Sub("Nothing")
            End If

            If FirstEnableEvent >= 0 Then
                RefreshAudio(Audio_File_Name, Event_Type)
            Else
                bsp.CloseClip()

                ' Clearing the remembered media makes the next event count as changed, so it
                ' starts from the beginning.
                Last_FileName_Or_DirName = ""
            End If
        Catch ex As Exception
            bsp.CloseClip()
            StrErr = ex.Message
            ErrMessage_Sub("Refresh_PrivateEvents 2" + vbNewLine + StrErr)
            ' The static ex_sec limits protocol logging to once per 60 seconds. The "< ex_sec"
            ' test catches the midnight wrap: after ex_sec 86390, a time of 5 seconds is smaller,
            ' so the error is logged at once.
            Static ex_sec As Integer
            If Now.TimeOfDay.TotalSeconds > ex_sec + 60 Or Now.TimeOfDay.TotalSeconds < ex_sec Then
                ex_sec = Now.TimeOfDay.TotalSeconds
                If frmMain.conState = State_RealTime Then
                    ' FirstEnableEvent is clamped to 0 so the grid lookup for the log text has a
                    ' valid row index when no event was found.
                    If FirstEnableEvent < 0 Then
                        FirstEnableEvent = 0
                    End If
                    WriteProtocolRow(conCivilDate, Audio_File_Name, StrErr, Me.ucEvents1.dgEvents("EventText", FirstEnableEvent).Value)
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Starts, keeps or stops playback for the given media. It stops when the calendar timer is
    ''' off, the client status is "Status_Off", the player is not ready or the media is "NoAudio".
    ''' It restarts only when the media differs from the last one or the player is not active.
    ''' </summary>
    Private Sub RefreshAudio(ByVal FileName_Or_DirName As String, ByVal Event_Type As Byte)
        Dim bFileChanged As Boolean
        Dim bNotActive As Boolean
        Dim bPlayerAvailable As Boolean
        Dim AudioFiles_Arr() As String
        Dim i As Short
        Dim FullDirName As String

        Try
            If Not ucMonthlyCal1.chkTimer.Checked Then
                bsp.CloseClip()
                Exit Sub
            End If

            If conClientStatus = "Status_Off" Then
                ' OffCount is static, so the licence message appears only on the first call in
                ' that status; later calls just stop the clip.
                Static OffCount As Short
                OffCount += 1
                If OffCount < 2 Then
                    showMsg(MsgHeb1, Me.InterfaceLanguage, cDictionary.SelectValue("חדש רישיון!", Me.InterfaceLanguage))
                End If
                bsp.CloseClip()
                Exit Sub
            End If

            If Not bsp.IsReady Then
                bsp.CloseClip()
                Exit Sub
            End If

            If Not FileName_Or_DirName = "NoAudio" Then
                bFileChanged = Not (Last_FileName_Or_DirName = FileName_Or_DirName)
                bNotActive = Not bsp.prBASS_ACTIVE = 1
                If (bFileChanged Or bNotActive) Then
                    bPlayerAvailable = True
                    'Check Audio State (On Off)
                    If Selected_Device_Is_Enable Then
                        'Start Audio
                        Last_FileName_Or_DirName = FileName_Or_DirName
                        Select Case Event_Type
                            Case 0 ' Play_One_File
                                ' The file column holds several names joined by "°". "a.mp3°b.mp3"
                                ' becomes two paths, each prefixed with MainMediaPath.
                                AudioFiles_Arr = Split(FileName_Or_DirName, "°")

                                For i = 0 To AudioFiles_Arr.Length - 1
                                    AudioFiles_Arr(i) = MainMediaPath + AudioFiles_Arr(i)
                                Next

                                ' The playlist position is reset only for new media. Restarting
                                ' the same list after the player went inactive keeps the index
                                ' restored from the event row.
                                If bFileChanged Then
                                    bsp.prAudioFilesIndex = -1
                                End If
                                bsp.prPlayListFiles = AudioFiles_Arr
                                bsp.Play()
                            Case 1 'Play_File_In_Dir
                                FullDirName = ""
                                ' Directory names are used as stored unless Unique_Media_Path is
                                ' set, in which case they are taken as relative to MainMediaPath.
                                If Not pSettings.Unique_Media_Path Then
                                    FullDirName = FileName_Or_DirName
                                Else
                                    FullDirName = MainMediaPath + FileName_Or_DirName
                                End If
                                bsp.prMusicDir = FullDirName
                                bsp.Play()
                        End Select
                    End If
                End If
            Else
                bsp.CloseClip()
                If Not Last_FileName_Or_DirName = "" Then
                    Last_FileName_Or_DirName = ""
                End If
            End If
        Catch ex As Exception
            bsp.CloseClip()
            ErrMessage_Sub("RefreshAudio" + vbNewLine + ex.Message)
            WriteProtocolRow(conCivilDate, FileName_Or_DirName, ex.Message, "RefreshAudio")
        End Try

    End Sub

    ''' <summary>
    ''' Stores the player's current playlist position in the active event row. The next
    ''' Refresh_PrivateEvents call reads it back as prAudioFilesIndex, so playback resumes where it
    ''' left off.
    ''' </summary>
    Private Sub AudioFilesIndexChanged_Sub(ByVal Index As Integer)
        If FirstEnableEvent >= 0 Then
            dvEvents(FirstEnableEvent)("AudioFilesIndex") = Index
        End If
    End Sub

    Sub setLblTimerTexts()
    End Sub

    Property conPlace() As CSS.PlaceProperties
        Get
            Return myPlace
        End Get
        Set(ByVal Value As CSS.PlaceProperties)
            myPlace = Value
            ucMonthlyCal1.conPlace = myPlace
        End Set
    End Property

    Public Property conCalendarType() As String
        Get
            Return pSettings.sel_Calendar_Type
        End Get
        Set(ByVal Value As String)
            pSettings.sel_Calendar_Type = Value
            Me.ucMonthlyCal1.conCalendarType = pSettings.sel_Calendar_Type
        End Set
    End Property

    Property conRightToLeft() As String
        Get
            Return myRightToLeft
        End Get
        Set(ByVal Value As String)
            myRightToLeft = Value
            Me.ucMonthlyCal1.conRightToLeft = myRightToLeft

        End Set
    End Property

    Private Sub ucAlarms_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ucMonthlyCal1.AfterLoad = True
        Me.ucMonthlyCal1.uc_SizeChanged()
    End Sub

    ''' <summary>
    ''' AfterLoad and visibility are checked so that splitter moves made while the layout is still
    ''' being built are not saved as the user's setting.
    ''' </summary>
    Private Sub SC1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SC1.SplitterMoved
        If AfterLoad And Me.Visible Then
            pSettings.SplitterDistance = Me.SC1.SplitterDistance
        End If
    End Sub

    Private Sub rbn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ucAlarms_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If AfterLoad Then
            Dim pMargin As Short = CShort(ucMonthlyCal1.pnlRightMargin.Width)
        End If
    End Sub

    Private Sub lblFileName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFileName.Click

    End Sub

    ''' <summary>
    ''' Writes every change of the file label to the protocol, with the status "Error" when the
    ''' label is red. ErrMessage_Sub and NormalMessage_Sub therefore both produce one log line per
    ''' message.
    ''' </summary>
    Private Sub lblFileName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFileName.TextChanged
        Dim newStatus, newFault As String
        newStatus = ""
        newFault = "###"
        With lblFileName
            If .BackColor = Color.Red Then
                newStatus = "Error"
            Else
                newStatus = ""
            End If
        End With

        WriteProtocolRow(Me.conCivilDate, Me.lblFileName.Text.Replace(vbNewLine, " "), newStatus, "")
    End Sub

    ''' <summary>
    ''' Setting conShowEmergency writes the same Checked value back, which raises no further
    ''' CheckedChanged event.
    ''' </summary>
    Private Sub tsbEmergency_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbEmergency.CheckedChanged
        conShowEmergency = tsbEmergency.Checked
    End Sub

    Private Sub tsbEmergency_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbEmergency.Click

    End Sub

    ''' <summary>
    ''' Inverts the emergency flag, so each click switches between the two views rather than always
    ''' showing the tables.
    ''' </summary>
    Private Sub tsbTables_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbTables.Click
        conShowEmergency = Not tsbEmergency.Checked
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.pnlTables.Controls.Add(Me.ucAllTables1)
        ' Both child panels fill the host, and conShowEmergency decides which of them is visible.
        Me.pnlEmergency.Controls.Add(Me.ucEmergency1)

        ' The player is created before the handlers below are attached to it, and before any
        ' setter or refresh routine can call it.
        bsp = New cBassPlayer
        With ucAllTables1
            .BackColor = Sel_Back_Color
            .Visible = True
            .Dock = DockStyle.Fill
            .BringToFront()

            AddHandler .Table_Changed, AddressOf Table_Changed_Sub
        End With

        With ucEmergency1
            .BringToFront()
            .Visible = True
            .Dock = DockStyle.Fill
        End With

        Me.ucEvents1.Dock = DockStyle.Fill
        Me.pnlOneTable.Controls.Add(Me.ucEvents1)
        Me.ucEvents1.BringToFront()
        ' The calendar must exist before conBackColor, conInterfaceLanguage, conState or conPlace
        ' are set, because each of them writes to it.
        Me.ucMonthlyCal1 = New ucMonthlyCal_A
        With ucMonthlyCal1

            .conForeColor = sel_Fore_Color
            .conBackColor = Sel_Back_Color
            .conShabat_Chag_BackColor = Shabat_Chag_BackColor
            .conShabat_Chag_ForeColor = Shabat_Chag_ForeColor
            .Dock = DockStyle.Fill
            .BringToFront()
            .conHebAndCivil = False
            .conCalendarType = "Hebrew"

            ' Date and calendar-type changes from the calendar feed CivilDate_Changed_Sub and
            ' conCalendarType, which is the entry point for all table and audio refreshes.
            AddHandler .CivilDate_Changed, AddressOf CivilDate_Changed_Sub
            AddHandler .CalendarType_Changed, AddressOf CalendarType_Changed_Sub

        End With

        ' The player reports its playlist position and its status messages back here. Those
        ' messages reach lblFileName and through it the protocol log.
        AddHandler bsp.AudioFilesIndexChanged, AddressOf AudioFilesIndexChanged_Sub
        AddHandler bsp.ErrMessage, AddressOf ErrMessage_Sub
        AddHandler bsp.NormalMessage, AddressOf NormalMessage_Sub

        Me.pnlCalendar.Controls.Add(Me.ucMonthlyCal1)
    End Sub
End Class
