''' <summary>
''' Keeps a log of errors and events as a fixed ring of 200 rows in DtProtocol, which is saved to a
''' text file. OpenProtocolFile must run first: it loads the file, or it creates and saves 200 blank
''' rows. WriteProtocolRow then overwrites the rows in turn at pSettings.ProtocolIndex and saves the
''' table on every tenth row.
''' </summary>
Module modProtocol
    Public DtProtocol As DataTable
    Public Const ProtocolFileName As String = "Protocol.txt"
    Public Const pr_Date As String = "Date"
    Public Const pr_TimeStr As String = "TimeStr"
    Public Const pr_File As String = "File"
    Public Const pr_Error As String = "Error"
    Public Const pr_Name As String = "Name"

    Public Sub SaveProtocolFile(ByVal FileName As String, ByVal DT As DataTable)
        SaveSimpleDataTable_Old(FileName, DT)
    End Sub

    Public Sub OpenProtocolFile(ByVal FileName As String)


        If FileExist(FileName) Then
            Try : OpenSimpleDataTable_Old(FileName, DtProtocol)
                ' Adds any of the five columns that the loaded file lacks, so that later writes by
                ' column name do not fail.
                AddColumnToTable(DtProtocol, pr_Date, GetType(String), "")
                AddColumnToTable(DtProtocol, pr_Error, GetType(String), "")
                AddColumnToTable(DtProtocol, pr_File, GetType(String), "")
                AddColumnToTable(DtProtocol, pr_TimeStr, GetType(String), "")
                AddColumnToTable(DtProtocol, pr_Name, GetType(String), "")
                Exit Sub
            Catch ex As Exception
            End Try
        End If
        ' Reached when the file is absent or failed to load. The fresh table starts a new ring, so
        ' the index is reset to -1 and the first write lands on row 0.
        DtProtocol = CreateNewTable("Protocol")
        For t As Int32 = 0 To 200 - 1
            DtProtocol.Rows.Add(NewDataRowProtocol())
        Next t
        SaveSimpleDataTable_Old(FileName, DtProtocol)
        pSettings.ProtocolIndex = -1

    End Sub

    Friend Sub WriteProtocolRow(ByVal seldate As CSS.Civil_Date, ByVal FileName As String, ByVal ErrorStr As String, ByVal Name As String)

        Try
            ' The index advances before writing and wraps after 199, so the row just written is
            ' always at the index. For example, index 199 becomes 0 and overwrites the oldest
            ' entry.
            pSettings.ProtocolIndex += 1
            If pSettings.ProtocolIndex > 199 Then pSettings.ProtocolIndex = 0
            Dim DateStr As String = Format(seldate.Day, "00") & "-" & LangLoaziMonthName(seldate.Month, 0) & "-" & seldate.Year.ToString

            Dim d1 As New Date(2000, 1, 1)
            ' Adding the hours to a midnight date turns them into a clock string. An Hours value
            ' of 13.5 would give 13:30:00.
            Dim TimeStr2 As String = Format(d1.AddHours(seldate.Hours), "HH:mm:ss")
            With DtProtocol.Rows(pSettings.ProtocolIndex)
                .Item(pr_Date) = DateStr
                .Item(pr_TimeStr) = TimeStr2
                .Item(pr_File) = FileName
                .Item(pr_Error) = ErrorStr
                .Item(pr_Name) = Name
            End With

            ' Saves only on rows 0, 10, 20 and so on, so up to nine newer rows exist only in
            ' memory until the next save.
            If pSettings.ProtocolIndex Mod 10 = 0 Then SaveProtocolFile(MainPath & "GeneralData\" & ProtocolFileName, DtProtocol)

        Catch ex As Exception : Dim d1 = ex
        End Try
    End Sub

    Friend Function CreateNewTable(ByVal TableName As String) As DataTable
        Dim DT As New DataTable

        With DT
            .Columns.Add(pr_Date, GetType(String))
            .Columns.Add(pr_TimeStr, GetType(String))
            .Columns.Add(pr_File, GetType(String))
            .Columns.Add(pr_Error, GetType(String))
            .Columns.Add(pr_Name, GetType(String))
            .TableName = TableName
        End With
        Return DT
    End Function

    Public Function NewDataRowProtocol() As DataRow
        Dim m_DataRow As DataRow = DtProtocol.NewRow
        With m_DataRow

        End With
        Return m_DataRow
    End Function

End Module
