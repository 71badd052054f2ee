' Holds the in-memory table of scheduled bell and music events and the helpers around it: column
' names and coded values, creating, opening and defaulting event rows, and deciding which event
' applies at a given date and hour. Open_Events_Table imports a saved file and adds any missing
' columns with defaults. It then converts older columns into current ones and removes everything
' not in the CreateNewTable schema; the result is normally held in dtEvents, with DvEvents as its
' view. GetFirstEnableEvent and SetStatus_Old walk DvEvents and test each row's weekday flag, the
' holiday check and the time window against one civil date. An emergency-sounds table is opened or
' created here too, and the file-picking and save-prompt helpers return their results through
' ByRef arguments or a MsgBoxResult.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Math
Imports System.Runtime.InteropServices


Public Module modEvents
    Friend myFilename As String = ""
    ''' <summary>
    ''' Open_Events_Table sets this back to False after every load, so a freshly opened file counts
    ''' as unchanged.
    ''' </summary>
    Friend myFileChanged As Boolean
    Public Structure Two_Booleans
        Dim Enable As Boolean
        Dim Alarm_Enable As Boolean
    End Structure


    Public Const Default_Period As String = "Default"
    Public Const NoAudio As String = "NoAudio"
    Public Const Music_Sign As String = "♫"
    Public Const Sep_String As String = "°"
    ''' <summary>
    ''' Each mask has seven characters, one per day column "1".."7": "*" includes the day and "0"
    ''' leaves it out, so Day_Of_Week_Fridays sets only position 6 and Day_Of_Week_Shabat only
    ''' position 7.
    ''' </summary>
    Public Const Day_Of_Week_All_Days As String = "*******"
    Public Const Day_Of_Week_Chol_Days_No_6 As String = "*****00"
    Public Const Day_Of_Week_Fridays As String = "00000*0"
    Public Const Day_Of_Week_Sundays As String = "*000000"
    Public Const Day_Of_Week_Not_Shabat As String = "******0"
    Public Const Day_Of_Week_Shabat As String = "000000*"
    Public Const Day_Of_Week_None As String = "0000000"
    'CalendarType
    Public Const CalendarType_Hebrew As Byte = 0
    Public Const CalendarType_Civil As Byte = 1

    Public Const Time_Kind_AllDay As Byte = 0
    Public Const Time_Kind_FixedHour As Byte = 1
    Public Const Time_Kind_Before_Sunrise As Byte = 2
    Public Const Time_Kind_After_Sunrise As Byte = 3
    Public Const Time_Kind_Before_Midday As Byte = 4
    Public Const Time_Kind_After_Midday As Byte = 5
    Public Const Time_Kind_Before_Sunset As Byte = 6
    Public Const Time_Kind_After_Sunset As Byte = 7

    Public Const Duration_Kind_Start_on_Start As Byte = 0
    Public Const Duration_Kind_End_on_End As Byte = 1
    Public Const Duration_Kind_AllTime As Byte = 2

    Public Const FileKind_NoFile As String = "NoFile"
    Public Const FileKind_Picture As String = "Picture"
    Public Const FileKind_Audio As String = "Audio"
    Public Const FileKind_Txt As String = "Txt"

    Public Const State_Edit As Byte = 0
    Public Const State_Simulation As Byte = 1
    Public Const State_RealTime As Byte = 2
    Public Const State_Emergency As Byte = 3

    Public Const Event_Type_Bell As Byte = 0
    Public Const Event_Type_Music As Byte = 1
    Public Const Event_Type_All As Byte = 2
    Public Const Event_Type_None As Byte = 3
    Public Const Event_Type_Emergency As Byte = 4


    Public Const Music_Order_Random As Byte = 0
    Public Const Music_Order_AB As Byte = 1
    Public Const Music_Order_Date As Byte = 2
#Region "Columns Names"
    ''' <summary>
    ''' These names are shared by CreateNewTable, Open_Events_Table and the row-default helpers.
    ''' Changing a value renames the column all of them use, and files saved under the old name lose
    ''' that column on load, because Open_Events_Table drops columns the schema does not list.
    ''' </summary>
    Public Const Ev_EventText As String = "EventText"
    Public Const Ev_ID As String = "ID"
    Public Const Ev_ToDuplicate As String = "ToDuplicate"
    ''' <summary>
    ''' Day columns are named by digit so that the weekday number from ModCivilDate.CivilDateToDay
    ''' becomes a column name with ToString.
    ''' </summary>
    Public Const Ev_Day_of_Week_1 As String = "1"
    Public Const Ev_Day_of_Week_2 As String = "2"
    Public Const Ev_Day_of_Week_3 As String = "3"
    Public Const Ev_Day_of_Week_4 As String = "4"
    Public Const Ev_Day_of_Week_5 As String = "5"
    Public Const Ev_Day_of_Week_6 As String = "6"
    Public Const Ev_Day_of_Week_7 As String = "7"
    Public Const Ev_Start As String = "Start"
    Public Const Ev_StartView As String = "StartView"
    Public Const Ev_Duration_Time As String = "Duration_Time"
    ''' <summary>
    ''' The stored column name is "AudioFileName", not the constant's name, so code must go through
    ''' the constant.
    ''' </summary>
    Public Const Ev_AlarmFileName As String = "AudioFileName"
    Public Const Ev_AudioInfo As String = "AudioInfo"
    Public Const Ev_MusicDirName As String = "MusicDirName"
    Public Const Ev_Alarm_Volume As String = "Alarm_Volume"
    Public Const Ev_IsLoop As String = "IsLoop"
    Public Const Ev_Event_Type As String = "Event_Type"
    Public Const Ev_IsMusicType As String = "IsMusicType"
    Public Const Ev_Music_Order As String = "Music_Order"
    Public Const Ev_AudioFilesIndex As String = "AudioFilesIndex"
    Public Const Ev_Period As String = "Period"
    Public Const Ev_Status As String = "Status"

