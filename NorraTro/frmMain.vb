Imports cls_Check_Client_Status

''' <summary>
''' The main window keeps the running state, language, place, licence status and alert mode. Each
''' property setter stores its value in a field or in pSettings and passes it on to ucMain1. Setting
''' the state, the language or the licence status also rebuilds the title through SetMeText.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' The state defaults to real time. SetMeText reads it as an index into StateKeys, and conState
    ''' is the only setter here.
    ''' </summary>
    Private myState As Byte = 2   'State: 0=edit 1=simulation 2=real time 3=emergency
    Friend LastFrmMainState As Byte
    Friend conAudioState As Byte = AudioState_Bell
    Private myInterfaceLanguage As Byte
    Private myLocation As CSS.PlaceProperties
    Private myClientStatus As String = ""
    ''' <summary>
    ''' This feed is polled in every mode except the test mode, which reads
    ''' pSettings.AlarmTestAddress instead.
    ''' </summary>
    Private Const OrefAlertsAddress As String = "https://www.oref.org.il/WarningMessages/alert/alerts.json"
    ''' <summary>
    ''' tmrCheckSiren_Tick looks up the chosen locality in this object's dvYishuvim to find its
    ''' area.
    ''' </summary>
    Private Yishuvim1 As New cYishuvimAreas.cYishuvimAreas("sfjskjfs45395")
    Friend conInternetConnection As Boolean
    Friend prClientId As String = ""
    Friend sc1 As New cSerialCode
    Private Gate1 As Gate
    ' The captions of the states 0 to 3, on the toolbar and in the title.
    Private ReadOnly StateKeys() As String = {"עריכה", "סימולציה", "זמן אמת", "חירום"}

    Public Sub New()
        ' Paths, dictionary, settings and the date engine come first: the controls built by
        ' InitializeComponent read them.
        MainPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c) & "\"
        MainMediaPath = Read_Media_Path()
        cDictionary.InsertDictionary()
        pSettings.LoadSettings(MainPath & "Setting.txt")
        Gate1 = New Gate(pss)
        ' The password is checked only when the flag is still unset, so a flag already true before
        ' construction skips the registry read.
        If Not Password_Is_True Then Check_Password(Read_Registry_Password())
        IO.Directory.CreateDirectory(MainPath & DirNameGeneralData)
        OpenProtocolFile(MainPath & DirNameGeneralData & ProtocolFileName)
        ' The holidays file name comes from the settings, so LoadSettings must have run before
        ' this line.
        OpenHolidaysNewTable(MainPath & "Holidays\" & pSettings.HolidaysFilename)
        OpenEmergencySoundsFile(MainPath & "Emergency Sounds\EmergencySounds.txt")
        OpenAudioSourcesFile(MainPath & DirNameGeneralData & "AudioSources.dat")
        Update_Audio_Devices()
        ' Place 0 becomes the location, and Load later reads its nTimeZone.
        myLocation = PlaceDataByNumber(0)

        ' ucMain's New sets its calendar to Hebrew, which writes pSettings.sel_Calendar_Type; the
        ' loaded choice is put back for Load to apply.
        Dim CalendarType As String = pSettings.sel_Calendar_Type
        InitializeComponent()
        pSettings.sel_Calendar_Type = CalendarType
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The time of day is passed in hours with fractions, so 14:30 gives 14.5.
        Dim Today As CSS.Civil_Date = CivilDate(Now.Year, Now.Month, Now.Day, Now.TimeOfDay.TotalHours)
        IO.Directory.CreateDirectory(MainPath & PathEventsTables)
        ' The events tables are refreshed for the Hebrew year of today, as counted in the place's
        ' time zone.
        RefreshDtEventsTables(CivilDateToHebrew_Date(Today, myLocation.nTimeZone).Year)

        ClientStatus1 = New ClientStatusRequest
        ClientStatus1.prMainPath = MainPath & DirNameGeneralData
        AddHandler ClientStatus1.Clients_List_Downloaded, AddressOf Clients_List_Downloaded_Sub
        SecondsForCheck = 3600
        ' The handler runs once straight away with False, so conClientStatus and the title have a
        ' value before any download event arrives.
        Clients_List_Downloaded_Sub(False)

        With ucMain1
            ' The calendar fills its month only once it counts as loaded, and from a date: the place
            ' refreshes it, and the civil month of an unset date throws.
            .ucMonthlyCal1.AfterLoad = True
            .ucMonthlyCal1.conCivilDate = Today
            .conPlace = myLocation
            ' This is frmMain's own language property, not ucMain1's. Besides ucMain1 it updates
            ' the toolbar captions and the form's layout direction.
            ConInterfaceLanguage = pSettings.InterfaceLanguage
            .conBackColor = All_BackColor
            .conCalendarType = pSettings.sel_Calendar_Type
            If pSettings.SplitterDistance > 0 Then .SC1.SplitterDistance = pSettings.SplitterDistance
            .prShowCalendar = pSettings.ShowCalendar
            conIsJewish = pSettings.Is_Jewish
            tsbRestart.Visible = pSettings.ShowRestartBtn
            .Selected_Device_Is_Enable_Tick_Sub()
            .conCivilDate = Today
            .AfterLoad = True
        End With
        ' The state is set only after ucMain1 has its place, language and date, so the title it
        ' builds uses the loaded language.
        conState = State_RealTime
        conIsHide = pSettings.Is_Hide
        ' Through the setter, this enables tmrCheckSiren for every saved mode other than
        ' CheckWeb_None.
        conCheckWebState = pSettings.CheckWebState
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Changes to the open event table are handled and the clip is closed before the settings
        ' and the protocol are written, so the saved files hold what was set during the session.
        EventTableAlramAboutChange(myFileChanged, myFilename, dtEvents)
        bsp.CloseClip()
        pSettings.SaveSettings(MainPath & "Setting.txt")
        SaveProtocolFile(MainPath & DirNameGeneralData & ProtocolFileName, DtProtocol)
    End Sub

    ''' <summary>
    ''' The list can be read only with the vendor's key, which is not part of the program, so
    ''' without it the answer is "Status_No_File".
    ''' </summary>
    Friend Sub Clients_List_Downloaded_Sub(ByVal OK As Boolean)
        Dim Details As String = "", Client_ID As String = ""
        Dim File_Expiration_date, Client_Expiration_date As Date
        conInternetConnection = ClientStatus1.prInternetConnction
        ' Only the first address returned by GetMacAddress is sent. Details and the two expiry
        ' dates are filled in but not used here.
        conClientStatus = ClientStatus1.GetClientStatus(sc1.GetMacAddress()(0), Details, File_Expiration_date, Client_Expiration_date, Client_ID)
        ' An empty answer keeps the last known client id rather than clearing it.
        If Client_ID <> "" Then prClientId = Client_ID
    End Sub

    Public Property conState() As Byte
        Get
            Return myState
        End Get
        Set(ByVal Value As Byte)
            myState = Value
            ucMain1.conState = Value
            ' For the values 0 to 3 exactly one button is checked; for any other value no button
            ' is.
            tsbEdit.Checked = Value = 0
            tsbSimulation.Checked = Value = 1
            tsbRealTime.Checked = Value = 2
            tsbEmergency.Checked = Value = 3
            ' SetMeText reads myState, so it must run after myState is stored.
            SetMeText(ConInterfaceLanguage)
        End Set
    End Property

    Public Property ConInterfaceLanguage() As Byte
        Get
            Return myInterfaceLanguage
        End Get
        Set(ByVal Value As Byte)
            myInterfaceLanguage = Value
            ' The language is kept in pSettings, which FormClosing saves.
            pSettings.InterfaceLanguage = Value
            ucMain1.conInterfaceLanguage = Value
            ' Only language 0 is laid out left to right; every other value is laid out right to
            ' left.
            ucMain1.conRightToLeft = If(Value = 0, A_LeftToRight, A_RightToLeft)
            If Value = 0 Then Me.RightToLeft = RightToLeft.No Else Me.RightToLeft = RightToLeft.Yes
            tsbEdit.Text = SelectValue(StateKeys(0), Value)
            tsbSimulation.Text = SelectValue(StateKeys(1), Value)
            tsbRealTime.Text = SelectValue(StateKeys(2), Value)
            tsbEmergency.Text = SelectValue(StateKeys(3), Value)
            tsbHolidays.Text = SelectValue("רשימת החופשות", Value)
            tsbOptions.Text = SelectValue("אפשרויות", Value)
            tsbRestart.Text = SelectValue("אתחול", Value)
            SetMeText(Value)
        End Set
    End Property

    Public Property conLocation() As CSS.PlaceProperties
        Get
            Return myLocation
        End Get
        Set(ByVal Value As CSS.PlaceProperties)
            myLocation = Value
            ' Only ucMain1 is told of the new place; the title is not rebuilt.
            ucMain1.conPlace = Value
        End Set
    End Property

    Public Property conIsJewish() As Boolean
        Get
            ' There is no field of its own: pSettings holds the value, so it is saved on closing.
            Return pSettings.Is_Jewish
        End Get
        Set(ByVal Value As Boolean)
            pSettings.Is_Jewish = Value
            ucMain1.conIsJewish = Value
        End Set
    End Property

    Public Property conIsHide() As Boolean
        Get
            Return pSettings.Is_Hide
        End Get
        Set(ByVal Value As Boolean)
            pSettings.Is_Hide = Value
            ' Setting False does not show the form again; it only changes the setting.
            If Value Then Me.Hide()
        End Set
    End Property

    Public Property conClientStatus() As String
        Get
            Return myClientStatus
        End Get
        Set(ByVal Value As String)
            myClientStatus = Value
            ucMain1.conClientStatus = Value
            SetMeText(ConInterfaceLanguage)
        End Set
    End Property

    Public Property conCheckWebState() As String
        Get
            Return pSettings.CheckWebState
        End Get
        Set(ByVal Value As String)
            pSettings.CheckWebState = Value
            ' The timer runs exactly when the mode is not CheckWeb_None, so switching the mode
            ' starts or stops polling.
            tmrCheckSiren.Enabled = Value <> CheckWeb_None
        End Set
    End Property

    ''' <summary>
    ''' While an alert names the chosen locality or its area, the siren plays instead of the bells.
    ''' </summary>
    Friend Sub tmrCheckSiren_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCheckSiren.Tick
        ' Without a chosen locality nothing is fetched.
        If conCheckWebState = CheckWeb_None Or pSettings.AlarmYishuv = "" Then Exit Sub
        Dim Feed As String = GetTextFromUrl(If(conCheckWebState = CheckWeb_Test, pSettings.AlarmTestAddress, OrefAlertsAddress))
        Dim Area As String = pSettings.AlarmYishuv
        Dim i As Integer = Yishuvim1.dvYishuvim.Find(pSettings.AlarmYishuv)
        ' If the locality is not found, Find returns -1 and Area stays the locality's own name, so
        ' both tests below look for the same text.
        If i >= 0 Then Area = Yishuvim1.dvYishuvim(i)(cYishuvimAreas.cYishuvimAreas.Yish_Area_a_Num)
        ' A match is plain text containment: either name appearing anywhere in the feed counts as
        ' an alert.
        Dim IsAlert As Boolean = Feed.Contains(pSettings.AlarmYishuv) Or Feed.Contains(Area)
        ' conAudioState works as a latch. The siren starts once when an alert appears and stops
        ' once when it clears, not on every tick.
        If IsAlert And conAudioState <> AudioState_Siren Then
            conAudioState = AudioState_Siren
            bsp.CloseClip()
            ' The volume is read with Val from the siren row's Volume cell, so a non-numeric cell
            ' gives 0.
            bsp.Play_Playlist(New String() {MainPath & "Alarms\" & pSettings.AlarmSoundFileName}, Val(dvAudioSourcesEnable(AudioState_Siren)("Volume")), True)
            ' One protocol row is written for each alert that begins.
            WriteProtocolRow(ucMain1.conCivilDate, pSettings.AlarmSoundFileName, "", pSettings.AlarmYishuv)
        ElseIf Not IsAlert And conAudioState = AudioState_Siren Then
            conAudioState = AudioState_Bell
            bsp.CloseClip()
        End If
    End Sub

    ''' <summary>
    ''' The title shows the program, the state, the holidays file, the audio device and the licence
    ''' status.
    ''' </summary>
    Public Sub SetMeText(ByVal Lang As Byte)
        ' Mod 4 keeps the index inside StateKeys, so a state of 5 would show the simulation
        ' caption.
        Me.Text = "NorraTro - " & SelectValue(StateKeys(myState Mod 4), Lang) & " - " & GetlblInformationText(Lang) &
            " - " & pSettings.AudioDeviceName & " - " & myClientStatus
    End Sub

    Private Sub tsbEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbEdit.Click
        conState = State_Edit
    End Sub

    Private Sub tsbSimulation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSimulation.Click
        conState = State_Simulation
    End Sub

    Private Sub tsbRealTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRealTime.Click
        conState = State_RealTime
    End Sub

    Private Sub tsbEmergency_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbEmergency.Click
        conState = State_Emergency
        ' Only this button turns the emergency view on; the other state buttons leave it as it is.
        ucMain1.conShowEmergency = True
    End Sub

    Private Sub tsbHolidays_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbHolidays.Click
        ' The default instance of frmHolidays receives the current language before it opens
        ' modally.
        frmHolidays.conInterfaceLanguage = ConInterfaceLanguage
        frmHolidays.ShowDialog(Me)
    End Sub

    Private Sub tsbOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbOptions.Click
        frmOptions.ShowDialog(Me)
    End Sub

    Private Sub tsbRestart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRestart.Click
        Application.Restart()
    End Sub
End Class
