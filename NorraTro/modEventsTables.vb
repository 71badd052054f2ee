' Keeps an in-memory catalogue of events tables, one row per *.Events file under MainPath, and
' picks which table applies to a given date. RefreshDtEventsTables reads each file and turns the
' "~"-joined table name stored in it into a row through ConvertTableNameToRow. It then fills in
' the period text and ID, and sorts the shared view DvEventsTables by a month*100+day start key
' that Calc_Day_a_Month_Start_Calc computes. Get_Suitable_Table and Suitable_Table_Index scan that
' sorted view, so they find nothing until a refresh has run. ConvertRowToTableName is the inverse
' encoding, and CreateNewTable fixes the column order that both directions rely on.
Imports CSS

Module modEventsTables
    ''' <summary>
    ''' Shared catalogue, rebuilt wholesale by RefreshDtEventsTables and read by the row helpers
    ''' below, which need it to be non-Nothing.
    ''' </summary>
    Public DtEventsTables As DataTable
    ''' <summary>
    ''' Default view of DtEventsTables sorted by the start key. Indexes returned by
    ''' Suitable_Table_Index are positions in this view, not row IDs.
    ''' </summary>
    Public DvEventsTables As DataView

    Public Const PathEventsTables As String = "EventsTables\"

    ''' <summary>
    ''' As ucMain builds it: "Weekday" gives MainPath &amp; "EventsTables\Weekday.Events".
    ''' </summary>
    Friend Function EventsTableFileName(ByVal TableName As String) As String
        Return MainPath & PathEventsTables & TableName & ".Events"
    End Function

    Public Const Et_name As String = "Name"
    Public Const Et_DayStart As String = "DayStart"
    Public Const Et_DayEnd As String = "DayEnd"
    Public Const Et_Period_String As String = "Period_String"
    Public Const Et_MonthNameStart As String = "MonthNameStart"
    Public Const Et_MonthNameEnd As String = "MonthNameEnd"
    Public Const Et_Enable As String = "Enable"
    Public Const Et_CalendarType As String = "CalendarType"
    Public Const Et_Day_a_Month_Start_Calc As String = "Day_a_Month_Start_Calc"
    Public Const Et_Priority As String = "Priority"
    Public Const Et_ID As String = "ID"

    ''' <summary>
    ''' Returned when no enabled row's period covers the date at any priority.
    ''' </summary>
    Public Const No_Suitable_Table As Int16 = -1

    Public Const No_File_Found As String = "No_File_Found.Events"

    Public CurrentEventsFilename As String

    ''' <summary>
    ''' Decodes a table name of the form name~value~name~value. Values are placed by position (pair
    ''' k goes to column k), so the names in the string are ignored and the order must match
    ''' CreateNewTable. Fewer than 8 parts marks an older format: a default civil whole-year row is
    ''' used and the user is told to set the properties again. Example: "Name~X~DayEnd~31~..." puts
    ''' "X" in column 0 and "31" in column 1 (DayEnd).
    ''' </summary>
    Public Function ConvertTableNameToRow(ByVal TableName As String, ByVal FileName As String) As DataRow

        Dim ColumnsNames() As String = TableName.Split("~"c)
        If ColumnsNames.Length < 8 Then
            'אם הטבלה ישנה והכותרות לא תאמות
            ConvertTableNameToRow = NewDataRowEvent(TableName, "Civil")
            MsgBox(cDictionary.SelectValue("מאפייני הטבלה השתנו , אנא קבע אותם מחדש", frmMain.ConInterfaceLanguage), 0, FileName)
        Else
            ConvertTableNameToRow = DtEventsTables.NewRow
            ' Steps by 2 so Index points at a name and Index+1 at its value; Index \ 2 is the
            ' column ordinal.
            For Index As Int16 = 0 To ColumnsNames.Length - 1 Step 2
                Try
                    ConvertTableNameToRow.Item(Index \ 2) = ColumnsNames(Index + 1)
                Catch ex As Exception
                    ' The second attempt converts the text through Val, for columns that rejected
                    ' the raw string.
                    Try
                        ConvertTableNameToRow.Item(Index \ 2) = Val(ColumnsNames(Index + 1))
                    Catch ex2 As Exception

                        ' If that also fails, the whole row is replaced by defaults, and the loop
                        ' keeps writing later values into the replacement row.
                        ConvertTableNameToRow = NewDataRowEvent(TableName, "Civil")

                    End Try
                End Try
            Next
        End If

        ' The file name overrides any name stored in the string, so renaming the file renames the
        ' table.
        ConvertTableNameToRow.Item(Et_name) = FileName

    End Function

    ''' <summary>
    ''' Encodes a row as ColumnName~Value pairs joined by "~" in DtEventsTables column order, e.g.
    ''' "Name~Weekday~DayEnd~31~...". ConvertTableNameToRow reads this back by position.
    ''' </summary>
    Public Function ConvertRowToTableName(ByVal Row As DataRow) As String
        ConvertRowToTableName = ""
        Dim cn As String
        For index As Int16 = 0 To DtEventsTables.Columns.Count - 1
            If ConvertRowToTableName <> "" Then ConvertRowToTableName += "~"
            cn = DtEventsTables.Columns(index).ColumnName
            ConvertRowToTableName += cn & "~" & Row.Item(cn).ToString
        Next
    End Function

    ''' <summary>
    ''' Same encoding, for a row reached through a DataRowView.
    ''' </summary>
    Public Function ConvertRowToTableName(ByVal RowView As DataRowView) As String
        ConvertRowToTableName = ""
        Dim cn As String
        For index As Int16 = 0 To DtEventsTables.Columns.Count - 1
            If ConvertRowToTableName <> "" Then ConvertRowToTableName += "~"
            cn = DtEventsTables.Columns(index).ColumnName
            ConvertRowToTableName += cn & "~" & RowView.Item(cn).ToString
        Next
    End Function

    ''' <summary>
    ''' Rebuilds the catalogue from disk. Hyear is used only to compute the sort key, because Hebrew
    ''' month numbers depend on the year.
    ''' </summary>
    Public Sub RefreshDtEventsTables(ByVal Hyear As Int16)
        Try
            Dim FilesNames() As String = IO.Directory.GetFiles(MainPath & PathEventsTables, "*.Events")

            ' The old table is emptied and then replaced by a fresh one with the standard columns.
            If DtEventsTables IsNot Nothing Then DtEventsTables.Clear()
            DtEventsTables = CreateNewTable("EventsTables")
            ' IDs count only the files that load, so a skipped file does not use up a number.
            Dim ID As Integer = 0
            Dim FileName As String = ""
            Dim FileExt As String = ""

            For index As Int16 = 0 To FilesNames.Length - 1
                Try
                    Dim fi As New IO.FileInfo(FilesNames(index))
                    FileExt = fi.Extension
                    ' Strips the extension, e.g. "Weekday.Events" becomes "Weekday".
                    FileName = fi.Name.Replace(FileExt, "")
                    Dim dt As DataTable = Open_Events_Table(FilesNames(index))
                    ' The loaded table's own TableName carries its settings, in the form
                    ' ConvertRowToTableName produces.
                    Dim Row As DataRow = ConvertTableNameToRow(dt.TableName, FileName)
                    Row.Item(Et_Period_String) = GetPeriodString(Row)
                    Row.Item(Et_ID) = ID
                    DtEventsTables.Rows.Add(Row)
                    ID += 1
                Catch ex As Exception
                    ' A file that cannot be read or decoded is left out of the catalogue. Yes
                    ' deletes it; any other answer keeps it on disk.
                    If MsgBox(ex.Message & vbCrLf & "הקובץ פגום האם למוחקו", MsgBoxStyle.YesNoCancel, "RefreshDtEventsTables " & FilesNames(index).Replace(MainPath, "")) = MsgBoxResult.Yes Then FileIO.FileSystem.DeleteFile(FilesNames(index))
                End Try
            Next

            ' Marks every loaded row as unchanged.
            DtEventsTables.AcceptChanges()

            DvEventsTables = DtEventsTables.DefaultView
            ' Sort is set before the keys are filled; the view re-sorts itself as
            ' Calc_Day_a_Month_Start_Calc writes them.
            DvEventsTables.Sort = Et_Day_a_Month_Start_Calc
            Call Calc_Day_a_Month_Start_Calc(Hyear)

        Catch ex As Exception
            MsgBox(ex.Message, , "RefreshDtEventsTables")
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick an .Events file. A file outside MainPath\EventsTables needs confirmation
    ''' before it is copied there. Returns the bare file name with extension, or "" when the dialog
    ''' is cancelled or copying is declined.
    ''' </summary>
    Friend Function SelectEventsFile() As String
        Dim Dlg As New OpenFileDialog
        With Dlg
            .FileName = ""
            .Filter = "Events Files (*.Events)|*.Events"
            ' Drops the trailing backslash, giving the plain folder path that the chosen file path
            ' is matched against below.
            .InitialDirectory = MainPath & PathEventsTables.Replace("\", "")

            If .ShowDialog = DialogResult.OK Then
                If Not .FileName.Contains(.InitialDirectory) Then
                    If MsgBox("הקובץ הנבחר הוא מספריה אחרת. העתק לספריית הטבלאות?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.MsgBoxRtlReading) <> MsgBoxResult.Yes Then Return ""
                End If
                ModFiles.CopyFileToSelectDir(Dlg.FileName, Dlg.InitialDirectory)
                Dim FI As New IO.FileInfo(Dlg.FileName)
                Return FI.Name
            Else
                Return ""
            End If
        End With
    End Function

    Public Sub AlarmAboutFreeVersion()
        MsgBox("זוהי גירסא חינמית, לשימוש מסחרי או מוסדי רכוש את גירסת הפרמיום.", MsgBoxStyle.MsgBoxRtlReading)
    End Sub

    ''' <summary>
    ''' Packs a month and day into month*100+day, e.g. civil month 3 with day "15" gives 315, so
    ''' periods compare as plain integers. Hebrew days are read as Hebrew numerals and Hebrew months
    ''' are numbered for year Hy. An unknown calendar type gives 0.
    ''' </summary>
    Public Function convertMonthAndDayToNumber(ByVal Hy As Short, ByVal MonthStr As String, ByVal DayStr As String, selCalendar As String) As Short
        Dim m As Short, d As Short
        Select Case selCalendar
            Case "Hebrew"
                m = ModHebDate.HebMonthNumber(Hy, MonthStr)
                d = ArcGimNoElef(DayStr)

            Case "Civil"
                m = ModCivilDate.ConvertLmonthNameEng_To_Num(MonthStr)
                d = CShort(Val(DayStr))
        End Select

        Return m * 100 + d
    End Function

    ''' <summary>
    ''' Tries priority 1 first and then 0, returning the first matching view index, or
    ''' No_Suitable_Table if neither level matches.
    ''' </summary>
    Public Function Get_Suitable_Table(ByVal selHebrewDate As Hebrew_Date) As Int16
        For HPriority As Int16 = 1 To 0 Step -1
            Dim TableIndex As Short = Suitable_Table_Index(selHebrewDate, HPriority)
            If TableIndex >= 0 Then
                Get_Suitable_Table = TableIndex
                Exit For
            Else
                Get_Suitable_Table = No_Suitable_Table
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns the first position in the sorted view whose enabled row, at the given priority,
    ''' covers the date. Keys are compared as month*100+day in the row's own calendar, and civil
    ''' rows are checked against the date converted to the civil calendar for the configured time
    ''' zone.
    ''' </summary>
    Public Function Suitable_Table_Index(ByVal selHebDate As Hebrew_Date, ByVal Priority As Integer) As Short


        If DvEventsTables Is Nothing Then Return No_Suitable_Table

        Dim selHDateInt32 As Int32
        Dim StartInt32 As Int32
        Dim EndInt32 As Int32
        Dim MonthStartStr As String
        Dim DayStartStr As String
        Dim MonthEndStr As String
        Dim DayEndStr As String
        Dim CalendarType As String

        For Index As Int16 = 0 To DvEventsTables.Count - 1
            Dim rowView As DataRowView = DvEventsTables.Item(Index)

            MonthStartStr = rowView.Item(Et_MonthNameStart).ToString
            DayStartStr = rowView.Item(Et_DayStart).ToString
            MonthEndStr = rowView.Item(Et_MonthNameEnd).ToString
            DayEndStr = rowView.Item(Et_DayEnd).ToString


            CalendarType = rowView.Item(Et_CalendarType).ToString
            Select Case CalendarType
                Case "Hebrew"
                    Dim leap As Boolean = IsLeap(selHebDate.Year)
                    If leap = False Then
                        If MonthStartStr = "אדר ב'" Then MonthStartStr = "אדר"
                        If MonthStartStr = "אדר א'" Then MonthStartStr = "אדר" : DayStartStr = "א"
                        If MonthEndStr = "אדר ב'" Then MonthEndStr = "אדר"

                        If MonthEndStr = "אדר א'" Then MonthEndStr = "שבט" : DayEndStr = "ל"

                    ElseIf leap = True Then
                        If MonthStartStr = "אדר" Then MonthStartStr = "אדר ב'"
                        If MonthEndStr = "אדר" Then MonthEndStr = "אדר ב'"
                    End If
                    If rowView.Item(Et_Enable) = True And rowView.Item(Et_Priority) = Priority Then
                        StartInt32 = convertMonthAndDayToNumber(selHebDate.Year, MonthStartStr, DayStartStr, rowView.Item(Et_CalendarType).ToString)
                        EndInt32 = convertMonthAndDayToNumber(selHebDate.Year, MonthEndStr, DayEndStr, rowView.Item(Et_CalendarType).ToString)
                        selHDateInt32 = selHebDate.Month * 100 + selHebDate.Day
                    End If
                Case "Civil"
                    Dim ClDate As Civil_Date = ModHebDate.HebDateToCivilDate(selHebDate, frmMain.conLocation.nTimeZone)
                    If rowView.Item(Et_Enable) = True And rowView.Item(Et_Priority) = Priority Then
                        StartInt32 = convertMonthAndDayToNumber(ClDate.Year, MonthStartStr, DayStartStr, CalendarType)
                        EndInt32 = convertMonthAndDayToNumber(ClDate.Year, MonthEndStr, DayEndStr, CalendarType)
                        selHDateInt32 = ClDate.Month * 100 + ClDate.Day
                    End If
            End Select


            ' Zero means no key has been computed for the date yet.
            If selHDateInt32 > 0 Then
                ' A period whose start key is after its end key wraps over the year end. Example:
                ' start 1101 and end 228 cover 115, since 115 <= 228, but not 500.
                If StartInt32 <= EndInt32 Then
                    If StartInt32 <= selHDateInt32 And selHDateInt32 <= EndInt32 Then
                        Return Index
                    End If
                Else
                    If selHDateInt32 <= EndInt32 Or selHDateInt32 >= StartInt32 Then
                        Return Index
                    End If
                End If
            End If
            rowView = Nothing
        Next

        Return No_Suitable_Table
    End Function

    ''' <summary>
    ''' Fills each row's sort key with its start month and day as packed by
    ''' convertMonthAndDayToNumber. Hyear fixes the Hebrew month numbering and is not used for civil
    ''' rows.
    ''' </summary>
    Public Sub Calc_Day_a_Month_Start_Calc(Hyear As Int16)
        If DtEventsTables Is Nothing Then Exit Sub
        Dim FoundInt32 As Int32
        Dim MonthStartStr As String
        Dim DayStartStr As String
        Dim CalendarType As String

        For Index As Int16 = 0 To DtEventsTables.Rows.Count - 1
            MonthStartStr = DtEventsTables.Rows(Index).Item(Et_MonthNameStart).ToString
            DayStartStr = DtEventsTables.Rows(Index).Item(Et_DayStart).ToString
            CalendarType = DtEventsTables.Rows(Index).Item(Et_CalendarType).ToString
            FoundInt32 = convertMonthAndDayToNumber(Hyear, MonthStartStr, DayStartStr, CalendarType)
            DtEventsTables.Rows(Index).Item(Et_Day_a_Month_Start_Calc) = FoundInt32
        Next
    End Sub

    ''' <summary>
    ''' ConvertTableNameToRow assigns values by this column order and ConvertRowToTableName writes
    ''' them out in it, so reordering or inserting columns changes how existing files are read. The
    ''' 11 columns give 22 parts, above the 8-part minimum.
    ''' </summary>
    Friend Function CreateNewTable(ByVal TableName As String) As DataTable
        Dim DT As New DataTable
        With DT
            .Columns.Add(Et_name, GetType(String))
            .Columns.Add(Et_DayEnd, GetType(String))
            .Columns.Add(Et_DayStart, GetType(String))
            .Columns.Add(Et_Enable, GetType(Boolean))
            .Columns.Add(Et_MonthNameEnd, GetType(String))
            .Columns.Add(Et_CalendarType, GetType(String))
            .Columns.Add(Et_MonthNameStart, GetType(String))
            .Columns.Add(Et_Day_a_Month_Start_Calc, GetType(Integer))
            .Columns.Add(Et_Priority, GetType(Integer))
            .Columns.Add(Et_Period_String, GetType(String))
            .Columns.Add(Et_ID, GetType(Integer))
            .TableName = TableName
        End With
        Return DT
    End Function

    ''' <summary>
    ''' Builds a detached row with a whole-year default period: 1 Tishrei to 29 Elul for Hebrew, or
    ''' the 1st of the first to the 31st of the twelfth civil month. The row is not added to the
    ''' table. Its ID is the current row count, and DtEventsTables must already exist.
    ''' </summary>
    Public Function NewDataRowEvent(ByVal TableName As String, ByVal CalendarType As String) As DataRow
        NewDataRowEvent = DtEventsTables.NewRow
        With NewDataRowEvent
            Select Case CalendarType
                Case "Hebrew"
                    .Item(Et_DayEnd) = Gim(29, False)
                    .Item(Et_DayStart) = Gim(1, False)
                    .Item(Et_MonthNameEnd) = "אלול"
                    .Item(Et_MonthNameStart) = "תשרי"
                    .Item(Et_CalendarType) = "Hebrew"
                Case "Civil"
                    .Item(Et_DayEnd) = "31"
                    .Item(Et_DayStart) = "1"
                    .Item(Et_MonthNameEnd) = LmonthNameEng(12)
                    .Item(Et_MonthNameStart) = LmonthNameEng(1)
                    .Item(Et_CalendarType) = "Civil"
            End Select
            .Item(Et_Period_String) = GetPeriodString(NewDataRowEvent)
            .Item(Et_name) = TableName
            .Item(Et_Enable) = True
            ' Priority 1 is the level Get_Suitable_Table checks first.
            .Item(Et_Priority) = 1
            .Item(Et_ID) = NewDataRowEvent.Table.Rows.Count
        End With
    End Function

    ''' <summary>
    ''' Builds readable period text such as "1 March - 15 April" from DayStart, MonthNameStart,
    ''' DayEnd and MonthNameEnd. The + joins the values as strings through late binding.
    ''' </summary>
    Public Function GetPeriodString(ByVal dr As DataRow) As String
        With dr
            Return .Item(Et_DayStart) + " " + .Item(Et_MonthNameStart) + " - " + .Item(Et_DayEnd) + " " + .Item(Et_MonthNameEnd)
        End With
    End Function

    Public Function GetPeriodString(ByVal dr As DataRowView) As String
        With dr
            Return .Item(Et_DayStart) + " " + .Item(Et_MonthNameStart) + " - " + .Item(Et_DayEnd) + " " + .Item(Et_MonthNameEnd)
        End With
    End Function

End Module
