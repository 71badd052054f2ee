''' <summary>
''' Maps calendar dates to song files. Each row holds a start date, the start's day number in Days
''' and a length in DaysDuration. OpenSongsTable imports the file, fills in the display start and
''' end strings and sorts the view by Days, and getSongFilename then searches that view.
''' SongsFileChanged marks unsaved edits and is cleared by loading or saving, and
''' Songs_AlramAboutChange offers to save those edits.
''' </summary>
Module modSongOfDay
    Public dtSongOfDay As New DataTable
    Public dvSongOfDay As DataView
    Public SongsIndex As Int32
    Public Const Song_Year As String = "Year"
    Public Const Song_Month As String = "Month"
    Public Const Song_Day As String = "Day"
    Public Const Song_Days As String = "Days"
    Public Const Song_DaysDuration As String = "DaysDuration"
    Public Const Song_Filename As String = "Name"
    Public Const Song_StartStr As String = "StartStr"
    Public Const Song_EndStr As String = "EndStr"
    Public SongsFileChanged As Boolean

    ''' <summary>
    ''' Builds a row for today with a one-day duration, so the start and end strings are both
    ''' today's date.
    ''' </summary>
    Public Function NewDataRowSong(ByVal DT As DataTable) As DataRow
        Dim m_DataRow As DataRow = DT.NewRow
        With m_DataRow
            .Item(Song_Filename) = ""
            .Item(Song_Year) = Now.Year
            .Item(Song_Month) = Now.Month
            .Item(Song_Day) = Now.Day
            .Item(Song_Days) = TicksToDays(Now.Ticks)
            .Item(Song_DaysDuration) = 1
            .Item(Song_StartStr) = FormatDateTime(Now, DateFormat.ShortDate)
            .Item(Song_EndStr) = FormatDateTime(Now, DateFormat.ShortDate)
        End With
        Return m_DataRow
    End Function

    Public Sub OpenSongsTable(ByVal FileName As String)
        Try : dtSongOfDay = ImportSimpleDataTable(FileName)
            ' A Nothing result leaves dtSongOfDay as Nothing and returns before the view and the
            ' change flag are set.
            If dtSongOfDay Is Nothing Then Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        AddColumnToTable(dtSongOfDay, Song_Filename, GetType(String), "")
        AddColumnToTable(dtSongOfDay, Song_StartStr, GetType(String), "")
        AddColumnToTable(dtSongOfDay, Song_EndStr, GetType(String), "")
        AddColumnToTable(dtSongOfDay, Song_Days, GetType(String), "")
        For t As Int16 = 0 To dtSongOfDay.Rows.Count - 1
            With dtSongOfDay.Rows(t)
                ' Rebuilds the display strings from the stored numbers. The end is the start plus
                ' DaysDuration minus one, so a start on the 10th with a duration of 3 ends on the
                ' 12th.
                .Item(Song_StartStr) = FormatDateTime(New Date(.Item(Song_Year), .Item(Song_Month), .Item(Song_Day)), DateFormat.ShortDate)
                .Item(Song_EndStr) = FormatDateTime(CDate(New Date(.Item(Song_Year), .Item(Song_Month), .Item(Song_Day))).AddDays(.Item(Song_DaysDuration) - 1), DateFormat.ShortDate)
            End With
        Next t
        dvSongOfDay = dtSongOfDay.DefaultView
        dvSongOfDay.Sort = Song_Days
        SongsFileChanged = False
    End Sub

    ''' <summary>
    ''' Scans the sorted view for the first row whose inclusive range, Days to Days+DaysDuration-1,
    ''' contains the date, so with overlapping ranges the earliest start wins. No match, or any
    ''' error such as a view that was never loaded, returns an empty string.
    ''' </summary>
    Public Function getSongFilename(ByVal SelCivilDate As CSS.Civil_Date) As String
        Try : Dim d2 As New Date(SelCivilDate.Year, SelCivilDate.Month, SelCivilDate.Day)
            Dim ThisDate As Int32 = TicksToDays(d2.Ticks)

            For t As Int16 = 0 To dvSongOfDay.Count - 1
                With dvSongOfDay.Item(t)
                    If ThisDate >= .Item(Song_Days) And ThisDate <= .Item(Song_Days) + .Item(Song_DaysDuration) - 1 Then
                        Return .Item(Song_Filename)
                    End If
                End With
            Next t
            Return ""
        Catch ex As Exception : Return ""
        End Try
    End Function

    Public Sub Save_Songs_File()
        ' SongsFileChanged is cleared only if this write does not throw.
        SaveSimpleDataTable(MainPath & "Song\" & "SongsFilename.txt", dtSongOfDay)
        SongsFileChanged = False
    End Sub

    ''' <summary>
    ''' Returns Ok when nothing is unsaved or the save succeeds, and No when the user declines or
    ''' the save throws.
    ''' </summary>
    Public Function Songs_AlramAboutChange(ByVal TableChanged As Boolean) As MsgBoxResult
        Dim MsgStyle As MsgBoxResult = MsgBoxResult.Ok
        With pSettings
            If SongsFileChanged Then
                MsgStyle = MsgBox("SongsFilename.txt" & vbNewLine & cDictionary.SelectValue("האם ברצונך לשמור את קובץ השירים?", .InterfaceLanguage), vbYesNo Or vbMsgBoxRtlReading Or vbMsgBoxRight)
                Select Case MsgStyle
                    Case MsgBoxResult.Yes
                        Try : Save_Songs_File()
                            MsgStyle = MsgBoxResult.Ok
                        Catch ex As Exception : MsgBox(ex.Message)
                            MsgStyle = MsgBoxResult.No
                        End Try
                    Case Else : MsgStyle = MsgBoxResult.No
                End Select
            End If
        End With

        Return MsgStyle
    End Function

    ''' <summary>
    ''' Builds the empty schema with numeric date fields, the layout that the other song routines
    ''' read by column name.
    ''' </summary>
    Friend Function CreateNewSongTable(ByVal TableName As String) As DataTable
        Dim DT As New DataTable
        With DT
            .Columns.Add(Song_Filename, GetType(String))
            .Columns.Add(Song_Year, GetType(Int32))
            .Columns.Add(Song_Month, GetType(Int32))
            .Columns.Add(Song_Day, GetType(Int32))
            .Columns.Add(Song_Days, GetType(Int32))
            .Columns.Add(Song_DaysDuration, GetType(Int32))
            .Columns.Add(Song_StartStr, GetType(String))
            .Columns.Add(Song_EndStr, GetType(String))
            .TableName = TableName
        End With
        Return DT
    End Function


End Module
