Imports System.Windows.Forms
Imports NorraTro

' Starts the main form once, as My.Application does it: its default instance, shown.
Friend Module TestStart
    Private Started As Boolean
    ' Whether the alert feed was polled right after the start, before any test changed it.
    Friend AlertPollingAtStart As Boolean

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
        ' An emergency message as ucEmergency saves it.
        Dim Emergency As String = MainPath & "Emergency Sounds\EmergencySounds.txt"
        Directory.CreateDirectory(MainPath & "Emergency Sounds")
        File.Delete(Emergency)
        OpenEmergencySoundsFile(Emergency)
        Dim E As DataRow = modEvents.NewDataRowEvent(dtEmergencySounds, 0)
        E("AlarmName") = "Drill" : E("FileName") = "drill.wav"
        dtEmergencySounds.Rows.Add(E)
        ModFiles.SaveSimpleDataTable(Emergency, dtEmergencySounds)
        File.Copy(MainPath & "Media\bell.wav", MainPath & "Emergency Sounds\drill.wav", True)
        ' The output device and the alert mode as the Options dialog keeps them.
        pSettings.AudioDeviceName = "Silent output"
        pSettings.CheckWebState = CheckWeb_Test
        pSettings.SaveSettings(MainPath & "Setting.txt")
    End Sub

    ' Answers the modal forms as they open, from a timer that runs inside their ShowDialog: each
    ' visible one goes to Answer, until it says it is done. Under Mono a MsgBox is a modal Form of
    ' its own (MessageBoxForm). Disposing the timer stops the wait.
    Friend Function AnswerDialog(ByVal Answer As Func(Of Form, Boolean)) As Timer
        Dim Tm As New Timer With {.Interval = 100}
        AddHandler Tm.Tick, Sub()
                                Tm.Stop()
                                For Each F As Form In Application.OpenForms.Cast(Of Form).ToList
                                    If F.Visible AndAlso F.Modal AndAlso Answer(F) Then Exit Sub
                                Next
                                Tm.Start()
                            End Sub
        Tm.Start()
        Return Tm
    End Function

    ' Answers the next modal dialog of type T.
    Friend Function AnswerDialog(Of T As Form)(ByVal Answer As Action(Of T)) As Timer
        Return AnswerDialog(Function(F)
                                If TypeOf F IsNot T Then Return False
                                Answer(DirectCast(F, T))
                                Return True
                            End Function)
    End Function

    ' Lets the program's timers run until Done says so or the seconds have passed.
    Friend Sub RunTimersUntil(ByVal Done As Func(Of Boolean), ByVal Seconds As Double)
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do While Not Done() And Now < Until
            Application.DoEvents()
        Loop
    End Sub

    ' Other tests point MainPath elsewhere; the running program reads it from its own folder.
    Friend ReadOnly ProgramFolder As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c) & "\"

    Friend Function EnsureStarted() As frmMain
        MainPath = ProgramFolder
        If Not Started Then
            Started = True
            ' Behind the date engine's licence, as the tests may be: the year table is
            ' built once, on the first Hebrew date, so it is built licensed before the start.
            Password_Is_True = True
            CivilDateToHebrew_Date(CivilDate(Now.Year, Now.Month, Now.Day, 12), 2)
            WriteTodaysTable()
            NorraTro.My.MyProject.Forms.frmMain.Show()
            Application.DoEvents()
            AlertPollingAtStart = NorraTro.My.MyProject.Forms.frmMain.tmrCheckSiren.Enabled
        End If
        Return NorraTro.My.MyProject.Forms.frmMain
    End Function
End Module