#End Region

    ''' <summary>
    ''' CreateNewEventsFile sets DvEvents to dtEvents.DefaultView, and SetStatus_Old writes through
    ''' DvEvents before calling AcceptChanges on dtEvents, so the two are expected to refer to the
    ''' same table.
    ''' </summary>
    Public dtEvents As DataTable
    Public DvEvents As DataView
    Public DtYearlyEvents As DataTable
    Public Const BrStr As String = "<br/>"

    Public Declare Function SendMessageW Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Integer, _
    ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    ''' <summary>
    ''' Sending WM_APPCOMMAND with APPCOMMAND_VOLUME_MUTE as lParam asks a window to toggle the
    ''' system mute; the command code sits in the high word of lParam, which is why the value is
    ''' &amp;H80000.
    ''' </summary>
    Public Const WM_APPCOMMAND As Integer = &H319
    Public APPCOMMAND_VOLUME_MUTE As IntPtr = CType(&H80000, IntPtr)

    Public Sub ChangeTime(ByVal LastDate As System.DateTime, ByRef dtp1 As System.Windows.Forms.DateTimePicker)



    End Sub
    ''' <summary>
    ''' For each DvEvents row, writes "True" or "False" into Status: True when the row's flag for
    ''' the date's weekday is set and the date is not a holiday. CheckTime and CalendarTypeStr do
    ''' not affect the result. IsHoliday is only assigned for rows whose day flag is set, so the
    ''' last such row decides it, and it keeps the caller's value when no row qualifies.
    ''' </summary>
    Public Sub SetStatus_Old(ByVal selCivilDate As CSS.Civil_Date, ByVal TP As CSS.PlaceProperties, ByVal CheckTime As Boolean, ByVal CalendarTypeStr As String, ByRef IsHoliday As Boolean)
        Dim DayOfWeekStr As String
        Dim JewDate As CSS.Hebrew_Date
        Dim boo As Boolean

        Dim iDay As Short
        Dim weekDay As Short
        Dim cKey As String
        Dim DrView As DataRowView
        If DvEvents Is Nothing Then Exit Sub

        ' The date's day type, found from its Julian day; it is compared below against one
        ' specific value.
        DayOfWeekStr = ModHebDate.Chag_Shabat_By_CivilDate(ModCivilDate.CivilDateToJD(selCivilDate, TP.nTimeZone), TP)

        JewDate = ModHebDate.CivilDateToHebrew_Date(selCivilDate, TP.nTimeZone)

        For iDay = 0 To DvEvents.Count - 1
            DrView = DvEvents.Item(iDay)

            boo = True

            weekDay = ModCivilDate.CivilDateToDay(selCivilDate, TP.nTimeZone)

            ' With ErevChagAsErevShabt on, a date whose day type equals this string is read from
            ' day column 6, the Friday position in the masks above, instead of its real weekday.
            If pSettings.ErevChagAsErevShabt Then
                If DayOfWeekStr = "חול&חג-שבת" Then weekDay = 6
            End If
            cKey = "1"
            boo = DrView.Item(weekDay.ToString)

            If Not boo Then
                'nothing
            Else
                IsHoliday = Is_Holiday_New(selCivilDate)
                boo = boo And (Not IsHoliday)

                If Not boo Then
                    'nothing
                Else
                    'check time
                    If CheckTime Then
                    End If

                End If

            End If
            ' prFileChanged is saved before the Status write and restored after it, so filling
            ' this computed column leaves the editor's changed flag as it was.
            Dim backupFileChanged As Boolean = My.Forms.frmMain.ucMain1.ucEvents1.prFileChanged
            DrView.Item(Ev_Status) = boo.ToString
            My.Forms.frmMain.ucMain1.ucEvents1.prFileChanged = backupFileChanged

            DrView = Nothing

        Next
        ' Commits the Status edits as the rows' original values, so they do not appear as pending
        ' changes.
        dtEvents.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Returns the DvEvents position, in view order after any sort or filter, of the first row
    ''' whose weekday flag is set, whose date is not a holiday and whose time window holds the
    ''' date's hour. Later rows are not examined. Returns -1 when DvEvents is Nothing or no row
    ''' matches.
    ''' </summary>
    Public Function GetFirstEnableEvent(ByVal selCivilDate As CSS.Civil_Date, ByVal TP As CSS.PlaceProperties, ByVal CalendarTypeStr As String, ByRef IsHoliday As Boolean) As Integer
        Dim DayOfWeekStr As String
        Dim EvStartTime As TimeSpan
        Dim JewDate As CSS.Hebrew_Date
        Dim boo As Boolean
        Dim DistanceFromStartTime As Integer = 99999999
        Dim iDay As Short
        Dim weekDay As Short

        Dim DrView As DataRowView
        If DvEvents Is Nothing Then Return -1

        DayOfWeekStr = ModHebDate.Chag_Shabat_By_CivilDate(ModCivilDate.CivilDateToJD(selCivilDate, TP.nTimeZone), TP)

        JewDate = ModHebDate.CivilDateToHebrew_Date(selCivilDate, TP.nTimeZone)

        For iDay = 0 To DvEvents.Count - 1
            DrView = DvEvents.Item(iDay)
            ' Index 0 holds the day flag, 1 "not a holiday" and 2 the time match; a row qualifies
            ' only when all three are True.
            Dim boolean_Struct(2) As Boolean

            weekDay = ModCivilDate.CivilDateToDay(selCivilDate, TP.nTimeZone)


            If pSettings.ErevChagAsErevShabt Then
                If DayOfWeekStr = "חול&חג-שבת" Then weekDay = 6
            End If

            boolean_Struct(0) = DrView.Item(weekDay.ToString)
            boolean_Struct(1) = Not Is_Holiday_New(selCivilDate)

            ' Duration_Time is stored as text. A value that cannot become an Integer throws while
            ' the arguments are converted, before CheckTimeMatching runs. The Catch counts that
            ' row as not matching instead of ending the search.
            Try
                boolean_Struct(2) = CheckTimeMatching(DrView.Item(Ev_Duration_Time), DrView.Item(Ev_Start), selCivilDate, TP, DistanceFromStartTime)
            Catch ex As Exception
                boolean_Struct(2) = False
            End Try

            If boolean_Struct(0) And boolean_Struct(1) And boolean_Struct(2) Then
                Return iDay
            End If


            DrView = Nothing

        Next

        Return -1
    End Function

    ''' <summary>
    ''' Tests whether selCivilDate's Hours, as seconds since midnight, lies between StartTime and
    ''' StartTime plus Duration_Time seconds, both ends included. Example: Hours 8 with a start of
    ''' 08:00 and duration 20 compares 28800 against 28800..28820, giving True and a distance of 0.
    ''' Hours 9 gives 32400, False, with a distance of 3600. The distance is written on every call,
    ''' including calls that do not match.
    ''' </summary>
    Private Function CheckTimeMatching(Duration_Time As Integer, StartTime As TimeSpan, selCivilDate As CSS.Civil_Date, TP As CSS.PlaceProperties, ByRef DistanceFromStartTime As Integer) As Boolean
        Try
            Dim SelDistance As Integer = selCivilDate.Hours * 3600
            Dim EvDurationTime As New TimeSpan(0, 0, Duration_Time)
            Dim EvEndTime = StartTime.Add(EvDurationTime)
            DistanceFromStartTime = SelDistance - StartTime.TotalSeconds
            Return SelDistance >= StartTime.TotalSeconds And SelDistance <= EvEndTime.TotalSeconds
        Catch ex As Exception
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Replaces dtEvents with a fresh schema table holding one default row named "New_0", because
    ''' Rows.Count is still 0 when the name is built. The row is committed and DvEvents is pointed
    ''' at the table's default view.
    ''' </summary>
    Public Sub CreateNewEventsFile()
        dtEvents = CreateNewTable("NEW")
        Dim dr As DataRow = NewDataRowEvent(dtEvents, pSettings.Is_Jewish, Default_Period)
        dr.Item(Ev_EventText) = "New_" & dtEvents.Rows.Count.ToString
        dtEvents.Rows.Add(dr)
        dtEvents.AcceptChanges()
        DvEvents = dtEvents.DefaultView
    End Sub

    ''' <summary>
    ''' Loads an events file in two stages. First, every current column missing from the file is
    ''' added with its default. Then legacy Time_Start, Time_End and DateSort values are converted
    ''' row by row, StartView and AudioInfo are recomputed, and any column absent from
    ''' CreateNewTable is removed. An error in either stage shows a message, and loading continues
    ''' with the table as it stands.
    ''' </summary>
    Public Function Open_Events_Table(ByVal FileName As String) As DataTable
        Dim dts As New IO.FileInfo(FileName)
        Dim dt As DataTable
        Dim StartTime As Integer
        Dim EndTime As Integer
        Dim StartOfevent As TimeSpan
        Dim StartOfEventTo_View As Date
        Dim tmp() As String
        Dim DtColumns_Tmp As DataTable
        Dim index As Short

        dt = ModFiles.ImportSimpleDataTable(FileName)

        Try

            ModFiles.AddColumnToTable(dt, Ev_ID, GetType(String), "")
            ModFiles.AddColumnToTable(dt, Ev_Alarm_Volume, GetType(Int32), 100)
            ModFiles.AddColumnToTable(dt, Ev_Event_Type, GetType(Byte), Event_Type_Bell)
            ModFiles.AddColumnToTable(dt, Ev_IsMusicType, GetType(String), "")
            ModFiles.AddColumnToTable(dt, Ev_ToDuplicate, GetType(Boolean), "False")
            ModFiles.AddColumnToTable(dt, Ev_Music_Order, GetType(Byte), Music_Order_AB)
            ModFiles.AddColumnToTable(dt, Ev_IsLoop, GetType(Boolean), True)
            ModFiles.AddColumnToTable(dt, Ev_AudioFilesIndex, GetType(Int32), 0)

            ModFiles.AddColumnToTable(dt, Ev_Period, GetType(String), Default_Period)
            ModFiles.AddColumnToTable(dt, Ev_EventText, GetType(String), "")
            ModFiles.AddColumnToTable(dt, Ev_Status, GetType(String), "False")

            ModFiles.AddColumnToTable(dt, Ev_Start, GetType(TimeSpan), New TimeSpan(8, 0, 0))
            ModFiles.AddColumnToTable(dt, Ev_StartView, GetType(String), "08:00:00")
            ModFiles.AddColumnToTable(dt, Ev_Duration_Time, GetType(String), "20")
            ModFiles.AddColumnToTable(dt, Ev_AlarmFileName, GetType(String), "")
            ModFiles.AddColumnToTable(dt, Ev_AudioInfo, GetType(String), "")
            ModFiles.AddColumnToTable(dt, Ev_MusicDirName, GetType(String), "")

            ModFiles.AddColumnToTable(dt, "1", GetType(Boolean), False)
            ModFiles.AddColumnToTable(dt, "2", GetType(Boolean), False)
            ModFiles.AddColumnToTable(dt, "3", GetType(Boolean), False)
            ModFiles.AddColumnToTable(dt, "4", GetType(Boolean), False)
            ModFiles.AddColumnToTable(dt, "5", GetType(Boolean), False)
            ModFiles.AddColumnToTable(dt, "6", GetType(Boolean), False)
            ModFiles.AddColumnToTable(dt, "7", GetType(Boolean), False)

        Catch ex As Exception
            showMsg(ex.Message & ControlChars.CrLf & dts.Name, 1, "Open_Events_Table - 1")
        End Try

        Try
            Dim dr As DataRow
            For w As Short = 0 To dt.Rows.Count - 1
                dr = dt.Rows(w)
                ' ToDuplicate does not survive a load; every row starts with it cleared.
                dr.Item(Ev_ToDuplicate) = False

                ' Legacy Time_Start holds seconds since midnight. It replaces Start only while
                ' Start still holds the 08:00 default, so a Start already in the file wins; for
                ' example, 27000 gives 07:30.
                If dt.Columns.Contains("Time_Start") Then
                    StartTime = Val(dr("Time_Start").ToString)
                    If StartTime > 0 AndAlso dr.Item(Ev_Start) = New TimeSpan(8, 0, 0) Then
                        dr.Item(Ev_Start) = New TimeSpan(0, 0, StartTime)
                    End If
                End If
                ' A duration is derived only from a positive start and a later end: 28800 and
                ' 30000 give 1200 seconds. When the file has no Time_Start column, StartTime stays
                ' 0 and no duration is derived.
                If dt.Columns.Contains("Time_End") Then
                    EndTime = Val(dr("Time_End").ToString)
                    If EndTime > StartTime And StartTime > 0 Then
                        dr.Item(Ev_Duration_Time) = EndTime - StartTime
                    End If
                End If
                ' StartView is a display copy of Start: the span is added to a fixed date and
                ' formatted with the system's long time pattern.
                StartOfevent = dr.Item(Ev_Start)
                StartOfEventTo_View = New Date(2000, 1, 1)
                StartOfEventTo_View = StartOfEventTo_View.AddHours(StartOfevent.TotalHours)
                dr.Item(Ev_StartView) = FormatDateTime(StartOfEventTo_View, DateFormat.LongTime)

                ' Legacy DateSort 2 sets day column 6 and also switches on the global
                ' ErevChagAsErevShabt setting; DateSort 1 sets columns 1 to 5. Other values change
                ' nothing, and flags already set are never cleared.
                If dt.Columns.Contains("DateSort") Then
                    Dim dSort = dr("DateSort")
                    If dSort = 2 Then
                        dr.Item("6") = True
                        pSettings.ErevChagAsErevShabt = True
                    ElseIf dSort = 1 Then
                        dr.Item("1") = True
                        dr.Item("2") = True
                        dr.Item("3") = True
                        dr.Item("4") = True
                        dr.Item("5") = True
                    End If
                End If

                dr.Item(Ev_AudioInfo) = GetAudioInfo(dt.Rows(w))

            Next

            'Delete Temporary Columns
            DtColumns_Tmp = CreateNewTable("tmp")
            ' Column names are copied first because removing from dt.Columns while looping over it
            ' would shift indices and skip columns. This is the step that drops the legacy columns
            ' read above.
            ReDim tmp(dt.Columns.Count - 1)
            For index = 0 To dt.Columns.Count - 1
                tmp(index) = dt.Columns(index).ColumnName
            Next
            For index = 0 To tmp.Length - 1
                If Not DtColumns_Tmp.Columns.Contains(tmp(index)) Then
                    dt.Columns.Remove(tmp(index))

                End If
            Next

            DtColumns_Tmp.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.CrLf & dts.Name, , "Open_Events_Table")
        End Try

        dt.AcceptChanges()

        myFileChanged = False
        Return dt
    End Function


    ''' <summary>
    ''' Builds the display text for an event's sound. Music rows (IsMusicType equal to Music_Sign)
    ''' show "(♫)" and the folder after a left-to-right mark (U+200E), so the path keeps its order
    ''' inside right-to-left text. Unless Unique_Media_Path is set, a multi-part folder is shortened
    ''' to its first and last parts: "Music\Classic\Bach" becomes "(♫)Music\...\Bach". Other rows
    ''' show the file name, and any read error yields "".
    ''' </summary>
    Friend Function GetAudioInfo(ByVal Dr As DataRow) As String
        Dim AudioInfo As String
        Dim filename As String
        Dim DirName As String
        Dim CdInfo As String
        Dim dirTmp() As String

        Try

            CdInfo = Dr(Ev_IsMusicType).ToString
            filename = Dr(Ev_AlarmFileName).ToString
            DirName = Dr(Ev_MusicDirName).ToString
            If CdInfo = Music_Sign Then
                dirTmp = Split(DirName, "\")
                If dirTmp.Length > 1 Then
                    If Not pSettings.Unique_Media_Path Then

                        AudioInfo = ChrW(&H200E) & "(" & Music_Sign & ")" & dirTmp(0) & "\..." & "\" & dirTmp(dirTmp.Length - 1)
                    Else
                        AudioInfo = ChrW(&H200E) & "(" & Music_Sign & ")" & DirName
                    End If

                Else
                    AudioInfo = ChrW(&H200E) & "(" & Music_Sign & ")" & DirName
                End If
            Else
                AudioInfo = filename
            End If

        Catch ex As Exception
            AudioInfo = ""
        End Try
        Return AudioInfo

    End Function


    ''' <summary>
    ''' Defines the event schema, with no rows. Open_Events_Table keeps only the columns named here,
    ''' so a new column must be added here as well as given a default there.
    ''' </summary>
    Friend Function CreateNewTable(ByVal TableName As String) As DataTable
        Dim DtColumns As DataTable

        DtColumns = New DataTable
        With DtColumns

            .Columns.Add(Ev_ID, GetType(String))
            .Columns.Add(Ev_Start, GetType(TimeSpan))
            .Columns.Add(Ev_StartView, GetType(String))
            .Columns.Add(Ev_Duration_Time, GetType(String))
            .Columns.Add(Ev_MusicDirName, GetType(String))
            .Columns.Add(Ev_Period, GetType(String))
            .Columns.Add(Ev_AudioFilesIndex, GetType(Integer))
            .Columns.Add(Ev_AlarmFileName, GetType(String))
            .Columns.Add(Ev_AudioInfo, GetType(String))
            .Columns.Add(Ev_Alarm_Volume, GetType(Integer))
            .Columns.Add(Ev_Event_Type, GetType(Byte))
            .Columns.Add(Ev_IsMusicType, GetType(String))
            .Columns.Add(Ev_ToDuplicate, GetType(Boolean))
            .Columns.Add(Ev_Music_Order, GetType(Byte))
            .Columns.Add(Ev_IsLoop, GetType(Boolean))
            .Columns.Add(Ev_EventText, GetType(String))
            .Columns.Add(Ev_Status, GetType(String))

            .Columns.Add(Ev_Day_of_Week_1, GetType(Boolean))
            .Columns.Add(Ev_Day_of_Week_2, GetType(Boolean))
            .Columns.Add(Ev_Day_of_Week_3, GetType(Boolean))
            .Columns.Add(Ev_Day_of_Week_4, GetType(Boolean))
            .Columns.Add(Ev_Day_of_Week_5, GetType(Boolean))
            .Columns.Add(Ev_Day_of_Week_6, GetType(Boolean))
            .Columns.Add(Ev_Day_of_Week_7, GetType(Boolean))


            .TableName = TableName
        End With

        Return DtColumns

    End Function

    ''' <summary>
    ''' Lists the digits of the set day columns in order: flags 1 to 5 give "12345", and no flags
    ''' give "". The DataRow overload below does the same.
    ''' </summary>
    Friend Function GetDaysOfWeekString(ByVal drv As DataRowView) As String
        Dim dayString As String = ""
        For w As Short = 1 To 7
            If drv.Item(w.ToString) = True Then
                dayString += w.ToString
            Else
                dayString += ""
            End If
        Next

        Return dayString
    End Function

    Friend Function GetDaysOfWeekString(ByVal dr As DataRow) As String
        Dim dayString As String = ""
        For w As Short = 1 To 7
            If dr.Item(w.ToString) = True Then
                dayString += w.ToString
            Else
                dayString += ""
            End If
        Next

        Return dayString
    End Function

    ''' <summary>
    ''' Builds a row with default values but does not add it to DT; the caller adds it. IsJewish
    ''' leaves day 7 off; otherwise all seven days are on. Start is 08:00, the duration is "20"
    ''' seconds and the volume 100. AudioInfo is computed last because GetAudioInfo reads the file
    ''' name and IsMusicType set above; ToDuplicate is given as text and converted by its Boolean
    ''' column.
    ''' </summary>
    Public Function NewDataRowEvent(ByVal DT As DataTable, ByVal IsJewish As Boolean, ByVal Period As String) As DataRow
        Dim dr As DataRow
        dr = DT.NewRow

        With dr
            If IsJewish Then
                .Item("1") = True
                .Item("2") = True
                .Item("3") = True
                .Item("4") = True
                .Item("5") = True
                .Item("6") = True
                .Item("7") = False
            Else
                .Item("1") = True
                .Item("2") = True
                .Item("3") = True
                .Item("4") = True
                .Item("5") = True
                .Item("6") = True
                .Item("7") = True
            End If
            .Item(Ev_Start) = New TimeSpan(8, 0, 0)

            .Item(Ev_Duration_Time) = "20"
            .Item(Ev_AlarmFileName) = pSettings.ManuelFileName
            .Item(Ev_MusicDirName) = ""
            .Item(Ev_Period) = Period
            .Item(Ev_Alarm_Volume) = 100
            .Item(Ev_AudioFilesIndex) = 0
            .Item(Ev_Event_Type) = Event_Type_Bell
            .Item(Ev_IsMusicType) = ""
            .Item(Ev_ToDuplicate) = "False"
            .Item(Ev_Music_Order) = Music_Order_AB
            .Item(Ev_EventText) = ""
            .Item(Ev_IsLoop) = True
            .Item(Ev_ID) = "0000"

            .Item(Ev_AudioInfo) = GetAudioInfo(dr)

        End With

        Return dr
    End Function

#Region "Emergency Sounds"
    ''' <summary>
    ''' The emergency messages of ucEmergency. FileName must stay column 1: the grid reads it by
    ''' that index.
    ''' </summary>
    Public dtEmergencySounds As DataTable
    Public dvEmergencySounds As DataView

    ''' <summary>
    ''' A missing or empty file is created as an empty table.
    ''' </summary>
    Public Sub OpenEmergencySoundsFile(ByVal FileName As String)
        ' OpenSimpleDataTable fills DT by reference. For a new file, the directory is created
        ' before SaveSimpleDataTable writes to it, and the columns are added in the order that
        ' puts FileName at index 1.
        Dim DT As DataTable = Nothing
        OpenSimpleDataTable(FileName, DT)
        If DT Is Nothing Then
            DT = New DataTable("EmergencySounds")
            DT.Columns.Add("ID", GetType(Int16))
            DT.Columns.Add("FileName", GetType(String))
            DT.Columns.Add("AlarmName", GetType(String))
            DT.Columns.Add("Loop_Count", GetType(Int16))
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(FileName))
            SaveSimpleDataTable(FileName, DT)
        End If
        dtEmergencySounds = DT
        dvEmergencySounds = DT.DefaultView
    End Sub

    ''' <summary>
    ''' An emergency row with no file and ucEmergency's default of 5 repeats. The row is not added
    ''' to DT.
    ''' </summary>
    Public Function NewDataRowEvent(ByVal DT As DataTable, ByVal ID As Short) As DataRow
        Dim dr As DataRow = DT.NewRow
        dr("ID") = ID
        dr("FileName") = ""
        dr("AlarmName") = ""
        dr("Loop_Count") = 5
        Return dr
    End Function
