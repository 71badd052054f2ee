Imports System.Windows.Forms
Imports NorraTro

' Settings, audio sources and devices, emergency messages, and the date and time slips mended
' on their way, each through the program's own loaders and savers.
Public Class SettingsAndAudioTests

    Private Shared Sub Setup()
        MainPath = Path.Combine(Path.GetTempPath(), "gaps_" & Guid.NewGuid.ToString("N")) & "\"
        Directory.CreateDirectory(MainPath)
        ' Behind the licence check: the test sets it itself.
        Password_Is_True = True
    End Sub

    <Fact>
    Public Sub SettingsSurviveASaveAndALoad()
        Setup()
        ' As the Options dialog and the clock save them, and the start loads them.
        Dim Saved As New cSettings With {.HolidaysFilename = "ישיבות תיכוניות ואולפנות.hol", .InterfaceLanguage = 0,
            .ProtocolIndex = 57, .ShowCalendar = False, .Comments = "a" & vbCrLf & "b", .AudioDeviceName = ""}
        Saved.SaveSettings(MainPath & "Setting.txt")
        Dim Loaded As New cSettings With {.AudioDeviceName = "old"}
        Loaded.LoadSettings(MainPath & "Setting.txt")
        Assert.Equal("ישיבות תיכוניות ואולפנות.hol", Loaded.HolidaysFilename)
        Assert.Equal(CByte(0), Loaded.InterfaceLanguage)
        Assert.Equal(57, Loaded.ProtocolIndex)
        Assert.False(Loaded.ShowCalendar)
        Assert.True(Loaded.Is_Jewish)
        Assert.Equal("a" & vbCrLf & "b", Loaded.Comments)
        ' An empty text comes back empty, not Nothing: the callers call its methods.
        Assert.Equal("", Loaded.AudioDeviceName)
        ' A file saved by a text editor with LF line ends, as the README has users edit it.
        File.WriteAllText(MainPath & "Setting.txt", File.ReadAllText(MainPath & "Setting.txt").Replace(vbCrLf, vbLf))
        Loaded = New cSettings
        Loaded.LoadSettings(MainPath & "Setting.txt")
        Assert.Equal(57, Loaded.ProtocolIndex)
        ' The shared table readers: the Old writer's empty mark in a number and a Boolean column,
        ' a New table of one column, and a failed read reported to the caller.
        Dim Typed As New DataTable("Typed")
        Typed.Columns.Add("Count", GetType(Integer)) : Typed.Columns.Add("On", GetType(Boolean))
        Typed.Rows.Add()
        Assert.False(ConvertStringToDataTable_Old(ConvertDataTableToString_Old(Typed)).Rows(0)("On"))
        Assert.False(ConvertStringToDataTable_New(ConvertDataTableToString_Old(Typed)).Rows(0)("On"))
        Dim One As New DataTable("One")
        One.Columns.Add("Name") : One.Rows.Add("a")
        Dim Back As DataTable = ConvertStringToDataTable_New(ConvertDataTableToString_New(One))
        Assert.Equal("One", Back.TableName)
        Assert.Equal("a", Back.Rows(0)("Name"))
        Dim Arr(,) As String = Nothing, Failed As Boolean
        ReadDataFileTabDelimited(MainPath & "none.txt", Arr, Failed)
        Assert.True(Failed)
    End Sub

    <Fact>
    Public Sub DevicesAreFoundByName()
        Setup()
        ' First start: no device chosen, so the system's default one is taken.
        pSettings.AudioDeviceName = ""
        Update_Audio_Devices()
        Assert.Equal(Un4seen.Bass.Bass.BASS_GetDeviceCount() - 1, AudioDeviceArr.Length)
        Assert.True(Audio_Device_Exist(pSettings.AudioDeviceName, False))
        ' As the Options dialog and ucMain pick the BASS device: entry i is device i + 1.
        For i As Integer = 0 To AudioDeviceArr.Length - 1
            If AudioDeviceEnable(i) Then Assert.Equal(i, GetAudioIndexByName(AudioDeviceArr(i)))
        Next
        Assert.False(Audio_Device_Exist("Unplugged speakers", False))
        Assert.Equal(-1, GetAudioIndexByName("Unplugged speakers"))
    End Sub

    <Fact>
    Public Sub VolumeSetInOptionsIsTheOneThePlayersRead()
        Setup()
        Dim FileName As String = MainPath & "GeneralData\AudioSources.dat"
        OpenAudioSourcesFile(FileName)
        Assert.True(File.Exists(FileName))
        ' The Options grid edits dtAudioSources; closing the dialog saves it.
        dtAudioSources.Rows(AudioState_UserAlarm)("Volume") = 60
        dtAudioSources.Rows(AudioState_EmergencySound)("Volume") = 35
        SaveAudioSourcesFile(FileName, dtAudioSources)
        OpenAudioSourcesFile(FileName)
        Assert.Equal(60, CInt(dvAudioSourcesEnable.Item(3)("Volume")))
        Assert.Equal(CByte(35), CType(dvAudioSourcesEnable(AudioState_EmergencySound)("Volume"), Byte))
        Assert.Equal(100, CInt(Val(dvAudioSourcesEnable(AudioState_Siren)("Volume"))))
        ' An event's list whose first file is gone still plays the next one.
        If bsp Is Nothing Then bsp = New cBassPlayer
        bsp.Play_Playlist({MainPath & "gone.wav", TestStart.ProgramFolder & "Media\bell.wav"}, CByte(dvAudioSourcesEnable.Item(3)("Volume")), False)
        Assert.Equal(1, bsp.prBASS_ACTIVE)
        bsp.CloseClip()
    End Sub

    <Fact>
    Public Sub EmergencyRowKeepsItsFileWhereTheGridReadsIt()
        Setup()
        Dim FileName As String = MainPath & "Emergency Sounds\EmergencySounds.txt"
        OpenEmergencySoundsFile(FileName)
        Assert.True(File.Exists(FileName))
        ' Read back from the file it wrote, and saved again, the table keeps its column types.
        OpenEmergencySoundsFile(FileName)
        ModFiles.SaveSimpleDataTable(FileName, dtEmergencySounds)
        OpenEmergencySoundsFile(FileName)
        Assert.Equal(GetType(Int16), dtEmergencySounds.Columns("Loop_Count").DataType)
        ' As ucEmergency adds a row, fills it from its dialog and saves the table.
        Dim R1 As DataRow = modEvents.NewDataRowEvent(dtEmergencySounds, CShort(dtEmergencySounds.Rows.Count))
        R1("AlarmName") = "Siren"
        dtEmergencySounds.Rows.Add(R1)
        R1("FileName") = "siren.mp3"
        R1("Loop_Count") = 3
        dtEmergencySounds.AcceptChanges()
        ModFiles.SaveSimpleDataTable(FileName, dtEmergencySounds)

        OpenEmergencySoundsFile(FileName)
        Dim Host As New Form, Uc As New ucEmergency
        Host.Controls.Add(Uc)
        Host.Show()
        Uc.RefreshBinding()
        Dim i As Integer = dvEmergencySounds.Find("Siren")
        ' Play_Emergency_Sound takes the file from column 1 and the repeats by name.
        Assert.Equal("siren.mp3", Uc.dgEmergency(1, i).Value)
        Assert.Equal(3S, CShort(Uc.dgEmergency("Loop_Count", i).Value))
        Host.Close()
    End Sub

    <Fact>
    Public Sub CivilDatesAndTimesKeepTheirDay()
        Setup()
        ' Local midnight belongs to its own day, on even and odd day numbers alike.
        For d As Integer = 1 To 2
            Assert.Equal(New Date(2024, 5, d), JdToDate(DateToJD(New Date(2024, 5, d), 2), 2))
        Next
        Assert.Equal(New TimeSpan(12, 0, 0), StringToTimeSpan("12 pm"))
        Assert.Equal(New TimeSpan(0, 30, 0), StringToTimeSpan("12:30 am"))
        Assert.Equal(New TimeSpan(19, 30, 0), StringToTimeSpan("7:30 pm"))
        ' A holiday added in frmHolidays covers today, whatever the hour.
        dtHolidaysNew = CreateNewHolidaysNewTable("Holidays")
        dtHolidaysNew.Rows.Add(NewDataRowHolidaysNew(dtHolidaysNew))
        dvHolidaysNew = dtHolidaysNew.DefaultView
        dvHolidaysNew.Sort = Holi_Days
        Assert.True(Is_Holiday_New(CivilDate(Now.Year, Now.Month, Now.Day, 12)))
        ' So does one in a holiday file saved without its Days column.
        dtHolidaysNew.Columns.Remove(Holi_Days)
        SaveSimpleDataTable(MainPath & "NoDays.hol", dtHolidaysNew)
        OpenHolidaysNewTable(MainPath & "NoDays.hol")
        Assert.True(Is_Holiday_New(CivilDate(Now.Year, Now.Month, Now.Day, 12)))
        ' The sun and moon table's rise rows are that day's, not times of Julian Day 0.
        Dim TP As CSS.PlaceProperties = PlaceDataByNumber(0)
        Dim ListStr(60) As String, Checked(60) As Boolean
        For n As Integer = 0 To 60 : Checked(n) = True : Next
        Dim SunMoon As DataTable = DataCurrentMoonAndSunData(DateToJD(New Date(2024, 5, 1, 12, 0, 0), 3), TP, ListStr, Checked, 0)
        ' In Jerusalem on 1 May 2024 (standard time) the sun rose at 4:53 and the moon at 1:18.
        Assert.StartsWith("4:53", SunMoon.Select("Content = 'Sunrise'")(0)("Num2"))
        Assert.StartsWith("1:18", SunMoon.Select("Content = 'Moon rise'")(0)("Num2"))
    End Sub

    <Fact>
    Public Sub FastAndMemorialDaysMoveOffShabbat()
        Setup()
        ' 5782 is a leap year and 9 Av (month 12) fell on Shabbat: the fast is on the 10th.
        Assert.Equal("אין", HagNameByDate(HebrewDate(5782, 12, 9, 12), False))
        Assert.Equal("צום תשעה באב", HagNameByDate(HebrewDate(5782, 12, 10, 12), False))
        ' 27 Nisan 5781 was a Friday: Yom HaShoah is on Thursday the 26th.
        Dim Pro As String = "EruvTavshilin|False|Hilulot|False|Nesieem|False|ShabatMevarchin|False|YmeRoshChodesh|False|Zioni|True|Shovavim|False"
        Dim D26 As CSS.Hebrew_Date = HebrewDate(5781, 7, 26, 12), D27 As CSS.Hebrew_Date = HebrewDate(5781, 7, 27, 12)
        Assert.Contains("יום השואה", HebDayName(D26, HebDateToDay(D26, 2), False, "אשכנז", Pro))
        Assert.DoesNotContain("יום השואה", HebDayName(D27, HebDateToDay(D27, 2), False, "אשכנז", Pro))
    End Sub

    <Fact>
    Public Sub ClearingTheLogEmptiesTheFileItsRowsGoTo()
        Setup()
        Directory.CreateDirectory(MainPath & "GeneralData")
        If bsp Is Nothing Then bsp = New cBassPlayer
        bsp.PrintOnLogFile("first")
        bsp.PrintOnLogFile("Clear")
        Dim Log As String = File.ReadAllText(MainPath & "GeneralData\LogFile.txt")
        Assert.DoesNotContain("first", Log)
        Assert.DoesNotContain("Clear", Log)
    End Sub
End Class
