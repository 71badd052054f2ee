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
        ' The clock's next ticks ring the event.
        Dim Until As Date = Now.AddSeconds(3)
        Do While bsp.prBASS_ACTIVE <> 1 And Now < Until
            Application.DoEvents()
        Loop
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
        ' Shown as the Options dialog's check shows it.
        Main.tsbSimulation.Visible = True
        Main.tsbSimulation.PerformClick()
        Assert.Equal(1, Main.ucMain1.conState)
        Assert.False(Main.tsbHolidays.Enabled)
        Main.tsbRealTime.PerformClick()
        Assert.Equal(2, Main.conState)
        Assert.True(Main.tsbRealTime.Checked)
        Main.tsbEmergency.PerformClick()
        Assert.Equal(3, Main.ucMain1.conState)
        Assert.True(Main.ucMain1.conShowEmergency)
        Main.tsbRealTime.PerformClick()
    End Sub
End Class
