Imports System.Windows.Forms
Imports NorraTro

' Starts the main form once, as My.Application does it: its default instance, shown.
Friend Module TestStart
    Private Started As Boolean

    ' A civil table for the whole year whose one event rings now, written before the start into
    ' the program's tables folder with the program's own table and event rows.
    Private Sub WriteTodaysTable()
        Directory.CreateDirectory(MainPath & PathEventsTables)
        RefreshDtEventsTables(5787)
        Dim Table As DataRow = modEventsTables.NewDataRowEvent("Everyday", "Civil")
        Dim Events As DataTable = modEvents.CreateNewTable("Everyday")
        Dim R As DataRow = modEvents.NewDataRowEvent(Events, False, Default_Period)
        R(Ev_EventText) = "Now"
        R(Ev_Start) = New TimeSpan(Now.Hour, Now.Minute, 0)
        R(Ev_Duration_Time) = "600"
        R(Ev_AlarmFileName) = "bell.wav"
        Events.Rows.Add(R)
        Events.TableName = ConvertRowToTableName(Table)
        ModFiles.SaveSimpleDataTable(MainPath & PathEventsTables & "Everyday.Events", Events)
        ' The output device as the Options dialog keeps it.
        pSettings.AudioDeviceName = "Silent output"
        pSettings.SaveSettings(MainPath & "Setting.txt")
    End Sub

    ' Other tests point MainPath elsewhere; the running program reads it from its own folder.
    Friend ReadOnly ProgramFolder As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c) & "\"

    Friend Function EnsureStarted() As frmMain
        MainPath = ProgramFolder
        If Not Started Then
            Started = True
            ' Behind the date engine's licence as the tests may be (NOTES §3): the year table is
            ' built once, on the first Hebrew date, so it is built licensed before the start.
            Password_Is_True = True
            CivilDateToHebrew_Date(CivilDate(Now.Year, Now.Month, Now.Day, 12), 2)
            WriteTodaysTable()
            NorraTro.My.MyProject.Forms.frmMain.Show()
            Application.DoEvents()
        End If
        Return NorraTro.My.MyProject.Forms.frmMain
    End Function
End Module
