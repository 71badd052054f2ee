Imports System.Windows.Forms
Imports NorraTro

<Collection("Program")>
Public Class AlertTests

    <Fact>
    Public Sub SirenPlaysWhileTheFeedNamesTheLocalityOrItsArea()
        Dim Main As frmMain = TestStart.EnsureStarted()
        ' The test address points at a file on this machine.
        Dim Feed As String = Path.Combine(Path.GetTempPath(), "alerts_" & Guid.NewGuid.ToString("N") & ".json")
        pSettings.AlarmTestAddress = New Uri(Feed).AbsoluteUri
        pSettings.AlarmYishuv = "שדרות"
        pSettings.AlarmSoundFileName = "siren.wav"
        Main.conCheckWebState = CheckWeb_Test
        Assert.True(Main.tmrCheckSiren.Enabled)

        File.WriteAllText(Feed, "{""data"":[""חיפה"",""שדרות""]}")
        Main.tmrCheckSiren_Tick(Nothing, Nothing)
        Assert.Equal(AudioState_Siren, Main.conAudioState)
        Assert.Equal(1, bsp.prBASS_ACTIVE)
        Assert.Contains("siren.wav", Main.ucMain1.lblFileName.Text)

        ' A feed that names neither: the alert is over and the bells go on.
        File.WriteAllText(Feed, "{""data"":[""חיפה""]}")
        Main.tmrCheckSiren_Tick(Nothing, Nothing)
        Assert.Equal(AudioState_Bell, Main.conAudioState)
        TestStart.RunTimersUntil(Function() Main.ucMain1.lblFileName.Text.Contains("bell.wav"), 3)
        Assert.Contains("bell.wav", Main.ucMain1.lblFileName.Text)

        ' The locality's area (as the alert areas list it) counts too.
        File.WriteAllText(Feed, "{""data"":[""עוטף עזה 230""]}")
        Main.tmrCheckSiren_Tick(Nothing, Nothing)
        Assert.Equal(AudioState_Siren, Main.conAudioState)

        File.WriteAllText(Feed, "{""data"":[]}")
        Main.tmrCheckSiren_Tick(Nothing, Nothing)
        Main.conCheckWebState = CheckWeb_None
        Assert.Equal(AudioState_Bell, Main.conAudioState)
    End Sub
End Class
