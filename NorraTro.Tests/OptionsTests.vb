Imports System.Windows.Forms
Imports NorraTro

' The Options dialog after the program's start, each job through its own control.
<Collection("Program")>
Public Class OptionsTests

    Private Shared Function OpenOptions() As frmOptions
        TestStart.EnsureStarted()
        ' Closing saves GeneralData\AudioSources.dat, whatever folder MainPath is now.
        Directory.CreateDirectory(MainPath & "GeneralData")
        ' Each test opens a fresh dialog and closes it itself, so every test also runs the save
        ' done on closing.
        Dim Frm As New frmOptions
        Frm.Show()
        Return Frm
    End Function

    <Fact>
    Public Sub ArabicAndEnglishRelabelTheDialogAndTheProgram()
        Dim Frm As frmOptions = OpenOptions()
        Dim Main As frmMain = TestStart.EnsureStarted()
        Frm.rbnArabic.Checked = True
        ' Checking a language button relabels at once, before any close: Arabic is 2 and turns the
        ' dialog right to left, English is 0 and left to right.
        Assert.Equal(CByte(2), Main.ConInterfaceLanguage)
        Assert.Equal(cDictionary.SelectValue("סגור", 2), Frm.BtnOK.Text)
        Assert.Equal(RightToLeft.Yes, Frm.RightToLeft)
        Frm.rbnEnglish.Checked = True
        Assert.Equal(CByte(0), Main.ConInterfaceLanguage)
        Assert.Equal("Close", Frm.BtnOK.Text)
        Assert.Equal(RightToLeft.No, Frm.RightToLeft)
        Frm.Close()
    End Sub

    <Fact>
    Public Sub SupportPhoneIsShownWrittenAndKeptAcrossASave()
        TestStart.EnsureStarted()
        ' Set before opening, so the dialog's load reads it from pSettings; closing writes
        ' Setting.txt in MainPath, which a new cSettings reads back.
        pSettings.Support_Phone = "02-1111111"
        Dim Frm As frmOptions = OpenOptions()
        ' The designer's sample number does not replace the kept one.
        Assert.Equal("02-1111111", Frm.txtSupportPhone.Text)
        Frm.txtSupportPhone.Text = "02-5555555"
        Frm.Close()
        Dim Loaded As New cSettings
        Loaded.LoadSettings(MainPath & "Setting.txt")
        Assert.Equal("02-5555555", Loaded.Support_Phone)
    End Sub

    <Fact>
    Public Sub KeptLocalityAndTheOneChosenShowTheirAlertArea()
        TestStart.EnsureStarted()
        pSettings.AlarmYishuv = "שדרות"
        Dim Frm As frmOptions = OpenOptions()
        Assert.Equal("שדרות", Frm.cmbYishuvim.Text)
        Assert.Equal("עוטף עזה 230", Frm.txtAreaAlarmStr.Text)
        ' The combo's index is taken from Find on its bound DataView, since a bound list's
        ' positions follow the view's order.
        Frm.cmbYishuvim.SelectedIndex = CType(Frm.cmbYishuvim.DataSource, DataView).Find("חיפה")
        Assert.Equal("המפרץ 340", Frm.txtAreaAlarmStr.Text)
        Frm.Close()
    End Sub

    <Fact>
    Public Sub ManualBellVolumeIsKeptInTheAudioSourcesFile()
        Dim Frm As frmOptions = OpenOptions()
        ' The spin box writes straight into the audio sources row of AudioState_UserAlarm, and
        ' closing saves it, so a reload reads 37 again.
        Frm.nudMauelBellVolume.Value = 37
        Assert.Equal(37, CInt(dvAudioSourcesEnable(AudioState_UserAlarm)("Volume")))
        Frm.Close()
        OpenAudioSourcesFile(MainPath & "GeneralData\AudioSources.dat")
        Assert.Equal(37, CInt(dvAudioSourcesEnable(AudioState_UserAlarm)("Volume")))
    End Sub
End Class
