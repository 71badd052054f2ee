Imports System.Windows.Forms
Imports NorraTro

' The tables, events, time picker and holiday record controls, driven as their callers drive
' them. A modal dialog is answered by a timer that runs inside its ShowDialog.
Public Class ControlsTests
    Implements IDisposable

    ' Leaves the shared state as the program starts it.
    Public Sub Dispose() Implements IDisposable.Dispose
        Password_Is_True = False
        Dll_Licence_Stage = Dll_Licence_Stage_Free
        HolidaysFileChanged = False
    End Sub

    Private Shared Sub Setup()
        MainPath = Path.Combine(Path.GetTempPath(), "ctl_" & Guid.NewGuid.ToString("N")) & "\"
        Directory.CreateDirectory(MainPath & "EventsTables")
        cDictionary.InsertDictionary()
        ' Behind the licence checks: the test sets them itself.
        Password_Is_True = True
        Dll_Licence_Stage = DLL_Licence_Stage_Advance
        If bsp Is Nothing Then bsp = New cBassPlayer
    End Sub

    <Fact>
    Public Sub NewTableKeepsItsPeriodAndTheEventsAddedToIt()
        Setup()
        ' As the start reads the (empty) tables folder.
        RefreshDtEventsTables(5786)
        ' As ucMain joins them: a chosen table is loaded into the events control.
        Dim Host As New Form
        Dim Tables As New ucTables, Events As New ucEvents
        Host.Controls.Add(Tables)
        Host.Controls.Add(Events)
        AddHandler Tables.Table_Changed, Sub(SelFileName) Events.prFileName = SelFileName
        Host.Show()
        Tables.conInterfaceLanguage = 1
        Events.conInterfaceLanguage = 1
        Tables.conIsJewish = False
        Events.conState = State_Edit

        Tables.NewTable("Summer")
        Dim FileName As String = MainPath & "EventsTables\Summer.Events"
        Assert.Equal(FileName, Events.prFileName)
        Assert.Equal(1, Events.dgEvents.Rows.Count)

        ' The calendar picked by keyboard, as the list's arrow keys set it, brings its whole year.
        Tables.cmbCalendarType.SelectedIndex = 0
        Assert.Equal(HebMonthName(5784, 1), Tables.cmbMonthStart.Text)
        Tables.cmbCalendarType.SelectedIndex = 1
        Assert.Equal("Jan", Tables.cmbMonthStart.Text)
        ' The period 1 Jul - 31 Aug, priority 0, disabled.
        Tables.cmbDayStart.Text = "1"
        Tables.cmbMonthStart.Text = "Jul"
        Tables.cmbDayEnd.Text = "31"
        Tables.cmbMonthEnd.Text = "Aug"
        Tables.nudPriority.Value = 0
        Tables.chkEnable.Checked = False
        Tables.tsbSave.PerformClick()

        AnswerDialog(Of frmEditEvent)(Sub(D)
                                          D.txtEventText.Text = "Break"
                                          D.dtpStartHour.Value = New Date(2000, 1, 1, 10, 15, 0)
                                          D.txtAllFileNames_Real.Text = "bell.mp3"
                                          D.btnOK.PerformClick()
                                      End Sub)
        Events.tsbAddEvent.PerformClick()
        Assert.True(Events.prFileChanged)
        ' Rows follow the start time: the default event at 08:00, then the new one.
        Assert.Equal("Break", Events.dgEvents("EventText", 1).Value)
        ' A name cell still being edited when the dialog moves its event before the other one (the
        ' grid is editable in the edit state, as ucMain makes it).
        Events.dgEvents.ReadOnly = False
        Events.dgEvents.CurrentCell = Events.dgEvents("EventText", 1)
        Events.dgEvents.BeginEdit(True)
        AnswerDialog(Of frmEditEvent)(Sub(D)
                                          D.dtpStartHour.Value = New Date(2000, 1, 1, 7, 0, 0)
                                          D.btnOK.PerformClick()
                                      End Sub)
        Events.tsbEditEvent.PerformClick()
        Events.dgEvents.EndEdit()
        Assert.Equal("Break", Events.dgEvents("EventText", 0).Value)
        Assert.NotEqual("Break", Events.dgEvents("EventText", 1).Value)
        Events.tsbSave.PerformClick()
        Assert.False(Events.prFileChanged)
        Host.Close()

        ' Read back as the program reads the tables folder and a table.
        RefreshDtEventsTables(5786)
        Assert.Equal(1, DvEventsTables.Count)
        Dim T As DataRowView = DvEventsTables(0)
        Assert.Equal("Summer", T(Et_name))
        Assert.Equal("1 Jul - 31 Aug", T(Et_Period_String))
        Assert.Equal(0, T(Et_Priority))
        Assert.False(CBool(T(Et_Enable)))
        Dim Dt As DataTable = Open_Events_Table(FileName)
        Dim Rows() As DataRow = Dt.Select("EventText = 'Break'")
        Assert.Equal(2, Dt.Rows.Count)
        Assert.Equal(New TimeSpan(7, 0, 0), Rows(0)(Ev_Start))
        Assert.Equal("bell.mp3", Rows(0)(Ev_AlarmFileName))
    End Sub

    <Fact>
    Public Sub TimePickerReportsOnlyTheUsersChange()
        Dim Picker As New ucTimePickerNew
        Dim Changes As New List(Of TimeSpan)
        AddHandler Picker.TimeChanged, Sub(Ts) Changes.Add(Ts)
        ' As ucMonthlyCal_A sets the clock's time.
        Picker.prTimeSpan = TimeSpan.FromHours(9.5)
        Assert.Empty(Changes)
        Assert.Equal(New TimeSpan(9, 30, 0), Picker.prTimeSpan)
        ' The user's change in the picker.
        Picker.dtpTime.Value = New Date(2000, 1, 1, 14, 5, 0)
        Assert.Equal(New TimeSpan() {New TimeSpan(14, 5, 0)}, Changes.ToArray)
    End Sub

    <Fact>
    Public Sub HolidayEditedInTheRecordFormEndsNotBeforeItStarts()
        Setup()
        dtHolidaysNew = CreateNewHolidaysNewTable("Holidays")
        Dim R As DataRow = dtHolidaysNew.NewRow
        R("Name") = "New_0" : R("Year") = 2026 : R("Month") = 4 : R("Day") = 1 : R("DaysDuration") = 3
        R("Days") = TicksToDays(New Date(2026, 4, 1).Ticks)
        dtHolidaysNew.Rows.Add(R)
        ' As frmHolidays' RefreshBinding binds its list; its Load also opens the main form.
        Dim Holidays As New frmHolidays
        dvHolidaysNew = dtHolidaysNew.DefaultView
        dvHolidaysNew.Sort = "Days"
        Holidays.dg1.DataSource = dvHolidaysNew
        HolidaysIndex = 0

        ' A start after the old end (3 Apr) takes the end with it.
        AnswerDialog(Of frmEditHolidayRecord)(Sub(D)
                                                  D.txtName.Text = "Pesach"
                                                  D.dtpStart.Value = New Date(2026, 4, 10)
                                                  D.btnOK.PerformClick()
                                              End Sub)
        Holidays.tsbEdit.PerformClick()

        Assert.Equal("Pesach", R("Name"))
        Assert.Equal(10, R("Day"))
        Assert.Equal(1, R("DaysDuration"))
        Assert.True(HolidaysFileChanged)

        ' Deleting the first of two holidays selects the one left.
        Directory.CreateDirectory(MainPath & "Holidays")
        pSettings.HolidaysFilename = "Test.hol"
        Dim R2 As DataRow = dtHolidaysNew.NewRow
        R2("Name") = "Shavuot" : R2("Year") = 2026 : R2("Month") = 5 : R2("Day") = 22 : R2("DaysDuration") = 1
        R2("Days") = TicksToDays(New Date(2026, 5, 22).Ticks)
        dtHolidaysNew.Rows.Add(R2)
        Using Answer = AnswerDialog(Of Form)(Sub(F) F.DialogResult = DialogResult.Yes)
            Holidays.tsbDelete.PerformClick()
        End Using
        Assert.Equal(0, HolidaysIndex)
        Assert.Equal("Shavuot", dvHolidaysNew(HolidaysIndex)("Name"))
    End Sub
End Class
