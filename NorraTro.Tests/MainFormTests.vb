Imports System.Windows.Forms
Imports NorraTro

<Collection("Program")>
Public Class MainFormTests

    <Fact>
    Public Sub StartReachesRealTimeWithTodaysTableAndRingsItsBell()
        Dim Main As frmMain = TestStart.EnsureStarted()
        Assert.Equal(2, Main.conState)
        Assert.True(Main.ucMain1.ucMonthlyCal1.chkTimer.Checked)
        Assert.Equal(TestStart.ProgramFolder & PathEventsTables & "Everyday.Events", Main.ucMain1.ucEvents1.prFileName)
        Assert.Equal(0, Main.ucMain1.ucAllTables1.conSelRowIndex)
        ' The alert mode kept in Setting.txt polls again.
        Assert.True(TestStart.AlertPollingAtStart)
        ' The clock's next ticks ring the event.
        TestStart.RunTimersUntil(Function() bsp.prBASS_ACTIVE = 1, 3)
        Assert.Equal(1, bsp.prBASS_ACTIVE)
        Assert.Contains("bell.wav", Main.ucMain1.lblFileName.Text)
    End Sub

    <Fact>
    Public Sub ToolbarChangesTheState()
        Dim Main As frmMain = TestStart.EnsureStarted()
        Main.tsbEdit.PerformClick()
        Assert.Equal(0, Main.ucMain1.conState)
        Assert.True(Main.tsbHolidays.Enabled)
        Assert.True(Main.ucMain1.ucAllTables1.Enabled)
        ' The holidays dialog and the emergency message dialog speak the interface language.
        Dim Title As String = ""
        Using Answer = TestStart.AnswerDialog(Of frmHolidays)(Sub(D)
                                                                  Title = D.Text
                                                                  D.Close()
                                                              End Sub)
            Main.tsbHolidays.PerformClick()
        End Using
        Assert.Equal("  " & cDictionary.SelectValue("רשימת החופשות", Main.ConInterfaceLanguage), Title)
        Main.ucMain1.conShowEmergency = True
        Using Answer = TestStart.AnswerDialog(Of frmEditEmergencySoundEvent)(Sub(D)
                                                                                 Title = D.Text
                                                                                 D.Close()
                                                                             End Sub)
            Main.ucMain1.ucEmergency1.tsbEditEvent.PerformClick()
        End Using
        Assert.Equal(cDictionary.SelectValue("ערוך אירוע", Main.ConInterfaceLanguage), Title)
        ' Shown as the Options dialog's check shows it.
        Main.tsbSimulation.Visible = True
        Main.tsbSimulation.PerformClick()
        Assert.Equal(1, Main.ucMain1.conState)
        Assert.False(Main.tsbHolidays.Enabled)
        ' A month picked in its list in simulation moves the date. The date that real time then
        ' writes into the still focused list is no pick: no prompt, and real time stays.
        Dim Cal As ucMonthlyCal_A = Main.ucMain1.ucMonthlyCal1
        Cal.conCalendarType = "Civil"
        Cal.cmbLmonth.Focus()
        Cal.cmbLmonth.SelectedIndex = (Cal.cmbLmonth.SelectedIndex + 6) Mod 12
        Assert.Equal(Cal.cmbLmonth.SelectedIndex + 1, Main.ucMain1.conCivilDate.Month)
        Dim Asked As Boolean = False
        Using Answer = TestStart.AnswerDialog(Of Form)(Sub(F)
                                                           Asked = True
                                                           F.DialogResult = DialogResult.Yes
                                                       End Sub)
            Main.tsbRealTime.PerformClick()
            TestStart.RunTimersUntil(Function() Asked, 1.5)
        End Using
        Assert.False(Asked)
        Assert.Equal(2, Main.conState)
        Assert.True(Main.tsbRealTime.Checked)
        ' A day picked in real time, and Yes to simulation: the whole program follows.
        Using Answer = TestStart.AnswerDialog(Of Form)(Sub(F) F.DialogResult = DialogResult.Yes)
            Main.ucMain1.CivilDate_Changed_Sub(Main.ucMain1.conCivilDate, GetType(Button))
        End Using
        Assert.Equal(1, Main.conState)
        Assert.True(Main.tsbSimulation.Checked)
        Main.tsbRealTime.PerformClick()
        Main.tsbEmergency.PerformClick()
        Assert.Equal(3, Main.ucMain1.conState)
        Assert.True(Main.ucMain1.conShowEmergency)
        ' The message saved before the start is in the grid and plays from it.
        Dim Emergency As ucEmergency = Main.ucMain1.ucEmergency1
        Assert.Equal("Drill", Emergency.dgEmergency("AlarmName", 0).Value)
        dvEmergencySounds(0)("Loop_Count") = 0S
        Emergency.tsbPlay.PerformClick()
        Assert.Equal(1, bsp.prBASS_ACTIVE)
        Assert.Contains("drill.wav", Main.ucMain1.lblFileName.Text)
        ' Played to its end, it leaves the emergency state and Play ready for the next message.
        TestStart.RunTimersUntil(Function() Emergency.tsbPlay.Enabled, 5)
        Assert.True(Emergency.tsbPlay.Enabled)
        Assert.Equal(3, Main.conState)
        Main.tsbRealTime.PerformClick()
    End Sub

    <Fact>
    Public Sub ClosingOffersToSaveTheChangedTable()
        Dim Main As frmMain = TestStart.EnsureStarted()
        Main.tsbEdit.PerformClick()
        DvEvents(0)(Ev_Duration_Time) = "599"
        Main.ucMain1.ucEvents1.prFileChanged = True
        ' As the window's close raises it; the window stays for the other tests.
        Using Answer = TestStart.AnswerDialog(Of Form)(Sub(F) F.DialogResult = DialogResult.Yes)
            GetType(Form).GetMethod("OnFormClosing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, {New FormClosingEventArgs(CloseReason.UserClosing, False)})
        End Using
        Dim Asked As Boolean = Not Main.ucMain1.ucEvents1.prFileChanged
        Main.ucMain1.ucEvents1.prFileChanged = False
        Main.tsbRealTime.PerformClick()
        Assert.True(Asked)
        Assert.Equal("599", Open_Events_Table(Main.ucMain1.ucEvents1.prFileName).Rows(0)(Ev_Duration_Time))
    End Sub
End Class