#End Region

    ''' <summary>
    ''' Resets an existing row to the same defaults as NewDataRowEvent. A default changed in only
    ''' one of the two makes new rows and reset rows differ.
    ''' </summary>
    Public Sub SetDefaultEvent(ByRef EventRowView As DataRowView, ByVal IsJewish As Boolean, ByVal Period As String)
        With EventRowView
            If IsJewish Then
                .Item("1") = True
                .Item("2") = True
                .Item("3") = True
                .Item("4") = True
                .Item("5") = True
                .Item("6") = True
                .Item("7") = False
            Else
                .Item("1") = True
                .Item("2") = True
                .Item("3") = True
                .Item("4") = True
                .Item("5") = True
                .Item("6") = True
                .Item("7") = True
            End If
            .Item(Ev_Start) = New TimeSpan(8, 0, 0)
            .Item(Ev_Duration_Time) = "20"
            .Item(Ev_AlarmFileName) = pSettings.ManuelFileName
            .Item(Ev_MusicDirName) = ""
            .Item(Ev_Alarm_Volume) = 100
            .Item(Ev_AudioFilesIndex) = 0
            .Item(Ev_Event_Type) = Event_Type_Bell
            .Item(Ev_IsMusicType) = ""
            .Item(Ev_ToDuplicate) = False
            .Item(Ev_Music_Order) = Music_Order_AB
            .Item(Ev_EventText) = ""
            .Item(Ev_IsLoop) = True
            .Item(Ev_ID) = "0000"
            .Item(Ev_Period) = Period

            .Item(Ev_AudioInfo) = GetAudioInfo(EventRowView.Row)

        End With


    End Sub

    ''' <summary>
    ''' Returns Ok when nothing changed or when saving through ucEvents1.Save_Events_Table succeeds.
    ''' Returns No when the user declines, or when saving throws, after the error is shown. The
    ''' prompt shows FileName without the MainPath EventsTables prefix and uses right-to-left
    ''' reading, with text chosen by SelectValue for the interface language.
    ''' </summary>
    Public Function EventTableAlramAboutChange(TableChanged As Boolean, FileName As String, Dt As DataTable) As MsgBoxResult
        Dim msgRes As MsgBoxResult
        Dim EventTable_result = MsgBoxResult.Ok
        If TableChanged Then
            msgRes = MsgBox(FileName.Replace(MainPath & "EventsTables\", "") & ControlChars.NewLine & _
                   SelectValue("האם ברצונך לשמור את קובץ האירועים?", pSettings.InterfaceLanguage), MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading)
            Select Case msgRes
                Case MsgBoxResult.Yes
                    Try
                        With frmMain.ucMain1.ucEvents1
                            .Save_Events_Table(FileName, Dt)
                        End With
                        EventTable_result = MsgBoxResult.Ok
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        EventTable_result = MsgBoxResult.No
                    End Try
                Case Else
                    EventTable_result = MsgBoxResult.No
            End Select
        Else

        End If
        Return EventTable_result
    End Function

    ''' <summary>
    ''' Lets the user pick audio files in MainMediaPath. Returns their names, without folders,
    ''' joined by "°" (the Sep_String value), and the sum of their durations from
    ''' bsp.GetAudioDuration. For example, a.mp3 at 30 and b.wav at 45 give "a.mp3°b.wav" and 75.
    ''' Both outputs keep the caller's values when the dialog is cancelled or the copy is declined.
    ''' </summary>
    Public Sub Get_Filenames_String_A_Durations_Sum(ByRef FileNameString As String, ByRef FilesDuration As Integer)
        Dim myDialog As New OpenFileDialog()
        Dim durationInt As Integer

        With myDialog
            .InitialDirectory = MainMediaPath
            .Multiselect = True
            .Filter = "Audio Files(*.MP3;*.SND;*.WAV;*.WMA;*.WMV)|*.MP3;*.SND;*.WAV;*.WMA;*.WMV"

            If (.ShowDialog() = DialogResult.OK And .FileNames.Length > 0) Then
                Dim FirstFileNameLower As String = .FileNames(0).ToLower
                Dim WrongDirectory As Boolean = False
                ' Only the first selected path is checked, as a case-insensitive substring match
                ' against the media path. When it lies outside, every selected file is copied into
                ' the media folder once the user confirms.
                If Not FirstFileNameLower.Contains(MainMediaPath.ToLower) Then
                    If MsgBox(SelectValue("הקובץ הנבחר הוא מספריה אחרת. העתק לספריית המדיה?", pSettings.InterfaceLanguage), MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.MsgBoxRtlReading) <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                    WrongDirectory = True
                End If

                If WrongDirectory Then
                    For W As Short = 0 To .FileNames.Length - 1
                        CopyFileToSelectDir(.FileNames(W), .InitialDirectory)
                    Next
                End If

                FileNameString = ""
                FilesDuration = 0
                For W As Short = 0 To .FileNames.Length - 1

                    Dim fif As New IO.FileInfo(.FileNames(W))
                    If W > 0 Then FileNameString += "°"
                    FileNameString += fif.Name
                    ' A missing file is reported and counts as 0 but keeps its name in the string;
                    ' CInt rounds each duration to a whole number.
                    If fif.Exists Then
                        durationInt = CInt(bsp.GetAudioDuration(.FileNames(W)))
                    Else
                        showMsg("File not exist. " & fif.Name, 0, "Get_Filenames_String_A_Durations_Sum")
                        durationInt = 0
                    End If
                    FilesDuration += durationInt

                    FilesDuration = FilesDuration
                Next
            End If
        End With
    End Sub

End Module
