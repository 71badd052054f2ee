' Holds the holidays list as start dates with durations and answers whether a civil date falls
' within one of them. OpenHolidaysNewTable loads the file into the shared dtHolidaysNew, creating
' an empty file first if needed. It adds any missing columns, recomputes each row's day count and
' display strings, and sorts dvHolidaysNew by that day count. Is_Holiday_New and Get_Holiday_Name
' rely on that ascending order to stop early. Save_Holidays_File writes the table back and, like a
' load, clears HolidaysFileChanged, which Holidays_AlramAboutChange checks before asking to save.
Imports CSS

Module modHolidaysNew

    Public dtHolidaysNew As DataTable = New DataTable
    ''' <summary>
    ''' View sorted ascending by Holi_Days; the two lookups depend on that order.
    ''' </summary>
    Public dvHolidaysNew As DataView

    Public HolidaysIndex As Integer

    Public Const Holi_Year As String = "Year"
    Public Const Holi_Month As String = "Month"
    Public Const Holi_Day As String = "Day"
    Public Const Holi_Days As String = "Days"
    Public Const Holi_DaysDuration As String = "DaysDuration"
    Public Const Holi_Name As String = "Name"

    Public Const Holi_StartStr As String = "StartStr"
    Public Const Holi_EndStr As String = "EndStr"

    ''' <summary>
    ''' Cleared after each load or save; Holidays_AlramAboutChange asks to save only while it is
    ''' set.
    ''' </summary>
    Public HolidaysFileChanged As Boolean

    ''' <summary>
    ''' Returns a fresh one-day holiday starting today, with both display strings set to today's
    ''' short date.
    ''' </summary>
    Public Function NewDataRowHolidaysNew(ByVal DT As DataTable) As DataRow
        NewDataRowHolidaysNew = DT.NewRow
        With NewDataRowHolidaysNew
            .Item(Holi_Name) = ""
            .Item(Holi_Year) = Now.Year
            .Item(Holi_Month) = Now.Month
            .Item(Holi_Day) = Now.Day
            ' Same day count the lookups compare against: whole days up to today's midnight.
            .Item(Holi_Days) = TicksToDays(Now.Date.Ticks)
            .Item(Holi_DaysDuration) = 1
            .Item(Holi_StartStr) = FormatDateTime(Now, DateFormat.ShortDate)
            .Item(Holi_EndStr) = FormatDateTime(Now, DateFormat.ShortDate)
        End With
    End Function

    ''' <summary>
    ''' Returns every file in the folder, with no extension filter.
    ''' </summary>
    Public Function getTableList(ByVal Path As String) As System.IO.FileInfo()
        Dim dtest As New IO.DirectoryInfo(Path)
        Dim bizmoz() As IO.FileInfo = dtest.GetFiles()
        Return bizmoz
    End Function

    Public Sub OpenHolidaysNewTable(ByVal FileName As String)
        ' On first start the file is created empty, as a new table is (frmHolidays.tsbNew).
        If Not FileExist(FileName) Then
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(FileName))
            SaveSimpleDataTable(FileName, CreateNewHolidaysNewTable("Holidays"))
        End If
        Try
            dtHolidaysNew = ImportSimpleDataTable(FileName)
            If dtHolidaysNew Is Nothing Then Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' Files may lack these columns, so they are added with defaults before the loop below
        ' overwrites them.
        AddColumnToTable(dtHolidaysNew, Holi_Name, GetType(String), "")
        AddColumnToTable(dtHolidaysNew, Holi_StartStr, GetType(String), "")
        AddColumnToTable(dtHolidaysNew, Holi_EndStr, GetType(String), "")
        AddColumnToTable(dtHolidaysNew, Holi_Days, GetType(Integer), 0)
        For i As Int16 = 0 To dtHolidaysNew.Rows.Count - 1
            Dim rowHolidays As DataRow = dtHolidaysNew.Rows(i)
            With rowHolidays

                ' Days and the display strings are rebuilt from Year/Month/Day on every load, not
                ' taken from the file.
                .Item(Holi_Days) = TicksToDays(New Date(.Item(Holi_Year), .Item(Holi_Month), .Item(Holi_Day)).Ticks)
                .Item(Holi_StartStr) = FormatDateTime(New Date(.Item(Holi_Year), .Item(Holi_Month), .Item(Holi_Day)), DateFormat.ShortDate)
                ' The end text shows the last day covered, which is the start plus Duration-1
                ' days, so a duration of 1 shows the same date as the start.
                .Item(Holi_EndStr) = FormatDateTime(New Date(.Item(Holi_Year), .Item(Holi_Month), .Item(Holi_Day)).AddDays(.Item(Holi_DaysDuration) - 1), DateFormat.ShortDate)
            End With
        Next

        dvHolidaysNew = dtHolidaysNew.DefaultView
        dvHolidaysNew.Sort = Holi_Days
        HolidaysFileChanged = False
    End Sub

    ''' <summary>
    ''' Uses an inclusive range test: a holiday with Days 1000 and Duration 3 covers days 1000 to
    ''' 1002. Because rows are sorted by start day, the first row starting after the date ends the
    ''' scan with False. Any exception, such as an unloaded view, also gives False.
    ''' </summary>
    Public Function Is_Holiday_New(ByVal SelCivilDate As Civil_Date) As Boolean
        Try
            Dim selDateTime As Date = New Date(SelCivilDate.Year, SelCivilDate.Month, SelCivilDate.Day)
            Dim selDays As Integer = TicksToDays(selDateTime.Ticks)

            For RowIndex As Int16 = 0 To dvHolidaysNew.Count - 1
                Dim rv As DataRowView = dvHolidaysNew.Item(RowIndex)

                If selDays >= rv.Item(Holi_Days) And selDays <= (rv.Item(Holi_Days) + rv.Item(Holi_DaysDuration) - 1) Then
                    Return True
                ElseIf selDays < rv.Item(Holi_Days) Then

                    Return False

                End If
            Next
        Catch ex As Exception
            Return False
        End Try
        Return False

    End Function

    ''' <summary>
    ''' Runs the same scan as Is_Holiday_New, returning the name of the first covering row, or ""
    ''' when none covers the date.
    ''' </summary>
    Public Function Get_Holiday_Name(ByVal SelCivilDate As Civil_Date) As String
        Try
            Dim selDateTime As Date = New Date(SelCivilDate.Year, SelCivilDate.Month, SelCivilDate.Day)
            Dim selDays As Integer = TicksToDays(selDateTime.Ticks)

            For RowIndex As Int16 = 0 To dvHolidaysNew.Count - 1
                Dim rv As DataRowView = dvHolidaysNew.Item(RowIndex)

                If selDays >= rv.Item(Holi_Days) And selDays <= (rv.Item(Holi_Days) + rv.Item(Holi_DaysDuration) - 1) Then
                    Return rv.Item(Holi_Name)
                ElseIf selDays < rv.Item(Holi_Days) Then

                    Return ""
                End If
            Next
        Catch ex As Exception
            Return ""
        End Try
        Return ""
    End Function

    Public Sub Save_Holidays_File()
        Dim HolidaysTablenames() As String = {"מגזר יהודי תשעג",
                                              "מגזר ערבי תשעג",
                                              "מגזר דרוזי תשעג",
                                              "מגזר נוצרי תשעג"}

        ' Writes to MainPath\Holidays\ under the file name held in the settings; a write failure
        ' propagates to the caller.
        SaveSimpleDataTable(MainPath & "Holidays\" & ModPro.pSettings.HolidaysFilename, dtHolidaysNew)

        HolidaysFileChanged = False
    End Sub

    ''' <summary>
    ''' Asks only when HolidaysFileChanged is set. Returns Ok when nothing was pending or the save
    ''' succeeded, and No when the user declined or the save threw.
    ''' </summary>
    Public Function Holidays_AlramAboutChange(ByVal TableChanged As Boolean) As MsgBoxResult
        Dim AlarmResult As MsgBoxResult = MsgBoxResult.Ok
        With ModPro.pSettings

            If HolidaysFileChanged Then
                Dim Alarm As MsgBoxResult
                Alarm = MsgBox(.HolidaysFilename & vbCrLf & cDictionary.SelectValue("האם ברצונך לשמור את קובץ החופשות?", .InterfaceLanguage),
                                    MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.MsgBoxRtlReading)
                Select Case Alarm
                    Case MsgBoxResult.Yes
                        Try
                            Call Save_Holidays_File()
                            AlarmResult = MsgBoxResult.Ok
                        Catch ex As Exception
                            MsgBox(ex.Message)
                            AlarmResult = MsgBoxResult.No
                        End Try
                    Case Else
                        AlarmResult = MsgBoxResult.No
                End Select
            End If
        End With
        Return AlarmResult
    End Function

    ''' <summary>
    ''' Days, StartStr and EndStr are derived columns that OpenHolidaysNewTable rebuilds on every
    ''' load.
    ''' </summary>
    Friend Function CreateNewHolidaysNewTable(ByVal TableName As String) As DataTable
        Dim DT As New DataTable
        With DT
            .Columns.Add(Holi_Name, GetType(String))
            .Columns.Add(Holi_Year, GetType(Integer))
            .Columns.Add(Holi_Month, GetType(Integer))
            .Columns.Add(Holi_Day, GetType(Integer))
            .Columns.Add(Holi_Days, GetType(Integer))
            .Columns.Add(Holi_DaysDuration, GetType(Integer))
            .Columns.Add(Holi_StartStr, GetType(String))
            .Columns.Add(Holi_EndStr, GetType(String))
            .TableName = TableName
        End With
        Return DT
    End Function

    ''' <summary>
    ''' Converts ticks (10,000,000 per second) to days by dividing by 86,400 seconds. A midnight
    ''' date gives a whole number, e.g. 864,000,000,000 ticks give 1.
    ''' </summary>
    Public Function TicksToDays(ByVal Ticks As Long) As Single
        Return (Ticks / 10000000) / 24 / 3600
    End Function

End Module
